' Copies form Y07016F records from the two-dimensional array JISYFDW2 into table JISY08F11B,
' writing one target row per matching source record and per form number 1 to 15. DJIY07016F11
' walks JISYFDW2 fifteen times, once per form number r. On each pass it takes every REC 01 row
' whose year falls in the requested range and whose HCD passes ワーク有, fetches the companion REC 02,
' 03 and 13 rows through ワーク参照1, and reads the ten-field block that belongs to form r. Each target
' row is keyed by a CHKKEY built from the year, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, HCD and form number. The method
' tries an UPDATE on that key first and falls back to an INSERT when nothing was updated, so a
' rerun rewrites the existing rows. Any failure is rethrown with the method name prefixed.
Partial Public Class FPDCLASSjH30
    Public Function DJIY07016F11(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The result stays False until every pass has finished. An exception therefore never
        ' produces a True result, and the caller sees the rethrown exception instead of a False
        ' return.
        DJIY07016F11 = False
        Try
            ' With no work array loaded, the method returns False before touching the database.
            ' This is the only path that ends in a False return value.
            If JISYFDW2 Is Nothing Then DJIY07016F11 = False : Exit Function
            Dim I As Integer
            Dim strSQL As String = ""
            Dim strPCA年度 As String
            Dim strCHKKEY As String
            Dim revKEY2 As String
            ' r is the form number. The Do loop steps it from 1 through 15, and every form number
            ' gets its own full pass over JISYFDW2.
            Dim r As Integer = 1
            Do
                ' JISYFDW2 is indexed as (field, row), so GetLength(1) is the row count and r1
                ' walks the rows. Field 0 holds the year, field 1 TCD, field 2 HCD, field 3 the
                ' record type and field 7 the form id, as the filters below use them.
                For r1 As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first row with an empty year field ends the scan. Any rows after a blank
                    ' one are never read on this pass.
                    If JISYFDW2(0, r1) Is Nothing OrElse JISYFDW2(0, r1) = "" Then Exit For
                    ' sDATA01(k) is JISYFDW2(k + 8, r1), which gives 80 entries. Forms 1 to 7 use
                    ' sDATA01(0) through sDATA01(69), ten entries per form.
                    Dim sDATA01 As String() = {JISYFDW2(8, r1), JISYFDW2(9, r1), JISYFDW2(10, r1), JISYFDW2(11, r1), JISYFDW2(12, r1), JISYFDW2(13, r1), JISYFDW2(14, r1), JISYFDW2(15, r1), JISYFDW2(16, r1), JISYFDW2(17, r1), JISYFDW2(18, r1), JISYFDW2(19, r1), JISYFDW2(20, r1), JISYFDW2(21, r1), JISYFDW2(22, r1), JISYFDW2(23, r1), JISYFDW2(24, r1), JISYFDW2(25, r1), JISYFDW2(26, r1), JISYFDW2(27, r1), JISYFDW2(28, r1), JISYFDW2(29, r1), JISYFDW2(30, r1), JISYFDW2(31, r1), JISYFDW2(32, r1), JISYFDW2(33, r1), JISYFDW2(34, r1), JISYFDW2(35, r1), JISYFDW2(36, r1), JISYFDW2(37, r1), JISYFDW2(38, r1), JISYFDW2(39, r1), JISYFDW2(40, r1), JISYFDW2(41, r1), JISYFDW2(42, r1), JISYFDW2(43, r1), JISYFDW2(44, r1), JISYFDW2(45, r1), JISYFDW2(46, r1), JISYFDW2(47, r1), JISYFDW2(48, r1), JISYFDW2(49, r1), JISYFDW2(50, r1), JISYFDW2(51, r1), JISYFDW2(52, r1), JISYFDW2(53, r1), JISYFDW2(54, r1), JISYFDW2(55, r1), JISYFDW2(56, r1), JISYFDW2(57, r1), JISYFDW2(58, r1), JISYFDW2(59, r1), JISYFDW2(60, r1), JISYFDW2(61, r1), JISYFDW2(62, r1), JISYFDW2(63, r1), JISYFDW2(64, r1), JISYFDW2(65, r1), JISYFDW2(66, r1), JISYFDW2(67, r1), JISYFDW2(68, r1), JISYFDW2(69, r1), JISYFDW2(70, r1), JISYFDW2(71, r1), JISYFDW2(72, r1), JISYFDW2(73, r1), JISYFDW2(74, r1), JISYFDW2(75, r1), JISYFDW2(76, r1), JISYFDW2(77, r1), JISYFDW2(78, r1), JISYFDW2(79, r1), JISYFDW2(80, r1), JISYFDW2(81, r1), JISYFDW2(82, r1), JISYFDW2(83, r1), JISYFDW2(84, r1), JISYFDW2(85, r1), JISYFDW2(86, r1), JISYFDW2(87, r1)}
                    ' The year field is a two-digit offset from 2000. For example, "23" gives 23 +
                    ' 2000 = "2023" and then "20230101". Blank or non-numeric text gives Val = 0
                    ' and therefore "20000101".
                    strPCA年度 = (Val(JISYFDW2(0, r1)) + 2000).ToString("0000") & "0101"
                    ' The parsed Date is assigned to a String, so revKEY2 holds the date as text
                    ' from VB's Date-to-String conversion. That same text is compared with the
                    ' range arguments, written to NENDO and used in the 附表事業名 lookup.
                    revKEY2 = DateTime.Parse(strPCA年度.Substring(0, 4) & "/" & strPCA年度.Substring(4, 2) & "/" & strPCA年度.Substring(6, 2))
                    ' Only REC 01 rows of form Y07016F are driven from here. The range test
                    ' compares strings, so g開始年度 and g終了年度 must be in the same textual date format
                    ' as revKEY2. "And" does not short-circuit, so every operand is evaluated.
                    If JISYFDW2(7, r1) = "Y07016F" And JISYFDW2(3, r1) = "01" And revKEY2 >= g開始年度 And revKEY2 <= g終了年度 Then
                        Dim s市名コード As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' The Integer r becomes text here. Later CDbl(s様式) picks the field block,
                        ' and Integer.Parse formats the form number into the key.
                        Dim s様式 As String = r
                        ' The key is year, six zeros, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, three-digit HCD and
                        ' two-digit form number. For example, year 2023, code "13", HCD "5" and
                        ' form 3 give "2023" & "000000" & "13" & "005" & "03" =
                        ' "20230000001300503". The form digits keep the 15 rows of one record
                        ' distinct.
                        strCHKKEY = DateTime.Parse(revKEY2).ToString("yyyy") & "000000" & s市名コード & Val(JISYFDW2(2, r1)).ToString("000") & Integer.Parse(s様式).ToString("00")
                        ' Rows for which ワーク有 returns False for this HCD, "保険者マスタ", "HCD" and
                        ' "SEL=1" are skipped silently, and nothing is written for them.
                        If ワーク有(JISYFDW2(2, r1), "保険者マスタ", "HCD", "SEL=1") Then

                            ' The REC 02, 03 and 13 rows are looked up with the same NENDO, TCD
                            ' and HCD as the REC 01 row. The filter values are concatenated
                            ' unquoted, and r1 + 1 is passed as the last argument.
                            Dim sDATA02() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07016F AND REC=02 AND NENDO=" & JISYFDW2(0, r1) & " AND TCD=" & JISYFDW2(1, r1) & " AND HCD=" & JISYFDW2(2, r1), r1 + 1)
                            Dim sDATA03() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07016F AND REC=03 AND NENDO=" & JISYFDW2(0, r1) & " AND TCD=" & JISYFDW2(1, r1) & " AND HCD=" & JISYFDW2(2, r1), r1 + 1)
                            Dim sDATA13() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07016F AND REC=13 AND NENDO=" & JISYFDW2(0, r1) & " AND TCD=" & JISYFDW2(1, r1) & " AND HCD=" & JISYFDW2(2, r1), r1 + 1)

                            ' Each form owns a ten-field block whose first field is the code.
                            ' Forms 1 to 7 read sDATA01 at offset (n - 1) * 10, forms 8 to 14 read
                            ' sDATA02 at (n - 8) * 10, and form 15 reads sDATA03 from 0. For
                            ' example, form 10 gives sDATA02(20). Because r is always 1 to 15, the
                            ' " " fallback is not reached from this loop.
                            Dim sJ0002 As String = If(CDbl(s様式) = 1, sDATA01(0),
                                If(CDbl(s様式) = 2, sDATA01(10),
                                If(CDbl(s様式) = 3, sDATA01(20),
                                If(CDbl(s様式) = 4, sDATA01(30),
                                If(CDbl(s様式) = 5, sDATA01(40),
                                If(CDbl(s様式) = 6, sDATA01(50),
                                If(CDbl(s様式) = 7, sDATA01(60),
                                If(CDbl(s様式) = 8, sDATA02(0),
                                If(CDbl(s様式) = 9, sDATA02(10),
                                If(CDbl(s様式) = 10, sDATA02(20),
                                If(CDbl(s様式) = 11, sDATA02(30),
                                If(CDbl(s様式) = 12, sDATA02(40),
                                If(CDbl(s様式) = 13, sDATA02(50),
                                If(CDbl(s様式) = 14, sDATA02(60),
                                If(CDbl(s様式) = 15, sDATA03(0), " ")))))))))))))))

                            ' An UPDATE is tried before any INSERT, so a row written by an earlier
                            ' run with the same CHKKEY is overwritten instead of duplicated.
                            strSQL = ""
                            strSQL = strSQL & "UPDATE JISY08F11B"
                            strSQL = strSQL & "   SET "
                            ' NENDO receives the revKEY2 date text inside quotes, and TUKI is
                            ' always cleared to null.
                            strSQL = strSQL & "NENDO = '" & revKEY2 & "'"
                            strSQL = strSQL & ",TUKI = null"
                            ' TCD and HCD are written unquoted. HCD is zero-padded to three
                            ' digits, so Val("7") becomes 007.
                            strSQL = strSQL & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            strSQL = strSQL & ",HCD = " & Val(JISYFDW2(2, r1)).ToString("000")
                            ' DIV records the form number 1 to 15, which is the same number
                            ' carried in the last two digits of CHKKEY.
                            strSQL = strSQL & ",DIV = " & r
                            strSQL = strSQL & ",CHKKEY = '" & strCHKKEY.Replace("'", "''") & "'"
                            ' J0001 uses the same block-first-field selection as sJ0002. Here the
                            ' value is trimmed and has its single quotes doubled before it goes
                            ' between the SQL quotes.
                            strSQL = strSQL & ",J0001 = '" & If(CDbl(s様式) = 1, sDATA01(0),
                                If(CDbl(s様式) = 2, sDATA01(10),
                                If(CDbl(s様式) = 3, sDATA01(20),
                                If(CDbl(s様式) = 4, sDATA01(30),
                                If(CDbl(s様式) = 5, sDATA01(40),
                                If(CDbl(s様式) = 6, sDATA01(50),
                                If(CDbl(s様式) = 7, sDATA01(60),
                                If(CDbl(s様式) = 8, sDATA02(0),
                                If(CDbl(s様式) = 9, sDATA02(10),
                                If(CDbl(s様式) = 10, sDATA02(20),
                                If(CDbl(s様式) = 11, sDATA02(30),
                                If(CDbl(s様式) = 12, sDATA02(40),
                                If(CDbl(s様式) = 13, sDATA02(50),
                                If(CDbl(s様式) = 14, sDATA02(60),
                                If(CDbl(s様式) = 15, sDATA03(0), " "))))))))))))))).Trim.Replace("'", "''") & "'"
                            ' The code is cut into three two-character parts. For example,
                            ' "010203" gives J0002 "01", J0003 "02" and J0004 "03". Mid returns ""
                            ' when the start is past the end of the text, so a four-character code
                            ' leaves J0004 empty.
                            strSQL = strSQL & ",J0002 = '" & If(sJ0002.Trim <> "", Mid(sJ0002, 1, 2).Trim.Replace("'", "''"), "") & "'"
                            strSQL = strSQL & ",J0003 = '" & If(sJ0002.Trim <> "", Mid(sJ0002, 3, 2).Trim.Replace("'", "''"), "") & "'"
                            strSQL = strSQL & ",J0004 = '" & If(sJ0002.Trim <> "", Mid(sJ0002, 5, 2).Trim.Replace("'", "''"), "") & "'"

                            ' J0010 is the 中名称 looked up in 附表事業名 for this year, 区分 2 and the
                            ' trimmed code. When Refer yields Nothing, the If operator substitutes
                            ' "". A blank code skips the lookup and writes an empty string.
                            If strPCA年度.Trim <> "" And sJ0002.Trim <> "" Then
                                strSQL = strSQL & ",J0010 = '" & If(CStr(Refer("附表事業名", "中名称", "NENDO='" & revKEY2 & "' AND 区分=2 AND CD='" & sJ0002.Trim.Replace("'", "''") & "'")), "").Replace("'", "''") & "'"
                            Else
                                strSQL = strSQL & ",J0010 = ''"
                            End If

                            ' J0011 is the second field of the form's block, at offset 1,
                            ' following the same 0/10/20 stepping as J0001. Val turns blank or
                            ' non-numeric text into 0, so such fields are stored as zero rather
                            ' than failing.
                            strSQL = strSQL & ",J0011 = " & If(CDbl(s様式) = 1, Val(sDATA01(1)),
                                If(CDbl(s様式) = 2, Val(sDATA01(11)),
                                If(CDbl(s様式) = 3, Val(sDATA01(21)),
                                If(CDbl(s様式) = 4, Val(sDATA01(31)),
                                If(CDbl(s様式) = 5, Val(sDATA01(41)),
                                If(CDbl(s様式) = 6, Val(sDATA01(51)),
                                If(CDbl(s様式) = 7, Val(sDATA01(61)),
                                If(CDbl(s様式) = 8, Val(sDATA02(1)),
                                If(CDbl(s様式) = 9, Val(sDATA02(11)),
                                If(CDbl(s様式) = 10, Val(sDATA02(21)),
                                If(CDbl(s様式) = 11, Val(sDATA02(31)),
                                If(CDbl(s様式) = 12, Val(sDATA02(41)),
                                If(CDbl(s様式) = 13, Val(sDATA02(51)),
                                If(CDbl(s様式) = 14, Val(sDATA02(61)),
                                If(CDbl(s様式) = 15, Val(sDATA03(1)), 0)))))))))))))))

                            ' J0012 is block offset 2. For example, form 9 reads sDATA02(12).
                            strSQL = strSQL & ",J0012 = " & If(CDbl(s様式) = 1, Val(sDATA01(2)),
                                If(CDbl(s様式) = 2, Val(sDATA01(12)),
                                If(CDbl(s様式) = 3, Val(sDATA01(22)),
                                If(CDbl(s様式) = 4, Val(sDATA01(32)),
                                If(CDbl(s様式) = 5, Val(sDATA01(42)),
                                If(CDbl(s様式) = 6, Val(sDATA01(52)),
                                If(CDbl(s様式) = 7, Val(sDATA01(62)),
                                If(CDbl(s様式) = 8, Val(sDATA02(2)),
                                If(CDbl(s様式) = 9, Val(sDATA02(12)),
                                If(CDbl(s様式) = 10, Val(sDATA02(22)),
                                If(CDbl(s様式) = 11, Val(sDATA02(32)),
                                If(CDbl(s様式) = 12, Val(sDATA02(42)),
                                If(CDbl(s様式) = 13, Val(sDATA02(52)),
                                If(CDbl(s様式) = 14, Val(sDATA02(62)),
                                If(CDbl(s様式) = 15, Val(sDATA03(2)), 0)))))))))))))))

                            ' J0013 is block offset 3. For example, form 4 reads sDATA01(33).
                            strSQL = strSQL & ",J0013 = " & If(CDbl(s様式) = 1, Val(sDATA01(3)),
                                If(CDbl(s様式) = 2, Val(sDATA01(13)),
                                If(CDbl(s様式) = 3, Val(sDATA01(23)),
                                If(CDbl(s様式) = 4, Val(sDATA01(33)),
                                If(CDbl(s様式) = 5, Val(sDATA01(43)),
                                If(CDbl(s様式) = 6, Val(sDATA01(53)),
                                If(CDbl(s様式) = 7, Val(sDATA01(63)),
                                If(CDbl(s様式) = 8, Val(sDATA02(3)),
                                If(CDbl(s様式) = 9, Val(sDATA02(13)),
                                If(CDbl(s様式) = 10, Val(sDATA02(23)),
                                If(CDbl(s様式) = 11, Val(sDATA02(33)),
                                If(CDbl(s様式) = 12, Val(sDATA02(43)),
                                If(CDbl(s様式) = 13, Val(sDATA02(53)),
                                If(CDbl(s様式) = 14, Val(sDATA02(63)),
                                If(CDbl(s様式) = 15, Val(sDATA03(3)), 0)))))))))))))))

                            ' J0014 is block offset 4. For example, form 15 reads sDATA03(4).
                            strSQL = strSQL & ",J0014 = " & If(CDbl(s様式) = 1, Val(sDATA01(4)),
                                If(CDbl(s様式) = 2, Val(sDATA01(14)),
                                If(CDbl(s様式) = 3, Val(sDATA01(24)),
                                If(CDbl(s様式) = 4, Val(sDATA01(34)),
                                If(CDbl(s様式) = 5, Val(sDATA01(44)),
                                If(CDbl(s様式) = 6, Val(sDATA01(54)),
                                If(CDbl(s様式) = 7, Val(sDATA01(64)),
                                If(CDbl(s様式) = 8, Val(sDATA02(4)),
                                If(CDbl(s様式) = 9, Val(sDATA02(14)),
                                If(CDbl(s様式) = 10, Val(sDATA02(24)),
                                If(CDbl(s様式) = 11, Val(sDATA02(34)),
                                If(CDbl(s様式) = 12, Val(sDATA02(44)),
                                If(CDbl(s様式) = 13, Val(sDATA02(54)),
                                If(CDbl(s様式) = 14, Val(sDATA02(64)),
                                If(CDbl(s様式) = 15, Val(sDATA03(4)), 0)))))))))))))))

                            ' J0015 is block offset 5. For example, form 7 reads sDATA01(65).
                            strSQL = strSQL & ",J0015 = " & If(CDbl(s様式) = 1, Val(sDATA01(5)),
                                If(CDbl(s様式) = 2, Val(sDATA01(15)),
                                If(CDbl(s様式) = 3, Val(sDATA01(25)),
                                If(CDbl(s様式) = 4, Val(sDATA01(35)),
                                If(CDbl(s様式) = 5, Val(sDATA01(45)),
                                If(CDbl(s様式) = 6, Val(sDATA01(55)),
                                If(CDbl(s様式) = 7, Val(sDATA01(65)),
                                If(CDbl(s様式) = 8, Val(sDATA02(5)),
                                If(CDbl(s様式) = 9, Val(sDATA02(15)),
                                If(CDbl(s様式) = 10, Val(sDATA02(25)),
                                If(CDbl(s様式) = 11, Val(sDATA02(35)),
                                If(CDbl(s様式) = 12, Val(sDATA02(45)),
                                If(CDbl(s様式) = 13, Val(sDATA02(55)),
                                If(CDbl(s様式) = 14, Val(sDATA02(65)),
                                If(CDbl(s様式) = 15, Val(sDATA03(5)), 0)))))))))))))))

                            ' J0016 is block offset 6. For example, form 12 reads sDATA02(46).
                            strSQL = strSQL & ",J0016 = " & If(CDbl(s様式) = 1, Val(sDATA01(6)),
                                If(CDbl(s様式) = 2, Val(sDATA01(16)),
                                If(CDbl(s様式) = 3, Val(sDATA01(26)),
                                If(CDbl(s様式) = 4, Val(sDATA01(36)),
                                If(CDbl(s様式) = 5, Val(sDATA01(46)),
                                If(CDbl(s様式) = 6, Val(sDATA01(56)),
                                If(CDbl(s様式) = 7, Val(sDATA01(66)),
                                If(CDbl(s様式) = 8, Val(sDATA02(6)),
                                If(CDbl(s様式) = 9, Val(sDATA02(16)),
                                If(CDbl(s様式) = 10, Val(sDATA02(26)),
                                If(CDbl(s様式) = 11, Val(sDATA02(36)),
                                If(CDbl(s様式) = 12, Val(sDATA02(46)),
                                If(CDbl(s様式) = 13, Val(sDATA02(56)),
                                If(CDbl(s様式) = 14, Val(sDATA02(66)),
                                If(CDbl(s様式) = 15, Val(sDATA03(6)), 0)))))))))))))))

                            ' J0017 is block offset 7, scaled down by 100000 before it is stored.
                            ' For example, "12345678" becomes 123.45678, and a blank field becomes
                            ' 0.
                            strSQL = strSQL & ",J0017 = " & If(CDbl(s様式) = 1, Val(sDATA01(7)) / 100000,
                                If(CDbl(s様式) = 2, Val(sDATA01(17)) / 100000,
                                If(CDbl(s様式) = 3, Val(sDATA01(27)) / 100000,
                                If(CDbl(s様式) = 4, Val(sDATA01(37)) / 100000,
                                If(CDbl(s様式) = 5, Val(sDATA01(47)) / 100000,
                                If(CDbl(s様式) = 6, Val(sDATA01(57)) / 100000,
                                If(CDbl(s様式) = 7, Val(sDATA01(67)) / 100000,
                                If(CDbl(s様式) = 8, Val(sDATA02(7)) / 100000,
                                If(CDbl(s様式) = 9, Val(sDATA02(17)) / 100000,
                                If(CDbl(s様式) = 10, Val(sDATA02(27)) / 100000,
                                If(CDbl(s様式) = 11, Val(sDATA02(37)) / 100000,
                                If(CDbl(s様式) = 12, Val(sDATA02(47)) / 100000,
                                If(CDbl(s様式) = 13, Val(sDATA02(57)) / 100000,
                                If(CDbl(s様式) = 14, Val(sDATA02(67)) / 100000,
                                If(CDbl(s様式) = 15, Val(sDATA03(7)) / 100000, 0)))))))))))))))

                            ' J0018 is block offset 8. For example, form 2 reads sDATA01(18).
                            strSQL = strSQL & ",J0018 = " & If(CDbl(s様式) = 1, Val(sDATA01(8)),
                                If(CDbl(s様式) = 2, Val(sDATA01(18)),
                                If(CDbl(s様式) = 3, Val(sDATA01(28)),
                                If(CDbl(s様式) = 4, Val(sDATA01(38)),
                                If(CDbl(s様式) = 5, Val(sDATA01(48)),
                                If(CDbl(s様式) = 6, Val(sDATA01(58)),
                                If(CDbl(s様式) = 7, Val(sDATA01(68)),
                                If(CDbl(s様式) = 8, Val(sDATA02(8)),
                                If(CDbl(s様式) = 9, Val(sDATA02(18)),
                                If(CDbl(s様式) = 10, Val(sDATA02(28)),
                                If(CDbl(s様式) = 11, Val(sDATA02(38)),
                                If(CDbl(s様式) = 12, Val(sDATA02(48)),
                                If(CDbl(s様式) = 13, Val(sDATA02(58)),
                                If(CDbl(s様式) = 14, Val(sDATA02(68)),
                                If(CDbl(s様式) = 15, Val(sDATA03(8)), 0)))))))))))))))

                            ' J0019 is the last field of the block, at offset 9. For example, form
                            ' 14 reads sDATA02(69).
                            strSQL = strSQL & ",J0019 = " & If(CDbl(s様式) = 1, Val(sDATA01(9)),
                                If(CDbl(s様式) = 2, Val(sDATA01(19)),
                                If(CDbl(s様式) = 3, Val(sDATA01(29)),
                                If(CDbl(s様式) = 4, Val(sDATA01(39)),
                                If(CDbl(s様式) = 5, Val(sDATA01(49)),
                                If(CDbl(s様式) = 6, Val(sDATA01(59)),
                                If(CDbl(s様式) = 7, Val(sDATA01(69)),
                                If(CDbl(s様式) = 8, Val(sDATA02(9)),
                                If(CDbl(s様式) = 9, Val(sDATA02(19)),
                                If(CDbl(s様式) = 10, Val(sDATA02(29)),
                                If(CDbl(s様式) = 11, Val(sDATA02(39)),
                                If(CDbl(s様式) = 12, Val(sDATA02(49)),
                                If(CDbl(s様式) = 13, Val(sDATA02(59)),
                                If(CDbl(s様式) = 14, Val(sDATA02(69)),
                                If(CDbl(s様式) = 15, Val(sDATA03(9)), 0)))))))))))))))

                            ' J0161 does not come from the ten-field block. It reads one
                            ' consecutive field of sDATA03, at position 9 + n. Form 1 reads
                            ' sDATA03(10) and form 15 reads sDATA03(24).
                            strSQL = strSQL & ",J0161 = " & If(CDbl(s様式) = 1, Val(sDATA03(10)),
                                If(CDbl(s様式) = 2, Val(sDATA03(11)),
                                If(CDbl(s様式) = 3, Val(sDATA03(12)),
                                If(CDbl(s様式) = 4, Val(sDATA03(13)),
                                If(CDbl(s様式) = 5, Val(sDATA03(14)),
                                If(CDbl(s様式) = 6, Val(sDATA03(15)),
                                If(CDbl(s様式) = 7, Val(sDATA03(16)),
                                If(CDbl(s様式) = 8, Val(sDATA03(17)),
                                If(CDbl(s様式) = 9, Val(sDATA03(18)),
                                If(CDbl(s様式) = 10, Val(sDATA03(19)),
                                If(CDbl(s様式) = 11, Val(sDATA03(20)),
                                If(CDbl(s様式) = 12, Val(sDATA03(21)),
                                If(CDbl(s様式) = 13, Val(sDATA03(22)),
                                If(CDbl(s様式) = 14, Val(sDATA03(23)),
                                If(CDbl(s様式) = 15, Val(sDATA03(24)), 0)))))))))))))))

                            ' Only forms 13, 14 and 15 carry an input flag, taken from sDATA13(0),
                            ' (1) and (2) respectively. Every other form stores 0.
                            strSQL = strSQL & ",入力フラグ = " & If(CDbl(s様式) = 13, Val(sDATA13(0)),
                                If(CDbl(s様式) = 14, Val(sDATA13(1)),
                                If(CDbl(s様式) = 15, Val(sDATA13(2)), 0)))

                            ' SEL is reset to 0 on every write, and CDATE is stamped with today's
                            ' date as text.
                            strSQL = strSQL & ",SEL = 0"
                            strSQL = strSQL & ",CDATE = '" & CDate(Date.Today) & "'"
                            strSQL = strSQL & " WHERE "
                            ' The UPDATE matches on CHKKEY alone, so every existing row with that
                            ' key receives the new values.
                            strSQL = strSQL & "CHKKEY = '" & strCHKKEY.Replace("'", "''") & "'"

                            ' A result of zero or less from ExecuteSql5 is taken to mean that no
                            ' row carried this key, and an INSERT with the same values follows.
                            If CInt(dbj.ExecuteSql5(strSQL)) <= 0 Then
                                strSQL = ""
                                ' The column list must stay in the same order as the VALUES list
                                ' built below. The two are matched by position only.
                                strSQL = strSQL & "Insert Into JISY08F11B"
                                strSQL = strSQL & "  ("
                                strSQL = strSQL & "NENDO"
                                strSQL = strSQL & ",TUKI"
                                strSQL = strSQL & ",TCD"
                                strSQL = strSQL & ",HCD"
                                strSQL = strSQL & ",DIV"
                                strSQL = strSQL & ",CHKKEY"
                                strSQL = strSQL & ",J0001"
                                strSQL = strSQL & ",J0002"
                                strSQL = strSQL & ",J0003"
                                strSQL = strSQL & ",J0004"
                                strSQL = strSQL & ",J0010"
                                strSQL = strSQL & ",J0011"
                                strSQL = strSQL & ",J0012"
                                strSQL = strSQL & ",J0013"
                                strSQL = strSQL & ",J0014"
                                strSQL = strSQL & ",J0015"
                                strSQL = strSQL & ",J0016"
                                strSQL = strSQL & ",J0017"
                                strSQL = strSQL & ",J0018"
                                strSQL = strSQL & ",J0019"
                                strSQL = strSQL & ",J0161"
                                strSQL = strSQL & ",入力フラグ"
                                strSQL = strSQL & ",SEL"
                                strSQL = strSQL & ",CDATE"
                                strSQL = strSQL & ") Values  ("
                                ' The values mirror the UPDATE assignments one for one: NENDO
                                ' text, null TUKI, TCD, padded HCD, form number and escaped key.
                                strSQL = strSQL & " '" & revKEY2 & "'"
                                strSQL = strSQL & ", null"
                                strSQL = strSQL & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                strSQL = strSQL & "," & Val(JISYFDW2(2, r1)).ToString("000")
                                strSQL = strSQL & "," & r
                                strSQL = strSQL & ",'" & strCHKKEY.Replace("'", "''") & "'"
                                ' This is the same J0001 selection as in the UPDATE. Any change to
                                ' the block mapping has to be made in both statements and in
                                ' sJ0002.
                                strSQL = strSQL & ", '" & If(CDbl(s様式) = 1, sDATA01(0),
                                    If(CDbl(s様式) = 2, sDATA01(10),
                                    If(CDbl(s様式) = 3, sDATA01(20),
                                    If(CDbl(s様式) = 4, sDATA01(30),
                                    If(CDbl(s様式) = 5, sDATA01(40),
                                    If(CDbl(s様式) = 6, sDATA01(50),
                                    If(CDbl(s様式) = 7, sDATA01(60),
                                    If(CDbl(s様式) = 8, sDATA02(0),
                                    If(CDbl(s様式) = 9, sDATA02(10),
                                    If(CDbl(s様式) = 10, sDATA02(20),
                                    If(CDbl(s様式) = 11, sDATA02(30),
                                    If(CDbl(s様式) = 12, sDATA02(40),
                                    If(CDbl(s様式) = 13, sDATA02(50),
                                    If(CDbl(s様式) = 14, sDATA02(60),
                                    If(CDbl(s様式) = 15, sDATA03(0), " "))))))))))))))).Trim.Replace("'", "''") & "'"
                                ' The J0002 to J0004 split works as in the UPDATE: two characters
                                ' each from positions 1, 3 and 5 of the code, or empty when the
                                ' code is blank.
                                strSQL = strSQL & ",'" & If(sJ0002.Trim <> "", Mid(sJ0002, 1, 2).Trim.Replace("'", "''"), "") & "'"
                                strSQL = strSQL & ",'" & If(sJ0002.Trim <> "", Mid(sJ0002, 3, 2).Trim.Replace("'", "''"), "") & "'"
                                strSQL = strSQL & ",'" & If(sJ0002.Trim <> "", Mid(sJ0002, 5, 2).Trim.Replace("'", "''"), "") & "'"
                                ' The J0010 value uses the same 附表事業名 lookup and empty-string
                                ' fallbacks as the UPDATE branch.
                                If strPCA年度.Trim <> "" And sJ0002.Trim <> "" Then
                                    strSQL = strSQL & ", '" & If(CStr(Refer("附表事業名", "中名称", "NENDO='" & revKEY2 & "' AND 区分=2 AND CD='" & sJ0002.Trim.Replace("'", "''") & "'")), "").Replace("'", "''") & "'"
                                Else
                                    strSQL = strSQL & ",''"
                                End If
                                ' The values for J0011 through J0016 follow, in column order, each
                                ' using the block offset 1 to 6 of the current form.
                                strSQL = strSQL & "," & If(CDbl(s様式) = 1, Val(sDATA01(1)),
                                    If(CDbl(s様式) = 2, Val(sDATA01(11)),
                                    If(CDbl(s様式) = 3, Val(sDATA01(21)),
                                    If(CDbl(s様式) = 4, Val(sDATA01(31)),
                                    If(CDbl(s様式) = 5, Val(sDATA01(41)),
                                    If(CDbl(s様式) = 6, Val(sDATA01(51)),
                                    If(CDbl(s様式) = 7, Val(sDATA01(61)),
                                    If(CDbl(s様式) = 8, Val(sDATA02(1)),
                                    If(CDbl(s様式) = 9, Val(sDATA02(11)),
                                    If(CDbl(s様式) = 10, Val(sDATA02(21)),
                                    If(CDbl(s様式) = 11, Val(sDATA02(31)),
                                    If(CDbl(s様式) = 12, Val(sDATA02(41)),
                                    If(CDbl(s様式) = 13, Val(sDATA02(51)),
                                    If(CDbl(s様式) = 14, Val(sDATA02(61)),
                                    If(CDbl(s様式) = 15, Val(sDATA03(1)), 0)))))))))))))))
                                strSQL = strSQL & "," & If(CDbl(s様式) = 1, Val(sDATA01(2)),
                                    If(CDbl(s様式) = 2, Val(sDATA01(12)),
                                    If(CDbl(s様式) = 3, Val(sDATA01(22)),
                                    If(CDbl(s様式) = 4, Val(sDATA01(32)),
                                    If(CDbl(s様式) = 5, Val(sDATA01(42)),
                                    If(CDbl(s様式) = 6, Val(sDATA01(52)),
                                    If(CDbl(s様式) = 7, Val(sDATA01(62)),
                                    If(CDbl(s様式) = 8, Val(sDATA02(2)),
                                    If(CDbl(s様式) = 9, Val(sDATA02(12)),
                                    If(CDbl(s様式) = 10, Val(sDATA02(22)),
                                    If(CDbl(s様式) = 11, Val(sDATA02(32)),
                                    If(CDbl(s様式) = 12, Val(sDATA02(42)),
                                    If(CDbl(s様式) = 13, Val(sDATA02(52)),
                                    If(CDbl(s様式) = 14, Val(sDATA02(62)),
                                    If(CDbl(s様式) = 15, Val(sDATA03(2)), 0)))))))))))))))
                                strSQL = strSQL & "," & If(CDbl(s様式) = 1, Val(sDATA01(3)),
                                    If(CDbl(s様式) = 2, Val(sDATA01(13)),
                                    If(CDbl(s様式) = 3, Val(sDATA01(23)),
                                    If(CDbl(s様式) = 4, Val(sDATA01(33)),
                                    If(CDbl(s様式) = 5, Val(sDATA01(43)),
                                    If(CDbl(s様式) = 6, Val(sDATA01(53)),
                                    If(CDbl(s様式) = 7, Val(sDATA01(63)),
                                    If(CDbl(s様式) = 8, Val(sDATA02(3)),
                                    If(CDbl(s様式) = 9, Val(sDATA02(13)),
                                    If(CDbl(s様式) = 10, Val(sDATA02(23)),
                                    If(CDbl(s様式) = 11, Val(sDATA02(33)),
                                    If(CDbl(s様式) = 12, Val(sDATA02(43)),
                                    If(CDbl(s様式) = 13, Val(sDATA02(53)),
                                    If(CDbl(s様式) = 14, Val(sDATA02(63)),
                                    If(CDbl(s様式) = 15, Val(sDATA03(3)), 0)))))))))))))))
                                strSQL = strSQL & "," & If(CDbl(s様式) = 1, Val(sDATA01(4)),
                                    If(CDbl(s様式) = 2, Val(sDATA01(14)),
                                    If(CDbl(s様式) = 3, Val(sDATA01(24)),
                                    If(CDbl(s様式) = 4, Val(sDATA01(34)),
                                    If(CDbl(s様式) = 5, Val(sDATA01(44)),
                                    If(CDbl(s様式) = 6, Val(sDATA01(54)),
                                    If(CDbl(s様式) = 7, Val(sDATA01(64)),
                                    If(CDbl(s様式) = 8, Val(sDATA02(4)),
                                    If(CDbl(s様式) = 9, Val(sDATA02(14)),
                                    If(CDbl(s様式) = 10, Val(sDATA02(24)),
                                    If(CDbl(s様式) = 11, Val(sDATA02(34)),
                                    If(CDbl(s様式) = 12, Val(sDATA02(44)),
                                    If(CDbl(s様式) = 13, Val(sDATA02(54)),
                                    If(CDbl(s様式) = 14, Val(sDATA02(64)),
                                    If(CDbl(s様式) = 15, Val(sDATA03(4)), 0)))))))))))))))
                                strSQL = strSQL & "," & If(CDbl(s様式) = 1, Val(sDATA01(5)),
                                    If(CDbl(s様式) = 2, Val(sDATA01(15)),
                                    If(CDbl(s様式) = 3, Val(sDATA01(25)),
                                    If(CDbl(s様式) = 4, Val(sDATA01(35)),
                                    If(CDbl(s様式) = 5, Val(sDATA01(45)),
                                    If(CDbl(s様式) = 6, Val(sDATA01(55)),
                                    If(CDbl(s様式) = 7, Val(sDATA01(65)),
                                    If(CDbl(s様式) = 8, Val(sDATA02(5)),
                                    If(CDbl(s様式) = 9, Val(sDATA02(15)),
                                    If(CDbl(s様式) = 10, Val(sDATA02(25)),
                                    If(CDbl(s様式) = 11, Val(sDATA02(35)),
                                    If(CDbl(s様式) = 12, Val(sDATA02(45)),
                                    If(CDbl(s様式) = 13, Val(sDATA02(55)),
                                    If(CDbl(s様式) = 14, Val(sDATA02(65)),
                                    If(CDbl(s様式) = 15, Val(sDATA03(5)), 0)))))))))))))))
                                strSQL = strSQL & "," & If(CDbl(s様式) = 1, Val(sDATA01(6)),
                                    If(CDbl(s様式) = 2, Val(sDATA01(16)),
                                    If(CDbl(s様式) = 3, Val(sDATA01(26)),
                                    If(CDbl(s様式) = 4, Val(sDATA01(36)),
                                    If(CDbl(s様式) = 5, Val(sDATA01(46)),
                                    If(CDbl(s様式) = 6, Val(sDATA01(56)),
                                    If(CDbl(s様式) = 7, Val(sDATA01(66)),
                                    If(CDbl(s様式) = 8, Val(sDATA02(6)),
                                    If(CDbl(s様式) = 9, Val(sDATA02(16)),
                                    If(CDbl(s様式) = 10, Val(sDATA02(26)),
                                    If(CDbl(s様式) = 11, Val(sDATA02(36)),
                                    If(CDbl(s様式) = 12, Val(sDATA02(46)),
                                    If(CDbl(s様式) = 13, Val(sDATA02(56)),
                                    If(CDbl(s様式) = 14, Val(sDATA02(66)),
                                    If(CDbl(s様式) = 15, Val(sDATA03(6)), 0)))))))))))))))
                                ' The J0017 value keeps the same division by 100000 as the UPDATE,
                                ' so inserted and updated rows hold the same scale.
                                strSQL = strSQL & "," & If(CDbl(s様式) = 1, Val(sDATA01(7)) / 100000,
                                    If(CDbl(s様式) = 2, Val(sDATA01(17)) / 100000,
                                    If(CDbl(s様式) = 3, Val(sDATA01(27)) / 100000,
                                    If(CDbl(s様式) = 4, Val(sDATA01(37)) / 100000,
                                    If(CDbl(s様式) = 5, Val(sDATA01(47)) / 100000,
                                    If(CDbl(s様式) = 6, Val(sDATA01(57)) / 100000,
                                    If(CDbl(s様式) = 7, Val(sDATA01(67)) / 100000,
                                    If(CDbl(s様式) = 8, Val(sDATA02(7)) / 100000,
                                    If(CDbl(s様式) = 9, Val(sDATA02(17)) / 100000,
                                    If(CDbl(s様式) = 10, Val(sDATA02(27)) / 100000,
                                    If(CDbl(s様式) = 11, Val(sDATA02(37)) / 100000,
                                    If(CDbl(s様式) = 12, Val(sDATA02(47)) / 100000,
                                    If(CDbl(s様式) = 13, Val(sDATA02(57)) / 100000,
                                    If(CDbl(s様式) = 14, Val(sDATA02(67)) / 100000,
                                    If(CDbl(s様式) = 15, Val(sDATA03(7)) / 100000, 0)))))))))))))))
                                strSQL = strSQL & "," & If(CDbl(s様式) = 1, Val(sDATA01(8)),
                                    If(CDbl(s様式) = 2, Val(sDATA01(18)),
                                    If(CDbl(s様式) = 3, Val(sDATA01(28)),
                                    If(CDbl(s様式) = 4, Val(sDATA01(38)),
                                    If(CDbl(s様式) = 5, Val(sDATA01(48)),
                                    If(CDbl(s様式) = 6, Val(sDATA01(58)),
                                    If(CDbl(s様式) = 7, Val(sDATA01(68)),
                                    If(CDbl(s様式) = 8, Val(sDATA02(8)),
                                    If(CDbl(s様式) = 9, Val(sDATA02(18)),
                                    If(CDbl(s様式) = 10, Val(sDATA02(28)),
                                    If(CDbl(s様式) = 11, Val(sDATA02(38)),
                                    If(CDbl(s様式) = 12, Val(sDATA02(48)),
                                    If(CDbl(s様式) = 13, Val(sDATA02(58)),
                                    If(CDbl(s様式) = 14, Val(sDATA02(68)),
                                    If(CDbl(s様式) = 15, Val(sDATA03(8)), 0)))))))))))))))

                                strSQL = strSQL & "," & If(CDbl(s様式) = 1, Val(sDATA01(9)),
                                    If(CDbl(s様式) = 2, Val(sDATA01(19)),
                                    If(CDbl(s様式) = 3, Val(sDATA01(29)),
                                    If(CDbl(s様式) = 4, Val(sDATA01(39)),
                                    If(CDbl(s様式) = 5, Val(sDATA01(49)),
                                    If(CDbl(s様式) = 6, Val(sDATA01(59)),
                                    If(CDbl(s様式) = 7, Val(sDATA01(69)),
                                    If(CDbl(s様式) = 8, Val(sDATA02(9)),
                                    If(CDbl(s様式) = 9, Val(sDATA02(19)),
                                    If(CDbl(s様式) = 10, Val(sDATA02(29)),
                                    If(CDbl(s様式) = 11, Val(sDATA02(39)),
                                    If(CDbl(s様式) = 12, Val(sDATA02(49)),
                                    If(CDbl(s様式) = 13, Val(sDATA02(59)),
                                    If(CDbl(s様式) = 14, Val(sDATA02(69)),
                                    If(CDbl(s様式) = 15, Val(sDATA03(9)), 0)))))))))))))))

                                ' The J0161 value reads sDATA03(9 + n), matching the UPDATE
                                ' branch.
                                strSQL = strSQL & "," & If(CDbl(s様式) = 1, Val(sDATA03(10)),
                                    If(CDbl(s様式) = 2, Val(sDATA03(11)),
                                    If(CDbl(s様式) = 3, Val(sDATA03(12)),
                                    If(CDbl(s様式) = 4, Val(sDATA03(13)),
                                    If(CDbl(s様式) = 5, Val(sDATA03(14)),
                                    If(CDbl(s様式) = 6, Val(sDATA03(15)),
                                    If(CDbl(s様式) = 7, Val(sDATA03(16)),
                                    If(CDbl(s様式) = 8, Val(sDATA03(17)),
                                    If(CDbl(s様式) = 9, Val(sDATA03(18)),
                                    If(CDbl(s様式) = 10, Val(sDATA03(19)),
                                    If(CDbl(s様式) = 11, Val(sDATA03(20)),
                                    If(CDbl(s様式) = 12, Val(sDATA03(21)),
                                    If(CDbl(s様式) = 13, Val(sDATA03(22)),
                                    If(CDbl(s様式) = 14, Val(sDATA03(23)),
                                    If(CDbl(s様式) = 15, Val(sDATA03(24)), 0)))))))))))))))

                                ' The 入力フラグ value is nonzero only for forms 13 to 15, as in the
                                ' UPDATE.
                                strSQL = strSQL & "," & If(CDbl(s様式) = 13, Val(sDATA13(0)),
                                    If(CDbl(s様式) = 14, Val(sDATA13(1)),
                                    If(CDbl(s様式) = 15, Val(sDATA13(2)), 0)))

                                ' The SEL and CDATE values match the UPDATE: SEL is 0 and CDATE is
                                ' today's date.
                                strSQL = strSQL & "," & "0"

                                strSQL = strSQL & ", '" & CDate(Date.Today) & "'"
                                strSQL = strSQL & ")"
                                I = dbj.ExecuteSql5(strSQL)
                            End If
                        End If
                    End If
                Next
                ' This moves to the next form number. The whole scan of JISYFDW2 and every lookup
                ' repeat for each r until r passes 15.
                r = r + 1
            Loop While r <= 15
        Catch ex As Exception
            ' The exception is rethrown with the method name prepended and the original kept as
            ' the inner exception. Rows already written by earlier iterations stay in the table.
            Throw New Exception("DJIY07016F11 " & ex.Message, ex)
        End Try
        ' True is returned once all 15 passes finish, even if no row matched the filters and
        ' nothing was written.
        DJIY07016F11 = True
    End Function
End Class
