' Copies per-insurer figures from the shared two-dimensional work array JISYFDW2 into table
' JISY08KF711, giving one row per year, insurer and DIV value from 31 to 45. DJIY070111F13 walks
' the array once for each DIV value. It keeps only columns whose form matches g様式, whose row 3 is
' "07", whose year falls in the given range and whose insurer passes the ワーク有 check against
' 保険者マスタ. For each kept column it takes the nine-field block that belongs to the current DIV,
' either from the column's own rows 8 to 87 or from arrays returned by ワーク参照1. It then runs an
' UPDATE keyed on KBN and CHKKEY and, when that reports no result above zero, an INSERT of the
' same values. JISYFDW2 must be filled before the call, and each statement is sent separately
' through dbj.ExecuteSql5.
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' 様式：2011.07.01　介護保険　[EUC様式：0H30-Ⅰ]
    ''' </summary>
    Public Function DJIY070111F13(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal g様式 As String, ByVal g区分 As String) As Boolean
        ' The result stays False only on the early exit below. A completed run sets True at the
        ' end, and any exception is rethrown instead of returning a value.
        DJIY070111F13 = False
        Try
            ' With no work array there is nothing to copy, so the function reports False without
            ' touching the table.
            If JISYFDW2 Is Nothing Then
                DJIY070111F13 = False
                Exit Function
            End If

            ' One buffer is reused: it holds the UPDATE first, and is cleared and rebuilt as the
            ' INSERT when the update reports nothing.
            Dim SQL As String = ""
            ' DIV starts at 31 and rises by one after each full scan of the array until it passes
            ' 45. That gives 15 passes, each rescanning every column and writing rows only under
            ' its own DIV.
            Dim wDiv As Integer = 31
            Do
                ' Each column of the second dimension is one record. Its first index selects a
                ' field: 0 is the two-digit year, 2 the insurer, 3 the record type, 7 the form,
                ' and 8 to 87 the basic data.
                For I1 As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    'データ有
                    If JISYFDW2(0, I1) Is Nothing OrElse JISYFDW2(0, I1) = "" Then
                        ' The first column with an empty year ends the scan for this DIV, so
                        ' columns after a gap are never read.
                        Exit For
                    End If
                    ' The year field is a year offset from 2000, and the value is built as text
                    ' for 1 January. A field of "25" gives 2025 and then "20250101".
                    Dim XNENDO As String = (Val(JISYFDW2(0, I1)) + 2000).ToString("0000") & "0101"
                    ' Date.Parse reads "2025/01/01". Assigning the Date to a String stores its
                    ' culture-formatted text, and that text is what gets written to NENDO and
                    ' compared below.
                    Dim wNENDO As String = Date.Parse(XNENDO.Substring(0, 4) + "/" + XNENDO.Substring(4, 2) + "/" + XNENDO.Substring(6, 2))
                    ' Both sides of the year comparisons are Strings, so the range check compares
                    ' text, not dates. With And rather than AndAlso, every condition is evaluated.
                    If JISYFDW2(7, I1) = g様式 And JISYFDW2(3, I1) = "07" _
                        And wNENDO >= g開始年度 And wNENDO <= g終了年度 Then
                        ' The prefecture number is kept as passed for the key text. TCD, by
                        ' contrast, is written through Val, so "01" appears as "01" in CHKKEY but
                        ' as 1 in TCD.
                        Dim T1TCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' DIV is held as text, and the many T1DIV = nn tests below convert it back
                        ' to a number for each comparison.
                        Dim T1DIV As String = wDiv
                        ' KBN, together with CHKKEY, forms the WHERE clause of the update, so rows
                        ' under another KBN are never overwritten.
                        Dim T1KBN As String = g区分
                        ' CHKKEY, together with KBN, is what finds an existing record. It is the
                        ' four-digit year, six zeros, the prefecture number as passed, the insurer
                        ' code as three digits, then DIV in two digits. Year 2025, prefecture "13",
                        ' insurer "001" and DIV 31 give "20250000001300131".
                        Dim T1CHKKEY As String = Date.Parse(wNENDO).ToString("yyyy") + "000000" + T1TCD + Val(JISYFDW2(2, I1)).ToString("000") + Int32.Parse(T1DIV).ToString("00")

                        '保険者
                        If ワーク有(JISYFDW2(2, I1), "保険者マスタ", "HCD", "SEL=1") = True Then

                            '基本情報
                            Dim wKihonDATA() As String = {JISYFDW2(8, I1), JISYFDW2(9, I1), JISYFDW2(10, I1), JISYFDW2(11, I1), JISYFDW2(12, I1), JISYFDW2(13, I1), JISYFDW2(14, I1), JISYFDW2(15, I1), JISYFDW2(16, I1), JISYFDW2(17, I1),
                                     JISYFDW2(18, I1), JISYFDW2(19, I1), JISYFDW2(20, I1), JISYFDW2(21, I1), JISYFDW2(22, I1), JISYFDW2(23, I1), JISYFDW2(24, I1), JISYFDW2(25, I1), JISYFDW2(26, I1), JISYFDW2(27, I1),
                                     JISYFDW2(28, I1), JISYFDW2(29, I1), JISYFDW2(30, I1), JISYFDW2(31, I1), JISYFDW2(32, I1), JISYFDW2(33, I1), JISYFDW2(34, I1), JISYFDW2(35, I1), JISYFDW2(36, I1), JISYFDW2(37, I1),
                                     JISYFDW2(38, I1), JISYFDW2(39, I1), JISYFDW2(40, I1), JISYFDW2(41, I1), JISYFDW2(42, I1), JISYFDW2(43, I1), JISYFDW2(44, I1), JISYFDW2(45, I1), JISYFDW2(46, I1), JISYFDW2(47, I1),
                                     JISYFDW2(48, I1), JISYFDW2(49, I1), JISYFDW2(50, I1), JISYFDW2(51, I1), JISYFDW2(52, I1), JISYFDW2(53, I1), JISYFDW2(54, I1), JISYFDW2(55, I1), JISYFDW2(56, I1), JISYFDW2(57, I1),
                                     JISYFDW2(58, I1), JISYFDW2(59, I1), JISYFDW2(60, I1), JISYFDW2(61, I1), JISYFDW2(62, I1), JISYFDW2(63, I1), JISYFDW2(64, I1), JISYFDW2(65, I1), JISYFDW2(66, I1), JISYFDW2(67, I1),
                                     JISYFDW2(68, I1), JISYFDW2(69, I1), JISYFDW2(70, I1), JISYFDW2(71, I1), JISYFDW2(72, I1), JISYFDW2(73, I1), JISYFDW2(74, I1), JISYFDW2(75, I1), JISYFDW2(76, I1), JISYFDW2(77, I1),
                                     JISYFDW2(78, I1), JISYFDW2(79, I1), JISYFDW2(80, I1), JISYFDW2(81, I1), JISYFDW2(82, I1), JISYFDW2(83, I1), JISYFDW2(84, I1), JISYFDW2(85, I1), JISYFDW2(86, I1), JISYFDW2(87, I1)}
                            '住民数･被保数･受診券保持者数
                            Dim w住民数 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" + g様式 + " AND REC=08 AND NENDO=" + JISYFDW2(0, I1) + " AND TCD=" + JISYFDW2(1, I1) + " AND HCD=" + JISYFDW2(2, I1), I1 + 1)
                            '被保人員・対象者数(男)･(女)
                            Dim w被保人員 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" + g様式 + " AND REC=09 AND NENDO=" + JISYFDW2(0, I1) + " AND TCD=" + JISYFDW2(1, I1) + " AND HCD=" + JISYFDW2(2, I1), I1 + 1)
                            '事業年度
                            Dim w事業年度 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" + g様式 + " AND REC=13 AND NENDO=" + JISYFDW2(0, I1) + " AND TCD=" + JISYFDW2(1, I1) + " AND HCD=" + JISYFDW2(2, I1), I1 + 1)

                            ' This picks the code field for the current DIV. DIV 31 to 37 read
                            ' wKihonDATA at (DIV-31)*9, DIV 38 to 44 read w住民数 at (DIV-38)*9, and
                            ' DIV 45 reads w被保人員(0). For example, DIV 34 gives wKihonDATA(27),
                            ' which is JISYFDW2(35, I1). Any other DIV gives a single space.
                            Dim T23JIG As String = If(T1DIV = 31, wKihonDATA(0), If(T1DIV = 32, wKihonDATA(9), If(T1DIV = 33, wKihonDATA(18), If(T1DIV = 34, wKihonDATA(27), If(T1DIV = 35, wKihonDATA(36),
                                              If(T1DIV = 36, wKihonDATA(45), If(T1DIV = 37, wKihonDATA(54), If(T1DIV = 38, w住民数(0), If(T1DIV = 39, w住民数(9), If(T1DIV = 40, w住民数(18),
                                              If(T1DIV = 41, w住民数(27), If(T1DIV = 42, w住民数(36), If(T1DIV = 43, w住民数(45), If(T1DIV = 44, w住民数(54), If(T1DIV = 45, w被保人員(0), " ")))))))))))))))


                            'Ｔ23年度
                            SQL = ""
                            ' Updating first, and inserting only when that reports nothing, keeps
                            ' one row per KBN and CHKKEY across repeated runs.
                            SQL += "UPDATE JISY08KF711"
                            SQL += "   SET "
                            SQL += "NENDO = '" + wNENDO + "'"
                            SQL += ",TUKI = null"
                            ' Numeric columns are written as bare literals, while text values have
                            ' each single quote doubled before being placed inside quotes.
                            SQL += ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            ' HCD is the insurer number padded to three digits and written without
                            ' quotes.
                            SQL += ",HCD = " + Val(JISYFDW2(2, I1)).ToString("000")
                            SQL += ",DIV = " & wDiv
                            SQL += ",KBN = '" + Replace(g区分, "'", "''") + "'"
                            SQL += ",CHKKEY = '" + Replace(T1CHKKEY, "'", "''") + "'"
                            ' J0001 repeats the DIV selection used for T23JIG, trimmed, so the
                            ' stored code and the parts split from it come from the same field.
                            SQL += ",J0001 = '" + Replace(If(T1DIV = 31, wKihonDATA(0), If(T1DIV = 32, wKihonDATA(9), If(T1DIV = 33, wKihonDATA(18), If(T1DIV = 34, wKihonDATA(27), If(T1DIV = 35, wKihonDATA(36),
                                        If(T1DIV = 36, wKihonDATA(45), If(T1DIV = 37, wKihonDATA(54), If(T1DIV = 38, w住民数(0), If(T1DIV = 39, w住民数(9), If(T1DIV = 40, w住民数(18),
                                        If(T1DIV = 41, w住民数(27), If(T1DIV = 42, w住民数(36), If(T1DIV = 43, w住民数(45), If(T1DIV = 44, w住民数(54), If(T1DIV = 45, w被保人員(0), " "))))))))))))))).Trim, "'", "''") + "'"
                            ' A code that is not blank is split into two-character parts. A
                            ' shorter one gives shorter or empty parts. "010203" splits into "01",
                            ' "02" and "03".
                            SQL += ",J0002 = '" + Replace(If(T23JIG.Trim <> "", Mid(T23JIG, 1, 2).Trim, ""), "'", "''") + "'" '    -----------------------項目定義［１・事業］
                            ' The second part is characters 3 to 4. For a code of "01" it is
                            ' empty.
                            SQL += ",J0003 = '" + Replace(If(T23JIG.Trim <> "", Mid(T23JIG, 3, 2).Trim, ""), "'", "''") + "'" '    -----------------------項目定義［１・対象者］
                            ' The third part is characters 5 to 6. Any characters past the sixth
                            ' are dropped from the parts, but they stay whole in J0001.
                            SQL += ",J0004 = '" + Replace(If(T23JIG.Trim <> "", Mid(T23JIG, 5, 2).Trim, ""), "'", "''") + "'" '    -----------------------項目定義［１・対象者］
                            ' The name lookup runs only for a code that is not blank. A blank code
                            ' writes an empty name.
                            If XNENDO.Trim <> "" And T23JIG.Trim <> "" Then
                                ' The name is read from 中名称 in 附表事業名, matched on this year's text,
                                ' 区分=2 and the trimmed code. The result is quote-escaped before it
                                ' is embedded.
                                SQL += ",J0010 = '" + Replace(Refer("附表事業名", "中名称", "NENDO='" + wNENDO + "' AND 区分=2 AND CD='" + Replace(T23JIG.Trim, "'", "''") + "'"), "'", "''") + "'" '    -----------------------項目定義［１・事業名]
                            Else
                                SQL += ",J0010 = ''" '                                           -----------------------項目定義［１・事業名]
                            End If
                            ' J0011 to J0015 take block offsets 1 to 5 in turn, using the same
                            ' base per DIV as the code at offset 0. For example, DIV 40 gives
                            ' w住民数(19) here. Val turns blank or non-numeric text into 0.
                            SQL += ",J0011 = " & If(T1DIV = 31, Val(wKihonDATA(1)), If(T1DIV = 32, Val(wKihonDATA(10)), If(T1DIV = 33, Val(wKihonDATA(19)), If(T1DIV = 34, Val(wKihonDATA(28)), If(T1DIV = 35, Val(wKihonDATA(37)),
                                If(T1DIV = 36, Val(wKihonDATA(46)), If(T1DIV = 37, Val(wKihonDATA(55)), If(T1DIV = 38, Val(w住民数(1)), If(T1DIV = 39, Val(w住民数(10)), If(T1DIV = 40, Val(w住民数(19)),
                                If(T1DIV = 41, Val(w住民数(28)), If(T1DIV = 42, Val(w住民数(37)), If(T1DIV = 43, Val(w住民数(46)), If(T1DIV = 44, Val(w住民数(55)), If(T1DIV = 45, Val(w被保人員(1)), 0))))))))))))))) '    -----------------------項目定義［２・計画］
                            SQL += ",J0012 = " & If(T1DIV = 31, Val(wKihonDATA(2)), If(T1DIV = 32, Val(wKihonDATA(11)), If(T1DIV = 33, Val(wKihonDATA(20)), If(T1DIV = 34, Val(wKihonDATA(29)), If(T1DIV = 35, Val(wKihonDATA(38)),
                                If(T1DIV = 36, Val(wKihonDATA(47)), If(T1DIV = 37, Val(wKihonDATA(56)), If(T1DIV = 38, Val(w住民数(2)), If(T1DIV = 39, Val(w住民数(11)), If(T1DIV = 40, Val(w住民数(20)),
                                If(T1DIV = 41, Val(w住民数(29)), If(T1DIV = 42, Val(w住民数(38)), If(T1DIV = 43, Val(w住民数(47)), If(T1DIV = 44, Val(w住民数(56)), If(T1DIV = 45, Val(w被保人員(2)), 0))))))))))))))) '    -----------------------項目定義［２・計画］
                            SQL += ",J0013 = " & If(T1DIV = 31, Val(wKihonDATA(3)), If(T1DIV = 32, Val(wKihonDATA(12)), If(T1DIV = 33, Val(wKihonDATA(21)), If(T1DIV = 34, Val(wKihonDATA(30)), If(T1DIV = 35, Val(wKihonDATA(39)),
                                If(T1DIV = 36, Val(wKihonDATA(48)), If(T1DIV = 37, Val(wKihonDATA(57)), If(T1DIV = 38, Val(w住民数(3)), If(T1DIV = 39, Val(w住民数(12)), If(T1DIV = 40, Val(w住民数(21)),
                                If(T1DIV = 41, Val(w住民数(30)), If(T1DIV = 42, Val(w住民数(39)), If(T1DIV = 43, Val(w住民数(48)), If(T1DIV = 44, Val(w住民数(57)), If(T1DIV = 45, Val(w被保人員(3)), 0))))))))))))))) '    -----------------------項目定義［２・実績］
                            SQL += ",J0014 = " & If(T1DIV = 31, Val(wKihonDATA(4)), If(T1DIV = 32, Val(wKihonDATA(13)), If(T1DIV = 33, Val(wKihonDATA(22)), If(T1DIV = 34, Val(wKihonDATA(31)), If(T1DIV = 35, Val(wKihonDATA(40)),
                                If(T1DIV = 36, Val(wKihonDATA(49)), If(T1DIV = 37, Val(wKihonDATA(58)), If(T1DIV = 38, Val(w住民数(4)), If(T1DIV = 39, Val(w住民数(13)), If(T1DIV = 40, Val(w住民数(22)),
                                If(T1DIV = 41, Val(w住民数(31)), If(T1DIV = 42, Val(w住民数(40)), If(T1DIV = 43, Val(w住民数(49)), If(T1DIV = 44, Val(w住民数(58)), If(T1DIV = 45, Val(w被保人員(4)), 0))))))))))))))) '    -----------------------項目定義［３・受診者数］
                            SQL += ",J0015 = " & If(T1DIV = 31, Val(wKihonDATA(5)), If(T1DIV = 32, Val(wKihonDATA(14)), If(T1DIV = 33, Val(wKihonDATA(23)), If(T1DIV = 34, Val(wKihonDATA(32)), If(T1DIV = 35, Val(wKihonDATA(41)),
                                If(T1DIV = 36, Val(wKihonDATA(50)), If(T1DIV = 37, Val(wKihonDATA(59)), If(T1DIV = 38, Val(w住民数(5)), If(T1DIV = 39, Val(w住民数(14)), If(T1DIV = 40, Val(w住民数(23)),
                                If(T1DIV = 41, Val(w住民数(32)), If(T1DIV = 42, Val(w住民数(41)), If(T1DIV = 43, Val(w住民数(50)), If(T1DIV = 44, Val(w住民数(59)), If(T1DIV = 45, Val(w被保人員(5)), 0))))))))))))))) '    -----------------------項目定義［３・受診者数］
                            ' J0016 is always written as 0.
                            SQL += ",J0016 = 0"
                            ' Offset 6 of the block is divided by 100000 before writing. For
                            ' example, 1234567 is stored as 12.34567, and a missing value gives 0.
                            SQL += ",J0017 = " & If(T1DIV = 31, Val(wKihonDATA(6)) / 100000, If(T1DIV = 32, Val(wKihonDATA(15)) / 100000, If(T1DIV = 33, Val(wKihonDATA(24)) / 100000,
                                If(T1DIV = 34, Val(wKihonDATA(33)) / 100000, If(T1DIV = 35, Val(wKihonDATA(42)) / 100000, If(T1DIV = 36, Val(wKihonDATA(51)) / 100000, If(T1DIV = 37, Val(wKihonDATA(60)) / 100000, If(T1DIV = 38, Val(w住民数(6)) / 100000, If(T1DIV = 39, Val(w住民数(15)) / 100000,
                                If(T1DIV = 40, Val(w住民数(24)) / 100000, If(T1DIV = 41, Val(w住民数(33)) / 100000, If(T1DIV = 42, Val(w住民数(42)) / 100000, If(T1DIV = 43, Val(w住民数(51)) / 100000, If(T1DIV = 44, Val(w住民数(60)) / 100000, If(T1DIV = 45, Val(w被保人員(6)) / 100000, 0))))))))))))))) '    -----------------------項目指標［４・率]
                            ' J0018 is offset 7 of the block for the current DIV.
                            SQL += ",J0018 = " & If(T1DIV = 31, Val(wKihonDATA(7)), If(T1DIV = 32, Val(wKihonDATA(16)), If(T1DIV = 33, Val(wKihonDATA(25)), If(T1DIV = 34, Val(wKihonDATA(34)), If(T1DIV = 35, Val(wKihonDATA(43)),
                                If(T1DIV = 36, Val(wKihonDATA(52)), If(T1DIV = 37, Val(wKihonDATA(61)), If(T1DIV = 38, Val(w住民数(7)), If(T1DIV = 39, Val(w住民数(16)), If(T1DIV = 40, Val(w住民数(25)),
                                If(T1DIV = 41, Val(w住民数(34)), If(T1DIV = 42, Val(w住民数(43)), If(T1DIV = 43, Val(w住民数(52)), If(T1DIV = 44, Val(w住民数(61)), If(T1DIV = 45, Val(w被保人員(7)), 0))))))))))))))) ' ----項目指標［５・目標受診者数］
                            ' J0019 is offset 8, the last field of each nine-field block.
                            SQL += ",J0019 = " & If(T1DIV = 31, Val(wKihonDATA(8)), If(T1DIV = 32, Val(wKihonDATA(17)), If(T1DIV = 33, Val(wKihonDATA(26)), If(T1DIV = 34, Val(wKihonDATA(35)), If(T1DIV = 35, Val(wKihonDATA(44)),
                                If(T1DIV = 36, Val(wKihonDATA(53)), If(T1DIV = 37, Val(wKihonDATA(62)), If(T1DIV = 38, Val(w住民数(8)), If(T1DIV = 39, Val(w住民数(17)), If(T1DIV = 40, Val(w住民数(26)),
                                If(T1DIV = 41, Val(w住民数(35)), If(T1DIV = 42, Val(w住民数(44)), If(T1DIV = 43, Val(w住民数(53)), If(T1DIV = 44, Val(w住民数(62)), If(T1DIV = 45, Val(w被保人員(8)), 0))))))))))))))) ' ----項目指標［６・目標受診率］
                            ' J0161 and SEL are always reset to 0 on each write.
                            SQL += ",J0161 = 0"
                            ' Only DIV 37, 38 and 39 carry a flag, taken from w事業年度 positions 6, 7
                            ' and 8. Every other DIV writes 0.
                            SQL += ",入力フラグ = " & If(T1DIV = 37, Val(w事業年度(6)), If(T1DIV = 38, Val(w事業年度(7)), If(T1DIV = 39, Val(w事業年度(8)), 0))) ' ----入力フラグ
                            SQL += ",SEL = 0"
                            ' CDATE is today's date as text in the current culture, quoted.
                            SQL += ",CDATE = '" & Date.Today & "'"
                            ' The match is on KBN and CHKKEY only. NENDO, TCD, HCD and DIV are
                            ' overwritten from the new values, and they stay consistent because
                            ' CHKKEY already encodes them.
                            SQL += " WHERE "
                            SQL += "KBN = '" + Replace(T1KBN, "'", "''") + "'"
                            SQL += " AND CHKKEY = '" + Replace(T1CHKKEY, "'", "''") + "'"
                            ' The result of ExecuteSql5 is converted to an integer. A value above
                            ' zero counts as done, and anything else falls through to the insert.
                            If CInt(dbj.ExecuteSql5(SQL)) > 0 Then
                            Else
                                SQL = ""
                                ' The column list here and the values list below must stay in the
                                ' same order and match the UPDATE field for field. A change to one
                                ' must be copied to both.
                                SQL += "Insert Into JISY08KF711"
                                SQL += "  ("
                                SQL += "NENDO"
                                SQL += ",TUKI"
                                SQL += ",TCD"
                                SQL += ",HCD"
                                SQL += ",DIV"
                                SQL += ",KBN"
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
                                SQL += ",J0161"
                                SQL += ",入力フラグ"
                                SQL += ",SEL"
                                SQL += ",CDATE"
                                SQL += ") Values  ("
                                ' The values repeat the UPDATE expressions in column order,
                                ' starting with the year text and a null month.
                                SQL += " '" + wNENDO + "'"          'NENDO
                                SQL += ", null"                       'TUKI
                                ' The prefecture number goes through Val, as in the UPDATE.
                                SQL += "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) 'TCD      <-- 都道府県番号
                                SQL += "," + Val(JISYFDW2(2, I1)).ToString("000") 'HCD      <-- 保険者番号
                                SQL += "," & wDiv          'DIV
                                SQL += ", '" + Replace(g区分, "'", "''") + "'" 'KBN
                                ' The same CHKKEY is written as in the UPDATE's WHERE clause, so
                                ' the next run finds this row and updates it.
                                SQL += ",'" + Replace(T1CHKKEY, "'", "''") + "'" 'CHKKEY
                                ' This is the J0001 value: the selected code, trimmed and
                                ' quote-escaped.
                                SQL += ", '" + Replace(If(T1DIV = 31, wKihonDATA(0), If(T1DIV = 32, wKihonDATA(9), If(T1DIV = 33, wKihonDATA(18), If(T1DIV = 34, wKihonDATA(27), If(T1DIV = 35, wKihonDATA(36),
                                        If(T1DIV = 36, wKihonDATA(45), If(T1DIV = 37, wKihonDATA(54), If(T1DIV = 38, w住民数(0), If(T1DIV = 39, w住民数(9), If(T1DIV = 40, w住民数(18),
                                        If(T1DIV = 41, w住民数(27), If(T1DIV = 42, w住民数(36), If(T1DIV = 43, w住民数(45), If(T1DIV = 44, w住民数(54), If(T1DIV = 45, w被保人員(0), " "))))))))))))))).Trim, "'", "''") + "'"
                                ' These are the three two-character parts of the code, for J0002
                                ' to J0004.
                                SQL += ",'" + Replace(If(T23JIG.Trim <> "", Mid(T23JIG, 1, 2).Trim, ""), "'", "''") + "'" '    -----------------------項目定義［１・事業］
                                SQL += ",'" + Replace(If(T23JIG.Trim <> "", Mid(T23JIG, 3, 2).Trim, ""), "'", "''") + "'" '    -----------------------項目定義［１・対象者］
                                SQL += ",'" + Replace(If(T23JIG.Trim <> "", Mid(T23JIG, 5, 2).Trim, ""), "'", "''") + "'" '    -----------------------項目定義［１・対象者］
                                ' As in the UPDATE, the name lookup runs only when the code is not
                                ' blank.
                                If XNENDO.Trim <> "" And T23JIG.Trim <> "" Then
                                    SQL += ", '" + Replace(Refer("附表事業名", "中名称", "NENDO='" + wNENDO + "' AND 区分=2 AND CD='" + Replace(T23JIG.Trim, "'", "''") + "'"), "'", "''") + "'" '    -----------------------項目定義［１・事業名]
                                Else
                                    SQL += ",''" '                                           -----------------------項目定義［１・事業名]
                                End If
                                ' These are the J0011 to J0015 values, block offsets 1 to 5.
                                SQL += "," & If(T1DIV = 31, Val(wKihonDATA(1)), If(T1DIV = 32, Val(wKihonDATA(10)), If(T1DIV = 33, Val(wKihonDATA(19)), If(T1DIV = 34, Val(wKihonDATA(28)), If(T1DIV = 35, Val(wKihonDATA(37)),
                                    If(T1DIV = 36, Val(wKihonDATA(46)), If(T1DIV = 37, Val(wKihonDATA(55)), If(T1DIV = 38, Val(w住民数(1)), If(T1DIV = 39, Val(w住民数(10)), If(T1DIV = 40, Val(w住民数(19)),
                                    If(T1DIV = 41, Val(w住民数(28)), If(T1DIV = 42, Val(w住民数(37)), If(T1DIV = 43, Val(w住民数(46)), If(T1DIV = 44, Val(w住民数(55)), If(T1DIV = 45, Val(w被保人員(1)), 0))))))))))))))) '    -----------------------項目定義［２・計画］
                                SQL += "," & If(T1DIV = 31, Val(wKihonDATA(2)), If(T1DIV = 32, Val(wKihonDATA(11)), If(T1DIV = 33, Val(wKihonDATA(20)), If(T1DIV = 34, Val(wKihonDATA(29)), If(T1DIV = 35, Val(wKihonDATA(38)),
                                    If(T1DIV = 36, Val(wKihonDATA(47)), If(T1DIV = 37, Val(wKihonDATA(56)), If(T1DIV = 38, Val(w住民数(2)), If(T1DIV = 39, Val(w住民数(11)), If(T1DIV = 40, Val(w住民数(20)),
                                    If(T1DIV = 41, Val(w住民数(29)), If(T1DIV = 42, Val(w住民数(38)), If(T1DIV = 43, Val(w住民数(47)), If(T1DIV = 44, Val(w住民数(56)), If(T1DIV = 45, Val(w被保人員(2)), 0))))))))))))))) '    -----------------------項目定義［２・計画］
                                SQL += "," & If(T1DIV = 31, Val(wKihonDATA(3)), If(T1DIV = 32, Val(wKihonDATA(12)), If(T1DIV = 33, Val(wKihonDATA(21)), If(T1DIV = 34, Val(wKihonDATA(30)), If(T1DIV = 35, Val(wKihonDATA(39)),
                                    If(T1DIV = 36, Val(wKihonDATA(48)), If(T1DIV = 37, Val(wKihonDATA(57)), If(T1DIV = 38, Val(w住民数(3)), If(T1DIV = 39, Val(w住民数(12)), If(T1DIV = 40, Val(w住民数(21)),
                                    If(T1DIV = 41, Val(w住民数(30)), If(T1DIV = 42, Val(w住民数(39)), If(T1DIV = 43, Val(w住民数(48)), If(T1DIV = 44, Val(w住民数(57)), If(T1DIV = 45, Val(w被保人員(3)), 0))))))))))))))) '    -----------------------項目定義［２・実績］
                                SQL += "," & If(T1DIV = 31, Val(wKihonDATA(4)), If(T1DIV = 32, Val(wKihonDATA(13)), If(T1DIV = 33, Val(wKihonDATA(22)), If(T1DIV = 34, Val(wKihonDATA(31)), If(T1DIV = 35, Val(wKihonDATA(40)),
                                    If(T1DIV = 36, Val(wKihonDATA(49)), If(T1DIV = 37, Val(wKihonDATA(58)), If(T1DIV = 38, Val(w住民数(4)), If(T1DIV = 39, Val(w住民数(13)), If(T1DIV = 40, Val(w住民数(22)),
                                    If(T1DIV = 41, Val(w住民数(31)), If(T1DIV = 42, Val(w住民数(40)), If(T1DIV = 43, Val(w住民数(49)), If(T1DIV = 44, Val(w住民数(58)), If(T1DIV = 45, Val(w被保人員(4)), 0))))))))))))))) '    -----------------------項目定義［３・受診者数］
                                SQL += "," & If(T1DIV = 31, Val(wKihonDATA(5)), If(T1DIV = 32, Val(wKihonDATA(14)), If(T1DIV = 33, Val(wKihonDATA(23)), If(T1DIV = 34, Val(wKihonDATA(32)), If(T1DIV = 35, Val(wKihonDATA(41)),
                                    If(T1DIV = 36, Val(wKihonDATA(50)), If(T1DIV = 37, Val(wKihonDATA(59)), If(T1DIV = 38, Val(w住民数(5)), If(T1DIV = 39, Val(w住民数(14)), If(T1DIV = 40, Val(w住民数(23)),
                                    If(T1DIV = 41, Val(w住民数(32)), If(T1DIV = 42, Val(w住民数(41)), If(T1DIV = 43, Val(w住民数(50)), If(T1DIV = 44, Val(w住民数(59)), If(T1DIV = 45, Val(w被保人員(5)), 0))))))))))))))) '    -----------------------項目定義［３・受診者数］
                                ' This is J0016, fixed at 0.
                                SQL += ",0"
                                ' This is J0017, block offset 6 divided by 100000.
                                SQL += "," & If(T1DIV = 31, Val(wKihonDATA(6)) / 100000, If(T1DIV = 32, Val(wKihonDATA(15)) / 100000, If(T1DIV = 33, Val(wKihonDATA(24)) / 100000,
                                    If(T1DIV = 34, Val(wKihonDATA(33)) / 100000, If(T1DIV = 35, Val(wKihonDATA(42)) / 100000, If(T1DIV = 36, Val(wKihonDATA(51)) / 100000, If(T1DIV = 37, Val(wKihonDATA(60)) / 100000, If(T1DIV = 38, Val(w住民数(6)) / 100000, If(T1DIV = 39, Val(w住民数(15)) / 100000,
                                    If(T1DIV = 40, Val(w住民数(24)) / 100000, If(T1DIV = 41, Val(w住民数(33)) / 100000, If(T1DIV = 42, Val(w住民数(42)) / 100000, If(T1DIV = 43, Val(w住民数(51)) / 100000, If(T1DIV = 44, Val(w住民数(60)) / 100000, If(T1DIV = 45, Val(w被保人員(6)) / 100000, 0))))))))))))))) '    -----------------------項目指標［４・率]
                                ' This is J0018, block offset 7.
                                SQL += "," & If(T1DIV = 31, Val(wKihonDATA(7)), If(T1DIV = 32, Val(wKihonDATA(16)), If(T1DIV = 33, Val(wKihonDATA(25)), If(T1DIV = 34, Val(wKihonDATA(34)), If(T1DIV = 35, Val(wKihonDATA(43)),
                                    If(T1DIV = 36, Val(wKihonDATA(52)), If(T1DIV = 37, Val(wKihonDATA(61)), If(T1DIV = 38, Val(w住民数(7)), If(T1DIV = 39, Val(w住民数(16)), If(T1DIV = 40, Val(w住民数(25)),
                                    If(T1DIV = 41, Val(w住民数(34)), If(T1DIV = 42, Val(w住民数(43)), If(T1DIV = 43, Val(w住民数(52)), If(T1DIV = 44, Val(w住民数(61)), If(T1DIV = 45, Val(w被保人員(7)), 0))))))))))))))) ' ----項目指標［５・目標受診者数］
                                ' This is J0019, block offset 8.
                                SQL += "," & If(T1DIV = 31, Val(wKihonDATA(8)), If(T1DIV = 32, Val(wKihonDATA(17)), If(T1DIV = 33, Val(wKihonDATA(26)), If(T1DIV = 34, Val(wKihonDATA(35)), If(T1DIV = 35, Val(wKihonDATA(44)),
                                    If(T1DIV = 36, Val(wKihonDATA(53)), If(T1DIV = 37, Val(wKihonDATA(62)), If(T1DIV = 38, Val(w住民数(8)), If(T1DIV = 39, Val(w住民数(17)), If(T1DIV = 40, Val(w住民数(26)),
                                    If(T1DIV = 41, Val(w住民数(35)), If(T1DIV = 42, Val(w住民数(44)), If(T1DIV = 43, Val(w住民数(53)), If(T1DIV = 44, Val(w住民数(62)), If(T1DIV = 45, Val(w被保人員(8)), 0))))))))))))))) ' ----項目指標［６・目標受診率］
                                ' This is J0161, fixed at 0.
                                SQL += ",0"
                                ' This is the 入力フラグ value, set only for DIV 37 to 39.
                                SQL += "," & If(T1DIV = 37, Val(w事業年度(6)), If(T1DIV = 38, Val(w事業年度(7)), If(T1DIV = 39, Val(w事業年度(8)), 0))) ' ----入力フラグ
                                ' This is SEL, fixed at 0.
                                SQL += ",0"
                                SQL += ", '" & Date.Today & "'" 'CDATE
                                SQL += ")"
                                ' The insert result is checked, but neither outcome changes the
                                ' flow, so an insert reporting nothing does not stop the scan.
                                If CInt(dbj.ExecuteSql5(SQL)) > 0 Then
                                Else
                                End If
                            End If
                        End If
                    End If
                Next
                ' Moving to the next DIV makes the next pass read the next nine-field block from
                ' the same columns.
                wDiv = wDiv + 1
            Loop Until wDiv > 45

        Catch ex As Exception
            ' Any failure is rethrown with the function name and KBN added to the message. The
            ' original exception is kept as the inner one, and the remaining DIV values are not
            ' processed.
            Throw New Exception("DJIY070111F13(" + g区分 + ") " + ex.Message, ex)
        End Try
        ' True is reached only when every DIV pass has finished without an exception.
        DJIY070111F13 = True
    End Function
End Class
