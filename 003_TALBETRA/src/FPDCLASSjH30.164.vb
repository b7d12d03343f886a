' Copies the records held in the two-dimensional work array JISYFDW2 into table JISY08KF731,
' writing one row per qualifying record for each division from 1 to 18. A record qualifies when
' its format matches, its field 3 is "01" and its year falls within the requested range. Divisions
' 1–7 take their ten-field block from the record itself. Divisions 8–18 take it from companion REC
' 02, 03 and 04 records fetched through ワーク参照1. Each row is first written as an UPDATE keyed on
' KBN and a built CHKKEY, and an INSERT with the same values follows when the update finds no row,
' so a rerun with the same inputs overwrites its earlier rows. Errors are rethrown with the method
' name and 区分 added, and False is returned only when the work array is missing.
Partial Public Class FPDCLASSjH30

    Public Function DJIY070311F11(ByVal g開始年度 As String, ByVal g終了年度 As String,
                                  ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal g様式 As String,
                                  ByVal g区分 As String) As Boolean
        ' Starts as False, so an early exit before the final assignment reports failure.
        DJIY070311F11 = False

        Try
            ' With no work array there is nothing to copy, and the method returns False instead of
            ' throwing.
            If JISYFDW2 Is Nothing Then
                DJIY070311F11 = False
                Exit Function
            End If

            Dim SQLSTR As String = ""
            Dim iDiv As Integer

            ' Division is the outer loop, so every record is scanned 18 times and the companion
            ' lookups repeat for each division. All division 1 rows are written before any
            ' division 2 row.
            For iDiv = 1 To 18

                ' Dimension 1 indexes records and dimension 0 indexes fields, so JISYFDW2(f, j) is
                ' field f of record j.
                For j = 0 To JISYFDW2.GetLength(1) - 1

                    ' A missing or empty year field marks the end of the used records, and any
                    ' record after the first such column is ignored.
                    If JISYFDW2(0, j) Is Nothing Then
                        Exit For
                    End If
                    If JISYFDW2(0, j) = "" Then
                        Exit For
                    End If

                    ' DATA(k) holds field k+8, which gives 80 values arranged as seven blocks of
                    ' ten for divisions 1–7. Offset 0 of each block is the code and offsets 1–9
                    ' feed J0011–J0019. Only DATA(0) to DATA(69) are read below.
                    Dim DATA() As String = {JISYFDW2(8, j), JISYFDW2(9, j), JISYFDW2(10, j), JISYFDW2(11, j), JISYFDW2(12, j), JISYFDW2(13, j),
                          JISYFDW2(14, j), JISYFDW2(15, j), JISYFDW2(16, j), JISYFDW2(17, j), JISYFDW2(18, j), JISYFDW2(19, j),
                          JISYFDW2(20, j), JISYFDW2(21, j), JISYFDW2(22, j), JISYFDW2(23, j), JISYFDW2(24, j), JISYFDW2(25, j),
                          JISYFDW2(26, j), JISYFDW2(27, j), JISYFDW2(28, j), JISYFDW2(29, j), JISYFDW2(30, j), JISYFDW2(31, j),
                          JISYFDW2(32, j), JISYFDW2(33, j), JISYFDW2(34, j), JISYFDW2(35, j), JISYFDW2(36, j), JISYFDW2(37, j),
                          JISYFDW2(38, j), JISYFDW2(39, j), JISYFDW2(40, j), JISYFDW2(41, j), JISYFDW2(42, j), JISYFDW2(43, j),
                          JISYFDW2(44, j), JISYFDW2(45, j), JISYFDW2(46, j), JISYFDW2(47, j), JISYFDW2(48, j), JISYFDW2(49, j),
                          JISYFDW2(50, j), JISYFDW2(51, j), JISYFDW2(52, j), JISYFDW2(53, j), JISYFDW2(54, j), JISYFDW2(55, j),
                          JISYFDW2(56, j), JISYFDW2(57, j), JISYFDW2(58, j), JISYFDW2(59, j), JISYFDW2(60, j), JISYFDW2(61, j),
                          JISYFDW2(62, j), JISYFDW2(63, j), JISYFDW2(64, j), JISYFDW2(65, j), JISYFDW2(66, j), JISYFDW2(67, j),
                          JISYFDW2(68, j), JISYFDW2(69, j), JISYFDW2(70, j), JISYFDW2(71, j), JISYFDW2(72, j), JISYFDW2(73, j),
                          JISYFDW2(74, j), JISYFDW2(75, j), JISYFDW2(76, j), JISYFDW2(77, j), JISYFDW2(78, j), JISYFDW2(79, j),
                          JISYFDW2(80, j), JISYFDW2(81, j), JISYFDW2(82, j), JISYFDW2(83, j), JISYFDW2(84, j), JISYFDW2(85, j),
                          JISYFDW2(86, j), JISYFDW2(87, j)}

                    Dim fYMD As String
                    Dim fNEN As String
                    Dim fKEY As String
                    Dim fTCD As String
                    Dim fDIV As String
                    Dim fKBN As String

                    ' Field 0 is a year offset from 2000, so "23" gives 2023 and fYMD "20230101".
                    ' Non-numeric text gives Val 0 and "20000101".
                    fYMD = (Val(JISYFDW2(0, j)) + 2000).ToString("0000") + "0101"
                    ' fNEN is the parsed date turned back into text by CStr, so its form follows
                    ' the current culture. The range test below compares it with the bounds as
                    ' strings, so the bounds must be given in that same text form.
                    fNEN = CStr(DateTime.Parse(fYMD.Substring(0, 4) + "/" + fYMD.Substring(4, 2) + "/" + fYMD.Substring(6, 2)))

                    ' Only REC 01 records (field 3) of the requested format (field 7) inside the
                    ' year range produce rows. REC 02–04 records are reached only through the
                    ' lookups below.
                    If JISYFDW2(7, j) = g様式 And JISYFDW2(3, j) = "01" And fNEN >= g開始年度 And fNEN <= g終了年度 Then

                        fTCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        fDIV = CStr(iDiv)
                        fKBN = g区分
                        ' CHKKEY joins the year, six zeros, the prefecture value, the 3-digit code
                        ' from field 2 and the 2-digit division. For example, year 2023, TCD "13",
                        ' field 2 "5" and division 4 give "20230000001300504". It is the match key
                        ' for the UPDATE, so every part must stay the same between runs for rows
                        ' to be overwritten.
                        fKEY = DateTime.Parse(fNEN).ToString("yyyy") + "000000" + fTCD + Val(JISYFDW2(2, j)).ToString("000") + Integer.Parse(fDIV).ToString("00")

                        ' Rows are written only when ワーク有 returns True for the code in field 2
                        ' against 保険者マスタ with the SEL=1 condition. Otherwise this record
                        ' contributes nothing for the current division.
                        If ワーク有(JISYFDW2(2, j), "保険者マスタ", "HCD", "SEL=1") Then
                            ' The three lookups fetch the companion REC 02, 03 and 04 records that
                            ' share this record's format, year, TCD and HCD, passing j+1 as the
                            ' last argument. rRYO feeds divisions 8–9, rHOM feeds 10–16 and rKAG
                            ' feeds 17–18.
                            Dim rRYO() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" + g様式 + " AND REC=02 AND NENDO=" + JISYFDW2(0, j) + " AND TCD=" + JISYFDW2(1, j) + " AND HCD=" + JISYFDW2(2, j), j + 1)
                            Dim rHOM() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" + g様式 + " AND REC=03 AND NENDO=" + JISYFDW2(0, j) + " AND TCD=" + JISYFDW2(1, j) + " AND HCD=" + JISYFDW2(2, j), j + 1)
                            Dim rKAG() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" + g様式 + " AND REC=04 AND NENDO=" + JISYFDW2(0, j) + " AND TCD=" + JISYFDW2(1, j) + " AND HCD=" + JISYFDW2(2, j), j + 1)

                            ' JIG is offset 0 of the division's ten-field block. Division d reads
                            ' DATA(10*(d-1)) for 1–7, rRYO(10*(d-8)) for 8–9, rHOM(10*(d-10)) for
                            ' 10–16 and rKAG(10*(d-17)) for 17–18, so division 12 reads rHOM(20).
                            ' Only the chosen branch is evaluated, so a companion array is indexed
                            ' only for its own divisions. fDIV is text and is converted for each
                            ' numeric comparison.
                            Dim JIG = If(fDIV = 1, DATA(0), If(fDIV = 2, DATA(10), If(fDIV = 3, DATA(20), If(fDIV = 4, DATA(30), If(fDIV = 5, DATA(40), If(fDIV = 6, DATA(50), If(fDIV = 7, DATA(60), If(fDIV = 8, rRYO(0), If(fDIV = 9, rRYO(10), If(fDIV = 10, rHOM(0), If(fDIV = 11, rHOM(10), If(fDIV = 12, rHOM(20), If(fDIV = 13, rHOM(30), If(fDIV = 14, rHOM(40), If(fDIV = 15, rHOM(50), If(fDIV = 16, rHOM(60), If(fDIV = 17, rKAG(0), If(fDIV = 18, rKAG(10), " "))))))))))))))))))

                            ' The UPDATE sets every column, the key columns included, so an
                            ' existing row ends up with the same values the INSERT below would
                            ' create.
                            SQLSTR = ""
                            SQLSTR += "UPDATE JISY08KF731"
                            SQLSTR += "   SET "
                            SQLSTR += "NENDO = '" + fNEN + "'"
                            SQLSTR += ",TUKI = null"
                            SQLSTR += ",TCD = " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            ' HCD is the 3-digit form of field 2, the same text that is embedded
                            ' in CHKKEY, so "7" becomes 007.
                            SQLSTR += ",HCD = " + Val(JISYFDW2(2, j)).ToString("000")
                            SQLSTR += ",DIV = " + CStr(iDiv)
                            SQLSTR += ",KBN = '" + g区分 + "'"
                            SQLSTR += ",CHKKEY = '" + fKEY + "'"
                            ' Single quotes are doubled in every text value so that the SQL string
                            ' literal stays closed.
                            SQLSTR += ",J0001 = '" + JIG.Trim.Replace("'", "''") + "'"
                            ' J0002–J0004 split the untrimmed code into two-character pieces at
                            ' positions 1, 3 and 5, so "010203" gives "01", "02" and "03". A
                            ' shorter code yields shorter or empty pieces, and a blank code leaves
                            ' all three empty.
                            SQLSTR += ",J0002 = '" + If(JIG.Trim <> "", Mid(JIG, 1, 2).Trim.Replace("'", "''"), "") + "'"
                            SQLSTR += ",J0003 = '" + If(JIG.Trim <> "", Mid(JIG, 3, 2).Trim.Replace("'", "''"), "") + "'"
                            SQLSTR += ",J0004 = '" + If(JIG.Trim <> "", Mid(JIG, 5, 2).Trim.Replace("'", "''"), "") + "'"
                            ' fYMD always has eight characters here, so only a blank code selects
                            ' the empty name.
                            If fYMD.Trim <> "" And JIG.Trim <> "" Then
                                ' J0010 is the 中名称 that Refer returns from 附表事業名 for this year
                                ' text, 区分 2 and the trimmed code. The result is quote-doubled
                                ' again before it is embedded.
                                SQLSTR += ",J0010 = '" + Replace(Refer("附表事業名", "中名称", "NENDO='" + fNEN + "' AND 区分=2 AND CD='" + JIG.Trim.Replace("'", "''") + "'"), "'", "''") + "'"
                            Else
                                SQLSTR += ",J0010 = ''"
                            End If
                            ' J0011–J0019 take offsets 1–9 of the same block chosen for JIG, each
                            ' passed through Val, so blank or non-numeric text becomes 0. The
                            ' trailing 0 applies only to a division outside 1–18, which the loop
                            ' never produces.
                            SQLSTR += ",J0011 = " + CStr(If(fDIV = 1, Val(DATA(1)), If(fDIV = 2, Val(DATA(11)), If(fDIV = 3, Val(DATA(21)), If(fDIV = 4, Val(DATA(31)), If(fDIV = 5, Val(DATA(41)), If(fDIV = 6, Val(DATA(51)), If(fDIV = 7, Val(DATA(61)), If(fDIV = 8, Val(rRYO(1)), If(fDIV = 9, Val(rRYO(11)), If(fDIV = 10, Val(rHOM(1)), If(fDIV = 11, Val(rHOM(11)), If(fDIV = 12, Val(rHOM(21)), If(fDIV = 13, Val(rHOM(31)), If(fDIV = 14, Val(rHOM(41)), If(fDIV = 15, Val(rHOM(51)), If(fDIV = 16, Val(rHOM(61)), If(fDIV = 17, Val(rKAG(1)), If(fDIV = 18, Val(rKAG(11)), 0)))))))))))))))))))
                            SQLSTR += ",J0012 = " + CStr(If(fDIV = 1, Val(DATA(2)), If(fDIV = 2, Val(DATA(12)), If(fDIV = 3, Val(DATA(22)), If(fDIV = 4, Val(DATA(32)), If(fDIV = 5, Val(DATA(42)), If(fDIV = 6, Val(DATA(52)), If(fDIV = 7, Val(DATA(62)), If(fDIV = 8, Val(rRYO(2)), If(fDIV = 9, Val(rRYO(12)), If(fDIV = 10, Val(rHOM(2)), If(fDIV = 11, Val(rHOM(12)), If(fDIV = 12, Val(rHOM(22)), If(fDIV = 13, Val(rHOM(32)), If(fDIV = 14, Val(rHOM(42)), If(fDIV = 15, Val(rHOM(52)), If(fDIV = 16, Val(rHOM(62)), If(fDIV = 17, Val(rKAG(2)), If(fDIV = 18, Val(rKAG(12)), 0)))))))))))))))))))
                            SQLSTR += ",J0013 = " + CStr(If(fDIV = 1, Val(DATA(3)), If(fDIV = 2, Val(DATA(13)), If(fDIV = 3, Val(DATA(23)), If(fDIV = 4, Val(DATA(33)), If(fDIV = 5, Val(DATA(43)), If(fDIV = 6, Val(DATA(53)), If(fDIV = 7, Val(DATA(63)), If(fDIV = 8, Val(rRYO(3)), If(fDIV = 9, Val(rRYO(13)), If(fDIV = 10, Val(rHOM(3)), If(fDIV = 11, Val(rHOM(13)), If(fDIV = 12, Val(rHOM(23)), If(fDIV = 13, Val(rHOM(33)), If(fDIV = 14, Val(rHOM(43)), If(fDIV = 15, Val(rHOM(53)), If(fDIV = 16, Val(rHOM(63)), If(fDIV = 17, Val(rKAG(3)), If(fDIV = 18, Val(rKAG(13)), 0)))))))))))))))))))
                            SQLSTR += ",J0014 = " + CStr(If(fDIV = 1, Val(DATA(4)), If(fDIV = 2, Val(DATA(14)), If(fDIV = 3, Val(DATA(24)), If(fDIV = 4, Val(DATA(34)), If(fDIV = 5, Val(DATA(44)), If(fDIV = 6, Val(DATA(54)), If(fDIV = 7, Val(DATA(64)), If(fDIV = 8, Val(rRYO(4)), If(fDIV = 9, Val(rRYO(14)), If(fDIV = 10, Val(rHOM(4)), If(fDIV = 11, Val(rHOM(14)), If(fDIV = 12, Val(rHOM(24)), If(fDIV = 13, Val(rHOM(34)), If(fDIV = 14, Val(rHOM(44)), If(fDIV = 15, Val(rHOM(54)), If(fDIV = 16, Val(rHOM(64)), If(fDIV = 17, Val(rKAG(4)), If(fDIV = 18, Val(rKAG(14)), 0)))))))))))))))))))
                            SQLSTR += ",J0015 = " + CStr(If(fDIV = 1, Val(DATA(5)), If(fDIV = 2, Val(DATA(15)), If(fDIV = 3, Val(DATA(25)), If(fDIV = 4, Val(DATA(35)), If(fDIV = 5, Val(DATA(45)), If(fDIV = 6, Val(DATA(55)), If(fDIV = 7, Val(DATA(65)), If(fDIV = 8, Val(rRYO(5)), If(fDIV = 9, Val(rRYO(15)), If(fDIV = 10, Val(rHOM(5)), If(fDIV = 11, Val(rHOM(15)), If(fDIV = 12, Val(rHOM(25)), If(fDIV = 13, Val(rHOM(35)), If(fDIV = 14, Val(rHOM(45)), If(fDIV = 15, Val(rHOM(55)), If(fDIV = 16, Val(rHOM(65)), If(fDIV = 17, Val(rKAG(5)), If(fDIV = 18, Val(rKAG(15)), 0)))))))))))))))))))
                            SQLSTR += ",J0016 = " + CStr(If(fDIV = 1, Val(DATA(6)), If(fDIV = 2, Val(DATA(16)), If(fDIV = 3, Val(DATA(26)), If(fDIV = 4, Val(DATA(36)), If(fDIV = 5, Val(DATA(46)), If(fDIV = 6, Val(DATA(56)), If(fDIV = 7, Val(DATA(66)), If(fDIV = 8, Val(rRYO(6)), If(fDIV = 9, Val(rRYO(16)), If(fDIV = 10, Val(rHOM(6)), If(fDIV = 11, Val(rHOM(16)), If(fDIV = 12, Val(rHOM(26)), If(fDIV = 13, Val(rHOM(36)), If(fDIV = 14, Val(rHOM(46)), If(fDIV = 15, Val(rHOM(56)), If(fDIV = 16, Val(rHOM(66)), If(fDIV = 17, Val(rKAG(6)), If(fDIV = 18, Val(rKAG(16)), 0)))))))))))))))))))
                            ' J0017 is the only value scaled down by 100000, so a stored "1234567"
                            ' is written as 12.34567.
                            SQLSTR += ",J0017 = " + CStr(If(fDIV = 1, Val(DATA(7)) / 100000, If(fDIV = 2, Val(DATA(17)) / 100000, If(fDIV = 3, Val(DATA(27)) / 100000, If(fDIV = 4, Val(DATA(37)) / 100000, If(fDIV = 5, Val(DATA(47)) / 100000, If(fDIV = 6, Val(DATA(57)) / 100000, If(fDIV = 7, Val(DATA(67)) / 100000, If(fDIV = 8, Val(rRYO(7)) / 100000, If(fDIV = 9, Val(rRYO(17)) / 100000, If(fDIV = 10, Val(rHOM(7)) / 100000, If(fDIV = 11, Val(rHOM(17)) / 100000, If(fDIV = 12, Val(rHOM(27)) / 100000, If(fDIV = 13, Val(rHOM(37)) / 100000, If(fDIV = 14, Val(rHOM(47)) / 100000, If(fDIV = 15, Val(rHOM(57)) / 100000, If(fDIV = 16, Val(rHOM(67)) / 100000, If(fDIV = 17, Val(rKAG(7)) / 100000, If(fDIV = 18, Val(rKAG(17)) / 100000, 0)))))))))))))))))))
                            SQLSTR += ",J0018 = " + CStr(If(fDIV = 1, Val(DATA(8)), If(fDIV = 2, Val(DATA(18)), If(fDIV = 3, Val(DATA(28)), If(fDIV = 4, Val(DATA(38)), If(fDIV = 5, Val(DATA(48)), If(fDIV = 6, Val(DATA(58)), If(fDIV = 7, Val(DATA(68)), If(fDIV = 8, Val(rRYO(8)), If(fDIV = 9, Val(rRYO(18)), If(fDIV = 10, Val(rHOM(8)), If(fDIV = 11, Val(rHOM(18)), If(fDIV = 12, Val(rHOM(28)), If(fDIV = 13, Val(rHOM(38)), If(fDIV = 14, Val(rHOM(48)), If(fDIV = 15, Val(rHOM(58)), If(fDIV = 16, Val(rHOM(68)), If(fDIV = 17, Val(rKAG(8)), If(fDIV = 18, Val(rKAG(18)), 0)))))))))))))))))))
                            SQLSTR += ",J0019 = " + CStr(If(fDIV = 1, Val(DATA(9)), If(fDIV = 2, Val(DATA(19)), If(fDIV = 3, Val(DATA(29)), If(fDIV = 4, Val(DATA(39)), If(fDIV = 5, Val(DATA(49)), If(fDIV = 6, Val(DATA(59)), If(fDIV = 7, Val(DATA(69)), If(fDIV = 8, Val(rRYO(9)), If(fDIV = 9, Val(rRYO(19)), If(fDIV = 10, Val(rHOM(9)), If(fDIV = 11, Val(rHOM(19)), If(fDIV = 12, Val(rHOM(29)), If(fDIV = 13, Val(rHOM(39)), If(fDIV = 14, Val(rHOM(49)), If(fDIV = 15, Val(rHOM(59)), If(fDIV = 16, Val(rHOM(69)), If(fDIV = 17, Val(rKAG(9)), If(fDIV = 18, Val(rKAG(19)), 0)))))))))))))))))))
                            ' Every write resets SEL to 0 and sets CDATE to today's date as text.
                            SQLSTR += ",SEL = 0"
                            SQLSTR += ",CDATE = '" + CStr(Date.Today) + "'"
                            ' The row is matched on KBN and CHKKEY only. The year, TCD, HCD and
                            ' division are all folded into CHKKEY.
                            SQLSTR += " WHERE "
                            SQLSTR += "KBN = '" + fKBN + "'"
                            SQLSTR += " AND CHKKEY = '" + fKEY + "'"
                            ' When the result of ExecuteSql5 converts to zero or less, the update
                            ' is treated as having found no row, and the same values are inserted
                            ' instead.
                            If CInt(dbj.ExecuteSql5(SQLSTR)) <= 0 Then
                                SQLSTR = ""
                                SQLSTR += "Insert Into JISY08KF731"
                                SQLSTR += "  ("
                                SQLSTR += "NENDO"
                                SQLSTR += ",TUKI"
                                SQLSTR += ",TCD"
                                SQLSTR += ",HCD"
                                SQLSTR += ",DIV"
                                SQLSTR += ",KBN"
                                SQLSTR += ",CHKKEY"
                                SQLSTR += ",J0001"
                                SQLSTR += ",J0002"
                                SQLSTR += ",J0003"
                                SQLSTR += ",J0004"
                                SQLSTR += ",J0010"
                                SQLSTR += ",J0011"
                                SQLSTR += ",J0012"
                                SQLSTR += ",J0013"
                                SQLSTR += ",J0014"
                                SQLSTR += ",J0015"
                                SQLSTR += ",J0016"
                                SQLSTR += ",J0017"
                                SQLSTR += ",J0018"
                                SQLSTR += ",J0019"
                                SQLSTR += ",SEL"
                                SQLSTR += ",CDATE"
                                SQLSTR += ") Values  ("
                                SQLSTR += " '" + fNEN + "'"
                                SQLSTR += ", null"
                                SQLSTR += "," + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                SQLSTR += "," + Val(JISYFDW2(2, j)).ToString("000")
                                SQLSTR += "," + CStr(iDiv)
                                SQLSTR += ", '" + g区分 + "'"
                                SQLSTR += ",'" + fKEY + "'"
                                ' The INSERT repeats the UPDATE's value expressions column for
                                ' column. A change to one must be copied to the other, or updated
                                ' rows and inserted rows will differ.
                                SQLSTR += ", '" + JIG.Trim.Replace("'", "''") + "'"
                                SQLSTR += ",'" + If(JIG.Trim <> "", Mid(JIG, 1, 2).Trim.Replace("'", "''"), "") + "'"
                                SQLSTR += ",'" + If(JIG.Trim <> "", Mid(JIG, 3, 2).Trim.Replace("'", "''"), "") + "'"
                                SQLSTR += ",'" + If(JIG.Trim <> "", Mid(JIG, 5, 2).Trim.Replace("'", "''"), "") + "'"
                                If fYMD.Trim <> "" And JIG.Trim <> "" Then
                                    SQLSTR += ", '" + Replace(Refer("附表事業名", "中名称", "NENDO='" + fNEN + "' AND 区分=2 AND CD='" + JIG.Trim.Replace("'", "''") + "'"), "'", "''") + "'"
                                Else
                                    SQLSTR += ",''"
                                End If
                                ' These nine values repeat the J0011–J0019 selection above, with
                                ' offsets 1–9 of the division's block and J0017 divided by 100000.
                                SQLSTR += "," + CStr(If(fDIV = 1, Val(DATA(1)), If(fDIV = 2, Val(DATA(11)), If(fDIV = 3, Val(DATA(21)), If(fDIV = 4, Val(DATA(31)), If(fDIV = 5, Val(DATA(41)), If(fDIV = 6, Val(DATA(51)), If(fDIV = 7, Val(DATA(61)), If(fDIV = 8, Val(rRYO(1)), If(fDIV = 9, Val(rRYO(11)), If(fDIV = 10, Val(rHOM(1)), If(fDIV = 11, Val(rHOM(11)), If(fDIV = 12, Val(rHOM(21)), If(fDIV = 13, Val(rHOM(31)), If(fDIV = 14, Val(rHOM(41)), If(fDIV = 15, Val(rHOM(51)), If(fDIV = 16, Val(rHOM(61)), If(fDIV = 17, Val(rKAG(1)), If(fDIV = 18, Val(rKAG(11)), 0)))))))))))))))))))
                                SQLSTR += "," + CStr(If(fDIV = 1, Val(DATA(2)), If(fDIV = 2, Val(DATA(12)), If(fDIV = 3, Val(DATA(22)), If(fDIV = 4, Val(DATA(32)), If(fDIV = 5, Val(DATA(42)), If(fDIV = 6, Val(DATA(52)), If(fDIV = 7, Val(DATA(62)), If(fDIV = 8, Val(rRYO(2)), If(fDIV = 9, Val(rRYO(12)), If(fDIV = 10, Val(rHOM(2)), If(fDIV = 11, Val(rHOM(12)), If(fDIV = 12, Val(rHOM(22)), If(fDIV = 13, Val(rHOM(32)), If(fDIV = 14, Val(rHOM(42)), If(fDIV = 15, Val(rHOM(52)), If(fDIV = 16, Val(rHOM(62)), If(fDIV = 17, Val(rKAG(2)), If(fDIV = 18, Val(rKAG(12)), 0)))))))))))))))))))
                                SQLSTR += "," + CStr(If(fDIV = 1, Val(DATA(3)), If(fDIV = 2, Val(DATA(13)), If(fDIV = 3, Val(DATA(23)), If(fDIV = 4, Val(DATA(33)), If(fDIV = 5, Val(DATA(43)), If(fDIV = 6, Val(DATA(53)), If(fDIV = 7, Val(DATA(63)), If(fDIV = 8, Val(rRYO(3)), If(fDIV = 9, Val(rRYO(13)), If(fDIV = 10, Val(rHOM(3)), If(fDIV = 11, Val(rHOM(13)), If(fDIV = 12, Val(rHOM(23)), If(fDIV = 13, Val(rHOM(33)), If(fDIV = 14, Val(rHOM(43)), If(fDIV = 15, Val(rHOM(53)), If(fDIV = 16, Val(rHOM(63)), If(fDIV = 17, Val(rKAG(3)), If(fDIV = 18, Val(rKAG(13)), 0)))))))))))))))))))
                                SQLSTR += "," + CStr(If(fDIV = 1, Val(DATA(4)), If(fDIV = 2, Val(DATA(14)), If(fDIV = 3, Val(DATA(24)), If(fDIV = 4, Val(DATA(34)), If(fDIV = 5, Val(DATA(44)), If(fDIV = 6, Val(DATA(54)), If(fDIV = 7, Val(DATA(64)), If(fDIV = 8, Val(rRYO(4)), If(fDIV = 9, Val(rRYO(14)), If(fDIV = 10, Val(rHOM(4)), If(fDIV = 11, Val(rHOM(14)), If(fDIV = 12, Val(rHOM(24)), If(fDIV = 13, Val(rHOM(34)), If(fDIV = 14, Val(rHOM(44)), If(fDIV = 15, Val(rHOM(54)), If(fDIV = 16, Val(rHOM(64)), If(fDIV = 17, Val(rKAG(4)), If(fDIV = 18, Val(rKAG(14)), 0)))))))))))))))))))
                                SQLSTR += "," + CStr(If(fDIV = 1, Val(DATA(5)), If(fDIV = 2, Val(DATA(15)), If(fDIV = 3, Val(DATA(25)), If(fDIV = 4, Val(DATA(35)), If(fDIV = 5, Val(DATA(45)), If(fDIV = 6, Val(DATA(55)), If(fDIV = 7, Val(DATA(65)), If(fDIV = 8, Val(rRYO(5)), If(fDIV = 9, Val(rRYO(15)), If(fDIV = 10, Val(rHOM(5)), If(fDIV = 11, Val(rHOM(15)), If(fDIV = 12, Val(rHOM(25)), If(fDIV = 13, Val(rHOM(35)), If(fDIV = 14, Val(rHOM(45)), If(fDIV = 15, Val(rHOM(55)), If(fDIV = 16, Val(rHOM(65)), If(fDIV = 17, Val(rKAG(5)), If(fDIV = 18, Val(rKAG(15)), 0)))))))))))))))))))
                                SQLSTR += "," + CStr(If(fDIV = 1, Val(DATA(6)), If(fDIV = 2, Val(DATA(16)), If(fDIV = 3, Val(DATA(26)), If(fDIV = 4, Val(DATA(36)), If(fDIV = 5, Val(DATA(46)), If(fDIV = 6, Val(DATA(56)), If(fDIV = 7, Val(DATA(66)), If(fDIV = 8, Val(rRYO(6)), If(fDIV = 9, Val(rRYO(16)), If(fDIV = 10, Val(rHOM(6)), If(fDIV = 11, Val(rHOM(16)), If(fDIV = 12, Val(rHOM(26)), If(fDIV = 13, Val(rHOM(36)), If(fDIV = 14, Val(rHOM(46)), If(fDIV = 15, Val(rHOM(56)), If(fDIV = 16, Val(rHOM(66)), If(fDIV = 17, Val(rKAG(6)), If(fDIV = 18, Val(rKAG(16)), 0)))))))))))))))))))
                                SQLSTR += "," + CStr(If(fDIV = 1, Val(DATA(7)) / 100000, If(fDIV = 2, Val(DATA(17)) / 100000, If(fDIV = 3, Val(DATA(27)) / 100000, If(fDIV = 4, Val(DATA(37)) / 100000, If(fDIV = 5, Val(DATA(47)) / 100000, If(fDIV = 6, Val(DATA(57)) / 100000, If(fDIV = 7, Val(DATA(67)) / 100000, If(fDIV = 8, Val(rRYO(7)) / 100000, If(fDIV = 9, Val(rRYO(17)) / 100000, If(fDIV = 10, Val(rHOM(7)) / 100000, If(fDIV = 11, Val(rHOM(17)) / 100000, If(fDIV = 12, Val(rHOM(27)) / 100000, If(fDIV = 13, Val(rHOM(37)) / 100000, If(fDIV = 14, Val(rHOM(47)) / 100000, If(fDIV = 15, Val(rHOM(57)) / 100000, If(fDIV = 16, Val(rHOM(67)) / 100000, If(fDIV = 17, Val(rKAG(7)) / 100000, If(fDIV = 18, Val(rKAG(17)) / 100000, 0)))))))))))))))))))
                                SQLSTR += "," + CStr(If(fDIV = 1, Val(DATA(8)), If(fDIV = 2, Val(DATA(18)), If(fDIV = 3, Val(DATA(28)), If(fDIV = 4, Val(DATA(38)), If(fDIV = 5, Val(DATA(48)), If(fDIV = 6, Val(DATA(58)), If(fDIV = 7, Val(DATA(68)), If(fDIV = 8, Val(rRYO(8)), If(fDIV = 9, Val(rRYO(18)), If(fDIV = 10, Val(rHOM(8)), If(fDIV = 11, Val(rHOM(18)), If(fDIV = 12, Val(rHOM(28)), If(fDIV = 13, Val(rHOM(38)), If(fDIV = 14, Val(rHOM(48)), If(fDIV = 15, Val(rHOM(58)), If(fDIV = 16, Val(rHOM(68)), If(fDIV = 17, Val(rKAG(8)), If(fDIV = 18, Val(rKAG(18)), 0)))))))))))))))))))
                                SQLSTR += "," + CStr(If(fDIV = 1, Val(DATA(9)), If(fDIV = 2, Val(DATA(19)), If(fDIV = 3, Val(DATA(29)), If(fDIV = 4, Val(DATA(39)), If(fDIV = 5, Val(DATA(49)), If(fDIV = 6, Val(DATA(59)), If(fDIV = 7, Val(DATA(69)), If(fDIV = 8, Val(rRYO(9)), If(fDIV = 9, Val(rRYO(19)), If(fDIV = 10, Val(rHOM(9)), If(fDIV = 11, Val(rHOM(19)), If(fDIV = 12, Val(rHOM(29)), If(fDIV = 13, Val(rHOM(39)), If(fDIV = 14, Val(rHOM(49)), If(fDIV = 15, Val(rHOM(59)), If(fDIV = 16, Val(rHOM(69)), If(fDIV = 17, Val(rKAG(9)), If(fDIV = 18, Val(rKAG(19)), 0)))))))))))))))))))
                                ' SEL is written as 0, as in the UPDATE.
                                SQLSTR += "," & "0"
                                SQLSTR += ", '" + CStr(Date.Today) + "'"
                                SQLSTR += ")"
                                dbj.ExecuteSql5(SQLSTR)
                            End If
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            ' Any exception stops processing at the current record and division, including a
            ' too-short companion array or a date that will not parse. It is rethrown with the
            ' method name and 区分 in front of its message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("DJIY070311F11(" + g区分 + ") " + ex.Message, ex)
        End Try

        ' Reached only after every division has gone through every record up to the first empty
        ' year field.
        DJIY070311F11 = True

    End Function

End Class
