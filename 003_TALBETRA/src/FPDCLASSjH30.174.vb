' Upserts one JISY08F111 row per qualifying REC 01 row of the two-dimensional JISYFDW2 array and
' per category 1 to 18, keyed by a composite CHKKEY string. The outer loop fixes the category, and
' the inner loop walks rows from index 0. For each REC 01 row in the year range whose insurer
' passes ワーク有, the method fetches the matching REC 02–04 values through ワーク参照1 and picks the
' category's group of ten values from F or one of those arrays. It tries an UPDATE through
' dbj.ExecuteSql5, and issues an INSERT only when that reports no row changed. Refer supplies the
' J0010 name from 附表事業名.
Option Strict Off
Option Explicit On

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Copies the Y07032F plan rows into JISY08F111, one row per fiscal year, insurer and category
    ''' 1–18. Each row is built from a REC=01 row and the REC 02–04 rows that belong to it. Returns
    ''' False only when JISYFDW2 is Nothing; otherwise it returns True or throws. This method opens
    ''' no transaction, so rows written before a failure are not undone here.
    ''' </summary>
    Public Function DJIY07032F11(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The function name holds the return value until the end. The only paths that return it
        ' unchanged are the Nothing check below and an exception, and the exception is rethrown
        ' rather than returned.
        DJIY07032F11 = False
        ' The Nothing check sits inside the Try as well, but it exits before any code that can
        ' throw, so it returns False without reaching the Catch.
        Try
            ' Without a loaded work table no SQL runs and the caller gets False.
            If JISYFDW2 Is Nothing Then
                ' Exit Function returns whatever the function name holds, so this keeps the result
                ' False before any row is read or any statement is sent.
                DJIY07032F11 = False
                ' Leaving here means no UPDATE or INSERT has run, so JISY08F111 is untouched when
                ' the caller sees False.
                Exit Function
            End If

            ' SQLcmd holds one statement at a time. It is reset to "" before the UPDATE and again
            ' before the INSERT, so text from one statement never leaks into the next.
            Dim SQLcmd As String = ""
            ' F(i) receives column i + 8 of the current row. The category selections read it in
            ' groups of ten: F(0)–F(9) for category 1, F(10)–F(19) for category 2, and so on up to
            ' F(60)–F(69) for category 7.
            Dim F(98) As String

            ' sDate is reassigned for every row before any test or SQL reads it, so a value from
            ' an earlier row is never reused.
            Dim sDate As String

            ' CHKKEY receives gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ exactly as passed. The TCD column pads it with Val
            ' and "00", but the key does not, so a code of "7" gives "07" in TCD and "7" inside
            ' the key.
            Dim CHKKEY As String
            ' vDIV is turned back into a number twice. Integer.Parse gives the two-digit category
            ' suffix of the key ("5" becomes "05"), and implicit conversion serves the equality
            ' tests in every selection chain.
            Dim vDIV As String
            ' vUnenNo is built only for rows that pass the form, REC and year test. The same
            ' string is written to CHKKEY and used as the UPDATE's WHERE value. With a
            ' two-character prefecture code it is 17 characters: four for the year, six zeros,
            ' two, three and two.
            Dim vUnenNo As String
            ' These arrays hold the values of the REC 02, 03 and 04 rows of the current insurer.
            ' They are fetched again on every visit to a row.
            Dim wServiceCd As String()
            ' The REC 03 array is indexed up to 69 when k is 16, so for categories 10 to 16 it
            ' must hold at least 70 entries.
            Dim wTeikyoShisetuCd As String()
            ' The REC 04 array is read at indexes 0–19 for categories 17 and 18, so it needs at
            ' least 20 entries then. The REC 02 array needs the same for categories 8 and 9.
            Dim wNinsyoushaCd As String()
            ' Holds the selected group code untrimmed; its slices feed J0002–J0004 and it is the
            ' key of the J0010 lookup.
            Dim wNinsyoushaNa As String

            ' The category loop is outside the row loop, so every REC 01 row is visited 18 times,
            ' once per category. Its insurer check and REC 02–04 lookups run again on each visit.
            For k As Integer = 1 To 18
                ' JISYFDW2 is indexed (column, row): the second dimension counts rows.
                For j As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' Rows must be contiguous from index 0. The first row with an empty or Nothing
                    ' column 0 ends the scan for this category, and rows after it are never read.
                    If JISYFDW2(0, j) Is Nothing OrElse JISYFDW2(0, j) = "" Then Exit For

                    ' Columns 8 through 87 are copied into F(0) to F(79), so every row reached
                    ' must have at least 88 columns or the copy throws and ends the run. The copy
                    ' runs for every row, including rows the test below filters out.
                    F(0) = JISYFDW2(8, j) : F(1) = JISYFDW2(9, j) : F(2) = JISYFDW2(10, j) : F(3) = JISYFDW2(11, j)
                    ' Columns 12–15 become offsets 4–7 of category 1, feeding J0014, J0015, J0016
                    ' and J0017. F(7) is the value later divided by 100000.
                    F(4) = JISYFDW2(12, j) : F(5) = JISYFDW2(13, j) : F(6) = JISYFDW2(14, j) : F(7) = JISYFDW2(15, j)
                    ' Columns 16 and 17 end category 1 (J0018, J0019). Column 18 starts category
                    ' 2, so F(10) is category 2's code and F(11) its J0011 value.
                    F(8) = JISYFDW2(16, j) : F(9) = JISYFDW2(17, j) : F(10) = JISYFDW2(18, j) : F(11) = JISYFDW2(19, j)
                    ' Columns 20–23 are offsets 2–5 of category 2, written to J0012 through J0015.
                    F(12) = JISYFDW2(20, j) : F(13) = JISYFDW2(21, j) : F(14) = JISYFDW2(22, j) : F(15) = JISYFDW2(23, j)
                    ' Columns 24–27 are offsets 6–9 of category 2. F(17) goes to J0017 after
                    ' scaling.
                    F(16) = JISYFDW2(24, j) : F(17) = JISYFDW2(25, j) : F(18) = JISYFDW2(26, j) : F(19) = JISYFDW2(27, j)
                    ' Column 28 starts category 3, so F(20) is that category's code, and
                    ' F(21)–F(23) feed J0011–J0013.
                    F(20) = JISYFDW2(28, j) : F(21) = JISYFDW2(29, j) : F(22) = JISYFDW2(30, j) : F(23) = JISYFDW2(31, j)
                    ' Columns 32–35 are category 3 offsets 4–7. F(27) is its scaled J0017 value.
                    F(24) = JISYFDW2(32, j) : F(25) = JISYFDW2(33, j) : F(26) = JISYFDW2(34, j) : F(27) = JISYFDW2(35, j)
                    ' Columns 36 and 37 end category 3. Column 38 starts category 4, whose code is
                    ' F(30).
                    F(28) = JISYFDW2(36, j) : F(29) = JISYFDW2(37, j) : F(30) = JISYFDW2(38, j) : F(31) = JISYFDW2(39, j)
                    ' Columns 40–43 are offsets 2–5 of category 4 (J0012–J0015).
                    F(32) = JISYFDW2(40, j) : F(33) = JISYFDW2(41, j) : F(34) = JISYFDW2(42, j) : F(35) = JISYFDW2(43, j)
                    ' Columns 44–47 are category 4 offsets 6–9, with F(37) scaled into J0017.
                    F(36) = JISYFDW2(44, j) : F(37) = JISYFDW2(45, j) : F(38) = JISYFDW2(46, j) : F(39) = JISYFDW2(47, j)
                    ' Column 48 begins category 5. F(40) is its code, and F(41)–F(43) feed
                    ' J0011–J0013.
                    F(40) = JISYFDW2(48, j) : F(41) = JISYFDW2(49, j) : F(42) = JISYFDW2(50, j) : F(43) = JISYFDW2(51, j)
                    ' Columns 52–55 are category 5 offsets 4–7. F(47) is divided by 100000 before
                    ' writing.
                    F(44) = JISYFDW2(52, j) : F(45) = JISYFDW2(53, j) : F(46) = JISYFDW2(54, j) : F(47) = JISYFDW2(55, j)
                    ' Columns 56 and 57 close category 5. Column 58 opens category 6, whose code
                    ' is F(50).
                    F(48) = JISYFDW2(56, j) : F(49) = JISYFDW2(57, j) : F(50) = JISYFDW2(58, j) : F(51) = JISYFDW2(59, j)
                    ' Columns 60–63 are offsets 2–5 of category 6.
                    F(52) = JISYFDW2(60, j) : F(53) = JISYFDW2(61, j) : F(54) = JISYFDW2(62, j) : F(55) = JISYFDW2(63, j)
                    ' Columns 64–67 are category 6 offsets 6–9, with F(57) scaled into J0017.
                    F(56) = JISYFDW2(64, j) : F(57) = JISYFDW2(65, j) : F(58) = JISYFDW2(66, j) : F(59) = JISYFDW2(67, j)
                    ' Column 68 starts category 7, the last category taken from the row itself.
                    ' F(60) is its code.
                    F(60) = JISYFDW2(68, j) : F(61) = JISYFDW2(69, j) : F(62) = JISYFDW2(70, j) : F(63) = JISYFDW2(71, j)
                    ' Columns 72–75 are category 7 offsets 4–7. F(67) is its scaled J0017 value.
                    F(64) = JISYFDW2(72, j) : F(65) = JISYFDW2(73, j) : F(66) = JISYFDW2(74, j) : F(67) = JISYFDW2(75, j)
                    ' F(68) and F(69), from columns 76 and 77, are the J0018 and J0019 values of
                    ' category 7, the highest F indexes any selection reads.
                    F(68) = JISYFDW2(76, j) : F(69) = JISYFDW2(77, j) : F(70) = JISYFDW2(78, j) : F(71) = JISYFDW2(79, j)
                    F(72) = JISYFDW2(80, j) : F(73) = JISYFDW2(81, j) : F(74) = JISYFDW2(82, j) : F(75) = JISYFDW2(83, j)
                    F(76) = JISYFDW2(84, j) : F(77) = JISYFDW2(85, j) : F(78) = JISYFDW2(86, j) : F(79) = JISYFDW2(87, j)

                    ' Column 0 holds a year offset from 2000, turned into the first day of that
                    ' year: "18" gives 2018 and "20180101". Val reads a non-numeric value as 0,
                    ' giving "20000101".
                    Dim wDate As String = (Val(JISYFDW2(0, j)) + 2000).ToString("0000") & "0101"
                    ' sDate is a String, so the parsed DateTime is stored as text in the current
                    ' culture's date format. That text is what the range test, NENDO and the 附表事業名
                    ' lookup all receive.
                    sDate = DateTime.Parse(wDate.Substring(0, 4) & "/" & wDate.Substring(4, 2) & "/" & wDate.Substring(6, 2))

                    ' Only REC 01 rows of form Y07032F are processed. The range test compares
                    ' strings, so g開始年度 and g終了年度 must be passed in the same text format as sDate
                    ' for the comparison to follow date order.
                    If JISYFDW2(7, j) = "Y07032F" And JISYFDW2(3, j) = "01" And sDate >= g開始年度 And sDate <= g終了年度 Then   '//年度内
                        ' vDIV holds k as text, "1" to "18". Option Strict Off lets it be compared
                        ' with the numbers in the selections below.
                        CHKKEY = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ : vDIV = k
                        ' For example, year 2018, "13", insurer "101" and k = 5 give
                        ' "20180000001310105". The insurer code goes into the key as three digits,
                        ' so "5" and "005" give the same key.
                        vUnenNo = DateTime.Parse(sDate).ToString("yyyy") & "000000" & CHKKEY & Val(JISYFDW2(2, j)).ToString("000") & Integer.Parse(vDIV).ToString("00")

                        ' An insurer rejected by ワーク有 against 保険者マスタ with SEL=1 is skipped for
                        ' every category.
                        If ワーク有(JISYFDW2(2, j), "保険者マスタ", "HCD", "SEL=1") = True Then
                            '下段を抽出
                            wServiceCd = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07032F AND REC=02 AND NENDO=" & JISYFDW2(0, j) & _
                                                                                " AND TCD=" & JISYFDW2(1, j) & _
                                                                                " AND HCD=" & JISYFDW2(2, j), j + 1)
                            ' The REC 02, 03 and 04 rows are looked up with the NENDO, TCD and HCD
                            ' of this REC 01 row, passing j + 1. Categories 8–9 read wServiceCd
                            ' (REC 02), 10–16 read wTeikyoShisetuCd (REC 03), and 17–18 read
                            ' wNinsyoushaCd (REC 04).
                            wTeikyoShisetuCd = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07032F AND REC=03 AND NENDO=" & JISYFDW2(0, j) & _
                                                                                " AND TCD=" & JISYFDW2(1, j) & _
                                                                                " AND HCD=" & JISYFDW2(2, j), j + 1)
                            ' Each of the three filters splices columns 0, 1 and 2 into the
                            ' condition text without quotes. NENDO here is therefore the raw year
                            ' offset from column 0, such as "18", not the date text in sDate that
                            ' is written to JISY08F111.
                            wNinsyoushaCd = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07032F AND REC=04 AND NENDO=" & JISYFDW2(0, j) & _
                                                                                " AND TCD=" & JISYFDW2(1, j) & _
                                                                                " AND HCD=" & JISYFDW2(2, j), j + 1)

                            ' Each category takes one group of ten values. Categories 1–7 start at
                            ' F((k − 1) × 10). Categories 8–9 start at wServiceCd(0) and (10).
                            ' Categories 10–16 start at wTeikyoShisetuCd(0) to (60) in steps of
                            ' ten. Categories 17–18 start at wNinsyoushaCd(0) and (10). Within a
                            ' group, offset 0 is the code and offsets 1–9 feed J0011–J0019. The
                            ' same chain is repeated for J0001 and every numeric field in both
                            ' statements, so a mapping change must be made in every copy. If()
                            ' evaluates only the chosen branch, so an array needs only the indexes
                            ' of the current category; an index it lacks throws and ends the run.
                            wNinsyoushaNa = If(vDIV = 1, F(0), _
                                            If(vDIV = 2, F(10), _
                                            If(vDIV = 3, F(20), _
                                            If(vDIV = 4, F(30), _
                                            If(vDIV = 5, F(40), _
                                            If(vDIV = 6, F(50), _
                                            If(vDIV = 7, F(60), _
                                            If(vDIV = 8, wServiceCd(0), _
                                            If(vDIV = 9, wServiceCd(10), _
                                            If(vDIV = 10, wTeikyoShisetuCd(0), _
                                            If(vDIV = 11, wTeikyoShisetuCd(10), _
                                            If(vDIV = 12, wTeikyoShisetuCd(20), _
                                            If(vDIV = 13, wTeikyoShisetuCd(30), _
                                            If(vDIV = 14, wTeikyoShisetuCd(40), _
                                            If(vDIV = 15, wTeikyoShisetuCd(50), _
                                            If(vDIV = 16, wTeikyoShisetuCd(60), _
                                            If(vDIV = 17, wNinsyoushaCd(0), _
                                            If(vDIV = 18, wNinsyoushaCd(10), " "))))))))))))))))))

                            ' The UPDATE is tried first. Values are spliced into the statement
                            ' text, so text values have single quotes doubled and numbers are
                            ' written unquoted.
                            SQLcmd = "" : SQLcmd = SQLcmd & "UPDATE JISY08F111"
                            ' The SET list follows the same field order as the INSERT below, which
                            ' keeps a side-by-side check of the two statements simple.
                            SQLcmd = SQLcmd & "   SET "
                            ' NENDO receives sDate, the date text of 1 January of the row's year,
                            ' quoted as a string literal.
                            SQLcmd = SQLcmd & "NENDO = '" & sDate & "'"
                            ' Both statements leave TUKI null, so each row covers a whole year
                            ' with no month.
                            SQLcmd = SQLcmd & ",TUKI = null"
                            ' TCD is taken from gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, not from column 1, which selected
                            ' the REC 02–04 rows. "7" is written as "07"; HCD is padded to three
                            ' digits the same way.
                            SQLcmd = SQLcmd & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString("00")
                            ' Val reads column 2 as a number before padding, so "5" and "005" both
                            ' write 005. Non-numeric text writes 000. The value goes in without
                            ' quotes.
                            SQLcmd = SQLcmd & ",HCD = " & Val(JISYFDW2(2, j)).ToString("000")
                            ' DIV is the loop counter itself. It matches the last two digits of
                            ' CHKKEY, so DIV 5 pairs with a key ending "05".
                            SQLcmd = SQLcmd & ",DIV = " & k
                            ' CHKKEY is set to the same value the WHERE clause matches, so an
                            ' UPDATE leaves the key unchanged.
                            SQLcmd = SQLcmd & ",CHKKEY = '" & vUnenNo.Replace("'", "''") & "'"
                            ' J0001 is the group code trimmed; wNinsyoushaNa holds the same value
                            ' untrimmed.
                            SQLcmd = SQLcmd & ",J0001 = '" & (If(vDIV = 1, F(0), _
                                                                If(vDIV = 2, F(10), _
                                                                If(vDIV = 3, F(20), _
                                                                If(vDIV = 4, F(30), _
                                                                If(vDIV = 5, F(40), _
                                                                If(vDIV = 6, F(50), _
                                                                If(vDIV = 7, F(60), _
                                                                If(vDIV = 8, wServiceCd(0), _
                                                                If(vDIV = 9, wServiceCd(10), _
                                                                If(vDIV = 10, wTeikyoShisetuCd(0), _
                                                                If(vDIV = 11, wTeikyoShisetuCd(10), _
                                                                If(vDIV = 12, wTeikyoShisetuCd(20), _
                                                                If(vDIV = 13, wTeikyoShisetuCd(30), _
                                                                If(vDIV = 14, wTeikyoShisetuCd(40), _
                                                                If(vDIV = 15, wTeikyoShisetuCd(50), _
                                                                If(vDIV = 16, wTeikyoShisetuCd(60), _
                                                                If(vDIV = 17, wNinsyoushaCd(0), _
                                                                If(vDIV = 18, wNinsyoushaCd(10), " "))))))))))))))))))).Trim.Replace("'", "''") & "'"
                            ' J0002–J0004 are two-character slices of the untrimmed code: "010203"
                            ' gives "01", "02" and "03". Leading spaces shift the slices. A
                            ' non-blank code shorter than six characters gives shorter or empty
                            ' slices. A blank code writes three empty strings.
                            SQLcmd = SQLcmd & ",J0002 = '" & If(wNinsyoushaNa.Trim <> "", Mid(wNinsyoushaNa, 1, 2).Trim.Replace("'", "''"), "") & "'"
                            ' Mid counts from 1 and returns an empty string past the end. "
                            ' 010203", with one leading space, gives J0002 "0" after trimming and
                            ' J0003 "10".
                            SQLcmd = SQLcmd & ",J0003 = '" & If(wNinsyoushaNa.Trim <> "", Mid(wNinsyoushaNa, 3, 2).Trim.Replace("'", "''"), "") & "'"
                            ' The same " 010203" gives J0004 "20". "0102" gives J0003 "02" and an
                            ' empty J0004.
                            SQLcmd = SQLcmd & ",J0004 = '" & If(wNinsyoushaNa.Trim <> "", Mid(wNinsyoushaNa, 5, 2).Trim.Replace("'", "''"), "") & "'"
                            ' An empty code leaves J0010 empty without a lookup.
                            If wDate.Trim <> "" And wNinsyoushaNa.Trim <> "" Then
                                ' The name is the 中名称 of 附表事業名 for this NENDO, 区分=2 and the
                                ' trimmed code. Its quotes are doubled again before splicing,
                                ' because the lookup result is itself text.
                                SQLcmd = SQLcmd & ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sDate & "' AND 区分=2 AND CD='" & wNinsyoushaNa.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                ' wDate always has eight characters at this point, so this branch
                                ' is taken only when the selected code is blank.
                                SQLcmd = SQLcmd & ",J0010 = ''"
                            End If

                            ' J0011–J0019 take offsets 1–9 of the category's group through Val.
                            ' Blank or non-numeric values are written as 0, and only the leading
                            ' numeric part of mixed text counts: "12a" gives 12.
                            SQLcmd = SQLcmd & ",J0011 = " & If(vDIV = 1, Val(F(1)), _
                                                                If(vDIV = 2, Val(F(11)), _
                                                                If(vDIV = 3, Val(F(21)), _
                                                                If(vDIV = 4, Val(F(31)), _
                                                                If(vDIV = 5, Val(F(41)), _
                                                                If(vDIV = 6, Val(F(51)), _
                                                                If(vDIV = 7, Val(F(61)), _
                                                                If(vDIV = 8, Val(wServiceCd(1)), _
                                                                If(vDIV = 9, Val(wServiceCd(11)), _
                                                                If(vDIV = 10, Val(wTeikyoShisetuCd(1)), _
                                                                If(vDIV = 11, Val(wTeikyoShisetuCd(11)), _
                                                                If(vDIV = 12, Val(wTeikyoShisetuCd(21)), _
                                                                If(vDIV = 13, Val(wTeikyoShisetuCd(31)), _
                                                                If(vDIV = 14, Val(wTeikyoShisetuCd(41)), _
                                                                If(vDIV = 15, Val(wTeikyoShisetuCd(51)), _
                                                                If(vDIV = 16, Val(wTeikyoShisetuCd(61)), _
                                                                If(vDIV = 17, Val(wNinsyoushaCd(1)), _
                                                                If(vDIV = 18, Val(wNinsyoushaCd(11)), 0))))))))))))))))))
                            ' Offset 2 of the group. Category 4 reads F(32), which came from
                            ' column 40, and category 11 reads wTeikyoShisetuCd(12).
                            SQLcmd = SQLcmd & ",J0012 = " & If(vDIV = 1, Val(F(2)), _
                                                                If(vDIV = 2, Val(F(12)), _
                                                                If(vDIV = 3, Val(F(22)), _
                                                                If(vDIV = 4, Val(F(32)), _
                                                                If(vDIV = 5, Val(F(42)), _
                                                                If(vDIV = 6, Val(F(52)), _
                                                                If(vDIV = 7, Val(F(62)), _
                                                                If(vDIV = 8, Val(wServiceCd(2)), _
                                                                If(vDIV = 9, Val(wServiceCd(12)), _
                                                                If(vDIV = 10, Val(wTeikyoShisetuCd(2)), _
                                                                If(vDIV = 11, Val(wTeikyoShisetuCd(12)), _
                                                                If(vDIV = 12, Val(wTeikyoShisetuCd(22)), _
                                                                If(vDIV = 13, Val(wTeikyoShisetuCd(32)), _
                                                                If(vDIV = 14, Val(wTeikyoShisetuCd(42)), _
                                                                If(vDIV = 15, Val(wTeikyoShisetuCd(52)), _
                                                                If(vDIV = 16, Val(wTeikyoShisetuCd(62)), _
                                                                If(vDIV = 17, Val(wNinsyoushaCd(2)), _
                                                                If(vDIV = 18, Val(wNinsyoushaCd(12)), 0))))))))))))))))))
                            ' Offset 3 of the group. Category 12, for example, reads
                            ' wTeikyoShisetuCd(23), the fourth value of the third REC 03 group.
                            SQLcmd = SQLcmd & ",J0013 = " & If(vDIV = 1, Val(F(3)), _
                                                                If(vDIV = 2, Val(F(13)), _
                                                                If(vDIV = 3, Val(F(23)), _
                                                                If(vDIV = 4, Val(F(33)), _
                                                                If(vDIV = 5, Val(F(43)), _
                                                                If(vDIV = 6, Val(F(53)), _
                                                                If(vDIV = 7, Val(F(63)), _
                                                                If(vDIV = 8, Val(wServiceCd(3)), _
                                                                If(vDIV = 9, Val(wServiceCd(13)), _
                                                                If(vDIV = 10, Val(wTeikyoShisetuCd(3)), _
                                                                If(vDIV = 11, Val(wTeikyoShisetuCd(13)), _
                                                                If(vDIV = 12, Val(wTeikyoShisetuCd(23)), _
                                                                If(vDIV = 13, Val(wTeikyoShisetuCd(33)), _
                                                                If(vDIV = 14, Val(wTeikyoShisetuCd(43)), _
                                                                If(vDIV = 15, Val(wTeikyoShisetuCd(53)), _
                                                                If(vDIV = 16, Val(wTeikyoShisetuCd(63)), _
                                                                If(vDIV = 17, Val(wNinsyoushaCd(3)), _
                                                                If(vDIV = 18, Val(wNinsyoushaCd(13)), 0))))))))))))))))))
                            ' Offset 4 of the group. Category 17 reads wNinsyoushaCd(4), and
                            ' category 1 reads F(4) from column 12.
                            SQLcmd = SQLcmd & ",J0014 = " & If(vDIV = 1, Val(F(4)), _
                                                                If(vDIV = 2, Val(F(14)), _
                                                                If(vDIV = 3, Val(F(24)), _
                                                                If(vDIV = 4, Val(F(34)), _
                                                                If(vDIV = 5, Val(F(44)), _
                                                                If(vDIV = 6, Val(F(54)), _
                                                                If(vDIV = 7, Val(F(64)), _
                                                                If(vDIV = 8, Val(wServiceCd(4)), _
                                                                If(vDIV = 9, Val(wServiceCd(14)), _
                                                                If(vDIV = 10, Val(wTeikyoShisetuCd(4)), _
                                                                If(vDIV = 11, Val(wTeikyoShisetuCd(14)), _
                                                                If(vDIV = 12, Val(wTeikyoShisetuCd(24)), _
                                                                If(vDIV = 13, Val(wTeikyoShisetuCd(34)), _
                                                                If(vDIV = 14, Val(wTeikyoShisetuCd(44)), _
                                                                If(vDIV = 15, Val(wTeikyoShisetuCd(54)), _
                                                                If(vDIV = 16, Val(wTeikyoShisetuCd(64)), _
                                                                If(vDIV = 17, Val(wNinsyoushaCd(4)), _
                                                                If(vDIV = 18, Val(wNinsyoushaCd(14)), 0))))))))))))))))))
                            ' Offset 5 of the group. Category 9 reads wServiceCd(15), the sixth
                            ' value of the second REC 02 group.
                            SQLcmd = SQLcmd & ",J0015 = " & If(vDIV = 1, Val(F(5)), _
                                                                If(vDIV = 2, Val(F(15)), _
                                                                If(vDIV = 3, Val(F(25)), _
                                                                If(vDIV = 4, Val(F(35)), _
                                                                If(vDIV = 5, Val(F(45)), _
                                                                If(vDIV = 6, Val(F(55)), _
                                                                If(vDIV = 7, Val(F(65)), _
                                                                If(vDIV = 8, Val(wServiceCd(5)), _
                                                                If(vDIV = 9, Val(wServiceCd(15)), _
                                                                If(vDIV = 10, Val(wTeikyoShisetuCd(5)), _
                                                                If(vDIV = 11, Val(wTeikyoShisetuCd(15)), _
                                                                If(vDIV = 12, Val(wTeikyoShisetuCd(25)), _
                                                                If(vDIV = 13, Val(wTeikyoShisetuCd(35)), _
                                                                If(vDIV = 14, Val(wTeikyoShisetuCd(45)), _
                                                                If(vDIV = 15, Val(wTeikyoShisetuCd(55)), _
                                                                If(vDIV = 16, Val(wTeikyoShisetuCd(65)), _
                                                                If(vDIV = 17, Val(wNinsyoushaCd(5)), _
                                                                If(vDIV = 18, Val(wNinsyoushaCd(15)), 0))))))))))))))))))
                            ' Offset 6 of the group. Category 7 reads F(66), which holds column 74
                            ' of the row.
                            SQLcmd = SQLcmd & ",J0016 = " & If(vDIV = 1, Val(F(6)), _
                                                                If(vDIV = 2, Val(F(16)), _
                                                                If(vDIV = 3, Val(F(26)), _
                                                                If(vDIV = 4, Val(F(36)), _
                                                                If(vDIV = 5, Val(F(46)), _
                                                                If(vDIV = 6, Val(F(56)), _
                                                                If(vDIV = 7, Val(F(66)), _
                                                                If(vDIV = 8, Val(wServiceCd(6)), _
                                                                If(vDIV = 9, Val(wServiceCd(16)), _
                                                                If(vDIV = 10, Val(wTeikyoShisetuCd(6)), _
                                                                If(vDIV = 11, Val(wTeikyoShisetuCd(16)), _
                                                                If(vDIV = 12, Val(wTeikyoShisetuCd(26)), _
                                                                If(vDIV = 13, Val(wTeikyoShisetuCd(36)), _
                                                                If(vDIV = 14, Val(wTeikyoShisetuCd(46)), _
                                                                If(vDIV = 15, Val(wTeikyoShisetuCd(56)), _
                                                                If(vDIV = 16, Val(wTeikyoShisetuCd(66)), _
                                                                If(vDIV = 17, Val(wNinsyoushaCd(6)), _
                                                                If(vDIV = 18, Val(wNinsyoushaCd(16)), 0))))))))))))))))))
                            ' Offset 7 is divided by 100000 before storing, so "1234567" becomes
                            ' 12.34567.
                            SQLcmd = SQLcmd & ",J0017 = " & If(vDIV = 1, Val(F(7)) / 100000, _
                                                                If(vDIV = 2, Val(F(17)) / 100000, _
                                                                If(vDIV = 3, Val(F(27)) / 100000, _
                                                                If(vDIV = 4, Val(F(37)) / 100000, _
                                                                If(vDIV = 5, Val(F(47)) / 100000, _
                                                                If(vDIV = 6, Val(F(57)) / 100000, _
                                                                If(vDIV = 7, Val(F(67)) / 100000, _
                                                                If(vDIV = 8, Val(wServiceCd(7)) / 100000, _
                                                                If(vDIV = 9, Val(wServiceCd(17)) / 100000, _
                                                                If(vDIV = 10, Val(wTeikyoShisetuCd(7)) / 100000, _
                                                                If(vDIV = 11, Val(wTeikyoShisetuCd(17)) / 100000, _
                                                                If(vDIV = 12, Val(wTeikyoShisetuCd(27)) / 100000, _
                                                                If(vDIV = 13, Val(wTeikyoShisetuCd(37)) / 100000, _
                                                                If(vDIV = 14, Val(wTeikyoShisetuCd(47)) / 100000, _
                                                                If(vDIV = 15, Val(wTeikyoShisetuCd(57)) / 100000, _
                                                                If(vDIV = 16, Val(wTeikyoShisetuCd(67)) / 100000, _
                                                                If(vDIV = 17, Val(wNinsyoushaCd(7)) / 100000, _
                                                                If(vDIV = 18, Val(wNinsyoushaCd(17)) / 100000, 0))))))))))))))))))

                            ' Offset 8 is written as Val returns it, without the 100000 scaling
                            ' used for J0017. Category 16 reads wTeikyoShisetuCd(68).
                            SQLcmd = SQLcmd & ",J0018 = " & If(vDIV = 1, Val(F(8)), _
                                                                If(vDIV = 2, Val(F(18)), _
                                                                If(vDIV = 3, Val(F(28)), _
                                                                If(vDIV = 4, Val(F(38)), _
                                                                If(vDIV = 5, Val(F(48)), _
                                                                If(vDIV = 6, Val(F(58)), _
                                                                If(vDIV = 7, Val(F(68)), _
                                                                If(vDIV = 8, Val(wServiceCd(8)), _
                                                                If(vDIV = 9, Val(wServiceCd(18)), _
                                                                If(vDIV = 10, Val(wTeikyoShisetuCd(8)), _
                                                                If(vDIV = 11, Val(wTeikyoShisetuCd(18)), _
                                                                If(vDIV = 12, Val(wTeikyoShisetuCd(28)), _
                                                                If(vDIV = 13, Val(wTeikyoShisetuCd(38)), _
                                                                If(vDIV = 14, Val(wTeikyoShisetuCd(48)), _
                                                                If(vDIV = 15, Val(wTeikyoShisetuCd(58)), _
                                                                If(vDIV = 16, Val(wTeikyoShisetuCd(68)), _
                                                                If(vDIV = 17, Val(wNinsyoushaCd(8)), _
                                                                If(vDIV = 18, Val(wNinsyoushaCd(18)), 0))))))))))))))))))
                            ' Offset 9 is the last value of each group. Category 18 reads
                            ' wNinsyoushaCd(19), the highest index read from the REC 04 array.
                            SQLcmd = SQLcmd & ",J0019 = " & If(vDIV = 1, Val(F(9)), _
                                                                If(vDIV = 2, Val(F(19)), _
                                                                If(vDIV = 3, Val(F(29)), _
                                                                If(vDIV = 4, Val(F(39)), _
                                                                If(vDIV = 5, Val(F(49)), _
                                                                If(vDIV = 6, Val(F(59)), _
                                                                If(vDIV = 7, Val(F(69)), _
                                                                If(vDIV = 8, Val(wServiceCd(9)), _
                                                                If(vDIV = 9, Val(wServiceCd(19)), _
                                                                If(vDIV = 10, Val(wTeikyoShisetuCd(9)), _
                                                                If(vDIV = 11, Val(wTeikyoShisetuCd(19)), _
                                                                If(vDIV = 12, Val(wTeikyoShisetuCd(29)), _
                                                                If(vDIV = 13, Val(wTeikyoShisetuCd(39)), _
                                                                If(vDIV = 14, Val(wTeikyoShisetuCd(49)), _
                                                                If(vDIV = 15, Val(wTeikyoShisetuCd(59)), _
                                                                If(vDIV = 16, Val(wTeikyoShisetuCd(69)), _
                                                                If(vDIV = 17, Val(wNinsyoushaCd(9)), _
                                                                If(vDIV = 18, Val(wNinsyoushaCd(19)), 0))))))))))))))))))
                            ' Every write resets SEL to 0 and stamps CDATE with today's date as
                            ' text.
                            SQLcmd = SQLcmd & ",SEL = 0"
                            ' Date.Today carries a midnight time, and Visual Basic's date-to-text
                            ' conversion omits a midnight time, so CDATE receives only the date
                            ' text of the current culture.
                            SQLcmd = SQLcmd & ",CDATE = '" & Date.Today & "'"
                            ' After this point only the key is appended, so the statement updates
                            ' every JISY08F111 row whose CHKKEY equals vUnenNo.
                            SQLcmd = SQLcmd & " WHERE "
                            ' CHKKEY is the only match criterion, and a matching row is
                            ' overwritten in full, including NENDO, TCD and HCD. When the table
                            ' holds two REC 01 rows for the same year and insurer, the later row
                            ' wins because its UPDATE finds the row the earlier one wrote.
                            SQLcmd = SQLcmd & "CHKKEY = '" & vUnenNo.Replace("'", "''") & "'"

                            ' An INSERT follows only when the UPDATE's result, converted by CInt,
                            ' is 0 or less.
                            If CInt(dbj.ExecuteSql5(SQLcmd)) <= 0 Then
                                ' The column list and the VALUES list are positional. When a field
                                ' is added or removed, keep both in the same order: NENDO, TUKI,
                                ' TCD, HCD, DIV, CHKKEY, J0001–J0004, J0010–J0019, SEL, CDATE.
                                SQLcmd = "" : SQLcmd = SQLcmd & "Insert Into JISY08F111"
                                ' From here the statement is rebuilt from scratch. None of the
                                ' UPDATE text is reused.
                                SQLcmd = SQLcmd & "  ("
                                ' NENDO opens the column list, matching the first value, sDate,
                                ' appended after "Values".
                                SQLcmd = SQLcmd & "NENDO"
                                ' TUKI is listed so that the explicit null in the second value
                                ' position lands in it.
                                SQLcmd = SQLcmd & ",TUKI"
                                ' TCD pairs with the padded prefecture number, the third value.
                                SQLcmd = SQLcmd & ",TCD"
                                ' HCD pairs with the padded insurer number, the fourth value.
                                SQLcmd = SQLcmd & ",HCD"
                                ' DIV pairs with k, the fifth value.
                                SQLcmd = SQLcmd & ",DIV"
                                ' CHKKEY pairs with vUnenNo. A later run that produces the same
                                ' key updates this row rather than adding another.
                                SQLcmd = SQLcmd & ",CHKKEY"
                                ' J0001 pairs with the trimmed group code, the first quoted value
                                ' after the key.
                                SQLcmd = SQLcmd & ",J0001"
                                ' J0002 to J0004 pair with the three two-character slices, in
                                ' order.
                                SQLcmd = SQLcmd & ",J0002"
                                SQLcmd = SQLcmd & ",J0003"
                                SQLcmd = SQLcmd & ",J0004"
                                ' J0010 follows J0004 directly. No J0005–J0009 columns appear in
                                ' either statement.
                                SQLcmd = SQLcmd & ",J0010"
                                ' J0011 begins the nine numeric fields, which take offsets 1–9 of
                                ' the category's group in order.
                                SQLcmd = SQLcmd & ",J0011"
                                SQLcmd = SQLcmd & ",J0012"
                                SQLcmd = SQLcmd & ",J0013"
                                SQLcmd = SQLcmd & ",J0014"
                                SQLcmd = SQLcmd & ",J0015"
                                SQLcmd = SQLcmd & ",J0016"
                                ' J0017 receives offset 7 divided by 100000, the same scaling the
                                ' UPDATE applies.
                                SQLcmd = SQLcmd & ",J0017"
                                SQLcmd = SQLcmd & ",J0018"
                                SQLcmd = SQLcmd & ",J0019"
                                ' SEL pairs with the literal 0 near the end of the values.
                                SQLcmd = SQLcmd & ",SEL"
                                ' CDATE is the last column and pairs with today's date text.
                                SQLcmd = SQLcmd & ",CDATE"
                                ' Everything appended after this is a value, so the list that
                                ' follows must keep the same count and order as the column names,
                                ' 22 in all.
                                SQLcmd = SQLcmd & ") Values  ("
                                ' The values mirror the UPDATE: NENDO from sDate, TUKI null, TCD
                                ' and HCD zero-padded, DIV = k, and CHKKEY the same key the UPDATE
                                ' searched for.
                                SQLcmd = SQLcmd & " '" & sDate & "'"
                                ' The second position is TUKI, always null.
                                SQLcmd = SQLcmd & ", null"
                                ' Val of a non-numeric prefecture gives 0 and writes 00, while
                                ' CHKKEY still carries the raw text of gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.
                                SQLcmd = SQLcmd & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString("00")
                                ' This uses the same Val and "000" padding as the UPDATE's HCD, so
                                ' both statements write identical insurer numbers.
                                SQLcmd = SQLcmd & "," & Val(JISYFDW2(2, j)).ToString("000")
                                ' k is appended as a bare number, the same value as DIV in the
                                ' UPDATE.
                                SQLcmd = SQLcmd & "," & k
                                ' The key is quoted with its single quotes doubled, exactly as in
                                ' the UPDATE's SET and WHERE.
                                SQLcmd = SQLcmd & ",'" & vUnenNo.Replace("'", "''") & "'"
                                ' Same selection as J0001 in the UPDATE, trimmed and
                                ' quote-doubled.
                                SQLcmd = SQLcmd & ", '" & (If(vDIV = 1, F(0), _
                                                                If(vDIV = 2, F(10), _
                                                                If(vDIV = 3, F(20), _
                                                                If(vDIV = 4, F(30), _
                                                                If(vDIV = 5, F(40), _
                                                                If(vDIV = 6, F(50), _
                                                                If(vDIV = 7, F(60), _
                                                                If(vDIV = 8, wServiceCd(0), _
                                                                If(vDIV = 9, wServiceCd(10), _
                                                                If(vDIV = 10, wTeikyoShisetuCd(0), _
                                                                If(vDIV = 11, wTeikyoShisetuCd(10), _
                                                                If(vDIV = 12, wTeikyoShisetuCd(20), _
                                                                If(vDIV = 13, wTeikyoShisetuCd(30), _
                                                                If(vDIV = 14, wTeikyoShisetuCd(40), _
                                                                If(vDIV = 15, wTeikyoShisetuCd(50), _
                                                                If(vDIV = 16, wTeikyoShisetuCd(60), _
                                                                If(vDIV = 17, wNinsyoushaCd(0), _
                                                                If(vDIV = 18, wNinsyoushaCd(10), " "))))))))))))))))))).Trim.Replace("'", "''") & "'"
                                ' Same slicing rule as in the UPDATE.
                                SQLcmd = SQLcmd & ",'" & If(wNinsyoushaNa.Trim <> "", Mid(wNinsyoushaNa, 1, 2).Trim.Replace("'", "''"), "") & "'"
                                ' This is the J0003 value. The characters at positions 3 and 4 of
                                ' the untrimmed code, trimmed.
                                SQLcmd = SQLcmd & ",'" & If(wNinsyoushaNa.Trim <> "", Mid(wNinsyoushaNa, 3, 2).Trim.Replace("'", "''"), "") & "'"
                                ' This is the J0004 value. Positions 5 and 6, empty when the code
                                ' is four characters or shorter.
                                SQLcmd = SQLcmd & ",'" & If(wNinsyoushaNa.Trim <> "", Mid(wNinsyoushaNa, 5, 2).Trim.Replace("'", "''"), "") & "'"
                                If wDate.Trim <> "" And wNinsyoushaNa.Trim <> "" Then
                                    ' Same 附表事業名 lookup as in the UPDATE, here with the trimmed
                                    ' code.
                                    SQLcmd = SQLcmd & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & sDate & "' AND 区分=2 AND CD='" & wNinsyoushaNa.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                                Else
                                    ' Two quotes with nothing between them store an empty J0010
                                    ' when the selected code is blank.
                                    SQLcmd = SQLcmd & ",''"
                                End If

                                ' Offsets 1–9 of the group in J0011–J0019 order; Val turns blanks
                                ' into 0.
                                SQLcmd = SQLcmd & "," & If(vDIV = 1, Val(F(1)), _
                                                                If(vDIV = 2, Val(F(11)), _
                                                                If(vDIV = 3, Val(F(21)), _
                                                                If(vDIV = 4, Val(F(31)), _
                                                                If(vDIV = 5, Val(F(41)), _
                                                                If(vDIV = 6, Val(F(51)), _
                                                                If(vDIV = 7, Val(F(61)), _
                                                                If(vDIV = 8, Val(wServiceCd(1)), _
                                                                If(vDIV = 9, Val(wServiceCd(11)), _
                                                                If(vDIV = 10, Val(wTeikyoShisetuCd(1)), _
                                                                If(vDIV = 11, Val(wTeikyoShisetuCd(11)), _
                                                                If(vDIV = 12, Val(wTeikyoShisetuCd(21)), _
                                                                If(vDIV = 13, Val(wTeikyoShisetuCd(31)), _
                                                                If(vDIV = 14, Val(wTeikyoShisetuCd(41)), _
                                                                If(vDIV = 15, Val(wTeikyoShisetuCd(51)), _
                                                                If(vDIV = 16, Val(wTeikyoShisetuCd(61)), _
                                                                If(vDIV = 17, Val(wNinsyoushaCd(1)), _
                                                                If(vDIV = 18, Val(wNinsyoushaCd(11)), 0))))))))))))))))))
                                ' The J0012 value, offset 2. Category 10 reads
                                ' wTeikyoShisetuCd(2).
                                SQLcmd = SQLcmd & "," & If(vDIV = 1, Val(F(2)), _
                                                                If(vDIV = 2, Val(F(12)), _
                                                                If(vDIV = 3, Val(F(22)), _
                                                                If(vDIV = 4, Val(F(32)), _
                                                                If(vDIV = 5, Val(F(42)), _
                                                                If(vDIV = 6, Val(F(52)), _
                                                                If(vDIV = 7, Val(F(62)), _
                                                                If(vDIV = 8, Val(wServiceCd(2)), _
                                                                If(vDIV = 9, Val(wServiceCd(12)), _
                                                                If(vDIV = 10, Val(wTeikyoShisetuCd(2)), _
                                                                If(vDIV = 11, Val(wTeikyoShisetuCd(12)), _
                                                                If(vDIV = 12, Val(wTeikyoShisetuCd(22)), _
                                                                If(vDIV = 13, Val(wTeikyoShisetuCd(32)), _
                                                                If(vDIV = 14, Val(wTeikyoShisetuCd(42)), _
                                                                If(vDIV = 15, Val(wTeikyoShisetuCd(52)), _
                                                                If(vDIV = 16, Val(wTeikyoShisetuCd(62)), _
                                                                If(vDIV = 17, Val(wNinsyoushaCd(2)), _
                                                                If(vDIV = 18, Val(wNinsyoushaCd(12)), 0))))))))))))))))))
                                ' The J0013 value, offset 3. Category 8 reads wServiceCd(3).
                                SQLcmd = SQLcmd & "," & If(vDIV = 1, Val(F(3)), _
                                                                If(vDIV = 2, Val(F(13)), _
                                                                If(vDIV = 3, Val(F(23)), _
                                                                If(vDIV = 4, Val(F(33)), _
                                                                If(vDIV = 5, Val(F(43)), _
                                                                If(vDIV = 6, Val(F(53)), _
                                                                If(vDIV = 7, Val(F(63)), _
                                                                If(vDIV = 8, Val(wServiceCd(3)), _
                                                                If(vDIV = 9, Val(wServiceCd(13)), _
                                                                If(vDIV = 10, Val(wTeikyoShisetuCd(3)), _
                                                                If(vDIV = 11, Val(wTeikyoShisetuCd(13)), _
                                                                If(vDIV = 12, Val(wTeikyoShisetuCd(23)), _
                                                                If(vDIV = 13, Val(wTeikyoShisetuCd(33)), _
                                                                If(vDIV = 14, Val(wTeikyoShisetuCd(43)), _
                                                                If(vDIV = 15, Val(wTeikyoShisetuCd(53)), _
                                                                If(vDIV = 16, Val(wTeikyoShisetuCd(63)), _
                                                                If(vDIV = 17, Val(wNinsyoushaCd(3)), _
                                                                If(vDIV = 18, Val(wNinsyoushaCd(13)), 0))))))))))))))))))
                                ' The J0014 value, offset 4. Category 5 reads F(44), taken from
                                ' column 52.
                                SQLcmd = SQLcmd & "," & If(vDIV = 1, Val(F(4)), _
                                                                If(vDIV = 2, Val(F(14)), _
                                                                If(vDIV = 3, Val(F(24)), _
                                                                If(vDIV = 4, Val(F(34)), _
                                                                If(vDIV = 5, Val(F(44)), _
                                                                If(vDIV = 6, Val(F(54)), _
                                                                If(vDIV = 7, Val(F(64)), _
                                                                If(vDIV = 8, Val(wServiceCd(4)), _
                                                                If(vDIV = 9, Val(wServiceCd(14)), _
                                                                If(vDIV = 10, Val(wTeikyoShisetuCd(4)), _
                                                                If(vDIV = 11, Val(wTeikyoShisetuCd(14)), _
                                                                If(vDIV = 12, Val(wTeikyoShisetuCd(24)), _
                                                                If(vDIV = 13, Val(wTeikyoShisetuCd(34)), _
                                                                If(vDIV = 14, Val(wTeikyoShisetuCd(44)), _
                                                                If(vDIV = 15, Val(wTeikyoShisetuCd(54)), _
                                                                If(vDIV = 16, Val(wTeikyoShisetuCd(64)), _
                                                                If(vDIV = 17, Val(wNinsyoushaCd(4)), _
                                                                If(vDIV = 18, Val(wNinsyoushaCd(14)), 0))))))))))))))))))
                                ' The J0015 value, offset 5. Category 14 reads
                                ' wTeikyoShisetuCd(45).
                                SQLcmd = SQLcmd & "," & If(vDIV = 1, Val(F(5)), _
                                                                If(vDIV = 2, Val(F(15)), _
                                                                If(vDIV = 3, Val(F(25)), _
                                                                If(vDIV = 4, Val(F(35)), _
                                                                If(vDIV = 5, Val(F(45)), _
                                                                If(vDIV = 6, Val(F(55)), _
                                                                If(vDIV = 7, Val(F(65)), _
                                                                If(vDIV = 8, Val(wServiceCd(5)), _
                                                                If(vDIV = 9, Val(wServiceCd(15)), _
                                                                If(vDIV = 10, Val(wTeikyoShisetuCd(5)), _
                                                                If(vDIV = 11, Val(wTeikyoShisetuCd(15)), _
                                                                If(vDIV = 12, Val(wTeikyoShisetuCd(25)), _
                                                                If(vDIV = 13, Val(wTeikyoShisetuCd(35)), _
                                                                If(vDIV = 14, Val(wTeikyoShisetuCd(45)), _
                                                                If(vDIV = 15, Val(wTeikyoShisetuCd(55)), _
                                                                If(vDIV = 16, Val(wTeikyoShisetuCd(65)), _
                                                                If(vDIV = 17, Val(wNinsyoushaCd(5)), _
                                                                If(vDIV = 18, Val(wNinsyoushaCd(15)), 0))))))))))))))))))
                                ' The J0016 value, offset 6. Category 18 reads wNinsyoushaCd(16).
                                SQLcmd = SQLcmd & "," & If(vDIV = 1, Val(F(6)), _
                                                                If(vDIV = 2, Val(F(16)), _
                                                                If(vDIV = 3, Val(F(26)), _
                                                                If(vDIV = 4, Val(F(36)), _
                                                                If(vDIV = 5, Val(F(46)), _
                                                                If(vDIV = 6, Val(F(56)), _
                                                                If(vDIV = 7, Val(F(66)), _
                                                                If(vDIV = 8, Val(wServiceCd(6)), _
                                                                If(vDIV = 9, Val(wServiceCd(16)), _
                                                                If(vDIV = 10, Val(wTeikyoShisetuCd(6)), _
                                                                If(vDIV = 11, Val(wTeikyoShisetuCd(16)), _
                                                                If(vDIV = 12, Val(wTeikyoShisetuCd(26)), _
                                                                If(vDIV = 13, Val(wTeikyoShisetuCd(36)), _
                                                                If(vDIV = 14, Val(wTeikyoShisetuCd(46)), _
                                                                If(vDIV = 15, Val(wTeikyoShisetuCd(56)), _
                                                                If(vDIV = 16, Val(wTeikyoShisetuCd(66)), _
                                                                If(vDIV = 17, Val(wNinsyoushaCd(6)), _
                                                                If(vDIV = 18, Val(wNinsyoushaCd(16)), 0))))))))))))))))))
                                ' Offset 7 is scaled by 100000 here too, so both statements store
                                ' the same value.
                                SQLcmd = SQLcmd & "," & If(vDIV = 1, Val(F(7)) / 100000, _
                                                                If(vDIV = 2, Val(F(17)) / 100000, _
                                                                If(vDIV = 3, Val(F(27)) / 100000, _
                                                                If(vDIV = 4, Val(F(37)) / 100000, _
                                                                If(vDIV = 5, Val(F(47)) / 100000, _
                                                                If(vDIV = 6, Val(F(57)) / 100000, _
                                                                If(vDIV = 7, Val(F(67)) / 100000, _
                                                                If(vDIV = 8, Val(wServiceCd(7)) / 100000, _
                                                                If(vDIV = 9, Val(wServiceCd(17)) / 100000, _
                                                                If(vDIV = 10, Val(wTeikyoShisetuCd(7)) / 100000, _
                                                                If(vDIV = 11, Val(wTeikyoShisetuCd(17)) / 100000, _
                                                                If(vDIV = 12, Val(wTeikyoShisetuCd(27)) / 100000, _
                                                                If(vDIV = 13, Val(wTeikyoShisetuCd(37)) / 100000, _
                                                                If(vDIV = 14, Val(wTeikyoShisetuCd(47)) / 100000, _
                                                                If(vDIV = 15, Val(wTeikyoShisetuCd(57)) / 100000, _
                                                                If(vDIV = 16, Val(wTeikyoShisetuCd(67)) / 100000, _
                                                                If(vDIV = 17, Val(wNinsyoushaCd(7)) / 100000, _
                                                                If(vDIV = 18, Val(wNinsyoushaCd(17)) / 100000, 0))))))))))))))))))
                                ' The J0018 value, offset 8, unscaled. Category 2 reads F(18),
                                ' taken from column 26.
                                SQLcmd = SQLcmd & "," & If(vDIV = 1, Val(F(8)), _
                                                                If(vDIV = 2, Val(F(18)), _
                                                                If(vDIV = 3, Val(F(28)), _
                                                                If(vDIV = 4, Val(F(38)), _
                                                                If(vDIV = 5, Val(F(48)), _
                                                                If(vDIV = 6, Val(F(58)), _
                                                                If(vDIV = 7, Val(F(68)), _
                                                                If(vDIV = 8, Val(wServiceCd(8)), _
                                                                If(vDIV = 9, Val(wServiceCd(18)), _
                                                                If(vDIV = 10, Val(wTeikyoShisetuCd(8)), _
                                                                If(vDIV = 11, Val(wTeikyoShisetuCd(18)), _
                                                                If(vDIV = 12, Val(wTeikyoShisetuCd(28)), _
                                                                If(vDIV = 13, Val(wTeikyoShisetuCd(38)), _
                                                                If(vDIV = 14, Val(wTeikyoShisetuCd(48)), _
                                                                If(vDIV = 15, Val(wTeikyoShisetuCd(58)), _
                                                                If(vDIV = 16, Val(wTeikyoShisetuCd(68)), _
                                                                If(vDIV = 17, Val(wNinsyoushaCd(8)), _
                                                                If(vDIV = 18, Val(wNinsyoushaCd(18)), 0))))))))))))))))))
                                ' The J0019 value, offset 9. Category 13 reads
                                ' wTeikyoShisetuCd(39).
                                SQLcmd = SQLcmd & "," & If(vDIV = 1, Val(F(9)), _
                                                                If(vDIV = 2, Val(F(19)), _
                                                                If(vDIV = 3, Val(F(29)), _
                                                                If(vDIV = 4, Val(F(39)), _
                                                                If(vDIV = 5, Val(F(49)), _
                                                                If(vDIV = 6, Val(F(59)), _
                                                                If(vDIV = 7, Val(F(69)), _
                                                                If(vDIV = 8, Val(wServiceCd(9)), _
                                                                If(vDIV = 9, Val(wServiceCd(19)), _
                                                                If(vDIV = 10, Val(wTeikyoShisetuCd(9)), _
                                                                If(vDIV = 11, Val(wTeikyoShisetuCd(19)), _
                                                                If(vDIV = 12, Val(wTeikyoShisetuCd(29)), _
                                                                If(vDIV = 13, Val(wTeikyoShisetuCd(39)), _
                                                                If(vDIV = 14, Val(wTeikyoShisetuCd(49)), _
                                                                If(vDIV = 15, Val(wTeikyoShisetuCd(59)), _
                                                                If(vDIV = 16, Val(wTeikyoShisetuCd(69)), _
                                                                If(vDIV = 17, Val(wNinsyoushaCd(9)), _
                                                                If(vDIV = 18, Val(wNinsyoushaCd(19)), 0))))))))))))))))))
                                ' A new row starts with SEL 0, as the UPDATE sets it.
                                SQLcmd = SQLcmd & "," & "0"
                                ' CDATE gets the same date text the UPDATE would write, from
                                ' Date.Today.
                                SQLcmd = SQLcmd & ", '" & Date.Today & "'"
                                ' The closing parenthesis ends the 22-value list that matches the
                                ' 22 listed columns.
                                SQLcmd = SQLcmd & ")"

                                ' Whatever count the INSERT reports, control moves on to the next
                                ' row. Only an exception from ExecuteSql5 or from the CInt
                                ' conversion stops the run, through the Catch.
                                If CInt(dbj.ExecuteSql5(SQLcmd)) <= 0 Then
                                End If
                            End If
                        End If
                    End If
                Next
            Next

        Catch ex As Exception
            ' Any failure, including Substring or index errors from short data, is rethrown with
            ' the method name prefixed and the original as inner exception. The remaining rows and
            ' categories are not processed.
            Throw New Exception("DJIY07032F11 " & ex.Message, ex)
        End Try

        ' Reached only when every row and category has been handled without an exception.
        DJIY07032F11 = True
    End Function

End Class
