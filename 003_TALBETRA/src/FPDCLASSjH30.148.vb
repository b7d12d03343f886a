' Copies the Y07024F statistics held in the shared two-dimensional array JISYFDW2 into table
' JISY08F21E, so that the stored figures match the totals table. In JISYFDW2 each column is one
' record and each row is one field. The selected records are those with row 7 equal to "Y07024F",
' row 3 equal to "05", and a year inside the given range. For each such record the function writes
' up to eighteen table rows, one for each DIV from 19 to 36, and each row takes a nine-field block
' of the record or of its REC 06, 07 or 08 companion records. The work uses the shared members
' JISYFDW2 and dbj and the helpers ワーク有, ワーク参照1 and Refer. Each row is written by an UPDATE keyed
' on CHKKEY, followed by an INSERT when the update reports no row.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 加工統計表の合計を公開集計　合計表と同一の数字を求める
    ''' </summary>
    Public Function DJIY07024F12(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The result starts as False. The function returns True only after every pass finishes; a
        ' failure leaves by the Catch instead.
        DJIY07024F12 = False
        ' Any exception raised inside, including one from a bad Substring, a parse or a database
        ' call, goes to the single Catch at the end.
        Try
            ' Without the array there is nothing to copy, so the function returns False and writes
            ' nothing to the database.
            If JISYFDW2 Is Nothing Then
                ' This sets False explicitly, although the default set above is already False.
                DJIY07024F12 = False
                Exit Function
            End If

            ' One string buffer is reused for every statement. It is reset before each UPDATE and
            ' each INSERT is built.
            Dim sqlS As String = ""

            '加工統計表（Ｙ０７０２４Ｆ）
            '一覧表

            Dim i19 As Integer = 19
            ' The outer pass runs for DIV 19 through 36 inclusive, which is eighteen passes. Each
            ' pass scans every record column again, so each selected record produces one table row
            ' per DIV.
            Do While i19 <= 36
                ' GetLength(1) is the number of record columns. Rows in dimension 0 are field
                ' positions, and the code reads them up to row 87.
                For j As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' Record columns are filled from the left. The first column whose row 0 is
                    ' Nothing or empty ends the scan, and any column after it is never looked at.
                    If JISYFDW2(0, j) Is Nothing OrElse JISYFDW2(0, j) = "" Then
                        Exit For
                    End If
                    ' Row 0 holds a two-digit year offset. For example "5" gives Val 5, then 2005,
                    ' then "20050101". Non-numeric text gives Val 0, which turns into "20000101".
                    Dim NEN As String = (Val(JISYFDW2(0, j)) + 2000).ToString("0000") + "0101"
                    ' The parsed date is assigned to a String, so wYYYY holds the date in the
                    ' current culture's text form. That same text is later written to NENDO and
                    ' used in the Refer condition.
                    Dim wYYYY As String = System.DateTime.Parse(NEN.Substring(0, 4) & "/" & NEN.Substring(4, 2) & "/" & NEN.Substring(6, 2))
                    ' The range test compares strings, not dates, so g開始年度 and g終了年度 must be
                    ' written in the same text form as wYYYY. The test is inclusive at both ends.
                    ' Because And does not short-circuit, all four conditions are evaluated every
                    ' time.
                    If JISYFDW2(7, j) = "Y07024F" _
                            And JISYFDW2(3, j) = "05" _
                        And wYYYY >= g開始年度 _
                        And wYYYY <= g終了年度 Then

                        ' The key uses the prefecture parameter exactly as passed, while the TCD
                        ' column stores Val of it. So "13" and "013" give different keys but the
                        ' same TCD. For example, year 2005, TCD "13", HCD "5" and DIV 19 give the
                        ' key "20050000001300519".
                        Dim wTCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' wDiv holds the pass number as text. The If chains below compare it with
                        ' numbers such as 19, which converts the text to a number.
                        Dim wDiv As String = i19
                        ' The insurer code goes into the key as three digits, so "5" and "005" give
                        ' the same key.
                        Dim wCHKKEY As String = System.DateTime.Parse(wYYYY).ToString("yyyy") & "000000" & wTCD & Val(JISYFDW2(2, j)).ToString("000") & Integer.Parse(wDiv).ToString("00")

                        ' A record is written only when ワーク有 returns True for its insurer code
                        ' (row 2) against 保険者マスタ with SEL=1. Other records are skipped for every
                        ' DIV.
                        If ワーク有(JISYFDW2(2, j), "保険者マスタ", "HCD", "SEL=1") = True Then
                            '処理
                            Dim wyマス1() As String = {
                                     JISYFDW2(8, j), JISYFDW2(9, j), JISYFDW2(10, j), JISYFDW2(11, j), JISYFDW2(12, j), JISYFDW2(13, j), JISYFDW2(14, j),
                                     JISYFDW2(15, j), JISYFDW2(16, j), JISYFDW2(17, j), JISYFDW2(18, j), JISYFDW2(19, j), JISYFDW2(20, j), JISYFDW2(21, j),
                                     JISYFDW2(22, j), JISYFDW2(23, j), JISYFDW2(24, j), JISYFDW2(25, j), JISYFDW2(26, j), JISYFDW2(27, j), JISYFDW2(28, j),
                                     JISYFDW2(29, j), JISYFDW2(30, j), JISYFDW2(31, j), JISYFDW2(32, j), JISYFDW2(33, j), JISYFDW2(34, j), JISYFDW2(35, j),
                                     JISYFDW2(36, j), JISYFDW2(37, j), JISYFDW2(38, j), JISYFDW2(39, j), JISYFDW2(40, j), JISYFDW2(41, j), JISYFDW2(42, j),
                                     JISYFDW2(43, j), JISYFDW2(44, j), JISYFDW2(45, j), JISYFDW2(46, j), JISYFDW2(47, j), JISYFDW2(48, j), JISYFDW2(49, j),
                                     JISYFDW2(50, j), JISYFDW2(51, j), JISYFDW2(52, j), JISYFDW2(53, j), JISYFDW2(54, j), JISYFDW2(55, j), JISYFDW2(56, j),
                                     JISYFDW2(57, j), JISYFDW2(58, j), JISYFDW2(59, j), JISYFDW2(60, j), JISYFDW2(61, j), JISYFDW2(62, j), JISYFDW2(63, j),
                                     JISYFDW2(64, j), JISYFDW2(65, j), JISYFDW2(66, j), JISYFDW2(67, j), JISYFDW2(68, j), JISYFDW2(69, j), JISYFDW2(70, j),
                                     JISYFDW2(71, j), JISYFDW2(72, j), JISYFDW2(73, j), JISYFDW2(74, j), JISYFDW2(75, j), JISYFDW2(76, j), JISYFDW2(77, j),
                                     JISYFDW2(78, j), JISYFDW2(79, j), JISYFDW2(80, j), JISYFDW2(81, j), JISYFDW2(82, j), JISYFDW2(83, j), JISYFDW2(84, j),
                                     JISYFDW2(85, j), JISYFDW2(86, j), JISYFDW2(87, j)}
                            '割込（レセプト送信件数）
                            Dim wﾚｾ06() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y07024F" & " AND REC=06" & " AND NENDO=" & JISYFDW2(0, j) & " AND TCD=" & JISYFDW2(1, j) & " AND HCD=" & JISYFDW2(2, j), j + 1)
                            ' This and the neighbouring lookups fetch the REC 06, 07 and 08
                            ' companion records through ワーク参照1. Each is matched on the same NENDO,
                            ' TCD and HCD as column j, and j + 1 is passed as the last argument.
                            ' DIV 26–27 read REC 06, DIV 28–34 read REC 07, and DIV 35–36 read REC
                            ' 08.
                            Dim wﾚｾ07() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y07024F" & " AND REC=07" & " AND NENDO=" & JISYFDW2(0, j) & " AND TCD=" & JISYFDW2(1, j) & " AND HCD=" & JISYFDW2(2, j), j + 1)
                            ' REC 08 supplies only the blocks for DIV 35 and 36, at offsets 0 and
                            ' 9. Indices 0 through 17 must therefore exist in the returned array.
                            Dim wﾚｾ08() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y07024F" & " AND REC=08" & " AND NENDO=" & JISYFDW2(0, j) & " AND TCD=" & JISYFDW2(1, j) & " AND HCD=" & JISYFDW2(2, j), j + 1)
                            ' w事業区分 is the code field of the block chosen for this DIV. It becomes
                            ' J0001 and is split into J0002 to J0004.
                            Dim w事業区分 As String
                            ' Each DIV chooses a nine-field block. The block's first field is a
                            ' code and the next eight are figures. For DIV 19–25 the block starts
                            ' at 9 × (DIV − 19) in wyマス1, which is rows 8 onward of the column.
                            ' For example, DIV 21 starts at 18, which is JISYFDW2(26, j). The
                            ' other DIV values start at 0, 9, 18 and so on within the REC array. A
                            ' value outside 19–36 would give " ".
                            w事業区分 = If(wDiv = 19, wyマス1(0),
                                            If(wDiv = 20, wyマス1(9),
                                            If(wDiv = 21, wyマス1(18),
                                            If(wDiv = 22, wyマス1(27),
                                            If(wDiv = 23, wyマス1(36),
                                            If(wDiv = 24, wyマス1(45),
                                            If(wDiv = 25, wyマス1(54),
                                            If(wDiv = 26, wﾚｾ06(0),
                                            If(wDiv = 27, wﾚｾ06(9),
                                            If(wDiv = 28, wﾚｾ07(0),
                                            If(wDiv = 29, wﾚｾ07(9),
                                            If(wDiv = 30, wﾚｾ07(18),
                                            If(wDiv = 31, wﾚｾ07(27),
                                            If(wDiv = 32, wﾚｾ07(36),
                                            If(wDiv = 33, wﾚｾ07(45),
                                            If(wDiv = 34, wﾚｾ07(54),
                                            If(wDiv = 35, wﾚｾ08(0),
                                            If(wDiv = 36, wﾚｾ08(9), " ")))))) )))))) ))))))
                            ' From here an UPDATE is built, keyed on CHKKEY. If it reports no row,
                            ' an INSERT with the same values follows, so each key ends up holding
                            ' one row with the latest figures.
                            sqlS = ""
                            sqlS += "UPDATE JISY08F21E"
                            sqlS += "   SET "
                            ' NENDO receives the culture-formatted date text from wYYYY, so its
                            ' format follows the machine's date settings.
                            sqlS += "NENDO = '" & wYYYY & "'"
                            ' TUKI is always cleared to null because this table stores yearly
                            ' totals.
                            sqlS += ",TUKI = null"
                            ' TCD is written as the numeric Val of the parameter, without quotes,
                            ' so any leading zeros are dropped here.
                            sqlS += ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            ' HCD is written as a number padded to three digits, so "5" becomes
                            ' 005, as in CHKKEY.
                            sqlS += ",HCD = " & Val(JISYFDW2(2, j)).ToString("000")
                            ' DIV is the pass number 19–36, written unquoted.
                            sqlS += ",DIV = " & wDiv
                            ' Each single quote is doubled so the key stays one SQL string
                            ' literal. The same doubling is applied to every quoted text value
                            ' below.
                            sqlS += ",CHKKEY = '" & wCHKKEY.Replace("'", "''") & "'"
                            ' J0001 is the trimmed block code. A code made only of spaces is
                            ' stored as an empty string.
                            sqlS += ",J0001 = '" & w事業区分.Trim.Replace("'", "''") & "'"
                            ' J0002 to J0004 are the two-character parts at positions 0, 2 and 4
                            ' of the untrimmed code. For example "010203" gives "01", "02" and
                            ' "03". A non-blank code shorter than six characters makes Substring
                            ' throw, and the Catch then reports it.
                            sqlS += ",J0002 = '" & If(w事業区分.Trim <> "", w事業区分.Substring(0, 2).Trim, "").Replace("'", "''") & "'"
                            ' Because the split uses the untrimmed code, a leading space moves
                            ' every part by one position.
                            sqlS += ",J0003 = '" & If(w事業区分.Trim <> "", w事業区分.Substring(2, 2).Trim, "").Replace("'", "''") & "'"
                            ' Each part is trimmed after it is cut, so "0 " is stored as "0".
                            sqlS += ",J0004 = '" & If(w事業区分.Trim <> "", w事業区分.Substring(4, 2).Trim, "").Replace("'", "''") & "'"
                            ' J0010 is filled only when the block code is not blank, and the same
                            ' rule is used in the INSERT below.
                            If NEN.Trim <> "" And w事業区分.Trim <> "" Then
                                ' The name comes from Refer on 附表事業名, column 中名称, for the same
                                ' NENDO text with 区分=2 and CD equal to the trimmed code. The
                                ' result goes through CStr and has its quotes doubled.
                                sqlS += ",J0010 = '" & CStr(Refer("附表事業名", "中名称", "NENDO='" & wYYYY & "' AND 区分=2 AND CD='" & w事業区分.Trim().Replace("'", "''") & "'")).Replace("'", "''") & "'"
                            Else
                                ' A blank code stores an empty name rather than looking one up.
                                sqlS += ",J0010 = ''"
                            End If
                            ' J0011 to J0015 take block offsets 1 to 5 through Val, so empty or
                            ' non-numeric text stores 0. For example, DIV 21 puts wyマス1(19) here.
                            sqlS += ",J0011 = " & If(wDiv = 19, Val(wyマス1(1)), If(wDiv = 20, Val(wyマス1(10)), If(wDiv = 21, Val(wyマス1(19)),
                                                     If(wDiv = 22, Val(wyマス1(28)), If(wDiv = 23, Val(wyマス1(37)), If(wDiv = 24, Val(wyマス1(46)),
                                                     If(wDiv = 25, Val(wyマス1(55)), If(wDiv = 26, Val(wﾚｾ06(1)), If(wDiv = 27, Val(wﾚｾ06(10)),
                                                     If(wDiv = 28, Val(wﾚｾ07(1)), If(wDiv = 29, Val(wﾚｾ07(10)), If(wDiv = 30, Val(wﾚｾ07(19)),
                                                     If(wDiv = 31, Val(wﾚｾ07(28)), If(wDiv = 32, Val(wﾚｾ07(37)), If(wDiv = 33, Val(wﾚｾ07(46)),
                                                     If(wDiv = 34, Val(wﾚｾ07(55)), If(wDiv = 35, Val(wﾚｾ08(1)), If(wDiv = 36, Val(wﾚｾ08(10)), 0)))))) )))))) ))))))
                            ' J0012 is block offset 2. For example, DIV 28 reads wﾚｾ07(2).
                            sqlS += ",J0012 = " & If(wDiv = 19, Val(wyマス1(2)), If(wDiv = 20, Val(wyマス1(11)), If(wDiv = 21, Val(wyマス1(20)),
                                                     If(wDiv = 22, Val(wyマス1(29)), If(wDiv = 23, Val(wyマス1(38)), If(wDiv = 24, Val(wyマス1(47)),
                                                     If(wDiv = 25, Val(wyマス1(56)), If(wDiv = 26, Val(wﾚｾ06(2)), If(wDiv = 27, Val(wﾚｾ06(11)),
                                                     If(wDiv = 28, Val(wﾚｾ07(2)), If(wDiv = 29, Val(wﾚｾ07(11)), If(wDiv = 30, Val(wﾚｾ07(20)),
                                                     If(wDiv = 31, Val(wﾚｾ07(29)), If(wDiv = 32, Val(wﾚｾ07(38)), If(wDiv = 33, Val(wﾚｾ07(47)),
                                                     If(wDiv = 34, Val(wﾚｾ07(56)), If(wDiv = 35, Val(wﾚｾ08(2)), If(wDiv = 36, Val(wﾚｾ08(11)), 0)))))) )))))) ))))))
                            ' J0013 is block offset 3. For example, DIV 36 reads wﾚｾ08(12), which
                            ' is 9 + 3.
                            sqlS += ",J0013 = " & If(wDiv = 19, Val(wyマス1(3)), If(wDiv = 20, Val(wyマス1(12)), If(wDiv = 21, Val(wyマス1(21)),
                                                     If(wDiv = 22, Val(wyマス1(30)), If(wDiv = 23, Val(wyマス1(39)), If(wDiv = 24, Val(wyマス1(48)),
                                                     If(wDiv = 25, Val(wyマス1(57)), If(wDiv = 26, Val(wﾚｾ06(3)), If(wDiv = 27, Val(wﾚｾ06(12)),
                                                     If(wDiv = 28, Val(wﾚｾ07(3)), If(wDiv = 29, Val(wﾚｾ07(12)), If(wDiv = 30, Val(wﾚｾ07(21)),
                                                     If(wDiv = 31, Val(wﾚｾ07(30)), If(wDiv = 32, Val(wﾚｾ07(39)), If(wDiv = 33, Val(wﾚｾ07(48)),
                                                     If(wDiv = 34, Val(wﾚｾ07(57)), If(wDiv = 35, Val(wﾚｾ08(3)), If(wDiv = 36, Val(wﾚｾ08(12)), 0)))))) )))))) ))))))
                            ' J0014 is block offset 4, following the same DIV-to-block mapping as
                            ' the code field.
                            sqlS += ",J0014 = " & If(wDiv = 19, Val(wyマス1(4)), If(wDiv = 20, Val(wyマス1(13)), If(wDiv = 21, Val(wyマス1(22)),
                                                     If(wDiv = 22, Val(wyマス1(31)), If(wDiv = 23, Val(wyマス1(40)), If(wDiv = 24, Val(wyマス1(49)),
                                                     If(wDiv = 25, Val(wyマス1(58)), If(wDiv = 26, Val(wﾚｾ06(4)), If(wDiv = 27, Val(wﾚｾ06(13)),
                                                     If(wDiv = 28, Val(wﾚｾ07(4)), If(wDiv = 29, Val(wﾚｾ07(13)), If(wDiv = 30, Val(wﾚｾ07(22)),
                                                     If(wDiv = 31, Val(wﾚｾ07(31)), If(wDiv = 32, Val(wﾚｾ07(40)), If(wDiv = 33, Val(wﾚｾ07(49)),
                                                     If(wDiv = 34, Val(wﾚｾ07(58)), If(wDiv = 35, Val(wﾚｾ08(4)), If(wDiv = 36, Val(wﾚｾ08(13)), 0)))))) )))))) ))))))
                            ' J0015 is block offset 5.
                            sqlS += ",J0015 = " & If(wDiv = 19, Val(wyマス1(5)), If(wDiv = 20, Val(wyマス1(14)), If(wDiv = 21, Val(wyマス1(23)),
                                                     If(wDiv = 22, Val(wyマス1(32)), If(wDiv = 23, Val(wyマス1(41)), If(wDiv = 24, Val(wyマス1(50)),
                                                     If(wDiv = 25, Val(wyマス1(59)), If(wDiv = 26, Val(wﾚｾ06(5)), If(wDiv = 27, Val(wﾚｾ06(14)),
                                                     If(wDiv = 28, Val(wﾚｾ07(5)), If(wDiv = 29, Val(wﾚｾ07(14)), If(wDiv = 30, Val(wﾚｾ07(23)),
                                                     If(wDiv = 31, Val(wﾚｾ07(32)), If(wDiv = 32, Val(wﾚｾ07(41)), If(wDiv = 33, Val(wﾚｾ07(50)),
                                                     If(wDiv = 34, Val(wﾚｾ07(59)), If(wDiv = 35, Val(wﾚｾ08(5)), If(wDiv = 36, Val(wﾚｾ08(14)), 0)))))) )))))) ))))))
                            ' J0016 is not taken from the source and is always 0 in both the
                            ' UPDATE and the INSERT.
                            sqlS += ",J0016 = 0"
                            ' J0017 is block offset 6 divided by 100000. For example, "1234567" is
                            ' stored as 12.34567 and an empty field as 0.
                            sqlS += ",J0017 = " & If(wDiv = 19, Val(wyマス1(6)) / 100000, If(wDiv = 20, Val(wyマス1(15)) / 100000, If(wDiv = 21, Val(wyマス1(24)) / 100000,
                                                     If(wDiv = 22, Val(wyマス1(33)) / 100000, If(wDiv = 23, Val(wyマス1(42)) / 100000, If(wDiv = 24, Val(wyマス1(51)) / 100000,
                                                     If(wDiv = 25, Val(wyマス1(60)) / 100000, If(wDiv = 26, Val(wﾚｾ06(6)) / 100000, If(wDiv = 27, Val(wﾚｾ06(15)) / 100000,
                                                     If(wDiv = 28, Val(wﾚｾ07(6)) / 100000, If(wDiv = 29, Val(wﾚｾ07(15)) / 100000, If(wDiv = 30, Val(wﾚｾ07(24)) / 100000,
                                                     If(wDiv = 31, Val(wﾚｾ07(33)) / 100000, If(wDiv = 32, Val(wﾚｾ07(42)) / 100000, If(wDiv = 33, Val(wﾚｾ07(51)) / 100000,
                                                     If(wDiv = 34, Val(wﾚｾ07(60)) / 100000, If(wDiv = 35, Val(wﾚｾ08(6)) / 100000, If(wDiv = 36, Val(wﾚｾ08(15)) / 100000, 0)))))) )))))) ))))))
                            ' J0018 is block offset 7, unscaled.
                            sqlS += ",J0018 = " & If(wDiv = 19, Val(wyマス1(7)), If(wDiv = 20, Val(wyマス1(16)), If(wDiv = 21, Val(wyマス1(25)),
                                                     If(wDiv = 22, Val(wyマス1(34)), If(wDiv = 23, Val(wyマス1(43)), If(wDiv = 24, Val(wyマス1(52)),
                                                     If(wDiv = 25, Val(wyマス1(61)), If(wDiv = 26, Val(wﾚｾ06(7)), If(wDiv = 27, Val(wﾚｾ06(16)),
                                                     If(wDiv = 28, Val(wﾚｾ07(7)), If(wDiv = 29, Val(wﾚｾ07(16)), If(wDiv = 30, Val(wﾚｾ07(25)),
                                                     If(wDiv = 31, Val(wﾚｾ07(34)), If(wDiv = 32, Val(wﾚｾ07(43)), If(wDiv = 33, Val(wﾚｾ07(52)),
                                                     If(wDiv = 34, Val(wﾚｾ07(61)), If(wDiv = 35, Val(wﾚｾ08(7)), If(wDiv = 36, Val(wﾚｾ08(16)), 0)))))) )))))) ))))))
                            ' J0019 is block offset 8, the last field of the nine-field block.
                            sqlS += ",J0019 = " & If(wDiv = 19, Val(wyマス1(8)), If(wDiv = 20, Val(wyマス1(17)), If(wDiv = 21, Val(wyマス1(26)),
                                                     If(wDiv = 22, Val(wyマス1(35)), If(wDiv = 23, Val(wyマス1(44)), If(wDiv = 24, Val(wyマス1(53)),
                                                     If(wDiv = 25, Val(wyマス1(62)), If(wDiv = 26, Val(wﾚｾ06(8)), If(wDiv = 27, Val(wﾚｾ06(17)),
                                                     If(wDiv = 28, Val(wﾚｾ07(8)), If(wDiv = 29, Val(wﾚｾ07(17)), If(wDiv = 30, Val(wﾚｾ07(26)),
                                                     If(wDiv = 31, Val(wﾚｾ07(35)), If(wDiv = 32, Val(wﾚｾ07(44)), If(wDiv = 33, Val(wﾚｾ07(53)),
                                                     If(wDiv = 34, Val(wﾚｾ07(62)), If(wDiv = 35, Val(wﾚｾ08(8)), If(wDiv = 36, Val(wﾚｾ08(17)), 0)))))) )))))) ))))))
                            ' SEL is reset to 0 on every row written here.
                            sqlS += ",SEL = 0"
                            ' CDATE is today's date in the current culture's text form, inside
                            ' quotes.
                            sqlS += ",CDATE = '" & System.DateTime.Today & "'"
                            sqlS += " WHERE "
                            ' The UPDATE matches rows only on CHKKEY, so the key's parts (year,
                            ' TCD as passed, three-digit HCD and two-digit DIV) decide which row
                            ' is replaced.
                            sqlS += "CHKKEY = '" & wCHKKEY.Replace("'", "''") & "'"
                            ' ExecuteSql5's result is converted with CInt. Zero or less is taken
                            ' to mean no row had the key, and only then is the INSERT built.
                            If CInt(dbj.ExecuteSql5(sqlS)) <= 0 Then
                                sqlS = ""
                                ' The INSERT lists the same 22 columns as the UPDATE in matching
                                ' order. If a column is added, the list and the values below must
                                ' change together.
                                sqlS += "Insert Into JISY08F21E"
                                sqlS += "  ("
                                sqlS += "NENDO"
                                sqlS += ",TUKI"
                                sqlS += ",TCD"
                                sqlS += ",HCD"
                                sqlS += ",DIV"
                                sqlS += ",CHKKEY"
                                sqlS += ",J0001"
                                sqlS += ",J0002"
                                sqlS += ",J0003"
                                sqlS += ",J0004"
                                sqlS += ",J0010"
                                sqlS += ",J0011"
                                sqlS += ",J0012"
                                sqlS += ",J0013"
                                sqlS += ",J0014"
                                sqlS += ",J0015"
                                sqlS += ",J0016"
                                sqlS += ",J0017"
                                sqlS += ",J0018"
                                sqlS += ",J0019"
                                sqlS += ",SEL"
                                sqlS += ",CDATE"
                                sqlS += ") Values  ("
                                ' The values start with NENDO from wYYYY and a null TUKI, as in
                                ' the UPDATE.
                                sqlS += " '" & wYYYY & "'"
                                sqlS += ", null"
                                ' TCD is again Val of the parameter, unquoted.
                                sqlS += "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                                ' HCD is again padded to three digits, so the INSERT matches the
                                ' UPDATE and the key.
                                sqlS += "," & Val(JISYFDW2(2, j)).ToString("000")
                                ' DIV is the current pass number.
                                sqlS += "," & wDiv
                                ' The key is the same doubled-quote CHKKEY that the UPDATE
                                ' searched for.
                                sqlS += ",'" & wCHKKEY.Replace("'", "''") & "'"
                                ' J0001 is chosen again with the same chain as w事業区分, then trimmed
                                ' and quote-doubled. It gives the same value the UPDATE wrote.
                                sqlS += ", '" & If(wDiv = 19, wyマス1(0), If(wDiv = 20, wyマス1(9), If(wDiv = 21, wyマス1(18),
                                                   If(wDiv = 22, wyマス1(27), If(wDiv = 23, wyマス1(36), If(wDiv = 24, wyマス1(45),
                                                   If(wDiv = 25, wyマス1(54), If(wDiv = 26, wﾚｾ06(0), If(wDiv = 27, wﾚｾ06(9),
                                                   If(wDiv = 28, wﾚｾ07(0), If(wDiv = 29, wﾚｾ07(9), If(wDiv = 30, wﾚｾ07(18),
                                                   If(wDiv = 31, wﾚｾ07(27), If(wDiv = 32, wﾚｾ07(36), If(wDiv = 33, wﾚｾ07(45),
                                                   If(wDiv = 34, wﾚｾ07(54), If(wDiv = 35, wﾚｾ08(0), If(wDiv = 36, wﾚｾ08(9), " ")))))) )))))) )))))).Trim.Replace("'", "''") & "'"
                                ' J0002 is cut from position 0, under the same six-character rule
                                ' as in the UPDATE.
                                sqlS += ",'" & If(w事業区分.Trim <> "", w事業区分.Substring(0, 2).Trim, "").Replace("'", "''") & "'"
                                ' J0003 is cut from position 2.
                                sqlS += ",'" & If(w事業区分.Trim <> "", w事業区分.Substring(2, 2).Trim, "").Replace("'", "''") & "'"
                                ' J0004 is cut from position 4.
                                sqlS += ",'" & If(w事業区分.Trim <> "", w事業区分.Substring(4, 2).Trim, "").Replace("'", "''") & "'"
                                ' J0010 is looked up under the same condition and with the same
                                ' Refer call as in the UPDATE.
                                If NEN.Trim <> "" And w事業区分.Trim <> "" Then
                                    sqlS += ", '" & CStr(Refer("附表事業名", "中名称", "NENDO='" & wYYYY & "' AND 区分=2 AND CD='" & w事業区分.Trim().Replace("'", "''") & "'")).Replace("'", "''") & "'"
                                Else
                                    ' A blank code inserts an empty name.
                                    sqlS += ",''"
                                End If
                                ' J0011 is block offset 1.
                                sqlS += "," & If(wDiv = 19, Val(wyマス1(1)), If(wDiv = 20, Val(wyマス1(10)), If(wDiv = 21, Val(wyマス1(19)),
                                                     If(wDiv = 22, Val(wyマス1(28)), If(wDiv = 23, Val(wyマス1(37)), If(wDiv = 24, Val(wyマス1(46)),
                                                     If(wDiv = 25, Val(wyマス1(55)), If(wDiv = 26, Val(wﾚｾ06(1)), If(wDiv = 27, Val(wﾚｾ06(10)),
                                                     If(wDiv = 28, Val(wﾚｾ07(1)), If(wDiv = 29, Val(wﾚｾ07(10)), If(wDiv = 30, Val(wﾚｾ07(19)),
                                                     If(wDiv = 31, Val(wﾚｾ07(28)), If(wDiv = 32, Val(wﾚｾ07(37)), If(wDiv = 33, Val(wﾚｾ07(46)),
                                                     If(wDiv = 34, Val(wﾚｾ07(55)), If(wDiv = 35, Val(wﾚｾ08(1)), If(wDiv = 36, Val(wﾚｾ08(10)), 0)))))) )))))) ))))))
                                ' J0012 is block offset 2.
                                sqlS += "," & If(wDiv = 19, Val(wyマス1(2)), If(wDiv = 20, Val(wyマス1(11)), If(wDiv = 21, Val(wyマス1(20)),
                                                     If(wDiv = 22, Val(wyマス1(29)), If(wDiv = 23, Val(wyマス1(38)), If(wDiv = 24, Val(wyマス1(47)),
                                                     If(wDiv = 25, Val(wyマス1(56)), If(wDiv = 26, Val(wﾚｾ06(2)), If(wDiv = 27, Val(wﾚｾ06(11)),
                                                     If(wDiv = 28, Val(wﾚｾ07(2)), If(wDiv = 29, Val(wﾚｾ07(11)), If(wDiv = 30, Val(wﾚｾ07(20)),
                                                     If(wDiv = 31, Val(wﾚｾ07(29)), If(wDiv = 32, Val(wﾚｾ07(38)), If(wDiv = 33, Val(wﾚｾ07(47)),
                                                     If(wDiv = 34, Val(wﾚｾ07(56)), If(wDiv = 35, Val(wﾚｾ08(2)), If(wDiv = 36, Val(wﾚｾ08(11)), 0)))))) )))))) ))))))
                                ' J0013 is block offset 3.
                                sqlS += "," & If(wDiv = 19, Val(wyマス1(3)), If(wDiv = 20, Val(wyマス1(12)), If(wDiv = 21, Val(wyマス1(21)),
                                                     If(wDiv = 22, Val(wyマス1(30)), If(wDiv = 23, Val(wyマス1(39)), If(wDiv = 24, Val(wyマス1(48)),
                                                     If(wDiv = 25, Val(wyマス1(57)), If(wDiv = 26, Val(wﾚｾ06(3)), If(wDiv = 27, Val(wﾚｾ06(12)),
                                                     If(wDiv = 28, Val(wﾚｾ07(3)), If(wDiv = 29, Val(wﾚｾ07(12)), If(wDiv = 30, Val(wﾚｾ07(21)),
                                                     If(wDiv = 31, Val(wﾚｾ07(30)), If(wDiv = 32, Val(wﾚｾ07(39)), If(wDiv = 33, Val(wﾚｾ07(48)),
                                                     If(wDiv = 34, Val(wﾚｾ07(57)), If(wDiv = 35, Val(wﾚｾ08(3)), If(wDiv = 36, Val(wﾚｾ08(12)), 0)))))) )))))) ))))))
                                ' J0014 is block offset 4.
                                sqlS += "," & If(wDiv = 19, Val(wyマス1(4)), If(wDiv = 20, Val(wyマス1(13)), If(wDiv = 21, Val(wyマス1(22)),
                                                     If(wDiv = 22, Val(wyマス1(31)), If(wDiv = 23, Val(wyマス1(40)), If(wDiv = 24, Val(wyマス1(49)),
                                                     If(wDiv = 25, Val(wyマス1(58)), If(wDiv = 26, Val(wﾚｾ06(4)), If(wDiv = 27, Val(wﾚｾ06(13)),
                                                     If(wDiv = 28, Val(wﾚｾ07(4)), If(wDiv = 29, Val(wﾚｾ07(13)), If(wDiv = 30, Val(wﾚｾ07(22)),
                                                     If(wDiv = 31, Val(wﾚｾ07(31)), If(wDiv = 32, Val(wﾚｾ07(40)), If(wDiv = 33, Val(wﾚｾ07(49)),
                                                     If(wDiv = 34, Val(wﾚｾ07(58)), If(wDiv = 35, Val(wﾚｾ08(4)), If(wDiv = 36, Val(wﾚｾ08(13)), 0)))))) )))))) ))))))
                                ' J0015 is block offset 5.
                                sqlS += "," & If(wDiv = 19, Val(wyマス1(5)), If(wDiv = 20, Val(wyマス1(14)), If(wDiv = 21, Val(wyマス1(23)),
                                                     If(wDiv = 22, Val(wyマス1(32)), If(wDiv = 23, Val(wyマス1(41)), If(wDiv = 24, Val(wyマス1(50)),
                                                     If(wDiv = 25, Val(wyマス1(59)), If(wDiv = 26, Val(wﾚｾ06(5)), If(wDiv = 27, Val(wﾚｾ06(14)),
                                                     If(wDiv = 28, Val(wﾚｾ07(5)), If(wDiv = 29, Val(wﾚｾ07(14)), If(wDiv = 30, Val(wﾚｾ07(23)),
                                                     If(wDiv = 31, Val(wﾚｾ07(32)), If(wDiv = 32, Val(wﾚｾ07(41)), If(wDiv = 33, Val(wﾚｾ07(50)),
                                                     If(wDiv = 34, Val(wﾚｾ07(59)), If(wDiv = 35, Val(wﾚｾ08(5)), If(wDiv = 36, Val(wﾚｾ08(14)), 0)))))) )))))) ))))))
                                ' J0016 is the fixed 0.
                                sqlS += "," & "0"
                                ' J0017 is offset 6 scaled down by 100000, the same as in the
                                ' UPDATE.
                                sqlS += "," & If(wDiv = 19, Val(wyマス1(6)) / 100000, If(wDiv = 20, Val(wyマス1(15)) / 100000, If(wDiv = 21, Val(wyマス1(24)) / 100000,
                                                     If(wDiv = 22, Val(wyマス1(33)) / 100000, If(wDiv = 23, Val(wyマス1(42)) / 100000, If(wDiv = 24, Val(wyマス1(51)) / 100000,
                                                     If(wDiv = 25, Val(wyマス1(60)) / 100000, If(wDiv = 26, Val(wﾚｾ06(6)) / 100000, If(wDiv = 27, Val(wﾚｾ06(15)) / 100000,
                                                     If(wDiv = 28, Val(wﾚｾ07(6)) / 100000, If(wDiv = 29, Val(wﾚｾ07(15)) / 100000, If(wDiv = 30, Val(wﾚｾ07(24)) / 100000,
                                                     If(wDiv = 31, Val(wﾚｾ07(33)) / 100000, If(wDiv = 32, Val(wﾚｾ07(42)) / 100000, If(wDiv = 33, Val(wﾚｾ07(51)) / 100000,
                                                     If(wDiv = 34, Val(wﾚｾ07(60)) / 100000, If(wDiv = 35, Val(wﾚｾ08(6)) / 100000, If(wDiv = 36, Val(wﾚｾ08(15)) / 100000, 0)))))) )))))) ))))))
                                ' J0018 is offset 7.
                                sqlS += "," & If(wDiv = 19, Val(wyマス1(7)), If(wDiv = 20, Val(wyマス1(16)), If(wDiv = 21, Val(wyマス1(25)),
                                                     If(wDiv = 22, Val(wyマス1(34)), If(wDiv = 23, Val(wyマス1(43)), If(wDiv = 24, Val(wyマス1(52)),
                                                     If(wDiv = 25, Val(wyマス1(61)), If(wDiv = 26, Val(wﾚｾ06(7)), If(wDiv = 27, Val(wﾚｾ06(16)),
                                                     If(wDiv = 28, Val(wﾚｾ07(7)), If(wDiv = 29, Val(wﾚｾ07(16)), If(wDiv = 30, Val(wﾚｾ07(25)),
                                                     If(wDiv = 31, Val(wﾚｾ07(34)), If(wDiv = 32, Val(wﾚｾ07(43)), If(wDiv = 33, Val(wﾚｾ07(52)),
                                                     If(wDiv = 34, Val(wﾚｾ07(61)), If(wDiv = 35, Val(wﾚｾ08(7)), If(wDiv = 36, Val(wﾚｾ08(16)), 0)))))) )))))) ))))))
                                ' J0019 is offset 8.
                                sqlS += "," & If(wDiv = 19, Val(wyマス1(8)), If(wDiv = 20, Val(wyマス1(17)), If(wDiv = 21, Val(wyマス1(26)),
                                                     If(wDiv = 22, Val(wyマス1(35)), If(wDiv = 23, Val(wyマス1(44)), If(wDiv = 24, Val(wyマス1(53)),
                                                     If(wDiv = 25, Val(wyマス1(62)), If(wDiv = 26, Val(wﾚｾ06(8)), If(wDiv = 27, Val(wﾚｾ06(17)),
                                                     If(wDiv = 28, Val(wﾚｾ07(8)), If(wDiv = 29, Val(wﾚｾ07(17)), If(wDiv = 30, Val(wﾚｾ07(26)),
                                                     If(wDiv = 31, Val(wﾚｾ07(35)), If(wDiv = 32, Val(wﾚｾ07(44)), If(wDiv = 33, Val(wﾚｾ07(53)),
                                                     If(wDiv = 34, Val(wﾚｾ07(62)), If(wDiv = 35, Val(wﾚｾ08(8)), If(wDiv = 36, Val(wﾚｾ08(17)), 0)))))) )))))) ))))))
                                ' SEL is inserted as 0.
                                sqlS += "," & "0"
                                ' CDATE is today's date as text.
                                sqlS += ", '" & System.DateTime.Today & "'"
                                sqlS += ")"
                                If CInt(dbj.ExecuteSql5(sqlS)) <= 0 Then
                                End If

                            End If
                        End If
                    End If
                Next j
                ' The next pass moves to the following DIV and scans every record column again.
                ' That means each REC 06/07/08 lookup and each Refer call is repeated for every
                ' DIV.
                i19 += 1
            Loop

        Catch ex As Exception
            ' The message gets the method name added in front, and the original exception is kept
            ' as the inner exception. The caller sees an exception instead of a False result.
            Throw New Exception("DJIY07024F12 " + ex.Message, ex)
        End Try
        ' True is reached only when every DIV pass has finished without an exception, even if no
        ' record matched the filter.
        DJIY07024F12 = True
    End Function

End Class
