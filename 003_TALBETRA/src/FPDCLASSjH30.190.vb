' Builds and stores the fixed report table JISY08F31B from the shared two-dimensional array
' JISYFDW2, where each column is one record and each row is one field. For every div from 19 to 36
' and every record column whose row 7 is Y07036F, whose row 3 is 05 and whose year falls in the
' given range, one JISY08F31B row is written. That row is keyed by CHKKEY: it is updated if it
' exists and inserted if not. Each div picks a block of nine fields, either from rows 8 to 87 of
' the same column or from the matching REC 06, 07 or 08 records fetched through ワーク参照1. JISYFDW2
' and the dbj connection object must be ready before the call.
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms

Partial Public Class FPDCLASSjH30

    '	85　進捗状況報告（居宅支援及び介護予防支援）
    '	（Y07036F12）
    Public Function DJIY07036F12(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The result stays False unless the loops finish without an exception, so callers can
        ' treat False as not done.
        DJIY07036F12 = False

        ' Any failure inside is rethrown by the Catch below, so True is never returned after an
        ' error.
        Try

            ' With no work array there is nothing to copy, and the function returns False without
            ' touching the database.
            If (JISYFDW2 Is Nothing) Then
                Exit Function
            End If

            ' One string holds the UPDATE text and is then reused for the INSERT text for each
            ' record and div.
            Dim SQLSTRING As String = ""

            ' div is the outer loop, so every record column is scanned 18 times, once per div
            ' value 19 to 36. The three companion lookups below are repeated for each pass.
            For div As Integer = 19 To 36

                ' Columns are scanned from index 0 until the first column whose row 0 is Nothing
                ' or empty. The used records must therefore sit side by side from the start of the
                ' array.
                For i As Integer = 0 To JISYFDW2.GetLength(1) - 1

                    ' Exit For leaves only this inner column loop, so the next div still starts
                    ' again at column 0.
                    If (JISYFDW2(0, i) Is Nothing) Then
                        Exit For
                    End If

                    ' An empty year field also ends the scan, just like a Nothing value.
                    If (JISYFDW2(0, i) = "") Then
                        Exit For
                    End If

                    ' Row 0 holds a two-digit year offset. For example "18" gives Val 18, then
                    ' 2018, then "20180101", January 1 of that year. A non-numeric value gives Val
                    ' 0, which becomes "20000101".
                    Dim NENDO = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                    ' The parsed date is kept as a String, so its text follows the current
                    ' culture's date format. The same text is used for the range test, for NENDO
                    ' and for the 附表事業名 lookup.
                    Dim WDATE As String = DateTime.Parse(NENDO.Substring(0, 4) + "/" + NENDO.Substring(4, 2) + "/" + NENDO.Substring(6, 2))

                    ' Only columns with row 7 = Y07036F and row 3 = 05 are used. The range test is
                    ' a string comparison against the two bounds, inclusive at both ends, so the
                    ' bounds must be in the same text form as WDATE.
                    If ((JISYFDW2(7, i) = "Y07036F") And (JISYFDW2(3, i) = "05") _
                       And ((WDATE >= g開始年度) And (WDATE <= g終了年度))) Then
                        ' The prefecture code comes from the argument, not from the record, and
                        ' goes into both CHKKEY and TCD.
                        Dim jTCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' div is kept as a string so it can be parsed and formatted to two digits
                        ' in CHKKEY and compared with Val in the field selectors.
                        Dim jDIV As String = div

                        ' CHKKEY is made from the 4-digit year, six zeros, the prefecture code,
                        ' the 3-digit HCD and the 2-digit div. For example, year 2018, code "13",
                        ' HCD "5" and div 19 give "2018000000" & "13" & "005" & "19", which is
                        ' "20180000001300519". It is the only key used to find an existing row.
                        Dim jCHKKEY As String = DateTime.Parse(WDATE).ToString("yyyy") + "000000" + jTCD + Val(JISYFDW2(2, i)).ToString("000") + Integer.Parse(jDIV).ToString("00")

                        ' A record is written only when ワーク有 returns True for its HCD value in row
                        ' 2. Otherwise this record is skipped for this div.
                        If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") = True Then
                            ' wH(k) is JISYFDW2(k + 8, i), which copies the 80 field rows 8 to 87
                            ' of this record. For divs 19 to 25 the nine-field blocks start at
                            ' offsets 0, 9, 18, 27, 36, 45 and 54.
                            Dim wH As String() = New String() {JISYFDW2(8, i), JISYFDW2(9, i), JISYFDW2(10, i), JISYFDW2(11, i), JISYFDW2(12, i), JISYFDW2(13, i), JISYFDW2(14, i), JISYFDW2(15, i), JISYFDW2(16, i), JISYFDW2(17, i), _
                                               JISYFDW2(18, i), JISYFDW2(19, i), JISYFDW2(20, i), JISYFDW2(21, i), JISYFDW2(22, i), JISYFDW2(23, i), JISYFDW2(24, i), JISYFDW2(25, i), JISYFDW2(26, i), JISYFDW2(27, i), _
                                               JISYFDW2(28, i), JISYFDW2(29, i), JISYFDW2(30, i), JISYFDW2(31, i), JISYFDW2(32, i), JISYFDW2(33, i), JISYFDW2(34, i), JISYFDW2(35, i), JISYFDW2(36, i), JISYFDW2(37, i), _
                                               JISYFDW2(38, i), JISYFDW2(39, i), JISYFDW2(40, i), JISYFDW2(41, i), JISYFDW2(42, i), JISYFDW2(43, i), JISYFDW2(44, i), JISYFDW2(45, i), JISYFDW2(46, i), JISYFDW2(47, i), _
                                               JISYFDW2(48, i), JISYFDW2(49, i), JISYFDW2(50, i), JISYFDW2(51, i), JISYFDW2(52, i), JISYFDW2(53, i), JISYFDW2(54, i), JISYFDW2(55, i), JISYFDW2(56, i), JISYFDW2(57, i), _
                                               JISYFDW2(58, i), JISYFDW2(59, i), JISYFDW2(60, i), JISYFDW2(61, i), JISYFDW2(62, i), JISYFDW2(63, i), JISYFDW2(64, i), JISYFDW2(65, i), JISYFDW2(66, i), JISYFDW2(67, i), _
                                               JISYFDW2(68, i), JISYFDW2(69, i), JISYFDW2(70, i), JISYFDW2(71, i), JISYFDW2(72, i), JISYFDW2(73, i), JISYFDW2(74, i), JISYFDW2(75, i), JISYFDW2(76, i), JISYFDW2(77, i), _
                                               JISYFDW2(78, i), JISYFDW2(79, i), JISYFDW2(80, i), JISYFDW2(81, i), JISYFDW2(82, i), JISYFDW2(83, i), JISYFDW2(84, i), JISYFDW2(85, i), JISYFDW2(86, i), JISYFDW2(87, i)}

                            ' The REC 06 record with the same NENDO, TCD and HCD is fetched,
                            ' starting from the column after this one. It supplies divs 26 and 27
                            ' through offsets 0 and 9.
                            Dim wH1 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y07036F" & " AND REC=06 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            ' The REC 07 record supplies divs 28 to 34 through offsets 0, 9, 18,
                            ' 27, 36, 45 and 54.
                            Dim wH2 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y07036F" & " AND REC=07 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            ' The REC 08 record supplies divs 35 and 36 through offsets 0 and 9.
                            Dim wH3 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y07036F" & " AND REC=08 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                            ' The code field is the first field of the div's block. For example,
                            ' div 21 uses wH(18), which is JISYFDW2(26, i). A div outside 19 to 36
                            ' would give a single space, but the loop never produces one.
                            Dim J0010 As String = If(Val(jDIV) = 19, wH(0), If(Val(jDIV) = 20, wH(9), If(Val(jDIV) = 21, wH(18), If(Val(jDIV) = 22, wH(27), If(Val(jDIV) = 23, wH(36), If(Val(jDIV) = 24, wH(45), If(Val(jDIV) = 25, wH(54), If(Val(jDIV) = 26, wH1(0), If(Val(jDIV) = 27, wH1(9), _
                                  If(Val(jDIV) = 28, wH2(0), If(Val(jDIV) = 29, wH2(9), If(Val(jDIV) = 30, wH2(18), If(Val(jDIV) = 31, wH2(27), If(Val(jDIV) = 32, wH2(36), If(Val(jDIV) = 33, wH2(45), If(Val(jDIV) = 34, wH2(54), If(Val(jDIV) = 35, wH3(0), If(Val(jDIV) = 36, wH3(9), " "))))))))))))))))))
                            ' The text is reset here because the INSERT below reuses the same
                            ' variable.
                            SQLSTRING = ""
                            SQLSTRING &= "UPDATE JISY08F31B"
                            SQLSTRING &= "   SET "
                            ' NENDO is written as the culture-formatted date text, quoted as a
                            ' string literal.
                            SQLSTRING &= "NENDO = '" & WDATE & "'"
                            SQLSTRING &= ",TUKI = null"
                            ' TCD, HCD and DIV are added to the SQL without quotes, as numeric
                            ' values.
                            SQLSTRING &= ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            ' HCD is always zero-padded to three digits, the same way as in
                            ' CHKKEY.
                            SQLSTRING &= ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                            SQLSTRING &= ",DIV = " & div
                            ' CHKKEY is rewritten with the same value it is matched on in the
                            ' WHERE clause.
                            SQLSTRING &= ",CHKKEY = '" & jCHKKEY & "'"
                            ' J0001 gets the trimmed block code, with single quotes doubled so the
                            ' value stays inside its SQL string literal.
                            SQLSTRING &= ",J0001 = '" & If(Val(jDIV) = 19, wH(0), If(Val(jDIV) = 20, wH(9), If(Val(jDIV) = 21, wH(18), If(Val(jDIV) = 22, wH(27), If(Val(jDIV) = 23, wH(36), If(Val(jDIV) = 24, wH(45), If(Val(jDIV) = 25, wH(54), If(Val(jDIV) = 26, wH1(0), If(Val(jDIV) = 27, wH1(9), _
                                           If(Val(jDIV) = 28, wH2(0), If(Val(jDIV) = 29, wH2(9), If(Val(jDIV) = 30, wH2(18), If(Val(jDIV) = 31, wH2(27), If(Val(jDIV) = 32, wH2(36), If(Val(jDIV) = 33, wH2(45), If(Val(jDIV) = 34, wH2(54), If(Val(jDIV) = 35, wH3(0), If(Val(jDIV) = 36, wH3(9), " ")))))))))))))))))).Trim.Replace("'", "''") & "'"
                            ' J0002 to J0004 split the code into 2-character pieces at positions
                            ' 1, 3 and 5. For example, "010203" gives "01", "02" and "03". A blank
                            ' code gives three empty strings.
                            SQLSTRING &= ",J0002 = '" & If(J0010.Trim <> "", Mid(J0010, 1, 2).Trim, "").Replace("'", "''") & "'"
                            ' Mid returns only the characters that are present, so a code shorter
                            ' than 3 characters leaves this piece empty.
                            SQLSTRING &= ",J0003 = '" & If(J0010.Trim <> "", Mid(J0010, 3, 2).Trim, "").Replace("'", "''") & "'"
                            ' Characters after the sixth are not copied to any of the three
                            ' pieces.
                            SQLSTRING &= ",J0004 = '" & If(J0010.Trim <> "", Mid(J0010, 5, 2).Trim, "").Replace("'", "''") & "'"
                            ' NENDO is always built as eight digits above, so in practice only the
                            ' code decides which branch runs.
                            If NENDO.Trim <> "" And J0010.Trim <> "" Then
                                ' J0010 gets the 中名称 that Refer finds in 附表事業名 for the same date
                                ' text, 区分 2 and the trimmed code. Quotes are doubled both in the
                                ' lookup condition and in the value it returns.
                                SQLSTRING &= ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WDATE & "' AND " & "区分=2" & " AND " & "CD='" & J0010.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                ' A blank code stores an empty name, and no lookup is made.
                                SQLSTRING &= ",J0010 = ''"
                            End If
                            ' J0011 is the second field of the block (offset + 1). For div 21 that
                            ' is Val(wH(19)), which is row 27 of the record. Val turns blank or
                            ' non-numeric text into 0.
                            SQLSTRING &= ",J0011 = " & If(Val(jDIV) = 19, Val(wH(1)), If(Val(jDIV) = 20, Val(wH(10)), If(Val(jDIV) = 21, Val(wH(19)), If(Val(jDIV) = 22, Val(wH(28)), If(Val(jDIV) = 23, Val(wH(37)), If(Val(jDIV) = 24, Val(wH(46)), If(Val(jDIV) = 25, Val(wH(55)), If(Val(jDIV) = 26, Val(wH1(1)), If(Val(jDIV) = 27, Val(wH1(10)), If(Val(jDIV) = 28, Val(wH2(1)), If(Val(jDIV) = 29, Val(wH2(10)), If(Val(jDIV) = 30, Val(wH2(19)), If(Val(jDIV) = 31, Val(wH2(28)), If(Val(jDIV) = 32, Val(wH2(37)), If(Val(jDIV) = 33, Val(wH2(46)), If(Val(jDIV) = 34, Val(wH2(55)), If(Val(jDIV) = 35, Val(wH3(1)), If(Val(jDIV) = 36, Val(wH3(10)), 0))))))))))))))))))
                            ' J0012 to J0015 follow the same pattern at block offsets + 2 to + 5.
                            SQLSTRING &= ",J0012 = " & If(Val(jDIV) = 19, Val(wH(2)), If(Val(jDIV) = 20, Val(wH(11)), If(Val(jDIV) = 21, Val(wH(20)), If(Val(jDIV) = 22, Val(wH(29)), If(Val(jDIV) = 23, Val(wH(38)), If(Val(jDIV) = 24, Val(wH(47)), If(Val(jDIV) = 25, Val(wH(56)), If(Val(jDIV) = 26, Val(wH1(2)), If(Val(jDIV) = 27, Val(wH1(11)), If(Val(jDIV) = 28, Val(wH2(2)), If(Val(jDIV) = 29, Val(wH2(11)), If(Val(jDIV) = 30, Val(wH2(20)), If(Val(jDIV) = 31, Val(wH2(29)), If(Val(jDIV) = 32, Val(wH2(38)), If(Val(jDIV) = 33, Val(wH2(47)), If(Val(jDIV) = 34, Val(wH2(56)), If(Val(jDIV) = 35, Val(wH3(2)), If(Val(jDIV) = 36, Val(wH3(11)), 0))))))))))))))))))
                            SQLSTRING &= ",J0013 = " & If(Val(jDIV) = 19, Val(wH(3)), If(Val(jDIV) = 20, Val(wH(12)), If(Val(jDIV) = 21, Val(wH(21)), If(Val(jDIV) = 22, Val(wH(30)), If(Val(jDIV) = 23, Val(wH(39)), If(Val(jDIV) = 24, Val(wH(48)), If(Val(jDIV) = 25, Val(wH(57)), If(Val(jDIV) = 26, Val(wH1(3)), If(Val(jDIV) = 27, Val(wH1(12)), If(Val(jDIV) = 28, Val(wH2(3)), If(Val(jDIV) = 29, Val(wH2(12)), If(Val(jDIV) = 30, Val(wH2(21)), If(Val(jDIV) = 31, Val(wH2(30)), If(Val(jDIV) = 32, Val(wH2(39)), If(Val(jDIV) = 33, Val(wH2(48)), If(Val(jDIV) = 34, Val(wH2(57)), If(Val(jDIV) = 35, Val(wH3(3)), If(Val(jDIV) = 36, Val(wH3(12)), 0))))))))))))))))))
                            SQLSTRING &= ",J0014 = " & If(Val(jDIV) = 19, Val(wH(4)), If(Val(jDIV) = 20, Val(wH(13)), If(Val(jDIV) = 21, Val(wH(22)), If(Val(jDIV) = 22, Val(wH(31)), If(Val(jDIV) = 23, Val(wH(40)), If(Val(jDIV) = 24, Val(wH(49)), If(Val(jDIV) = 25, Val(wH(58)), If(Val(jDIV) = 26, Val(wH1(4)), If(Val(jDIV) = 27, Val(wH1(13)), If(Val(jDIV) = 28, Val(wH2(4)), If(Val(jDIV) = 29, Val(wH2(13)), If(Val(jDIV) = 30, Val(wH2(22)), If(Val(jDIV) = 31, Val(wH2(31)), If(Val(jDIV) = 32, Val(wH2(40)), If(Val(jDIV) = 33, Val(wH2(49)), If(Val(jDIV) = 34, Val(wH2(58)), If(Val(jDIV) = 35, Val(wH3(4)), If(Val(jDIV) = 36, Val(wH3(13)), 0))))))))))))))))))
                            SQLSTRING &= ",J0015 = " & If(Val(jDIV) = 19, Val(wH(5)), If(Val(jDIV) = 20, Val(wH(14)), If(Val(jDIV) = 21, Val(wH(23)), If(Val(jDIV) = 22, Val(wH(32)), If(Val(jDIV) = 23, Val(wH(41)), If(Val(jDIV) = 24, Val(wH(50)), If(Val(jDIV) = 25, Val(wH(59)), If(Val(jDIV) = 26, Val(wH1(5)), If(Val(jDIV) = 27, Val(wH1(14)), If(Val(jDIV) = 28, Val(wH2(5)), If(Val(jDIV) = 29, Val(wH2(14)), If(Val(jDIV) = 30, Val(wH2(23)), If(Val(jDIV) = 31, Val(wH2(32)), If(Val(jDIV) = 32, Val(wH2(41)), If(Val(jDIV) = 33, Val(wH2(50)), If(Val(jDIV) = 34, Val(wH2(59)), If(Val(jDIV) = 35, Val(wH3(5)), If(Val(jDIV) = 36, Val(wH3(14)), 0))))))))))))))))))
                            ' J0016 has no source field and is always stored as 0.
                            SQLSTRING &= ",J0016 = " & "0"
                            ' J0017 is the block's offset + 6 field divided by 100000. For
                            ' example, "1234567" becomes 12.34567. The number is put into the SQL
                            ' through its default string conversion.
                            SQLSTRING &= ",J0017 = " & If(Val(jDIV) = 19, Val(wH(6)) / 100000, If(Val(jDIV) = 20, Val(wH(15)) / 100000, If(Val(jDIV) = 21, Val(wH(24)) / 100000, If(Val(jDIV) = 22, Val(wH(33)) / 100000, If(Val(jDIV) = 23, Val(wH(42)) / 100000, If(Val(jDIV) = 24, Val(wH(51)) / 100000, If(Val(jDIV) = 25, Val(wH(60)) / 100000, If(Val(jDIV) = 26, Val(wH1(6)) / 100000, If(Val(jDIV) = 27, Val(wH1(15)) / 100000, If(Val(jDIV) = 28, Val(wH2(6)) / 100000, If(Val(jDIV) = 29, Val(wH2(15)) / 100000, If(Val(jDIV) = 30, Val(wH2(24)) / 100000, If(Val(jDIV) = 31, Val(wH2(33)) / 100000, If(Val(jDIV) = 32, Val(wH2(42)) / 100000, If(Val(jDIV) = 33, Val(wH2(51)) / 100000, If(Val(jDIV) = 34, Val(wH2(60)) / 100000, If(Val(jDIV) = 35, Val(wH3(6)) / 100000, If(Val(jDIV) = 36, Val(wH3(15)) / 100000, 0))))))))))))))))))
                            ' J0018 and J0019 take the last two fields of the nine-field block, at
                            ' offsets + 7 and + 8.
                            SQLSTRING &= ",J0018 = " & If(Val(jDIV) = 19, Val(wH(7)), If(Val(jDIV) = 20, Val(wH(16)), If(Val(jDIV) = 21, Val(wH(25)), If(Val(jDIV) = 22, Val(wH(34)), If(Val(jDIV) = 23, Val(wH(43)), If(Val(jDIV) = 24, Val(wH(52)), If(Val(jDIV) = 25, Val(wH(61)), If(Val(jDIV) = 26, Val(wH1(7)), If(Val(jDIV) = 27, Val(wH1(16)), If(Val(jDIV) = 28, Val(wH2(7)), If(Val(jDIV) = 29, Val(wH2(16)), If(Val(jDIV) = 30, Val(wH2(25)), If(Val(jDIV) = 31, Val(wH2(34)), If(Val(jDIV) = 32, Val(wH2(43)), If(Val(jDIV) = 33, Val(wH2(52)), If(Val(jDIV) = 34, Val(wH2(61)), If(Val(jDIV) = 35, Val(wH3(7)), If(Val(jDIV) = 36, Val(wH3(16)), 0))))))))))))))))))
                            SQLSTRING &= ",J0019 = " & If(Val(jDIV) = 19, Val(wH(8)), If(Val(jDIV) = 20, Val(wH(17)), If(Val(jDIV) = 21, Val(wH(26)), If(Val(jDIV) = 22, Val(wH(35)), If(Val(jDIV) = 23, Val(wH(44)), If(Val(jDIV) = 24, Val(wH(53)), If(Val(jDIV) = 25, Val(wH(62)), If(Val(jDIV) = 26, Val(wH1(8)), If(Val(jDIV) = 27, Val(wH1(17)), If(Val(jDIV) = 28, Val(wH2(8)), If(Val(jDIV) = 29, Val(wH2(17)), If(Val(jDIV) = 30, Val(wH2(26)), If(Val(jDIV) = 31, Val(wH2(35)), If(Val(jDIV) = 32, Val(wH2(44)), If(Val(jDIV) = 33, Val(wH2(53)), If(Val(jDIV) = 34, Val(wH2(62)), If(Val(jDIV) = 35, Val(wH3(8)), If(Val(jDIV) = 36, Val(wH3(17)), 0))))))))))))))))))
                            ' Every row written here gets SEL = 0, whether it is updated or newly
                            ' inserted.
                            SQLSTRING &= ",SEL = 0"
                            ' CDATE gets today's date as culture-formatted text in quotes.
                            SQLSTRING &= ",CDATE = '" & DateTime.Today & "'"
                            SQLSTRING &= " WHERE "
                            ' The match is on CHKKEY alone, so all rows with this key are
                            ' overwritten with the same values.
                            SQLSTRING &= "CHKKEY = '" & jCHKKEY & "'"
                            Dim RecordCount As Integer
                            ' ExecuteSql5 returns a count that decides the next step. Zero or less
                            ' is taken to mean no row had this key.
                            RecordCount = dbj.ExecuteSql5(SQLSTRING)
                            ' When nothing was updated, the same values are inserted as a new row.
                            ' Together the two statements act as an upsert per CHKKEY.
                            If RecordCount <= 0 Then
                                SQLSTRING = ""
                                ' The column list and the value list below must stay in the same
                                ' order. Any column added to the UPDATE has to be added to both
                                ' lists here as well.
                                SQLSTRING &= "Insert Into JISY08F31B"
                                SQLSTRING &= "  ("
                                SQLSTRING &= "NENDO"
                                SQLSTRING &= ",TUKI"
                                SQLSTRING &= ",TCD"
                                SQLSTRING &= ",HCD"
                                SQLSTRING &= ",DIV"
                                SQLSTRING &= ",CHKKEY"
                                SQLSTRING &= ",J0001"
                                SQLSTRING &= ",J0002"
                                SQLSTRING &= ",J0003"
                                SQLSTRING &= ",J0004"
                                SQLSTRING &= ",J0010"
                                SQLSTRING &= ",J0011"
                                SQLSTRING &= ",J0012"
                                SQLSTRING &= ",J0013"
                                SQLSTRING &= ",J0014"
                                SQLSTRING &= ",J0015"
                                SQLSTRING &= ",J0016"
                                SQLSTRING &= ",J0017"
                                SQLSTRING &= ",J0018"
                                SQLSTRING &= ",J0019"
                                SQLSTRING &= ",SEL"
                                SQLSTRING &= ",CDATE"
                                ' The values follow in column order: NENDO, a null TUKI, TCD, HCD,
                                ' DIV, CHKKEY, the code and its three pieces, the name, then J0011
                                ' to J0019, SEL and CDATE.
                                SQLSTRING &= ") Values  ("
                                ' The values are built with the same expressions as in the UPDATE,
                                ' so both paths store identical data.
                                SQLSTRING &= " '" & WDATE & "'"
                                SQLSTRING &= ", null"
                                SQLSTRING &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                SQLSTRING &= "," & Val(JISYFDW2(2, i)).ToString("000")
                                SQLSTRING &= "," & div
                                SQLSTRING &= ",'" & jCHKKEY & "'"
                                ' The trimmed, quote-escaped block code goes into J0001.
                                SQLSTRING &= ", '" & If(Val(jDIV) = 19, wH(0), If(Val(jDIV) = 20, wH(9), If(Val(jDIV) = 21, wH(18), If(Val(jDIV) = 22, wH(27), If(Val(jDIV) = 23, wH(36), If(Val(jDIV) = 24, wH(45), If(Val(jDIV) = 25, wH(54), If(Val(jDIV) = 26, wH1(0), If(Val(jDIV) = 27, wH1(9), _
                                           If(Val(jDIV) = 28, wH2(0), If(Val(jDIV) = 29, wH2(9), If(Val(jDIV) = 30, wH2(18), If(Val(jDIV) = 31, wH2(27), If(Val(jDIV) = 32, wH2(36), If(Val(jDIV) = 33, wH2(45), If(Val(jDIV) = 34, wH2(54), If(Val(jDIV) = 35, wH3(0), If(Val(jDIV) = 36, wH3(9), " ")))))))))))))))))).Trim.Replace("'", "''") & "'"
                                ' These three values fill J0002 to J0004 with the 2-character
                                ' pieces, as in the UPDATE.
                                SQLSTRING &= ",'" & If(J0010.Trim <> "", Mid(J0010, 1, 2).Trim, "").Replace("'", "''") & "'"
                                SQLSTRING &= ",'" & If(J0010.Trim <> "", Mid(J0010, 3, 2).Trim, "").Replace("'", "''") & "'"
                                SQLSTRING &= ",'" & If(J0010.Trim <> "", Mid(J0010, 5, 2).Trim, "").Replace("'", "''") & "'"
                                ' The same rule as in the UPDATE applies: a blank code stores an
                                ' empty name.
                                If NENDO.Trim <> "" And J0010.Trim <> "" Then
                                    SQLSTRING &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WDATE & "' AND " & "区分=2" & " AND " & "CD='" & J0010.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                                Else
                                    SQLSTRING &= ",''"
                                End If
                                ' J0011 to J0015 come from block offsets + 1 to + 5, in that
                                ' order.
                                SQLSTRING &= "," & If(Val(jDIV) = 19, Val(wH(1)), If(Val(jDIV) = 20, Val(wH(10)), If(Val(jDIV) = 21, Val(wH(19)), If(Val(jDIV) = 22, Val(wH(28)), If(Val(jDIV) = 23, Val(wH(37)), If(Val(jDIV) = 24, Val(wH(46)), If(Val(jDIV) = 25, Val(wH(55)), If(Val(jDIV) = 26, Val(wH1(1)), If(Val(jDIV) = 27, Val(wH1(10)), If(Val(jDIV) = 28, Val(wH2(1)), If(Val(jDIV) = 29, Val(wH2(10)), If(Val(jDIV) = 30, Val(wH2(19)), If(Val(jDIV) = 31, Val(wH2(28)), If(Val(jDIV) = 32, Val(wH2(37)), If(Val(jDIV) = 33, Val(wH2(46)), If(Val(jDIV) = 34, Val(wH2(55)), If(Val(jDIV) = 35, Val(wH3(1)), If(Val(jDIV) = 36, Val(wH3(10)), 0))))))))))))))))))
                                SQLSTRING &= "," & If(Val(jDIV) = 19, Val(wH(2)), If(Val(jDIV) = 20, Val(wH(11)), If(Val(jDIV) = 21, Val(wH(20)), If(Val(jDIV) = 22, Val(wH(29)), If(Val(jDIV) = 23, Val(wH(38)), If(Val(jDIV) = 24, Val(wH(47)), If(Val(jDIV) = 25, Val(wH(56)), If(Val(jDIV) = 26, Val(wH1(2)), If(Val(jDIV) = 27, Val(wH1(11)), If(Val(jDIV) = 28, Val(wH2(2)), If(Val(jDIV) = 29, Val(wH2(11)), If(Val(jDIV) = 30, Val(wH2(20)), If(Val(jDIV) = 31, Val(wH2(29)), If(Val(jDIV) = 32, Val(wH2(38)), If(Val(jDIV) = 33, Val(wH2(47)), If(Val(jDIV) = 34, Val(wH2(56)), If(Val(jDIV) = 35, Val(wH3(2)), If(Val(jDIV) = 36, Val(wH3(11)), 0))))))))))))))))))
                                SQLSTRING &= "," & If(Val(jDIV) = 19, Val(wH(3)), If(Val(jDIV) = 20, Val(wH(12)), If(Val(jDIV) = 21, Val(wH(21)), If(Val(jDIV) = 22, Val(wH(30)), If(Val(jDIV) = 23, Val(wH(39)), If(Val(jDIV) = 24, Val(wH(48)), If(Val(jDIV) = 25, Val(wH(57)), If(Val(jDIV) = 26, Val(wH1(3)), If(Val(jDIV) = 27, Val(wH1(12)), If(Val(jDIV) = 28, Val(wH2(3)), If(Val(jDIV) = 29, Val(wH2(12)), If(Val(jDIV) = 30, Val(wH2(21)), If(Val(jDIV) = 31, Val(wH2(30)), If(Val(jDIV) = 32, Val(wH2(39)), If(Val(jDIV) = 33, Val(wH2(48)), If(Val(jDIV) = 34, Val(wH2(57)), If(Val(jDIV) = 35, Val(wH3(3)), If(Val(jDIV) = 36, Val(wH3(12)), 0))))))))))))))))))
                                SQLSTRING &= "," & If(Val(jDIV) = 19, Val(wH(4)), If(Val(jDIV) = 20, Val(wH(13)), If(Val(jDIV) = 21, Val(wH(22)), If(Val(jDIV) = 22, Val(wH(31)), If(Val(jDIV) = 23, Val(wH(40)), If(Val(jDIV) = 24, Val(wH(49)), If(Val(jDIV) = 25, Val(wH(58)), If(Val(jDIV) = 26, Val(wH1(4)), If(Val(jDIV) = 27, Val(wH1(13)), If(Val(jDIV) = 28, Val(wH2(4)), If(Val(jDIV) = 29, Val(wH2(13)), If(Val(jDIV) = 30, Val(wH2(22)), If(Val(jDIV) = 31, Val(wH2(31)), If(Val(jDIV) = 32, Val(wH2(40)), If(Val(jDIV) = 33, Val(wH2(49)), If(Val(jDIV) = 34, Val(wH2(58)), If(Val(jDIV) = 35, Val(wH3(4)), If(Val(jDIV) = 36, Val(wH3(13)), 0))))))))))))))))))
                                SQLSTRING &= "," & If(Val(jDIV) = 19, Val(wH(5)), If(Val(jDIV) = 20, Val(wH(14)), If(Val(jDIV) = 21, Val(wH(23)), If(Val(jDIV) = 22, Val(wH(32)), If(Val(jDIV) = 23, Val(wH(41)), If(Val(jDIV) = 24, Val(wH(50)), If(Val(jDIV) = 25, Val(wH(59)), If(Val(jDIV) = 26, Val(wH1(5)), If(Val(jDIV) = 27, Val(wH1(14)), If(Val(jDIV) = 28, Val(wH2(5)), If(Val(jDIV) = 29, Val(wH2(14)), If(Val(jDIV) = 30, Val(wH2(23)), If(Val(jDIV) = 31, Val(wH2(32)), If(Val(jDIV) = 32, Val(wH2(41)), If(Val(jDIV) = 33, Val(wH2(50)), If(Val(jDIV) = 34, Val(wH2(59)), If(Val(jDIV) = 35, Val(wH3(5)), If(Val(jDIV) = 36, Val(wH3(14)), 0))))))))))))))))))
                                ' This is J0016, which is always 0.
                                SQLSTRING &= "," & "0"
                                ' This is J0017: offset + 6 divided by 100000.
                                SQLSTRING &= "," & If(Val(jDIV) = 19, Val(wH(6)) / 100000, If(Val(jDIV) = 20, Val(wH(15)) / 100000, If(Val(jDIV) = 21, Val(wH(24)) / 100000, If(Val(jDIV) = 22, Val(wH(33)) / 100000, If(Val(jDIV) = 23, Val(wH(42)) / 100000, If(Val(jDIV) = 24, Val(wH(51)) / 100000, If(Val(jDIV) = 25, Val(wH(60)) / 100000, If(Val(jDIV) = 26, Val(wH1(6)) / 100000, If(Val(jDIV) = 27, Val(wH1(15)) / 100000, If(Val(jDIV) = 28, Val(wH2(6)) / 100000, If(Val(jDIV) = 29, Val(wH2(15)) / 100000, If(Val(jDIV) = 30, Val(wH2(24)) / 100000, If(Val(jDIV) = 31, Val(wH2(33)) / 100000, If(Val(jDIV) = 32, Val(wH2(42)) / 100000, If(Val(jDIV) = 33, Val(wH2(51)) / 100000, If(Val(jDIV) = 34, Val(wH2(60)) / 100000, If(Val(jDIV) = 35, Val(wH3(6)) / 100000, If(Val(jDIV) = 36, Val(wH3(15)) / 100000, 0))))))))))))))))))
                                SQLSTRING &= "," & If(Val(jDIV) = 19, Val(wH(7)), If(Val(jDIV) = 20, Val(wH(16)), If(Val(jDIV) = 21, Val(wH(25)), If(Val(jDIV) = 22, Val(wH(34)), If(Val(jDIV) = 23, Val(wH(43)), If(Val(jDIV) = 24, Val(wH(52)), If(Val(jDIV) = 25, Val(wH(61)), If(Val(jDIV) = 26, Val(wH1(7)), If(Val(jDIV) = 27, Val(wH1(16)), If(Val(jDIV) = 28, Val(wH2(7)), If(Val(jDIV) = 29, Val(wH2(16)), If(Val(jDIV) = 30, Val(wH2(25)), If(Val(jDIV) = 31, Val(wH2(34)), If(Val(jDIV) = 32, Val(wH2(43)), If(Val(jDIV) = 33, Val(wH2(52)), If(Val(jDIV) = 34, Val(wH2(61)), If(Val(jDIV) = 35, Val(wH3(7)), If(Val(jDIV) = 36, Val(wH3(16)), 0))))))))))))))))))
                                SQLSTRING &= "," & If(Val(jDIV) = 19, Val(wH(8)), If(Val(jDIV) = 20, Val(wH(17)), If(Val(jDIV) = 21, Val(wH(26)), If(Val(jDIV) = 22, Val(wH(35)), If(Val(jDIV) = 23, Val(wH(44)), If(Val(jDIV) = 24, Val(wH(53)), If(Val(jDIV) = 25, Val(wH(62)), If(Val(jDIV) = 26, Val(wH1(8)), If(Val(jDIV) = 27, Val(wH1(17)), If(Val(jDIV) = 28, Val(wH2(8)), If(Val(jDIV) = 29, Val(wH2(17)), If(Val(jDIV) = 30, Val(wH2(26)), If(Val(jDIV) = 31, Val(wH2(35)), If(Val(jDIV) = 32, Val(wH2(44)), If(Val(jDIV) = 33, Val(wH2(53)), If(Val(jDIV) = 34, Val(wH2(62)), If(Val(jDIV) = 35, Val(wH3(8)), If(Val(jDIV) = 36, Val(wH3(17)), 0))))))))))))))))))
                                ' This 0 is SEL, and the next value is CDATE.
                                SQLSTRING &= "," & "0"
                                SQLSTRING &= ", '" & DateTime.Today & "'"
                                SQLSTRING &= ")"
                                Dim InsCount As Integer
                                ' The insert count is stored but not checked, so a failed insert
                                ' that does not throw is not reported.
                                InsCount = dbj.ExecuteSql5(SQLSTRING)

                            End If

                        End If
                    End If

                Next
            Next

        Catch ex As Exception
            ' The message gets the function name in front and the original exception is kept as
            ' InnerException. The function therefore never returns False after an exception is
            ' raised inside the Try.
            Throw New Exception("DJIY07036F12 " & ex.Message, ex)
        End Try

        ' True is reached only when the loops complete. This includes the case where no record
        ' matched and nothing was written.
        DJIY07036F12 = True

    End Function

End Class
