' Copies records of one report form from the two-dimensional string array JISYFDW2 into the table
' JISY08F21F, writing one table row per qualifying array row for each of fifteen classes. The
' single method runs classes 1 to 15 in an outer loop and array rows in an inner loop. It keeps
' rows whose column 7 reads Y07021FZ, whose column 3 reads 01 and whose derived start date falls
' in the caller's range. For each class it picks one ten-field block, either from the row's own
' columns 8 to 87 or from two companion records fetched through ワーク参照1. Each pick becomes an
' UPDATE keyed on a computed check key and, when that reports nothing changed, an INSERT with the
' same values, so a rerun rewrites rows instead of adding them. JISYFDW2, ワーク有, ワーク参照1, Refer and
' dbj are members of the class, and JISYFDW2 must already hold the loaded rows or the method
' returns False at once.
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns True after all classes and rows have been processed, and False only when JISYFDW2 is
    ''' Nothing; any failure inside is rethrown, so callers see an exception rather than False.
    ''' g開始年度 and g終了年度 are compared as text with the start date's text form. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ goes
    ''' through Integer.Parse for the TCD column, so non-numeric text fails on the first matching
    ''' row.
    ''' </summary>
    Public Function DJIY07021FZ11(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Stays False until the Try block finishes; the Catch always rethrows, so no path returns
        ' it as False.
        Dim fc As Boolean = False
        Dim sql As String
        Try
            ' Receives a Date from Date.Parse but is a String, so it holds the date's text form in
            ' the current culture. That text is what is compared with the range arguments and
            ' written into NENDO.
            Dim g基準日 As String
            ' With no array there is nothing to copy, and the GetLength call below would fail on
            ' Nothing.
            If JISYFDW2 Is Nothing Then Return False
            sql = ""
            ' Outer loop over class numbers 1 to 15. Each qualifying array row is visited once per
            ' class, so one row can produce up to fifteen table rows, told apart by DIV and by the
            ' last two digits of the check key.
            For d As Integer = 1 To 15
                ' Walks the second dimension, so the array is addressed as JISYFDW2(column, row)
                ' throughout.
                For r = 0 To JISYFDW2.GetLength(1) - 1
                    ' A missing or empty column 0 ends the data. The scan stops at the first such
                    ' row, and later rows are never read even if they are filled.
                    If JISYFDW2(0, r) Is Nothing OrElse JISYFDW2(0, r) = "" Then Exit For
                    ' Copies columns 8 through 87 of the row into an 80-element array, so gJ(k) is
                    ' JISYFDW2(8 + k, r). Classes 1 to 7 use blocks starting at gJ(0), gJ(10) up
                    ' to gJ(60), which are columns 8, 18 up to 68. The array needs at least 88
                    ' columns or this line throws.
                    Dim gJ As String() = {JISYFDW2(8, r), JISYFDW2(9, r), JISYFDW2(10, r), JISYFDW2(11, r), JISYFDW2(12, r), JISYFDW2(13, r), JISYFDW2(14, r), JISYFDW2(15, r), JISYFDW2(16, r), JISYFDW2(17, r),
                                      JISYFDW2(18, r), JISYFDW2(19, r), JISYFDW2(20, r), JISYFDW2(21, r), JISYFDW2(22, r), JISYFDW2(23, r), JISYFDW2(24, r), JISYFDW2(25, r), JISYFDW2(26, r), JISYFDW2(27, r),
                                      JISYFDW2(28, r), JISYFDW2(29, r), JISYFDW2(30, r), JISYFDW2(31, r), JISYFDW2(32, r), JISYFDW2(33, r), JISYFDW2(34, r), JISYFDW2(35, r), JISYFDW2(36, r), JISYFDW2(37, r),
                                      JISYFDW2(38, r), JISYFDW2(39, r), JISYFDW2(40, r), JISYFDW2(41, r), JISYFDW2(42, r), JISYFDW2(43, r), JISYFDW2(44, r), JISYFDW2(45, r), JISYFDW2(46, r), JISYFDW2(47, r),
                                      JISYFDW2(48, r), JISYFDW2(49, r), JISYFDW2(50, r), JISYFDW2(51, r), JISYFDW2(52, r), JISYFDW2(53, r), JISYFDW2(54, r), JISYFDW2(55, r), JISYFDW2(56, r), JISYFDW2(57, r),
                                      JISYFDW2(58, r), JISYFDW2(59, r), JISYFDW2(60, r), JISYFDW2(61, r), JISYFDW2(62, r), JISYFDW2(63, r), JISYFDW2(64, r), JISYFDW2(65, r), JISYFDW2(66, r), JISYFDW2(67, r),
                                      JISYFDW2(68, r), JISYFDW2(69, r), JISYFDW2(70, r), JISYFDW2(71, r), JISYFDW2(72, r), JISYFDW2(73, r), JISYFDW2(74, r), JISYFDW2(75, r), JISYFDW2(76, r), JISYFDW2(77, r),
                                      JISYFDW2(78, r), JISYFDW2(79, r), JISYFDW2(80, r), JISYFDW2(81, r), JISYFDW2(82, r), JISYFDW2(83, r), JISYFDW2(84, r), JISYFDW2(85, r), JISYFDW2(86, r), JISYFDW2(87, r)}
                    ' Builds an eight-digit date text from the two-digit year in column 0. For
                    ' example, 23 becomes 2023 and then 20230101. Val gives 0 for text that does
                    ' not start with a number, which yields 20000101.
                    Dim nendo As String
                    nendo = (Val(JISYFDW2(0, r)) + 2000).ToString("0000") & "0101"
                    ' Splits the eight digits into year, month and day with slashes, so 20230101
                    ' is parsed as 2023/01/01, the first of January.
                    g基準日 = Date.Parse(nendo.Substring(0, 4) & "/" & nendo.Substring(4, 2) & "/" & nendo.Substring(6, 2))
                    ' Only rows of form Y07021FZ with 01 in column 3 are copied, and only when the
                    ' start date lies inside the caller's bounds. The bounds test compares strings
                    ' character by character against g基準日's text form.
                    If JISYFDW2(7, r) = "Y07021FZ" And JISYFDW2(3, r) = "01" And g基準日 >= g開始年度 And g基準日 <= g終了年度 Then
                        ' 分類 holds the class number d as text; tests such as 分類 = 1 below convert
                        ' it back to a number before comparing.
                        Dim gﾄﾄﾞｳﾌｹﾝ, 分類, チェックキー As String
                        ' Fields of the REC=02 and REC=03 companion records; they are fetched
                        ' again for each class and row.
                        Dim sI As String()
                        Dim sJ As String()
                        Dim sK As String
                        ' The check key is built from five parts: the four-digit year, six zeros,
                        ' the prefecture argument as passed, the column 2 code padded to three
                        ' digits and the class padded to two. Year 2023, prefecture 13, code 5 and
                        ' class 3 give 20230000001300503. The UPDATE's WHERE uses nothing else, so
                        ' every row with that key is rewritten.
                        gﾄﾄﾞｳﾌｹﾝ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        分類 = d
                        チェックキー = Date.Parse(g基準日).ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝ & Val(JISYFDW2(2, r)).ToString("000") & Integer.Parse(分類).ToString("00")
                        ' Rows are written only when ワーク有 returns True for the column 2 code with
                        ' 保険者マスタ, HCD and SEL=1. Otherwise this class of this row is skipped
                        ' without any error.
                        If ワーク有(JISYFDW2(2, r), "保険者マスタ", "HCD", "SEL=1") Then
                            ' Fetches the REC=02 record with the same NENDO, TCD and HCD values as
                            ' this row, passing r + 1 as the last argument. Its elements feed
                            ' classes 8 to 14 through blocks starting at 0, 10 up to 60.
                            sI = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07021FZ AND REC=02 AND NENDO=" & JISYFDW2(0, r) & " AND TCD=" & JISYFDW2(1, r) & " AND HCD=" & JISYFDW2(2, r), r + 1)
                            ' Fetches the REC=03 record the same way; only its first block,
                            ' elements 0 to 9, is read, by class 15. Both lookups run for every
                            ' class, including classes 1 to 7, which never read them.
                            sJ = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07021FZ AND REC=03 AND NENDO=" & JISYFDW2(0, r) & " AND TCD=" & JISYFDW2(1, r) & " AND HCD=" & JISYFDW2(2, r), r + 1)
                            ' sK is the untrimmed code field of the chosen block: class 1 takes
                            ' gJ(0), class 7 gJ(60), class 8 sI(0), class 14 sI(60) and class 15
                            ' sJ(0). VB's If operator evaluates only the selected branch, so sI
                            ' and sJ are indexed only for classes 8 to 15. The blank fallback is
                            ' never reached because d runs from 1 to 15.
                            sK = If(分類 = 1, gJ(0),
                                    If(分類 = 2, gJ(10),
                                    If(分類 = 3, gJ(20),
                                    If(分類 = 4, gJ(30),
                                    If(分類 = 5, gJ(40),
                                    If(分類 = 6, gJ(50),
                                    If(分類 = 7, gJ(60),
                                    If(分類 = 8, sI(0),
                                    If(分類 = 9, sI(10),
                                    If(分類 = 10, sI(20),
                                    If(分類 = 11, sI(30),
                                    If(分類 = 12, sI(40),
                                    If(分類 = 13, sI(50),
                                    If(分類 = 14, sI(60),
                                    If(分類 = 15, sJ(0), " ")))))))))))))))
                            ' Starts the UPDATE. Each text value below is quoted with its embedded
                            ' single quotes doubled, and numeric values are appended without
                            ' quotes.
                            sql = ""
                            sql += "UPDATE JISY08F21F"
                            sql += "   SET "
                            ' NENDO receives the full start date text, not the two-digit year from
                            ' column 0.
                            sql += "NENDO = '" & g基準日 & "'"
                            sql += ",TUKI = null"
                            ' TCD comes from the caller's prefecture argument, not from column 1,
                            ' although column 1 is used as TCD in the companion lookups above.
                            sql += ",TCD = " & Integer.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
                            ' The column 2 code is padded to three digits but appended without
                            ' quotes, so it forms a numeric literal such as 005.
                            sql += ",HCD = " & Val(JISYFDW2(2, r)).ToString("000")
                            ' DIV stores the class number, the same value that fills the last two
                            ' digits of the check key.
                            sql += ",DIV = " & d
                            sql += ",CHKKEY = '" & Replace(チェックキー, "'", "''") & "'"
                            ' J0001 repeats the block selection that produced sK, then trims it. A
                            ' change to the block layout has to be made in this chain, in sK's
                            ' chain and in both copies inside the INSERT.
                            sql += ",J0001 = '" & Replace(If(分類 = 1, gJ(0),
                                                   If(分類 = 2, gJ(10),
                                                   If(分類 = 3, gJ(20),
                                                   If(分類 = 4, gJ(30),
                                                   If(分類 = 5, gJ(40),
                                                   If(分類 = 6, gJ(50),
                                                   If(分類 = 7, gJ(60),
                                                   If(分類 = 8, sI(0),
                                                   If(分類 = 9, sI(10),
                                                   If(分類 = 10, sI(20),
                                                   If(分類 = 11, sI(30),
                                                   If(分類 = 12, sI(40),
                                                   If(分類 = 13, sI(50),
                                                   If(分類 = 14, sI(60),
                                                   If(分類 = 15, sJ(0), " "))))))))))))))).Trim, "'", "''") & "'"
                            ' J0002 to J0004 are the two-character pieces at offsets 0, 2 and
                            ' 4 of the untrimmed sK, each then trimmed; "010203" gives "01",
                            ' "02" and "03". A non-blank sK shorter than six characters gives
                            ' shorter or empty pieces.
                            sql += ",J0002 = '" & If(sK.Trim <> "", Replace(Mid(sK, 1, 2).Trim, "'", "''"), "") & "'"
                            sql += ",J0003 = '" & If(sK.Trim <> "", Replace(Mid(sK, 3, 2).Trim, "'", "''"), "") & "'"
                            sql += ",J0004 = '" & If(sK.Trim <> "", Replace(Mid(sK, 5, 2).Trim, "'", "''"), "") & "'"
                            ' nendo is always eight characters here, so only a blank sK leaves the
                            ' name empty.
                            If nendo.Trim <> "" And sK.Trim <> "" Then
                                ' J0010 is the 中名称 value that Refer returns from 附表事業名 for this
                                ' start date, 区分 2 and the trimmed code. The result's quotes are
                                ' doubled before it is embedded.
                                sql += ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & g基準日 & "' AND 区分=2 AND CD='" & Replace(sK.Trim, "'", "''") & "'"), "'", "''") & "'"
                            Else
                                ' A blank code gets an empty name and no lookup is made.
                                sql += ",J0010 = ''"
                            End If
                            ' J0011 to J0019 take elements 1 to 9 of the chosen block through Val,
                            ' which reads a leading number and gives 0 otherwise. For class 2
                            ' these are gJ(11) to gJ(19), which are columns 19 to 27.
                            sql += ",J0011 = " & If(分類 = 1, Val(gJ(1)),
                                                   If(分類 = 2, Val(gJ(11)),
                                                   If(分類 = 3, Val(gJ(21)),
                                                   If(分類 = 4, Val(gJ(31)),
                                                   If(分類 = 5, Val(gJ(41)),
                                                   If(分類 = 6, Val(gJ(51)),
                                                   If(分類 = 7, Val(gJ(61)),
                                                   If(分類 = 8, Val(sI(1)),
                                                   If(分類 = 9, Val(sI(11)),
                                                   If(分類 = 10, Val(sI(21)),
                                                   If(分類 = 11, Val(sI(31)),
                                                   If(分類 = 12, Val(sI(41)),
                                                   If(分類 = 13, Val(sI(51)),
                                                   If(分類 = 14, Val(sI(61)),
                                                   If(分類 = 15, Val(sJ(1)), 0)))))))))))))))
                            ' Element 2 of the block, for example sI(12) for class 9.
                            sql += ",J0012 = " & If(分類 = 1, Val(gJ(2)),
                                                   If(分類 = 2, Val(gJ(12)),
                                                   If(分類 = 3, Val(gJ(22)),
                                                   If(分類 = 4, Val(gJ(32)),
                                                   If(分類 = 5, Val(gJ(42)),
                                                   If(分類 = 6, Val(gJ(52)),
                                                   If(分類 = 7, Val(gJ(62)),
                                                   If(分類 = 8, Val(sI(2)),
                                                   If(分類 = 9, Val(sI(12)),
                                                   If(分類 = 10, Val(sI(22)),
                                                   If(分類 = 11, Val(sI(32)),
                                                   If(分類 = 12, Val(sI(42)),
                                                   If(分類 = 13, Val(sI(52)),
                                                   If(分類 = 14, Val(sI(62)),
                                                   If(分類 = 15, Val(sJ(2)), 0)))))))))))))))
                            ' Element 3 of the block, for example gJ(23) for class 3, which is
                            ' column 31.
                            sql += ",J0013 = " & If(分類 = 1, Val(gJ(3)),
                                                   If(分類 = 2, Val(gJ(13)),
                                                   If(分類 = 3, Val(gJ(23)),
                                                   If(分類 = 4, Val(gJ(33)),
                                                   If(分類 = 5, Val(gJ(43)),
                                                   If(分類 = 6, Val(gJ(53)),
                                                   If(分類 = 7, Val(gJ(63)),
                                                   If(分類 = 8, Val(sI(3)),
                                                   If(分類 = 9, Val(sI(13)),
                                                   If(分類 = 10, Val(sI(23)),
                                                   If(分類 = 11, Val(sI(33)),
                                                   If(分類 = 12, Val(sI(43)),
                                                   If(分類 = 13, Val(sI(53)),
                                                   If(分類 = 14, Val(sI(63)),
                                                   If(分類 = 15, Val(sJ(3)), 0)))))))))))))))
                            ' Element 4 of the block, for example gJ(34) for class 4, which is
                            ' column 42.
                            sql += ",J0014 = " & If(分類 = 1, Val(gJ(4)),
                                                   If(分類 = 2, Val(gJ(14)),
                                                   If(分類 = 3, Val(gJ(24)),
                                                   If(分類 = 4, Val(gJ(34)),
                                                   If(分類 = 5, Val(gJ(44)),
                                                   If(分類 = 6, Val(gJ(54)),
                                                   If(分類 = 7, Val(gJ(64)),
                                                   If(分類 = 8, Val(sI(4)),
                                                   If(分類 = 9, Val(sI(14)),
                                                   If(分類 = 10, Val(sI(24)),
                                                   If(分類 = 11, Val(sI(34)),
                                                   If(分類 = 12, Val(sI(44)),
                                                   If(分類 = 13, Val(sI(54)),
                                                   If(分類 = 14, Val(sI(64)),
                                                   If(分類 = 15, Val(sJ(4)), 0)))))))))))))))
                            ' Element 5 of the block, for example sJ(5) for class 15.
                            sql += ",J0015 = " & If(分類 = 1, Val(gJ(5)),
                                                   If(分類 = 2, Val(gJ(15)),
                                                   If(分類 = 3, Val(gJ(25)),
                                                   If(分類 = 4, Val(gJ(35)),
                                                   If(分類 = 5, Val(gJ(45)),
                                                   If(分類 = 6, Val(gJ(55)),
                                                   If(分類 = 7, Val(gJ(65)),
                                                   If(分類 = 8, Val(sI(5)),
                                                   If(分類 = 9, Val(sI(15)),
                                                   If(分類 = 10, Val(sI(25)),
                                                   If(分類 = 11, Val(sI(35)),
                                                   If(分類 = 12, Val(sI(45)),
                                                   If(分類 = 13, Val(sI(55)),
                                                   If(分類 = 14, Val(sI(65)),
                                                   If(分類 = 15, Val(sJ(5)), 0)))))))))))))))
                            ' Element 6 of the block, for example sI(66) for class 14.
                            sql += ",J0016 = " & If(分類 = 1, Val(gJ(6)),
                                                   If(分類 = 2, Val(gJ(16)),
                                                   If(分類 = 3, Val(gJ(26)),
                                                   If(分類 = 4, Val(gJ(36)),
                                                   If(分類 = 5, Val(gJ(46)),
                                                   If(分類 = 6, Val(gJ(56)),
                                                   If(分類 = 7, Val(gJ(66)),
                                                   If(分類 = 8, Val(sI(6)),
                                                   If(分類 = 9, Val(sI(16)),
                                                   If(分類 = 10, Val(sI(26)),
                                                   If(分類 = 11, Val(sI(36)),
                                                   If(分類 = 12, Val(sI(46)),
                                                   If(分類 = 13, Val(sI(56)),
                                                   If(分類 = 14, Val(sI(66)),
                                                   If(分類 = 15, Val(sJ(6)), 0)))))))))))))))
                            ' J0017 is the only scaled field: element 7 is divided by 100000, so a
                            ' stored 1234567 is written as 12.34567 and 0 stays 0. The quotient is
                            ' a Double, and its text form in the current culture becomes the SQL
                            ' literal.
                            sql += ",J0017 = " & If(分類 = 1, Val(gJ(7)) / 100000,
                                                   If(分類 = 2, Val(gJ(17)) / 100000,
                                                   If(分類 = 3, Val(gJ(27)) / 100000,
                                                   If(分類 = 4, Val(gJ(37)) / 100000,
                                                   If(分類 = 5, Val(gJ(47)) / 100000,
                                                   If(分類 = 6, Val(gJ(57)) / 100000,
                                                   If(分類 = 7, Val(gJ(67)) / 100000,
                                                   If(分類 = 8, Val(sI(7)) / 100000,
                                                   If(分類 = 9, Val(sI(17)) / 100000,
                                                   If(分類 = 10, Val(sI(27)) / 100000,
                                                   If(分類 = 11, Val(sI(37)) / 100000,
                                                   If(分類 = 12, Val(sI(47)) / 100000,
                                                   If(分類 = 13, Val(sI(57)) / 100000,
                                                   If(分類 = 14, Val(sI(67)) / 100000,
                                                   If(分類 = 15, Val(sJ(7)) / 100000, 0)))))))))))))))
                            ' Element 8 of the block, for example gJ(68) for class 7, which is
                            ' column 76.
                            sql += ",J0018 = " & If(分類 = 1, Val(gJ(8)),
                                                   If(分類 = 2, Val(gJ(18)),
                                                   If(分類 = 3, Val(gJ(28)),
                                                   If(分類 = 4, Val(gJ(38)),
                                                   If(分類 = 5, Val(gJ(48)),
                                                   If(分類 = 6, Val(gJ(58)),
                                                   If(分類 = 7, Val(gJ(68)),
                                                   If(分類 = 8, Val(sI(8)),
                                                   If(分類 = 9, Val(sI(18)),
                                                   If(分類 = 10, Val(sI(28)),
                                                   If(分類 = 11, Val(sI(38)),
                                                   If(分類 = 12, Val(sI(48)),
                                                   If(分類 = 13, Val(sI(58)),
                                                   If(分類 = 14, Val(sI(68)),
                                                   If(分類 = 15, Val(sJ(8)), 0)))))))))))))))
                            ' Element 9 closes the ten-field block; the next class's block starts
                            ' at the following index.
                            sql += ",J0019 = " & If(分類 = 1, Val(gJ(9)),
                                                   If(分類 = 2, Val(gJ(19)),
                                                   If(分類 = 3, Val(gJ(29)),
                                                   If(分類 = 4, Val(gJ(39)),
                                                   If(分類 = 5, Val(gJ(49)),
                                                   If(分類 = 6, Val(gJ(59)),
                                                   If(分類 = 7, Val(gJ(69)),
                                                   If(分類 = 8, Val(sI(9)),
                                                   If(分類 = 9, Val(sI(19)),
                                                   If(分類 = 10, Val(sI(29)),
                                                   If(分類 = 11, Val(sI(39)),
                                                   If(分類 = 12, Val(sI(49)),
                                                   If(分類 = 13, Val(sI(59)),
                                                   If(分類 = 14, Val(sI(69)),
                                                   If(分類 = 15, Val(sJ(9)), 0)))))))))))))))
                            ' SEL is reset to 0 on every write, both here and in the INSERT.
                            sql += ",SEL = 0"
                            ' Today's date is written as quoted text in the current culture's
                            ' format.
                            sql += ",CDATE = '" & Date.Today & "'"
                            sql += " WHERE "
                            ' The row is found by the check key alone, and the new key equals the
                            ' old one, so an update never moves a row to another key.
                            sql += "CHKKEY = '" & Replace(チェックキー, "'", "''") & "'"
                            ' The result of ExecuteSql5 goes through CInt. Zero or less is taken
                            ' to mean no row had the key, and the same values are then inserted
                            ' instead.
                            If CInt(dbj.ExecuteSql5(sql)) <= 0 Then
                                sql = ""
                                ' The column list must stay in the same order as the VALUES below,
                                ' which follow the UPDATE's SET clause field for field.
                                sql += "Insert Into JISY08F21F"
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
                                ' Values start with NENDO as date text, then TUKI null, then TCD,
                                ' HCD and DIV without quotes, built the same way as in the UPDATE.
                                sql += " '" & g基準日 & "'"
                                sql += ", null"
                                sql += "," & Integer.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
                                sql += "," & Val(JISYFDW2(2, r)).ToString("000")
                                sql += "," & d
                                ' Same check key as the UPDATE's WHERE, so a later run finds this
                                ' row and updates it.
                                sql += ",'" & Replace(チェックキー, "'", "''") & "'"
                                ' Same trimmed code as J0001 in the UPDATE.
                                sql += ", '" & Replace(If(分類 = 1, gJ(0),
                                                   If(分類 = 2, gJ(10),
                                                   If(分類 = 3, gJ(20),
                                                   If(分類 = 4, gJ(30),
                                                   If(分類 = 5, gJ(40),
                                                   If(分類 = 6, gJ(50),
                                                   If(分類 = 7, gJ(60),
                                                   If(分類 = 8, sI(0),
                                                   If(分類 = 9, sI(10),
                                                   If(分類 = 10, sI(20),
                                                   If(分類 = 11, sI(30),
                                                   If(分類 = 12, sI(40),
                                                   If(分類 = 13, sI(50),
                                                   If(分類 = 14, sI(60),
                                                   If(分類 = 15, sJ(0), " "))))))))))))))).Trim, "'", "''") & "'"
                                ' Same two-character pieces as J0002 to J0004 in the UPDATE.
                                sql += ",'" & If(sK.Trim <> "", Replace(Mid(sK, 1, 2).Trim, "'", "''"), "") & "'"
                                sql += ",'" & If(sK.Trim <> "", Replace(Mid(sK, 3, 2).Trim, "'", "''"), "") & "'"
                                sql += ",'" & If(sK.Trim <> "", Replace(Mid(sK, 5, 2).Trim, "'", "''"), "") & "'"
                                ' The name lookup is repeated for the insert with the same
                                ' arguments as for J0010 in the UPDATE.
                                If nendo.Trim <> "" And sK.Trim <> "" Then
                                    sql += ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & g基準日 & "' AND 区分=2 AND CD='" & Replace(sK.Trim, "'", "''") & "'"), "'", "''") & "'"
                                Else
                                    sql += ",''"
                                End If
                                ' J0011 to J0019 repeat the UPDATE's selections in the same order,
                                ' block elements 1 to 9.
                                sql += "," & If(分類 = 1, Val(gJ(1)),
                                                   If(分類 = 2, Val(gJ(11)),
                                                   If(分類 = 3, Val(gJ(21)),
                                                   If(分類 = 4, Val(gJ(31)),
                                                   If(分類 = 5, Val(gJ(41)),
                                                   If(分類 = 6, Val(gJ(51)),
                                                   If(分類 = 7, Val(gJ(61)),
                                                   If(分類 = 8, Val(sI(1)),
                                                   If(分類 = 9, Val(sI(11)),
                                                   If(分類 = 10, Val(sI(21)),
                                                   If(分類 = 11, Val(sI(31)),
                                                   If(分類 = 12, Val(sI(41)),
                                                   If(分類 = 13, Val(sI(51)),
                                                   If(分類 = 14, Val(sI(61)),
                                                   If(分類 = 15, Val(sJ(1)), 0)))))))))))))))
                                sql += "," & If(分類 = 1, Val(gJ(2)),
                                                   If(分類 = 2, Val(gJ(12)),
                                                   If(分類 = 3, Val(gJ(22)),
                                                   If(分類 = 4, Val(gJ(32)),
                                                   If(分類 = 5, Val(gJ(42)),
                                                   If(分類 = 6, Val(gJ(52)),
                                                   If(分類 = 7, Val(gJ(62)),
                                                   If(分類 = 8, Val(sI(2)),
                                                   If(分類 = 9, Val(sI(12)),
                                                   If(分類 = 10, Val(sI(22)),
                                                   If(分類 = 11, Val(sI(32)),
                                                   If(分類 = 12, Val(sI(42)),
                                                   If(分類 = 13, Val(sI(52)),
                                                   If(分類 = 14, Val(sI(62)),
                                                   If(分類 = 15, Val(sJ(2)), 0)))))))))))))))
                                sql += "," & If(分類 = 1, Val(gJ(3)),
                                                   If(分類 = 2, Val(gJ(13)),
                                                   If(分類 = 3, Val(gJ(23)),
                                                   If(分類 = 4, Val(gJ(33)),
                                                   If(分類 = 5, Val(gJ(43)),
                                                   If(分類 = 6, Val(gJ(53)),
                                                   If(分類 = 7, Val(gJ(63)),
                                                   If(分類 = 8, Val(sI(3)),
                                                   If(分類 = 9, Val(sI(13)),
                                                   If(分類 = 10, Val(sI(23)),
                                                   If(分類 = 11, Val(sI(33)),
                                                   If(分類 = 12, Val(sI(43)),
                                                   If(分類 = 13, Val(sI(53)),
                                                   If(分類 = 14, Val(sI(63)),
                                                   If(分類 = 15, Val(sJ(3)), 0)))))))))))))))
                                sql += "," & If(分類 = 1, Val(gJ(4)),
                                                   If(分類 = 2, Val(gJ(14)),
                                                   If(分類 = 3, Val(gJ(24)),
                                                   If(分類 = 4, Val(gJ(34)),
                                                   If(分類 = 5, Val(gJ(44)),
                                                   If(分類 = 6, Val(gJ(54)),
                                                   If(分類 = 7, Val(gJ(64)),
                                                   If(分類 = 8, Val(sI(4)),
                                                   If(分類 = 9, Val(sI(14)),
                                                   If(分類 = 10, Val(sI(24)),
                                                   If(分類 = 11, Val(sI(34)),
                                                   If(分類 = 12, Val(sI(44)),
                                                   If(分類 = 13, Val(sI(54)),
                                                   If(分類 = 14, Val(sI(64)),
                                                   If(分類 = 15, Val(sJ(4)), 0)))))))))))))))
                                sql += "," & If(分類 = 1, Val(gJ(5)),
                                                   If(分類 = 2, Val(gJ(15)),
                                                   If(分類 = 3, Val(gJ(25)),
                                                   If(分類 = 4, Val(gJ(35)),
                                                   If(分類 = 5, Val(gJ(45)),
                                                   If(分類 = 6, Val(gJ(55)),
                                                   If(分類 = 7, Val(gJ(65)),
                                                   If(分類 = 8, Val(sI(5)),
                                                   If(分類 = 9, Val(sI(15)),
                                                   If(分類 = 10, Val(sI(25)),
                                                   If(分類 = 11, Val(sI(35)),
                                                   If(分類 = 12, Val(sI(45)),
                                                   If(分類 = 13, Val(sI(55)),
                                                   If(分類 = 14, Val(sI(65)),
                                                   If(分類 = 15, Val(sJ(5)), 0)))))))))))))))
                                sql += "," & If(分類 = 1, Val(gJ(6)),
                                                   If(分類 = 2, Val(gJ(16)),
                                                   If(分類 = 3, Val(gJ(26)),
                                                   If(分類 = 4, Val(gJ(36)),
                                                   If(分類 = 5, Val(gJ(46)),
                                                   If(分類 = 6, Val(gJ(56)),
                                                   If(分類 = 7, Val(gJ(66)),
                                                   If(分類 = 8, Val(sI(6)),
                                                   If(分類 = 9, Val(sI(16)),
                                                   If(分類 = 10, Val(sI(26)),
                                                   If(分類 = 11, Val(sI(36)),
                                                   If(分類 = 12, Val(sI(46)),
                                                   If(分類 = 13, Val(sI(56)),
                                                   If(分類 = 14, Val(sI(66)),
                                                   If(分類 = 15, Val(sJ(6)), 0)))))))))))))))
                                ' Element 7 scaled by 100000, as in the UPDATE.
                                sql += "," & If(分類 = 1, Val(gJ(7)) / 100000,
                                                   If(分類 = 2, Val(gJ(17)) / 100000,
                                                   If(分類 = 3, Val(gJ(27)) / 100000,
                                                   If(分類 = 4, Val(gJ(37)) / 100000,
                                                   If(分類 = 5, Val(gJ(47)) / 100000,
                                                   If(分類 = 6, Val(gJ(57)) / 100000,
                                                   If(分類 = 7, Val(gJ(67)) / 100000,
                                                   If(分類 = 8, Val(sI(7)) / 100000,
                                                   If(分類 = 9, Val(sI(17)) / 100000,
                                                   If(分類 = 10, Val(sI(27)) / 100000,
                                                   If(分類 = 11, Val(sI(37)) / 100000,
                                                   If(分類 = 12, Val(sI(47)) / 100000,
                                                   If(分類 = 13, Val(sI(57)) / 100000,
                                                   If(分類 = 14, Val(sI(67)) / 100000,
                                                   If(分類 = 15, Val(sJ(7)) / 100000, 0)))))))))))))))
                                sql += "," & If(分類 = 1, Val(gJ(8)),
                                                   If(分類 = 2, Val(gJ(18)),
                                                   If(分類 = 3, Val(gJ(28)),
                                                   If(分類 = 4, Val(gJ(38)),
                                                   If(分類 = 5, Val(gJ(48)),
                                                   If(分類 = 6, Val(gJ(58)),
                                                   If(分類 = 7, Val(gJ(68)),
                                                   If(分類 = 8, Val(sI(8)),
                                                   If(分類 = 9, Val(sI(18)),
                                                   If(分類 = 10, Val(sI(28)),
                                                   If(分類 = 11, Val(sI(38)),
                                                   If(分類 = 12, Val(sI(48)),
                                                   If(分類 = 13, Val(sI(58)),
                                                   If(分類 = 14, Val(sI(68)),
                                                   If(分類 = 15, Val(sJ(8)), 0)))))))))))))))
                                sql += "," & If(分類 = 1, Val(gJ(9)),
                                                   If(分類 = 2, Val(gJ(19)),
                                                   If(分類 = 3, Val(gJ(29)),
                                                   If(分類 = 4, Val(gJ(39)),
                                                   If(分類 = 5, Val(gJ(49)),
                                                   If(分類 = 6, Val(gJ(59)),
                                                   If(分類 = 7, Val(gJ(69)),
                                                   If(分類 = 8, Val(sI(9)),
                                                   If(分類 = 9, Val(sI(19)),
                                                   If(分類 = 10, Val(sI(29)),
                                                   If(分類 = 11, Val(sI(39)),
                                                   If(分類 = 12, Val(sI(49)),
                                                   If(分類 = 13, Val(sI(59)),
                                                   If(分類 = 14, Val(sI(69)),
                                                   If(分類 = 15, Val(sJ(9)), 0)))))))))))))))
                                ' Inserted rows also start with SEL at 0.
                                sql += "," & "0"
                                ' Creation date as quoted text, in the same form as in the UPDATE.
                                sql += ", '" & Date.Today & "'"
                                sql += ")"
                                If CInt(dbj.ExecuteSql5(sql)) <= 0 Then
                                End If
                            End If
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            ' Wraps any failure, such as a parse error from Date.Parse or Integer.Parse or an
            ' index outside the array, with the method name before the message and the original as
            ' the inner exception. Statements already executed are not undone by this method.
            Throw New Exception("DJIY07021FZ11 " & ex.Message, ex)
        End Try
        ' Reached only when both loops complete, since the Catch always rethrows.
        fc = True
Exitpgoto:
        Return fc
    End Function
End Class
