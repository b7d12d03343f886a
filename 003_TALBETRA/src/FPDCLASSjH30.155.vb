' Copies the Y07026F records held in the two-dimensional string array JISYFDW2 into the table
' JISY08F21B, writing one table row for each matching source row and each number (DIV) from 1 to
' 18. For each DIV pass the method walks the array rows up to the first blank one. It keeps rows
' whose column 7 is Y07026F, whose column 3 is 01, whose derived year is in the given range and
' whose column 2 passes ワーク有. It takes the ten-column block for that DIV from the row's own
' columns 8 to 87 (DIV 1 to 7) or from the REC 02, 03 or 04 rows fetched with ワーク参照1 (DIV 8 to
' 18). Each record is written with an UPDATE keyed on CHKKEY, and with an INSERT of the same
' values when the update reports no rows.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' g開始年度 and g終了年度 are compared as text with each row's year string, so they must be in the
    ''' same date text form. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ goes into CHKKEY exactly as given and into TCD after
    ''' Val. The method reads the class field JISYFDW2 and writes through dbj.
    ''' </summary>
    Public Function DJIY07026F11(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The result stays False on the early exit. Any exception is rethrown, so True is returned
        ' only after both loops have finished.
        DJIY07026F11 = False
        Try

            ' With no array, the method returns False before any database statement is built. An
            ' array that exists but has no usable rows still returns True without writing
            ' anything.
            If JISYFDW2 Is Nothing Then
                DJIY07026F11 = False
                Exit Function
            End If

            ' Each statement resets this buffer to "" before appending to it, so text from the
            ' previous row or DIV never leaks into the next statement.
            Dim sql As String = ""
            ' DIV is the outer loop, so every array row is scanned once for DIV 1, then again for
            ' DIV 2, and so on. One matching row therefore produces 18 keyed records, and the
            ' three ワーク参照1 lookups below run again on each pass.
            For h As Integer = 1 To 18
                ' Dimension 0 of JISYFDW2 is the column and dimension 1 is the row, so
                ' GetLength(1) is the number of rows.
                For row As Integer = 0 To JISYFDW2.GetLength(1) - 1

                    ' This leaves only the row loop. Rows after the first blank column 0 are never
                    ' read, and the next DIV pass starts again at row 0.
                    If JISYFDW2(0, row) Is Nothing OrElse JISYFDW2(0, row) = "" Then
                        Exit For
                    End If
                    ' data(k) is column k + 8 of the row, giving 80 entries. DIV 1 to 7 use
                    ' ten-entry blocks starting at data(0), data(10) … data(60), so data(70) to
                    ' data(79) are not read.
                    Dim data() As String = {JISYFDW2(8, row) _
                                            , JISYFDW2(9, row) _
                                            , JISYFDW2(10, row) _
                                            , JISYFDW2(11, row) _
                                            , JISYFDW2(12, row) _
                                            , JISYFDW2(13, row) _
                                            , JISYFDW2(14, row) _
                                            , JISYFDW2(15, row) _
                                            , JISYFDW2(16, row) _
                                            , JISYFDW2(17, row) _
                                            , JISYFDW2(18, row) _
                                            , JISYFDW2(19, row) _
                                            , JISYFDW2(20, row) _
                                            , JISYFDW2(21, row) _
                                            , JISYFDW2(22, row) _
                                            , JISYFDW2(23, row) _
                                            , JISYFDW2(24, row) _
                                            , JISYFDW2(25, row) _
                                            , JISYFDW2(26, row) _
                                            , JISYFDW2(27, row) _
                                            , JISYFDW2(28, row) _
                                            , JISYFDW2(29, row) _
                                            , JISYFDW2(30, row) _
                                            , JISYFDW2(31, row) _
                                            , JISYFDW2(32, row) _
                                            , JISYFDW2(33, row) _
                                            , JISYFDW2(34, row) _
                                            , JISYFDW2(35, row) _
                                            , JISYFDW2(36, row) _
                                            , JISYFDW2(37, row) _
                                            , JISYFDW2(38, row) _
                                            , JISYFDW2(39, row) _
                                            , JISYFDW2(40, row) _
                                            , JISYFDW2(41, row) _
                                            , JISYFDW2(42, row) _
                                            , JISYFDW2(43, row) _
                                            , JISYFDW2(44, row) _
                                            , JISYFDW2(45, row) _
                                            , JISYFDW2(46, row) _
                                            , JISYFDW2(47, row) _
                                            , JISYFDW2(48, row) _
                                            , JISYFDW2(49, row) _
                                            , JISYFDW2(50, row) _
                                            , JISYFDW2(51, row) _
                                            , JISYFDW2(52, row) _
                                            , JISYFDW2(53, row) _
                                            , JISYFDW2(54, row) _
                                            , JISYFDW2(55, row) _
                                            , JISYFDW2(56, row) _
                                            , JISYFDW2(57, row) _
                                            , JISYFDW2(58, row) _
                                            , JISYFDW2(59, row) _
                                            , JISYFDW2(60, row) _
                                            , JISYFDW2(61, row) _
                                            , JISYFDW2(62, row) _
                                            , JISYFDW2(63, row) _
                                            , JISYFDW2(64, row) _
                                            , JISYFDW2(65, row) _
                                            , JISYFDW2(66, row) _
                                            , JISYFDW2(67, row) _
                                            , JISYFDW2(68, row) _
                                            , JISYFDW2(69, row) _
                                            , JISYFDW2(70, row) _
                                            , JISYFDW2(71, row) _
                                            , JISYFDW2(72, row) _
                                            , JISYFDW2(73, row) _
                                            , JISYFDW2(74, row) _
                                            , JISYFDW2(75, row) _
                                            , JISYFDW2(76, row) _
                                            , JISYFDW2(77, row) _
                                            , JISYFDW2(78, row) _
                                            , JISYFDW2(79, row) _
                                            , JISYFDW2(80, row) _
                                            , JISYFDW2(81, row) _
                                            , JISYFDW2(82, row) _
                                            , JISYFDW2(83, row) _
                                            , JISYFDW2(84, row) _
                                            , JISYFDW2(85, row) _
                                            , JISYFDW2(86, row) _
                                            , JISYFDW2(87, row) _
                                            }


                    ' 条件に満たない場合はパス
                    Dim strNENDO As String = (Val(JISYFDW2(0, row)) + 2000).ToString("0000") & "0101"
                    ' Column 0 is read as a two-digit year: "25" gives "20250101", which parses as
                    ' 2025/01/01. Assigning that Date to a String stores it in the current
                    ' culture's date text, and that text is what NENDO, the range test and the
                    ' Refer filter all use.
                    Dim wNENDO As String = Date.Parse(strNENDO.Substring(0, 4) + "/" + strNENDO.Substring(4, 2) + "/" + strNENDO.Substring(6, 2))
                    ' The range test compares strings, not dates, and includes both ends. Because
                    ' And does not short-circuit, all four conditions are evaluated even when the
                    ' first one fails.
                    If JISYFDW2(7, row) = "Y07026F" And JISYFDW2(3, row) = "01" And wNENDO >= g開始年度 And wNENDO <= g終了年度 Then
                        '条件を満たしている場合


                        Dim wYYYY As String = Date.Parse(wNENDO).ToString("yyyy")
                        ' The prefecture part of the key is the parameter unchanged, so "01" and
                        ' "1" produce different keys even though both are written to TCD as 1.
                        Dim wTCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' wDIV holds "1" to "18". Each choice below converts it back with CDbl,
                        ' and the key converts it with Integer.Parse.
                        Dim wDIV As String = h
                        ' The month part of the key is always six zeros, matching the TUKI column,
                        ' which is written as null.
                        Dim wTUKI As String = "000000"
                        ' The key is the year, six zeros, the prefecture parameter as given, the
                        ' insurer from column 2 as three digits, and a two-digit project number.
                        ' For example, 2030, "13", "123" and project 5 give "20300000001312305".
                        ' Column 2 is padded as in HCD, so "12" and "012" give the same key.
                        Dim wCHKKEY As String = wYYYY + wTUKI + wTCD + Val(JISYFDW2(2, row)).ToString("000") + Integer.Parse(wDIV).ToString("00")

                        ' Rows whose column 2 does not satisfy ワーク有 against 保険者マスタ/HCD with SEL=1
                        ' are skipped for this DIV, and nothing is written for them.
                        If ワーク有(JISYFDW2(2, row), "保険者マスタ", "HCD", "SEL=1") = True Then
                            ' The lookups filter on this row's NENDO text, column 1 as TCD and
                            ' column 2 as HCD. The key and the TCD column use the parameter
                            ' instead. The REC=02 result feeds DIV 8 from offset 0 and DIV 9 from
                            ' offset 10.
                            Dim arytyuma As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07026F AND REC=02 AND NENDO=" & JISYFDW2(0, row) & " AND TCD=" & JISYFDW2(1, row) & " AND HCD=" & JISYFDW2(2, row), row + 1)
                            ' The REC=03 result feeds DIV 10 to 16 from offsets 0, 10, 20 … 60.
                            ' For example, DIV 13 reads arytyumb(30) to arytyumb(39).
                            Dim arytyumb As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07026F AND REC=03 AND NENDO=" & JISYFDW2(0, row) & " AND TCD=" & JISYFDW2(1, row) & " AND HCD=" & JISYFDW2(2, row), row + 1)
                            ' The REC=04 result feeds DIV 17 from offset 0 and DIV 18 from offset
                            ' 10. Any result array shorter than the offset read raises an
                            ' exception, which the Catch wraps.
                            Dim arytyumc As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07026F AND REC=04 AND NENDO=" & JISYFDW2(0, row) & " AND TCD=" & JISYFDW2(1, row) & " AND HCD=" & JISYFDW2(2, row), row + 1)
                            Dim strJigyomei As String = ""
                            ' This picks the first entry of the DIV's block, untrimmed. For
                            ' example, DIV 3 gives data(20), which is column 28. The untrimmed
                            ' value is what J0002 to J0004 are cut from, while the Refer lookup
                            ' uses the trimmed value.
                            strJigyomei = If(CDbl(wDIV) = 1, data(0), If(CDbl(wDIV) = 2, data(10), If(CDbl(wDIV) = 3, data(20), If(CDbl(wDIV) = 4, data(30), If(CDbl(wDIV) = 5, data(40), If(CDbl(wDIV) = 6, data(50), If(CDbl(wDIV) = 7, data(60), If(CDbl(wDIV) = 8, arytyuma(0), If(CDbl(wDIV) = 9, arytyuma(10), If(CDbl(wDIV) = 10, arytyumb(0), If(CDbl(wDIV) = 11, arytyumb(10), If(CDbl(wDIV) = 12, arytyumb(20), If(CDbl(wDIV) = 13, arytyumb(30), If(CDbl(wDIV) = 14, arytyumb(40), If(CDbl(wDIV) = 15, arytyumb(50), If(CDbl(wDIV) = 16, arytyumb(60), If(CDbl(wDIV) = 17, arytyumc(0), If(CDbl(wDIV) = 18, arytyumc(10), " "))))))))))))))))))
                            ' 事業名【1】
                            sql = ""
                            ' The UPDATE comes first. An INSERT is built only when no existing row
                            ' carries this CHKKEY.
                            sql += "UPDATE JISY08F21B"
                            sql += "   SET "
                            ' NENDO is written as the quoted date text of wNENDO, not as the key's
                            ' four-digit year.
                            sql += "NENDO = '" + wNENDO + "'"            '年度
                            sql += ",TUKI = null"             '抽出月
                            ' Val drops leading zeros and CStr writes the number, so "01" gives 1.
                            ' A non-numeric parameter gives 0.
                            sql += ",TCD = " + CStr(Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))               '道府県
                            ' HCD is padded to three digits and left unquoted. For example, column
                            ' 2 "12" is written as 012, the same digits used in the key.
                            sql += ",HCD = " + Val(JISYFDW2(2, row)).ToString("000")  '保険者
                            ' DIV is written unquoted as the pass number, 1 to 18.
                            sql += ",DIV = " + wDIV                        '番号
                            ' CHKKEY is rewritten with the same value that the WHERE clause
                            ' matches, so the key never changes on update.
                            sql += ",CHKKEY = '" + wCHKKEY.Replace("'", "''") + "'"
                            ' This is the same block-first value as strJigyomei, trimmed and with
                            ' quotes doubled. For example, "ab'c " is stored as "ab''c".
                            sql += ",J0001 = '" + If(CDbl(wDIV) = 1, data(0), If(CDbl(wDIV) = 2, data(10), If(CDbl(wDIV) = 3, data(20), If(CDbl(wDIV) = 4, data(30), If(CDbl(wDIV) = 5, data(40), If(CDbl(wDIV) = 6, data(50), If(CDbl(wDIV) = 7, data(60), If(CDbl(wDIV) = 8, arytyuma(0), If(CDbl(wDIV) = 9, arytyuma(10), If(CDbl(wDIV) = 10, arytyumb(0), If(CDbl(wDIV) = 11, arytyumb(10), If(CDbl(wDIV) = 12, arytyumb(20), If(CDbl(wDIV) = 13, arytyumb(30), If(CDbl(wDIV) = 14, arytyumb(40), If(CDbl(wDIV) = 15, arytyumb(50), If(CDbl(wDIV) = 16, arytyumb(60), If(CDbl(wDIV) = 17, arytyumc(0), If(CDbl(wDIV) = 18, arytyumc(10), " ")))))))))))))))))).Trim.Replace("'", "''") + "'"
                            ' 事業CD
                            sql += ",J0002 = '" + If(strJigyomei.Trim <> "", Mid(strJigyomei, 1, 2).Trim, "").Replace("'", "''") + "'"
                            ' J0002 to J0004 are characters 1-2, 3-4 and 5-6 of the untrimmed
                            ' value. For example, "AB12CD" gives "AB", "12" and "CD". A non-blank
                            ' value shorter than six characters gives shorter or empty parts.
                            sql += ",J0003 = '" + If(strJigyomei.Trim <> "", Mid(strJigyomei, 3, 2).Trim, "").Replace("'", "''") + "'"
                            sql += ",J0004 = '" + If(strJigyomei.Trim <> "", Mid(strJigyomei, 5, 2).Trim, "").Replace("'", "''") + "'"

                            ' 事業名
                            If strNENDO.Trim <> "" And strJigyomei.Trim <> "" Then
                                ' strNENDO is built from a formatted number and is never blank, so
                                ' this branch depends only on strJigyomei. The lookup uses 区分=2
                                ' and the trimmed code, and quotes in the returned 中名称 are doubled
                                ' before it is embedded.
                                sql += ",J0010 = '" + Replace(Refer("附表事業名", "中名称", "NENDO='" & wNENDO & "' AND 区分=2 AND CD='" & strJigyomei.Trim.Replace("'", "''") & "'"), "'", "''") + "'"
                            Else
                                ' A blank code stores an empty J0010, and Refer is not called.
                                sql += ",J0010 = ''"
                            End If
                            ' Offsets 1 to 6 of the DIV block go to J0011 to J0016. Val returns 0
                            ' for blank or non-numeric text and stops at the first character it
                            ' cannot read, so "1,234" gives 1 and "12abc" gives 12.
                            sql += ",J0011 = " + CStr(If(CDbl(wDIV) = 1, Val(data(1)), If(CDbl(wDIV) = 2, Val(data(11)), If(CDbl(wDIV) = 3, Val(data(21)), If(CDbl(wDIV) = 4, Val(data(31)), If(CDbl(wDIV) = 5, Val(data(41)), If(CDbl(wDIV) = 6, Val(data(51)), If(CDbl(wDIV) = 7, Val(data(61)), If(CDbl(wDIV) = 8, Val(arytyuma(1)), If(CDbl(wDIV) = 9, Val(arytyuma(11)), If(CDbl(wDIV) = 10, Val(arytyumb(1)), If(CDbl(wDIV) = 11, Val(arytyumb(11)), If(CDbl(wDIV) = 12, Val(arytyumb(21)), If(CDbl(wDIV) = 13, Val(arytyumb(31)), If(CDbl(wDIV) = 14, Val(arytyumb(41)), If(CDbl(wDIV) = 15, Val(arytyumb(51)), If(CDbl(wDIV) = 16, Val(arytyumb(61)), If(CDbl(wDIV) = 17, Val(arytyumc(1)), If(CDbl(wDIV) = 18, Val(arytyumc(11)), 0)))))))))))))))))))
                            ' Offset 2 of the block. For example, DIV 9 reads arytyuma(12) and DIV
                            ' 2 reads data(12).
                            sql += ",J0012 = " + CStr(If(CDbl(wDIV) = 1, Val(data(2)), If(CDbl(wDIV) = 2, Val(data(12)), If(CDbl(wDIV) = 3, Val(data(22)), If(CDbl(wDIV) = 4, Val(data(32)), If(CDbl(wDIV) = 5, Val(data(42)), If(CDbl(wDIV) = 6, Val(data(52)), If(CDbl(wDIV) = 7, Val(data(62)), If(CDbl(wDIV) = 8, Val(arytyuma(2)), If(CDbl(wDIV) = 9, Val(arytyuma(12)), If(CDbl(wDIV) = 10, Val(arytyumb(2)), If(CDbl(wDIV) = 11, Val(arytyumb(12)), If(CDbl(wDIV) = 12, Val(arytyumb(22)), If(CDbl(wDIV) = 13, Val(arytyumb(32)), If(CDbl(wDIV) = 14, Val(arytyumb(42)), If(CDbl(wDIV) = 15, Val(arytyumb(52)), If(CDbl(wDIV) = 16, Val(arytyumb(62)), If(CDbl(wDIV) = 17, Val(arytyumc(2)), If(CDbl(wDIV) = 18, Val(arytyumc(12)), 0)))))))))))))))))))
                            sql += ",J0013 = " + CStr(If(CDbl(wDIV) = 1, Val(data(3)), If(CDbl(wDIV) = 2, Val(data(13)), If(CDbl(wDIV) = 3, Val(data(23)), If(CDbl(wDIV) = 4, Val(data(33)), If(CDbl(wDIV) = 5, Val(data(43)), If(CDbl(wDIV) = 6, Val(data(53)), If(CDbl(wDIV) = 7, Val(data(63)), If(CDbl(wDIV) = 8, Val(arytyuma(3)), If(CDbl(wDIV) = 9, Val(arytyuma(13)), If(CDbl(wDIV) = 10, Val(arytyumb(3)), If(CDbl(wDIV) = 11, Val(arytyumb(13)), If(CDbl(wDIV) = 12, Val(arytyumb(23)), If(CDbl(wDIV) = 13, Val(arytyumb(33)), If(CDbl(wDIV) = 14, Val(arytyumb(43)), If(CDbl(wDIV) = 15, Val(arytyumb(53)), If(CDbl(wDIV) = 16, Val(arytyumb(63)), If(CDbl(wDIV) = 17, Val(arytyumc(3)), If(CDbl(wDIV) = 18, Val(arytyumc(13)), 0)))))))))))))))))))
                            sql += ",J0014 = " + CStr(If(CDbl(wDIV) = 1, Val(data(4)), If(CDbl(wDIV) = 2, Val(data(14)), If(CDbl(wDIV) = 3, Val(data(24)), If(CDbl(wDIV) = 4, Val(data(34)), If(CDbl(wDIV) = 5, Val(data(44)), If(CDbl(wDIV) = 6, Val(data(54)), If(CDbl(wDIV) = 7, Val(data(64)), If(CDbl(wDIV) = 8, Val(arytyuma(4)), If(CDbl(wDIV) = 9, Val(arytyuma(14)), If(CDbl(wDIV) = 10, Val(arytyumb(4)), If(CDbl(wDIV) = 11, Val(arytyumb(14)), If(CDbl(wDIV) = 12, Val(arytyumb(24)), If(CDbl(wDIV) = 13, Val(arytyumb(34)), If(CDbl(wDIV) = 14, Val(arytyumb(44)), If(CDbl(wDIV) = 15, Val(arytyumb(54)), If(CDbl(wDIV) = 16, Val(arytyumb(64)), If(CDbl(wDIV) = 17, Val(arytyumc(4)), If(CDbl(wDIV) = 18, Val(arytyumc(14)), 0)))))))))))))))))))
                            sql += ",J0015 = " + CStr(If(CDbl(wDIV) = 1, Val(data(5)), If(CDbl(wDIV) = 2, Val(data(15)), If(CDbl(wDIV) = 3, Val(data(25)), If(CDbl(wDIV) = 4, Val(data(35)), If(CDbl(wDIV) = 5, Val(data(45)), If(CDbl(wDIV) = 6, Val(data(55)), If(CDbl(wDIV) = 7, Val(data(65)), If(CDbl(wDIV) = 8, Val(arytyuma(5)), If(CDbl(wDIV) = 9, Val(arytyuma(15)), If(CDbl(wDIV) = 10, Val(arytyumb(5)), If(CDbl(wDIV) = 11, Val(arytyumb(15)), If(CDbl(wDIV) = 12, Val(arytyumb(25)), If(CDbl(wDIV) = 13, Val(arytyumb(35)), If(CDbl(wDIV) = 14, Val(arytyumb(45)), If(CDbl(wDIV) = 15, Val(arytyumb(55)), If(CDbl(wDIV) = 16, Val(arytyumb(65)), If(CDbl(wDIV) = 17, Val(arytyumc(5)), If(CDbl(wDIV) = 18, Val(arytyumc(15)), 0)))))))))))))))))))
                            ' Offset 6, the last of the plain numeric values before the scaled
                            ' one.
                            sql += ",J0016 = " + CStr(If(CDbl(wDIV) = 1, Val(data(6)), If(CDbl(wDIV) = 2, Val(data(16)), If(CDbl(wDIV) = 3, Val(data(26)), If(CDbl(wDIV) = 4, Val(data(36)), If(CDbl(wDIV) = 5, Val(data(46)), If(CDbl(wDIV) = 6, Val(data(56)), If(CDbl(wDIV) = 7, Val(data(66)), If(CDbl(wDIV) = 8, Val(arytyuma(6)), If(CDbl(wDIV) = 9, Val(arytyuma(16)), If(CDbl(wDIV) = 10, Val(arytyumb(6)), If(CDbl(wDIV) = 11, Val(arytyumb(16)), If(CDbl(wDIV) = 12, Val(arytyumb(26)), If(CDbl(wDIV) = 13, Val(arytyumb(36)), If(CDbl(wDIV) = 14, Val(arytyumb(46)), If(CDbl(wDIV) = 15, Val(arytyumb(56)), If(CDbl(wDIV) = 16, Val(arytyumb(66)), If(CDbl(wDIV) = 17, Val(arytyumc(6)), If(CDbl(wDIV) = 18, Val(arytyumc(16)), 0)))))))))))))))))))
                            ' Offset 7 is the only value that is scaled. It is divided by 100000,
                            ' so "250000" is stored as 2.5 and "1234567" as 12.34567.
                            sql += ",J0017 = " + CStr(If(CDbl(wDIV) = 1, Val(data(7)) / 100000, If(CDbl(wDIV) = 2, Val(data(17)) / 100000, If(CDbl(wDIV) = 3, Val(data(27)) / 100000, If(CDbl(wDIV) = 4, Val(data(37)) / 100000, If(CDbl(wDIV) = 5, Val(data(47)) / 100000, If(CDbl(wDIV) = 6, Val(data(57)) / 100000, If(CDbl(wDIV) = 7, Val(data(67)) / 100000, If(CDbl(wDIV) = 8, Val(arytyuma(7)) / 100000, If(CDbl(wDIV) = 9, Val(arytyuma(17)) / 100000, If(CDbl(wDIV) = 10, Val(arytyumb(7)) / 100000, If(CDbl(wDIV) = 11, Val(arytyumb(17)) / 100000, If(CDbl(wDIV) = 12, Val(arytyumb(27)) / 100000, If(CDbl(wDIV) = 13, Val(arytyumb(37)) / 100000, If(CDbl(wDIV) = 14, Val(arytyumb(47)) / 100000, If(CDbl(wDIV) = 15, Val(arytyumb(57)) / 100000, If(CDbl(wDIV) = 16, Val(arytyumb(67)) / 100000, If(CDbl(wDIV) = 17, Val(arytyumc(7)) / 100000, If(CDbl(wDIV) = 18, Val(arytyumc(17)) / 100000, 0)))))))))))))))))))
                            ' Offset 8 is written unscaled, using the same choice pattern.
                            sql += ",J0018 = " + CStr(If(CDbl(wDIV) = 1, Val(data(8)), If(CDbl(wDIV) = 2, Val(data(18)), If(CDbl(wDIV) = 3, Val(data(28)), If(CDbl(wDIV) = 4, Val(data(38)), If(CDbl(wDIV) = 5, Val(data(48)), If(CDbl(wDIV) = 6, Val(data(58)), If(CDbl(wDIV) = 7, Val(data(68)), If(CDbl(wDIV) = 8, Val(arytyuma(8)), If(CDbl(wDIV) = 9, Val(arytyuma(18)), If(CDbl(wDIV) = 10, Val(arytyumb(8)), If(CDbl(wDIV) = 11, Val(arytyumb(18)), If(CDbl(wDIV) = 12, Val(arytyumb(28)), If(CDbl(wDIV) = 13, Val(arytyumb(38)), If(CDbl(wDIV) = 14, Val(arytyumb(48)), If(CDbl(wDIV) = 15, Val(arytyumb(58)), If(CDbl(wDIV) = 16, Val(arytyumb(68)), If(CDbl(wDIV) = 17, Val(arytyumc(8)), If(CDbl(wDIV) = 18, Val(arytyumc(18)), 0)))))))))))))))))))
                            ' Offset 9 closes the block. For DIV 7 that is data(69), which is
                            ' column 77.
                            sql += ",J0019 = " + CStr(If(CDbl(wDIV) = 1, Val(data(9)), If(CDbl(wDIV) = 2, Val(data(19)), If(CDbl(wDIV) = 3, Val(data(29)), If(CDbl(wDIV) = 4, Val(data(39)), If(CDbl(wDIV) = 5, Val(data(49)), If(CDbl(wDIV) = 6, Val(data(59)), If(CDbl(wDIV) = 7, Val(data(69)), If(CDbl(wDIV) = 8, Val(arytyuma(9)), If(CDbl(wDIV) = 9, Val(arytyuma(19)), If(CDbl(wDIV) = 10, Val(arytyumb(9)), If(CDbl(wDIV) = 11, Val(arytyumb(19)), If(CDbl(wDIV) = 12, Val(arytyumb(29)), If(CDbl(wDIV) = 13, Val(arytyumb(39)), If(CDbl(wDIV) = 14, Val(arytyumb(49)), If(CDbl(wDIV) = 15, Val(arytyumb(59)), If(CDbl(wDIV) = 16, Val(arytyumb(69)), If(CDbl(wDIV) = 17, Val(arytyumc(9)), If(CDbl(wDIV) = 18, Val(arytyumc(19)), 0)))))))))))))))))))
                            ' Every row written here gets SEL = 0, on both the update and the
                            ' insert paths.
                            sql += ",SEL = 0"
                            ' CDATE is today's date converted by CStr, so its text follows the
                            ' current culture's short date form.
                            sql += ",CDATE = '" + CStr(Date.Today) + "'"
                            sql += " WHERE "
                            ' The key is unique per year, prefecture parameter, three-digit HCD
                            ' and DIV. A later matching row with the same year and HCD, for
                            ' example one that differs only in column 1, overwrites the earlier
                            ' one.
                            sql += "CHKKEY = '" + wCHKKEY.Replace("'", "''") + "'"
                            ' The return value is treated as the number of rows updated.
                            Dim hUpdCount As Integer = dbj.ExecuteSql5(sql)
                            ' Zero or fewer updated rows means no row exists for this key yet, so
                            ' the same values are inserted.
                            If hUpdCount <= 0 Then
                                sql = ""

                                ' The 22 column names listed here must stay in the same order as
                                ' the 22 values appended below. Adding a column means adding both
                                ' a name and a value in matching positions.
                                sql += "Insert Into JISY08F21B"
                                sql += "  ("
                                sql += "NENDO"
                                sql += ",TUKI"
                                sql += ",TCD"
                                sql += ",HCD"
                                sql += ",DIV"
                                sql += ",CHKKEY"
                                sql += ",J0001"
                                sql += ",J0002"
                                sql += ",J0003"
                                sql += ",J0004"
                                sql += ",J0010"
                                sql += ",J0011"
                                sql += ",J0012"
                                sql += ",J0013"
                                sql += ",J0014"
                                sql += ",J0015"
                                sql += ",J0016"
                                sql += ",J0017"
                                sql += ",J0018"
                                sql += ",J0019"
                                sql += ",SEL"
                                sql += ",CDATE"
                                sql += ") Values  ("
                                ' The values repeat the update's expressions in the same order, so
                                ' both paths store identical data for a key.
                                sql += " '" + wNENDO + "'" '年度
                                sql += ", null"                 '抽出月
                                ' This uses the same Val conversion as the update, so the inserted
                                ' TCD matches what a later update would write.
                                sql += "," + CStr(Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))               '道府県
                                ' Padded to three digits, matching both the key and the update.
                                sql += "," + Val(JISYFDW2(2, row)).ToString("000")  '医療保険者コード
                                sql += "," + CStr(wDIV)                        '番号
                                ' The key is inserted here so that the next pass or run finds this
                                ' row with the UPDATE instead of inserting it again.
                                sql += ",'" + wCHKKEY.Replace("'", "''") + "'"

                                '企自共
                                ' 事業名
                                sql += ", '" + If(CDbl(wDIV) = 1, data(0), If(CDbl(wDIV) = 2, data(10), If(CDbl(wDIV) = 3, data(20), If(CDbl(wDIV) = 4, data(30), If(CDbl(wDIV) = 5, data(40), If(CDbl(wDIV) = 6, data(50), If(CDbl(wDIV) = 7, data(60), If(CDbl(wDIV) = 8, arytyuma(0), If(CDbl(wDIV) = 9, arytyuma(10), If(CDbl(wDIV) = 10, arytyumb(0), If(CDbl(wDIV) = 11, arytyumb(10), If(CDbl(wDIV) = 12, arytyumb(20), If(CDbl(wDIV) = 13, arytyumb(30), If(CDbl(wDIV) = 14, arytyumb(40), If(CDbl(wDIV) = 15, arytyumb(50), If(CDbl(wDIV) = 16, arytyumb(60), If(CDbl(wDIV) = 17, arytyumc(0), If(CDbl(wDIV) = 18, arytyumc(10), " ")))))))))))))))))).Trim.Replace("'", "''") + "'"
                                ' 事業CD
                                sql += ",'" + If(strJigyomei.Trim <> "", Mid(strJigyomei, 1, 2).Trim, "").Replace("'", "''") + "'"
                                ' J0003: characters 3 to 4 of the untrimmed code, trimmed.
                                sql += ",'" + If(strJigyomei.Trim <> "", Mid(strJigyomei, 3, 2).Trim, "").Replace("'", "''") + "'"
                                ' J0004: characters 5 to 6 of the untrimmed code. A code shorter
                                ' than five characters gives an empty value here.
                                sql += ",'" + If(strJigyomei.Trim <> "", Mid(strJigyomei, 5, 2).Trim, "").Replace("'", "''") + "'"
                                ' As in the update, the lookup here uses the trimmed code.
                                If strNENDO.Trim <> "" And strJigyomei.Trim <> "" Then
                                    ' 事業名
                                    sql += ", '" + Replace(Refer("附表事業名", "中名称", "NENDO='" & wNENDO & "' AND 区分=2 AND CD='" & strJigyomei.Trim.Replace("'", "''") & "'"), "'", "''") + "'"
                                Else
                                    ' This keeps the J0010 position in the value list when the
                                    ' code is blank, so the later values stay aligned with their
                                    ' columns.
                                    sql += ",''"
                                End If
                                ' J0011 to J0016 take offsets 1 to 6 of the DIV block, exactly as
                                ' in the update.
                                sql += "," + CStr(If(CDbl(wDIV) = 1, Val(data(1)), If(CDbl(wDIV) = 2, Val(data(11)), If(CDbl(wDIV) = 3, Val(data(21)), If(CDbl(wDIV) = 4, Val(data(31)), If(CDbl(wDIV) = 5, Val(data(41)), If(CDbl(wDIV) = 6, Val(data(51)), If(CDbl(wDIV) = 7, Val(data(61)), If(CDbl(wDIV) = 8, Val(arytyuma(1)), If(CDbl(wDIV) = 9, Val(arytyuma(11)), If(CDbl(wDIV) = 10, Val(arytyumb(1)), If(CDbl(wDIV) = 11, Val(arytyumb(11)), If(CDbl(wDIV) = 12, Val(arytyumb(21)), If(CDbl(wDIV) = 13, Val(arytyumb(31)), If(CDbl(wDIV) = 14, Val(arytyumb(41)), If(CDbl(wDIV) = 15, Val(arytyumb(51)), If(CDbl(wDIV) = 16, Val(arytyumb(61)), If(CDbl(wDIV) = 17, Val(arytyumc(1)), If(CDbl(wDIV) = 18, Val(arytyumc(11)), 0)))))))))))))))))))
                                sql += "," + CStr(If(CDbl(wDIV) = 1, Val(data(2)), If(CDbl(wDIV) = 2, Val(data(12)), If(CDbl(wDIV) = 3, Val(data(22)), If(CDbl(wDIV) = 4, Val(data(32)), If(CDbl(wDIV) = 5, Val(data(42)), If(CDbl(wDIV) = 6, Val(data(52)), If(CDbl(wDIV) = 7, Val(data(62)), If(CDbl(wDIV) = 8, Val(arytyuma(2)), If(CDbl(wDIV) = 9, Val(arytyuma(12)), If(CDbl(wDIV) = 10, Val(arytyumb(2)), If(CDbl(wDIV) = 11, Val(arytyumb(12)), If(CDbl(wDIV) = 12, Val(arytyumb(22)), If(CDbl(wDIV) = 13, Val(arytyumb(32)), If(CDbl(wDIV) = 14, Val(arytyumb(42)), If(CDbl(wDIV) = 15, Val(arytyumb(52)), If(CDbl(wDIV) = 16, Val(arytyumb(62)), If(CDbl(wDIV) = 17, Val(arytyumc(2)), If(CDbl(wDIV) = 18, Val(arytyumc(12)), 0)))))))))))))))))))
                                sql += "," + CStr(If(CDbl(wDIV) = 1, Val(data(3)), If(CDbl(wDIV) = 2, Val(data(13)), If(CDbl(wDIV) = 3, Val(data(23)), If(CDbl(wDIV) = 4, Val(data(33)), If(CDbl(wDIV) = 5, Val(data(43)), If(CDbl(wDIV) = 6, Val(data(53)), If(CDbl(wDIV) = 7, Val(data(63)), If(CDbl(wDIV) = 8, Val(arytyuma(3)), If(CDbl(wDIV) = 9, Val(arytyuma(13)), If(CDbl(wDIV) = 10, Val(arytyumb(3)), If(CDbl(wDIV) = 11, Val(arytyumb(13)), If(CDbl(wDIV) = 12, Val(arytyumb(23)), If(CDbl(wDIV) = 13, Val(arytyumb(33)), If(CDbl(wDIV) = 14, Val(arytyumb(43)), If(CDbl(wDIV) = 15, Val(arytyumb(53)), If(CDbl(wDIV) = 16, Val(arytyumb(63)), If(CDbl(wDIV) = 17, Val(arytyumc(3)), If(CDbl(wDIV) = 18, Val(arytyumc(13)), 0)))))))))))))))))))
                                sql += "," + CStr(If(CDbl(wDIV) = 1, Val(data(4)), If(CDbl(wDIV) = 2, Val(data(14)), If(CDbl(wDIV) = 3, Val(data(24)), If(CDbl(wDIV) = 4, Val(data(34)), If(CDbl(wDIV) = 5, Val(data(44)), If(CDbl(wDIV) = 6, Val(data(54)), If(CDbl(wDIV) = 7, Val(data(64)), If(CDbl(wDIV) = 8, Val(arytyuma(4)), If(CDbl(wDIV) = 9, Val(arytyuma(14)), If(CDbl(wDIV) = 10, Val(arytyumb(4)), If(CDbl(wDIV) = 11, Val(arytyumb(14)), If(CDbl(wDIV) = 12, Val(arytyumb(24)), If(CDbl(wDIV) = 13, Val(arytyumb(34)), If(CDbl(wDIV) = 14, Val(arytyumb(44)), If(CDbl(wDIV) = 15, Val(arytyumb(54)), If(CDbl(wDIV) = 16, Val(arytyumb(64)), If(CDbl(wDIV) = 17, Val(arytyumc(4)), If(CDbl(wDIV) = 18, Val(arytyumc(14)), 0)))))))))))))))))))
                                sql += "," + CStr(If(CDbl(wDIV) = 1, Val(data(5)), If(CDbl(wDIV) = 2, Val(data(15)), If(CDbl(wDIV) = 3, Val(data(25)), If(CDbl(wDIV) = 4, Val(data(35)), If(CDbl(wDIV) = 5, Val(data(45)), If(CDbl(wDIV) = 6, Val(data(55)), If(CDbl(wDIV) = 7, Val(data(65)), If(CDbl(wDIV) = 8, Val(arytyuma(5)), If(CDbl(wDIV) = 9, Val(arytyuma(15)), If(CDbl(wDIV) = 10, Val(arytyumb(5)), If(CDbl(wDIV) = 11, Val(arytyumb(15)), If(CDbl(wDIV) = 12, Val(arytyumb(25)), If(CDbl(wDIV) = 13, Val(arytyumb(35)), If(CDbl(wDIV) = 14, Val(arytyumb(45)), If(CDbl(wDIV) = 15, Val(arytyumb(55)), If(CDbl(wDIV) = 16, Val(arytyumb(65)), If(CDbl(wDIV) = 17, Val(arytyumc(5)), If(CDbl(wDIV) = 18, Val(arytyumc(15)), 0)))))))))))))))))))
                                sql += "," + CStr(If(CDbl(wDIV) = 1, Val(data(6)), If(CDbl(wDIV) = 2, Val(data(16)), If(CDbl(wDIV) = 3, Val(data(26)), If(CDbl(wDIV) = 4, Val(data(36)), If(CDbl(wDIV) = 5, Val(data(46)), If(CDbl(wDIV) = 6, Val(data(56)), If(CDbl(wDIV) = 7, Val(data(66)), If(CDbl(wDIV) = 8, Val(arytyuma(6)), If(CDbl(wDIV) = 9, Val(arytyuma(16)), If(CDbl(wDIV) = 10, Val(arytyumb(6)), If(CDbl(wDIV) = 11, Val(arytyumb(16)), If(CDbl(wDIV) = 12, Val(arytyumb(26)), If(CDbl(wDIV) = 13, Val(arytyumb(36)), If(CDbl(wDIV) = 14, Val(arytyumb(46)), If(CDbl(wDIV) = 15, Val(arytyumb(56)), If(CDbl(wDIV) = 16, Val(arytyumb(66)), If(CDbl(wDIV) = 17, Val(arytyumc(6)), If(CDbl(wDIV) = 18, Val(arytyumc(16)), 0)))))))))))))))))))
                                ' J0017 takes offset 7 divided by 100000, the same scaling as in
                                ' the update.
                                sql += "," + CStr(If(CDbl(wDIV) = 1, Val(data(7)) / 100000, If(CDbl(wDIV) = 2, Val(data(17)) / 100000, If(CDbl(wDIV) = 3, Val(data(27)) / 100000, If(CDbl(wDIV) = 4, Val(data(37)) / 100000, If(CDbl(wDIV) = 5, Val(data(47)) / 100000, If(CDbl(wDIV) = 6, Val(data(57)) / 100000, If(CDbl(wDIV) = 7, Val(data(67)) / 100000, If(CDbl(wDIV) = 8, Val(arytyuma(7)) / 100000, If(CDbl(wDIV) = 9, Val(arytyuma(17)) / 100000, If(CDbl(wDIV) = 10, Val(arytyumb(7)) / 100000, If(CDbl(wDIV) = 11, Val(arytyumb(17)) / 100000, If(CDbl(wDIV) = 12, Val(arytyumb(27)) / 100000, If(CDbl(wDIV) = 13, Val(arytyumb(37)) / 100000, If(CDbl(wDIV) = 14, Val(arytyumb(47)) / 100000, If(CDbl(wDIV) = 15, Val(arytyumb(57)) / 100000, If(CDbl(wDIV) = 16, Val(arytyumb(67)) / 100000, If(CDbl(wDIV) = 17, Val(arytyumc(7)) / 100000, If(CDbl(wDIV) = 18, Val(arytyumc(17)) / 100000, 0)))))))))))))))))))
                                sql += "," + CStr(If(CDbl(wDIV) = 1, Val(data(8)), If(CDbl(wDIV) = 2, Val(data(18)), If(CDbl(wDIV) = 3, Val(data(28)), If(CDbl(wDIV) = 4, Val(data(38)), If(CDbl(wDIV) = 5, Val(data(48)), If(CDbl(wDIV) = 6, Val(data(58)), If(CDbl(wDIV) = 7, Val(data(68)), If(CDbl(wDIV) = 8, Val(arytyuma(8)), If(CDbl(wDIV) = 9, Val(arytyuma(18)), If(CDbl(wDIV) = 10, Val(arytyumb(8)), If(CDbl(wDIV) = 11, Val(arytyumb(18)), If(CDbl(wDIV) = 12, Val(arytyumb(28)), If(CDbl(wDIV) = 13, Val(arytyumb(38)), If(CDbl(wDIV) = 14, Val(arytyumb(48)), If(CDbl(wDIV) = 15, Val(arytyumb(58)), If(CDbl(wDIV) = 16, Val(arytyumb(68)), If(CDbl(wDIV) = 17, Val(arytyumc(8)), If(CDbl(wDIV) = 18, Val(arytyumc(18)), 0)))))))))))))))))))
                                sql += "," + CStr(If(CDbl(wDIV) = 1, Val(data(9)), If(CDbl(wDIV) = 2, Val(data(19)), If(CDbl(wDIV) = 3, Val(data(29)), If(CDbl(wDIV) = 4, Val(data(39)), If(CDbl(wDIV) = 5, Val(data(49)), If(CDbl(wDIV) = 6, Val(data(59)), If(CDbl(wDIV) = 7, Val(data(69)), If(CDbl(wDIV) = 8, Val(arytyuma(9)), If(CDbl(wDIV) = 9, Val(arytyuma(19)), If(CDbl(wDIV) = 10, Val(arytyumb(9)), If(CDbl(wDIV) = 11, Val(arytyumb(19)), If(CDbl(wDIV) = 12, Val(arytyumb(29)), If(CDbl(wDIV) = 13, Val(arytyumb(39)), If(CDbl(wDIV) = 14, Val(arytyumb(49)), If(CDbl(wDIV) = 15, Val(arytyumb(59)), If(CDbl(wDIV) = 16, Val(arytyumb(69)), If(CDbl(wDIV) = 17, Val(arytyumc(9)), If(CDbl(wDIV) = 18, Val(arytyumc(19)), 0)))))))))))))))))))
                                ' SEL is inserted as 0, matching the update.
                                sql += "," + CStr(0)
                                ' CDATE is quoted date text, as in the update.
                                sql += ", '" + CStr(Date.Today) + "'"

                                ' This closes the VALUES list that was opened after the 22 column
                                ' names.
                                sql += ")"


                                ' The insert runs once for a key that had nothing to update. Any
                                ' later matching row with the same key in the same pass takes the
                                ' update path instead.
                                Dim hInsCount As Integer = dbj.ExecuteSql5(sql)

                            End If

                        End If

                    End If

                Next

            Next

        Catch ex As Exception

            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception. This method does not roll back statements that already ran before
            ' the failure.
            Throw New Exception("DJIY07026F11 " & ex.Message, ex)

        End Try
        ' This is reached only after all 18 DIV passes complete without an exception, even if no
        ' row matched and nothing was written.
        DJIY07026F11 = True
    End Function


End Class
