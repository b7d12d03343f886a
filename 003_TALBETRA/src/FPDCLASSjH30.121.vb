' Fills the JISY08KF721 summary table for 附表５ from the two-dimensional array JISYFDW2, whose
' columns are records and whose rows are fields. DJIY070211F11 walks that array fifteen times,
' once per division number. For each column that passes the style, record-type and year filters,
' it picks one ten-field block of values: from the column itself for divisions 1 to 7, or from
' related records fetched through ワーク参照1 for divisions 8 to 15. Each picked block becomes one row
' keyed by KBN and CHKKEY: an UPDATE is issued first, and an INSERT with the same values follows
' when ExecuteSql5 returns zero or less. JISYFDW2 must be filled before the call; the function
' returns False when it is Nothing, True after a full pass, and rethrows any exception with the
' function name and category attached.
Imports System.Data.SqlClient
Partial Public Class FPDCLASSjH30

    '*******************************************************************
    '* 機能説明　：　【附表５】
    '*******************************************************************
    Public Function DJIY070211F11(ByVal g開始年度 As String, ByVal g終了年度 As String,
                                  ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal g様式 As String, ByVal g区分 As String) As Boolean
        ' Holds the SQL text being built; it is cleared before each UPDATE and again before each
        ' INSERT, so each statement is built from scratch.
        Dim dbsy As String = ""

        '処理呼出
        '**** 介護報酬請求より取込んだデータより作成 ****
        Try

            ' The return value defaults to False, so the early exit below reports failure; it
            ' becomes True only after both loops finish without an exception.
            DJIY070211F11 = False

            'ﾃﾞｰﾀがない時
            If JISYFDW2 Is Nothing Then
                ' No rows are written and the caller sees False.
                Exit Function
            End If

            dbsy = ""

            'データＩＮＳ
            For div = 1 To 15
                ' The inner loop runs over the second dimension, one record per column, and sits
                ' inside the division loop. Every record is therefore read and filtered again for
                ' each of the 15 divisions, and ワーク参照1 is called twice per qualifying record per
                ' division.
                For j = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first column whose row 0 is Nothing or empty ends the scan for this
                    ' division; columns after it are never read, even if they hold data.
                    If JISYFDW2(0, j) Is Nothing OrElse JISYFDW2(0, j) = "" Then Exit For

                    ' Copies rows 8 to 87 of the column into 80 slots, so slot n holds row n + 8.
                    ' The slots form blocks of ten, each starting at a multiple of ten and marked
                    ' ▲. The first item of a block feeds J0001 to J0004 and J0010, and the next
                    ' nine feed J0011 to J0019.
                    Dim wJISY(79) As String
                    wJISY(0) = JISYFDW2(8, j) '▲
                    wJISY(1) = JISYFDW2(9, j)
                    wJISY(2) = JISYFDW2(10, j)
                    wJISY(3) = JISYFDW2(11, j)
                    wJISY(4) = JISYFDW2(12, j)
                    wJISY(5) = JISYFDW2(13, j)
                    wJISY(6) = JISYFDW2(14, j)
                    wJISY(7) = JISYFDW2(15, j)
                    wJISY(8) = JISYFDW2(16, j)
                    wJISY(9) = JISYFDW2(17, j)

                    wJISY(10) = JISYFDW2(18, j) '▲
                    wJISY(11) = JISYFDW2(19, j)
                    wJISY(12) = JISYFDW2(20, j)
                    wJISY(13) = JISYFDW2(21, j)
                    wJISY(14) = JISYFDW2(22, j)
                    wJISY(15) = JISYFDW2(23, j)
                    wJISY(16) = JISYFDW2(24, j)
                    wJISY(17) = JISYFDW2(25, j)
                    wJISY(18) = JISYFDW2(26, j)
                    wJISY(19) = JISYFDW2(27, j)

                    wJISY(20) = JISYFDW2(28, j) '▲
                    wJISY(21) = JISYFDW2(29, j)
                    wJISY(22) = JISYFDW2(30, j)
                    wJISY(23) = JISYFDW2(31, j)
                    wJISY(24) = JISYFDW2(32, j)
                    wJISY(25) = JISYFDW2(33, j)
                    wJISY(26) = JISYFDW2(34, j)
                    wJISY(27) = JISYFDW2(35, j)
                    wJISY(28) = JISYFDW2(36, j)
                    wJISY(29) = JISYFDW2(37, j)

                    wJISY(30) = JISYFDW2(38, j) '▲
                    wJISY(31) = JISYFDW2(39, j)
                    wJISY(32) = JISYFDW2(40, j)
                    wJISY(33) = JISYFDW2(41, j)
                    wJISY(34) = JISYFDW2(42, j)
                    wJISY(35) = JISYFDW2(43, j)
                    wJISY(36) = JISYFDW2(44, j)
                    wJISY(37) = JISYFDW2(45, j)
                    wJISY(38) = JISYFDW2(46, j)
                    wJISY(39) = JISYFDW2(47, j)

                    wJISY(40) = JISYFDW2(48, j) '▲
                    wJISY(41) = JISYFDW2(49, j)
                    wJISY(42) = JISYFDW2(50, j)
                    wJISY(43) = JISYFDW2(51, j)
                    wJISY(44) = JISYFDW2(52, j)
                    wJISY(45) = JISYFDW2(53, j)
                    wJISY(46) = JISYFDW2(54, j)
                    wJISY(47) = JISYFDW2(55, j)
                    wJISY(48) = JISYFDW2(56, j)
                    wJISY(49) = JISYFDW2(57, j)

                    wJISY(50) = JISYFDW2(58, j) '▲
                    wJISY(51) = JISYFDW2(59, j)
                    wJISY(52) = JISYFDW2(60, j)
                    wJISY(53) = JISYFDW2(61, j)
                    wJISY(54) = JISYFDW2(62, j)
                    wJISY(55) = JISYFDW2(63, j)
                    wJISY(56) = JISYFDW2(64, j)
                    wJISY(57) = JISYFDW2(65, j)
                    wJISY(58) = JISYFDW2(66, j)
                    wJISY(59) = JISYFDW2(67, j)

                    wJISY(60) = JISYFDW2(68, j) '▲
                    wJISY(61) = JISYFDW2(69, j)
                    wJISY(62) = JISYFDW2(70, j)
                    wJISY(63) = JISYFDW2(71, j)
                    wJISY(64) = JISYFDW2(72, j)
                    wJISY(65) = JISYFDW2(73, j)
                    wJISY(66) = JISYFDW2(74, j)
                    wJISY(67) = JISYFDW2(75, j)
                    wJISY(68) = JISYFDW2(76, j)
                    wJISY(69) = JISYFDW2(77, j)

                    wJISY(70) = JISYFDW2(78, j) '▲
                    wJISY(71) = JISYFDW2(79, j)
                    wJISY(72) = JISYFDW2(80, j)
                    wJISY(73) = JISYFDW2(81, j)
                    wJISY(74) = JISYFDW2(82, j)
                    wJISY(75) = JISYFDW2(83, j)
                    wJISY(76) = JISYFDW2(84, j)
                    wJISY(77) = JISYFDW2(85, j)
                    wJISY(78) = JISYFDW2(86, j)
                    wJISY(79) = JISYFDW2(87, j)

                    Dim tuki As String
                    ' Turns row 0 into a January 1st date string. For example, "18" gives Val 18,
                    ' 18 + 2000 = 2018, and tuki = "20180101". A row 0 that Val reads as 0 gives
                    ' "20000101".
                    tuki = (Val(JISYFDW2(0, j)) + 2000).ToString("0000") + "0101"
                    ' Parses text such as "2018/01/01" and assigns the Date to a String, so VB's
                    ' implicit conversion produces text whose format follows the current culture.
                    ' This text is what the range check, NENDO, the name lookup and the year part
                    ' of CHKKEY all use.
                    Dim G_Date As String = DateTime.Parse(tuki.Substring(0, 4) & "/" & tuki.Substring(4, 2) & "/" & tuki.Substring(6, 2))

                    ' A record qualifies only when row 7 equals the style argument, row 3 is
                    ' exactly "01", and the date text lies between the two year arguments. The
                    ' bounds are compared as strings, not dates, so callers must pass them in the
                    ' same text format that G_Date takes. With And rather than AndAlso, every part
                    ' is evaluated each time.
                    If JISYFDW2(7, j) = g様式 And
                       JISYFDW2(3, j) = "01" And
                       G_Date >= g開始年度 And G_Date <= g終了年度 Then

                        ' The summary row is identified by KBN together with CHKKEY. CHKKEY is the
                        ' year, six zeros, the prefecture text as passed, column 2 as three
                        ' digits, and the category as two digits. For example, 2018, "13", "005"
                        ' and category 3 give "20180000001300503". "5" gives the same key, and HCD
                        ' is stored as 005 for both.
                        Dim p_TCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' The division number as text; the Select Case and the nested If
                        ' expressions below compare it with integer literals, which converts it
                        ' back to a number.
                        Dim p_DIV As String = div
                        Dim p_KBN As String = g区分
                        '---↑↑20200427
                        Dim p_CHKKEY As String = DateTime.Parse(G_Date).ToString("yyyy") & "000000" & p_TCD & Val(JISYFDW2(2, j)).ToString("000") & Integer.Parse(p_DIV).ToString("00")

                        ' Nothing is written for this record and division unless ワーク有 returns True
                        ' for row 2 with these arguments. A False result skips both related-record
                        ' lookups and all SQL.
                        If ワーク有(JISYFDW2(2, j), "保険者マスタ", "HCD", "SEL=1") = True Then

                            Dim s12 As String = ""
                            Dim s13 As String = ""
                            Dim WK1 As String = ""

                            s12 = "様式=" & g様式 & " AND REC=02 AND NENDO=" & JISYFDW2(0, j) &
                                                    " AND TCD=" & JISYFDW2(1, j) & " AND HCD=" & JISYFDW2(2, j)
                            ' The filter asks for REC=02 with the same style and with the NENDO,
                            ' TCD and HCD taken from rows 0, 1 and 2, and the call passes j + 1,
                            ' one more than the current zero-based column. The returned array
                            ' supplies divisions 8 to 14 at the same ten-slot offsets used for
                            ' wJISY.
                            Dim wJISY12() As String = ワーク参照1("JISYFDW2", "DATA[]", s12, j + 1)

                            s13 = "様式=" & g様式 & " AND REC=03 AND NENDO=" & JISYFDW2(0, j) &
                                                    " AND TCD=" & JISYFDW2(1, j) & " AND HCD=" & JISYFDW2(2, j)
                            ' Same lookup for REC=03; only division 15 reads from it, using its
                            ' first block.
                            Dim wJISY13() As String = ワーク参照1("JISYFDW2", "DATA[]", s13, j + 1)

                            ' Picks the first item of the block for this division. Divisions 1 to
                            ' 7 use wJISY at (div - 1) * 10, divisions 8 to 14 use wJISY12 at (div
                            ' - 8) * 10, and 15 uses wJISY13(0). For example, division 9 reads
                            ' wJISY12(10), and its amounts come from wJISY12(11) to wJISY12(19).
                            Select Case p_DIV
                                Case 1
                                    WK1 = wJISY(0)
                                Case 2
                                    WK1 = wJISY(10)
                                Case 3
                                    WK1 = wJISY(20)
                                Case 4
                                    WK1 = wJISY(30)
                                Case 5
                                    WK1 = wJISY(40)
                                Case 6
                                    WK1 = wJISY(50)
                                Case 7
                                    WK1 = wJISY(60)
                                Case 8
                                    WK1 = wJISY12(0)
                                Case 9
                                    WK1 = wJISY12(10)
                                Case 10
                                    WK1 = wJISY12(20)
                                Case 11
                                    WK1 = wJISY12(30)
                                Case 12
                                    WK1 = wJISY12(40)
                                Case 13
                                    WK1 = wJISY12(50)
                                Case 14
                                    WK1 = wJISY12(60)
                                Case 15
                                    WK1 = wJISY13(0)
                                Case Else
                                    WK1 = " "
                            End Select

                            '更新
                            dbsy = ""
                            ' The UPDATE comes first and the INSERT only when needed, so the pair
                            ' acts as an upsert keyed on KBN and CHKKEY: a row already holding the
                            ' key is overwritten instead of duplicated.
                            dbsy += "UPDATE " & "JISY08KF721"
                            dbsy += "   SET "
                            ' NENDO gets the culture-formatted date text, and TUKI is set to null
                            ' on every write.
                            dbsy += "NENDO" & " = '" & G_Date & "'"
                            dbsy += ",TUKI" & " = null"
                            ' TCD and HCD go in unquoted as numbers. TCD is Val of the prefecture
                            ' text ("13" gives 13), and HCD is row 2 padded to three digits ("5"
                            ' gives 005), while CHKKEY keeps the prefecture text exactly as
                            ' passed.
                            dbsy += ",TCD" & " = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            dbsy += ",HCD" & " = " & Val(JISYFDW2(2, j)).ToString("000")
                            dbsy += ",DIV" & " = " & p_DIV
                            ' Text values pass through SqlLiteralText before being placed between
                            ' quotes; numeric values are concatenated directly.
                            dbsy += ",KBN" & " = '" & SqlLiteralText(g区分) & "'"
                            dbsy += ",CHKKEY = '" & SqlLiteralText(p_CHKKEY) & "'" 'マニフェストKEY

                            ' J0001 gets the selected item trimmed. If that item is Nothing,
                            ' WK1.Trim throws, and the Catch below rethrows it with the function
                            ' name.
                            dbsy += ",J0001 = '" & SqlLiteralText(WK1.Trim) & "'"
                            ' A non-blank code is split into three two-character parts from the
                            ' untrimmed text. For example, "010203" gives "01", "02" and "03". A
                            ' non-blank code shorter than six characters gives shorter or empty
                            ' parts.
                            dbsy += ",J0002 = '" & SqlLiteralText(If(WK1.Trim <> "", Mid(WK1, 1, 2).Trim, "")) & "'"
                            dbsy += ",J0003 = '" & SqlLiteralText(If(WK1.Trim <> "", Mid(WK1, 3, 2).Trim, "")) & "'"
                            dbsy += ",J0004 = '" & SqlLiteralText(If(WK1.Trim <> "", Mid(WK1, 5, 2).Trim, "")) & "'"

                            ' tuki is built above as eight characters and is never blank, so only
                            ' a blank code skips the lookup and leaves J0010 empty.
                            If tuki.Trim <> "" And WK1.Trim <> "" Then
                                ' J0010 gets the 中名称 value that Refer returns from 附表事業名 for the
                                ' same NENDO text, 区分=2 and the trimmed code.
                                dbsy += ",J0010 = '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & G_Date & "' AND 区分=2 AND CD='" & SqlLiteralText(WK1.Trim) & "'")) & "'"
                            Else
                                dbsy += ",J0010 = ''"
                            End If

                            ' J0011 to J0019 take the second to tenth items of the same block
                            ' chosen for WK1. Each nested If checks divisions 1 to 15 in turn and
                            ' falls back to 0 for any other number. For example, division 3 writes
                            ' Val(wJISY(21)) to J0011 and Val(wJISY(29)) to J0019. Val reads a
                            ' leading number and gives 0 for blank text.
                            dbsy += ",J0011 = " & If(p_DIV = 1, Val(wJISY(1)), If(p_DIV = 2, Val(wJISY(11)), If(p_DIV = 3, Val(wJISY(21)), If(p_DIV = 4, Val(wJISY(31)),
                                                  If(p_DIV = 5, Val(wJISY(41)), If(p_DIV = 6, Val(wJISY(51)), If(p_DIV = 7, Val(wJISY(61)), If(p_DIV = 8, Val(wJISY12(1)),
                                                  If(p_DIV = 9, Val(wJISY12(11)), If(p_DIV = 10, Val(wJISY12(21)), If(p_DIV = 11, Val(wJISY12(31)), If(p_DIV = 12, Val(wJISY12(41)),
                                                  If(p_DIV = 13, Val(wJISY12(51)), If(p_DIV = 14, Val(wJISY12(61)), If(p_DIV = 15, Val(wJISY13(1)), 0)))))))))))))))

                            dbsy += ",J0012 = " & If(p_DIV = 1, Val(wJISY(2)), If(p_DIV = 2, Val(wJISY(12)), If(p_DIV = 3, Val(wJISY(22)), If(p_DIV = 4, Val(wJISY(32)),
                                                  If(p_DIV = 5, Val(wJISY(42)), If(p_DIV = 6, Val(wJISY(52)), If(p_DIV = 7, Val(wJISY(62)), If(p_DIV = 8, Val(wJISY12(2)),
                                                  If(p_DIV = 9, Val(wJISY12(12)), If(p_DIV = 10, Val(wJISY12(22)), If(p_DIV = 11, Val(wJISY12(32)), If(p_DIV = 12, Val(wJISY12(42)),
                                                  If(p_DIV = 13, Val(wJISY12(52)), If(p_DIV = 14, Val(wJISY12(62)), If(p_DIV = 15, Val(wJISY13(2)), 0)))))))))))))))
                            dbsy += ",J0013 = " & If(p_DIV = 1, Val(wJISY(3)), If(p_DIV = 2, Val(wJISY(13)), If(p_DIV = 3, Val(wJISY(23)), If(p_DIV = 4, Val(wJISY(33)),
                                                  If(p_DIV = 5, Val(wJISY(43)), If(p_DIV = 6, Val(wJISY(53)), If(p_DIV = 7, Val(wJISY(63)), If(p_DIV = 8, Val(wJISY12(3)),
                                                  If(p_DIV = 9, Val(wJISY12(13)), If(p_DIV = 10, Val(wJISY12(23)), If(p_DIV = 11, Val(wJISY12(33)), If(p_DIV = 12, Val(wJISY12(43)),
                                                  If(p_DIV = 13, Val(wJISY12(53)), If(p_DIV = 14, Val(wJISY12(63)), If(p_DIV = 15, Val(wJISY13(3)), 0)))))))))))))))
                            dbsy += ",J0014 = " & If(p_DIV = 1, Val(wJISY(4)), If(p_DIV = 2, Val(wJISY(14)), If(p_DIV = 3, Val(wJISY(24)), If(p_DIV = 4, Val(wJISY(34)),
                                                  If(p_DIV = 5, Val(wJISY(44)), If(p_DIV = 6, Val(wJISY(54)), If(p_DIV = 7, Val(wJISY(64)), If(p_DIV = 8, Val(wJISY12(4)),
                                                  If(p_DIV = 9, Val(wJISY12(14)), If(p_DIV = 10, Val(wJISY12(24)), If(p_DIV = 11, Val(wJISY12(34)), If(p_DIV = 12, Val(wJISY12(44)),
                                                  If(p_DIV = 13, Val(wJISY12(54)), If(p_DIV = 14, Val(wJISY12(64)), If(p_DIV = 15, Val(wJISY13(4)), 0)))))))))))))))
                            dbsy += ",J0015 = " & If(p_DIV = 1, Val(wJISY(5)), If(p_DIV = 2, Val(wJISY(15)), If(p_DIV = 3, Val(wJISY(25)), If(p_DIV = 4, Val(wJISY(35)),
                                                  If(p_DIV = 5, Val(wJISY(45)), If(p_DIV = 6, Val(wJISY(55)), If(p_DIV = 7, Val(wJISY(65)), If(p_DIV = 8, Val(wJISY12(5)),
                                                  If(p_DIV = 9, Val(wJISY12(15)), If(p_DIV = 10, Val(wJISY12(25)), If(p_DIV = 11, Val(wJISY12(35)), If(p_DIV = 12, Val(wJISY12(45)),
                                                  If(p_DIV = 13, Val(wJISY12(55)), If(p_DIV = 14, Val(wJISY12(65)), If(p_DIV = 15, Val(wJISY13(5)), 0)))))))))))))))
                            dbsy += ",J0016 = " & If(p_DIV = 1, Val(wJISY(6)), If(p_DIV = 2, Val(wJISY(16)), If(p_DIV = 3, Val(wJISY(26)), If(p_DIV = 4, Val(wJISY(36)),
                                                  If(p_DIV = 5, Val(wJISY(46)), If(p_DIV = 6, Val(wJISY(56)), If(p_DIV = 7, Val(wJISY(66)), If(p_DIV = 8, Val(wJISY12(6)),
                                                  If(p_DIV = 9, Val(wJISY12(16)), If(p_DIV = 10, Val(wJISY12(26)), If(p_DIV = 11, Val(wJISY12(36)), If(p_DIV = 12, Val(wJISY12(46)),
                                                  If(p_DIV = 13, Val(wJISY12(56)), If(p_DIV = 14, Val(wJISY12(66)), If(p_DIV = 15, Val(wJISY13(6)), 0)))))))))))))))
                            ' Only J0017 is scaled down by 100000, so an item of "1234567" is
                            ' written as 12.34567. The Double is turned into text by
                            ' concatenation, so its decimal separator follows the current culture.
                            dbsy += ",J0017 = " & If(p_DIV = 1, Val(wJISY(7)) / 100000, If(p_DIV = 2, Val(wJISY(17)) / 100000, If(p_DIV = 3, Val(wJISY(27)) / 100000, If(p_DIV = 4, Val(wJISY(37)) / 100000,
                                                  If(p_DIV = 5, Val(wJISY(47)) / 100000, If(p_DIV = 6, Val(wJISY(57)) / 100000, If(p_DIV = 7, Val(wJISY(67)) / 100000, If(p_DIV = 8, Val(wJISY12(7)) / 100000,
                                                  If(p_DIV = 9, Val(wJISY12(17)) / 100000, If(p_DIV = 10, Val(wJISY12(27)) / 100000, If(p_DIV = 11, Val(wJISY12(37)) / 100000, If(p_DIV = 12, Val(wJISY12(47)) / 100000,
                                                  If(p_DIV = 13, Val(wJISY12(57)) / 100000, If(p_DIV = 14, Val(wJISY12(67)) / 100000, If(p_DIV = 15, Val(wJISY13(7)) / 100000, 0)))))))))))))))
                            dbsy += ",J0018 = " & If(p_DIV = 1, Val(wJISY(8)), If(p_DIV = 2, Val(wJISY(18)), If(p_DIV = 3, Val(wJISY(28)), If(p_DIV = 4, Val(wJISY(38)),
                                                  If(p_DIV = 5, Val(wJISY(48)), If(p_DIV = 6, Val(wJISY(58)), If(p_DIV = 7, Val(wJISY(68)), If(p_DIV = 8, Val(wJISY12(8)),
                                                  If(p_DIV = 9, Val(wJISY12(18)), If(p_DIV = 10, Val(wJISY12(28)), If(p_DIV = 11, Val(wJISY12(38)), If(p_DIV = 12, Val(wJISY12(48)),
                                                  If(p_DIV = 13, Val(wJISY12(58)), If(p_DIV = 14, Val(wJISY12(68)), If(p_DIV = 15, Val(wJISY13(8)), 0)))))))))))))))
                            dbsy += ",J0019 = " & If(p_DIV = 1, Val(wJISY(9)), If(p_DIV = 2, Val(wJISY(19)), If(p_DIV = 3, Val(wJISY(29)), If(p_DIV = 4, Val(wJISY(39)),
                                                  If(p_DIV = 5, Val(wJISY(49)), If(p_DIV = 6, Val(wJISY(59)), If(p_DIV = 7, Val(wJISY(69)), If(p_DIV = 8, Val(wJISY12(9)),
                                                  If(p_DIV = 9, Val(wJISY12(19)), If(p_DIV = 10, Val(wJISY12(29)), If(p_DIV = 11, Val(wJISY12(39)), If(p_DIV = 12, Val(wJISY12(49)),
                                                  If(p_DIV = 13, Val(wJISY12(59)), If(p_DIV = 14, Val(wJISY12(69)), If(p_DIV = 15, Val(wJISY13(9)), 0)))))))))))))))


                            ' SEL is reset to 0 on every row this function updates.
                            dbsy += ",SEL = 0"
                            ' CDATE gets today's date, converted to text by concatenation, so its
                            ' format also follows the current culture.
                            dbsy += ",CDATE = '" & Date.Today & "'"
                            ' Only KBN and CHKKEY identify the row; NENDO, TCD, HCD and DIV are
                            ' overwritten, not matched.
                            dbsy += " WHERE "
                            dbsy += "KBN" & " = '" & SqlLiteralText(p_KBN) & "'"
                            dbsy += " AND CHKKEY = '" & SqlLiteralText(p_CHKKEY) & "'"

                            ' When ExecuteSql5's result converts to zero or less, the same values
                            ' are inserted instead. CInt throws if the result cannot be converted
                            ' to an integer, and the Catch rethrows that exception.
                            If CInt(dbj.ExecuteSql5(dbsy)) <= 0 Then

                                '新規
                                dbsy = ""
                                ' The column list and the VALUES list below must stay in the same
                                ' order. Each value is built exactly as in the UPDATE above, so
                                ' both paths store the same row.
                                dbsy += "Insert Into " & "JISY08KF721"
                                dbsy += "  ("
                                dbsy += "NENDO"
                                dbsy += ",TUKI"
                                dbsy += ",TCD"
                                dbsy += ",HCD"
                                dbsy += ",DIV"
                                dbsy += ",KBN"
                                dbsy += ",CHKKEY"

                                dbsy += ",J0001"
                                dbsy += ",J0002"
                                dbsy += ",J0003"
                                dbsy += ",J0004"

                                dbsy += ",J0010"

                                dbsy += ",J0011"
                                dbsy += ",J0012"
                                dbsy += ",J0013"
                                dbsy += ",J0014"
                                dbsy += ",J0015"
                                dbsy += ",J0016"
                                dbsy += ",J0017"
                                dbsy += ",J0018"
                                dbsy += ",J0019"

                                dbsy += ",SEL"
                                dbsy += ",CDATE"
                                dbsy += ") Values  ("
                                dbsy += " '" & G_Date & "'"
                                dbsy += ", null"
                                dbsy += "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                                dbsy += "," & Val(JISYFDW2(2, j)).ToString("000")
                                ' div is the same number that p_DIV holds as text.
                                dbsy += "," & div
                                dbsy += ", '" & SqlLiteralText(g区分) & "'"
                                dbsy += ",'" & SqlLiteralText(p_CHKKEY) & "'"

                                dbsy += ", '" & SqlLiteralText(WK1.Trim) & "'"
                                dbsy += ",'" & SqlLiteralText(If(WK1.Trim <> "", Mid(WK1, 1, 2).Trim, "")) & "'"
                                dbsy += ",'" & SqlLiteralText(If(WK1.Trim <> "", Mid(WK1, 3, 2).Trim, "")) & "'"
                                dbsy += ",'" & SqlLiteralText(If(WK1.Trim <> "", Mid(WK1, 5, 2).Trim, "")) & "'"

                                If tuki.Trim <> "" And WK1.Trim <> "" Then
                                    ' Same 中名称 lookup as in the UPDATE; the value is empty when
                                    ' the code is blank.
                                    dbsy += ", '" & SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" & G_Date & "' AND 区分=2 AND CD='" & SqlLiteralText(WK1.Trim) & "'")) & "'"
                                Else
                                    dbsy += ",''"
                                End If

                                ' Same block selection as J0011 to J0019 in the UPDATE, in column
                                ' order; a change to the mapping must be made in both statements.
                                dbsy += "," & If(p_DIV = 1, Val(wJISY(1)), If(p_DIV = 2, Val(wJISY(11)), If(p_DIV = 3, Val(wJISY(21)), If(p_DIV = 4, Val(wJISY(31)),
                                              If(p_DIV = 5, Val(wJISY(41)), If(p_DIV = 6, Val(wJISY(51)), If(p_DIV = 7, Val(wJISY(61)), If(p_DIV = 8, Val(wJISY12(1)),
                                              If(p_DIV = 9, Val(wJISY12(11)), If(p_DIV = 10, Val(wJISY12(21)), If(p_DIV = 11, Val(wJISY12(31)), If(p_DIV = 12, Val(wJISY12(41)),
                                              If(p_DIV = 13, Val(wJISY12(51)), If(p_DIV = 14, Val(wJISY12(61)), If(p_DIV = 15, Val(wJISY13(1)), 0)))))))))))))))
                                dbsy += "," & If(p_DIV = 1, Val(wJISY(2)), If(p_DIV = 2, Val(wJISY(12)), If(p_DIV = 3, Val(wJISY(22)), If(p_DIV = 4, Val(wJISY(32)),
                                              If(p_DIV = 5, Val(wJISY(42)), If(p_DIV = 6, Val(wJISY(52)), If(p_DIV = 7, Val(wJISY(62)), If(p_DIV = 8, Val(wJISY12(2)),
                                              If(p_DIV = 9, Val(wJISY12(12)), If(p_DIV = 10, Val(wJISY12(22)), If(p_DIV = 11, Val(wJISY12(32)), If(p_DIV = 12, Val(wJISY12(42)),
                                              If(p_DIV = 13, Val(wJISY12(52)), If(p_DIV = 14, Val(wJISY12(62)), If(p_DIV = 15, Val(wJISY13(2)), 0)))))))))))))))
                                dbsy += "," & If(p_DIV = 1, Val(wJISY(3)), If(p_DIV = 2, Val(wJISY(13)), If(p_DIV = 3, Val(wJISY(23)), If(p_DIV = 4, Val(wJISY(33)),
                                              If(p_DIV = 5, Val(wJISY(43)), If(p_DIV = 6, Val(wJISY(53)), If(p_DIV = 7, Val(wJISY(63)), If(p_DIV = 8, Val(wJISY12(3)),
                                              If(p_DIV = 9, Val(wJISY12(13)), If(p_DIV = 10, Val(wJISY12(23)), If(p_DIV = 11, Val(wJISY12(33)), If(p_DIV = 12, Val(wJISY12(43)),
                                              If(p_DIV = 13, Val(wJISY12(53)), If(p_DIV = 14, Val(wJISY12(63)), If(p_DIV = 15, Val(wJISY13(3)), 0)))))))))))))))
                                dbsy += "," & If(p_DIV = 1, Val(wJISY(4)), If(p_DIV = 2, Val(wJISY(14)), If(p_DIV = 3, Val(wJISY(24)), If(p_DIV = 4, Val(wJISY(34)),
                                              If(p_DIV = 5, Val(wJISY(44)), If(p_DIV = 6, Val(wJISY(54)), If(p_DIV = 7, Val(wJISY(64)), If(p_DIV = 8, Val(wJISY12(4)),
                                              If(p_DIV = 9, Val(wJISY12(14)), If(p_DIV = 10, Val(wJISY12(24)), If(p_DIV = 11, Val(wJISY12(34)), If(p_DIV = 12, Val(wJISY12(44)),
                                              If(p_DIV = 13, Val(wJISY12(54)), If(p_DIV = 14, Val(wJISY12(64)), If(p_DIV = 15, Val(wJISY13(4)), 0)))))))))))))))
                                dbsy += "," & If(p_DIV = 1, Val(wJISY(5)), If(p_DIV = 2, Val(wJISY(15)), If(p_DIV = 3, Val(wJISY(25)), If(p_DIV = 4, Val(wJISY(35)),
                                              If(p_DIV = 5, Val(wJISY(45)), If(p_DIV = 6, Val(wJISY(55)), If(p_DIV = 7, Val(wJISY(65)), If(p_DIV = 8, Val(wJISY12(5)),
                                              If(p_DIV = 9, Val(wJISY12(15)), If(p_DIV = 10, Val(wJISY12(25)), If(p_DIV = 11, Val(wJISY12(35)), If(p_DIV = 12, Val(wJISY12(45)),
                                              If(p_DIV = 13, Val(wJISY12(55)), If(p_DIV = 14, Val(wJISY12(65)), If(p_DIV = 15, Val(wJISY13(5)), 0)))))))))))))))
                                dbsy += "," & If(p_DIV = 1, Val(wJISY(6)), If(p_DIV = 2, Val(wJISY(16)), If(p_DIV = 3, Val(wJISY(26)), If(p_DIV = 4, Val(wJISY(36)),
                                              If(p_DIV = 5, Val(wJISY(46)), If(p_DIV = 6, Val(wJISY(56)), If(p_DIV = 7, Val(wJISY(66)), If(p_DIV = 8, Val(wJISY12(6)),
                                              If(p_DIV = 9, Val(wJISY12(16)), If(p_DIV = 10, Val(wJISY12(26)), If(p_DIV = 11, Val(wJISY12(36)), If(p_DIV = 12, Val(wJISY12(46)),
                                              If(p_DIV = 13, Val(wJISY12(56)), If(p_DIV = 14, Val(wJISY12(66)), If(p_DIV = 15, Val(wJISY13(6)), 0)))))))))))))))
                                ' Same 100000 scaling as J0017 in the UPDATE.
                                dbsy += "," & If(p_DIV = 1, Val(wJISY(7)) / 100000, If(p_DIV = 2, Val(wJISY(17)) / 100000, If(p_DIV = 3, Val(wJISY(27)) / 100000, If(p_DIV = 4, Val(wJISY(37)) / 100000,
                                              If(p_DIV = 5, Val(wJISY(47)) / 100000, If(p_DIV = 6, Val(wJISY(57)) / 100000, If(p_DIV = 7, Val(wJISY(67)) / 100000, If(p_DIV = 8, Val(wJISY12(7)) / 100000,
                                              If(p_DIV = 9, Val(wJISY12(17)) / 100000, If(p_DIV = 10, Val(wJISY12(27)) / 100000, If(p_DIV = 11, Val(wJISY12(37)) / 100000, If(p_DIV = 12, Val(wJISY12(47)) / 100000,
                                              If(p_DIV = 13, Val(wJISY12(57)) / 100000, If(p_DIV = 14, Val(wJISY12(67)) / 100000, If(p_DIV = 15, Val(wJISY13(7)) / 100000, 0)))))))))))))))
                                dbsy += "," & If(p_DIV = 1, Val(wJISY(8)), If(p_DIV = 2, Val(wJISY(18)), If(p_DIV = 3, Val(wJISY(28)), If(p_DIV = 4, Val(wJISY(38)),
                                              If(p_DIV = 5, Val(wJISY(48)), If(p_DIV = 6, Val(wJISY(58)), If(p_DIV = 7, Val(wJISY(68)), If(p_DIV = 8, Val(wJISY12(8)),
                                              If(p_DIV = 9, Val(wJISY12(18)), If(p_DIV = 10, Val(wJISY12(28)), If(p_DIV = 11, Val(wJISY12(38)), If(p_DIV = 12, Val(wJISY12(48)),
                                              If(p_DIV = 13, Val(wJISY12(58)), If(p_DIV = 14, Val(wJISY12(68)), If(p_DIV = 15, Val(wJISY13(8)), 0)))))))))))))))
                                dbsy += "," & If(p_DIV = 1, Val(wJISY(9)), If(p_DIV = 2, Val(wJISY(19)), If(p_DIV = 3, Val(wJISY(29)), If(p_DIV = 4, Val(wJISY(39)),
                                              If(p_DIV = 5, Val(wJISY(49)), If(p_DIV = 6, Val(wJISY(59)), If(p_DIV = 7, Val(wJISY(69)), If(p_DIV = 8, Val(wJISY12(9)),
                                              If(p_DIV = 9, Val(wJISY12(19)), If(p_DIV = 10, Val(wJISY12(29)), If(p_DIV = 11, Val(wJISY12(39)), If(p_DIV = 12, Val(wJISY12(49)),
                                              If(p_DIV = 13, Val(wJISY12(59)), If(p_DIV = 14, Val(wJISY12(69)), If(p_DIV = 15, Val(wJISY13(9)), 0)))))))))))))))


                                ' SEL starts at 0, matching the value the UPDATE writes.
                                dbsy += "," & "0"
                                dbsy += ", '" & Date.Today & "'"
                                dbsy += ")"

                                ' The INSERT's return value is not used, so the loop moves on to
                                ' the next record whatever it returns; only an exception stops it.
                                dbj.ExecuteSql5(dbsy)

                            End If

                        End If

                    End If

                Next

            Next

        Catch ex As Exception
            ' Wraps any failure, keeping the original as the inner exception and prefixing its
            ' message with the function name and category, so the caller can tell which 区分 failed;
            ' no return value is produced in that case.
            Throw New Exception("DJIY070211F11(" & g区分 & ") " & ex.Message, ex)
        End Try

        ' Reached only when both loops finish, including when no record matched the filters and
        ' nothing was written.
        DJIY070211F11 = True

    End Function

End Class
