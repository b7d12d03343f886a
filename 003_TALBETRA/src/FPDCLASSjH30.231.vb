' Copies rows of the two-dimensional array JISYFDW2 into the table JISY09F21A, writing one record
' for each qualifying row and each layer number from 19 to 25, limited to the given year range and
' prefecture number. For each layer the whole array is scanned again, and a row qualifies when
' column 7 is "Y08022F", column 3 is "05", its year falls in range and ワーク有 accepts its insurer
' code from column 2. Each record is keyed by a composed CHKKEY string: an UPDATE on that key is
' tried first, and an INSERT with the same values follows only when the update's result is zero or
' less. The name column J0010 is looked up through Refer. The function returns False when the
' array is Nothing and True once all seven passes finish, and any error is rethrown with the
' function name in front.
Partial Public Class FPDCLASSjH30
    Public Function DJIY08022F13(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' False stays the result unless control reaches the final assignment after every layer
        ' pass, so an early exit or an exception never returns True.
        DJIY08022F13 = False

        Try
            ' With no array there is nothing to scan; this is the only path that returns False
            ' instead of throwing.
            If JISYFDW2 Is Nothing Then
                DJIY08022F13 = False
                Exit Function
            End If
            Dim WW番号 As String = ""
            ' Layer number for the current pass; it runs 19, 20, … 25, so the row scan below runs
            ' seven times in all.
            Dim WW境界層No As Integer = 19
            Dim WW行 As Integer
            Do
                '検索キーがなくなったとき終了 
                For WW行 = 0 To JISYFDW2.GetLength(1) - 1
                    ' The row scan stops at the first row whose year key in column 0 is Nothing or
                    ' empty, so rows after such a gap are never read. The first index is the
                    ' column and the second is the row, which is why the bound uses GetLength(1).
                    If JISYFDW2(0, WW行) Is Nothing OrElse JISYFDW2(0, WW行) = "" Then
                        Exit For
                    End If
                    Dim ws年月 As String
                    ' Column 0 holds a year offset from 2000. For example "18" gives 2018 and then
                    ' "20180101", while a non-numeric value gives 0 through Val and so "20000101".
                    ws年月 = (Val(JISYFDW2(0, WW行)) + 2000).ToString("0000") & "0101"
                    Dim g年度 As String
                    ' The parsed date is stored in a String variable, so it holds the date's text
                    ' in the current culture's format. That text is what the range test below
                    ' compares, what NENDO receives and what the Refer filter uses.
                    g年度 = System.DateTime.Parse(ws年月.Substring(0, 4) & "/" & ws年月.Substring(4, 2) & "/" & ws年月.Substring(6, 2))

                    ' Only rows of type "Y08022F" with "05" in column 3 are written. Other rows
                    ' are skipped on every layer pass.
                    If JISYFDW2(7, WW行) = "Y08022F" And JISYFDW2(3, WW行) = "05" Then
                        ' All three operands are strings, so this is a text comparison between the
                        ' formatted date and the caller's start and end values, not a date
                        ' comparison.
                        If g年度 >= g開始年度 And g年度 <= g終了年度 Then
                            '都道府県
                            Dim w都道府県番号 As String

                            w都道府県番号 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ

                            Dim w境界層番号 As String
                            ' The layer number is kept as text here. Later tests such as w境界層番号 =
                            ' 19 compare it with an Integer, so it is converted back to a number
                            ' for each test.
                            w境界層番号 = WW境界層No

                            '保険者番号
                            Dim w年月 As String
                            ' For example, 2018, "13", "001" and 19 give "20180000001300119". The
                            ' insurer code goes into the key as three digits, so "5" and "005" give
                            ' the same key.
                            w年月 = System.DateTime.Parse(g年度).ToString("yyyy") & "000000" & w都道府県番号 & Val(JISYFDW2(2, WW行)).ToString("000") & Integer.Parse(w境界層番号).ToString("00")

                            ' The row is written only when ワーク有 returns True for its insurer code,
                            ' checked against "保険者マスタ" with the SEL=1 condition.
                            If ワーク有(JISYFDW2(2, WW行), "保険者マスタ", "HCD", "SEL=1") Then

                                Dim w単位 As String

                                ' Columns 8 to 87 are copied so that w値(0) is column 8. Each layer
                                ' reads its own block of nine values starting at (layer − 19) × 9,
                                ' so layer 19 uses w値(0..8) and layer 25 uses w値(54..62).
                                Dim w値() As String =
                                    {JISYFDW2(8, WW行), JISYFDW2(9, WW行), JISYFDW2(10, WW行), JISYFDW2(11, WW行), JISYFDW2(12, WW行),
                                        JISYFDW2(13, WW行), JISYFDW2(14, WW行), JISYFDW2(15, WW行), JISYFDW2(16, WW行), JISYFDW2(17, WW行),
                                        JISYFDW2(18, WW行), JISYFDW2(19, WW行), JISYFDW2(20, WW行), JISYFDW2(21, WW行), JISYFDW2(22, WW行),
                                        JISYFDW2(23, WW行), JISYFDW2(24, WW行), JISYFDW2(25, WW行), JISYFDW2(26, WW行), JISYFDW2(27, WW行),
                                        JISYFDW2(28, WW行), JISYFDW2(29, WW行), JISYFDW2(30, WW行), JISYFDW2(31, WW行), JISYFDW2(32, WW行),
                                        JISYFDW2(33, WW行), JISYFDW2(34, WW行), JISYFDW2(35, WW行), JISYFDW2(36, WW行), JISYFDW2(37, WW行),
                                        JISYFDW2(38, WW行), JISYFDW2(39, WW行), JISYFDW2(40, WW行), JISYFDW2(41, WW行), JISYFDW2(42, WW行),
                                        JISYFDW2(43, WW行), JISYFDW2(44, WW行), JISYFDW2(45, WW行), JISYFDW2(46, WW行), JISYFDW2(47, WW行),
                                        JISYFDW2(48, WW行), JISYFDW2(49, WW行), JISYFDW2(50, WW行), JISYFDW2(51, WW行), JISYFDW2(52, WW行),
                                        JISYFDW2(53, WW行), JISYFDW2(54, WW行), JISYFDW2(55, WW行), JISYFDW2(56, WW行), JISYFDW2(57, WW行),
                                        JISYFDW2(58, WW行), JISYFDW2(59, WW行), JISYFDW2(60, WW行), JISYFDW2(61, WW行), JISYFDW2(62, WW行),
                                        JISYFDW2(63, WW行), JISYFDW2(64, WW行), JISYFDW2(65, WW行), JISYFDW2(66, WW行), JISYFDW2(67, WW行),
                                        JISYFDW2(68, WW行), JISYFDW2(69, WW行), JISYFDW2(70, WW行), JISYFDW2(71, WW行), JISYFDW2(72, WW行),
                                        JISYFDW2(73, WW行), JISYFDW2(74, WW行), JISYFDW2(75, WW行), JISYFDW2(76, WW行), JISYFDW2(77, WW行),
                                        JISYFDW2(78, WW行), JISYFDW2(79, WW行), JISYFDW2(80, WW行), JISYFDW2(81, WW行), JISYFDW2(82, WW行),
                                        JISYFDW2(83, WW行), JISYFDW2(84, WW行), JISYFDW2(85, WW行), JISYFDW2(86, WW行), JISYFDW2(87, WW行)}
                                ' Selects the first value of the current layer's block as the
                                ' business code. For example, layer 21 picks w値(18), which is
                                ' column 26. The " " fallback is reached only for a layer outside
                                ' 19–25.
                                w単位 = If(w境界層番号 = 19, w値(0), If(w境界層番号 = 20, w値(9), If(w境界層番号 = 21, w値(18), If(w境界層番号 = 22, w値(27), If(w境界層番号 = 23, w値(36), If(w境界層番号 = 24, w値(45), If(w境界層番号 = 25, w値(54), " ")))))))
                                ' The SQL text is rebuilt from empty for every row and layer, so
                                ' nothing from the previous statement carries over.
                                WW番号 = ""
                                WW番号 &= "UPDATE JISY09F21A"
                                WW番号 &= "   SET "
                                WW番号 &= "NENDO = '" & g年度 & "'"
                                WW番号 &= ",TUKI = null"
                                ' TCD and HCD are written as bare numbers through Val. CHKKEY
                                ' instead embeds the prefecture argument exactly as passed.
                                WW番号 &= ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                                WW番号 &= ",HCD = " & Val(JISYFDW2(2, WW行)).ToString("000")
                                WW番号 &= ",DIV = " & WW境界層No
                                ' Single quotes are doubled before the value is placed inside a
                                ' SQL string literal. The same treatment is applied to every text
                                ' value below.
                                WW番号 &= ",CHKKEY = '" & w年月.Replace("'", "''") & "'"
                                ' J0001 holds the whole business code, trimmed. The three columns
                                ' that follow split it into characters 1–2, 3–4 and 5–6.
                                WW番号 &= ",J0001 = '" & If(w境界層番号 = 19, w値(0), If(w境界層番号 = 20, w値(9), If(w境界層番号 = 21, w値(18), If(w境界層番号 = 22, w値(27), If(w境界層番号 = 23, w値(36), If(w境界層番号 = 24, w値(45), If(w境界層番号 = 25, w値(54), " "))))))).Trim.Replace("'", "''") & "'"
                                ' A blank code gives three empty strings. A non-blank code shorter
                                ' than six characters makes Substring throw, and the Catch then
                                ' wraps that error.
                                WW番号 &= ",J0002 = '" & If(w単位.Trim <> "", w単位.Substring(0, 2).Trim, "").Replace("'", "''") & "'"
                                WW番号 &= ",J0003 = '" & If(w単位.Trim <> "", w単位.Substring(2, 2).Trim, "").Replace("'", "''") & "'"
                                WW番号 &= ",J0004 = '" & If(w単位.Trim <> "", w単位.Substring(4, 2).Trim, "").Replace("'", "''") & "'"
                                ' ws年月 is always an eight-digit date string here, so in practice
                                ' only a non-blank code triggers the name lookup.
                                If ws年月.Trim <> "" And w単位.Trim <> "" Then
                                    ' The lookup filters 附表事業名 by the year text, 区分=2 and the
                                    ' trimmed code. Prefixing "" turns a Nothing result into an
                                    ' empty string before the quotes are doubled.
                                    WW番号 &= ",J0010 = '" & ("" & Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & w単位.Trim.Replace("'", "''") & "'")).Replace("'", "''") & "'"
                                Else
                                    WW番号 &= ",J0010 = ''"
                                End If
                                ' J0011 to J0015 take offsets 1 to 5 of the layer's block. For
                                ' example, layer 20 reads w値(10) to w値(14). Val turns blank or
                                ' non-numeric text into 0.
                                WW番号 &= ",J0011 = " & If(w境界層番号 = 19, Val(w値(1)), If(w境界層番号 = 20, Val(w値(10)), If(w境界層番号 = 21, Val(w値(19)), If(w境界層番号 = 22, Val(w値(28)), If(w境界層番号 = 23, Val(w値(37)), If(w境界層番号 = 24, Val(w値(46)), If(w境界層番号 = 25, Val(w値(55)), 0)))))))
                                WW番号 &= ",J0012 = " & If(w境界層番号 = 19, Val(w値(2)), If(w境界層番号 = 20, Val(w値(11)), If(w境界層番号 = 21, Val(w値(20)), If(w境界層番号 = 22, Val(w値(29)), If(w境界層番号 = 23, Val(w値(38)), If(w境界層番号 = 24, Val(w値(47)), If(w境界層番号 = 25, Val(w値(56)), 0)))))))
                                WW番号 &= ",J0013 = " & If(w境界層番号 = 19, Val(w値(3)), If(w境界層番号 = 20, Val(w値(12)), If(w境界層番号 = 21, Val(w値(21)), If(w境界層番号 = 22, Val(w値(30)), If(w境界層番号 = 23, Val(w値(39)), If(w境界層番号 = 24, Val(w値(48)), If(w境界層番号 = 25, Val(w値(57)), 0)))))))
                                WW番号 &= ",J0014 = " & If(w境界層番号 = 19, Val(w値(4)), If(w境界層番号 = 20, Val(w値(13)), If(w境界層番号 = 21, Val(w値(22)), If(w境界層番号 = 22, Val(w値(31)), If(w境界層番号 = 23, Val(w値(40)), If(w境界層番号 = 24, Val(w値(49)), If(w境界層番号 = 25, Val(w値(58)), 0)))))))
                                WW番号 &= ",J0015 = " & If(w境界層番号 = 19, Val(w値(5)), If(w境界層番号 = 20, Val(w値(14)), If(w境界層番号 = 21, Val(w値(23)), If(w境界層番号 = 22, Val(w値(32)), If(w境界層番号 = 23, Val(w値(41)), If(w境界層番号 = 24, Val(w値(50)), If(w境界層番号 = 25, Val(w値(59)), 0)))))))
                                ' J0016 is always written as 0, whatever the array holds.
                                WW番号 &= ",J0016 = 0"
                                ' Offset 6 is scaled down by 100000. For example, "1234567" is
                                ' stored as 12.34567.
                                WW番号 &= ",J0017 = " & If(w境界層番号 = 19, Val(w値(6)) / 100000, If(w境界層番号 = 20, Val(w値(15)) / 100000, If(w境界層番号 = 21, Val(w値(24)) / 100000, If(w境界層番号 = 22, Val(w値(33)) / 100000, If(w境界層番号 = 23, Val(w値(42)) / 100000, If(w境界層番号 = 24, Val(w値(51)) / 100000, If(w境界層番号 = 25, Val(w値(60)) / 100000, 0)))))))
                                WW番号 &= ",J0018 = " & If(w境界層番号 = 19, Val(w値(7)), If(w境界層番号 = 20, Val(w値(16)), If(w境界層番号 = 21, Val(w値(25)), If(w境界層番号 = 22, Val(w値(34)), If(w境界層番号 = 23, Val(w値(43)), If(w境界層番号 = 24, Val(w値(52)), If(w境界層番号 = 25, Val(w値(61)), 0)))))))
                                WW番号 &= ",J0019 = " & If(w境界層番号 = 19, Val(w値(8)), If(w境界層番号 = 20, Val(w値(17)), If(w境界層番号 = 21, Val(w値(26)), If(w境界層番号 = 22, Val(w値(35)), If(w境界層番号 = 23, Val(w値(44)), If(w境界層番号 = 24, Val(w値(53)), If(w境界層番号 = 25, Val(w値(62)), 0)))))))
                                WW番号 &= ",SEL = 0"
                                ' CDATE receives today's date as text in the current culture's
                                ' format.
                                WW番号 &= ",CDATE = '" & System.DateTime.Today & "'"
                                WW番号 &= " WHERE "
                                WW番号 &= "CHKKEY = '" & w年月.Replace("'", "''") & "'"
                                ' The insert below runs only when the update's result converts to
                                ' zero or less, so a CHKKEY that already exists is overwritten
                                ' rather than duplicated.
                                If CInt(dbj.ExecuteSql5(WW番号)) <= 0 Then
                                    '追加
                                    WW番号 = ""
                                    ' The column list and the VALUES list must stay in the same
                                    ' order. Each value below mirrors the matching SET clause of
                                    ' the update.
                                    WW番号 &= "Insert Into JISY09F21A"
                                    WW番号 = WW番号 & "  ("
                                    WW番号 = WW番号 & "NENDO"
                                    WW番号 = WW番号 & ",TUKI"
                                    WW番号 = WW番号 & ",TCD"
                                    WW番号 = WW番号 & ",HCD"
                                    WW番号 = WW番号 & ",DIV"
                                    WW番号 = WW番号 & ",CHKKEY"
                                    WW番号 = WW番号 & ",J0001"
                                    WW番号 = WW番号 & ",J0002"
                                    WW番号 = WW番号 & ",J0003"
                                    WW番号 = WW番号 & ",J0004"
                                    WW番号 = WW番号 & ",J0010"
                                    WW番号 = WW番号 & ",J0011"
                                    WW番号 = WW番号 & ",J0012"
                                    WW番号 = WW番号 & ",J0013"
                                    WW番号 = WW番号 & ",J0014"
                                    WW番号 = WW番号 & ",J0015"
                                    WW番号 = WW番号 & ",J0016"
                                    WW番号 = WW番号 & ",J0017"
                                    WW番号 = WW番号 & ",J0018"
                                    WW番号 = WW番号 & ",J0019"
                                    WW番号 = WW番号 & ",SEL"
                                    WW番号 = WW番号 & ",CDATE"
                                    WW番号 = WW番号 & ") Values " & " ("
                                    ' Values follow the column order: year, TUKI as null,
                                    ' prefecture, insurer, layer, then the key.
                                    WW番号 = WW番号 & " '" & g年度 & "'"
                                    WW番号 = WW番号 & ", null"
                                    WW番号 = WW番号 & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                                    WW番号 = WW番号 & "," & Val(JISYFDW2(2, WW行)).ToString("000")
                                    WW番号 = WW番号 & "," & WW境界層No
                                    WW番号 = WW番号 & ",'" & w年月.Replace("'", "''") & "'"
                                    ' The same block selection and code splitting as in the
                                    ' update, feeding J0001 to J0004.
                                    WW番号 = WW番号 & ", '" & If(w境界層番号 = 19, w値(0), If(w境界層番号 = 20, w値(9), If(w境界層番号 = 21, w値(18), If(w境界層番号 = 22, w値(27), If(w境界層番号 = 23, w値(36), If(w境界層番号 = 24, w値(45), If(w境界層番号 = 25, w値(54), " "))))))).Trim.Replace("'", "''") & "'"
                                    WW番号 = WW番号 & ",'" & If(w単位.Trim <> "", w単位.Substring(0, 2).Trim, "").Replace("'", "''") & "'"
                                    WW番号 = WW番号 & ",'" & If(w単位.Trim <> "", w単位.Substring(2, 2).Trim, "").Replace("'", "''") & "'"
                                    WW番号 = WW番号 & ",'" & If(w単位.Trim <> "", w単位.Substring(4, 2).Trim, "").Replace("'", "''") & "'"
                                    If ws年月.Trim <> "" And w単位.Trim <> "" Then
                                        WW番号 &= ", '" & ("" & Refer("附表事業名", "中名称", "NENDO='" & g年度 & "' AND 区分=2 AND CD='" & w単位.Trim.Replace("'", "''") & "'")).Replace("'", "''") & "'"
                                    Else
                                        WW番号 &= ",''"
                                    End If
                                    ' J0011 to J0015 follow, with offsets 1 to 5 of the layer's
                                    ' block.
                                    WW番号 = WW番号 & "," & If(w境界層番号 = 19, Val(w値(1)), If(w境界層番号 = 20, Val(w値(10)), If(w境界層番号 = 21, Val(w値(19)), If(w境界層番号 = 22, Val(w値(28)), If(w境界層番号 = 23, Val(w値(37)), If(w境界層番号 = 24, Val(w値(46)), If(w境界層番号 = 25, Val(w値(55)), 0)))))))
                                    WW番号 = WW番号 & "," & If(w境界層番号 = 19, Val(w値(2)), If(w境界層番号 = 20, Val(w値(11)), If(w境界層番号 = 21, Val(w値(20)), If(w境界層番号 = 22, Val(w値(29)), If(w境界層番号 = 23, Val(w値(38)), If(w境界層番号 = 24, Val(w値(47)), If(w境界層番号 = 25, Val(w値(56)), 0)))))))
                                    WW番号 = WW番号 & "," & If(w境界層番号 = 19, Val(w値(3)), If(w境界層番号 = 20, Val(w値(12)), If(w境界層番号 = 21, Val(w値(21)), If(w境界層番号 = 22, Val(w値(30)), If(w境界層番号 = 23, Val(w値(39)), If(w境界層番号 = 24, Val(w値(48)), If(w境界層番号 = 25, Val(w値(57)), 0)))))))
                                    WW番号 = WW番号 & "," & If(w境界層番号 = 19, Val(w値(4)), If(w境界層番号 = 20, Val(w値(13)), If(w境界層番号 = 21, Val(w値(22)), If(w境界層番号 = 22, Val(w値(31)), If(w境界層番号 = 23, Val(w値(40)), If(w境界層番号 = 24, Val(w値(49)), If(w境界層番号 = 25, Val(w値(58)), 0)))))))
                                    WW番号 = WW番号 & "," & If(w境界層番号 = 19, Val(w値(5)), If(w境界層番号 = 20, Val(w値(14)), If(w境界層番号 = 21, Val(w値(23)), If(w境界層番号 = 22, Val(w値(32)), If(w境界層番号 = 23, Val(w値(41)), If(w境界層番号 = 24, Val(w値(50)), If(w境界層番号 = 25, Val(w値(59)), 0)))))))
                                    WW番号 = WW番号 & "," & "0"
                                    ' J0017 uses the same division by 100000 as the update, after
                                    ' the fixed 0 for J0016 on the line above.
                                    WW番号 = WW番号 & "," & If(w境界層番号 = 19, Val(w値(6)) / 100000, If(w境界層番号 = 20, Val(w値(15)) / 100000, If(w境界層番号 = 21, Val(w値(24)) / 100000, If(w境界層番号 = 22, Val(w値(33)) / 100000, If(w境界層番号 = 23, Val(w値(42)) / 100000, If(w境界層番号 = 24, Val(w値(51)) / 100000, If(w境界層番号 = 25, Val(w値(60)) / 100000, 0)))))))
                                    WW番号 = WW番号 & "," & If(w境界層番号 = 19, Val(w値(7)), If(w境界層番号 = 20, Val(w値(16)), If(w境界層番号 = 21, Val(w値(25)), If(w境界層番号 = 22, Val(w値(34)), If(w境界層番号 = 23, Val(w値(43)), If(w境界層番号 = 24, Val(w値(52)), If(w境界層番号 = 25, Val(w値(61)), 0)))))))
                                    WW番号 = WW番号 & "," & If(w境界層番号 = 19, Val(w値(8)), If(w境界層番号 = 20, Val(w値(17)), If(w境界層番号 = 21, Val(w値(26)), If(w境界層番号 = 22, Val(w値(35)), If(w境界層番号 = 23, Val(w値(44)), If(w境界層番号 = 24, Val(w値(53)), If(w境界層番号 = 25, Val(w値(62)), 0)))))))
                                    WW番号 = WW番号 & "," & "0"
                                    WW番号 = WW番号 & ", '" & System.DateTime.Today & "'"
                                    WW番号 = WW番号 & ")"

                                    ' The insert's result is not checked. A failure only surfaces
                                    ' if ExecuteSql5 throws.
                                    dbj.ExecuteSql5(WW番号)
                                End If
                            End If
                        End If
                    End If

                Next
                ' Moving to the next layer rescans the array from the first row. A qualifying row
                ' can therefore produce up to seven records, whose keys differ only in their last
                ' two digits.
                WW境界層No = WW境界層No + 1
            Loop While WW境界層No <= 25
        Catch ex As Exception
            ' Any error, including one from a single row, ends the whole run. It is rethrown with
            ' the function name in front of the message and the original exception kept as the
            ' inner exception.
            Throw New Exception("DJIY08022F13 " + ex.Message, ex)
        End Try
        ' True is reached only after the seven passes finish, even if no row qualified and nothing
        ' was written.
        DJIY08022F13 = True
    End Function

End Class
