' Copies rows of the two-dimensional JISYFDW2 table into JISY09F41 through DJIY0804F13. A row is
' used when its column 7 is "Y0804F", its column 3 is "05", its two-digit year falls in the
' requested range and ワーク有 returns True for its column 2 code. Each matching row is written once
' for each table number DIV from 19 to 25, and each DIV reads its own nine-value block of the row.
' Every record is matched by a CHKKEY built from year, prefecture, insurer code and DIV. An UPDATE
' on that key is tried first, and an INSERT with the same values follows when ExecuteSql5 returns
' zero or less. JISYFDW2 is class state and must be filled before the call.
Partial Public Class FPDCLASSjH30
    Public Function DJIY0804F13(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        '　名　称 : 自立訓練（機能訓練）事業所
        '
        '　作成日 : 2018/12/19
        '--------------------------------------------------------------------------------------------------------------------------------------------------------
        Dim Ret As Boolean = False
        Try
            ' A missing table gives False without touching the database. An allocated but empty
            ' table, or one whose first column 0 is blank, passes this check and returns True with
            ' no writes.
            If JISYFDW2 Is Nothing Then
                Ret = False
                Return Ret
            Else
            End If

            Dim s As String = ""
            ' DIV is the outer loop, so the whole table is scanned seven times and a matching row
            ' yields up to seven records, one per DIV from 19 to 25.
            For DIV As Integer = 19 To 25

                ' Rows run along the second dimension with the field index first. The scan stops
                ' at the first row whose column 0 is Nothing or empty, so rows after a gap are
                ' never read.
                For i As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                        Exit For
                    End If

                    ' Column 0 holds a two-digit year: "18" gives 2018 and yymm "20180101", while
                    ' a non-numeric value gives Val 0 and "20000101".
                    Dim yymm As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                    ' The parsed Date is stored in a String, so its text follows the current
                    ' culture's date format. That text is what is compared with the range, written
                    ' to NENDO and used in the lookup for J0010.
                    Dim gNENDO As String = Date.Parse(yymm.Substring(0, 4) & "/" & yymm.Substring(4, 2) & "/" & yymm.Substring(6, 2))

                    ' The range test compares strings, not dates, so g開始年度 and g終了年度 must be in
                    ' the same text format as gNENDO for the order to hold.
                    If JISYFDW2(7, i) = "Y0804F" And JISYFDW2(3, i) = "05" And gNENDO >= g開始年度 And gNENDO <= g終了年度 Then

                        Dim gHCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        Dim gDIV As String = CStr(DIV)
                        ' For example, year 2018, code "13", column 2 "101" and DIV 19 give
                        ' "20180000001310119". The insurer code goes into the key as three digits,
                        ' so "5" and "005" give the same key.
                        Dim gCHKKEY As String = Date.Parse(gNENDO).ToString("yyyy") & "000000" & gHCD & Val(JISYFDW2(2, i)).ToString("000") & Int32.Parse(gDIV).ToString("00")

                        ' Only rows for which ワーク有 returns True are written; it is given the
                        ' column 2 code with these table, field and condition arguments. Other
                        ' rows are skipped silently.
                        If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") = True Then

                            ' Columns 8 to 87 are copied to indexes 0 to 79. Each DIV reads a
                            ' nine-value block starting at (DIV - 19) * 9. For example, DIV 19
                            ' uses indexes 0 to 8, and DIV 21 uses 18 to 26, which are table
                            ' columns 26 to 34.
                            Dim J0001() As String = {JISYFDW2(8, i), JISYFDW2(9, i), JISYFDW2(10, i), JISYFDW2(11, i), JISYFDW2(12, i), JISYFDW2(13, i), JISYFDW2(14, i), JISYFDW2(15, i), JISYFDW2(16, i), JISYFDW2(17, i), JISYFDW2(18, i), JISYFDW2(19, i), JISYFDW2(20, i), JISYFDW2(21, i), JISYFDW2(22, i), JISYFDW2(23, i), JISYFDW2(24, i), JISYFDW2(25, i), JISYFDW2(26, i), JISYFDW2(27, i), JISYFDW2(28, i), JISYFDW2(29, i), JISYFDW2(30, i), JISYFDW2(31, i), JISYFDW2(32, i), JISYFDW2(33, i), JISYFDW2(34, i), JISYFDW2(35, i), JISYFDW2(36, i), JISYFDW2(37, i), JISYFDW2(38, i), JISYFDW2(39, i), JISYFDW2(40, i), JISYFDW2(41, i), JISYFDW2(42, i), JISYFDW2(43, i), JISYFDW2(44, i), JISYFDW2(45, i), JISYFDW2(46, i), JISYFDW2(47, i), JISYFDW2(48, i), JISYFDW2(49, i), JISYFDW2(50, i), JISYFDW2(51, i), JISYFDW2(52, i), JISYFDW2(53, i), JISYFDW2(54, i), JISYFDW2(55, i), JISYFDW2(56, i), JISYFDW2(57, i), JISYFDW2(58, i), JISYFDW2(59, i), JISYFDW2(60, i), JISYFDW2(61, i), JISYFDW2(62, i), JISYFDW2(63, i), JISYFDW2(64, i), JISYFDW2(65, i), JISYFDW2(66, i), JISYFDW2(67, i), JISYFDW2(68, i), JISYFDW2(69, i), JISYFDW2(70, i), JISYFDW2(71, i), JISYFDW2(72, i), JISYFDW2(73, i), JISYFDW2(74, i), JISYFDW2(75, i), JISYFDW2(76, i), JISYFDW2(77, i), JISYFDW2(78, i), JISYFDW2(79, i), JISYFDW2(80, i), JISYFDW2(81, i), JISYFDW2(82, i), JISYFDW2(83, i), JISYFDW2(84, i), JISYFDW2(85, i), JISYFDW2(86, i), JISYFDW2(87, i)}
                            ' HSNM is the first value of the table's block. When it is not blank,
                            ' it is cut into the two-character slices J0002 to J0004; a shorter
                            ' value gives shorter or empty slices.
                            Dim HSNM As String = If(DIV = 19, J0001(0), If(DIV = 20, J0001(9), If(DIV = 21, J0001(18), If(DIV = 22, J0001(27), If(DIV = 23, J0001(36), If(DIV = 24, J0001(45), If(DIV = 25, J0001(54), " ")))))))

                            ' The record is first tried as an UPDATE matched on CHKKEY. Every
                            ' quoted text value has its single quotes doubled before it goes into
                            ' the SQL.
                            s = ""
                            s += "UPDATE JISY09F41"
                            s += "   SET "
                            s += "NENDO = '" + gNENDO + "'"
                            s += ",TUKI = null"
                            ' TCD takes the numeric value of the prefecture code, so "01" is
                            ' written as 1, while CHKKEY keeps the code's text as given.
                            s += ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            ' HCD is emitted unquoted as three digits, so "5" becomes 005.
                            s += ",HCD = " + Val(JISYFDW2(2, i)).ToString("000")
                            s += ",DIV = " & DIV
                            s += ",CHKKEY = '" + gCHKKEY.Replace("'", "''") + "'"
                            s += ",J0001 = '" + If(DIV = 19, J0001(0), If(DIV = 20, J0001(9), If(DIV = 21, J0001(18), If(DIV = 22, J0001(27), If(DIV = 23, J0001(36), If(DIV = 24, J0001(45), If(DIV = 25, J0001(54), " "))))))).Trim.Replace("'", "''") + "'"
                            s += ",J0002 = '" + If(HSNM.Trim <> "", Mid(HSNM, 1, 2).Trim, "").Replace("'", "''") + "'"
                            s += ",J0003 = '" + If(HSNM.Trim <> "", Mid(HSNM, 3, 2).Trim, "").Replace("'", "''") + "'"
                            s += ",J0004 = '" + If(HSNM.Trim <> "", Mid(HSNM, 5, 2).Trim, "").Replace("'", "''") + "'"
                            ' J0010 is the 中名称 that Refer finds in 附表事業名 for this NENDO, 区分 2 and
                            ' the trimmed block value. A blank block value gives an empty string
                            ' without a lookup.
                            If yymm.Trim <> "" And HSNM.Trim <> "" Then
                                s += ",J0010 = '" + Replace(Refer("附表事業名", "中名称", "NENDO='" & gNENDO & "' AND 区分=2 AND CD='" & HSNM.Trim.Replace("'", "''") & "'"), "'", "''") + "'"
                            Else
                                s += ",J0010 = ''"
                            End If
                            ' J0011 to J0015 take offsets 1 to 5 of the block, and J0018 and J0019
                            ' take offsets 7 and 8. All go through Val, so blank or non-numeric
                            ' text becomes 0.
                            s += ",J0011 = " & If(DIV = 19, Val(J0001(1)), If(DIV = 20, Val(J0001(10)), If(DIV = 21, Val(J0001(19)), If(DIV = 22, Val(J0001(28)), If(DIV = 23, Val(J0001(37)), If(DIV = 24, Val(J0001(46)), If(DIV = 25, Val(J0001(55)), 0)))))))
                            s += ",J0012 = " & If(DIV = 19, Val(J0001(2)), If(DIV = 20, Val(J0001(11)), If(DIV = 21, Val(J0001(20)), If(DIV = 22, Val(J0001(29)), If(DIV = 23, Val(J0001(38)), If(DIV = 24, Val(J0001(47)), If(DIV = 25, Val(J0001(56)), 0)))))))
                            s += ",J0013 = " & If(DIV = 19, Val(J0001(3)), If(DIV = 20, Val(J0001(12)), If(DIV = 21, Val(J0001(21)), If(DIV = 22, Val(J0001(30)), If(DIV = 23, Val(J0001(39)), If(DIV = 24, Val(J0001(48)), If(DIV = 25, Val(J0001(57)), 0)))))))
                            s += ",J0014 = " & If(DIV = 19, Val(J0001(4)), If(DIV = 20, Val(J0001(13)), If(DIV = 21, Val(J0001(22)), If(DIV = 22, Val(J0001(31)), If(DIV = 23, Val(J0001(40)), If(DIV = 24, Val(J0001(49)), If(DIV = 25, Val(J0001(58)), 0)))))))
                            s += ",J0015 = " & If(DIV = 19, Val(J0001(5)), If(DIV = 20, Val(J0001(14)), If(DIV = 21, Val(J0001(23)), If(DIV = 22, Val(J0001(32)), If(DIV = 23, Val(J0001(41)), If(DIV = 24, Val(J0001(50)), If(DIV = 25, Val(J0001(59)), 0)))))))
                            ' J0016 is fixed at zero here and in the INSERT.
                            s += ",J0016 = 0"
                            ' J0017 scales offset 6 down by 100000, so "1234500" gives 12.345. The
                            ' Double is turned into SQL text by the current culture.
                            s += ",J0017 = " & If(DIV = 19, Val(J0001(6)) / 100000, If(DIV = 20, Val(J0001(15)) / 100000, If(DIV = 21, Val(J0001(24)) / 100000, If(DIV = 22, Val(J0001(33)) / 100000, If(DIV = 23, Val(J0001(42)) / 100000, If(DIV = 24, Val(J0001(51)) / 100000, If(DIV = 25, Val(J0001(60)) / 100000, 0)))))))
                            s += ",J0018 = " & If(DIV = 19, Val(J0001(7)), If(DIV = 20, Val(J0001(16)), If(DIV = 21, Val(J0001(25)), If(DIV = 22, Val(J0001(34)), If(DIV = 23, Val(J0001(43)), If(DIV = 24, Val(J0001(52)), If(DIV = 25, Val(J0001(61)), 0)))))))
                            s += ",J0019 = " & If(DIV = 19, Val(J0001(8)), If(DIV = 20, Val(J0001(17)), If(DIV = 21, Val(J0001(26)), If(DIV = 22, Val(J0001(35)), If(DIV = 23, Val(J0001(44)), If(DIV = 24, Val(J0001(53)), If(DIV = 25, Val(J0001(62)), 0)))))))
                            s += ",SEL = 0"
                            ' CDATE is today's date as quoted text in the current culture's
                            ' format.
                            s += ",CDATE = '" & Date.Today & "'"
                            s += " WHERE "
                            s += "CHKKEY = '" + gCHKKEY.Replace("'", "''") + "'"
                            ' When the ExecuteSql5 result, converted to Integer, is zero or less,
                            ' the INSERT below is built with the same values. A result that cannot
                            ' convert raises an exception.
                            If CInt(dbj.ExecuteSql5(s)) <= 0 Then

                                s = ""
                                ' The column names must stay in the same order as the values list
                                ' below. A field added to the UPDATE needs both a name here and a
                                ' value there.
                                s += "Insert Into JISY09F41"
                                s += "  ("
                                s += "NENDO"                        '年度
                                s += ",TUKI"
                                s += ",TCD"                         '都道府県コード
                                s += ",HCD"                         '保険者コード
                                s += ",DIV"              '表番号
                                s += ",CHKKEY"
                                s += ",J0001"
                                s += ",J0002"
                                s += ",J0003"
                                s += ",J0004"
                                s += ",J0010"
                                s += ",J0011"
                                s += ",J0012"
                                s += ",J0013"
                                s += ",J0014"
                                s += ",J0015"
                                s += ",J0016"
                                s += ",J0017"
                                s += ",J0018"
                                s += ",J0019"
                                s += ",SEL"
                                s += ",CDATE"
                                s += ") Values  ("
                                ' The values mirror the UPDATE above item for item, with J0016 and
                                ' SEL written as 0 and TUKI as null.
                                s += " '" + gNENDO + "'"
                                s += ", null"
                                s += "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                                s += "," & Val(JISYFDW2(2, i)).ToString("000")
                                s += "," & DIV
                                s += ",'" & gCHKKEY.Replace("'", "''") & "'"
                                s += ", '" + If(DIV = 19, J0001(0), If(DIV = 20, J0001(9), If(DIV = 21, J0001(18), If(DIV = 22, J0001(27), If(DIV = 23, J0001(36), If(DIV = 24, J0001(45), If(DIV = 25, J0001(54), " "))))))).Trim.Replace("'", "''") + "'"
                                s += ",'" & If(HSNM.Trim <> "", Mid(HSNM, 1, 2).Trim, "").Replace("'", "''") & "'"
                                s += ",'" & If(HSNM.Trim <> "", Mid(HSNM, 3, 2).Trim, "").Replace("'", "''") & "'"
                                s += ",'" & If(HSNM.Trim <> "", Mid(HSNM, 5, 2).Trim, "").Replace("'", "''") & "'"
                                If yymm.Trim <> "" And HSNM.Trim <> "" Then
                                    s += ", '" + Replace(Refer("附表事業名", "中名称", "NENDO='" & gNENDO & "' AND 区分=2 AND CD='" & HSNM.Trim.Replace("'", "''") & "'"), "'", "''") + "'"
                                Else
                                    s += ",''"
                                End If
                                s += "," & If(DIV = 19, Val(J0001(1)), If(DIV = 20, Val(J0001(10)), If(DIV = 21, Val(J0001(19)), If(DIV = 22, Val(J0001(28)), If(DIV = 23, Val(J0001(37)), If(DIV = 24, Val(J0001(46)), If(DIV = 25, Val(J0001(55)), 0)))))))
                                s += "," & If(DIV = 19, Val(J0001(2)), If(DIV = 20, Val(J0001(11)), If(DIV = 21, Val(J0001(20)), If(DIV = 22, Val(J0001(29)), If(DIV = 23, Val(J0001(38)), If(DIV = 24, Val(J0001(47)), If(DIV = 25, Val(J0001(56)), 0)))))))
                                s += "," & If(DIV = 19, Val(J0001(3)), If(DIV = 20, Val(J0001(12)), If(DIV = 21, Val(J0001(21)), If(DIV = 22, Val(J0001(30)), If(DIV = 23, Val(J0001(39)), If(DIV = 24, Val(J0001(48)), If(DIV = 25, Val(J0001(57)), 0)))))))
                                s += "," & If(DIV = 19, Val(J0001(4)), If(DIV = 20, Val(J0001(13)), If(DIV = 21, Val(J0001(22)), If(DIV = 22, Val(J0001(31)), If(DIV = 23, Val(J0001(40)), If(DIV = 24, Val(J0001(49)), If(DIV = 25, Val(J0001(58)), 0)))))))
                                s += "," & If(DIV = 19, Val(J0001(5)), If(DIV = 20, Val(J0001(14)), If(DIV = 21, Val(J0001(23)), If(DIV = 22, Val(J0001(32)), If(DIV = 23, Val(J0001(41)), If(DIV = 24, Val(J0001(50)), If(DIV = 25, Val(J0001(59)), 0)))))))
                                s += "," & 0
                                s += "," & If(DIV = 19, Val(J0001(6)) / 100000, If(DIV = 20, Val(J0001(15)) / 100000, If(DIV = 21, Val(J0001(24)) / 100000, If(DIV = 22, Val(J0001(33)) / 100000, If(DIV = 23, Val(J0001(42)) / 100000, If(DIV = 24, Val(J0001(51)) / 100000, If(DIV = 25, Val(J0001(60)) / 100000, 0)))))))
                                s += "," & If(DIV = 19, Val(J0001(7)), If(DIV = 20, Val(J0001(16)), If(DIV = 21, Val(J0001(25)), If(DIV = 22, Val(J0001(34)), If(DIV = 23, Val(J0001(43)), If(DIV = 24, Val(J0001(52)), If(DIV = 25, Val(J0001(61)), 0)))))))
                                s += "," & If(DIV = 19, Val(J0001(8)), If(DIV = 20, Val(J0001(17)), If(DIV = 21, Val(J0001(26)), If(DIV = 22, Val(J0001(35)), If(DIV = 23, Val(J0001(44)), If(DIV = 24, Val(J0001(53)), If(DIV = 25, Val(J0001(62)), 0)))))))
                                s += "," & 0
                                s += ", '" & Date.Today & "'"
                                s += ")"
                                Dim cnt As Integer = CInt(dbj.ExecuteSql5(s))
                            End If
                        End If
                    End If
                Next

            Next

            ' True is returned once all seven passes finish, whether or not any row matched.
            Ret = True
        Catch ex As Exception
            ' Any failure is rethrown with the method name prefixed and the original kept as the
            ' inner exception. This includes a date that cannot be parsed or a result that cannot
            ' convert to Integer.
            Throw New Exception("DJIY0804F13 " & ex.Message, ex)
        End Try

        Return Ret

    End Function
End Class
