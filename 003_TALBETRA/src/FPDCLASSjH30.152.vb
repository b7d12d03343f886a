' Copies the yearly data of form Y07025F, held in the shared two-dimensional array JISYFDW2, into
' table JISY08F21A, one row per matching array column for each DIV value from 19 to 36. For each
' DIV the method walks the array's columns until the first blank year. It keeps columns whose form
' and record codes match, whose year falls between the two year arguments when compared as text,
' and for which ワーク有 returns True. For each kept column it takes the nine-field block for that
' DIV, either from the column's own rows 8 to 87 or from the record 06, 07 and 08 results of
' ワーク参照1. Each row is written by an UPDATE keyed on CHKKEY, followed by an INSERT of the same
' values when the update's result is zero or less. JISYFDW2 must be filled before the call: the
' method returns False when it is Nothing, returns True after the loops finish, and rethrows any
' exception with its own name in front.
Imports System.Web
Imports System.Data.SqlClient

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' ⑥ 雇用保険二事業拡充分
    ''' </summary>
    Function DJIY07025F12(ByVal g開始年度 As String _
                         , ByVal g終了年度 As String _
                         , ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
                         ) As Boolean

        ' The result stays False unless the loops complete; a Nothing array returns False before
        ' anything is written.
        DJIY07025F12 = False

        Try
            If JISYFDW2 Is Nothing Then
                Return False
            End If


            Dim wSQL As String = ""

            ' DIV selects which nine-value block becomes the table row. DIV 19 to 25 come from
            ' this column's rows, 26 and 27 from record 06, 28 to 34 from record 07, and 35 and 36
            ' from record 08.
            Dim DIV As Integer = 19
            For DIV = 19 To 36
                ' DIV is the outer loop, so the whole column scan repeats for each of the 18 DIV
                ' values, and each matching column yields one write per DIV.
                For idx2 As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' A Nothing or empty year in row 0 ends the scan for this DIV, so columns
                    ' after the first blank one are not read.
                    If JISYFDW2(0, idx2) Is Nothing Then
                        Exit For
                    ElseIf JISYFDW2(0, idx2) = "" Then
                        Exit For
                    End If
                    '年度":西暦変換 (fyyyy)
                    Dim fyyyy As String = (Val(JISYFDW2(0, idx2)) + 2000).ToString("0000") & "0101"
                    ' Row 0 holds a year counted from 2000: "18" gives fyyyy "20180101" and the
                    ' date 2018-01-01, while non-numeric text makes Val return 0 and gives year
                    ' 2000. The parsed date is stored back into a String, so its text follows the
                    ' current culture's date format. That text is what the range test, the NENDO
                    ' column and the J0010 lookup use.
                    Dim wNENDOS2 As String = DateTime.Parse(fyyyy.Substring(0, 4) & "/" & fyyyy.Substring(4, 2) & "/" & fyyyy.Substring(6, 2))
                    ' The range test compares strings, not dates, so g開始年度 and g終了年度 must be in
                    ' the same text form as wNENDOS2 for the intended years to pass. Only columns
                    ' with form Y07025F in row 7 and record code "05" in row 3 are used.
                    If JISYFDW2(7, idx2) = "Y07025F" And JISYFDW2(3, idx2) = "05" And
                    wNENDOS2 >= g開始年度 And wNENDOS2 <= g終了年度 Then
                        ' The prefecture part of the key comes from the argument as given, while
                        ' the record lookups below match on row 1 of the column.
                        Dim TCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' DIV3 is the text of DIV; the DIV3 = n tests below convert it back to a
                        ' number, so "19" matches 19.
                        Dim DIV3 As String = DIV
                        ' Example: year 2018, prefecture "13", insurer "001" and DIV 19 give "2018"
                        ' & "000000" & "13" & "001" & "19" = "20180000001300119". The insurer code
                        ' goes into the key as three digits, so "5" and "005" give the same key.
                        Dim wCHKEY As String = DateTime.Parse(wNENDOS2).ToString("yyyy") & "000000" & TCD & Val(JISYFDW2(2, idx2)).ToString("000") & Integer.Parse(DIV3).ToString("00")

                        ' Nothing is written for this column unless ワーク有 returns True for the
                        ' insurer code in row 2 with condition SEL=1.
                        If ワーク有(JISYFDW2(2, idx2), "保険者マスタ", "HCD", "SEL=1") = True Then

                            Dim JIS() As String

                            ' JIS holds rows 8 to 87 of the column as indexes 0 to 79. Each DIV
                            ' from 19 to 25 uses a nine-value block starting at (DIV - 19) * 9.
                            ' Offset 0 is the code, offsets 1 to 5 feed J0011 to J0015, offset 6
                            ' feeds J0017, 7 feeds J0018 and 8 feeds J0019. For DIV 21, for
                            ' example, the block is JIS(18) to JIS(26).
                            JIS = {JISYFDW2(8, idx2), JISYFDW2(9, idx2), JISYFDW2(10, idx2), JISYFDW2(11, idx2), JISYFDW2(12, idx2), JISYFDW2(13, idx2), JISYFDW2(14, idx2), JISYFDW2(15, idx2), JISYFDW2(16, idx2), JISYFDW2(17, idx2),
                            JISYFDW2(18, idx2), JISYFDW2(19, idx2), JISYFDW2(20, idx2), JISYFDW2(21, idx2), JISYFDW2(22, idx2), JISYFDW2(23, idx2), JISYFDW2(24, idx2), JISYFDW2(25, idx2), JISYFDW2(26, idx2), JISYFDW2(27, idx2),
                            JISYFDW2(28, idx2), JISYFDW2(29, idx2), JISYFDW2(30, idx2), JISYFDW2(31, idx2), JISYFDW2(32, idx2), JISYFDW2(33, idx2), JISYFDW2(34, idx2), JISYFDW2(35, idx2), JISYFDW2(36, idx2), JISYFDW2(37, idx2),
                            JISYFDW2(38, idx2), JISYFDW2(39, idx2), JISYFDW2(40, idx2), JISYFDW2(41, idx2), JISYFDW2(42, idx2), JISYFDW2(43, idx2), JISYFDW2(44, idx2), JISYFDW2(45, idx2), JISYFDW2(46, idx2), JISYFDW2(47, idx2),
                            JISYFDW2(48, idx2), JISYFDW2(49, idx2), JISYFDW2(50, idx2), JISYFDW2(51, idx2), JISYFDW2(52, idx2), JISYFDW2(53, idx2), JISYFDW2(54, idx2), JISYFDW2(55, idx2), JISYFDW2(56, idx2), JISYFDW2(57, idx2),
                            JISYFDW2(58, idx2), JISYFDW2(59, idx2), JISYFDW2(60, idx2), JISYFDW2(61, idx2), JISYFDW2(62, idx2), JISYFDW2(63, idx2), JISYFDW2(64, idx2), JISYFDW2(65, idx2), JISYFDW2(66, idx2), JISYFDW2(67, idx2),
                            JISYFDW2(68, idx2), JISYFDW2(69, idx2), JISYFDW2(70, idx2), JISYFDW2(71, idx2), JISYFDW2(72, idx2), JISYFDW2(73, idx2), JISYFDW2(74, idx2), JISYFDW2(75, idx2), JISYFDW2(76, idx2), JISYFDW2(77, idx2),
                            JISYFDW2(78, idx2), JISYFDW2(79, idx2), JISYFDW2(80, idx2), JISYFDW2(81, idx2), JISYFDW2(82, idx2), JISYFDW2(83, idx2), JISYFDW2(84, idx2), JISYFDW2(85, idx2), JISYFDW2(86, idx2), JISYFDW2(87, idx2)}

                            ' YFD06, YFD07 and YFD08 are the DATA[] results for records 06, 07 and
                            ' 08 with the same year, row-1 prefecture and insurer, with idx2 + 1
                            ' as the last argument. They use the same nine-value layout: YFD06
                            ' holds two blocks, YFD07 seven and YFD08 two. All three are fetched
                            ' for every DIV, even when the chosen block comes from JIS.
                            Dim YFD06 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y07025F AND REC=06 AND NENDO=" & JISYFDW2(0, idx2) & " AND TCD=" & JISYFDW2(1, idx2) & " AND HCD=" & JISYFDW2(2, idx2), idx2 + 1)
                            Dim YFD07 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y07025F AND REC=07 AND NENDO=" & JISYFDW2(0, idx2) & " AND TCD=" & JISYFDW2(1, idx2) & " AND HCD=" & JISYFDW2(2, idx2), idx2 + 1)
                            Dim YFD08 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y07025F AND REC=08 AND NENDO=" & JISYFDW2(0, idx2) & " AND TCD=" & JISYFDW2(1, idx2) & " AND HCD=" & JISYFDW2(2, idx2), idx2 + 1)


                            ' J0002 is the chosen block's code text. The three-way split and the
                            ' J0010 lookup below both depend on it, and J0001 stores the same
                            ' value trimmed.
                            Dim J0002 As String = If(DIV3 = 19, JIS(0), If(DIV3 = 20, JIS(9), If(DIV3 = 21, JIS(18), If(DIV3 = 22, JIS(27), If(DIV3 = 23, JIS(36), If(DIV3 = 24, JIS(45), If(DIV3 = 25, JIS(54), If(DIV3 = 26, YFD06(0), If(DIV3 = 27, YFD06(9), If(DIV3 = 28, YFD07(0), If(DIV3 = 29, YFD07(9), If(DIV3 = 30, YFD07(18), If(DIV3 = 31, YFD07(27), If(DIV3 = 32, YFD07(36), If(DIV3 = 33, YFD07(45), If(DIV3 = 34, YFD07(54), If(DIV3 = 35, YFD08(0), If(DIV3 = 36, YFD08(9), " "))))))))))))))))))

                            wSQL = ""
                            ' The UPDATE runs first, so a later matching column with the same
                            ' year, insurer and DIV overwrites the values written for an earlier
                            ' one.
                            wSQL = wSQL & "UPDATE JISY08F21A"
                            wSQL = wSQL & "   SET "
                            wSQL = wSQL & "NENDO = '" & wNENDOS2 & "'"
                            wSQL = wSQL & ",TUKI = null"
                            ' TCD is written as a number with leading zeros dropped, so "01"
                            ' becomes 1, while CHKKEY keeps the argument's text. A non-numeric
                            ' prefecture code throws here and is rethrown below with the method
                            ' name.
                            wSQL = wSQL & ",TCD = " & Integer.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
                            ' HCD is written unquoted, so the padded text "005" is sent as the
                            ' literal 005.
                            wSQL = wSQL & ",HCD = " & Val(JISYFDW2(2, idx2)).ToString("000")
                            wSQL = wSQL & ",DIV = " & DIV
                            ' Text values are quoted with each single quote doubled, which keeps a
                            ' quote in the data from ending the SQL string.
                            wSQL = wSQL & ",CHKKEY = '" & Replace(wCHKEY, "'", "''") & "'"
                            wSQL = wSQL & ",J0001 = '" & Replace(If(DIV3 = 19, JIS(0), If(DIV3 = 20, JIS(9), If(DIV3 = 21, JIS(18), If(DIV3 = 22, JIS(27), If(DIV3 = 23, JIS(36), If(DIV3 = 24, JIS(45), If(DIV3 = 25, JIS(54), If(DIV3 = 26, YFD06(0), If(DIV3 = 27, YFD06(9), If(DIV3 = 28, YFD07(0), If(DIV3 = 29, YFD07(9), If(DIV3 = 30, YFD07(18), If(DIV3 = 31, YFD07(27), If(DIV3 = 32, YFD07(36), If(DIV3 = 33, YFD07(45), If(DIV3 = 34, YFD07(54), If(DIV3 = 35, YFD08(0), If(DIV3 = 36, YFD08(9), " ")))))))))))))))))).Trim, "'", "''") & "'"
                            ' A non-blank code shorter than six characters gives shorter or empty
                            ' parts. For example, "010203" splits into "01", "02" and "03" for
                            ' J0002 to J0004.
                            wSQL = wSQL & ",J0002 = '" & Replace(If(J0002.Trim <> "", Mid(J0002, 1, 2).Trim, ""), "'", "''") & "'"
                            wSQL = wSQL & ",J0003 = '" & Replace(If(J0002.Trim <> "", Mid(J0002, 3, 2).Trim, ""), "'", "''") & "'"
                            wSQL = wSQL & ",J0004 = '" & Replace(If(J0002.Trim <> "", Mid(J0002, 5, 2).Trim, ""), "'", "''") & "'"
                            ' fyyyy is never blank here, so the lookup runs whenever the code is
                            ' non-blank. The name returned by Refer is quoted the same way as
                            ' other text.
                            If fyyyy.Trim <> "" And J0002.Trim <> "" Then
                                wSQL = wSQL & ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNENDOS2 & "' AND 区分=2 AND CD='" & Replace(J0002.Trim, "'", "''") & "'"), "'", "''") & "'"
                            Else
                                wSQL = wSQL & ",J0010 = ''"
                            End If
                            '可変
                            wSQL = wSQL & ",J0011 = " & If(DIV3 = 19, Val(JIS(1)), If(DIV3 = 20, Val(JIS(10)), If(DIV3 = 21, Val(JIS(19)), If(DIV3 = 22, Val(JIS(28)), If(DIV3 = 23, Val(JIS(37)), If(DIV3 = 24, Val(JIS(46)), If(DIV3 = 25, Val(JIS(55)), If(DIV3 = 26, Val(YFD06(1)), If(DIV3 = 27, Val(YFD06(10)), If(DIV3 = 28, Val(YFD07(1)), If(DIV3 = 29, Val(YFD07(10)), If(DIV3 = 30, Val(YFD07(19)), If(DIV3 = 31, Val(YFD07(28)), If(DIV3 = 32, Val(YFD07(37)), If(DIV3 = 33, Val(YFD07(46)), If(DIV3 = 34, Val(YFD07(55)), If(DIV3 = 35, Val(YFD08(1)), If(DIV3 = 36, Val(YFD08(10)), 0))))))))))))))))))
                            ' Numeric fields pass through Val, so blank or non-numeric source text
                            ' becomes 0 rather than raising an error.
                            wSQL = wSQL & ",J0012 = " & If(DIV3 = 19, Val(JIS(2)), If(DIV3 = 20, Val(JIS(11)), If(DIV3 = 21, Val(JIS(20)), If(DIV3 = 22, Val(JIS(29)), If(DIV3 = 23, Val(JIS(38)), If(DIV3 = 24, Val(JIS(47)), If(DIV3 = 25, Val(JIS(56)), If(DIV3 = 26, Val(YFD06(2)), If(DIV3 = 27, Val(YFD06(11)), If(DIV3 = 28, Val(YFD07(2)), If(DIV3 = 29, Val(YFD07(11)), If(DIV3 = 30, Val(YFD07(20)), If(DIV3 = 31, Val(YFD07(29)), If(DIV3 = 32, Val(YFD07(38)), If(DIV3 = 33, Val(YFD07(47)), If(DIV3 = 34, Val(YFD07(56)), If(DIV3 = 35, Val(YFD08(2)), If(DIV3 = 36, Val(YFD08(11)), 0))))))))))))))))))
                            wSQL = wSQL & ",J0013 = " & If(DIV3 = 19, Val(JIS(3)), If(DIV3 = 20, Val(JIS(12)), If(DIV3 = 21, Val(JIS(21)), If(DIV3 = 22, Val(JIS(30)), If(DIV3 = 23, Val(JIS(39)), If(DIV3 = 24, Val(JIS(48)), If(DIV3 = 25, Val(JIS(57)), If(DIV3 = 26, Val(YFD06(3)), If(DIV3 = 27, Val(YFD06(12)), If(DIV3 = 28, Val(YFD07(3)), If(DIV3 = 29, Val(YFD07(12)), If(DIV3 = 30, Val(YFD07(21)), If(DIV3 = 31, Val(YFD07(30)), If(DIV3 = 32, Val(YFD07(39)), If(DIV3 = 33, Val(YFD07(48)), If(DIV3 = 34, Val(YFD07(57)), If(DIV3 = 35, Val(YFD08(3)), If(DIV3 = 36, Val(YFD08(12)), 0))))))))))))))))))
                            wSQL = wSQL & ",J0014 = " & If(DIV3 = 19, Val(JIS(4)), If(DIV3 = 20, Val(JIS(13)), If(DIV3 = 21, Val(JIS(22)), If(DIV3 = 22, Val(JIS(31)), If(DIV3 = 23, Val(JIS(40)), If(DIV3 = 24, Val(JIS(49)), If(DIV3 = 25, Val(JIS(58)), If(DIV3 = 26, Val(YFD06(4)), If(DIV3 = 27, Val(YFD06(13)), If(DIV3 = 28, Val(YFD07(4)), If(DIV3 = 29, Val(YFD07(13)), If(DIV3 = 30, Val(YFD07(22)), If(DIV3 = 31, Val(YFD07(31)), If(DIV3 = 32, Val(YFD07(40)), If(DIV3 = 33, Val(YFD07(49)), If(DIV3 = 34, Val(YFD07(58)), If(DIV3 = 35, Val(YFD08(4)), If(DIV3 = 36, Val(YFD08(13)), 0))))))))))))))))))
                            wSQL = wSQL & ",J0015 = " & If(DIV3 = 19, Val(JIS(5)), If(DIV3 = 20, Val(JIS(14)), If(DIV3 = 21, Val(JIS(23)), If(DIV3 = 22, Val(JIS(32)), If(DIV3 = 23, Val(JIS(41)), If(DIV3 = 24, Val(JIS(50)), If(DIV3 = 25, Val(JIS(59)), If(DIV3 = 26, Val(YFD06(5)), If(DIV3 = 27, Val(YFD06(14)), If(DIV3 = 28, Val(YFD07(5)), If(DIV3 = 29, Val(YFD07(14)), If(DIV3 = 30, Val(YFD07(23)), If(DIV3 = 31, Val(YFD07(32)), If(DIV3 = 32, Val(YFD07(41)), If(DIV3 = 33, Val(YFD07(50)), If(DIV3 = 34, Val(YFD07(59)), If(DIV3 = 35, Val(YFD08(5)), If(DIV3 = 36, Val(YFD08(14)), 0))))))))))))))))))
                            ' J0016 is written as 0 and is not taken from the block.
                            wSQL = wSQL & ",J0016 = " & "0"
                            ' J0017 is the block's offset-6 value divided by 100000: "12345" gives
                            ' 0.12345, and "" gives 0.
                            wSQL = wSQL & ",J0017 = " & If(DIV3 = 19, Val(JIS(6)) / 100000, If(DIV3 = 20, Val(JIS(15)) / 100000, If(DIV3 = 21, Val(JIS(24)) / 100000, If(DIV3 = 22, Val(JIS(33)) / 100000, If(DIV3 = 23, Val(JIS(42)) / 100000, If(DIV3 = 24, Val(JIS(51)) / 100000, If(DIV3 = 25, Val(JIS(60)) / 100000, If(DIV3 = 26, Val(YFD06(6)) / 100000, If(DIV3 = 27, Val(YFD06(15)) / 100000, If(DIV3 = 28, Val(YFD07(6)) / 100000, If(DIV3 = 29, Val(YFD07(15)) / 100000, If(DIV3 = 30, Val(YFD07(24)) / 100000, If(DIV3 = 31, Val(YFD07(33)) / 100000, If(DIV3 = 32, Val(YFD07(42)) / 100000, If(DIV3 = 33, Val(YFD07(51)) / 100000, If(DIV3 = 34, Val(YFD07(60)) / 100000, If(DIV3 = 35, Val(YFD08(6)) / 100000, If(DIV3 = 36, Val(YFD08(15)) / 100000, 0))))))))))))))))))
                            wSQL = wSQL & ",J0018 = " & If(DIV3 = 19, Val(JIS(7)), If(DIV3 = 20, Val(JIS(16)), If(DIV3 = 21, Val(JIS(25)), If(DIV3 = 22, Val(JIS(34)), If(DIV3 = 23, Val(JIS(43)), If(DIV3 = 24, Val(JIS(52)), If(DIV3 = 25, Val(JIS(61)), If(DIV3 = 26, Val(YFD06(7)), If(DIV3 = 27, Val(YFD06(16)), If(DIV3 = 28, Val(YFD07(7)), If(DIV3 = 29, Val(YFD07(16)), If(DIV3 = 30, Val(YFD07(25)), If(DIV3 = 31, Val(YFD07(34)), If(DIV3 = 32, Val(YFD07(43)), If(DIV3 = 33, Val(YFD07(52)), If(DIV3 = 34, Val(YFD07(61)), If(DIV3 = 35, Val(YFD08(7)), If(DIV3 = 36, Val(YFD08(16)), 0))))))))))))))))))
                            wSQL = wSQL & ",J0019 = " & If(DIV3 = 19, Val(JIS(8)), If(DIV3 = 20, Val(JIS(17)), If(DIV3 = 21, Val(JIS(26)), If(DIV3 = 22, Val(JIS(35)), If(DIV3 = 23, Val(JIS(44)), If(DIV3 = 24, Val(JIS(53)), If(DIV3 = 25, Val(JIS(62)), If(DIV3 = 26, Val(YFD06(8)), If(DIV3 = 27, Val(YFD06(17)), If(DIV3 = 28, Val(YFD07(8)), If(DIV3 = 29, Val(YFD07(17)), If(DIV3 = 30, Val(YFD07(26)), If(DIV3 = 31, Val(YFD07(35)), If(DIV3 = 32, Val(YFD07(44)), If(DIV3 = 33, Val(YFD07(53)), If(DIV3 = 34, Val(YFD07(62)), If(DIV3 = 35, Val(YFD08(8)), If(DIV3 = 36, Val(YFD08(17)), 0))))))))))))))))))
                            ' Each written row gets SEL = 0, and CDATE gets today's date as text
                            ' formatted by the current culture.
                            wSQL = wSQL & ",SEL = 0"
                            wSQL = wSQL & ",CDATE = '" & DateTime.Today & "'"
                            wSQL = wSQL & " WHERE "
                            wSQL = wSQL & "CHKKEY = '" & Replace(wCHKEY, "'", "''") & "'"
                            ' When the update's result is zero or less, the same values are
                            ' inserted. The insert names 22 columns, and its value list must keep
                            ' that order.
                            If dbj.ExecuteSql5(wSQL) <= 0 Then

                                wSQL = ""
                                wSQL = wSQL & "Insert Into JISY08F21A"
                                wSQL = wSQL & "  ("
                                wSQL = wSQL & "NENDO"
                                wSQL = wSQL & ",TUKI"
                                wSQL = wSQL & ",TCD"
                                wSQL = wSQL & ",HCD"
                                wSQL = wSQL & ",DIV"
                                wSQL = wSQL & ",CHKKEY"
                                wSQL = wSQL & ",J0001"
                                wSQL = wSQL & ",J0002"
                                wSQL = wSQL & ",J0003"
                                wSQL = wSQL & ",J0004"
                                wSQL = wSQL & ",J0010"
                                wSQL = wSQL & ",J0011"
                                wSQL = wSQL & ",J0012"
                                wSQL = wSQL & ",J0013"
                                wSQL = wSQL & ",J0014"
                                wSQL = wSQL & ",J0015"
                                wSQL = wSQL & ",J0016"
                                wSQL = wSQL & ",J0017"
                                wSQL = wSQL & ",J0018"
                                wSQL = wSQL & ",J0019"
                                wSQL = wSQL & ",SEL"
                                wSQL = wSQL & ",CDATE"
                                wSQL = wSQL & ") Values  ("
                                wSQL = wSQL & " '" & wNENDOS2 & "'"
                                wSQL = wSQL & ", null"
                                ' Values follow the column list: NENDO, null for TUKI, then TCD,
                                ' HCD, DIV and CHKKEY.
                                wSQL = wSQL & "," & Integer.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
                                wSQL = wSQL & "," & Val(JISYFDW2(2, idx2)).ToString("000")
                                wSQL = wSQL & "," & DIV
                                wSQL = wSQL & ",'" & Replace(wCHKEY, "'", "''") & "'"
                                wSQL = wSQL & ", '" & Replace(If(DIV3 = 19, JIS(0), If(DIV3 = 20, JIS(9), If(DIV3 = 21, JIS(18), If(DIV3 = 22, JIS(27), If(DIV3 = 23, JIS(36), If(DIV3 = 24, JIS(45), If(DIV3 = 25, JIS(54), If(DIV3 = 26, YFD06(0), If(DIV3 = 27, YFD06(9), If(DIV3 = 28, YFD07(0), If(DIV3 = 29, YFD07(9), If(DIV3 = 30, YFD07(18), If(DIV3 = 31, YFD07(27), If(DIV3 = 32, YFD07(36), If(DIV3 = 33, YFD07(45), If(DIV3 = 34, YFD07(54), If(DIV3 = 35, YFD08(0), If(DIV3 = 36, YFD08(9), " ")))))))))))))))))).Trim, "'", "''") & "'"
                                wSQL = wSQL & ",'" & Replace(If(J0002.Trim <> "", Mid(J0002, 1, 2).Trim, ""), "'", "''") & "'"
                                wSQL = wSQL & ",'" & Replace(If(J0002.Trim <> "", Mid(J0002, 3, 2).Trim, ""), "'", "''") & "'"
                                wSQL = wSQL & ",'" & Replace(If(J0002.Trim <> "", Mid(J0002, 5, 2).Trim, ""), "'", "''") & "'"
                                If fyyyy.Trim <> "" And J0002.Trim <> "" Then
                                    wSQL = wSQL & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNENDOS2 & "' AND 区分=2 AND CD='" & Replace(J0002.Trim, "'", "''") & "'"), "'", "''") & "'"
                                Else
                                    wSQL = wSQL & ",''"
                                End If
                                '可変
                                wSQL = wSQL & "," & If(DIV3 = 19, Val(JIS(1)), If(DIV3 = 20, Val(JIS(10)), If(DIV3 = 21, Val(JIS(19)), If(DIV3 = 22, Val(JIS(28)), If(DIV3 = 23, Val(JIS(37)), If(DIV3 = 24, Val(JIS(46)), If(DIV3 = 25, Val(JIS(55)), If(DIV3 = 26, Val(YFD06(1)), If(DIV3 = 27, Val(YFD06(10)), If(DIV3 = 28, Val(YFD07(1)), If(DIV3 = 29, Val(YFD07(10)), If(DIV3 = 30, Val(YFD07(19)), If(DIV3 = 31, Val(YFD07(28)), If(DIV3 = 32, Val(YFD07(37)), If(DIV3 = 33, Val(YFD07(46)), If(DIV3 = 34, Val(YFD07(55)), If(DIV3 = 35, Val(YFD08(1)), If(DIV3 = 36, Val(YFD08(10)), 0))))))))))))))))))
                                wSQL = wSQL & "," & If(DIV3 = 19, Val(JIS(2)), If(DIV3 = 20, Val(JIS(11)), If(DIV3 = 21, Val(JIS(20)), If(DIV3 = 22, Val(JIS(29)), If(DIV3 = 23, Val(JIS(38)), If(DIV3 = 24, Val(JIS(47)), If(DIV3 = 25, Val(JIS(56)), If(DIV3 = 26, Val(YFD06(2)), If(DIV3 = 27, Val(YFD06(11)), If(DIV3 = 28, Val(YFD07(2)), If(DIV3 = 29, Val(YFD07(11)), If(DIV3 = 30, Val(YFD07(20)), If(DIV3 = 31, Val(YFD07(29)), If(DIV3 = 32, Val(YFD07(38)), If(DIV3 = 33, Val(YFD07(47)), If(DIV3 = 34, Val(YFD07(56)), If(DIV3 = 35, Val(YFD08(2)), If(DIV3 = 36, Val(YFD08(11)), 0))))))))))))))))))
                                wSQL = wSQL & "," & If(DIV3 = 19, Val(JIS(3)), If(DIV3 = 20, Val(JIS(12)), If(DIV3 = 21, Val(JIS(21)), If(DIV3 = 22, Val(JIS(30)), If(DIV3 = 23, Val(JIS(39)), If(DIV3 = 24, Val(JIS(48)), If(DIV3 = 25, Val(JIS(57)), If(DIV3 = 26, Val(YFD06(3)), If(DIV3 = 27, Val(YFD06(12)), If(DIV3 = 28, Val(YFD07(3)), If(DIV3 = 29, Val(YFD07(12)), If(DIV3 = 30, Val(YFD07(21)), If(DIV3 = 31, Val(YFD07(30)), If(DIV3 = 32, Val(YFD07(39)), If(DIV3 = 33, Val(YFD07(48)), If(DIV3 = 34, Val(YFD07(57)), If(DIV3 = 35, Val(YFD08(3)), If(DIV3 = 36, Val(YFD08(12)), 0))))))))))))))))))
                                wSQL = wSQL & "," & If(DIV3 = 19, Val(JIS(4)), If(DIV3 = 20, Val(JIS(13)), If(DIV3 = 21, Val(JIS(22)), If(DIV3 = 22, Val(JIS(31)), If(DIV3 = 23, Val(JIS(40)), If(DIV3 = 24, Val(JIS(49)), If(DIV3 = 25, Val(JIS(58)), If(DIV3 = 26, Val(YFD06(4)), If(DIV3 = 27, Val(YFD06(13)), If(DIV3 = 28, Val(YFD07(4)), If(DIV3 = 29, Val(YFD07(13)), If(DIV3 = 30, Val(YFD07(22)), If(DIV3 = 31, Val(YFD07(31)), If(DIV3 = 32, Val(YFD07(40)), If(DIV3 = 33, Val(YFD07(49)), If(DIV3 = 34, Val(YFD07(58)), If(DIV3 = 35, Val(YFD08(4)), If(DIV3 = 36, Val(YFD08(13)), 0))))))))))))))))))
                                wSQL = wSQL & "," & If(DIV3 = 19, Val(JIS(5)), If(DIV3 = 20, Val(JIS(14)), If(DIV3 = 21, Val(JIS(23)), If(DIV3 = 22, Val(JIS(32)), If(DIV3 = 23, Val(JIS(41)), If(DIV3 = 24, Val(JIS(50)), If(DIV3 = 25, Val(JIS(59)), If(DIV3 = 26, Val(YFD06(5)), If(DIV3 = 27, Val(YFD06(14)), If(DIV3 = 28, Val(YFD07(5)), If(DIV3 = 29, Val(YFD07(14)), If(DIV3 = 30, Val(YFD07(23)), If(DIV3 = 31, Val(YFD07(32)), If(DIV3 = 32, Val(YFD07(41)), If(DIV3 = 33, Val(YFD07(50)), If(DIV3 = 34, Val(YFD07(59)), If(DIV3 = 35, Val(YFD08(5)), If(DIV3 = 36, Val(YFD08(14)), 0))))))))))))))))))
                                ' This 0 is J0016; it sits between J0015 and J0017 in the column
                                ' list.
                                wSQL = wSQL & "," & "0"
                                wSQL = wSQL & "," & If(DIV3 = 19, Val(JIS(6)) / 100000, If(DIV3 = 20, Val(JIS(15)) / 100000, If(DIV3 = 21, Val(JIS(24)) / 100000, If(DIV3 = 22, Val(JIS(33)) / 100000, If(DIV3 = 23, Val(JIS(42)) / 100000, If(DIV3 = 24, Val(JIS(51)) / 100000, If(DIV3 = 25, Val(JIS(60)) / 100000, If(DIV3 = 26, Val(YFD06(6)) / 100000, If(DIV3 = 27, Val(YFD06(15)) / 100000, If(DIV3 = 28, Val(YFD07(6)) / 100000, If(DIV3 = 29, Val(YFD07(15)) / 100000, If(DIV3 = 30, Val(YFD07(24)) / 100000, If(DIV3 = 31, Val(YFD07(33)) / 100000, If(DIV3 = 32, Val(YFD07(42)) / 100000, If(DIV3 = 33, Val(YFD07(51)) / 100000, If(DIV3 = 34, Val(YFD07(60)) / 100000, If(DIV3 = 35, Val(YFD08(6)) / 100000, If(DIV3 = 36, Val(YFD08(15)) / 100000, 0))))))))))))))))))
                                wSQL = wSQL & "," & If(DIV3 = 19, Val(JIS(7)), If(DIV3 = 20, Val(JIS(16)), If(DIV3 = 21, Val(JIS(25)), If(DIV3 = 22, Val(JIS(34)), If(DIV3 = 23, Val(JIS(43)), If(DIV3 = 24, Val(JIS(52)), If(DIV3 = 25, Val(JIS(61)), If(DIV3 = 26, Val(YFD06(7)), If(DIV3 = 27, Val(YFD06(16)), If(DIV3 = 28, Val(YFD07(7)), If(DIV3 = 29, Val(YFD07(16)), If(DIV3 = 30, Val(YFD07(25)), If(DIV3 = 31, Val(YFD07(34)), If(DIV3 = 32, Val(YFD07(43)), If(DIV3 = 33, Val(YFD07(52)), If(DIV3 = 34, Val(YFD07(61)), If(DIV3 = 35, Val(YFD08(7)), If(DIV3 = 36, Val(YFD08(16)), 0))))))))))))))))))
                                wSQL = wSQL & "," & If(DIV3 = 19, Val(JIS(8)), If(DIV3 = 20, Val(JIS(17)), If(DIV3 = 21, Val(JIS(26)), If(DIV3 = 22, Val(JIS(35)), If(DIV3 = 23, Val(JIS(44)), If(DIV3 = 24, Val(JIS(53)), If(DIV3 = 25, Val(JIS(62)), If(DIV3 = 26, Val(YFD06(8)), If(DIV3 = 27, Val(YFD06(17)), If(DIV3 = 28, Val(YFD07(8)), If(DIV3 = 29, Val(YFD07(17)), If(DIV3 = 30, Val(YFD07(26)), If(DIV3 = 31, Val(YFD07(35)), If(DIV3 = 32, Val(YFD07(44)), If(DIV3 = 33, Val(YFD07(53)), If(DIV3 = 34, Val(YFD07(62)), If(DIV3 = 35, Val(YFD08(8)), If(DIV3 = 36, Val(YFD08(17)), 0))))))))))))))))))
                                ' This 0 is SEL, and the date after it fills CDATE.
                                wSQL = wSQL & "," & "0"
                                wSQL = wSQL & ", '" & DateTime.Today & "'"
                                wSQL = wSQL & ")"
                                ' The insert's result leads to no action; the loop moves to the
                                ' next column either way.
                                If dbj.ExecuteSql5(wSQL) <= 0 Then
                                End If

                            End If
                        End If
                    End If
                Next idx2
            Next DIV

        Catch ex As Exception
            ' Any exception, such as a parse or database error, stops all remaining columns and
            ' DIV values. It is rethrown with the method name in front and the original kept as
            ' the inner exception.
            Throw New Exception("DJIY07025F12 " & ex.Message, ex)
        End Try

        ' True is reached only when both loops finish without an exception, including when no
        ' column matched.
        DJIY07025F12 = True
    End Function
End Class
