' Copies yearly work data from the two-dimensional array JISYFDW2 into table JISY08KF721 through
' dbj. DJIY070211F12 walks divisions 16 to 30. For each division it visits every filled column of
' the array whose form matches g様式, whose row 3 is "04" and whose year is in the requested range,
' and it writes one row keyed by KBN and CHKKEY. Divisions 16 to 22 take a ten-field group from
' the column's own rows 8 to 87, divisions 23 to 29 take one from the matching REC=05 record, and
' division 30 takes one from the REC=06 record. Each row is updated first and inserted only when
' the update changes nothing.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing. Otherwise it returns True once the scan ends,
    ''' even when no column matched, and any failure is rethrown rather than returned. g開始年度 and
    ''' g終了年度 are compared with vNendo as text, so they must use the same format that CStr gives a
    ''' date in the current culture. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ feeds both the TCD column and the check key, and
    ''' g区分 becomes KBN.
    ''' </summary>
    Public Function DJIY070211F12(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, g様式 As String, g区分 As String) As Boolean
        Try
            If JISYFDW2 Is Nothing Then Return False
            Dim W1STR As String = ""
            ' Divisions form the outer loop, so the whole array is scanned once per division,
            ' fifteen times in all. Each division's row for a column is written in a separate
            ' pass, and JYG picks which ten-field group of values that row takes.
            For JYG As Integer = 16 To 30
                ' Columns are the second dimension: each column is one record whose fields are
                ' read from rows 0 to 87.
                For IX As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first column with a missing or empty year in row 0 ends the scan for
                    ' this division. Records must therefore sit in contiguous columns starting at
                    ' 0, because columns after the gap are never read.
                    If JISYFDW2(0, IX) Is Nothing OrElse JISYFDW2(0, IX) = "" Then Exit For
                    ' Row 0 holds a year offset from 2000. For example "25" gives Val 25, then
                    ' 2025, so stDate is "20250101". Non-numeric text gives Val 0, which means
                    ' year 2000.
                    Dim stDate As String = (Val(JISYFDW2(0, IX)) + 2000).ToString("0000") + "0101"
                    ' stDate is split back into year, month and day to parse 1 January of that
                    ' year, then CStr turns the date into text in the current culture's format.
                    ' This text is the NENDO value written to the table and is also used in the
                    ' range test and the name lookup.
                    Dim vNendo As String = CStr(DateTime.Parse(stDate.Substring(0, 4) + "/" + stDate.Substring(4, 2) + "/" + stDate.Substring(6, 2)))
                    ' Only records of the requested form (row 7) with record type "04" in row 3
                    ' produce output. The year bounds are compared as strings, not dates, so both
                    ' bounds and vNendo must share one fixed-width format for the order to hold.
                    If JISYFDW2(7, IX) = g様式 And JISYFDW2(3, IX) = "04" And vNendo >= g開始年度 And vNendo <= g終了年度 Then
                        Dim sTcd As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        Dim sDiv As String = CStr(JYG)
                        Dim sKbn As String = g区分
                        ' The check key is the four-digit year, six zeros, the prefecture code as
                        ' passed, the insurer code as three digits and the two-digit division. For example
                        ' "2025" + "000000" + "13" + "001" + "16" gives "20250000001300116". The
                        ' prefecture code is not padded here, unlike TCD, so "1" and "01" give
                        ' different keys.
                        Dim sChkKey As String = DateTime.Parse(vNendo).ToString("yyyy") + "000000" + sTcd + Val(JISYFDW2(2, IX)).ToString("000") + Integer.Parse(sDiv).ToString("00")
                        ' Output is written only when ワーク有 reports the insurer code from row 2 as
                        ' present in 保険者マスタ with SEL=1. Otherwise the column is skipped for this
                        ' division.
                        If ワーク有(JISYFDW2(2, IX), "保険者マスタ", "HCD", "SEL=1") Then
                            ' RecData holds rows 8 to 87, eighty values at indexes 0 to 79, read
                            ' in groups of ten. Division 16 uses indexes 0 to 9, division 17 uses
                            ' 10 to 19, and so on up to division 22 with 60 to 69. Indexes 70 to
                            ' 79 are not read.
                            Dim RecData As String() = {JISYFDW2(8, IX), JISYFDW2(9, IX), JISYFDW2(10, IX), JISYFDW2(11, IX), JISYFDW2(12, IX), JISYFDW2(13, IX), JISYFDW2(14, IX), JISYFDW2(15, IX), JISYFDW2(16, IX), JISYFDW2(17, IX), JISYFDW2(18, IX), JISYFDW2(19, IX), JISYFDW2(20, IX), JISYFDW2(21, IX), JISYFDW2(22, IX), JISYFDW2(23, IX), JISYFDW2(24, IX), JISYFDW2(25, IX), JISYFDW2(26, IX), JISYFDW2(27, IX), JISYFDW2(28, IX), JISYFDW2(29, IX), JISYFDW2(30, IX), JISYFDW2(31, IX), JISYFDW2(32, IX), JISYFDW2(33, IX), JISYFDW2(34, IX), JISYFDW2(35, IX), JISYFDW2(36, IX), JISYFDW2(37, IX), JISYFDW2(38, IX), JISYFDW2(39, IX), JISYFDW2(40, IX), JISYFDW2(41, IX), JISYFDW2(42, IX), JISYFDW2(43, IX), JISYFDW2(44, IX), JISYFDW2(45, IX), JISYFDW2(46, IX), JISYFDW2(47, IX), JISYFDW2(48, IX), JISYFDW2(49, IX), JISYFDW2(50, IX), JISYFDW2(51, IX), JISYFDW2(52, IX), JISYFDW2(53, IX), JISYFDW2(54, IX), JISYFDW2(55, IX), JISYFDW2(56, IX), JISYFDW2(57, IX), JISYFDW2(58, IX), JISYFDW2(59, IX), JISYFDW2(60, IX), JISYFDW2(61, IX), JISYFDW2(62, IX), JISYFDW2(63, IX), JISYFDW2(64, IX), JISYFDW2(65, IX), JISYFDW2(66, IX), JISYFDW2(67, IX), JISYFDW2(68, IX), JISYFDW2(69, IX), JISYFDW2(70, IX), JISYFDW2(71, IX), JISYFDW2(72, IX), JISYFDW2(73, IX), JISYFDW2(74, IX), JISYFDW2(75, IX), JISYFDW2(76, IX), JISYFDW2(77, IX), JISYFDW2(78, IX), JISYFDW2(79, IX), JISYFDW2(80, IX), JISYFDW2(81, IX), JISYFDW2(82, IX), JISYFDW2(83, IX), JISYFDW2(84, IX), JISYFDW2(85, IX), JISYFDW2(86, IX), JISYFDW2(87, IX)}
                            ' MoneyLeft is fetched from the same work array with REC=05 and the
                            ' same form, year, TCD and HCD as this column. Divisions 23 to 29 read
                            ' its groups at offsets 0, 10 and so on up to 60. The filter uses the
                            ' column's own TCD from row 1, while the rows written use the
                            ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ parameter.
                            Dim MoneyLeft As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" + g様式 + " AND REC=05 AND NENDO=" + JISYFDW2(0, IX) + " AND TCD=" + JISYFDW2(1, IX) + " AND HCD=" + JISYFDW2(2, IX), IX + 1)
                            ' MoneyRight is the REC=06 record for the same keys, and only division
                            ' 30 reads it, at indexes 0 to 9. Both lookups run for every division,
                            ' including those that read only RecData.
                            Dim MoneyRight As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" + g様式 + " AND REC=06 AND NENDO=" + JISYFDW2(0, IX) + " AND TCD=" + JISYFDW2(1, IX) + " AND HCD=" + JISYFDW2(2, IX), IX + 1)
                            ' Tigyocd is the first field of the division's group, the code; for
                            ' example, division 24 takes MoneyLeft(10). sDiv is text, so each test
                            ' converts it to a number before comparing. The same selection is
                            ' repeated inline for each column below, with the field offset changed
                            ' from 0 through 9.
                            Dim Tigyocd As String = If(sDiv = 16, RecData(0), If(sDiv = 17, RecData(10), If(sDiv = 18, RecData(20), If(sDiv = 19, RecData(30), If(sDiv = 20, RecData(40), If(sDiv = 21, RecData(50), If(sDiv = 22, RecData(60), If(sDiv = 23, MoneyLeft(0), If(sDiv = 24, MoneyLeft(10), If(sDiv = 25, MoneyLeft(20), If(sDiv = 26, MoneyLeft(30), If(sDiv = 27, MoneyLeft(40), If(sDiv = 28, MoneyLeft(50), If(sDiv = 29, MoneyLeft(60), If(sDiv = 30, MoneyRight(0), " ")))))))))))))))
                            W1STR = ""
                            W1STR = W1STR + "UPDATE JISY08KF721"
                            W1STR = W1STR + "   SET "
                            ' The update sets every column, including the key columns KBN and
                            ' CHKKEY, to the values the insert would write. Whichever path runs,
                            ' the row ends in the same state.
                            W1STR = W1STR + "NENDO = '" + vNendo + "'"
                            W1STR = W1STR + ",TUKI = null"
                            ' TCD and HCD are written as unquoted numbers padded by format: a
                            ' prefecture code "1" becomes 01 and an insurer code "7" becomes 007.
                            W1STR = W1STR + ",TCD = " + Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString("00")
                            W1STR = W1STR + ",HCD = " + Val(JISYFDW2(2, IX)).ToString("000")
                            ' DIV is the loop division, 16 to 30. It also forms the last two
                            ' digits of the check key, so each division gets its own row.
                            W1STR = W1STR + ",DIV = " + CStr(JYG)
                            ' Text values are quoted with any single quotes doubled, so a quote
                            ' inside KBN stays part of the value.
                            W1STR = W1STR + ",KBN = '" + Replace(g区分, "'", "''") + "'"
                            W1STR = W1STR + ",CHKKEY = '" + Replace(sChkKey, "'", "''") + "'"


                            ' J0001 is the code from offset 0 of the group, the same value as
                            ' Tigyocd but trimmed.
                            W1STR = W1STR + ",J0001 = '" + Replace((If(sDiv = 16, RecData(0), If(sDiv = 17, RecData(10), If(sDiv = 18, RecData(20), If(sDiv = 19, RecData(30), If(sDiv = 20, RecData(40), If(sDiv = 21, RecData(50), If(sDiv = 22, RecData(60), If(sDiv = 23, MoneyLeft(0), If(sDiv = 24, MoneyLeft(10), If(sDiv = 25, MoneyLeft(20), If(sDiv = 26, MoneyLeft(30), If(sDiv = 27, MoneyLeft(40), If(sDiv = 28, MoneyLeft(50), If(sDiv = 29, MoneyLeft(60), If(sDiv = 30, MoneyRight(0), " ")))))))))))))))).Trim(), "'", "''") + "'"
                            ' J0002 to J0004 split the untrimmed code into three two-character
                            ' parts at positions 0, 2 and 4, each trimmed, so "010203" gives "01",
                            ' "02" and "03". A non-blank code shorter than six characters makes
                            ' Substring throw, which ends the whole call through the Catch. A
                            ' blank code writes empty strings to all three.
                            W1STR = W1STR + ",J0002 = '" + If(Tigyocd.Trim() <> "", Replace(Tigyocd.Substring(0, 2).Trim(), "'", "''"), "") + "'"
                            W1STR = W1STR + ",J0003 = '" + If(Tigyocd.Trim() <> "", Replace(Tigyocd.Substring(2, 2).Trim(), "'", "''"), "") + "'"
                            W1STR = W1STR + ",J0004 = '" + If(Tigyocd.Trim() <> "", Replace(Tigyocd.Substring(4, 2).Trim(), "'", "''"), "") + "'"
                            If stDate.Trim() <> "" And Tigyocd.Trim() <> "" Then
                                ' The name comes from 中名称 in 附表事業名 for this year, 区分=2 and the
                                ' trimmed code.
                                W1STR = W1STR + ",J0010 = '" + Replace(Refer("附表事業名", "中名称", "NENDO='" + vNendo + "' AND 区分=2 AND CD='" + Replace(Tigyocd.Trim(), "'", "''") + "'"), "'", "''") + "'"
                            Else
                                ' A blank code leaves the name empty and skips the lookup.
                                W1STR = W1STR + ",J0010 = ''"
                            End If
                            ' J0011 to J0016 hold offsets 1 to 6 of the group as numbers. Val
                            ' reads leading digits and gives 0 for empty or non-numeric text, so a
                            ' missing amount is written as 0 instead of failing.
                            W1STR = W1STR + ",J0011 = " + CStr(If(sDiv = 16, Val(RecData(1)), If(sDiv = 17, Val(RecData(11)), If(sDiv = 18, Val(RecData(21)), If(sDiv = 19, Val(RecData(31)), If(sDiv = 20, Val(RecData(41)), If(sDiv = 21, Val(RecData(51)), If(sDiv = 22, Val(RecData(61)), If(sDiv = 23, Val(MoneyLeft(1)), If(sDiv = 24, Val(MoneyLeft(11)), If(sDiv = 25, Val(MoneyLeft(21)), If(sDiv = 26, Val(MoneyLeft(31)), If(sDiv = 27, Val(MoneyLeft(41)), If(sDiv = 28, Val(MoneyLeft(51)), If(sDiv = 29, Val(MoneyLeft(61)), If(sDiv = 30, Val(MoneyRight(1)), 0))))))))))))))))
                            W1STR = W1STR + ",J0012 = " + CStr(If(sDiv = 16, Val(RecData(2)), If(sDiv = 17, Val(RecData(12)), If(sDiv = 18, Val(RecData(22)), If(sDiv = 19, Val(RecData(32)), If(sDiv = 20, Val(RecData(42)), If(sDiv = 21, Val(RecData(52)), If(sDiv = 22, Val(RecData(62)), If(sDiv = 23, Val(MoneyLeft(2)), If(sDiv = 24, Val(MoneyLeft(12)), If(sDiv = 25, Val(MoneyLeft(22)), If(sDiv = 26, Val(MoneyLeft(32)), If(sDiv = 27, Val(MoneyLeft(42)), If(sDiv = 28, Val(MoneyLeft(52)), If(sDiv = 29, Val(MoneyLeft(62)), If(sDiv = 30, Val(MoneyRight(2)), 0))))))))))))))))
                            W1STR = W1STR + ",J0013 = " + CStr(If(sDiv = 16, Val(RecData(3)), If(sDiv = 17, Val(RecData(13)), If(sDiv = 18, Val(RecData(23)), If(sDiv = 19, Val(RecData(33)), If(sDiv = 20, Val(RecData(43)), If(sDiv = 21, Val(RecData(53)), If(sDiv = 22, Val(RecData(63)), If(sDiv = 23, Val(MoneyLeft(3)), If(sDiv = 24, Val(MoneyLeft(13)), If(sDiv = 25, Val(MoneyLeft(23)), If(sDiv = 26, Val(MoneyLeft(33)), If(sDiv = 27, Val(MoneyLeft(43)), If(sDiv = 28, Val(MoneyLeft(53)), If(sDiv = 29, Val(MoneyLeft(63)), If(sDiv = 30, Val(MoneyRight(3)), 0))))))))))))))))
                            W1STR = W1STR + ",J0014 = " + CStr(If(sDiv = 16, Val(RecData(4)), If(sDiv = 17, Val(RecData(14)), If(sDiv = 18, Val(RecData(24)), If(sDiv = 19, Val(RecData(34)), If(sDiv = 20, Val(RecData(44)), If(sDiv = 21, Val(RecData(54)), If(sDiv = 22, Val(RecData(64)), If(sDiv = 23, Val(MoneyLeft(4)), If(sDiv = 24, Val(MoneyLeft(14)), If(sDiv = 25, Val(MoneyLeft(24)), If(sDiv = 26, Val(MoneyLeft(34)), If(sDiv = 27, Val(MoneyLeft(44)), If(sDiv = 28, Val(MoneyLeft(54)), If(sDiv = 29, Val(MoneyLeft(64)), If(sDiv = 30, Val(MoneyRight(4)), 0))))))))))))))))
                            W1STR = W1STR + ",J0015 = " + CStr(If(sDiv = 16, Val(RecData(5)), If(sDiv = 17, Val(RecData(15)), If(sDiv = 18, Val(RecData(25)), If(sDiv = 19, Val(RecData(35)), If(sDiv = 20, Val(RecData(45)), If(sDiv = 21, Val(RecData(55)), If(sDiv = 22, Val(RecData(65)), If(sDiv = 23, Val(MoneyLeft(5)), If(sDiv = 24, Val(MoneyLeft(15)), If(sDiv = 25, Val(MoneyLeft(25)), If(sDiv = 26, Val(MoneyLeft(35)), If(sDiv = 27, Val(MoneyLeft(45)), If(sDiv = 28, Val(MoneyLeft(55)), If(sDiv = 29, Val(MoneyLeft(65)), If(sDiv = 30, Val(MoneyRight(5)), 0))))))))))))))))
                            W1STR = W1STR + ",J0016 = " + CStr(If(sDiv = 16, Val(RecData(6)), If(sDiv = 17, Val(RecData(16)), If(sDiv = 18, Val(RecData(26)), If(sDiv = 19, Val(RecData(36)), If(sDiv = 20, Val(RecData(46)), If(sDiv = 21, Val(RecData(56)), If(sDiv = 22, Val(RecData(66)), If(sDiv = 23, Val(MoneyLeft(6)), If(sDiv = 24, Val(MoneyLeft(16)), If(sDiv = 25, Val(MoneyLeft(26)), If(sDiv = 26, Val(MoneyLeft(36)), If(sDiv = 27, Val(MoneyLeft(46)), If(sDiv = 28, Val(MoneyLeft(56)), If(sDiv = 29, Val(MoneyLeft(66)), If(sDiv = 30, Val(MoneyRight(6)), 0))))))))))))))))
                            ' J0017 takes offset 7 divided by 100000; for example, "12345" gives
                            ' 0.12345 and "250000" gives 2.5.
                            W1STR = W1STR + ",J0017 = " + CStr(If(sDiv = 16, Val(RecData(7)) / 100000, If(sDiv = 17, Val(RecData(17)) / 100000, If(sDiv = 18, Val(RecData(27)) / 100000, If(sDiv = 19, Val(RecData(37)) / 100000, If(sDiv = 20, Val(RecData(47)) / 100000, If(sDiv = 21, Val(RecData(57)) / 100000, If(sDiv = 22, Val(RecData(67)) / 100000, If(sDiv = 23, Val(MoneyLeft(7)) / 100000, If(sDiv = 24, Val(MoneyLeft(17)) / 100000, If(sDiv = 25, Val(MoneyLeft(27)) / 100000, If(sDiv = 26, Val(MoneyLeft(37)) / 100000, If(sDiv = 27, Val(MoneyLeft(47)) / 100000, If(sDiv = 28, Val(MoneyLeft(57)) / 100000, If(sDiv = 29, Val(MoneyLeft(67)) / 100000, If(sDiv = 30, Val(MoneyRight(7)) / 100000, 0))))))))))))))))
                            ' J0018 and J0019 take offsets 8 and 9 without scaling.
                            W1STR = W1STR + ",J0018 = " + CStr(If(sDiv = 16, Val(RecData(8)), If(sDiv = 17, Val(RecData(18)), If(sDiv = 18, Val(RecData(28)), If(sDiv = 19, Val(RecData(38)), If(sDiv = 20, Val(RecData(48)), If(sDiv = 21, Val(RecData(58)), If(sDiv = 22, Val(RecData(68)), If(sDiv = 23, Val(MoneyLeft(8)), If(sDiv = 24, Val(MoneyLeft(18)), If(sDiv = 25, Val(MoneyLeft(28)), If(sDiv = 26, Val(MoneyLeft(38)), If(sDiv = 27, Val(MoneyLeft(48)), If(sDiv = 28, Val(MoneyLeft(58)), If(sDiv = 29, Val(MoneyLeft(68)), If(sDiv = 30, Val(MoneyRight(8)), 0))))))))))))))))
                            W1STR = W1STR + ",J0019 = " + CStr(If(sDiv = 16, Val(RecData(9)), If(sDiv = 17, Val(RecData(19)), If(sDiv = 18, Val(RecData(29)), If(sDiv = 19, Val(RecData(39)), If(sDiv = 20, Val(RecData(49)), If(sDiv = 21, Val(RecData(59)), If(sDiv = 22, Val(RecData(69)), If(sDiv = 23, Val(MoneyLeft(9)), If(sDiv = 24, Val(MoneyLeft(19)), If(sDiv = 25, Val(MoneyLeft(29)), If(sDiv = 26, Val(MoneyLeft(39)), If(sDiv = 27, Val(MoneyLeft(49)), If(sDiv = 28, Val(MoneyLeft(59)), If(sDiv = 29, Val(MoneyLeft(69)), If(sDiv = 30, Val(MoneyRight(9)), 0))))))))))))))))
                            ' SEL is reset to 0 and CDATE is set to today's date as text in the
                            ' current culture, on both the update and the insert path.
                            W1STR = W1STR + ",SEL = 0"
                            W1STR = W1STR + ",CDATE = '" + CStr(DateTime.Today) + "'"
                            ' The row is found by KBN and CHKKEY only. The year, prefecture,
                            ' insurer and division are all inside the check key, so a second call
                            ' with the same arguments overwrites the rows of the first.
                            W1STR = W1STR + " WHERE "
                            W1STR = W1STR + "KBN = '" + Replace(sKbn, "'", "''") + "'"
                            W1STR = W1STR + " AND CHKKEY = '" + Replace(sChkKey, "'", "''") + "'"

                            ' The update result, converted to an integer, decides the path. Zero
                            ' or less means no row matched, so the same values are inserted; any
                            ' positive result skips the insert.
                            If CInt(dbj.ExecuteSql5(W1STR)) <= 0 Then
                                W1STR = ""
                                W1STR = W1STR + "Insert Into JISY08KF721"
                                W1STR = W1STR + "  ("
                                ' The column list and the Values list below must stay in the same
                                ' order. The values repeat the update's expressions, so a change
                                ' to one field has to be made in both places.
                                W1STR = W1STR + "NENDO"
                                W1STR = W1STR + ",TUKI"
                                W1STR = W1STR + ",TCD"
                                W1STR = W1STR + ",HCD"
                                W1STR = W1STR + ",DIV"
                                W1STR = W1STR + ",KBN"
                                W1STR = W1STR + ",CHKKEY"

                                W1STR = W1STR + ",J0001"
                                W1STR = W1STR + ",J0002"
                                W1STR = W1STR + ",J0003"
                                W1STR = W1STR + ",J0004"
                                W1STR = W1STR + ",J0010"
                                W1STR = W1STR + ",J0011"
                                W1STR = W1STR + ",J0012"
                                W1STR = W1STR + ",J0013"
                                W1STR = W1STR + ",J0014"
                                W1STR = W1STR + ",J0015"
                                W1STR = W1STR + ",J0016"
                                W1STR = W1STR + ",J0017"
                                W1STR = W1STR + ",J0018"
                                W1STR = W1STR + ",J0019"
                                W1STR = W1STR + ",SEL"
                                W1STR = W1STR + ",CDATE"
                                W1STR = W1STR + ") Values  ("
                                W1STR = W1STR + " '" + vNendo + "'"
                                ' TUKI is left null, as in the update.
                                W1STR = W1STR + ", null"
                                W1STR = W1STR + "," + Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString("00")
                                W1STR = W1STR + "," + Val(JISYFDW2(2, IX)).ToString("000")
                                W1STR = W1STR + "," + CStr(JYG)
                                W1STR = W1STR + ", '" + Replace(g区分, "'", "''") + "'"
                                W1STR = W1STR + ",'" + Replace(sChkKey, "'", "''") + "'"

                                ' This is the same trimmed code as J0001 in the update.
                                W1STR = W1STR + ", '" + Replace((If(sDiv = 16, RecData(0), If(sDiv = 17, RecData(10), If(sDiv = 18, RecData(20), If(sDiv = 19, RecData(30), If(sDiv = 20, RecData(40), If(sDiv = 21, RecData(50), If(sDiv = 22, RecData(60), If(sDiv = 23, MoneyLeft(0), If(sDiv = 24, MoneyLeft(10), If(sDiv = 25, MoneyLeft(20), If(sDiv = 26, MoneyLeft(30), If(sDiv = 27, MoneyLeft(40), If(sDiv = 28, MoneyLeft(50), If(sDiv = 29, MoneyLeft(60), If(sDiv = 30, MoneyRight(0), " ")))))))))))))))).Trim(), "'", "''") + "'"
                                W1STR = W1STR + ",'" + If(Tigyocd.Trim() <> "", Replace(Tigyocd.Substring(0, 2).Trim(), "'", "''"), "") + "'"
                                W1STR = W1STR + ",'" + If(Tigyocd.Trim() <> "", Replace(Tigyocd.Substring(2, 2).Trim(), "'", "''"), "") + "'"
                                W1STR = W1STR + ",'" + If(Tigyocd.Trim() <> "", Replace(Tigyocd.Substring(4, 2).Trim(), "'", "''"), "") + "'"
                                If stDate.Trim() <> "" And Tigyocd.Trim() <> "" Then
                                    ' As in the update path, the code is trimmed before this
                                    ' lookup.
                                    W1STR = W1STR + ", '" + Replace(Refer("附表事業名", "中名称", "NENDO='" + vNendo + "' AND 区分=2 AND CD='" + Replace(Tigyocd.Trim(), "'", "''") + "'"), "'", "''") + "'"
                                Else
                                    W1STR = W1STR + ",''"
                                End If
                                ' The values for J0011 to J0019 follow, with the same offsets as
                                ' in the update and the same division by 100000 on J0017.
                                W1STR = W1STR + "," + CStr(If(sDiv = 16, Val(RecData(1)), If(sDiv = 17, Val(RecData(11)), If(sDiv = 18, Val(RecData(21)), If(sDiv = 19, Val(RecData(31)), If(sDiv = 20, Val(RecData(41)), If(sDiv = 21, Val(RecData(51)), If(sDiv = 22, Val(RecData(61)), If(sDiv = 23, Val(MoneyLeft(1)), If(sDiv = 24, Val(MoneyLeft(11)), If(sDiv = 25, Val(MoneyLeft(21)), If(sDiv = 26, Val(MoneyLeft(31)), If(sDiv = 27, Val(MoneyLeft(41)), If(sDiv = 28, Val(MoneyLeft(51)), If(sDiv = 29, Val(MoneyLeft(61)), If(sDiv = 30, Val(MoneyRight(1)), 0))))))))))))))))
                                W1STR = W1STR + "," + CStr(If(sDiv = 16, Val(RecData(2)), If(sDiv = 17, Val(RecData(12)), If(sDiv = 18, Val(RecData(22)), If(sDiv = 19, Val(RecData(32)), If(sDiv = 20, Val(RecData(42)), If(sDiv = 21, Val(RecData(52)), If(sDiv = 22, Val(RecData(62)), If(sDiv = 23, Val(MoneyLeft(2)), If(sDiv = 24, Val(MoneyLeft(12)), If(sDiv = 25, Val(MoneyLeft(22)), If(sDiv = 26, Val(MoneyLeft(32)), If(sDiv = 27, Val(MoneyLeft(42)), If(sDiv = 28, Val(MoneyLeft(52)), If(sDiv = 29, Val(MoneyLeft(62)), If(sDiv = 30, Val(MoneyRight(2)), 0))))))))))))))))
                                W1STR = W1STR + "," + CStr(If(sDiv = 16, Val(RecData(3)), If(sDiv = 17, Val(RecData(13)), If(sDiv = 18, Val(RecData(23)), If(sDiv = 19, Val(RecData(33)), If(sDiv = 20, Val(RecData(43)), If(sDiv = 21, Val(RecData(53)), If(sDiv = 22, Val(RecData(63)), If(sDiv = 23, Val(MoneyLeft(3)), If(sDiv = 24, Val(MoneyLeft(13)), If(sDiv = 25, Val(MoneyLeft(23)), If(sDiv = 26, Val(MoneyLeft(33)), If(sDiv = 27, Val(MoneyLeft(43)), If(sDiv = 28, Val(MoneyLeft(53)), If(sDiv = 29, Val(MoneyLeft(63)), If(sDiv = 30, Val(MoneyRight(3)), 0))))))))))))))))
                                W1STR = W1STR + "," + CStr(If(sDiv = 16, Val(RecData(4)), If(sDiv = 17, Val(RecData(14)), If(sDiv = 18, Val(RecData(24)), If(sDiv = 19, Val(RecData(34)), If(sDiv = 20, Val(RecData(44)), If(sDiv = 21, Val(RecData(54)), If(sDiv = 22, Val(RecData(64)), If(sDiv = 23, Val(MoneyLeft(4)), If(sDiv = 24, Val(MoneyLeft(14)), If(sDiv = 25, Val(MoneyLeft(24)), If(sDiv = 26, Val(MoneyLeft(34)), If(sDiv = 27, Val(MoneyLeft(44)), If(sDiv = 28, Val(MoneyLeft(54)), If(sDiv = 29, Val(MoneyLeft(64)), If(sDiv = 30, Val(MoneyRight(4)), 0))))))))))))))))
                                W1STR = W1STR + "," + CStr(If(sDiv = 16, Val(RecData(5)), If(sDiv = 17, Val(RecData(15)), If(sDiv = 18, Val(RecData(25)), If(sDiv = 19, Val(RecData(35)), If(sDiv = 20, Val(RecData(45)), If(sDiv = 21, Val(RecData(55)), If(sDiv = 22, Val(RecData(65)), If(sDiv = 23, Val(MoneyLeft(5)), If(sDiv = 24, Val(MoneyLeft(15)), If(sDiv = 25, Val(MoneyLeft(25)), If(sDiv = 26, Val(MoneyLeft(35)), If(sDiv = 27, Val(MoneyLeft(45)), If(sDiv = 28, Val(MoneyLeft(55)), If(sDiv = 29, Val(MoneyLeft(65)), If(sDiv = 30, Val(MoneyRight(5)), 0))))))))))))))))
                                W1STR = W1STR + "," + CStr(If(sDiv = 16, Val(RecData(6)), If(sDiv = 17, Val(RecData(16)), If(sDiv = 18, Val(RecData(26)), If(sDiv = 19, Val(RecData(36)), If(sDiv = 20, Val(RecData(46)), If(sDiv = 21, Val(RecData(56)), If(sDiv = 22, Val(RecData(66)), If(sDiv = 23, Val(MoneyLeft(6)), If(sDiv = 24, Val(MoneyLeft(16)), If(sDiv = 25, Val(MoneyLeft(26)), If(sDiv = 26, Val(MoneyLeft(36)), If(sDiv = 27, Val(MoneyLeft(46)), If(sDiv = 28, Val(MoneyLeft(56)), If(sDiv = 29, Val(MoneyLeft(66)), If(sDiv = 30, Val(MoneyRight(6)), 0))))))))))))))))
                                W1STR = W1STR + "," + CStr(If(sDiv = 16, Val(RecData(7)) / 100000, If(sDiv = 17, Val(RecData(17)) / 100000, If(sDiv = 18, Val(RecData(27)) / 100000, If(sDiv = 19, Val(RecData(37)) / 100000, If(sDiv = 20, Val(RecData(47)) / 100000, If(sDiv = 21, Val(RecData(57)) / 100000, If(sDiv = 22, Val(RecData(67)) / 100000, If(sDiv = 23, Val(MoneyLeft(7)) / 100000, If(sDiv = 24, Val(MoneyLeft(17)) / 100000, If(sDiv = 25, Val(MoneyLeft(27)) / 100000, If(sDiv = 26, Val(MoneyLeft(37)) / 100000, If(sDiv = 27, Val(MoneyLeft(47)) / 100000, If(sDiv = 28, Val(MoneyLeft(57)) / 100000, If(sDiv = 29, Val(MoneyLeft(67)) / 100000, If(sDiv = 30, Val(MoneyRight(7)) / 100000, 0))))))))))))))))
                                W1STR = W1STR + "," + CStr(If(sDiv = 16, Val(RecData(8)), If(sDiv = 17, Val(RecData(18)), If(sDiv = 18, Val(RecData(28)), If(sDiv = 19, Val(RecData(38)), If(sDiv = 20, Val(RecData(48)), If(sDiv = 21, Val(RecData(58)), If(sDiv = 22, Val(RecData(68)), If(sDiv = 23, Val(MoneyLeft(8)), If(sDiv = 24, Val(MoneyLeft(18)), If(sDiv = 25, Val(MoneyLeft(28)), If(sDiv = 26, Val(MoneyLeft(38)), If(sDiv = 27, Val(MoneyLeft(48)), If(sDiv = 28, Val(MoneyLeft(58)), If(sDiv = 29, Val(MoneyLeft(68)), If(sDiv = 30, Val(MoneyRight(8)), 0))))))))))))))))
                                W1STR = W1STR + "," + CStr(If(sDiv = 16, Val(RecData(9)), If(sDiv = 17, Val(RecData(19)), If(sDiv = 18, Val(RecData(29)), If(sDiv = 19, Val(RecData(39)), If(sDiv = 20, Val(RecData(49)), If(sDiv = 21, Val(RecData(59)), If(sDiv = 22, Val(RecData(69)), If(sDiv = 23, Val(MoneyLeft(9)), If(sDiv = 24, Val(MoneyLeft(19)), If(sDiv = 25, Val(MoneyLeft(29)), If(sDiv = 26, Val(MoneyLeft(39)), If(sDiv = 27, Val(MoneyLeft(49)), If(sDiv = 28, Val(MoneyLeft(59)), If(sDiv = 29, Val(MoneyLeft(69)), If(sDiv = 30, Val(MoneyRight(9)), 0))))))))))))))))
                                ' SEL starts at 0 on insert, matching the update.
                                W1STR = W1STR + "," + "0"
                                W1STR = W1STR + ", '" + CStr(DateTime.Today) + "'"
                                W1STR = W1STR + ")"

                                ' Any exception from this call reaches the Catch, which ends the
                                ' scan for all remaining divisions and columns. Rows already
                                ' written stay as they are, since nothing here rolls them back.
                                Dim cnt As Integer = CInt(dbj.ExecuteSql5(W1STR))
                            End If

                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            ' The rethrown message starts with the method name and g区分, and the original exception
            ' is kept as InnerException. Failures surface as exceptions, never as a False return.
            Throw New Exception("DJIY070211F12(" + g区分 + ") " + ex.Message, ex)
        End Try
        ' True is reached after a full scan, whether or not any row was written.
        Return True
    End Function

End Class
