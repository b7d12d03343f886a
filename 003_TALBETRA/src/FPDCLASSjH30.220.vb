' Copies one kind of row from the two-dimensional work array JISYFDW2 into table JISY09F21, one
' database row per source column and section. Sections 31 to 39 are handled in turn; for each one,
' every filled column of JISYFDW2 that matches the form, record type and year range is visited.
' Each section picks its own block of nine values, either from the column's own data or from a
' related type 06 record. The values are written with an UPDATE keyed on CHKKEY, and an INSERT
' follows whenever the UPDATE reports no affected rows.
Option Strict Off
Option Explicit On

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns False at once when JISYFDW2 is Nothing and True after a full run; any failure comes
    ''' back as an exception. The two year arguments are compared as strings against the converted
    ''' date text, so they must be in the same textual form. For example, with the range
    ''' "2020/01/01" to "2025/01/01", a column with year "25" passes.
    ''' </summary>
    Public Function DJIY08021F13(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        DJIY08021F13 = False
        Try
            If JISYFDW2 Is Nothing Then Exit Function

            Dim sSql As String = ""
            ' The section number, which runs from 31 to 39. It is written to DIV, is the last two
            ' digits of CHKKEY, and decides which nine-value block is used.
            Dim cnt As Integer = 31

            ' The outer loop is over sections and the inner one over columns, so each matching
            ' column is read nine times, once per section. Do…Loop While runs the first pass
            ' before testing cnt.
            Do
                ' Each column along the second dimension is one source record, and rows 0 to 87
                ' hold its fields.
                For iJ4 As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first column with an empty year ends the scan, so records must be packed
                    ' from column 0 with no gaps.
                    If JISYFDW2(0, iJ4) Is Nothing OrElse JISYFDW2(0, iJ4) = "" Then
                        Exit For
                    End If
                    Dim 年度1 As String
                    年度1 = (Val(JISYFDW2(0, iJ4)) + 2000).ToString("0000") & "0101"
                    ' Under Option Strict Off, the parsed Date is turned back into text for
                    ' strYear. That text is then used in the range test and in the SQL NENDO
                    ' values.
                    Dim strYear As String = Date.Parse(年度1.Substring(0, 4) & "/" & 年度1.Substring(4, 2) & "/" & 年度1.Substring(6, 2))

                    ' Only form "Y08021F" records whose type (row 3) is "05" and whose year lies
                    ' in the range are written.
                    If JISYFDW2(7, iJ4) = "Y08021F" And JISYFDW2(3, iJ4) = "05" And strYear >= g開始年度 And strYear <= g終了年度 Then
                        Dim dk1 As String
                        Dim dk2 As String
                        Dim dk3 As String
                        Dim ws1() As String
                        Dim ws2() As String
                        Dim enddata As String
                        dk1 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        dk2 = cnt
                        ' CHKKEY is the year, six zeros, the prefecture number, the three-digit
                        ' HCD and the two-digit section. For example, year 2025, prefecture "13",
                        ' HCD "7" and section 31 give "20250000001300731".
                        dk3 = Date.Parse(strYear).ToString("yyyy") & "000000" & dk1 & Val(JISYFDW2(2, iJ4)).ToString("000") & Integer.Parse(dk2).ToString("00")

                        ' Rows are written only when this lookup of the column's HCD (row 2)
                        ' against "保険者マスタ" with SEL=1 returns True.
                        If ワーク有(JISYFDW2(2, iJ4), "保険者マスタ", "HCD", "SEL=1") = True Then
                            ' Rows 8 to 87 of the column, in order, so ws1(k) is row k+8. Sections
                            ' 31 to 37 use indexes 0 to 62 of it.
                            ws1 = {JISYFDW2(8, iJ4), JISYFDW2(9, iJ4), JISYFDW2(10, iJ4), JISYFDW2(11, iJ4), JISYFDW2(12, iJ4), JISYFDW2(13, iJ4), JISYFDW2(14, iJ4), JISYFDW2(15, iJ4), JISYFDW2(16, iJ4), JISYFDW2(17, iJ4), JISYFDW2(18, iJ4), JISYFDW2(19, iJ4), JISYFDW2(20, iJ4), JISYFDW2(21, iJ4), JISYFDW2(22, iJ4), JISYFDW2(23, iJ4), JISYFDW2(24, iJ4), JISYFDW2(25, iJ4), JISYFDW2(26, iJ4), JISYFDW2(27, iJ4), JISYFDW2(28, iJ4), JISYFDW2(29, iJ4), JISYFDW2(30, iJ4), JISYFDW2(31, iJ4), JISYFDW2(32, iJ4), JISYFDW2(33, iJ4), JISYFDW2(34, iJ4), JISYFDW2(35, iJ4), JISYFDW2(36, iJ4), JISYFDW2(37, iJ4), JISYFDW2(38, iJ4), JISYFDW2(39, iJ4), JISYFDW2(40, iJ4), JISYFDW2(41, iJ4), JISYFDW2(42, iJ4), JISYFDW2(43, iJ4), JISYFDW2(44, iJ4), JISYFDW2(45, iJ4), JISYFDW2(46, iJ4), JISYFDW2(47, iJ4), JISYFDW2(48, iJ4), JISYFDW2(49, iJ4), JISYFDW2(50, iJ4), JISYFDW2(51, iJ4), JISYFDW2(52, iJ4), JISYFDW2(53, iJ4), JISYFDW2(54, iJ4), JISYFDW2(55, iJ4), JISYFDW2(56, iJ4), JISYFDW2(57, iJ4), JISYFDW2(58, iJ4), JISYFDW2(59, iJ4), JISYFDW2(60, iJ4), JISYFDW2(61, iJ4), JISYFDW2(62, iJ4), JISYFDW2(63, iJ4), JISYFDW2(64, iJ4), JISYFDW2(65, iJ4), JISYFDW2(66, iJ4), JISYFDW2(67, iJ4), JISYFDW2(68, iJ4), JISYFDW2(69, iJ4), JISYFDW2(70, iJ4), JISYFDW2(71, iJ4), JISYFDW2(72, iJ4), JISYFDW2(73, iJ4), JISYFDW2(74, iJ4), JISYFDW2(75, iJ4), JISYFDW2(76, iJ4), JISYFDW2(77, iJ4), JISYFDW2(78, iJ4), JISYFDW2(79, iJ4), JISYFDW2(80, iJ4), JISYFDW2(81, iJ4), JISYFDW2(82, iJ4), JISYFDW2(83, iJ4), JISYFDW2(84, iJ4), JISYFDW2(85, iJ4), JISYFDW2(86, iJ4), JISYFDW2(87, iJ4)}
                            ' Fetches the matching type 06 record for the same year, TCD and HCD,
                            ' starting from the next column. Sections 38 and 39 take their blocks
                            ' from it.
                            ws2 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y08021F AND REC=06 AND NENDO=" & JISYFDW2(0, iJ4) & " AND TCD=" & JISYFDW2(1, iJ4) & " AND HCD=" & JISYFDW2(2, iJ4), iJ4 + 1)
                            ' Each section owns nine consecutive values: ws1 offsets 0, 9, …, 54
                            ' for sections 31 to 37, then ws2 offsets 0 and 9 for sections 38 and
                            ' 39. The first value of the block is the code kept here; any other
                            ' section gives a single space.
                            enddata = If(dk2 = 31, ws1(0), If(dk2 = 32, ws1(9), If(dk2 = 33, ws1(18), If(dk2 = 34, ws1(27), If(dk2 = 35, ws1(36), If(dk2 = 36, ws1(45), If(dk2 = 37, ws1(54), If(dk2 = 38, ws2(0), If(dk2 = 39, ws2(9), " ")))))))))

                            ' Both statements are built by string concatenation, so text values go
                            ' through SqlQuoteText and numbers are placed unquoted.
                            sSql = ""
                            sSql = sSql & "UPDATE JISY09F21"
                            sSql = sSql & "   SET "
                            sSql = sSql & "NENDO = '" & strYear & "'"
                            sSql = sSql & ",TUKI = null"
                            sSql = sSql & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            sSql = sSql & ",HCD = " & Val(JISYFDW2(2, iJ4)).ToString("000")
                            sSql = sSql & ",DIV = " & cnt
                            sSql = sSql & ",CHKKEY = '" & SqlQuoteText(dk3) & "'"
                            ' J0001 takes the same block-start value as enddata, trimmed.
                            sSql = sSql & ",J0001 = '" & SqlQuoteText((If(dk2 = 31, ws1(0), If(dk2 = 32, ws1(9), If(dk2 = 33, ws1(18), If(dk2 = 34, ws1(27), If(dk2 = 35, ws1(36), If(dk2 = 36, ws1(45), If(dk2 = 37, ws1(54), If(dk2 = 38, ws2(0), If(dk2 = 39, ws2(9), " ")))))))))).Trim) & "'"
                            ' J0002 to J0004 are the 2-character slices at positions 1, 3 and 5 of
                            ' the code; for example, "010203" gives "01", "02" and "03". A blank
                            ' code leaves all three empty.
                            sSql = sSql & ",J0002 = '" & SqlQuoteText((If(enddata.Trim <> "", Mid(enddata, 1, 2).Trim, ""))) & "'"
                            sSql = sSql & ",J0003 = '" & SqlQuoteText((If(enddata.Trim <> "", Mid(enddata, 3, 2).Trim, ""))) & "'"
                            sSql = sSql & ",J0004 = '" & SqlQuoteText((If(enddata.Trim <> "", Mid(enddata, 5, 2).Trim, ""))) & "'"
                            If 年度1.Trim <> "" And enddata.Trim <> "" Then
                                ' J0010 is the name found in "附表事業名" for this year, category 2 and
                                ' the trimmed code. It is an empty string when the code is blank.
                                sSql = sSql & ",J0010 = '" & SqlQuoteText(Refer("附表事業名", "中名称", "NENDO='" & strYear & "' AND 区分=2 AND CD='" & SqlQuoteText(enddata.Trim) & "'")) & "'"
                            Else
                                sSql = sSql & ",J0010 = ''"
                            End If
                            ' J0011 to J0015 are block offsets +1 to +5, read with Val, so a blank
                            ' or non-numeric field is stored as 0.
                            sSql = sSql & ",J0011 = " & (If(dk2 = 31, Val(ws1(1)), If(dk2 = 32, Val(ws1(10)), If(dk2 = 33, Val(ws1(19)), If(dk2 = 34, Val(ws1(28)), If(dk2 = 35, Val(ws1(37)), If(dk2 = 36, Val(ws1(46)), If(dk2 = 37, Val(ws1(55)), If(dk2 = 38, Val(ws2(1)), If(dk2 = 39, Val(ws2(10)), 0))))))))))
                            sSql = sSql & ",J0012 = " & (If(dk2 = 31, Val(ws1(2)), If(dk2 = 32, Val(ws1(11)), If(dk2 = 33, Val(ws1(20)), If(dk2 = 34, Val(ws1(29)), If(dk2 = 35, Val(ws1(38)), If(dk2 = 36, Val(ws1(47)), If(dk2 = 37, Val(ws1(56)), If(dk2 = 38, Val(ws2(2)), If(dk2 = 39, Val(ws2(11)), 0))))))))))
                            sSql = sSql & ",J0013 = " & (If(dk2 = 31, Val(ws1(3)), If(dk2 = 32, Val(ws1(12)), If(dk2 = 33, Val(ws1(21)), If(dk2 = 34, Val(ws1(30)), If(dk2 = 35, Val(ws1(39)), If(dk2 = 36, Val(ws1(48)), If(dk2 = 37, Val(ws1(57)), If(dk2 = 38, Val(ws2(3)), If(dk2 = 39, Val(ws2(12)), 0))))))))))
                            sSql = sSql & ",J0014 = " & (If(dk2 = 31, Val(ws1(4)), If(dk2 = 32, Val(ws1(13)), If(dk2 = 33, Val(ws1(22)), If(dk2 = 34, Val(ws1(31)), If(dk2 = 35, Val(ws1(40)), If(dk2 = 36, Val(ws1(49)), If(dk2 = 37, Val(ws1(58)), If(dk2 = 38, Val(ws2(4)), If(dk2 = 39, Val(ws2(13)), 0))))))))))
                            sSql = sSql & ",J0015 = " & (If(dk2 = 31, Val(ws1(5)), If(dk2 = 32, Val(ws1(14)), If(dk2 = 33, Val(ws1(23)), If(dk2 = 34, Val(ws1(32)), If(dk2 = 35, Val(ws1(41)), If(dk2 = 36, Val(ws1(50)), If(dk2 = 37, Val(ws1(59)), If(dk2 = 38, Val(ws2(5)), If(dk2 = 39, Val(ws2(14)), 0))))))))))
                            ' J0016 is always written as 0.
                            sSql = sSql & ",J0016 = 0"
                            ' J0017 is block offset +6 divided by 100000; for example, 1234567 is
                            ' stored as 12.34567.
                            sSql = sSql & ",J0017 = " & (If(dk2 = 31, Val(ws1(6)) / 100000, If(dk2 = 32, Val(ws1(15)) / 100000, If(dk2 = 33, Val(ws1(24)) / 100000, If(dk2 = 34, Val(ws1(33)) / 100000, If(dk2 = 35, Val(ws1(42)) / 100000, If(dk2 = 36, Val(ws1(51)) / 100000, If(dk2 = 37, Val(ws1(60)) / 100000, If(dk2 = 38, Val(ws2(6)) / 100000, If(dk2 = 39, Val(ws2(15)) / 100000, 0))))))))))
                            ' J0018 and J0019 are block offsets +7 and +8.
                            sSql = sSql & ",J0018 = " & (If(dk2 = 31, Val(ws1(7)), If(dk2 = 32, Val(ws1(16)), If(dk2 = 33, Val(ws1(25)), If(dk2 = 34, Val(ws1(34)), If(dk2 = 35, Val(ws1(43)), If(dk2 = 36, Val(ws1(52)), If(dk2 = 37, Val(ws1(61)), If(dk2 = 38, Val(ws2(7)), If(dk2 = 39, Val(ws2(16)), 0))))))))))
                            sSql = sSql & ",J0019 = " & (If(dk2 = 31, Val(ws1(8)), If(dk2 = 32, Val(ws1(17)), If(dk2 = 33, Val(ws1(26)), If(dk2 = 34, Val(ws1(35)), If(dk2 = 35, Val(ws1(44)), If(dk2 = 36, Val(ws1(53)), If(dk2 = 37, Val(ws1(62)), If(dk2 = 38, Val(ws2(8)), If(dk2 = 39, Val(ws2(17)), 0))))))))))
                            ' Every row written is reset to SEL 0 and stamped with today's date.
                            sSql = sSql & ",SEL = 0"
                            sSql = sSql & ",CDATE = '" & Date.Today & "'"
                            sSql = sSql & " WHERE "
                            ' Because CHKKEY holds year, prefecture, HCD and section, each section
                            ' of each record maps to its own row.
                            sSql = sSql & "CHKKEY = '" & SqlQuoteText(dk3) & "'"

                            ' A result of zero or less from the UPDATE is taken to mean no row had
                            ' this key, so the same values are inserted instead.
                            If CInt(dbj.ExecuteSql5(sSql)) <= 0 Then
                                sSql = ""
                                sSql = sSql & "Insert Into JISY09F21"
                                sSql = sSql & "  ("
                                sSql = sSql & "NENDO"
                                sSql = sSql & ",TUKI"
                                sSql = sSql & ",TCD"
                                sSql = sSql & ",HCD"
                                sSql = sSql & ",DIV"
                                sSql = sSql & ",CHKKEY"
                                sSql = sSql & ",J0001"
                                sSql = sSql & ",J0002"
                                sSql = sSql & ",J0003"
                                sSql = sSql & ",J0004"
                                sSql = sSql & ",J0010"
                                sSql = sSql & ",J0011"
                                sSql = sSql & ",J0012"
                                sSql = sSql & ",J0013"
                                sSql = sSql & ",J0014"
                                sSql = sSql & ",J0015"
                                sSql = sSql & ",J0016"
                                sSql = sSql & ",J0017"
                                sSql = sSql & ",J0018"
                                sSql = sSql & ",J0019"
                                sSql = sSql & ",SEL"
                                sSql = sSql & ",CDATE"
                                sSql = sSql & ") Values  ("
                                ' The values must stay in the same order as the column list above.
                                ' Each expression repeats the one used for the same column in the
                                ' UPDATE, so any change must be made in both places.
                                sSql = sSql & " '" & strYear & "'"
                                sSql = sSql & ", null"
                                sSql = sSql & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                sSql = sSql & "," & Val(JISYFDW2(2, iJ4)).ToString("000")
                                sSql = sSql & "," & cnt
                                sSql = sSql & ",'" & SqlQuoteText(dk3) & "'"
                                sSql = sSql & ", '" & SqlQuoteText((If(dk2 = 31, ws1(0), If(dk2 = 32, ws1(9), If(dk2 = 33, ws1(18), If(dk2 = 34, ws1(27), If(dk2 = 35, ws1(36), If(dk2 = 36, ws1(45), If(dk2 = 37, ws1(54), If(dk2 = 38, ws2(0), If(dk2 = 39, ws2(9), " ")))))))))).Trim) & "'"
                                sSql = sSql & ",'" & SqlQuoteText((If(enddata.Trim <> "", Mid(enddata, 1, 2).Trim, ""))) & "'"
                                sSql = sSql & ",'" & SqlQuoteText((If(enddata.Trim <> "", Mid(enddata, 3, 2).Trim, ""))) & "'"
                                sSql = sSql & ",'" & SqlQuoteText((If(enddata.Trim <> "", Mid(enddata, 5, 2).Trim, ""))) & "'"
                                If 年度1.Trim <> "" And enddata.Trim <> "" Then
                                    sSql = sSql & ", '" & SqlQuoteText(Refer("附表事業名", "中名称", "NENDO='" & strYear & "' AND 区分=2 AND CD='" & SqlQuoteText(enddata.Trim) & "'")) & "'"
                                Else
                                    sSql = sSql & ",''"
                                End If

                                sSql = sSql & "," & (If(dk2 = 31, Val(ws1(1)), If(dk2 = 32, Val(ws1(10)), If(dk2 = 33, Val(ws1(19)), If(dk2 = 34, Val(ws1(28)), If(dk2 = 35, Val(ws1(37)), If(dk2 = 36, Val(ws1(46)), If(dk2 = 37, Val(ws1(55)), If(dk2 = 38, Val(ws2(1)), If(dk2 = 39, Val(ws2(10)), 0))))))))))
                                sSql = sSql & "," & (If(dk2 = 31, Val(ws1(2)), If(dk2 = 32, Val(ws1(11)), If(dk2 = 33, Val(ws1(20)), If(dk2 = 34, Val(ws1(29)), If(dk2 = 35, Val(ws1(38)), If(dk2 = 36, Val(ws1(47)), If(dk2 = 37, Val(ws1(56)), If(dk2 = 38, Val(ws2(2)), If(dk2 = 39, Val(ws2(11)), 0))))))))))
                                sSql = sSql & "," & (If(dk2 = 31, Val(ws1(3)), If(dk2 = 32, Val(ws1(12)), If(dk2 = 33, Val(ws1(21)), If(dk2 = 34, Val(ws1(30)), If(dk2 = 35, Val(ws1(39)), If(dk2 = 36, Val(ws1(48)), If(dk2 = 37, Val(ws1(57)), If(dk2 = 38, Val(ws2(3)), If(dk2 = 39, Val(ws2(12)), 0))))))))))
                                sSql = sSql & "," & (If(dk2 = 31, Val(ws1(4)), If(dk2 = 32, Val(ws1(13)), If(dk2 = 33, Val(ws1(22)), If(dk2 = 34, Val(ws1(31)), If(dk2 = 35, Val(ws1(40)), If(dk2 = 36, Val(ws1(49)), If(dk2 = 37, Val(ws1(58)), If(dk2 = 38, Val(ws2(4)), If(dk2 = 39, Val(ws2(13)), 0))))))))))
                                sSql = sSql & "," & (If(dk2 = 31, Val(ws1(5)), If(dk2 = 32, Val(ws1(14)), If(dk2 = 33, Val(ws1(23)), If(dk2 = 34, Val(ws1(32)), If(dk2 = 35, Val(ws1(41)), If(dk2 = 36, Val(ws1(50)), If(dk2 = 37, Val(ws1(59)), If(dk2 = 38, Val(ws2(5)), If(dk2 = 39, Val(ws2(14)), 0))))))))))
                                ' The first literal 0 is J0016; the second, after J0019, is SEL.
                                sSql = sSql & "," & "0"
                                sSql = sSql & "," & (If(dk2 = 31, Val(ws1(6)) / 100000, If(dk2 = 32, Val(ws1(15)) / 100000, If(dk2 = 33, Val(ws1(24)) / 100000, If(dk2 = 34, Val(ws1(33)) / 100000, If(dk2 = 35, Val(ws1(42)) / 100000, If(dk2 = 36, Val(ws1(51)) / 100000, If(dk2 = 37, Val(ws1(60)) / 100000, If(dk2 = 38, Val(ws2(6)) / 100000, If(dk2 = 39, Val(ws2(15)) / 100000, 0))))))))))
                                sSql = sSql & "," & (If(dk2 = 31, Val(ws1(7)), If(dk2 = 32, Val(ws1(16)), If(dk2 = 33, Val(ws1(25)), If(dk2 = 34, Val(ws1(34)), If(dk2 = 35, Val(ws1(43)), If(dk2 = 36, Val(ws1(52)), If(dk2 = 37, Val(ws1(61)), If(dk2 = 38, Val(ws2(7)), If(dk2 = 39, Val(ws2(16)), 0))))))))))
                                sSql = sSql & "," & (If(dk2 = 31, Val(ws1(8)), If(dk2 = 32, Val(ws1(17)), If(dk2 = 33, Val(ws1(26)), If(dk2 = 34, Val(ws1(35)), If(dk2 = 35, Val(ws1(44)), If(dk2 = 36, Val(ws1(53)), If(dk2 = 37, Val(ws1(62)), If(dk2 = 38, Val(ws2(8)), If(dk2 = 39, Val(ws2(17)), 0))))))))))
                                sSql = sSql & "," & "0"
                                sSql = sSql & ", '" & Date.Today & "'"
                                sSql = sSql & ")"

                                ' The result of the INSERT is not checked; the loop goes on to the
                                ' next column either way.
                                Dim iRet As Integer = dbj.ExecuteSql5(sSql)
                            End If

                        End If
                    End If
                Next
                ' The next section starts again from column 0 of the array.
                cnt = cnt + 1
            Loop While cnt <= 39
        Catch ex As Exception
            ' The method name is put before the message, and the original exception is kept as the
            ' inner exception.
            Throw New Exception("DJIY08021F13 " & ex.Message, ex)
        End Try

        ' This is reached only after all nine sections have been processed without an exception.
        DJIY08021F13 = True
    End Function

End Class
