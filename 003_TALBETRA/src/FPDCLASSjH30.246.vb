' Copies rows of the in-memory table JISYFDW2 into table JISY08F211, one record per row and per
' division 19 to 25. DJIY08032F13 loops over the divisions on the outside and over the rows
' inside. It keeps rows whose column 7 is "Y08032F", whose column 3 is "05" and whose year falls
' in the given range, and it skips insurers for which ワーク有 is false. Each record is keyed by a
' CHKKEY built from year, prefecture, insurer and division. An UPDATE on that key runs first, and
' an INSERT follows only when ExecuteSql5 reports no rows.
Partial Public Class FPDCLASSjH30

    '事業状況（実施状況等）
    Public Function DJIY08032F13(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Returns False only when JISYFDW2 is Nothing; any exception is rethrown, so the function
        ' returns either True or nothing.
        DJIY08032F13 = False
        Try
            If JISYFDW2 Is Nothing Then
                DJIY08032F13 = False
                Exit Function
            End If

            Dim strSQL As String = ""
            Dim div As Integer

            ' The division is the outer loop, so each row of JISYFDW2 is scanned seven times and
            ' can give up to seven records, told apart by the last two digits of CHKKEY.
            For div = 19 To 25 '事業区分
                Dim i As Integer

                ' JISYFDW2 is indexed (column, row), so its second dimension counts the rows.
                For i = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first row with an empty column 0 ends the scan for this division, so
                    ' rows after such a gap are never read.
                    If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                        Exit For
                    End If
                    ' Column 0 holds a year offset from 2000; for example "18" gives 2018 and w年月日
                    ' "20180101". Val reads text without leading digits as 0, which gives 2000.
                    Dim w年月日 = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101" '年度
                    ' The parsed date is stored in a String, so w年度 holds the date as text in the
                    ' current culture's format. It is compared as text with the range arguments
                    ' and written as NENDO, so the bounds passed in must use the same format.
                    Dim w年度 As String = DateTime.Parse(w年月日.Substring(0, 4) & "/" & w年月日.Substring(4, 2) & "/" & w年月日.Substring(6, 2)) '年度
                    Dim w都道府県番号, w事業区分, w区分CHKKEY, w事業CD() As String, w事業区分CD As String

                    ' Only rows of kind "Y08032F" with "05" in column 3 are stored, and only when
                    ' their year text lies within the inclusive range.
                    If JISYFDW2(7, i) = "Y08032F" And JISYFDW2(3, i) = "05" And
                                                     w年度 >= g開始年度 And w年度 <= g終了年度 Then
                        w都道府県番号 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        w事業区分 = CStr(div)
                        ' For example, 2018, "13", "123" and 19 give "20180000001312319". The
                        ' insurer code goes into the key as three digits, so "5" and "005" give the
                        ' same key.
                        w区分CHKKEY = DateTime.Parse(w年度).ToString("yyyy") & "000000" & w都道府県番号 & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(w事業区分).ToString("00")
                        ' Records are written only when ワーク有 returns True for the insurer code in
                        ' column 2, checked against 保険者マスタ with SEL=1.
                        If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") Then
                            ' Columns 8 to 87 become w事業CD indices 0 to 79. Each division reads a
                            ' block of nine values starting at (division − 19) × 9, so division 19
                            ' reads indices 0 to 8 and division 25 reads 54 to 62.
                            w事業CD = {JISYFDW2(8, i), JISYFDW2(9, i), JISYFDW2(10, i), JISYFDW2(11, i), JISYFDW2(12, i),
                               JISYFDW2(13, i), JISYFDW2(14, i), JISYFDW2(15, i), JISYFDW2(16, i), JISYFDW2(17, i),
                               JISYFDW2(18, i), JISYFDW2(19, i), JISYFDW2(20, i), JISYFDW2(21, i), JISYFDW2(22, i),
                               JISYFDW2(23, i), JISYFDW2(24, i), JISYFDW2(25, i), JISYFDW2(26, i), JISYFDW2(27, i),
                               JISYFDW2(28, i), JISYFDW2(29, i), JISYFDW2(30, i), JISYFDW2(31, i), JISYFDW2(32, i),
                               JISYFDW2(33, i), JISYFDW2(34, i), JISYFDW2(35, i), JISYFDW2(36, i), JISYFDW2(37, i),
                               JISYFDW2(38, i), JISYFDW2(39, i), JISYFDW2(40, i), JISYFDW2(41, i), JISYFDW2(42, i),
                               JISYFDW2(43, i), JISYFDW2(44, i), JISYFDW2(45, i), JISYFDW2(46, i), JISYFDW2(47, i),
                               JISYFDW2(48, i), JISYFDW2(49, i), JISYFDW2(50, i), JISYFDW2(51, i), JISYFDW2(52, i),
                               JISYFDW2(53, i), JISYFDW2(54, i), JISYFDW2(55, i), JISYFDW2(56, i), JISYFDW2(57, i),
                               JISYFDW2(58, i), JISYFDW2(59, i), JISYFDW2(60, i), JISYFDW2(61, i), JISYFDW2(62, i),
                               JISYFDW2(63, i), JISYFDW2(64, i), JISYFDW2(65, i), JISYFDW2(66, i), JISYFDW2(67, i),
                               JISYFDW2(68, i), JISYFDW2(69, i), JISYFDW2(70, i), JISYFDW2(71, i), JISYFDW2(72, i),
                               JISYFDW2(73, i), JISYFDW2(74, i), JISYFDW2(75, i), JISYFDW2(76, i), JISYFDW2(77, i),
                               JISYFDW2(78, i), JISYFDW2(79, i), JISYFDW2(80, i), JISYFDW2(81, i), JISYFDW2(82, i),
                               JISYFDW2(83, i), JISYFDW2(84, i), JISYFDW2(85, i), JISYFDW2(86, i), JISYFDW2(87, i)}
                            ' Offset 0 of the block is the business code. The same choice is
                            ' repeated inline for J0001 in both the UPDATE and the INSERT. w事業区分
                            ' is a String, so it is compared with each number as a number.
                            w事業区分CD = If(w事業区分 = 19, w事業CD(0), If(w事業区分 = 20, w事業CD(9), If(w事業区分 = 21, w事業CD(18), If(w事業区分 = 22, w事業CD(27), If(w事業区分 = 23, w事業CD(36), If(w事業区分 = 24, w事業CD(45), If(w事業区分 = 25, w事業CD(54), " ")))))))

                            '更新
                            strSQL = ""
                            ' The UPDATE rewrites every data column of the record with this CHKKEY
                            ' and resets SEL to 0. TCD, HCD and DIV are embedded without quotes.
                            strSQL += "UPDATE JISY08F211"
                            strSQL += "   SET "
                            strSQL += "NENDO = '" & w年度 & "'"
                            strSQL += ",TUKI = null"
                            strSQL += ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            strSQL += ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                            strSQL += ",DIV = " & div
                            strSQL += ",CHKKEY = '" & QuoteSqlText(w区分CHKKEY) & "'"
                            ' J0001 stores the trimmed code, while the slices below cut the
                            ' untrimmed w事業区分CD, so a leading space shifts every part.
                            strSQL += ",J0001 = '" & QuoteSqlText((If(w事業区分 = 19, w事業CD(0), If(w事業区分 = 20, w事業CD(9), If(w事業区分 = 21, w事業CD(18), If(w事業区分 = 22, w事業CD(27), If(w事業区分 = 23, w事業CD(36), If(w事業区分 = 24, w事業CD(45), If(w事業区分 = 25, w事業CD(54), " ")))))))).Trim) & "'" '事業区分
                            ' A non-blank code shorter than six characters gives shorter or empty
                            ' parts. For example, "010203" splits into "01", "02" and "03".
                            strSQL += ",J0002 = '" & QuoteSqlText((If(w事業区分CD.Trim <> "", Mid(w事業区分CD, 1, 2).Trim, ""))) & "'" '事業区分
                            strSQL += ",J0003 = '" & QuoteSqlText((If(w事業区分CD.Trim <> "", Mid(w事業区分CD, 3, 2).Trim, ""))) & "'" '事業区分
                            strSQL += ",J0004 = '" & QuoteSqlText((If(w事業区分CD.Trim <> "", Mid(w事業区分CD, 5, 2).Trim, ""))) & "'" '事業区分
                            ' w年月日 always has at least eight characters, so only a blank code
                            ' leads to the empty J0010.
                            If w年月日.Trim <> "" And w事業区分CD.Trim <> "" Then
                                ' The name comes from Refer on 附表事業名, matching this year's NENDO,
                                ' 区分 2 and the trimmed code. It is escaped before being embedded.
                                strSQL += ",J0010 = '" & QuoteSqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & QuoteSqlText(w事業区分CD.Trim()) & "'")) & "'" '事業区分
                            Else
                                strSQL += ",J0010 = " & "''"
                            End If
                            ' J0011 to J0015 take block offsets 1 to 5 through Val, which reads
                            ' leading digits and gives 0 for text without any. For example,
                            ' division 20 reads indices 10 to 14.
                            strSQL += ",J0011 = " & (If(w事業区分 = 19, Val(w事業CD(1)), If(w事業区分 = 20, Val(w事業CD(10)), If(w事業区分 = 21, Val(w事業CD(19)), If(w事業区分 = 22, Val(w事業CD(28)), If(w事業区分 = 23, Val(w事業CD(37)), If(w事業区分 = 24, Val(w事業CD(46)), If(w事業区分 = 25, Val(w事業CD(55)), 0))))))))
                            strSQL += ",J0012 = " & (If(w事業区分 = 19, Val(w事業CD(2)), If(w事業区分 = 20, Val(w事業CD(11)), If(w事業区分 = 21, Val(w事業CD(20)), If(w事業区分 = 22, Val(w事業CD(29)), If(w事業区分 = 23, Val(w事業CD(38)), If(w事業区分 = 24, Val(w事業CD(47)), If(w事業区分 = 25, Val(w事業CD(56)), 0))))))))
                            strSQL += ",J0013 = " & (If(w事業区分 = 19, Val(w事業CD(3)), If(w事業区分 = 20, Val(w事業CD(12)), If(w事業区分 = 21, Val(w事業CD(21)), If(w事業区分 = 22, Val(w事業CD(30)), If(w事業区分 = 23, Val(w事業CD(39)), If(w事業区分 = 24, Val(w事業CD(48)), If(w事業区分 = 25, Val(w事業CD(57)), 0))))))))
                            strSQL += ",J0014 = " & (If(w事業区分 = 19, Val(w事業CD(4)), If(w事業区分 = 20, Val(w事業CD(13)), If(w事業区分 = 21, Val(w事業CD(22)), If(w事業区分 = 22, Val(w事業CD(31)), If(w事業区分 = 23, Val(w事業CD(40)), If(w事業区分 = 24, Val(w事業CD(49)), If(w事業区分 = 25, Val(w事業CD(58)), 0))))))))
                            strSQL += ",J0015 = " & (If(w事業区分 = 19, Val(w事業CD(5)), If(w事業区分 = 20, Val(w事業CD(14)), If(w事業区分 = 21, Val(w事業CD(23)), If(w事業区分 = 22, Val(w事業CD(32)), If(w事業区分 = 23, Val(w事業CD(41)), If(w事業区分 = 24, Val(w事業CD(50)), If(w事業区分 = 25, Val(w事業CD(59)), 0))))))))
                            ' J0016 has no source column and is always 0.
                            strSQL += ",J0016 = " & "0"
                            ' J0017 takes offset 6 divided by 100000; for example "250000" becomes
                            ' 2.5.
                            strSQL += ",J0017 = " & (If(w事業区分 = 19, Val(w事業CD(6)) / 100000, If(w事業区分 = 20, Val(w事業CD(15)) / 100000, If(w事業区分 = 21, Val(w事業CD(24)) / 100000, If(w事業区分 = 22, Val(w事業CD(33)) / 100000, If(w事業区分 = 23, Val(w事業CD(42)) / 100000, If(w事業区分 = 24, Val(w事業CD(51)) / 100000, If(w事業区分 = 25, Val(w事業CD(60)) / 100000, 0))))))))
                            ' J0018 and J0019 take offsets 7 and 8 of the block.
                            strSQL += ",J0018 = " & (If(w事業区分 = 19, Val(w事業CD(7)), If(w事業区分 = 20, Val(w事業CD(16)), If(w事業区分 = 21, Val(w事業CD(25)), If(w事業区分 = 22, Val(w事業CD(34)), If(w事業区分 = 23, Val(w事業CD(43)), If(w事業区分 = 24, Val(w事業CD(52)), If(w事業区分 = 25, Val(w事業CD(61)), 0))))))))
                            strSQL += ",J0019 = " & (If(w事業区分 = 19, Val(w事業CD(8)), If(w事業区分 = 20, Val(w事業CD(17)), If(w事業区分 = 21, Val(w事業CD(26)), If(w事業区分 = 22, Val(w事業CD(35)), If(w事業区分 = 23, Val(w事業CD(44)), If(w事業区分 = 24, Val(w事業CD(53)), If(w事業区分 = 25, Val(w事業CD(62)), 0))))))))
                            strSQL += ",SEL = 0"
                            ' CDATE is today's date as text in the current culture's format.
                            strSQL += ",CDATE = '" & Date.Today & "'"
                            strSQL += " WHERE "
                            strSQL += "CHKKEY = '" & QuoteSqlText(w区分CHKKEY) & "'"
                            ' The result of ExecuteSql5 is used as a row count. Zero or less means
                            ' no record has this CHKKEY yet, so one is inserted. A later row with
                            ' the same year and insurer in this run overwrites the earlier record
                            ' through the UPDATE.
                            If dbj.ExecuteSql5(strSQL) <= 0 Then
                                strSQL = ""
                                ' The INSERT lists the same columns in the same order as the
                                ' UPDATE, and its values repeat the UPDATE's expressions, so both
                                ' blocks must be changed together.
                                strSQL += "Insert Into JISY08F211"
                                strSQL += "  ("
                                strSQL += "NENDO"
                                strSQL += ",TUKI"
                                strSQL += ",TCD"
                                strSQL += ",HCD"
                                strSQL += ",DIV"
                                strSQL += ",CHKKEY"
                                strSQL += ",J0001"
                                strSQL += ",J0002"
                                strSQL += ",J0003"
                                strSQL += ",J0004"
                                strSQL += ",J0010"
                                strSQL += ",J0011"
                                strSQL += ",J0012"
                                strSQL += ",J0013"
                                strSQL += ",J0014"
                                strSQL += ",J0015"
                                strSQL += ",J0016"
                                strSQL += ",J0017"
                                strSQL += ",J0018"
                                strSQL += ",J0019"
                                strSQL += ",SEL"
                                strSQL += ",CDATE"
                                strSQL += ") Values  ("
                                strSQL += " '" & w年度 & "'"
                                ' TUKI is null here, as it is in the UPDATE.
                                strSQL += ", null"
                                strSQL += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                ' HCD is padded to three digits here too, so it matches the
                                ' insurer part of CHKKEY.
                                strSQL += "," & Val(JISYFDW2(2, i)).ToString("000")
                                strSQL += "," & div
                                strSQL += ",'" & QuoteSqlText(w区分CHKKEY) & "'"
                                strSQL += ", '" & QuoteSqlText((If(w事業区分 = 19, w事業CD(0), If(w事業区分 = 20, w事業CD(9), If(w事業区分 = 21, w事業CD(18), If(w事業区分 = 22, w事業CD(27), If(w事業区分 = 23, w事業CD(36), If(w事業区分 = 24, w事業CD(45), If(w事業区分 = 25, w事業CD(54), " ")))))))).Trim) & "'" '事業区分
                                strSQL += ",'" & QuoteSqlText((If(w事業区分CD.Trim <> "", Mid(w事業区分CD, 1, 2).Trim, ""))) & "'" '事業区分
                                strSQL += ",'" & QuoteSqlText((If(w事業区分CD.Trim <> "", Mid(w事業区分CD, 3, 2).Trim, ""))) & "'" '事業区分
                                strSQL += ",'" & QuoteSqlText((If(w事業区分CD.Trim <> "", Mid(w事業区分CD, 5, 2).Trim, ""))) & "'" '事業区分
                                If w年月日.Trim <> "" And w事業区分CD.Trim <> "" Then
                                    strSQL += ", '" & QuoteSqlText(Refer("附表事業名", "中名称", "NENDO='" & w年度 & "' AND 区分=2 AND CD='" & QuoteSqlText(w事業区分CD.Trim()) & "'")) & "'" '事業区分
                                Else
                                    strSQL += ",''"
                                End If
                                strSQL += "," & (If(w事業区分 = 19, Val(w事業CD(1)), If(w事業区分 = 20, Val(w事業CD(10)), If(w事業区分 = 21, Val(w事業CD(19)), If(w事業区分 = 22, Val(w事業CD(28)), If(w事業区分 = 23, Val(w事業CD(37)), If(w事業区分 = 24, Val(w事業CD(46)), If(w事業区分 = 25, Val(w事業CD(55)), 0))))))))
                                strSQL += "," & (If(w事業区分 = 19, Val(w事業CD(2)), If(w事業区分 = 20, Val(w事業CD(11)), If(w事業区分 = 21, Val(w事業CD(20)), If(w事業区分 = 22, Val(w事業CD(29)), If(w事業区分 = 23, Val(w事業CD(38)), If(w事業区分 = 24, Val(w事業CD(47)), If(w事業区分 = 25, Val(w事業CD(56)), 0))))))))
                                strSQL += "," & (If(w事業区分 = 19, Val(w事業CD(3)), If(w事業区分 = 20, Val(w事業CD(12)), If(w事業区分 = 21, Val(w事業CD(21)), If(w事業区分 = 22, Val(w事業CD(30)), If(w事業区分 = 23, Val(w事業CD(39)), If(w事業区分 = 24, Val(w事業CD(48)), If(w事業区分 = 25, Val(w事業CD(57)), 0))))))))
                                strSQL += "," & (If(w事業区分 = 19, Val(w事業CD(4)), If(w事業区分 = 20, Val(w事業CD(13)), If(w事業区分 = 21, Val(w事業CD(22)), If(w事業区分 = 22, Val(w事業CD(31)), If(w事業区分 = 23, Val(w事業CD(40)), If(w事業区分 = 24, Val(w事業CD(49)), If(w事業区分 = 25, Val(w事業CD(58)), 0))))))))
                                strSQL += "," & (If(w事業区分 = 19, Val(w事業CD(5)), If(w事業区分 = 20, Val(w事業CD(14)), If(w事業区分 = 21, Val(w事業CD(23)), If(w事業区分 = 22, Val(w事業CD(32)), If(w事業区分 = 23, Val(w事業CD(41)), If(w事業区分 = 24, Val(w事業CD(50)), If(w事業区分 = 25, Val(w事業CD(59)), 0))))))))
                                strSQL += "," & "0"
                                ' Same scaling as J0017 in the UPDATE: offset 6 divided by 100000.
                                strSQL += "," & (If(w事業区分 = 19, Val(w事業CD(6)) / 100000, If(w事業区分 = 20, Val(w事業CD(15)) / 100000, If(w事業区分 = 21, Val(w事業CD(24)) / 100000, If(w事業区分 = 22, Val(w事業CD(33)) / 100000, If(w事業区分 = 23, Val(w事業CD(42)) / 100000, If(w事業区分 = 24, Val(w事業CD(51)) / 100000, If(w事業区分 = 25, Val(w事業CD(60)) / 100000, 0))))))))
                                strSQL += "," & (If(w事業区分 = 19, Val(w事業CD(7)), If(w事業区分 = 20, Val(w事業CD(16)), If(w事業区分 = 21, Val(w事業CD(25)), If(w事業区分 = 22, Val(w事業CD(34)), If(w事業区分 = 23, Val(w事業CD(43)), If(w事業区分 = 24, Val(w事業CD(52)), If(w事業区分 = 25, Val(w事業CD(61)), 0))))))))
                                strSQL += "," & (If(w事業区分 = 19, Val(w事業CD(8)), If(w事業区分 = 20, Val(w事業CD(17)), If(w事業区分 = 21, Val(w事業CD(26)), If(w事業区分 = 22, Val(w事業CD(35)), If(w事業区分 = 23, Val(w事業CD(44)), If(w事業区分 = 24, Val(w事業CD(53)), If(w事業区分 = 25, Val(w事業CD(62)), 0))))))))
                                ' New records start with SEL 0, matching the value the UPDATE
                                ' writes.
                                strSQL += "," & "0"
                                strSQL += ", '" & Date.Today & "'"
                                strSQL += ")"
                                dbj.ExecuteSql5(strSQL)
                            End If
                        End If

                    End If

                Next

            Next

        Catch ex As Exception
            ' The exception is rethrown with the function name prefixed and the original kept as
            ' the inner exception, so the caller can tell which function failed.
            Throw New Exception("DJIY08032F13 " & ex.Message, ex)
        End Try
        ' Reached when both loops finish, including when no row matched.
        DJIY08032F13 = True
    End Function


End Class
