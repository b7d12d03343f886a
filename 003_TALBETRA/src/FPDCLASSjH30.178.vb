' Copies the insurer-level records of form Y07033F from the work array JISYFDW2 into table
' JISY08F31C, writing one row per service division (DIV 1 to 18) for each insurer whose year lies
' between g開始年度 and g終了年度. Each row's identity is a CHKKEY built from year, prefecture code,
' insurer code and DIV. The function first tries an UPDATE on that key and runs an INSERT with the
' same values only when the UPDATE reports no rows. Divisions 1-7 come from the REC 01 record, 8-9
' from REC 02, 10-16 from REC 03 and 17-18 from REC 04, each taken as a ten-field block: one code
' followed by nine numbers. The function returns True only when all 18 passes finish, returns
' False when JISYFDW2 is Nothing, and rethrows any other failure.
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' 介護保険事業状況報告附表（実施計画）計画-利用【1番】サービス毎の計画日数等
    ''' </summary>
    Public Function DJIY07033F11(
    ByVal g開始年度 As String,
    ByVal g終了年度 As String,
    ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Starts as False so that the early exit below returns False. True is set only after all
        ' passes complete.
        DJIY07033F11 = False

        Try

            ' With no work array loaded, the function returns False without touching the database.
            ' This is the only case where False is returned; every other failure is thrown.
            If JISYFDW2 Is Nothing Then
                DJIY07033F11 = False
                Exit Function
            End If

            ' str is reused for each UPDATE and INSERT statement, and mi receives the result of
            ' each ExecuteSql5 call.
            Dim str As String = ""
            Dim mi As Integer

            ' SEQ is the service division written to DIV. The Do loop runs exactly 18 times (SEQ 1
            ' to 18). Each pass scans the whole work array, so one REC 01 record produces up to 18
            ' table rows, one per pass.
            Dim SEQ As Integer = 1
            Do
                'ワークレコード数分
                For I As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' JISYFDW2 is indexed as (field, record). The scan ends at the first record
                    ' whose year field is Nothing or empty, so records stored after such a gap are
                    ' never read.
                    If JISYFDW2(0, I) Is Nothing OrElse JISYFDW2(0, I) = "" Then
                        Exit For
                    End If
                    '保険者単位

                    Dim w_RecName_JISY07033F As String() = {
                        JISYFDW2(8, I), JISYFDW2(9, I), JISYFDW2(10, I), JISYFDW2(11, I), JISYFDW2(12, I), JISYFDW2(13, I), JISYFDW2(14, I), JISYFDW2(15, I), JISYFDW2(16, I),
                        JISYFDW2(17, I), JISYFDW2(18, I), JISYFDW2(19, I), JISYFDW2(20, I), JISYFDW2(21, I), JISYFDW2(22, I), JISYFDW2(23, I), JISYFDW2(24, I), JISYFDW2(25, I),
                        JISYFDW2(26, I), JISYFDW2(27, I), JISYFDW2(28, I), JISYFDW2(29, I), JISYFDW2(30, I), JISYFDW2(31, I), JISYFDW2(32, I), JISYFDW2(33, I), JISYFDW2(34, I),
                        JISYFDW2(35, I), JISYFDW2(36, I), JISYFDW2(37, I), JISYFDW2(38, I), JISYFDW2(39, I), JISYFDW2(40, I), JISYFDW2(41, I), JISYFDW2(42, I), JISYFDW2(43, I),
                        JISYFDW2(44, I), JISYFDW2(45, I), JISYFDW2(46, I), JISYFDW2(47, I), JISYFDW2(48, I), JISYFDW2(49, I), JISYFDW2(50, I), JISYFDW2(51, I), JISYFDW2(52, I),
                        JISYFDW2(53, I), JISYFDW2(54, I), JISYFDW2(55, I), JISYFDW2(56, I), JISYFDW2(57, I), JISYFDW2(58, I), JISYFDW2(59, I), JISYFDW2(60, I), JISYFDW2(61, I),
                        JISYFDW2(62, I), JISYFDW2(63, I), JISYFDW2(64, I), JISYFDW2(65, I), JISYFDW2(66, I), JISYFDW2(67, I), JISYFDW2(68, I), JISYFDW2(69, I), JISYFDW2(70, I),
                        JISYFDW2(71, I), JISYFDW2(72, I), JISYFDW2(73, I), JISYFDW2(74, I), JISYFDW2(75, I), JISYFDW2(76, I), JISYFDW2(77, I), JISYFDW2(78, I), JISYFDW2(79, I),
                        JISYFDW2(80, I), JISYFDW2(81, I), JISYFDW2(82, I), JISYFDW2(83, I), JISYFDW2(84, I), JISYFDW2(85, I), JISYFDW2(86, I), JISYFDW2(87, I)}

                    '年度
                    Dim w_Date As String = (Val(JISYFDW2(0, I)) + 2000).ToString("0000") & "0101"
                    '年月
                    Dim w_NengetuDate As String = Date.Parse(w_Date.Substring(0, 4) & "/" & w_Date.Substring(4, 2) & "/" & w_Date.Substring(6, 2))

                    ' These are declared inside the record loop and assigned only when the record
                    ' qualifies. The three arrays and the chosen code are rebuilt for every record
                    ' on every pass.
                    Dim w_TCD As String
                    Dim w_DIV As String
                    Dim w_ChkKey As String
                    ' w_RecName2, w_RecName3 and w_RecName4 hold the data fields of the REC 02, 03
                    ' and 04 records that share this record's NENDO, TCD and HCD. They supply DIV
                    ' 8-9, 10-16 and 17-18 respectively.
                    Dim w_RecName2 As String()
                    Dim w_RecName3 As String()
                    Dim w_RecName4 As String()
                    Dim w_RecName_JISY08F As String

                    ' Only REC 01 records of form Y07033F are processed; REC 02 to 04 are reached
                    ' through the lookups below. w_NengetuDate is a String, so the range test is a
                    ' text comparison, and g開始年度 and g終了年度 must be in the same text form that the
                    ' parsed date converts to. The year field is added to 2000, so "30" gives
                    ' 20300101; a four-digit year such as 2030 would give 40300101.
                    If JISYFDW2(7, I) = "Y07033F" And
                       JISYFDW2(3, I) = "01" And
                       w_NengetuDate >= g開始年度 And w_NengetuDate <= g終了年度 Then

                        ' The prefecture code written to the row and to CHKKEY is the parameter,
                        ' not the record's own TCD field (field 1). Field 1 is used only in the
                        ' REC 02 to 04 lookups.
                        w_TCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' w_DIV holds SEQ as text. The numeric comparisons in the If chains below
                        ' convert it back, and Integer.Parse formats it to two digits for the key.
                        w_DIV = SEQ
                        ' For example, year 2030, TCD "13", HCD "001" and DIV 5 give
                        ' "20300000001300105". The insurer code goes into the key as three digits,
                        ' so "5" and "005" give the same key.
                        w_ChkKey = Date.Parse(w_NengetuDate).ToString("yyyy") & "000000" & w_TCD & Val(JISYFDW2(2, I)).ToString("000") & Integer.Parse(w_DIV).ToString("00")

                        ' Rows are written only when ワーク有 returns True for this record's insurer
                        ' code (field 2) against 保険者マスタ with SEL=1. Records that fail this check
                        ' are skipped on every pass.
                        If ワーク有(JISYFDW2(2, I), "保険者マスタ", "HCD", "SEL=1") Then
                            ' Each lookup filters JISYFDW2 by form, record number, year, TCD and
                            ' HCD, and passes I + 1, the index of the record after the current
                            ' one. If a lookup yields an array without the indexed fields, the
                            ' resulting exception is rethrown by the Catch.
                            w_RecName2 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07033F AND REC=02 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)
                            w_RecName3 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07033F AND REC=03 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)
                            w_RecName4 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07033F AND REC=04 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)

                            ' This picks the service code for the current DIV. Each block in a
                            ' record is ten fields wide: the code at offset 0, 10, 20 and so on,
                            ' with its nine values in the following nine fields. For example, DIV
                            ' 3 takes w_RecName_JISY07033F(20), which is JISYFDW2(28, I) because
                            ' the array starts at field 8. DIV 9 takes w_RecName2(10). A DIV
                            ' outside 1-18 falls back to a single space, which later counts as
                            ' blank.
                            w_RecName_JISY08F = If(w_DIV = 1, w_RecName_JISY07033F(0), If(w_DIV = 2, w_RecName_JISY07033F(10), If(w_DIV = 3, w_RecName_JISY07033F(20), If(w_DIV = 4, w_RecName_JISY07033F(30), If(w_DIV = 5, w_RecName_JISY07033F(40), If(w_DIV = 6, w_RecName_JISY07033F(50), If(w_DIV = 7, w_RecName_JISY07033F(60), If(w_DIV = 8, w_RecName2(0), If(w_DIV = 9, w_RecName2(10), If(w_DIV = 10, w_RecName3(0), If(w_DIV = 11, w_RecName3(10), If(w_DIV = 12, w_RecName3(20), If(w_DIV = 13, w_RecName3(30), If(w_DIV = 14, w_RecName3(40), If(w_DIV = 15, w_RecName3(50), If(w_DIV = 16, w_RecName3(60), If(w_DIV = 17, w_RecName4(0), If(w_DIV = 18, w_RecName4(10), " "))))))))))))))))))

                            '項目列
                            str = ""
                            ' The UPDATE sets every column, including the key columns, to the
                            ' newly computed values for the row matching CHKKEY. Running the
                            ' function again for the same year range therefore overwrites rows
                            ' instead of duplicating them.
                            str &= "UPDATE JISY08F31C"
                            str &= "   SET "
                            ' NENDO stores the text form of January 1 of the record's year,
                            ' quoted. TUKI is always null for these rows.
                            str &= "NENDO = '" & w_NengetuDate & "'"
                            str &= ",TUKI = null"
                            ' The prefecture code and the three-digit insurer code are
                            ' concatenated unquoted, so the database reads them as numbers. For
                            ' example, "005" is written as 005.
                            str &= ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            str &= ",HCD = " & Val(JISYFDW2(2, I)).ToString("000")
                            str &= ",DIV = " & SEQ
                            ' Single quotes are doubled in each quoted value so the value stays
                            ' inside its SQL string literal.
                            str &= ",CHKKEY = '" & w_ChkKey.Replace("'", "''") & "'"

                            '項目定義（数値項目に""を設定するとエラー）
                            str &= ",J0001 = '" & If(w_DIV = 1, w_RecName_JISY07033F(0), If(w_DIV = 2, w_RecName_JISY07033F(10), If(w_DIV = 3, w_RecName_JISY07033F(20), If(w_DIV = 4, w_RecName_JISY07033F(30), If(w_DIV = 5, w_RecName_JISY07033F(40), If(w_DIV = 6, w_RecName_JISY07033F(50), If(w_DIV = 7, w_RecName_JISY07033F(60), If(w_DIV = 8, w_RecName2(0), If(w_DIV = 9, w_RecName2(10), If(w_DIV = 10, w_RecName3(0), If(w_DIV = 11, w_RecName3(10), If(w_DIV = 12, w_RecName3(20), If(w_DIV = 13, w_RecName3(30), If(w_DIV = 14, w_RecName3(40), If(w_DIV = 15, w_RecName3(50), If(w_DIV = 16, w_RecName3(60), If(w_DIV = 17, w_RecName4(0), If(w_DIV = 18, w_RecName4(10), " ")))))))))))))))))).Trim.Replace("'", "''") & "'"
                            ' J0002 to J0004 cut the untrimmed code into characters 0-1, 2-3 and
                            ' 4-5. A non-blank code shorter than six characters gives shorter or
                            ' empty parts.
                            str &= ",J0002 = '" & If(w_RecName_JISY08F.Trim <> "", Mid(w_RecName_JISY08F, 1, 2).Trim.Replace("'", "''"), "") & "'"
                            ' Characters 3-4 of the code, trimmed.
                            str &= ",J0003 = '" & If(w_RecName_JISY08F.Trim <> "", Mid(w_RecName_JISY08F, 3, 2).Trim.Replace("'", "''"), "") & "'"
                            ' Characters 5-6 of the code, trimmed.
                            str &= ",J0004 = '" & If(w_RecName_JISY08F.Trim <> "", Mid(w_RecName_JISY08F, 5, 2).Trim.Replace("'", "''"), "") & "'"
                            ' w_Date is always eight characters at this point, so in practice only
                            ' a blank service code selects the empty name below.
                            If w_Date.Trim <> "" And w_RecName_JISY08F.Trim <> "" Then
                                ' J0010 is the 中名称 that Refer returns from 附表事業名 for this year,
                                ' 区分=2 and the trimmed service code. The result has its quotes
                                ' doubled before being inserted.
                                str &= ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & CStr(w_NengetuDate) & "' AND 区分=2 AND CD='" & w_RecName_JISY08F.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                str &= ",J0010 = ''"
                            End If
                            ' J0011 to J0019 take the nine numbers that follow the code in the
                            ' same block, offsets 1 to 9. For example, for DIV 12 the values come
                            ' from w_RecName3(21) to w_RecName3(29). Val turns empty or
                            ' non-numeric text into 0, so these unquoted numeric columns never
                            ' receive "".
                            str &= ",J0011 = " & If(w_DIV = 1, Val(w_RecName_JISY07033F(1)), If(w_DIV = 2, Val(w_RecName_JISY07033F(11)), If(w_DIV = 3, Val(w_RecName_JISY07033F(21)), If(w_DIV = 4, Val(w_RecName_JISY07033F(31)), If(w_DIV = 5, Val(w_RecName_JISY07033F(41)), If(w_DIV = 6, Val(w_RecName_JISY07033F(51)), If(w_DIV = 7, Val(w_RecName_JISY07033F(61)), If(w_DIV = 8, Val(w_RecName2(1)), If(w_DIV = 9, Val(w_RecName2(11)), If(w_DIV = 10, Val(w_RecName3(1)), If(w_DIV = 11, Val(w_RecName3(11)), If(w_DIV = 12, Val(w_RecName3(21)), If(w_DIV = 13, Val(w_RecName3(31)), If(w_DIV = 14, Val(w_RecName3(41)), If(w_DIV = 15, Val(w_RecName3(51)), If(w_DIV = 16, Val(w_RecName3(61)), If(w_DIV = 17, Val(w_RecName4(1)), If(w_DIV = 18, Val(w_RecName4(11)), 0))))))))))))))))))
                            str &= ",J0012 = " & If(w_DIV = 1, Val(w_RecName_JISY07033F(2)), If(w_DIV = 2, Val(w_RecName_JISY07033F(12)), If(w_DIV = 3, Val(w_RecName_JISY07033F(22)), If(w_DIV = 4, Val(w_RecName_JISY07033F(32)), If(w_DIV = 5, Val(w_RecName_JISY07033F(42)), If(w_DIV = 6, Val(w_RecName_JISY07033F(52)), If(w_DIV = 7, Val(w_RecName_JISY07033F(62)), If(w_DIV = 8, Val(w_RecName2(2)), If(w_DIV = 9, Val(w_RecName2(12)), If(w_DIV = 10, Val(w_RecName3(2)), If(w_DIV = 11, Val(w_RecName3(12)), If(w_DIV = 12, Val(w_RecName3(22)), If(w_DIV = 13, Val(w_RecName3(32)), If(w_DIV = 14, Val(w_RecName3(42)), If(w_DIV = 15, Val(w_RecName3(52)), If(w_DIV = 16, Val(w_RecName3(62)), If(w_DIV = 17, Val(w_RecName4(2)), If(w_DIV = 18, Val(w_RecName4(12)), 0))))))))))))))))))
                            str &= ",J0013 = " & If(w_DIV = 1, Val(w_RecName_JISY07033F(3)), If(w_DIV = 2, Val(w_RecName_JISY07033F(13)), If(w_DIV = 3, Val(w_RecName_JISY07033F(23)), If(w_DIV = 4, Val(w_RecName_JISY07033F(33)), If(w_DIV = 5, Val(w_RecName_JISY07033F(43)), If(w_DIV = 6, Val(w_RecName_JISY07033F(53)), If(w_DIV = 7, Val(w_RecName_JISY07033F(63)), If(w_DIV = 8, Val(w_RecName2(3)), If(w_DIV = 9, Val(w_RecName2(13)), If(w_DIV = 10, Val(w_RecName3(3)), If(w_DIV = 11, Val(w_RecName3(13)), If(w_DIV = 12, Val(w_RecName3(23)), If(w_DIV = 13, Val(w_RecName3(33)), If(w_DIV = 14, Val(w_RecName3(43)), If(w_DIV = 15, Val(w_RecName3(53)), If(w_DIV = 16, Val(w_RecName3(63)), If(w_DIV = 17, Val(w_RecName4(3)), If(w_DIV = 18, Val(w_RecName4(13)), 0))))))))))))))))))
                            str &= ",J0014 = " & If(w_DIV = 1, Val(w_RecName_JISY07033F(4)), If(w_DIV = 2, Val(w_RecName_JISY07033F(14)), If(w_DIV = 3, Val(w_RecName_JISY07033F(24)), If(w_DIV = 4, Val(w_RecName_JISY07033F(34)), If(w_DIV = 5, Val(w_RecName_JISY07033F(44)), If(w_DIV = 6, Val(w_RecName_JISY07033F(54)), If(w_DIV = 7, Val(w_RecName_JISY07033F(64)), If(w_DIV = 8, Val(w_RecName2(4)), If(w_DIV = 9, Val(w_RecName2(14)), If(w_DIV = 10, Val(w_RecName3(4)), If(w_DIV = 11, Val(w_RecName3(14)), If(w_DIV = 12, Val(w_RecName3(24)), If(w_DIV = 13, Val(w_RecName3(34)), If(w_DIV = 14, Val(w_RecName3(44)), If(w_DIV = 15, Val(w_RecName3(54)), If(w_DIV = 16, Val(w_RecName3(64)), If(w_DIV = 17, Val(w_RecName4(4)), If(w_DIV = 18, Val(w_RecName4(14)), 0))))))))))))))))))
                            str &= ",J0015 = " & If(w_DIV = 1, Val(w_RecName_JISY07033F(5)), If(w_DIV = 2, Val(w_RecName_JISY07033F(15)), If(w_DIV = 3, Val(w_RecName_JISY07033F(25)), If(w_DIV = 4, Val(w_RecName_JISY07033F(35)), If(w_DIV = 5, Val(w_RecName_JISY07033F(45)), If(w_DIV = 6, Val(w_RecName_JISY07033F(55)), If(w_DIV = 7, Val(w_RecName_JISY07033F(65)), If(w_DIV = 8, Val(w_RecName2(5)), If(w_DIV = 9, Val(w_RecName2(15)), If(w_DIV = 10, Val(w_RecName3(5)), If(w_DIV = 11, Val(w_RecName3(15)), If(w_DIV = 12, Val(w_RecName3(25)), If(w_DIV = 13, Val(w_RecName3(35)), If(w_DIV = 14, Val(w_RecName3(45)), If(w_DIV = 15, Val(w_RecName3(55)), If(w_DIV = 16, Val(w_RecName3(65)), If(w_DIV = 17, Val(w_RecName4(5)), If(w_DIV = 18, Val(w_RecName4(15)), 0))))))))))))))))))
                            str &= ",J0016 = " & If(w_DIV = 1, Val(w_RecName_JISY07033F(6)), If(w_DIV = 2, Val(w_RecName_JISY07033F(16)), If(w_DIV = 3, Val(w_RecName_JISY07033F(26)), If(w_DIV = 4, Val(w_RecName_JISY07033F(36)), If(w_DIV = 5, Val(w_RecName_JISY07033F(46)), If(w_DIV = 6, Val(w_RecName_JISY07033F(56)), If(w_DIV = 7, Val(w_RecName_JISY07033F(66)), If(w_DIV = 8, Val(w_RecName2(6)), If(w_DIV = 9, Val(w_RecName2(16)), If(w_DIV = 10, Val(w_RecName3(6)), If(w_DIV = 11, Val(w_RecName3(16)), If(w_DIV = 12, Val(w_RecName3(26)), If(w_DIV = 13, Val(w_RecName3(36)), If(w_DIV = 14, Val(w_RecName3(46)), If(w_DIV = 15, Val(w_RecName3(56)), If(w_DIV = 16, Val(w_RecName3(66)), If(w_DIV = 17, Val(w_RecName4(6)), If(w_DIV = 18, Val(w_RecName4(16)), 0))))))))))))))))))
                            ' J0017 is the only value that is scaled, by division by 100000. For
                            ' example, a field of "250000" is written as 2.5 and "1234567" as
                            ' 12.34567.
                            str &= ",J0017 = " & If(w_DIV = 1, Val(w_RecName_JISY07033F(7)) / 100000, If(w_DIV = 2, Val(w_RecName_JISY07033F(17)) / 100000, If(w_DIV = 3, Val(w_RecName_JISY07033F(27)) / 100000, If(w_DIV = 4, Val(w_RecName_JISY07033F(37)) / 100000, If(w_DIV = 5, Val(w_RecName_JISY07033F(47)) / 100000, If(w_DIV = 6, Val(w_RecName_JISY07033F(57)) / 100000, If(w_DIV = 7, Val(w_RecName_JISY07033F(67)) / 100000, If(w_DIV = 8, Val(w_RecName2(7)) / 100000, If(w_DIV = 9, Val(w_RecName2(17)) / 100000, If(w_DIV = 10, Val(w_RecName3(7)) / 100000, If(w_DIV = 11, Val(w_RecName3(17)) / 100000, If(w_DIV = 12, Val(w_RecName3(27)) / 100000, If(w_DIV = 13, Val(w_RecName3(37)) / 100000, If(w_DIV = 14, Val(w_RecName3(47)) / 100000, If(w_DIV = 15, Val(w_RecName3(57)) / 100000, If(w_DIV = 16, Val(w_RecName3(67)) / 100000, If(w_DIV = 17, Val(w_RecName4(7)) / 100000, If(w_DIV = 18, Val(w_RecName4(17)) / 100000, 0))))))))))))))))))
                            ' Offset 8 of the block; an out-of-range DIV writes 0.
                            str &= ",J0018 = " & If(w_DIV = 1, Val(w_RecName_JISY07033F(8)), If(w_DIV = 2, Val(w_RecName_JISY07033F(18)), If(w_DIV = 3, Val(w_RecName_JISY07033F(28)), If(w_DIV = 4, Val(w_RecName_JISY07033F(38)), If(w_DIV = 5, Val(w_RecName_JISY07033F(48)), If(w_DIV = 6, Val(w_RecName_JISY07033F(58)), If(w_DIV = 7, Val(w_RecName_JISY07033F(68)), If(w_DIV = 8, Val(w_RecName2(8)), If(w_DIV = 9, Val(w_RecName2(18)), If(w_DIV = 10, Val(w_RecName3(8)), If(w_DIV = 11, Val(w_RecName3(18)), If(w_DIV = 12, Val(w_RecName3(28)), If(w_DIV = 13, Val(w_RecName3(38)), If(w_DIV = 14, Val(w_RecName3(48)), If(w_DIV = 15, Val(w_RecName3(58)), If(w_DIV = 16, Val(w_RecName3(68)), If(w_DIV = 17, Val(w_RecName4(8)), If(w_DIV = 18, Val(w_RecName4(18)), 0))))))))))))))))))
                            ' Offset 9, the last field of the block. The next block's code starts
                            ' at the following offset.
                            str &= ",J0019 = " & If(w_DIV = 1, Val(w_RecName_JISY07033F(9)), If(w_DIV = 2, Val(w_RecName_JISY07033F(19)), If(w_DIV = 3, Val(w_RecName_JISY07033F(29)), If(w_DIV = 4, Val(w_RecName_JISY07033F(39)), If(w_DIV = 5, Val(w_RecName_JISY07033F(49)), If(w_DIV = 6, Val(w_RecName_JISY07033F(59)), If(w_DIV = 7, Val(w_RecName_JISY07033F(69)), If(w_DIV = 8, Val(w_RecName2(9)), If(w_DIV = 9, Val(w_RecName2(19)), If(w_DIV = 10, Val(w_RecName3(9)), If(w_DIV = 11, Val(w_RecName3(19)), If(w_DIV = 12, Val(w_RecName3(29)), If(w_DIV = 13, Val(w_RecName3(39)), If(w_DIV = 14, Val(w_RecName3(49)), If(w_DIV = 15, Val(w_RecName3(59)), If(w_DIV = 16, Val(w_RecName3(69)), If(w_DIV = 17, Val(w_RecName4(9)), If(w_DIV = 18, Val(w_RecName4(19)), 0))))))))))))))))))

                            ' Each row written here gets SEL = 0.
                            str &= ",SEL = 0"

                            ' CDATE is today's date converted to text and quoted.
                            str &= ",CDATE = '" & Date.Today & "'"

                            ' CHKKEY alone identifies the row to update. Because the insurer code
                            ' is normalised to three digits inside the key, records that differ
                            ' only in leading zeros update the same row.
                            str &= " WHERE "
                            str &= "CHKKEY = '" & w_ChkKey.Replace("'", "''") & "'"

                            ' mi receives ExecuteSql5's return value for the UPDATE. The branch
                            ' below treats zero or less as "no existing row".
                            mi = dbj.ExecuteSql5(str)

                            ' The INSERT repeats every value of the UPDATE. The column list and
                            ' the VALUES list must stay in the same order, and the column
                            ' expressions here must be changed together with those in the UPDATE.
                            If mi <= 0 Then
                                str = ""


                                ' The column order is NENDO, TUKI, TCD, HCD, DIV, CHKKEY,
                                ' J0001-J0004, J0010, J0011-J0019, SEL, CDATE. The values below
                                ' follow this order one for one.
                                str &= "Insert Into JISY08F31C"
                                str &= "  ("
                                str &= "NENDO"
                                str &= ",TUKI"
                                str &= ",TCD"
                                str &= ",HCD"
                                str &= ",DIV"
                                str &= ",CHKKEY"
                                str &= ",J0001"
                                str &= ",J0002"
                                str &= ",J0003"
                                str &= ",J0004"
                                str &= ",J0010"
                                str &= ",J0011"
                                str &= ",J0012"
                                str &= ",J0013"
                                str &= ",J0014"
                                str &= ",J0015"
                                str &= ",J0016"
                                str &= ",J0017"
                                str &= ",J0018"
                                str &= ",J0019"
                                str &= ",SEL"
                                str &= ",CDATE"
                                str &= ") Values  ("
                                ' The same date text that the UPDATE writes to NENDO.
                                str &= " '" & CStr(w_NengetuDate) & "'"
                                ' TUKI is null, as in the UPDATE.
                                str &= ", null"
                                ' TCD, HCD and DIV are written unquoted, matching the UPDATE.
                                str &= ("," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                                str &= ("," & Val(JISYFDW2(2, I)).ToString("000"))
                                str &= ("," & SEQ)
                                str &= ",'" & w_ChkKey.Replace("'", "''") & "'"
                                ' J0001 is the trimmed service code, chosen by DIV with the same
                                ' offsets as w_RecName_JISY08F.
                                str &= ", '" & If(w_DIV = 1, w_RecName_JISY07033F(0), If(w_DIV = 2, w_RecName_JISY07033F(10), If(w_DIV = 3, w_RecName_JISY07033F(20), If(w_DIV = 4, w_RecName_JISY07033F(30), If(w_DIV = 5, w_RecName_JISY07033F(40), If(w_DIV = 6, w_RecName_JISY07033F(50), If(w_DIV = 7, w_RecName_JISY07033F(60), If(w_DIV = 8, w_RecName2(0), If(w_DIV = 9, w_RecName2(10), If(w_DIV = 10, w_RecName3(0), If(w_DIV = 11, w_RecName3(10), If(w_DIV = 12, w_RecName3(20), If(w_DIV = 13, w_RecName3(30), If(w_DIV = 14, w_RecName3(40), If(w_DIV = 15, w_RecName3(50), If(w_DIV = 16, w_RecName3(60), If(w_DIV = 17, w_RecName4(0), If(w_DIV = 18, w_RecName4(10), " ")))))))))))))))))).Trim.Replace("'", "''") & "'"
                                ' These three values are J0002 to J0004, characters 1-2, 3-4 and
                                ' 5-6 of the untrimmed code, cut as in the UPDATE.
                                str &= ",'" & If(w_RecName_JISY08F.Trim <> "", Mid(w_RecName_JISY08F, 1, 2).Trim.Replace("'", "''"), "") & "'"
                                str &= ",'" & If(w_RecName_JISY08F.Trim <> "", Mid(w_RecName_JISY08F, 3, 2).Trim.Replace("'", "''"), "") & "'"
                                str &= ",'" & If(w_RecName_JISY08F.Trim <> "", Mid(w_RecName_JISY08F, 5, 2).Trim.Replace("'", "''"), "") & "'"
                                ' J0010 is filled only for a non-blank code; otherwise an empty
                                ' string is written.
                                If w_Date.Trim <> "" And w_RecName_JISY08F.Trim <> "" Then
                                    str &= (", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & CStr(w_NengetuDate) & "' AND 区分=2 AND CD='" & w_RecName_JISY08F.Trim.Replace("'", "''") & "'"), "'", "''") & "'")
                                Else
                                    str &= (",''")
                                End If
                                ' These nine values are J0011 to J0019, offsets 1 to 9 of the
                                ' DIV's block, converted with Val.
                                str &= ("," & If(w_DIV = 1, Val(w_RecName_JISY07033F(1)), If(w_DIV = 2, Val(w_RecName_JISY07033F(11)), If(w_DIV = 3, Val(w_RecName_JISY07033F(21)), If(w_DIV = 4, Val(w_RecName_JISY07033F(31)), If(w_DIV = 5, Val(w_RecName_JISY07033F(41)), If(w_DIV = 6, Val(w_RecName_JISY07033F(51)), If(w_DIV = 7, Val(w_RecName_JISY07033F(61)), If(w_DIV = 8, Val(w_RecName2(1)), If(w_DIV = 9, Val(w_RecName2(11)), If(w_DIV = 10, Val(w_RecName3(1)), If(w_DIV = 11, Val(w_RecName3(11)), If(w_DIV = 12, Val(w_RecName3(21)), If(w_DIV = 13, Val(w_RecName3(31)), If(w_DIV = 14, Val(w_RecName3(41)), If(w_DIV = 15, Val(w_RecName3(51)), If(w_DIV = 16, Val(w_RecName3(61)), If(w_DIV = 17, Val(w_RecName4(1)), If(w_DIV = 18, Val(w_RecName4(11)), 0)))))))))))))))))))
                                str &= ("," & If(w_DIV = 1, Val(w_RecName_JISY07033F(2)), If(w_DIV = 2, Val(w_RecName_JISY07033F(12)), If(w_DIV = 3, Val(w_RecName_JISY07033F(22)), If(w_DIV = 4, Val(w_RecName_JISY07033F(32)), If(w_DIV = 5, Val(w_RecName_JISY07033F(42)), If(w_DIV = 6, Val(w_RecName_JISY07033F(52)), If(w_DIV = 7, Val(w_RecName_JISY07033F(62)), If(w_DIV = 8, Val(w_RecName2(2)), If(w_DIV = 9, Val(w_RecName2(12)), If(w_DIV = 10, Val(w_RecName3(2)), If(w_DIV = 11, Val(w_RecName3(12)), If(w_DIV = 12, Val(w_RecName3(22)), If(w_DIV = 13, Val(w_RecName3(32)), If(w_DIV = 14, Val(w_RecName3(42)), If(w_DIV = 15, Val(w_RecName3(52)), If(w_DIV = 16, Val(w_RecName3(62)), If(w_DIV = 17, Val(w_RecName4(2)), If(w_DIV = 18, Val(w_RecName4(12)), 0)))))))))))))))))))
                                str &= ("," & If(w_DIV = 1, Val(w_RecName_JISY07033F(3)), If(w_DIV = 2, Val(w_RecName_JISY07033F(13)), If(w_DIV = 3, Val(w_RecName_JISY07033F(23)), If(w_DIV = 4, Val(w_RecName_JISY07033F(33)), If(w_DIV = 5, Val(w_RecName_JISY07033F(43)), If(w_DIV = 6, Val(w_RecName_JISY07033F(53)), If(w_DIV = 7, Val(w_RecName_JISY07033F(63)), If(w_DIV = 8, Val(w_RecName2(3)), If(w_DIV = 9, Val(w_RecName2(13)), If(w_DIV = 10, Val(w_RecName3(3)), If(w_DIV = 11, Val(w_RecName3(13)), If(w_DIV = 12, Val(w_RecName3(23)), If(w_DIV = 13, Val(w_RecName3(33)), If(w_DIV = 14, Val(w_RecName3(43)), If(w_DIV = 15, Val(w_RecName3(53)), If(w_DIV = 16, Val(w_RecName3(63)), If(w_DIV = 17, Val(w_RecName4(3)), If(w_DIV = 18, Val(w_RecName4(13)), 0)))))))))))))))))))
                                str &= ("," & If(w_DIV = 1, Val(w_RecName_JISY07033F(4)), If(w_DIV = 2, Val(w_RecName_JISY07033F(14)), If(w_DIV = 3, Val(w_RecName_JISY07033F(24)), If(w_DIV = 4, Val(w_RecName_JISY07033F(34)), If(w_DIV = 5, Val(w_RecName_JISY07033F(44)), If(w_DIV = 6, Val(w_RecName_JISY07033F(54)), If(w_DIV = 7, Val(w_RecName_JISY07033F(64)), If(w_DIV = 8, Val(w_RecName2(4)), If(w_DIV = 9, Val(w_RecName2(14)), If(w_DIV = 10, Val(w_RecName3(4)), If(w_DIV = 11, Val(w_RecName3(14)), If(w_DIV = 12, Val(w_RecName3(24)), If(w_DIV = 13, Val(w_RecName3(34)), If(w_DIV = 14, Val(w_RecName3(44)), If(w_DIV = 15, Val(w_RecName3(54)), If(w_DIV = 16, Val(w_RecName3(64)), If(w_DIV = 17, Val(w_RecName4(4)), If(w_DIV = 18, Val(w_RecName4(14)), 0)))))))))))))))))))
                                str &= ("," & If(w_DIV = 1, Val(w_RecName_JISY07033F(5)), If(w_DIV = 2, Val(w_RecName_JISY07033F(15)), If(w_DIV = 3, Val(w_RecName_JISY07033F(25)), If(w_DIV = 4, Val(w_RecName_JISY07033F(35)), If(w_DIV = 5, Val(w_RecName_JISY07033F(45)), If(w_DIV = 6, Val(w_RecName_JISY07033F(55)), If(w_DIV = 7, Val(w_RecName_JISY07033F(65)), If(w_DIV = 8, Val(w_RecName2(5)), If(w_DIV = 9, Val(w_RecName2(15)), If(w_DIV = 10, Val(w_RecName3(5)), If(w_DIV = 11, Val(w_RecName3(15)), If(w_DIV = 12, Val(w_RecName3(25)), If(w_DIV = 13, Val(w_RecName3(35)), If(w_DIV = 14, Val(w_RecName3(45)), If(w_DIV = 15, Val(w_RecName3(55)), If(w_DIV = 16, Val(w_RecName3(65)), If(w_DIV = 17, Val(w_RecName4(5)), If(w_DIV = 18, Val(w_RecName4(15)), 0)))))))))))))))))))
                                str &= ("," & If(w_DIV = 1, Val(w_RecName_JISY07033F(6)), If(w_DIV = 2, Val(w_RecName_JISY07033F(16)), If(w_DIV = 3, Val(w_RecName_JISY07033F(26)), If(w_DIV = 4, Val(w_RecName_JISY07033F(36)), If(w_DIV = 5, Val(w_RecName_JISY07033F(46)), If(w_DIV = 6, Val(w_RecName_JISY07033F(56)), If(w_DIV = 7, Val(w_RecName_JISY07033F(66)), If(w_DIV = 8, Val(w_RecName2(6)), If(w_DIV = 9, Val(w_RecName2(16)), If(w_DIV = 10, Val(w_RecName3(6)), If(w_DIV = 11, Val(w_RecName3(16)), If(w_DIV = 12, Val(w_RecName3(26)), If(w_DIV = 13, Val(w_RecName3(36)), If(w_DIV = 14, Val(w_RecName3(46)), If(w_DIV = 15, Val(w_RecName3(56)), If(w_DIV = 16, Val(w_RecName3(66)), If(w_DIV = 17, Val(w_RecName4(6)), If(w_DIV = 18, Val(w_RecName4(16)), 0)))))))))))))))))))
                                ' J0017 is scaled by 1/100000, the same as in the UPDATE.
                                str &= ("," & If(w_DIV = 1, Val(w_RecName_JISY07033F(7)) / 100000, If(w_DIV = 2, Val(w_RecName_JISY07033F(17)) / 100000, If(w_DIV = 3, Val(w_RecName_JISY07033F(27)) / 100000, If(w_DIV = 4, Val(w_RecName_JISY07033F(37)) / 100000, If(w_DIV = 5, Val(w_RecName_JISY07033F(47)) / 100000, If(w_DIV = 6, Val(w_RecName_JISY07033F(57)) / 100000, If(w_DIV = 7, Val(w_RecName_JISY07033F(67)) / 100000, If(w_DIV = 8, Val(w_RecName2(7)) / 100000, If(w_DIV = 9, Val(w_RecName2(17)) / 100000, If(w_DIV = 10, Val(w_RecName3(7)) / 100000, If(w_DIV = 11, Val(w_RecName3(17)) / 100000, If(w_DIV = 12, Val(w_RecName3(27)) / 100000, If(w_DIV = 13, Val(w_RecName3(37)) / 100000, If(w_DIV = 14, Val(w_RecName3(47)) / 100000, If(w_DIV = 15, Val(w_RecName3(57)) / 100000, If(w_DIV = 16, Val(w_RecName3(67)) / 100000, If(w_DIV = 17, Val(w_RecName4(7)) / 100000, If(w_DIV = 18, Val(w_RecName4(17)) / 100000, 0)))))))))))))))))))
                                str &= ("," & If(w_DIV = 1, Val(w_RecName_JISY07033F(8)), If(w_DIV = 2, Val(w_RecName_JISY07033F(18)), If(w_DIV = 3, Val(w_RecName_JISY07033F(28)), If(w_DIV = 4, Val(w_RecName_JISY07033F(38)), If(w_DIV = 5, Val(w_RecName_JISY07033F(48)), If(w_DIV = 6, Val(w_RecName_JISY07033F(58)), If(w_DIV = 7, Val(w_RecName_JISY07033F(68)), If(w_DIV = 8, Val(w_RecName2(8)), If(w_DIV = 9, Val(w_RecName2(18)), If(w_DIV = 10, Val(w_RecName3(8)), If(w_DIV = 11, Val(w_RecName3(18)), If(w_DIV = 12, Val(w_RecName3(28)), If(w_DIV = 13, Val(w_RecName3(38)), If(w_DIV = 14, Val(w_RecName3(48)), If(w_DIV = 15, Val(w_RecName3(58)), If(w_DIV = 16, Val(w_RecName3(68)), If(w_DIV = 17, Val(w_RecName4(8)), If(w_DIV = 18, Val(w_RecName4(18)), 0)))))))))))))))))))
                                str &= ("," & If(w_DIV = 1, Val(w_RecName_JISY07033F(9)), If(w_DIV = 2, Val(w_RecName_JISY07033F(19)), If(w_DIV = 3, Val(w_RecName_JISY07033F(29)), If(w_DIV = 4, Val(w_RecName_JISY07033F(39)), If(w_DIV = 5, Val(w_RecName_JISY07033F(49)), If(w_DIV = 6, Val(w_RecName_JISY07033F(59)), If(w_DIV = 7, Val(w_RecName_JISY07033F(69)), If(w_DIV = 8, Val(w_RecName2(9)), If(w_DIV = 9, Val(w_RecName2(19)), If(w_DIV = 10, Val(w_RecName3(9)), If(w_DIV = 11, Val(w_RecName3(19)), If(w_DIV = 12, Val(w_RecName3(29)), If(w_DIV = 13, Val(w_RecName3(39)), If(w_DIV = 14, Val(w_RecName3(49)), If(w_DIV = 15, Val(w_RecName3(59)), If(w_DIV = 16, Val(w_RecName3(69)), If(w_DIV = 17, Val(w_RecName4(9)), If(w_DIV = 18, Val(w_RecName4(19)), 0)))))))))))))))))))

                                ' SEL is 0.
                                str &= ("," & "0")

                                ' CDATE is today's date, as in the UPDATE.
                                str &= ", '" & Date.Today & "'"
                                str &= ")"

                                ' After the INSERT, processing continues with the next record
                                ' whatever value mi receives.
                                mi = dbj.ExecuteSql5(str)
                            End If

                        End If
                    End If

                Next

                ' The loop stops once SEQ passes 18, so DIV never exceeds 18. This makes the " "
                ' and 0 fallbacks in the If chains unreachable here.
                SEQ = SEQ + 1
            Loop Until SEQ > 18


        Catch ex As Exception
            ' Any failure from parsing, lookup or SQL execution is rethrown with the function name
            ' added and the original exception as the inner exception. Rows already written by
            ' earlier passes remain in the table.
            Throw New Exception("DJIY07033F11 " & ex.Message, ex)
        End Try

        ' True is reached only when all 18 passes finish without an exception.
        DJIY07033F11 = True

    End Function

End Class
