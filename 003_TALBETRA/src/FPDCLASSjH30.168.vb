' Copies one form's records from the two-dimensional work array JISYFDW2 into table JISY08F31,
' writing one row per record and per division code from 19 to 36. A record column is used when it
' is tagged with form Y07031F and record type 05, its year lies between the given bounds, and its
' insurer code passes the ワーク有 check against the insurer master. Each division's nine-field block
' is then taken from the record's own data rows or from the record types 06 to 08 that ワーク参照1
' returns. Each row is found by CHKKEY: an UPDATE on that key runs first, and an INSERT with the
' same values follows only when ExecuteSql5 reports zero or less. Any exception is rethrown with
' the method name in front, and True is returned only after both loops finish.
Option Strict Off
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' The year bounds are compared as strings with the culture-formatted date text of each
    ''' record's year, so callers must pass them in that same text form. The prefecture code is
    ''' padded to two digits for the TCD column but goes into CHKKEY exactly as passed.
    ''' </summary>
    Public Function DJIY07031F12(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The empty-array check below is the only way this method returns False, because a failure
        ' anywhere else is rethrown as an exception.
        DJIY07031F12 = False
        Try
            If JISYFDW2 Is Nothing Then Return False
            Dim WW_SQL As String = ""

            ' The division loop is the outer one, so every record column is scanned 18 times. Each
            ' pass writes a separate row, because DIV is part of CHKKEY.
            For i年度 As Integer = 19 To 36
                ' Each column of the second dimension is one record. Row 0 holds the two-digit
                ' year, row 1 TCD, row 2 the insurer code, row 3 the record type, row 7 the form
                ' id, and rows 8 onward the data.
                For i As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' Scanning stops at the first column whose year is empty, so any columns after
                    ' such a gap are never read.
                    If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then Exit For
                    ' The year is offset by 2000 and "0101" is appended, so "19" gives "20190101",
                    ' and a non-numeric value makes Val return 0 and gives "20000101". This string
                    ' is never blank.
                    Dim WS定計算 As String: WS定計算 = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") + "0101"
                    ' The parsed Date is stored back as text because W年度 is a String and Option
                    ' Strict is Off. Its form therefore follows the current culture, for example
                    ' "2019/01/01" under Japanese settings.
                    Dim W年度 As String: W年度 = Date.Parse(WS定計算.Substring(0, 4) + "/" + WS定計算.Substring(4, 2) + "/" + WS定計算.Substring(6, 2))
                    ' Both year bounds are inclusive string comparisons. And evaluates every
                    ' operand, so all three tests and both comparisons run for each column.
                    If JISYFDW2(7, i) = "Y07031F" And JISYFDW2(3, i) = "05" And W年度 >= g開始年度 And W年度 <= g終了年度 Then
                        Dim wTCD As String
                        Dim wDIV As String
                        Dim wCHKKEY As String

                        wTCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' wDIV holds the division number as text. Comparisons such as wDIV = 19
                        ' further down convert it to a number because Option Strict is Off.
                        wDIV = i年度
                        ' The insurer code goes into the key as three digits, so "5" and "005" give
                        ' the same key.
                        wCHKKEY = Date.Parse(W年度).ToString("yyyy") & "000000" & wTCD & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(wDIV).ToString("00")

                        '/*├─────────────────────────────────────┤ */
                        '/*│      項目設定（項目06、項目07、項目08）      │ */
                        '/*└─────────────────────────────────────┘ */
                        If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") Then
                            ' ar06 holds this record's 80 data rows, 8 to 87, so ar06(k) is row k
                            ' + 8. The division blocks read from it go no further than index 62.
                            Dim ar06 As String(): ar06 = New String() {JISYFDW2(8, i), JISYFDW2(9, i), JISYFDW2(10, i), JISYFDW2(11, i), JISYFDW2(12, i), JISYFDW2(13, i), JISYFDW2(14, i), JISYFDW2(15, i), JISYFDW2(16, i), JISYFDW2(17, i), JISYFDW2(18, i), JISYFDW2(19, i), JISYFDW2(20, i), JISYFDW2(21, i), JISYFDW2(22, i), JISYFDW2(23, i), JISYFDW2(24, i), JISYFDW2(25, i), JISYFDW2(26, i), JISYFDW2(27, i), JISYFDW2(28, i), JISYFDW2(29, i), JISYFDW2(30, i), JISYFDW2(31, i), JISYFDW2(32, i), JISYFDW2(33, i), JISYFDW2(34, i), JISYFDW2(35, i), JISYFDW2(36, i), JISYFDW2(37, i), JISYFDW2(38, i), JISYFDW2(39, i), JISYFDW2(40, i), JISYFDW2(41, i), JISYFDW2(42, i), JISYFDW2(43, i), JISYFDW2(44, i), JISYFDW2(45, i), JISYFDW2(46, i), JISYFDW2(47, i), JISYFDW2(48, i), JISYFDW2(49, i), JISYFDW2(50, i), JISYFDW2(51, i), JISYFDW2(52, i), JISYFDW2(53, i), JISYFDW2(54, i), JISYFDW2(55, i), JISYFDW2(56, i), JISYFDW2(57, i), JISYFDW2(58, i), JISYFDW2(59, i), JISYFDW2(60, i), JISYFDW2(61, i), JISYFDW2(62, i), JISYFDW2(63, i), JISYFDW2(64, i), JISYFDW2(65, i), JISYFDW2(66, i), JISYFDW2(67, i), JISYFDW2(68, i), JISYFDW2(69, i), JISYFDW2(70, i), JISYFDW2(71, i), JISYFDW2(72, i), JISYFDW2(73, i), JISYFDW2(74, i), JISYFDW2(75, i), JISYFDW2(76, i), JISYFDW2(77, i), JISYFDW2(78, i), JISYFDW2(79, i), JISYFDW2(80, i), JISYFDW2(81, i), JISYFDW2(82, i), JISYFDW2(83, i), JISYFDW2(84, i), JISYFDW2(85, i), JISYFDW2(86, i), JISYFDW2(87, i)}
                            ' ar07, ar08 and ar09 come from the records of types 06, 07 and 08
                            ' with the same year, TCD and HCD as this type-05 record, with i + 1
                            ' passed as the last argument. These lookups run again on every
                            ' division pass.
                            Dim ar07 As String(): ar07 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07031F AND REC=06 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            Dim ar08 As String(): ar08 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07031F AND REC=07 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            Dim ar09 As String(): ar09 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07031F AND REC=08 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                            ' Each division owns a block of nine fields. Divisions 19 to 25 read
                            ' ar06 at offsets 0, 9 and so on up to 54; 26 and 27 read ar07 at 0
                            ' and 9; 28 to 34 read ar08 at 0 to 54; 35 and 36 read ar09 at 0 and
                            ' 9. Field 0 of a block is this code, fields 1 to 5 feed J0011 to
                            ' J0015, and fields 6, 7 and 8 feed J0017, J0018 and J0019. Division
                            ' 22, for example, reads ar06(27) to ar06(35). The " " fallback cannot
                            ' be reached inside the 19 to 36 loop.
                            Dim wA001_1 As String: wA001_1 = If(wDIV = 19, ar06(0), If(wDIV = 20, ar06(9), If(wDIV = 21, ar06(18), If(wDIV = 22, ar06(27), If(wDIV = 23, ar06(36), If(wDIV = 24, ar06(45), If(wDIV = 25, ar06(54), If(wDIV = 26, ar07(0), If(wDIV = 27, ar07(9), If(wDIV = 28, ar08(0), If(wDIV = 29, ar08(9), If(wDIV = 30, ar08(18), If(wDIV = 31, ar08(27), If(wDIV = 32, ar08(36), If(wDIV = 33, ar08(45), If(wDIV = 34, ar08(54), If(wDIV = 35, ar09(0), If(wDIV = 36, ar09(9), " "))))))))))))))))))
                            WW_SQL = ""
                            ' The UPDATE rewrites every column, including the key columns, with
                            ' the same values the INSERT would use, so running it again for the
                            ' same key leaves a single current row.
                            WW_SQL = WW_SQL & "UPDATE JISY08F31"
                            WW_SQL = WW_SQL & "   SET "
                            WW_SQL = WW_SQL & "NENDO = '" & W年度 & "'"
                            WW_SQL = WW_SQL & ",TUKI = null"
                            ' TCD and HCD are written as numbers padded to two and three digits,
                            ' while DIV is written as plain text.
                            WW_SQL = WW_SQL & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString("00")
                            WW_SQL = WW_SQL & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                            WW_SQL = WW_SQL & ",DIV = " & wDIV
                            WW_SQL = WW_SQL & ",CHKKEY = '" & wCHKKEY.Replace("'", "''") & "'"
                            WW_SQL = WW_SQL & ",J0001 = '" & wA001_1.Trim.Replace("'", "''") & "'"
                            ' J0002 to J0004 are two-character slices of the untrimmed code at
                            ' positions 0, 2 and 4. A non-blank code shorter than six characters
                            ' gives shorter or empty slices.
                            WW_SQL = WW_SQL & ",J0002 = '" & If(wA001_1.Trim <> "", Mid(wA001_1, 1, 2).Trim.Replace("'", "''"), "") & "'"
                            WW_SQL = WW_SQL & ",J0003 = '" & If(wA001_1.Trim <> "", Mid(wA001_1, 3, 2).Trim.Replace("'", "''"), "") & "'"
                            WW_SQL = WW_SQL & ",J0004 = '" & If(wA001_1.Trim <> "", Mid(wA001_1, 5, 2).Trim.Replace("'", "''"), "") & "'"
                            ' WS定計算 is never blank, so this test depends only on the code. The
                            ' name lookup filters by the year text, 区分=2 and the trimmed code, and
                            ' the name it returns has its quotes doubled before it is embedded in
                            ' the SQL.
                            If WS定計算.Trim <> "" And wA001_1.Trim <> "" Then
                                WW_SQL = WW_SQL & ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & wA001_1.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                WW_SQL = WW_SQL & ",J0010 = ''"
                            End If
                            ' Val reads only the leading numeric part of the text, so a blank or
                            ' non-numeric field becomes 0. That is why these columns are written
                            ' without quotes.
                            WW_SQL = WW_SQL & ",J0011 = " & If(wDIV = 19, Val(ar06(1)), If(wDIV = 20, Val(ar06(10)), If(wDIV = 21, Val(ar06(19)), If(wDIV = 22, Val(ar06(28)), If(wDIV = 23, Val(ar06(37)), If(wDIV = 24, Val(ar06(46)), If(wDIV = 25, Val(ar06(55)), If(wDIV = 26, Val(ar07(1)), If(wDIV = 27, Val(ar07(10)), If(wDIV = 28, Val(ar08(1)), If(wDIV = 29, Val(ar08(10)), If(wDIV = 30, Val(ar08(19)), If(wDIV = 31, Val(ar08(28)), If(wDIV = 32, Val(ar08(37)), If(wDIV = 33, Val(ar08(46)), If(wDIV = 34, Val(ar08(55)), If(wDIV = 35, Val(ar09(1)), If(wDIV = 36, Val(ar09(10)), 0))))))))))))))))))
                            WW_SQL = WW_SQL & ",J0012 = " & If(wDIV = 19, Val(ar06(2)), If(wDIV = 20, Val(ar06(11)), If(wDIV = 21, Val(ar06(20)), If(wDIV = 22, Val(ar06(29)), If(wDIV = 23, Val(ar06(38)), If(wDIV = 24, Val(ar06(47)), If(wDIV = 25, Val(ar06(56)), If(wDIV = 26, Val(ar07(2)), If(wDIV = 27, Val(ar07(11)), If(wDIV = 28, Val(ar08(2)), If(wDIV = 29, Val(ar08(11)), If(wDIV = 30, Val(ar08(20)), If(wDIV = 31, Val(ar08(29)), If(wDIV = 32, Val(ar08(38)), If(wDIV = 33, Val(ar08(47)), If(wDIV = 34, Val(ar08(56)), If(wDIV = 35, Val(ar09(2)), If(wDIV = 36, Val(ar09(11)), 0))))))))))))))))))
                            WW_SQL = WW_SQL & ",J0013 = " & If(wDIV = 19, Val(ar06(3)), If(wDIV = 20, Val(ar06(12)), If(wDIV = 21, Val(ar06(21)), If(wDIV = 22, Val(ar06(30)), If(wDIV = 23, Val(ar06(39)), If(wDIV = 24, Val(ar06(48)), If(wDIV = 25, Val(ar06(57)), If(wDIV = 26, Val(ar07(3)), If(wDIV = 27, Val(ar07(12)), If(wDIV = 28, Val(ar08(3)), If(wDIV = 29, Val(ar08(12)), If(wDIV = 30, Val(ar08(21)), If(wDIV = 31, Val(ar08(30)), If(wDIV = 32, Val(ar08(39)), If(wDIV = 33, Val(ar08(48)), If(wDIV = 34, Val(ar08(57)), If(wDIV = 35, Val(ar09(3)), If(wDIV = 36, Val(ar09(12)), 0))))))))))))))))))
                            WW_SQL = WW_SQL & ",J0014 = " & If(wDIV = 19, Val(ar06(4)), If(wDIV = 20, Val(ar06(13)), If(wDIV = 21, Val(ar06(22)), If(wDIV = 22, Val(ar06(31)), If(wDIV = 23, Val(ar06(40)), If(wDIV = 24, Val(ar06(49)), If(wDIV = 25, Val(ar06(58)), If(wDIV = 26, Val(ar07(4)), If(wDIV = 27, Val(ar07(13)), If(wDIV = 28, Val(ar08(4)), If(wDIV = 29, Val(ar08(13)), If(wDIV = 30, Val(ar08(22)), If(wDIV = 31, Val(ar08(31)), If(wDIV = 32, Val(ar08(40)), If(wDIV = 33, Val(ar08(49)), If(wDIV = 34, Val(ar08(58)), If(wDIV = 35, Val(ar09(4)), If(wDIV = 36, Val(ar09(13)), 0))))))))))))))))))
                            WW_SQL = WW_SQL & ",J0015 = " & If(wDIV = 19, Val(ar06(5)), If(wDIV = 20, Val(ar06(14)), If(wDIV = 21, Val(ar06(23)), If(wDIV = 22, Val(ar06(32)), If(wDIV = 23, Val(ar06(41)), If(wDIV = 24, Val(ar06(50)), If(wDIV = 25, Val(ar06(59)), If(wDIV = 26, Val(ar07(5)), If(wDIV = 27, Val(ar07(14)), If(wDIV = 28, Val(ar08(5)), If(wDIV = 29, Val(ar08(14)), If(wDIV = 30, Val(ar08(23)), If(wDIV = 31, Val(ar08(32)), If(wDIV = 32, Val(ar08(41)), If(wDIV = 33, Val(ar08(50)), If(wDIV = 34, Val(ar08(59)), If(wDIV = 35, Val(ar09(5)), If(wDIV = 36, Val(ar09(14)), 0))))))))))))))))))
                            ' J0016 is not taken from the source data. It is always written as 0.
                            WW_SQL = WW_SQL & ",J0016 = 0"
                            ' The stored value is scaled down by 100000, so a field of "150000"
                            ' becomes 1.5.
                            WW_SQL = WW_SQL & ",J0017 = " & If(wDIV = 19, Val(ar06(6)) / 100000, If(wDIV = 20, Val(ar06(15)) / 100000, If(wDIV = 21, Val(ar06(24)) / 100000, If(wDIV = 22, Val(ar06(33)) / 100000, If(wDIV = 23, Val(ar06(42)) / 100000, If(wDIV = 24, Val(ar06(51)) / 100000, If(wDIV = 25, Val(ar06(60)) / 100000, If(wDIV = 26, Val(ar07(6)) / 100000, If(wDIV = 27, Val(ar07(15)) / 100000, If(wDIV = 28, Val(ar08(6)) / 100000, If(wDIV = 29, Val(ar08(15)) / 100000, If(wDIV = 30, Val(ar08(24)) / 100000, If(wDIV = 31, Val(ar08(33)) / 100000, If(wDIV = 32, Val(ar08(42)) / 100000, If(wDIV = 33, Val(ar08(51)) / 100000, If(wDIV = 34, Val(ar08(60)) / 100000, If(wDIV = 35, Val(ar09(6)) / 100000, If(wDIV = 36, Val(ar09(15)) / 100000, 0))))))))))))))))))
                            WW_SQL = WW_SQL & ",J0018 = " & If(wDIV = 19, Val(ar06(7)), If(wDIV = 20, Val(ar06(16)), If(wDIV = 21, Val(ar06(25)), If(wDIV = 22, Val(ar06(34)), If(wDIV = 23, Val(ar06(43)), If(wDIV = 24, Val(ar06(52)), If(wDIV = 25, Val(ar06(61)), If(wDIV = 26, Val(ar07(7)), If(wDIV = 27, Val(ar07(16)), If(wDIV = 28, Val(ar08(7)), If(wDIV = 29, Val(ar08(16)), If(wDIV = 30, Val(ar08(25)), If(wDIV = 31, Val(ar08(34)), If(wDIV = 32, Val(ar08(43)), If(wDIV = 33, Val(ar08(52)), If(wDIV = 34, Val(ar08(61)), If(wDIV = 35, Val(ar09(7)), If(wDIV = 36, Val(ar09(16)), 0))))))))))))))))))
                            WW_SQL = WW_SQL & ",J0019 = " & If(wDIV = 19, Val(ar06(8)), If(wDIV = 20, Val(ar06(17)), If(wDIV = 21, Val(ar06(26)), If(wDIV = 22, Val(ar06(35)), If(wDIV = 23, Val(ar06(44)), If(wDIV = 24, Val(ar06(53)), If(wDIV = 25, Val(ar06(62)), If(wDIV = 26, Val(ar07(8)), If(wDIV = 27, Val(ar07(17)), If(wDIV = 28, Val(ar08(8)), If(wDIV = 29, Val(ar08(17)), If(wDIV = 30, Val(ar08(26)), If(wDIV = 31, Val(ar08(35)), If(wDIV = 32, Val(ar08(44)), If(wDIV = 33, Val(ar08(53)), If(wDIV = 34, Val(ar08(62)), If(wDIV = 35, Val(ar09(8)), If(wDIV = 36, Val(ar09(17)), 0))))))))))))))))))
                            ' Every written row is reset to SEL 0 and stamped with today's date as
                            ' text.
                            WW_SQL = WW_SQL & ",SEL = 0"
                            WW_SQL = WW_SQL & ",CDATE = '" & Date.Today & "'"
                            WW_SQL = WW_SQL & " WHERE "
                            ' The row is found by CHKKEY alone, so a key built differently for the
                            ' same data will not match an existing row.
                            WW_SQL = WW_SQL & "CHKKEY = '" & wCHKKEY.Replace("'", "''") & "'"
                            ' When ExecuteSql5 returns zero or less, the key is treated as new and
                            ' the same values are inserted.
                            If CInt(dbj.ExecuteSql5(WW_SQL)) <= 0 Then
                                WW_SQL = ""
                                ' The column list below must stay in the same order as the Values
                                ' list that follows it. A new column needs an entry in both, and
                                ' in the UPDATE as well.
                                WW_SQL = WW_SQL & "Insert Into JISY08F31"
                                WW_SQL = WW_SQL & "  ("
                                WW_SQL = WW_SQL & "NENDO"
                                WW_SQL = WW_SQL & ",TUKI"
                                WW_SQL = WW_SQL & ",TCD"
                                WW_SQL = WW_SQL & ",HCD"
                                WW_SQL = WW_SQL & ",DIV"
                                WW_SQL = WW_SQL & ",CHKKEY"

                                WW_SQL = WW_SQL & ",J0001"
                                WW_SQL = WW_SQL & ",J0002"
                                WW_SQL = WW_SQL & ",J0003"
                                WW_SQL = WW_SQL & ",J0004"
                                WW_SQL = WW_SQL & ",J0010"
                                WW_SQL = WW_SQL & ",J0011"
                                WW_SQL = WW_SQL & ",J0012"
                                WW_SQL = WW_SQL & ",J0013"
                                WW_SQL = WW_SQL & ",J0014"
                                WW_SQL = WW_SQL & ",J0015"
                                WW_SQL = WW_SQL & ",J0016"
                                WW_SQL = WW_SQL & ",J0017"
                                WW_SQL = WW_SQL & ",J0018"
                                WW_SQL = WW_SQL & ",J0019"
                                WW_SQL = WW_SQL & ",SEL"
                                WW_SQL = WW_SQL & ",CDATE"

                                WW_SQL = WW_SQL & ") Values  ("

                                ' Each value below repeats the matching UPDATE expression above,
                                ' in the same order.
                                WW_SQL = WW_SQL & " '" & W年度 & "'"
                                WW_SQL = WW_SQL & ", null"
                                WW_SQL = WW_SQL & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString("00")
                                WW_SQL = WW_SQL & "," & Val(JISYFDW2(2, i)).ToString("000")
                                WW_SQL = WW_SQL & "," & wDIV
                                WW_SQL = WW_SQL & ",'" & wCHKKEY.Replace("'", "''") & "'"

                                WW_SQL = WW_SQL & ", '" & wA001_1.Trim.Replace("'", "''") & "'"
                                WW_SQL = WW_SQL & ",'" & If(wA001_1.Trim <> "", Mid(wA001_1, 1, 2).Trim.Replace("'", "''"), "") & "'"
                                WW_SQL = WW_SQL & ",'" & If(wA001_1.Trim <> "", Mid(wA001_1, 3, 2).Trim.Replace("'", "''"), "") & "'"
                                WW_SQL = WW_SQL & ",'" & If(wA001_1.Trim <> "", Mid(wA001_1, 5, 2).Trim.Replace("'", "''"), "") & "'"
                                If WS定計算.Trim <> "" And wA001_1.Trim <> "" Then
                                    ' This repeats the name lookup done for the UPDATE, under the
                                    ' same condition that the code is not blank.
                                    WW_SQL = WW_SQL & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W年度 & "' AND 区分=2 AND CD='" & wA001_1.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                                Else
                                    WW_SQL = WW_SQL & ",''"
                                End If
                                WW_SQL = WW_SQL & "," & If(wDIV = 19, Val(ar06(1)), If(wDIV = 20, Val(ar06(10)), If(wDIV = 21, Val(ar06(19)), If(wDIV = 22, Val(ar06(28)), If(wDIV = 23, Val(ar06(37)), If(wDIV = 24, Val(ar06(46)), If(wDIV = 25, Val(ar06(55)), If(wDIV = 26, Val(ar07(1)), If(wDIV = 27, Val(ar07(10)), If(wDIV = 28, Val(ar08(1)), If(wDIV = 29, Val(ar08(10)), If(wDIV = 30, Val(ar08(19)), If(wDIV = 31, Val(ar08(28)), If(wDIV = 32, Val(ar08(37)), If(wDIV = 33, Val(ar08(46)), If(wDIV = 34, Val(ar08(55)), If(wDIV = 35, Val(ar09(1)), If(wDIV = 36, Val(ar09(10)), 0))))))))))))))))))
                                WW_SQL = WW_SQL & "," & If(wDIV = 19, Val(ar06(2)), If(wDIV = 20, Val(ar06(11)), If(wDIV = 21, Val(ar06(20)), If(wDIV = 22, Val(ar06(29)), If(wDIV = 23, Val(ar06(38)), If(wDIV = 24, Val(ar06(47)), If(wDIV = 25, Val(ar06(56)), If(wDIV = 26, Val(ar07(2)), If(wDIV = 27, Val(ar07(11)), If(wDIV = 28, Val(ar08(2)), If(wDIV = 29, Val(ar08(11)), If(wDIV = 30, Val(ar08(20)), If(wDIV = 31, Val(ar08(29)), If(wDIV = 32, Val(ar08(38)), If(wDIV = 33, Val(ar08(47)), If(wDIV = 34, Val(ar08(56)), If(wDIV = 35, Val(ar09(2)), If(wDIV = 36, Val(ar09(11)), 0))))))))))))))))))
                                WW_SQL = WW_SQL & "," & If(wDIV = 19, Val(ar06(3)), If(wDIV = 20, Val(ar06(12)), If(wDIV = 21, Val(ar06(21)), If(wDIV = 22, Val(ar06(30)), If(wDIV = 23, Val(ar06(39)), If(wDIV = 24, Val(ar06(48)), If(wDIV = 25, Val(ar06(57)), If(wDIV = 26, Val(ar07(3)), If(wDIV = 27, Val(ar07(12)), If(wDIV = 28, Val(ar08(3)), If(wDIV = 29, Val(ar08(12)), If(wDIV = 30, Val(ar08(21)), If(wDIV = 31, Val(ar08(30)), If(wDIV = 32, Val(ar08(39)), If(wDIV = 33, Val(ar08(48)), If(wDIV = 34, Val(ar08(57)), If(wDIV = 35, Val(ar09(3)), If(wDIV = 36, Val(ar09(12)), 0))))))))))))))))))
                                WW_SQL = WW_SQL & "," & If(wDIV = 19, Val(ar06(4)), If(wDIV = 20, Val(ar06(13)), If(wDIV = 21, Val(ar06(22)), If(wDIV = 22, Val(ar06(31)), If(wDIV = 23, Val(ar06(40)), If(wDIV = 24, Val(ar06(49)), If(wDIV = 25, Val(ar06(58)), If(wDIV = 26, Val(ar07(4)), If(wDIV = 27, Val(ar07(13)), If(wDIV = 28, Val(ar08(4)), If(wDIV = 29, Val(ar08(13)), If(wDIV = 30, Val(ar08(22)), If(wDIV = 31, Val(ar08(31)), If(wDIV = 32, Val(ar08(40)), If(wDIV = 33, Val(ar08(49)), If(wDIV = 34, Val(ar08(58)), If(wDIV = 35, Val(ar09(4)), If(wDIV = 36, Val(ar09(13)), 0))))))))))))))))))
                                WW_SQL = WW_SQL & "," & If(wDIV = 19, Val(ar06(5)), If(wDIV = 20, Val(ar06(14)), If(wDIV = 21, Val(ar06(23)), If(wDIV = 22, Val(ar06(32)), If(wDIV = 23, Val(ar06(41)), If(wDIV = 24, Val(ar06(50)), If(wDIV = 25, Val(ar06(59)), If(wDIV = 26, Val(ar07(5)), If(wDIV = 27, Val(ar07(14)), If(wDIV = 28, Val(ar08(5)), If(wDIV = 29, Val(ar08(14)), If(wDIV = 30, Val(ar08(23)), If(wDIV = 31, Val(ar08(32)), If(wDIV = 32, Val(ar08(41)), If(wDIV = 33, Val(ar08(50)), If(wDIV = 34, Val(ar08(59)), If(wDIV = 35, Val(ar09(5)), If(wDIV = 36, Val(ar09(14)), 0))))))))))))))))))
                                ' This is J0016, which is always 0, the same as in the UPDATE.
                                WW_SQL = WW_SQL & ",0"
                                WW_SQL = WW_SQL & "," & If(wDIV = 19, Val(ar06(6)) / 100000, If(wDIV = 20, Val(ar06(15)) / 100000, If(wDIV = 21, Val(ar06(24)) / 100000, If(wDIV = 22, Val(ar06(33)) / 100000, If(wDIV = 23, Val(ar06(42)) / 100000, If(wDIV = 24, Val(ar06(51)) / 100000, If(wDIV = 25, Val(ar06(60)) / 100000, If(wDIV = 26, Val(ar07(6)) / 100000, If(wDIV = 27, Val(ar07(15)) / 100000, If(wDIV = 28, Val(ar08(6)) / 100000, If(wDIV = 29, Val(ar08(15)) / 100000, If(wDIV = 30, Val(ar08(24)) / 100000, If(wDIV = 31, Val(ar08(33)) / 100000, If(wDIV = 32, Val(ar08(42)) / 100000, If(wDIV = 33, Val(ar08(51)) / 100000, If(wDIV = 34, Val(ar08(60)) / 100000, If(wDIV = 35, Val(ar09(6)) / 100000, If(wDIV = 36, Val(ar09(15)) / 100000, 0))))))))))))))))))
                                WW_SQL = WW_SQL & "," & If(wDIV = 19, Val(ar06(7)), If(wDIV = 20, Val(ar06(16)), If(wDIV = 21, Val(ar06(25)), If(wDIV = 22, Val(ar06(34)), If(wDIV = 23, Val(ar06(43)), If(wDIV = 24, Val(ar06(52)), If(wDIV = 25, Val(ar06(61)), If(wDIV = 26, Val(ar07(7)), If(wDIV = 27, Val(ar07(16)), If(wDIV = 28, Val(ar08(7)), If(wDIV = 29, Val(ar08(16)), If(wDIV = 30, Val(ar08(25)), If(wDIV = 31, Val(ar08(34)), If(wDIV = 32, Val(ar08(43)), If(wDIV = 33, Val(ar08(52)), If(wDIV = 34, Val(ar08(61)), If(wDIV = 35, Val(ar09(7)), If(wDIV = 36, Val(ar09(16)), 0))))))))))))))))))
                                WW_SQL = WW_SQL & "," & If(wDIV = 19, Val(ar06(8)), If(wDIV = 20, Val(ar06(17)), If(wDIV = 21, Val(ar06(26)), If(wDIV = 22, Val(ar06(35)), If(wDIV = 23, Val(ar06(44)), If(wDIV = 24, Val(ar06(53)), If(wDIV = 25, Val(ar06(62)), If(wDIV = 26, Val(ar07(8)), If(wDIV = 27, Val(ar07(17)), If(wDIV = 28, Val(ar08(8)), If(wDIV = 29, Val(ar08(17)), If(wDIV = 30, Val(ar08(26)), If(wDIV = 31, Val(ar08(35)), If(wDIV = 32, Val(ar08(44)), If(wDIV = 33, Val(ar08(53)), If(wDIV = 34, Val(ar08(62)), If(wDIV = 35, Val(ar09(8)), If(wDIV = 36, Val(ar09(17)), 0))))))))))))))))))
                                ' This is SEL, which is always written as 0.
                                WW_SQL = WW_SQL & ",0"
                                WW_SQL = WW_SQL & ", '" & Date.Today & "'"
                                WW_SQL = WW_SQL & ")"

                                ' The return value of the INSERT is ignored, so only an exception
                                ' from ExecuteSql5 ends the run early.
                                dbj.ExecuteSql5(WW_SQL)
                            End If
                        End If
                    End If
                Next i
            Next i年度
        Catch ex As Exception
            ' The original exception is kept as the inner exception, and its message is prefixed
            ' with the method name.
            Throw New Exception("DJIY07031F12 " & ex.Message, ex)
        End Try
        ' This is also reached when no column matches, so True means the scan finished without an
        ' exception, not that any row was written.
        DJIY07031F12 = True
    End Function
End Class
