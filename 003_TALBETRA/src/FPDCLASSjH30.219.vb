' Copies Y08021F rows from the two-dimensional string table JISYFDW2 into table JISY09F21, writing
' one record per row and division through the single method DJIY08021F11. For each division from 1
' to 9, it scans JISYFDW2 rows until the first row whose column 0 is empty, and keeps rows whose
' column 3 is "01" and whose year falls between the two year arguments. Divisions 1 to 7 take ten
' consecutive fields from the row's columns 8 onward, while divisions 8 and 9 take them from a
' companion REC=02 row fetched through ワーク参照1. Each record is keyed by a built CHKKEY string: an
' UPDATE on that key is tried first, and when it reports no rows an INSERT with the same values
' follows. JISYFDW2 must be filled before the call; the method returns False when it is Nothing,
' True after both loops finish, and wraps any failure in a new exception.
Partial Public Class FPDCLASSjH30

    Public Function DJIY08021F11(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Stays False only for the early exit below; an exception is rethrown rather than returned
        ' as False, so True is set only after both loops finish.
        DJIY08021F11 = False

        Try

            ' With no table loaded nothing is written and the caller gets False.
            If JISYFDW2 Is Nothing Then
                DJIY08021F11 = False
                Exit Function
            End If

            Dim SQL As String = ""

            Dim ix As Integer
            ' Divisions form the outer loop, so every row is scanned nine times, once per
            ' division, and each matching row yields up to nine records that differ only in DIV,
            ' the last two digits of CHKKEY and the fields read.
            For ix = 1 To 9

                Dim ix2 As Integer
                ' The second dimension indexes rows and the first indexes columns, of which
                ' columns 0 to 87 are read.
                For ix2 = 0 To JISYFDW2.GetLength(1) - 1

                    ' The first row with an empty or missing column 0 ends the scan for this
                    ' division, so rows stored after such a gap are never read.
                    If JISYFDW2(0, ix2) Is Nothing OrElse JISYFDW2(0, ix2) = "" Then Exit For

                    ' f(k) holds column k+8. Division d (1 to 7) reads f(10*(d-1)) to
                    ' f(10*(d-1)+9): the code field first, then nine values in J0011 to J0019
                    ' order. Division 3, for example, uses f(20) to f(29), which are columns 28 to
                    ' 37.
                    Dim f(79) As String

                    f(0) = JISYFDW2(8, ix2)
                    f(1) = JISYFDW2(9, ix2)
                    f(2) = JISYFDW2(10, ix2)
                    f(3) = JISYFDW2(11, ix2)
                    f(4) = JISYFDW2(12, ix2)
                    f(5) = JISYFDW2(13, ix2)
                    f(6) = JISYFDW2(14, ix2)
                    f(7) = JISYFDW2(15, ix2)
                    f(8) = JISYFDW2(16, ix2)
                    f(9) = JISYFDW2(17, ix2)

                    f(10) = JISYFDW2(18, ix2)
                    f(11) = JISYFDW2(19, ix2)
                    f(12) = JISYFDW2(20, ix2)
                    f(13) = JISYFDW2(21, ix2)
                    f(14) = JISYFDW2(22, ix2)
                    f(15) = JISYFDW2(23, ix2)
                    f(16) = JISYFDW2(24, ix2)
                    f(17) = JISYFDW2(25, ix2)
                    f(18) = JISYFDW2(26, ix2)
                    f(19) = JISYFDW2(27, ix2)

                    f(20) = JISYFDW2(28, ix2)
                    f(21) = JISYFDW2(29, ix2)
                    f(22) = JISYFDW2(30, ix2)
                    f(23) = JISYFDW2(31, ix2)
                    f(24) = JISYFDW2(32, ix2)
                    f(25) = JISYFDW2(33, ix2)
                    f(26) = JISYFDW2(34, ix2)
                    f(27) = JISYFDW2(35, ix2)
                    f(28) = JISYFDW2(36, ix2)
                    f(29) = JISYFDW2(37, ix2)

                    f(30) = JISYFDW2(38, ix2)
                    f(31) = JISYFDW2(39, ix2)
                    f(32) = JISYFDW2(40, ix2)
                    f(33) = JISYFDW2(41, ix2)
                    f(34) = JISYFDW2(42, ix2)
                    f(35) = JISYFDW2(43, ix2)
                    f(36) = JISYFDW2(44, ix2)
                    f(37) = JISYFDW2(45, ix2)
                    f(38) = JISYFDW2(46, ix2)
                    f(39) = JISYFDW2(47, ix2)

                    f(40) = JISYFDW2(48, ix2)
                    f(41) = JISYFDW2(49, ix2)
                    f(42) = JISYFDW2(50, ix2)
                    f(43) = JISYFDW2(51, ix2)
                    f(44) = JISYFDW2(52, ix2)
                    f(45) = JISYFDW2(53, ix2)
                    f(46) = JISYFDW2(54, ix2)
                    f(47) = JISYFDW2(55, ix2)
                    f(48) = JISYFDW2(56, ix2)
                    f(49) = JISYFDW2(57, ix2)

                    f(50) = JISYFDW2(58, ix2)
                    f(51) = JISYFDW2(59, ix2)
                    f(52) = JISYFDW2(60, ix2)
                    f(53) = JISYFDW2(61, ix2)
                    f(54) = JISYFDW2(62, ix2)
                    f(55) = JISYFDW2(63, ix2)
                    f(56) = JISYFDW2(64, ix2)
                    f(57) = JISYFDW2(65, ix2)
                    f(58) = JISYFDW2(66, ix2)
                    f(59) = JISYFDW2(67, ix2)

                    f(60) = JISYFDW2(68, ix2)
                    f(61) = JISYFDW2(69, ix2)
                    f(62) = JISYFDW2(70, ix2)
                    f(63) = JISYFDW2(71, ix2)
                    f(64) = JISYFDW2(72, ix2)
                    f(65) = JISYFDW2(73, ix2)
                    f(66) = JISYFDW2(74, ix2)
                    f(67) = JISYFDW2(75, ix2)
                    f(68) = JISYFDW2(76, ix2)
                    f(69) = JISYFDW2(77, ix2)

                    f(70) = JISYFDW2(78, ix2)
                    f(71) = JISYFDW2(79, ix2)
                    f(72) = JISYFDW2(80, ix2)
                    f(73) = JISYFDW2(81, ix2)
                    f(74) = JISYFDW2(82, ix2)
                    f(75) = JISYFDW2(83, ix2)
                    f(76) = JISYFDW2(84, ix2)
                    f(77) = JISYFDW2(85, ix2)
                    f(78) = JISYFDW2(86, ix2)
                    f(79) = JISYFDW2(87, ix2)


                    ' Column 0 is a year offset from 2000, so "18" gives 2018 and "20180101". Val
                    ' reads a blank or non-numeric value as 0, which gives year 2000.
                    Dim WNENDO As String = (Val(JISYFDW2(0, ix2)) + 2000).ToString("0000") & "0101"
                    ' The parsed date is stored back in a String, so iWNENDO holds the date's text
                    ' in the current culture; that text is what goes into NENDO and into the Refer
                    ' filter.
                    Dim iWNENDO As String = DateTime.Parse(WNENDO.Substring(0, 4) & "/" & WNENDO.Substring(4, 2) & "/" & WNENDO.Substring(6, 2))

                    ' Both bounds are inclusive. Because iWNENDO and both arguments are strings,
                    ' the range test is a string comparison made against iWNENDO's
                    ' culture-formatted text.
                    If JISYFDW2(7, ix2) = "Y08021F" And JISYFDW2(3, ix2) = "01" And (iWNENDO >= g開始年度 And iWNENDO <= g終了年度) Then

                        Dim WHCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' WDIV is the division as text ("1" to "9"); the comparisons such as WDIV
                        ' = 1 below convert it back to a number.
                        Dim WDIV As String = CStr(ix)
                        ' Year 2018, prefecture "13", HCD "001" and division 3 give
                        ' "20180000001300103". The insurer code goes into the key as three digits,
                        ' so "5" and "005" give the same key.
                        Dim WCHKKEY As String = DateTime.Parse(iWNENDO).ToString("yyyy") & "000000" & WHCD & Val(JISYFDW2(2, ix2)).ToString("000") & Integer.Parse(WDIV).ToString("00")

                        ' Records are written only for rows whose column 2 value passes ワーク有
                        ' against 保険者マスタ with SEL=1; other rows are skipped in every division.
                        If ワーク有(JISYFDW2(2, ix2), "保険者マスタ", "HCD", "SEL=1") Then

                            ' Fetches the REC=02 row with the same NENDO, TCD and HCD as this row,
                            ' passing ix2+1 as the last argument. Its fields 0 to 9 feed division
                            ' 8 and fields 10 to 19 feed division 9, in the same layout as a
                            ' division's slice of f. It is fetched in every division, though only
                            ' divisions 8 and 9 read it.
                            Dim iヘッダー As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y08021F AND REC=02 AND NENDO=" & JISYFDW2(0, ix2) & " AND TCD=" & JISYFDW2(1, ix2) & " AND HCD=" & JISYFDW2(2, ix2), ix2 + 1)

                            ' j0002 is the division's code field, kept untrimmed. The " " branch
                            ' is not reached, because ix runs only from 1 to 9.
                            Dim j0002 As String = If(WDIV = 1, f(0), If(WDIV = 2, f(10), If(WDIV = 3, f(20), If(WDIV = 4, f(30), If(WDIV = 5, f(40), If(WDIV = 6, f(50), If(WDIV = 7, f(60), If(WDIV = 8, iヘッダー(0), If(WDIV = 9, iヘッダー(10), " ")))))))))

                            SQL = ""
                            SQL += "UPDATE JISY09F21"
                            SQL += "   SET "
                            ' NENDO, CHKKEY, J0001 to J0004, J0010 and CDATE are quoted, with
                            ' single quotes doubled. TCD, HCD, DIV and the numeric fields go in
                            ' unquoted.
                            SQL &= "NENDO = '" & iWNENDO & "'"
                            SQL &= ",TUKI = null"
                            ' Val drops leading zeros, so prefecture "01" is stored as 1 in TCD
                            ' while CHKKEY keeps "01".
                            SQL &= ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

                            ' HCD is written as an unquoted three-digit literal, such as 005.
                            SQL &= ",HCD = " & Val(JISYFDW2(2, ix2)).ToString("000")
                            SQL &= ",DIV = " & ix
                            SQL &= ",CHKKEY = '" & Replace(WCHKKEY, "'", "''") & "'"

                            ' J0001 stores the same code field as j0002, but trimmed.
                            SQL &= ",J0001 = '" & Replace((If(WDIV = 1, f(0), If(WDIV = 2, f(10), If(WDIV = 3, f(20), If(WDIV = 4, f(30), If(WDIV = 5, f(40), If(WDIV = 6, f(50), If(WDIV = 7, f(60), If(WDIV = 8, iヘッダー(0), If(WDIV = 9, iヘッダー(10), " ")))))))))).Trim, "'", "''") & "'"

                            ' A non-blank code shorter than six characters gives shorter or empty
                            ' parts. "010203" splits into "01", "02" and "03". Leading spaces are
                            ' not trimmed first, so they shift the parts.
                            SQL &= ",J0002 = '" & Replace(If(j0002.Trim <> "", Mid(j0002, 1, 2).Trim, ""), "'", "''") & "'"
                            SQL &= ",J0003 = '" & Replace(If(j0002.Trim <> "", Mid(j0002, 3, 2).Trim, ""), "'", "''") & "'"
                            SQL &= ",J0004 = '" & Replace(If(j0002.Trim <> "", Mid(j0002, 5, 2).Trim, ""), "'", "''") & "'"

                            ' WNENDO always has eight digits, so only a blank code sends J0010 the
                            ' empty string. Otherwise J0010 takes the 中名称 that Refer returns from
                            ' 附表事業名 for this NENDO, 区分=2 and the trimmed code.
                            If WNENDO.Trim <> "" And j0002.Trim <> "" Then
                                SQL &= ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & iWNENDO & "' AND 区分=2 AND CD='" & Replace(j0002.Trim, "'", "''") & "'"), "'", "''") & "'"
                            Else
                                SQL &= ",J0010 = ''"
                            End If

                            ' J0011 to J0019 take positions 1 to 9 of the division's slice as
                            ' numbers through Val. Blanks therefore become 0, and text after a
                            ' leading number is ignored, so "12kg" gives 12.
                            SQL &= ",J0011 = " & If(WDIV = 1, Val(f(1)), If(WDIV = 2, Val(f(11)), If(WDIV = 3, Val(f(21)), If(WDIV = 4, Val(f(31)), If(WDIV = 5, Val(f(41)), If(WDIV = 6, Val(f(51)), If(WDIV = 7, Val(f(61)), If(WDIV = 8, Val(iヘッダー(1)), If(WDIV = 9, Val(iヘッダー(11)), 0)))))))))
                            SQL &= ",J0012 = " & If(WDIV = 1, Val(f(2)), If(WDIV = 2, Val(f(12)), If(WDIV = 3, Val(f(22)), If(WDIV = 4, Val(f(32)), If(WDIV = 5, Val(f(42)), If(WDIV = 6, Val(f(52)), If(WDIV = 7, Val(f(62)), If(WDIV = 8, Val(iヘッダー(2)), If(WDIV = 9, Val(iヘッダー(12)), 0)))))))))
                            SQL &= ",J0013 = " & If(WDIV = 1, Val(f(3)), If(WDIV = 2, Val(f(13)), If(WDIV = 3, Val(f(23)), If(WDIV = 4, Val(f(33)), If(WDIV = 5, Val(f(43)), If(WDIV = 6, Val(f(53)), If(WDIV = 7, Val(f(63)), If(WDIV = 8, Val(iヘッダー(3)), If(WDIV = 9, Val(iヘッダー(13)), 0)))))))))
                            SQL &= ",J0014 = " & If(WDIV = 1, Val(f(4)), If(WDIV = 2, Val(f(14)), If(WDIV = 3, Val(f(24)), If(WDIV = 4, Val(f(34)), If(WDIV = 5, Val(f(44)), If(WDIV = 6, Val(f(54)), If(WDIV = 7, Val(f(64)), If(WDIV = 8, Val(iヘッダー(4)), If(WDIV = 9, Val(iヘッダー(14)), 0)))))))))
                            SQL &= ",J0015 = " & If(WDIV = 1, Val(f(5)), If(WDIV = 2, Val(f(15)), If(WDIV = 3, Val(f(25)), If(WDIV = 4, Val(f(35)), If(WDIV = 5, Val(f(45)), If(WDIV = 6, Val(f(55)), If(WDIV = 7, Val(f(65)), If(WDIV = 8, Val(iヘッダー(5)), If(WDIV = 9, Val(iヘッダー(15)), 0)))))))))
                            SQL &= ",J0016 = " & If(WDIV = 1, Val(f(6)), If(WDIV = 2, Val(f(16)), If(WDIV = 3, Val(f(26)), If(WDIV = 4, Val(f(36)), If(WDIV = 5, Val(f(46)), If(WDIV = 6, Val(f(56)), If(WDIV = 7, Val(f(66)), If(WDIV = 8, Val(iヘッダー(6)), If(WDIV = 9, Val(iヘッダー(16)), 0)))))))))
                            ' J0017 is scaled down by 100000, so "12345" becomes 0.12345.
                            SQL &= ",J0017 = " & If(WDIV = 1, Val(f(7)) / 100000, If(WDIV = 2, Val(f(17)) / 100000, If(WDIV = 3, Val(f(27)) / 100000, If(WDIV = 4, Val(f(37)) / 100000, If(WDIV = 5, Val(f(47)) / 100000, If(WDIV = 6, Val(f(57)) / 100000, If(WDIV = 7, Val(f(67)) / 100000, If(WDIV = 8, Val(iヘッダー(7)) / 100000, If(WDIV = 9, Val(iヘッダー(17)) / 100000, 0)))))))))
                            SQL &= ",J0018 = " & If(WDIV = 1, Val(f(8)), If(WDIV = 2, Val(f(18)), If(WDIV = 3, Val(f(28)), If(WDIV = 4, Val(f(38)), If(WDIV = 5, Val(f(48)), If(WDIV = 6, Val(f(58)), If(WDIV = 7, Val(f(68)), If(WDIV = 8, Val(iヘッダー(8)), If(WDIV = 9, Val(iヘッダー(18)), 0)))))))))
                            SQL &= ",J0019 = " & If(WDIV = 1, Val(f(9)), If(WDIV = 2, Val(f(19)), If(WDIV = 3, Val(f(29)), If(WDIV = 4, Val(f(39)), If(WDIV = 5, Val(f(49)), If(WDIV = 6, Val(f(59)), If(WDIV = 7, Val(f(69)), If(WDIV = 8, Val(iヘッダー(9)), If(WDIV = 9, Val(iヘッダー(19)), 0)))))))))

                            ' Every written record is reset to SEL = 0 and stamped with today's
                            ' date in the current culture's text form.
                            SQL &= ",SEL = 0"
                            SQL &= ",CDATE = '" & Date.Today & "'"

                            SQL &= " WHERE "
                            ' CHKKEY is the only match condition, so an existing record with this
                            ' key is overwritten in full, including NENDO, TCD and HCD.
                            SQL &= "CHKKEY = '" & Replace(WCHKKEY, "'", "''") & "'"

                            ' A result of zero or less from ExecuteSql5, read through CInt, is
                            ' taken to mean no record exists, and the insert below runs.
                            If CInt(dbj.ExecuteSql5(SQL)) <= 0 Then

                                SQL = ""
                                ' The insert lists the same columns in the same order as the
                                ' update above and builds each value the same way, so both paths
                                ' store identical records.
                                SQL += "Insert Into JISY09F21"
                                SQL += "  ("
                                SQL += "NENDO"
                                SQL += ",TUKI"
                                SQL += ",TCD"
                                SQL += ",HCD"
                                SQL += ",DIV"
                                SQL += ",CHKKEY"
                                SQL += ",J0001"
                                SQL += ",J0002"
                                SQL += ",J0003"
                                SQL += ",J0004"
                                SQL += ",J0010"
                                SQL += ",J0011"
                                SQL += ",J0012"
                                SQL += ",J0013"
                                SQL += ",J0014"
                                SQL += ",J0015"
                                SQL += ",J0016"
                                SQL += ",J0017"
                                SQL += ",J0018"
                                SQL += ",J0019"
                                SQL += ",SEL"
                                SQL += ",CDATE"
                                SQL += ") Values  ("

                                SQL &= " '" & iWNENDO & "'"
                                SQL &= ", null"

                                SQL &= "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                                SQL &= "," & Val(JISYFDW2(2, ix2)).ToString("000")
                                SQL &= "," & ix
                                SQL &= ",'" & Replace(WCHKKEY, "'", "''") & "'"

                                SQL &= ", '" & Replace((If(WDIV = 1, f(0), If(WDIV = 2, f(10), If(WDIV = 3, f(20), If(WDIV = 4, f(30), If(WDIV = 5, f(40), If(WDIV = 6, f(50), If(WDIV = 7, f(60), If(WDIV = 8, iヘッダー(0), If(WDIV = 9, iヘッダー(10), " ")))))))))).Trim, "'", "''") & "'"

                                SQL &= ",'" & Replace(If(j0002.Trim <> "", Mid(j0002, 1, 2).Trim, ""), "'", "''") & "'"
                                SQL &= ",'" & Replace(If(j0002.Trim <> "", Mid(j0002, 3, 2).Trim, ""), "'", "''") & "'"
                                SQL &= ",'" & Replace(If(j0002.Trim <> "", Mid(j0002, 5, 2).Trim, ""), "'", "''") & "'"
                                If WNENDO.Trim <> "" And j0002.Trim <> "" Then
                                    SQL &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & iWNENDO & "' AND 区分=2 AND CD='" & Replace(j0002.Trim, "'", "''") & "'"), "'", "''") & "'"
                                Else
                                    SQL &= ",''"
                                End If

                                SQL &= "," & If(WDIV = 1, Val(f(1)), If(WDIV = 2, Val(f(11)), If(WDIV = 3, Val(f(21)), If(WDIV = 4, Val(f(31)), If(WDIV = 5, Val(f(41)), If(WDIV = 6, Val(f(51)), If(WDIV = 7, Val(f(61)), If(WDIV = 8, Val(iヘッダー(1)), If(WDIV = 9, Val(iヘッダー(11)), 0)))))))))
                                SQL &= "," & If(WDIV = 1, Val(f(2)), If(WDIV = 2, Val(f(12)), If(WDIV = 3, Val(f(22)), If(WDIV = 4, Val(f(32)), If(WDIV = 5, Val(f(42)), If(WDIV = 6, Val(f(52)), If(WDIV = 7, Val(f(62)), If(WDIV = 8, Val(iヘッダー(2)), If(WDIV = 9, Val(iヘッダー(12)), 0)))))))))
                                SQL &= "," & If(WDIV = 1, Val(f(3)), If(WDIV = 2, Val(f(13)), If(WDIV = 3, Val(f(23)), If(WDIV = 4, Val(f(33)), If(WDIV = 5, Val(f(43)), If(WDIV = 6, Val(f(53)), If(WDIV = 7, Val(f(63)), If(WDIV = 8, Val(iヘッダー(3)), If(WDIV = 9, Val(iヘッダー(13)), 0)))))))))
                                SQL &= "," & If(WDIV = 1, Val(f(4)), If(WDIV = 2, Val(f(14)), If(WDIV = 3, Val(f(24)), If(WDIV = 4, Val(f(34)), If(WDIV = 5, Val(f(44)), If(WDIV = 6, Val(f(54)), If(WDIV = 7, Val(f(64)), If(WDIV = 8, Val(iヘッダー(4)), If(WDIV = 9, Val(iヘッダー(14)), 0)))))))))
                                SQL &= "," & If(WDIV = 1, Val(f(5)), If(WDIV = 2, Val(f(15)), If(WDIV = 3, Val(f(25)), If(WDIV = 4, Val(f(35)), If(WDIV = 5, Val(f(45)), If(WDIV = 6, Val(f(55)), If(WDIV = 7, Val(f(65)), If(WDIV = 8, Val(iヘッダー(5)), If(WDIV = 9, Val(iヘッダー(15)), 0)))))))))
                                SQL &= "," & If(WDIV = 1, Val(f(6)), If(WDIV = 2, Val(f(16)), If(WDIV = 3, Val(f(26)), If(WDIV = 4, Val(f(36)), If(WDIV = 5, Val(f(46)), If(WDIV = 6, Val(f(56)), If(WDIV = 7, Val(f(66)), If(WDIV = 8, Val(iヘッダー(6)), If(WDIV = 9, Val(iヘッダー(16)), 0)))))))))
                                SQL &= "," & If(WDIV = 1, Val(f(7)) / 100000, If(WDIV = 2, Val(f(17)) / 100000, If(WDIV = 3, Val(f(27)) / 100000, If(WDIV = 4, Val(f(37)) / 100000, If(WDIV = 5, Val(f(47)) / 100000, If(WDIV = 6, Val(f(57)) / 100000, If(WDIV = 7, Val(f(67)) / 100000, If(WDIV = 8, Val(iヘッダー(7)) / 100000, If(WDIV = 9, Val(iヘッダー(17)) / 100000, 0)))))))))
                                SQL &= "," & If(WDIV = 1, Val(f(8)), If(WDIV = 2, Val(f(18)), If(WDIV = 3, Val(f(28)), If(WDIV = 4, Val(f(38)), If(WDIV = 5, Val(f(48)), If(WDIV = 6, Val(f(58)), If(WDIV = 7, Val(f(68)), If(WDIV = 8, Val(iヘッダー(8)), If(WDIV = 9, Val(iヘッダー(18)), 0)))))))))
                                SQL &= "," & If(WDIV = 1, Val(f(9)), If(WDIV = 2, Val(f(19)), If(WDIV = 3, Val(f(29)), If(WDIV = 4, Val(f(39)), If(WDIV = 5, Val(f(49)), If(WDIV = 6, Val(f(59)), If(WDIV = 7, Val(f(69)), If(WDIV = 8, Val(iヘッダー(9)), If(WDIV = 9, Val(iヘッダー(19)), 0)))))))))

                                SQL &= "," & 0
                                SQL &= ", '" & Date.Today & "'"
                                SQL += ")"

                                ' The insert's result is not checked; only a failure that raises
                                ' an exception reaches the Catch below.
                                Call dbj.ExecuteSql5(SQL)

                            End If

                        End If

                    End If

                Next

            Next

        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("DJIY08021F11 " & ex.Message, ex)
        End Try

        DJIY08021F11 = True

    End Function

End Class
