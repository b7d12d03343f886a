' Copies records of form Y07046F from the work array JISYFDW2 into table JISY08F41B, one row per
' record and category. It also holds a helper that prepares text for SQL literals. DJIY07046F12
' walks categories 19 to 36 and, inside each, reads the records in JISYFDW2 until the first blank
' year. It keeps REC 05 records whose year falls between the given bounds and whose HCD passes the
' ワーク有 check. For each kept record it fetches the REC 06 to 08 companion data with ワーク参照1, picks
' the category's nine-field block and writes it through dbj: an UPDATE keyed on CHKKEY, then an
' INSERT when no row changed. JISYFDW2 must be filled before the call.
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns True once both loops finish and False only when JISYFDW2 is Nothing; any other
    ''' failure is thrown. The start and end bounds are compared as text with the text form of each
    ''' record's January 1 date, so they must use the same date format, for example 2024/01/01 and
    ''' 2025/12/31 under a Japanese culture. The prefecture number goes into CHKKEY exactly as
    ''' passed and into TCD as a number.
    ''' </summary>
    Public Function DJIY07046F12(ByVal g開始年度 As String,
                                 ByVal g終了年度 As String,
                                 ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Starts as failure so that the early exit reports False; the result becomes True only at
        ' the final assignment, after every category and record has been processed.
        DJIY07046F12 = False

        Try
            ' Nothing means no work data has been loaded. The method leaves before any SQL is
            ' built, so no row of JISY08F41B is touched and no lookup runs.
            If JISYFDW2 Is Nothing Then
                DJIY07046F12 = False
                Exit Function
            End If

            ' One buffer serves every statement. It is reset before each UPDATE and again before
            ' the INSERT, so text from an earlier record or statement never carries into the next
            ' one.
            Dim SQL As String = ""
            ' Categories form the outer loop, so the whole record list is scanned once per
            ' category: every record for 19, then every record for 20, and so on up to 36. One
            ' qualifying record therefore yields up to eighteen rows, told apart by DIV and by the
            ' last two digits of CHKKEY.
            For Div As Integer = 19 To 36
                ' The second dimension indexes records and the first indexes fields. Field 0 holds
                ' the year counted from 2000, 1 the TCD, 2 the HCD, 3 the REC type, 7 the form id,
                ' and 8 to 87 the data copied into 基本デ1.
                For I As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first record with a missing or empty year ends the scan for this
                    ' category, so records after a gap are never read. If the first record is
                    ' already blank, nothing is written and the method still returns True.
                    If JISYFDW2(0, I) Is Nothing OrElse
                     JISYFDW2(0, I) = "" Then Exit For

                    ' Builds yyyyMMdd text for January 1 of the record's year. For example, "25"
                    ' gives 2025 and so "20250101", and "7" gives "20070101". Val reads only
                    ' leading digits and yields 0 for text that is not a number, so such a year
                    ' becomes "20000101".
                    Dim wNEN As String = (Val(JISYFDW2(0, I)) + 2000).ToString("0000") & "0101"
                    ' The parsed date is stored in a String, so it holds the current culture's
                    ' short date text, for example 2025/01/01 under a Japanese culture. That same
                    ' text is compared with the bounds, written to NENDO and used in the J0010
                    ' lookup.
                    Dim wDATE As String = Date.Parse(wNEN.Substring(0, 4) & "/" & wNEN.Substring(4, 2) & "/" & wNEN.Substring(6, 2))
                    ' Keeps only REC 05 records of form Y07046F; REC 06 to 08 records are reached
                    ' through the lookups below instead. The date test compares text, so with
                    ' bounds 2024/01/01 and 2025/12/31 a record dated 2025/01/01 passes while
                    ' 2026/01/01 does not.
                    If JISYFDW2(7, I) = "Y07046F" And
                     JISYFDW2(3, I) = "05" And
                     wDATE >= g開始年度 And
                     wDATE <= g終了年度 Then

                        ' The key and the TCD column take the argument, while the REC 06 to 08
                        ' lookups below match on the record's own field 1, so the two sources can
                        ' hold different values.
                        Dim wTCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' For year 2025, argument "13", HCD "7" and category 19, the key below
                        ' joins 2025, 000000, 13, 007 and 19 into "20250000001300719". The key has
                        ' no other parts, so each year, prefecture, HCD and category map to a
                        ' single key, and the UPDATE can match on it alone.
                        Dim wDIV As String = CStr(Div)
                        '土交労働大臣承認番号
                        Dim wCHKKEY As String = Date.Parse(wDATE).ToString("yyyy") & "000000" & wTCD & Val(JISYFDW2(2, I)).ToString("000") & Integer.Parse(wDIV).ToString("00")

                        '保険者マスタ
                        If ワーク有(JISYFDW2(2, I), "保険者マスタ", "HCD", "SEL=1") Then

                            '基本データテーブル
                            Dim 基本デ1() As String = {JISYFDW2(8, I), JISYFDW2(9, I), JISYFDW2(10, I), JISYFDW2(11, I), JISYFDW2(12, I), JISYFDW2(13, I), JISYFDW2(14, I), JISYFDW2(15, I), JISYFDW2(16, I), JISYFDW2(17, I), JISYFDW2(18, I), JISYFDW2(19, I), JISYFDW2(20, I), JISYFDW2(21, I), JISYFDW2(22, I), JISYFDW2(23, I), JISYFDW2(24, I), JISYFDW2(25, I), JISYFDW2(26, I), JISYFDW2(27, I), JISYFDW2(28, I), JISYFDW2(29, I), JISYFDW2(30, I), JISYFDW2(31, I), JISYFDW2(32, I), JISYFDW2(33, I), JISYFDW2(34, I), JISYFDW2(35, I), JISYFDW2(36, I), JISYFDW2(37, I), JISYFDW2(38, I), JISYFDW2(39, I), JISYFDW2(40, I), JISYFDW2(41, I), JISYFDW2(42, I), JISYFDW2(43, I), JISYFDW2(44, I), JISYFDW2(45, I), JISYFDW2(46, I), JISYFDW2(47, I), JISYFDW2(48, I), JISYFDW2(49, I), JISYFDW2(50, I), JISYFDW2(51, I), JISYFDW2(52, I), JISYFDW2(53, I), JISYFDW2(54, I), JISYFDW2(55, I), JISYFDW2(56, I), JISYFDW2(57, I), JISYFDW2(58, I), JISYFDW2(59, I), JISYFDW2(60, I), JISYFDW2(61, I), JISYFDW2(62, I), JISYFDW2(63, I), JISYFDW2(64, I), JISYFDW2(65, I), JISYFDW2(66, I), JISYFDW2(67, I), JISYFDW2(68, I), JISYFDW2(69, I), JISYFDW2(70, I), JISYFDW2(71, I), JISYFDW2(72, I), JISYFDW2(73, I), JISYFDW2(74, I), JISYFDW2(75, I), JISYFDW2(76, I), JISYFDW2(77, I), JISYFDW2(78, I), JISYFDW2(79, I), JISYFDW2(80, I), JISYFDW2(81, I), JISYFDW2(82, I), JISYFDW2(83, I), JISYFDW2(84, I), JISYFDW2(85, I), JISYFDW2(86, I), JISYFDW2(87, I)}
                            ' Fetches the REC 06 companion data with the same raw year, TCD and
                            ' HCD as the current REC 05 record, passing I + 1, the index after the
                            ' current record. The field values go into the condition unquoted. All
                            ' three fetches run on every category pass, whichever block that
                            ' category actually reads.
                            Dim 基本デ2() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07046F AND REC=06 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)
                            Dim 基本デ3() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07046F AND REC=07 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)
                            Dim 基本デ4() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07046F AND REC=08 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)
                            ' Each category takes a block of nine consecutive fields: offset 0 is
                            ' the project code, 1 to 5 go to J0011 to J0015, 6 to J0017, 7 to
                            ' J0018 and 8 to J0019. Categories 19 to 25 use the REC 05 fields from
                            ' field 8 onward, with blocks starting at 0, 9 and so on up to 54.
                            ' Categories 26 and 27 use REC 06, 28 to 34 use REC 07, and 35 and 36
                            ' use REC 08. Only the branch for the current category is evaluated,
                            ' so 基本デ3 needs at least 63 elements, and 基本デ2 and 基本デ4 at least 18,
                            ' only when their categories are reached. A non-blank code is split
                            ' into two-character parts taken from the untrimmed value. For example,
                            ' "010203" gives "01", "02" and "03", and a shorter code gives shorter
                            ' or empty parts.
                            Dim wJ0001 As String = If(Div = 19, 基本デ1(0),
                                                    If(Div = 20, 基本デ1(9),
                                                     If(Div = 21, 基本デ1(18),
                                                      If(Div = 22, 基本デ1(27),
                                                       If(Div = 23, 基本デ1(36),
                                                        If(Div = 24, 基本デ1(45),
                                                         If(Div = 25, 基本デ1(54),
                                                          If(Div = 26, 基本デ2(0),
                                                           If(Div = 27, 基本デ2(9),
                                                            If(Div = 28, 基本デ3(0),
                                                             If(Div = 29, 基本デ3(9),
                                                              If(Div = 30, 基本デ3(18),
                                                               If(Div = 31, 基本デ3(27),
                                                                If(Div = 32, 基本デ3(36),
                                                                 If(Div = 33, 基本デ3(45),
                                                                  If(Div = 34, 基本デ3(54),
                                                                   If(Div = 35, 基本デ4(0),
                                                                    If(Div = 36, 基本デ4(9), " ")))))))))))))))))), wJ0002 As String = If(wJ0001.Trim <> "", Mid(wJ0001, 1, 2).Trim, ""), wJ0003 As String = If(wJ0001.Trim <> "", Mid(wJ0001, 3, 2).Trim, ""), wJ0004 As String = If(wJ0001.Trim <> "", Mid(wJ0001, 5, 2).Trim, "")
                            ' The UPDATE sets every column, not only the data fields. A rerun for
                            ' the same key therefore overwrites the stored row with the current
                            ' values, including SEL reset to 0 and CDATE set to today.
                            SQL = ""
                            SQL += "UPDATE JISY08F41B"
                            SQL += "   SET "
                            ' NENDO gets the date text in quotes without SqlTextLiteral; it holds
                            ' only what the date conversion produced.
                            SQL += "NENDO = '" & wDATE & "'"
                            ' Rows written here carry no month, so TUKI is always null.
                            SQL += ",TUKI = null"
                            ' Val turns the prefecture argument into a plain number, so "01" is
                            ' written as 1 here while CHKKEY keeps "01".
                            SQL += ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
                            ' HCD is padded to three digits but written without quotes, for
                            ' example 007 for an HCD of "7".
                            SQL += ",HCD = " & Val(JISYFDW2(2, I)).ToString("000")
                            ' DIV is the category number 19 to 36, written unquoted.
                            SQL += ",DIV = " & wDIV
                            ' The key is escaped and quoted so it matches the text used in the
                            ' WHERE clause below.
                            SQL += ",CHKKEY = '" & SqlTextLiteral(wCHKKEY) & "'"
                            ' J0001 gets the chosen block's project code without surrounding
                            ' blanks, and J0002 to J0004 get its two-character parts.
                            SQL += ",J0001 = '" & SqlTextLiteral(wJ0001.Trim) & "'"
                            SQL += ",J0002 = '" & SqlTextLiteral(wJ0002.Trim) & "'"
                            SQL += ",J0003 = '" & SqlTextLiteral(wJ0003.Trim) & "'"
                            SQL += ",J0004 = '" & SqlTextLiteral(wJ0004.Trim) & "'"
                            ' wNEN is always eight characters long, so only a blank project code
                            ' skips the lookup and leaves J0010 empty.
                            If wNEN.Trim <> "" And wJ0001.Trim <> "" Then
                                ' J0010 is the 中名称 that Refer returns from 附表事業名 for this date, 区分
                                ' 2 and the project code. Both the code in the condition and the
                                ' returned name are escaped, so a quote in either does not end the
                                ' literal early.
                                SQL += ",J0010 = '" & SqlTextLiteral(Refer("附表事業名", "中名称", "NENDO='" & wDATE & "' AND 区分=2 AND CD='" & SqlTextLiteral(wJ0001.Trim()) & "'")) & "'"
                            Else
                                ' A blank code stores an empty string rather than null.
                                SQL += ",J0010 = ''"
                            End If
                            ' J0011 to J0015 take offsets 1 to 5 of the block as numbers through
                            ' Val. Val gives 0 for a blank or non-numeric field, so the statement
                            ' always receives a number. For category 22, J0011 comes from element
                            ' 28 of 基本デ1.
                            SQL += ",J0011 = " & If(Div = 19, Val(基本デ1(1)),
                                                 If(Div = 20, Val(基本デ1(10)),
                                                  If(Div = 21, Val(基本デ1(19)),
                                                   If(Div = 22, Val(基本デ1(28)),
                                                    If(Div = 23, Val(基本デ1(37)),
                                                     If(Div = 24, Val(基本デ1(46)),
                                                      If(Div = 25, Val(基本デ1(55)),
                                                       If(Div = 26, Val(基本デ2(1)),
                                                        If(Div = 27, Val(基本デ2(10)),
                                                         If(Div = 28, Val(基本デ3(1)),
                                                          If(Div = 29, Val(基本デ3(10)),
                                                           If(Div = 30, Val(基本デ3(19)),
                                                            If(Div = 31, Val(基本デ3(28)),
                                                             If(Div = 32, Val(基本デ3(37)),
                                                              If(Div = 33, Val(基本デ3(46)),
                                                               If(Div = 34, Val(基本デ3(55)),
                                                                If(Div = 35, Val(基本デ4(1)),
                                                                 If(Div = 36, Val(基本デ4(10)), 0))))))))))))))))))
                            ' J0012 is offset 2 of the block; for category 30 that is element 20
                            ' of 基本デ3.
                            SQL += ",J0012 = " & If(Div = 19, Val(基本デ1(2)),
                                                 If(Div = 20, Val(基本デ1(11)),
                                                  If(Div = 21, Val(基本デ1(20)),
                                                   If(Div = 22, Val(基本デ1(29)),
                                                    If(Div = 23, Val(基本デ1(38)),
                                                     If(Div = 24, Val(基本デ1(47)),
                                                      If(Div = 25, Val(基本デ1(56)),
                                                       If(Div = 26, Val(基本デ2(2)),
                                                        If(Div = 27, Val(基本デ2(11)),
                                                         If(Div = 28, Val(基本デ3(2)),
                                                          If(Div = 29, Val(基本デ3(11)),
                                                           If(Div = 30, Val(基本デ3(20)),
                                                            If(Div = 31, Val(基本デ3(29)),
                                                             If(Div = 32, Val(基本デ3(38)),
                                                              If(Div = 33, Val(基本デ3(47)),
                                                               If(Div = 34, Val(基本デ3(56)),
                                                                If(Div = 35, Val(基本デ4(2)),
                                                                 If(Div = 36, Val(基本デ4(11)), 0))))))))))))))))))
                            ' J0013 is offset 3; for category 36 that is element 12 of 基本デ4.
                            SQL += ",J0013 = " & If(Div = 19, Val(基本デ1(3)),
                                                 If(Div = 20, Val(基本デ1(12)),
                                                  If(Div = 21, Val(基本デ1(21)),
                                                   If(Div = 22, Val(基本デ1(30)),
                                                    If(Div = 23, Val(基本デ1(39)),
                                                     If(Div = 24, Val(基本デ1(48)),
                                                      If(Div = 25, Val(基本デ1(57)),
                                                       If(Div = 26, Val(基本デ2(3)),
                                                        If(Div = 27, Val(基本デ2(12)),
                                                         If(Div = 28, Val(基本デ3(3)),
                                                          If(Div = 29, Val(基本デ3(12)),
                                                           If(Div = 30, Val(基本デ3(21)),
                                                            If(Div = 31, Val(基本デ3(30)),
                                                             If(Div = 32, Val(基本デ3(39)),
                                                              If(Div = 33, Val(基本デ3(48)),
                                                               If(Div = 34, Val(基本デ3(57)),
                                                                If(Div = 35, Val(基本デ4(3)),
                                                                 If(Div = 36, Val(基本デ4(12)), 0))))))))))))))))))
                            ' J0014 is offset 4; for category 25 that is element 58 of 基本デ1.
                            SQL += ",J0014 = " & If(Div = 19, Val(基本デ1(4)),
                                                 If(Div = 20, Val(基本デ1(13)),
                                                  If(Div = 21, Val(基本デ1(22)),
                                                   If(Div = 22, Val(基本デ1(31)),
                                                    If(Div = 23, Val(基本デ1(40)),
                                                     If(Div = 24, Val(基本デ1(49)),
                                                      If(Div = 25, Val(基本デ1(58)),
                                                       If(Div = 26, Val(基本デ2(4)),
                                                        If(Div = 27, Val(基本デ2(13)),
                                                         If(Div = 28, Val(基本デ3(4)),
                                                          If(Div = 29, Val(基本デ3(13)),
                                                           If(Div = 30, Val(基本デ3(22)),
                                                            If(Div = 31, Val(基本デ3(31)),
                                                             If(Div = 32, Val(基本デ3(40)),
                                                              If(Div = 33, Val(基本デ3(49)),
                                                               If(Div = 34, Val(基本デ3(58)),
                                                                If(Div = 35, Val(基本デ4(4)),
                                                                 If(Div = 36, Val(基本デ4(13)), 0))))))))))))))))))
                            ' J0015 is offset 5; for category 27 that is element 14 of 基本デ2.
                            SQL += ",J0015 = " & If(Div = 19, Val(基本デ1(5)),
                                                 If(Div = 20, Val(基本デ1(14)),
                                                  If(Div = 21, Val(基本デ1(23)),
                                                   If(Div = 22, Val(基本デ1(32)),
                                                    If(Div = 23, Val(基本デ1(41)),
                                                     If(Div = 24, Val(基本デ1(50)),
                                                      If(Div = 25, Val(基本デ1(59)),
                                                       If(Div = 26, Val(基本デ2(5)),
                                                        If(Div = 27, Val(基本デ2(14)),
                                                         If(Div = 28, Val(基本デ3(5)),
                                                          If(Div = 29, Val(基本デ3(14)),
                                                           If(Div = 30, Val(基本デ3(23)),
                                                            If(Div = 31, Val(基本デ3(32)),
                                                             If(Div = 32, Val(基本デ3(41)),
                                                              If(Div = 33, Val(基本デ3(50)),
                                                               If(Div = 34, Val(基本デ3(59)),
                                                                If(Div = 35, Val(基本デ4(5)),
                                                                 If(Div = 36, Val(基本デ4(14)), 0))))))))))))))))))
                            ' J0016 has no source field; the UPDATE and the INSERT both write 0.
                            SQL += ",J0016 = 0"
                            ' J0017 is offset 6 divided by 100000, so "1234567" becomes 12.34567
                            ' and a blank field becomes 0. The Double is turned into text by
                            ' concatenation, so its written form follows the current culture's
                            ' number format.
                            SQL += ",J0017 = " & If(Div = 19, Val(基本デ1(6)) / 100000,
                                                 If(Div = 20, Val(基本デ1(15)) / 100000,
                                                  If(Div = 21, Val(基本デ1(24)) / 100000,
                                                   If(Div = 22, Val(基本デ1(33)) / 100000,
                                                    If(Div = 23, Val(基本デ1(42)) / 100000,
                                                     If(Div = 24, Val(基本デ1(51)) / 100000,
                                                      If(Div = 25, Val(基本デ1(60)) / 100000,
                                                       If(Div = 26, Val(基本デ2(6)) / 100000,
                                                        If(Div = 27, Val(基本デ2(15)) / 100000,
                                                         If(Div = 28, Val(基本デ3(6)) / 100000,
                                                          If(Div = 29, Val(基本デ3(15)) / 100000,
                                                           If(Div = 30, Val(基本デ3(24)) / 100000,
                                                            If(Div = 31, Val(基本デ3(33)) / 100000,
                                                             If(Div = 32, Val(基本デ3(42)) / 100000,
                                                              If(Div = 33, Val(基本デ3(51)) / 100000,
                                                               If(Div = 34, Val(基本デ3(60)) / 100000,
                                                                If(Div = 35, Val(基本デ4(6)) / 100000,
                                                                 If(Div = 36, Val(基本デ4(15)) / 100000, 0))))))))))))))))))
                            ' J0018 is offset 7 of the block, read with Val like J0011.
                            SQL += ",J0018 = " & If(Div = 19, Val(基本デ1(7)),
                                                 If(Div = 20, Val(基本デ1(16)),
                                                  If(Div = 21, Val(基本デ1(25)),
                                                   If(Div = 22, Val(基本デ1(34)),
                                                    If(Div = 23, Val(基本デ1(43)),
                                                     If(Div = 24, Val(基本デ1(52)),
                                                      If(Div = 25, Val(基本デ1(61)),
                                                       If(Div = 26, Val(基本デ2(7)),
                                                        If(Div = 27, Val(基本デ2(16)),
                                                         If(Div = 28, Val(基本デ3(7)),
                                                          If(Div = 29, Val(基本デ3(16)),
                                                           If(Div = 30, Val(基本デ3(25)),
                                                            If(Div = 31, Val(基本デ3(34)),
                                                             If(Div = 32, Val(基本デ3(43)),
                                                              If(Div = 33, Val(基本デ3(52)),
                                                               If(Div = 34, Val(基本デ3(61)),
                                                                If(Div = 35, Val(基本デ4(7)),
                                                                 If(Div = 36, Val(基本デ4(16)), 0))))))))))))))))))
                            ' J0019 is offset 8, the last field of a block; the next category's
                            ' block starts at offset 9.
                            SQL += ",J0019 = " & If(Div = 19, Val(基本デ1(8)),
                                                 If(Div = 20, Val(基本デ1(17)),
                                                  If(Div = 21, Val(基本デ1(26)),
                                                   If(Div = 22, Val(基本デ1(35)),
                                                    If(Div = 23, Val(基本デ1(44)),
                                                     If(Div = 24, Val(基本デ1(53)),
                                                      If(Div = 25, Val(基本デ1(62)),
                                                       If(Div = 26, Val(基本デ2(8)),
                                                        If(Div = 27, Val(基本デ2(17)),
                                                         If(Div = 28, Val(基本デ3(8)),
                                                          If(Div = 29, Val(基本デ3(17)),
                                                           If(Div = 30, Val(基本デ3(26)),
                                                            If(Div = 31, Val(基本デ3(35)),
                                                             If(Div = 32, Val(基本デ3(44)),
                                                              If(Div = 33, Val(基本デ3(53)),
                                                               If(Div = 34, Val(基本デ3(62)),
                                                                If(Div = 35, Val(基本デ4(8)),
                                                                 If(Div = 36, Val(基本デ4(17)), 0))))))))))))))))))
                            ' SEL is cleared on every write, updated or inserted.
                            SQL += ",SEL = 0"
                            ' CDATE is today's date in the current culture's text form, quoted and
                            ' not escaped.
                            SQL += ",CDATE = '" & Date.Today & "'"
                            SQL += " WHERE "
                            ' The match uses only CHKKEY, so every row with that key is
                            ' overwritten with the same values.
                            SQL += "CHKKEY = '" & SqlTextLiteral(wCHKKEY) & "'"
                            ' The return of ExecuteSql5 is treated as the number of rows changed.
                            ' Zero or less means no row had this key, so an INSERT with the same
                            ' values follows. If the UPDATE throws, the catch below ends the whole
                            ' run and no INSERT is tried.
                            If CInt(dbj.ExecuteSql5(SQL)) <= 0 Then
                                SQL = ""
                                ' The INSERT names 22 columns, and the values below must stay in
                                ' the same order. Adding a column means adding it to the UPDATE,
                                ' to this list and to the values at the matching position.
                                SQL += "Insert Into JISY08F41B"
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
                                SQL += ") Values " & " ("
                                ' The values repeat the UPDATE's expressions in column order:
                                ' NENDO, a null TUKI, TCD, HCD, DIV, CHKKEY, J0001 to J0004,
                                ' J0010, J0011 to J0019, and finally SEL and CDATE.
                                SQL += " '" & wDATE & "'"
                                SQL += ", null"
                                SQL += "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
                                SQL += "," & Val(JISYFDW2(2, I)).ToString("000")
                                SQL += "," & wDIV
                                SQL += ",'" & SqlTextLiteral(wCHKKEY) & "'"
                                SQL += ", '" & SqlTextLiteral(wJ0001.Trim) & "'"
                                SQL += ",'" & SqlTextLiteral(wJ0002.Trim) & "'"
                                SQL += ",'" & SqlTextLiteral(wJ0003.Trim) & "'"
                                SQL += ",'" & SqlTextLiteral(wJ0004.Trim) & "'"
                                ' This is the same J0010 rule as in the UPDATE, so Refer is called
                                ' a second time for the same code and date.
                                If wNEN.Trim <> "" And wJ0001.Trim <> "" Then
                                    SQL += ", '" & SqlTextLiteral(Refer("附表事業名", "中名称", "NENDO='" & wDATE & "' AND 区分=2 AND CD='" & SqlTextLiteral(wJ0001.Trim()) & "'")) & "'"
                                Else
                                    SQL += ",''"
                                End If
                                ' J0011, offset 1 of the block. It must match the UPDATE
                                ' expression so that an updated row and an inserted row for the
                                ' same key store the same value.
                                SQL += "," & If(Div = 19, Val(基本デ1(1)),
                                                 If(Div = 20, Val(基本デ1(10)),
                                                  If(Div = 21, Val(基本デ1(19)),
                                                   If(Div = 22, Val(基本デ1(28)),
                                                    If(Div = 23, Val(基本デ1(37)),
                                                     If(Div = 24, Val(基本デ1(46)),
                                                      If(Div = 25, Val(基本デ1(55)),
                                                       If(Div = 26, Val(基本デ2(1)),
                                                        If(Div = 27, Val(基本デ2(10)),
                                                         If(Div = 28, Val(基本デ3(1)),
                                                          If(Div = 29, Val(基本デ3(10)),
                                                           If(Div = 30, Val(基本デ3(19)),
                                                            If(Div = 31, Val(基本デ3(28)),
                                                             If(Div = 32, Val(基本デ3(37)),
                                                              If(Div = 33, Val(基本デ3(46)),
                                                               If(Div = 34, Val(基本デ3(55)),
                                                                If(Div = 35, Val(基本デ4(1)),
                                                                 If(Div = 36, Val(基本デ4(10)), 0))))))))))))))))))
                                ' J0012, offset 2, matching the UPDATE.
                                SQL += "," & If(Div = 19, Val(基本デ1(2)),
                                                 If(Div = 20, Val(基本デ1(11)),
                                                  If(Div = 21, Val(基本デ1(20)),
                                                   If(Div = 22, Val(基本デ1(29)),
                                                    If(Div = 23, Val(基本デ1(38)),
                                                     If(Div = 24, Val(基本デ1(47)),
                                                      If(Div = 25, Val(基本デ1(56)),
                                                       If(Div = 26, Val(基本デ2(2)),
                                                        If(Div = 27, Val(基本デ2(11)),
                                                         If(Div = 28, Val(基本デ3(2)),
                                                          If(Div = 29, Val(基本デ3(11)),
                                                           If(Div = 30, Val(基本デ3(20)),
                                                            If(Div = 31, Val(基本デ3(29)),
                                                             If(Div = 32, Val(基本デ3(38)),
                                                              If(Div = 33, Val(基本デ3(47)),
                                                               If(Div = 34, Val(基本デ3(56)),
                                                                If(Div = 35, Val(基本デ4(2)),
                                                                 If(Div = 36, Val(基本デ4(11)), 0))))))))))))))))))
                                ' J0013, offset 3, matching the UPDATE.
                                SQL += "," & If(Div = 19, Val(基本デ1(3)),
                                                 If(Div = 20, Val(基本デ1(12)),
                                                  If(Div = 21, Val(基本デ1(21)),
                                                   If(Div = 22, Val(基本デ1(30)),
                                                    If(Div = 23, Val(基本デ1(39)),
                                                     If(Div = 24, Val(基本デ1(48)),
                                                      If(Div = 25, Val(基本デ1(57)),
                                                       If(Div = 26, Val(基本デ2(3)),
                                                        If(Div = 27, Val(基本デ2(12)),
                                                         If(Div = 28, Val(基本デ3(3)),
                                                          If(Div = 29, Val(基本デ3(12)),
                                                           If(Div = 30, Val(基本デ3(21)),
                                                            If(Div = 31, Val(基本デ3(30)),
                                                             If(Div = 32, Val(基本デ3(39)),
                                                              If(Div = 33, Val(基本デ3(48)),
                                                               If(Div = 34, Val(基本デ3(57)),
                                                                If(Div = 35, Val(基本デ4(3)),
                                                                 If(Div = 36, Val(基本デ4(12)), 0))))))))))))))))))
                                ' J0014, offset 4, matching the UPDATE.
                                SQL += "," & If(Div = 19, Val(基本デ1(4)),
                                                 If(Div = 20, Val(基本デ1(13)),
                                                  If(Div = 21, Val(基本デ1(22)),
                                                   If(Div = 22, Val(基本デ1(31)),
                                                    If(Div = 23, Val(基本デ1(40)),
                                                     If(Div = 24, Val(基本デ1(49)),
                                                      If(Div = 25, Val(基本デ1(58)),
                                                       If(Div = 26, Val(基本デ2(4)),
                                                        If(Div = 27, Val(基本デ2(13)),
                                                         If(Div = 28, Val(基本デ3(4)),
                                                          If(Div = 29, Val(基本デ3(13)),
                                                           If(Div = 30, Val(基本デ3(22)),
                                                            If(Div = 31, Val(基本デ3(31)),
                                                             If(Div = 32, Val(基本デ3(40)),
                                                              If(Div = 33, Val(基本デ3(49)),
                                                               If(Div = 34, Val(基本デ3(58)),
                                                                If(Div = 35, Val(基本デ4(4)),
                                                                 If(Div = 36, Val(基本デ4(13)), 0))))))))))))))))))
                                ' J0015, offset 5, matching the UPDATE.
                                SQL += "," & If(Div = 19, Val(基本デ1(5)),
                                                 If(Div = 20, Val(基本デ1(14)),
                                                  If(Div = 21, Val(基本デ1(23)),
                                                   If(Div = 22, Val(基本デ1(32)),
                                                    If(Div = 23, Val(基本デ1(41)),
                                                     If(Div = 24, Val(基本デ1(50)),
                                                      If(Div = 25, Val(基本デ1(59)),
                                                       If(Div = 26, Val(基本デ2(5)),
                                                        If(Div = 27, Val(基本デ2(14)),
                                                         If(Div = 28, Val(基本デ3(5)),
                                                          If(Div = 29, Val(基本デ3(14)),
                                                           If(Div = 30, Val(基本デ3(23)),
                                                            If(Div = 31, Val(基本デ3(32)),
                                                             If(Div = 32, Val(基本デ3(41)),
                                                              If(Div = 33, Val(基本デ3(50)),
                                                               If(Div = 34, Val(基本デ3(59)),
                                                                If(Div = 35, Val(基本デ4(5)),
                                                                 If(Div = 36, Val(基本デ4(14)), 0))))))))))))))))))
                                ' J0016 is 0, as in the UPDATE.
                                SQL += "," & 0
                                ' J0017 is offset 6 divided by 100000, as in the UPDATE; for
                                ' example "500000" becomes 5.
                                SQL += "," & If(Div = 19, Val(基本デ1(6)) / 100000,
                                                 If(Div = 20, Val(基本デ1(15)) / 100000,
                                                  If(Div = 21, Val(基本デ1(24)) / 100000,
                                                   If(Div = 22, Val(基本デ1(33)) / 100000,
                                                    If(Div = 23, Val(基本デ1(42)) / 100000,
                                                     If(Div = 24, Val(基本デ1(51)) / 100000,
                                                      If(Div = 25, Val(基本デ1(60)) / 100000,
                                                       If(Div = 26, Val(基本デ2(6)) / 100000,
                                                        If(Div = 27, Val(基本デ2(15)) / 100000,
                                                         If(Div = 28, Val(基本デ3(6)) / 100000,
                                                          If(Div = 29, Val(基本デ3(15)) / 100000,
                                                           If(Div = 30, Val(基本デ3(24)) / 100000,
                                                            If(Div = 31, Val(基本デ3(33)) / 100000,
                                                             If(Div = 32, Val(基本デ3(42)) / 100000,
                                                              If(Div = 33, Val(基本デ3(51)) / 100000,
                                                               If(Div = 34, Val(基本デ3(60)) / 100000,
                                                                If(Div = 35, Val(基本デ4(6)) / 100000,
                                                                 If(Div = 36, Val(基本デ4(15)) / 100000, 0))))))))))))))))))
                                ' J0018, offset 7, matching the UPDATE.
                                SQL += "," & If(Div = 19, Val(基本デ1(7)),
                                                 If(Div = 20, Val(基本デ1(16)),
                                                  If(Div = 21, Val(基本デ1(25)),
                                                   If(Div = 22, Val(基本デ1(34)),
                                                    If(Div = 23, Val(基本デ1(43)),
                                                     If(Div = 24, Val(基本デ1(52)),
                                                      If(Div = 25, Val(基本デ1(61)),
                                                       If(Div = 26, Val(基本デ2(7)),
                                                        If(Div = 27, Val(基本デ2(16)),
                                                         If(Div = 28, Val(基本デ3(7)),
                                                          If(Div = 29, Val(基本デ3(16)),
                                                           If(Div = 30, Val(基本デ3(25)),
                                                            If(Div = 31, Val(基本デ3(34)),
                                                             If(Div = 32, Val(基本デ3(43)),
                                                              If(Div = 33, Val(基本デ3(52)),
                                                               If(Div = 34, Val(基本デ3(61)),
                                                                If(Div = 35, Val(基本デ4(7)),
                                                                 If(Div = 36, Val(基本デ4(16)), 0))))))))))))))))))
                                ' J0019, offset 8, matching the UPDATE.
                                SQL += "," & If(Div = 19, Val(基本デ1(8)),
                                                 If(Div = 20, Val(基本デ1(17)),
                                                  If(Div = 21, Val(基本デ1(26)),
                                                   If(Div = 22, Val(基本デ1(35)),
                                                    If(Div = 23, Val(基本デ1(44)),
                                                     If(Div = 24, Val(基本デ1(53)),
                                                      If(Div = 25, Val(基本デ1(62)),
                                                       If(Div = 26, Val(基本デ2(8)),
                                                        If(Div = 27, Val(基本デ2(17)),
                                                         If(Div = 28, Val(基本デ3(8)),
                                                          If(Div = 29, Val(基本デ3(17)),
                                                           If(Div = 30, Val(基本デ3(26)),
                                                            If(Div = 31, Val(基本デ3(35)),
                                                             If(Div = 32, Val(基本デ3(44)),
                                                              If(Div = 33, Val(基本デ3(53)),
                                                               If(Div = 34, Val(基本デ3(62)),
                                                                If(Div = 35, Val(基本デ4(8)),
                                                                 If(Div = 36, Val(基本デ4(17)), 0))))))))))))))))))
                                ' New rows also start with SEL 0.
                                SQL += "," & 0
                                ' CDATE is today's date, in the same text form the UPDATE uses.
                                SQL += ", '" & Date.Today & "'"
                                SQL += ")"
                                ' The INSERT's return value is ignored, so only an exception stops
                                ' the run at this point.
                                dbj.ExecuteSql5(SQL)
                            End If
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            ' Any exception, whether from parsing a year, indexing a short array or running SQL,
            ' is rethrown with the method name in front and the original kept as the inner
            ' exception. Rows written before the failure stay as they are, since nothing here
            ' undoes them.
            Throw New Exception("DJIY07046F12 " & ex.Message, ex)
        End Try

        ' Reached only when both loops finish without an exception, including the case where no
        ' record qualified.
        DJIY07046F12 = True

    End Function

    ''' <summary>
    ''' Prepares text to sit between single quotes in the SQL by doubling each quote, so "O'Neil"
    ''' becomes "O''Neil". Callers add the surrounding quotes themselves.
    ''' </summary>
    Private Shared Function SqlTextLiteral(ByVal value As String) As String
        ' A missing value comes back as an empty string rather than failing on Replace, so it is
        ' written as ''.
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

End Class
