' Copies Y07011FZ data from the in-memory work array JISYFDW2 into table JISY08F121Z as one row
' per year, insurer and slot. DJIY07011FZ14 walks slots 46 to 60. For each column of the array
' whose year falls in the requested range, it takes a nine-field block from one of three record
' lines: the column itself, or the REC 11 or REC 12 lines fetched through ワーク参照1. It then runs an
' UPDATE keyed on a composite CHKKEY and falls back to an INSERT when the update reports no rows.
' SqlQuoteText doubles single quotes in the text values placed inside quoted SQL literals.
' JISYFDW2 must be filled before the call.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Writes all matching slot rows for one prefecture code. The two year bounds are compared as
    ''' text against the converted date text in g年度, not as dates. The prefecture code goes into
    ''' CHKKEY exactly as passed, but into TCD through Val, so "01" becomes TCD 1 while the key
    ''' keeps "01".
    ''' </summary>
    Public Function DJIY07011FZ14(ByVal g開始年度 As String _
                            , ByVal g終了年度 As String _
                            , ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
                            ) As Boolean

        ' Callers only see False when JISYFDW2 is Nothing, because a failure inside the Try is
        ' rethrown rather than returned.
        DJIY07011FZ14 = False
        Try
            ' Without the work array nothing is read or written, and the method returns False.
            If JISYFDW2 Is Nothing Then DJIY07011FZ14 = False : Exit Function
            Dim strSQL As String = ""
            Dim wTime As Integer
            ' There are 15 slots. The slot number goes into DIV and the last two digits of CHKKEY,
            ' and it chooses which nine-field block is read. Because the slot is the outer loop,
            ' every column is rescanned and its REC 11 and REC 12 lines are fetched again for each
            ' slot.
            For wTime = 46 To 60
                ' Columns run along the second dimension, and the first index selects the field,
                ' so row 0 is the year cell.
                For i = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first empty year cell ends the scan for this slot, and later columns are
                    ' never looked at.
                    If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then Exit For
                    ' The year cell holds an offset from 2000, so "18" gives "20180101". A
                    ' non-numeric cell gives Val 0 and so "20000101".
                    Dim w年度 As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                    ' A Date assigned to a String takes the current culture's date text. That text
                    ' is what is compared with the bounds and stored in NENDO.
                    Dim g年度 As String = DateTime.Parse(w年度.Substring(0, 4) & "/" & w年度.Substring(4, 2) & "/" & w年度.Substring(6, 2))
                    ' Row 7 must hold the form ID and row 3 must be "10". Both range ends are
                    ' inclusive.
                    If JISYFDW2(7, i) = "Y07011FZ" And JISYFDW2(3, i) = "10" _
                        And g年度 >= g開始年度 And g年度 <= g終了年度 Then
                        Dim wTCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' The slot number is held as text and parsed back to an integer when the
                        ' key is formatted.
                        Dim wHCD As String = wTime
                        ' The key is the four-digit year, six zeros, the prefecture parameter as
                        ' passed, the insurer cell as three digits and the slot in two digits.
                        ' For example, 2018, "13", "101" and slot 46 give "20180000001310146".
                        ' The UPDATE matches only on this key, so any change to its layout stops
                        ' existing records from matching and causes new rows to be inserted.
                        Dim CHKKEY As String = DateTime.Parse(g年度).ToString("yyyy") & "000000" & wTCD & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(wHCD).ToString("00")
                        ' Columns whose insurer code is not in the insurer master with SEL=1 are
                        ' skipped, so no row is written for them.
                        If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") Then
                            ' Rows 8 to 87 give 80 values, and w上(0) is row 8. Slots 46 to 52 read
                            ' their block from here, starting at 9*(wTime-46). Slot 52 therefore
                            ' uses w上(54) to w上(62), which are rows 62 to 70.
                            Dim w上 As String() = New String() {JISYFDW2(8, i), JISYFDW2(9, i), JISYFDW2(10, i), JISYFDW2(11, i), JISYFDW2(12, i), JISYFDW2(13, i), JISYFDW2(14, i), JISYFDW2(15, i), JISYFDW2(16, i), JISYFDW2(17, i), JISYFDW2(18, i), JISYFDW2(19, i), JISYFDW2(20, i), JISYFDW2(21, i), JISYFDW2(22, i), JISYFDW2(23, i), JISYFDW2(24, i), JISYFDW2(25, i), JISYFDW2(26, i), JISYFDW2(27, i), JISYFDW2(28, i), JISYFDW2(29, i), JISYFDW2(30, i), JISYFDW2(31, i), JISYFDW2(32, i), JISYFDW2(33, i), JISYFDW2(34, i), JISYFDW2(35, i), JISYFDW2(36, i), JISYFDW2(37, i), JISYFDW2(38, i), JISYFDW2(39, i), JISYFDW2(40, i), JISYFDW2(41, i), JISYFDW2(42, i), JISYFDW2(43, i), JISYFDW2(44, i), JISYFDW2(45, i), JISYFDW2(46, i), JISYFDW2(47, i), JISYFDW2(48, i), JISYFDW2(49, i), JISYFDW2(50, i), JISYFDW2(51, i), JISYFDW2(52, i), JISYFDW2(53, i), JISYFDW2(54, i), JISYFDW2(55, i), JISYFDW2(56, i), JISYFDW2(57, i), JISYFDW2(58, i), JISYFDW2(59, i), JISYFDW2(60, i), JISYFDW2(61, i), JISYFDW2(62, i), JISYFDW2(63, i), JISYFDW2(64, i), JISYFDW2(65, i), JISYFDW2(66, i), JISYFDW2(67, i), JISYFDW2(68, i), JISYFDW2(69, i), JISYFDW2(70, i), JISYFDW2(71, i), JISYFDW2(72, i), JISYFDW2(73, i), JISYFDW2(74, i), JISYFDW2(75, i), JISYFDW2(76, i), JISYFDW2(77, i), JISYFDW2(78, i), JISYFDW2(79, i), JISYFDW2(80, i), JISYFDW2(81, i), JISYFDW2(82, i), JISYFDW2(83, i), JISYFDW2(84, i), JISYFDW2(85, i), JISYFDW2(86, i), JISYFDW2(87, i)}
                            ' This fetches the REC 11 line for the same year and insurer. It uses
                            ' the column's own TCD from row 1, not the parameter. Slots 53 to 59
                            ' read it with the same stride of nine, so slot 53 uses w下(0) to
                            ' w下(8).
                            Dim w下 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07011FZ AND REC=11 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            ' The REC 12 line feeds only slot 60, from indexes 0 to 8.
                            Dim w最下 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07011FZ AND REC=12 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            ' The nested If selects offset 0 of the slot's block, which is the
                            ' code field. The same chain shape, with offsets +1 to +8, is repeated
                            ' for each value column below. The closing " " default cannot be
                            ' reached while wTime stays within 46 to 60.
                            Dim w事業CD As String = If(wTime = 46, w上(0), If(wTime = 47, w上(9), If(wTime = 48, w上(18), If(wTime = 49, w上(27), If(wTime = 50, w上(36), If(wTime = 51, w上(45), If(wTime = 52, w上(54), If(wTime = 53, w下(0), If(wTime = 54, w下(9), If(wTime = 55, w下(18), If(wTime = 56, w下(27), If(wTime = 57, w下(36), If(wTime = 58, w下(45), If(wTime = 59, w下(54), If(wTime = 60, w最下(0), " ")))))))))))))))
                            strSQL = ""
                            ' Every column is overwritten, including the key columns, so running
                            ' again with the same data replaces rows instead of duplicating them.
                            strSQL &= "UPDATE JISY08F121Z"
                            strSQL &= "   SET "
                            strSQL &= "NENDO = '" & g年度 & "'"
                            ' TUKI is always written as NULL for these rows.
                            strSQL &= ",TUKI = null"
                            ' TCD and HCD are written as unquoted numbers. HCD "7" is formatted as
                            ' "007" and goes into the SQL as 007, as in CHKKEY.
                            strSQL &= ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            strSQL &= ",HCD = " & (Val(JISYFDW2(2, i))).ToString("000")
                            ' DIV stores the slot number, 46 to 60.
                            strSQL &= ",DIV = " & wTime
                            strSQL &= ",CHKKEY = '" & SqlQuoteText(CHKKEY) & "'"
                            ' J0001 is the whole trimmed code from offset 0, the same value held
                            ' in w事業CD.
                            strSQL &= ",J0001 = '" & SqlQuoteText(If(wTime = 46, w上(0), If(wTime = 47, w上(9), If(wTime = 48, w上(18), If(wTime = 49, w上(27), If(wTime = 50, w上(36), If(wTime = 51, w上(45), If(wTime = 52, w上(54), If(wTime = 53, w下(0), If(wTime = 54, w下(9), If(wTime = 55, w下(18), If(wTime = 56, w下(27), If(wTime = 57, w下(36), If(wTime = 58, w下(45), If(wTime = 59, w下(54), If(wTime = 60, w最下(0), " "))))))))))))))).Trim) & "'"
                            ' The code is cut into two-character pieces, so "123456" gives "12",
                            ' "34" and "56" across J0002 to J0004. A blank code gives three empty
                            ' strings.
                            strSQL &= ",J0002 = '" & SqlQuoteText(If(w事業CD.Trim <> "", Mid(w事業CD, 1, 2).Trim, "")) & "'"
                            strSQL &= ",J0003 = '" & SqlQuoteText(If(w事業CD.Trim <> "", Mid(w事業CD, 3, 2).Trim, "")) & "'"
                            ' A non-blank code shorter than six characters gives shorter or empty
                            ' parts.
                            strSQL &= ",J0004 = '" & SqlQuoteText(If(w事業CD.Trim <> "", Mid(w事業CD, 5, 2).Trim, "")) & "'"
                            ' w年度 is always eight characters, so whether a name is looked up
                            ' depends only on the code being non-blank.
                            If w年度.Trim <> "" And w事業CD.Trim <> "" Then
                                ' The name comes from column 中名称 of 附表事業名. It is matched on the
                                ' same date text as NENDO, 区分=2 and the trimmed code.
                                strSQL &= ",J0010 = '" & SqlQuoteText(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & SqlQuoteText(w事業CD.Trim) & "'")) & "'"
                            Else
                                strSQL &= ",J0010 = ''"
                            End If
                            ' J0011 to J0015 take offsets +1 to +5 of the slot's block. For slot
                            ' 47 that is w上(10) to w上(14). Val turns blank or non-numeric text
                            ' into 0, so these columns get 0 rather than NULL.
                            strSQL &= ",J0011 = " & If(wTime = 46, Val(w上(1)), If(wTime = 47, Val(w上(10)), If(wTime = 48, Val(w上(19)), If(wTime = 49, Val(w上(28)), If(wTime = 50, Val(w上(37)), If(wTime = 51, Val(w上(46)), If(wTime = 52, Val(w上(55)), If(wTime = 53, Val(w下(1)), If(wTime = 54, Val(w下(10)), If(wTime = 55, Val(w下(19)), If(wTime = 56, Val(w下(28)), If(wTime = 57, Val(w下(37)), If(wTime = 58, Val(w下(46)), If(wTime = 59, Val(w下(55)), If(wTime = 60, Val(w最下(1)), 0)))))))))))))))
                            strSQL &= ",J0012 = " & If(wTime = 46, Val(w上(2)), If(wTime = 47, Val(w上(11)), If(wTime = 48, Val(w上(20)), If(wTime = 49, Val(w上(29)), If(wTime = 50, Val(w上(38)), If(wTime = 51, Val(w上(47)), If(wTime = 52, Val(w上(56)), If(wTime = 53, Val(w下(2)), If(wTime = 54, Val(w下(11)), If(wTime = 55, Val(w下(20)), If(wTime = 56, Val(w下(29)), If(wTime = 57, Val(w下(38)), If(wTime = 58, Val(w下(47)), If(wTime = 59, Val(w下(56)), If(wTime = 60, Val(w最下(2)), 0)))))))))))))))
                            strSQL &= ",J0013 = " & If(wTime = 46, Val(w上(3)), If(wTime = 47, Val(w上(12)), If(wTime = 48, Val(w上(21)), If(wTime = 49, Val(w上(30)), If(wTime = 50, Val(w上(39)), If(wTime = 51, Val(w上(48)), If(wTime = 52, Val(w上(57)), If(wTime = 53, Val(w下(3)), If(wTime = 54, Val(w下(12)), If(wTime = 55, Val(w下(21)), If(wTime = 56, Val(w下(30)), If(wTime = 57, Val(w下(39)), If(wTime = 58, Val(w下(48)), If(wTime = 59, Val(w下(57)), If(wTime = 60, Val(w最下(3)), 0)))))))))))))))
                            strSQL &= ",J0014 = " & If(wTime = 46, Val(w上(4)), If(wTime = 47, Val(w上(13)), If(wTime = 48, Val(w上(22)), If(wTime = 49, Val(w上(31)), If(wTime = 50, Val(w上(40)), If(wTime = 51, Val(w上(49)), If(wTime = 52, Val(w上(58)), If(wTime = 53, Val(w下(4)), If(wTime = 54, Val(w下(13)), If(wTime = 55, Val(w下(22)), If(wTime = 56, Val(w下(31)), If(wTime = 57, Val(w下(40)), If(wTime = 58, Val(w下(49)), If(wTime = 59, Val(w下(58)), If(wTime = 60, Val(w最下(4)), 0)))))))))))))))
                            strSQL &= ",J0015 = " & If(wTime = 46, Val(w上(5)), If(wTime = 47, Val(w上(14)), If(wTime = 48, Val(w上(23)), If(wTime = 49, Val(w上(32)), If(wTime = 50, Val(w上(41)), If(wTime = 51, Val(w上(50)), If(wTime = 52, Val(w上(59)), If(wTime = 53, Val(w下(5)), If(wTime = 54, Val(w下(14)), If(wTime = 55, Val(w下(23)), If(wTime = 56, Val(w下(32)), If(wTime = 57, Val(w下(41)), If(wTime = 58, Val(w下(50)), If(wTime = 59, Val(w下(59)), If(wTime = 60, Val(w最下(5)), 0)))))))))))))))
                            ' J0016 is fixed at 0 on both paths.
                            strSQL &= ",J0016 = " & "0"
                            ' Offset +6 is scaled down by 100000, so "12345" is stored as 0.12345.
                            ' The Double is placed in the SQL through its default string form.
                            strSQL &= ",J0017 = " & If(wTime = 46, Val(w上(6)) / 100000, If(wTime = 47, Val(w上(15)) / 100000, If(wTime = 48, Val(w上(24)) / 100000, If(wTime = 49, Val(w上(33)) / 100000, If(wTime = 50, Val(w上(42)) / 100000, If(wTime = 51, Val(w上(51)) / 100000, If(wTime = 52, Val(w上(60)) / 100000, If(wTime = 53, Val(w下(6)) / 100000, If(wTime = 54, Val(w下(15)) / 100000, If(wTime = 55, Val(w下(24)) / 100000, If(wTime = 56, Val(w下(33)) / 100000, If(wTime = 57, Val(w下(42)) / 100000, If(wTime = 58, Val(w下(51)) / 100000, If(wTime = 59, Val(w下(60)) / 100000, If(wTime = 60, Val(w最下(6)) / 100000, 0.0)))))))))))))))
                            ' J0018 and J0019 take offsets +7 and +8. For slot 60 those are w最下(7)
                            ' and w最下(8).
                            strSQL &= ",J0018 = " & If(wTime = 46, Val(w上(7)), If(wTime = 47, Val(w上(16)), If(wTime = 48, Val(w上(25)), If(wTime = 49, Val(w上(34)), If(wTime = 50, Val(w上(43)), If(wTime = 51, Val(w上(52)), If(wTime = 52, Val(w上(61)), If(wTime = 53, Val(w下(7)), If(wTime = 54, Val(w下(16)), If(wTime = 55, Val(w下(25)), If(wTime = 56, Val(w下(34)), If(wTime = 57, Val(w下(43)), If(wTime = 58, Val(w下(52)), If(wTime = 59, Val(w下(61)), If(wTime = 60, Val(w最下(7)), 0)))))))))))))))
                            strSQL &= ",J0019 = " & If(wTime = 46, Val(w上(8)), If(wTime = 47, Val(w上(17)), If(wTime = 48, Val(w上(26)), If(wTime = 49, Val(w上(35)), If(wTime = 50, Val(w上(44)), If(wTime = 51, Val(w上(53)), If(wTime = 52, Val(w上(62)), If(wTime = 53, Val(w下(8)), If(wTime = 54, Val(w下(17)), If(wTime = 55, Val(w下(26)), If(wTime = 56, Val(w下(35)), If(wTime = 57, Val(w下(44)), If(wTime = 58, Val(w下(53)), If(wTime = 59, Val(w下(62)), If(wTime = 60, Val(w最下(8)), 0)))))))))))))))
                            strSQL &= ",J0161 = " & "0"
                            ' SEL is reset to 0 on every write, matching the INSERT below.
                            strSQL &= ",SEL = 0"
                            ' The date is placed in the SQL as the current culture's text for
                            ' today, with no time part.
                            strSQL &= ",CDATE = '" & Date.Today & "'"
                            strSQL &= " WHERE "
                            ' Only CHKKEY identifies the row. The NENDO, TCD, HCD and DIV values
                            ' set above are not part of the match.
                            strSQL &= "CHKKEY = '" & SqlQuoteText(CHKKEY) & "'"
                            ' The result of ExecuteSql5 is converted with CInt. Zero or less leads
                            ' to an INSERT with the same values. A result that cannot convert
                            ' raises an exception, which is wrapped below.
                            If CInt(dbj.ExecuteSql5(strSQL)) <= 0 Then
                                strSQL = ""
                                ' The column list and the value list below must stay in the same
                                ' order as each other, and in step with the SET list above, when a
                                ' column is added or removed.
                                strSQL &= "Insert Into JISY08F121Z"
                                strSQL &= "  ("
                                strSQL &= "NENDO"
                                strSQL &= ",TUKI"
                                strSQL &= ",TCD"
                                strSQL &= ",HCD"
                                strSQL &= ",DIV"
                                strSQL &= ",CHKKEY"
                                strSQL &= ",J0001"
                                strSQL &= ",J0002"
                                strSQL &= ",J0003"
                                strSQL &= ",J0004"
                                strSQL &= ",J0010"
                                strSQL &= ",J0011"
                                strSQL &= ",J0012"
                                strSQL &= ",J0013"
                                strSQL &= ",J0014"
                                strSQL &= ",J0015"
                                strSQL &= ",J0016"
                                strSQL &= ",J0017"
                                strSQL &= ",J0018"
                                strSQL &= ",J0019"
                                strSQL &= ",J0161"
                                strSQL &= ",SEL"
                                strSQL &= ",CDATE"
                                strSQL &= ") Values  ("
                                ' Each value here repeats the expression used for the same column
                                ' in the UPDATE, so both paths store identical data for a given
                                ' key.
                                strSQL &= " '" & g年度 & "'"
                                strSQL &= ", null"
                                strSQL &= "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                                strSQL &= "," & (Val(JISYFDW2(2, i))).ToString("000")
                                strSQL &= "," & wTime
                                strSQL &= ",'" & SqlQuoteText(CHKKEY) & "'"
                                strSQL &= ", '" & SqlQuoteText(If(wTime = 46, w上(0), If(wTime = 47, w上(9), If(wTime = 48, w上(18), If(wTime = 49, w上(27), If(wTime = 50, w上(36), If(wTime = 51, w上(45), If(wTime = 52, w上(54), If(wTime = 53, w下(0), If(wTime = 54, w下(9), If(wTime = 55, w下(18), If(wTime = 56, w下(27), If(wTime = 57, w下(36), If(wTime = 58, w下(45), If(wTime = 59, w下(54), If(wTime = 60, w最下(0), " "))))))))))))))).Trim) & "'"
                                strSQL &= ",'" & SqlQuoteText(If(w事業CD.Trim <> "", Mid(w事業CD, 1, 2).Trim, "")) & "'"
                                strSQL &= ",'" & SqlQuoteText(If(w事業CD.Trim <> "", Mid(w事業CD, 3, 2).Trim, "")) & "'"
                                strSQL &= ",'" & SqlQuoteText(If(w事業CD.Trim <> "", Mid(w事業CD, 5, 2).Trim, "")) & "'"
                                If w年度.Trim <> "" And w事業CD.Trim <> "" Then
                                    strSQL &= ", '" & SqlQuoteText(Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & SqlQuoteText(w事業CD.Trim) & "'")) & "'"
                                Else
                                    strSQL &= ",''"
                                End If
                                strSQL &= "," & If(wTime = 46, Val(w上(1)), If(wTime = 47, Val(w上(10)), If(wTime = 48, Val(w上(19)), If(wTime = 49, Val(w上(28)), If(wTime = 50, Val(w上(37)), If(wTime = 51, Val(w上(46)), If(wTime = 52, Val(w上(55)), If(wTime = 53, Val(w下(1)), If(wTime = 54, Val(w下(10)), If(wTime = 55, Val(w下(19)), If(wTime = 56, Val(w下(28)), If(wTime = 57, Val(w下(37)), If(wTime = 58, Val(w下(46)), If(wTime = 59, Val(w下(55)), If(wTime = 60, Val(w最下(1)), 0)))))))))))))))
                                strSQL &= "," & If(wTime = 46, Val(w上(2)), If(wTime = 47, Val(w上(11)), If(wTime = 48, Val(w上(20)), If(wTime = 49, Val(w上(29)), If(wTime = 50, Val(w上(38)), If(wTime = 51, Val(w上(47)), If(wTime = 52, Val(w上(56)), If(wTime = 53, Val(w下(2)), If(wTime = 54, Val(w下(11)), If(wTime = 55, Val(w下(20)), If(wTime = 56, Val(w下(29)), If(wTime = 57, Val(w下(38)), If(wTime = 58, Val(w下(47)), If(wTime = 59, Val(w下(56)), If(wTime = 60, Val(w最下(2)), 0)))))))))))))))
                                strSQL &= "," & If(wTime = 46, Val(w上(3)), If(wTime = 47, Val(w上(12)), If(wTime = 48, Val(w上(21)), If(wTime = 49, Val(w上(30)), If(wTime = 50, Val(w上(39)), If(wTime = 51, Val(w上(48)), If(wTime = 52, Val(w上(57)), If(wTime = 53, Val(w下(3)), If(wTime = 54, Val(w下(12)), If(wTime = 55, Val(w下(21)), If(wTime = 56, Val(w下(30)), If(wTime = 57, Val(w下(39)), If(wTime = 58, Val(w下(48)), If(wTime = 59, Val(w下(57)), If(wTime = 60, Val(w最下(3)), 0)))))))))))))))
                                strSQL &= "," & If(wTime = 46, Val(w上(4)), If(wTime = 47, Val(w上(13)), If(wTime = 48, Val(w上(22)), If(wTime = 49, Val(w上(31)), If(wTime = 50, Val(w上(40)), If(wTime = 51, Val(w上(49)), If(wTime = 52, Val(w上(58)), If(wTime = 53, Val(w下(4)), If(wTime = 54, Val(w下(13)), If(wTime = 55, Val(w下(22)), If(wTime = 56, Val(w下(31)), If(wTime = 57, Val(w下(40)), If(wTime = 58, Val(w下(49)), If(wTime = 59, Val(w下(58)), If(wTime = 60, Val(w最下(4)), 0)))))))))))))))
                                strSQL &= "," & If(wTime = 46, Val(w上(5)), If(wTime = 47, Val(w上(14)), If(wTime = 48, Val(w上(23)), If(wTime = 49, Val(w上(32)), If(wTime = 50, Val(w上(41)), If(wTime = 51, Val(w上(50)), If(wTime = 52, Val(w上(59)), If(wTime = 53, Val(w下(5)), If(wTime = 54, Val(w下(14)), If(wTime = 55, Val(w下(23)), If(wTime = 56, Val(w下(32)), If(wTime = 57, Val(w下(41)), If(wTime = 58, Val(w下(50)), If(wTime = 59, Val(w下(59)), If(wTime = 60, Val(w最下(5)), 0)))))))))))))))
                                strSQL &= "," & "0"
                                ' The same division by 100000 as in the UPDATE is applied to
                                ' offset +6.
                                strSQL &= "," & If(wTime = 46, Val(w上(6)) / 100000, If(wTime = 47, Val(w上(15)) / 100000, If(wTime = 48, Val(w上(24)) / 100000, If(wTime = 49, Val(w上(33)) / 100000, If(wTime = 50, Val(w上(42)) / 100000, If(wTime = 51, Val(w上(51)) / 100000, If(wTime = 52, Val(w上(60)) / 100000, If(wTime = 53, Val(w下(6)) / 100000, If(wTime = 54, Val(w下(15)) / 100000, If(wTime = 55, Val(w下(24)) / 100000, If(wTime = 56, Val(w下(33)) / 100000, If(wTime = 57, Val(w下(42)) / 100000, If(wTime = 58, Val(w下(51)) / 100000, If(wTime = 59, Val(w下(60)) / 100000, If(wTime = 60, Val(w最下(6)) / 100000, 0.0)))))))))))))))
                                strSQL &= "," & If(wTime = 46, Val(w上(7)), If(wTime = 47, Val(w上(16)), If(wTime = 48, Val(w上(25)), If(wTime = 49, Val(w上(34)), If(wTime = 50, Val(w上(43)), If(wTime = 51, Val(w上(52)), If(wTime = 52, Val(w上(61)), If(wTime = 53, Val(w下(7)), If(wTime = 54, Val(w下(16)), If(wTime = 55, Val(w下(25)), If(wTime = 56, Val(w下(34)), If(wTime = 57, Val(w下(43)), If(wTime = 58, Val(w下(52)), If(wTime = 59, Val(w下(61)), If(wTime = 60, Val(w最下(7)), 0)))))))))))))))
                                strSQL &= "," & If(wTime = 46, Val(w上(8)), If(wTime = 47, Val(w上(17)), If(wTime = 48, Val(w上(26)), If(wTime = 49, Val(w上(35)), If(wTime = 50, Val(w上(44)), If(wTime = 51, Val(w上(53)), If(wTime = 52, Val(w上(62)), If(wTime = 53, Val(w下(8)), If(wTime = 54, Val(w下(17)), If(wTime = 55, Val(w下(26)), If(wTime = 56, Val(w下(35)), If(wTime = 57, Val(w下(44)), If(wTime = 58, Val(w下(53)), If(wTime = 59, Val(w下(62)), If(wTime = 60, Val(w最下(8)), 0)))))))))))))))
                                ' These two zeros fill J0161 and SEL, in column order.
                                strSQL &= "," & "0"
                                strSQL &= "," & "0"
                                strSQL &= ", '" & Date.Today & "'"
                                strSQL &= ")"
                                If CInt(dbj.ExecuteSql5(strSQL)) <= 0 Then
                                End If
                            Else
                            End If
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception. Statements already executed for earlier slots or columns are
            ' not undone here.
            Throw New Exception("DJIY07011FZ14 " & ex.Message, ex)
        End Try
        ' True is returned only after every slot and column has been processed without an
        ' exception.
        DJIY07011FZ14 = True
ExitPath:

    End Function

    ''' <summary>
    ''' Convert.ToString turns Nothing into an empty string. Each single quote is doubled, so "O'K"
    ''' becomes "O''K". It is meant for values placed between single quotes. Numbers added to the
    ''' SQL unquoted do not pass through it.
    ''' </summary>
    Private Shared Function SqlQuoteText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

End Class
