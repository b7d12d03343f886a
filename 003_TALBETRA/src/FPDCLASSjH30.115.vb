' Copies payment and business-status figures from the in-memory string table JISYFDW2 into the
' database table JISY08F11B. The single function loops over report codes 46 to 60 and rescans
' JISYFDW2 for each code. It keeps rows that pass the style, field 3 and year filters and the ワーク有
' insurer check, and for each kept row it gathers the row's own fields plus three companion arrays
' from ワーク参照1. It then picks the code's nine-value block and sends an UPDATE keyed on CHKKEY
' through dbj.ExecuteSql5, followed by an INSERT with the same values when the update reports no
' row. JISYFDW2 and dbj are class members shared with the rest of the partial class, and any
' exception is rethrown with the function name attached.
Option Strict Off
Option Explicit On

Partial Public Class FPDCLASSjH30


    '***********************************************************************
    '処理名：自立支援給付費等支払状況・事業状況報告（様式第５号の２～７）
    '
    '返り値：
    '　　　True  - 成功
    '　　　False - 失敗
    '引数　：g開始年度      : 
    '　　　：g終了年度      : 
    '　　　：gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ : 
    '********************************************************************************************
    Public Function DJIY07016F14(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' All three are String. ｋ年度 is rebuilt for each row as the year plus "0101": field 0 "23"
        ' gives Val 23, plus 2000, formatted "2023", so "20230101". Field 0 therefore holds the
        ' year minus 2000, since "2023" would give "40230101", and non-numeric text gives Val 0
        ' and "20000101". ｋ月 takes cnt as text, and ｋ事業所番号 is set to gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ before each
        ' key is built.
        Dim ｋ事業所番号, ｋ年度, ｋ月 As String
        ' The key joins five parts with no separators: the four-digit year read back from
        ' wSeireki, six zeros, the prefecture argument, the three-digit insurer and the two-digit
        ' code. Year 2023, prefecture "13", field 2 "7" and code 47 give "2023" & "000000" & "13"
        ' & "007" & "47" = "20230000001300747". Its length changes with the length of the
        ' prefecture text, and an insurer above 999 adds digits.
        Dim ｋCHKKEY As String
        ' Assigning to the function name sets the result without leaving the function; it stays
        ' False until the assignment after the Try block.
        DJIY07016F14 = False

        ' Everything up to the end of both loops runs under this Try. A Date.Parse or
        ' Integer.Parse that cannot read its text, an array index past the end, a Substring past
        ' the end of the code text, or an exception from ワーク有, ワーク参照1, Refer or dbj.ExecuteSql5
        ' each end the whole run at the current row and code, and reach the Catch at the bottom.
        Try
            ' With no loaded table, the method returns False before touching the database. This is
            ' the only path that returns False without throwing.
            If JISYFDW2 Is Nothing Then
                DJIY07016F14 = False
                ' Leaving here returns the False set just above; there is no Finally block, so
                ' nothing else runs.
                Exit Function
            End If

            ' sSQL holds one statement at a time. It is cleared and rebuilt for each UPDATE and
            ' again for the INSERT that may follow, so the INSERT text never carries pieces of the
            ' UPDATE.
            Dim sSQL As String = ""
            ' cnt is the report code. It goes into DIV as a decimal number and into ｋ月 as text,
            ' and the same value selects the data block for every column; within one pass of the
            ' outer loop it does not change.
            Dim cnt As Integer

            ' The outer loop is the report code, 46 to 60 (&H2E to &H3C, 15 codes). Every row is
            ' rescanned and its lookups repeated once per code. All rows for one code are written
            ' before the next code starts.
            For cnt = &H2E To &H3C

                ' j indexes the second dimension of JISYFDW2. If that dimension has zero rows, the
                ' inner loop never runs, and after all codes the function returns True with
                ' nothing written. The lookups below receive j + 1, one more than the current row
                ' index.
                Dim j As Integer

                ' JISYFDW2 is indexed as (field, row). The second dimension counts rows, and the
                ' first holds at least fields 0 to 87.
                For j = 0 To JISYFDW2.GetLength(1) - 1
                    'レコードを読み込む
                    If JISYFDW2(0, j) Is Nothing OrElse JISYFDW2(0, j) = "" Then
                        ' The first row whose field 0 is Nothing or empty ends the scan for this
                        ' code. Rows after it are never read, so the table must be filled from
                        ' index 0 without gaps.
                        Exit For
                    Else
                        ｋ年度 = String.Concat((Val(JISYFDW2(0, j)) + 2000).ToString("0000"), "0101")
                        ' Option Strict Off turns the parsed Date back into a String in the
                        ' current culture's date format, so wSeireki is text. The range check
                        ' below compares it with g開始年度 and g終了年度 as strings, not as dates. Both
                        ' arguments must use the same format as wSeireki for the order to hold.
                        ' The same text is written to NENDO.
                        Dim wSeireki As String = Date.Parse(ｋ年度.Substring(0, 4) & "/" & ｋ年度.Substring(4, 2) & "/" & ｋ年度.Substring(6, 2))

                        ' Only rows of style Y07016F with field 3 = "10" start a write. Their REC
                        ' 11, 12 and 13 records are reached through the lookups below. The year
                        ' range is inclusive at both ends.
                        If JISYFDW2(7, j) = "Y07016F" And
                            JISYFDW2(3, j) = "10" And
                            wSeireki >= g開始年度 And
                             wSeireki <= g終了年度 Then

                            ｋ事業所番号 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            ｋ月 = cnt
                            ｋCHKKEY = Date.Parse(wSeireki).ToString("yyyy") & "000000" & ｋ事業所番号 & Val(JISYFDW2(2, j)).ToString("000") & Integer.Parse(ｋ月).ToString("00")


                            ' wrec11 always holds 80 values, so the highest index any code reads
                            ' from it, 62 (&H3E, code 52's +8), stays in range. wrec12 must hold
                            ' at least 63 values when codes 53 to 59 run, since code 59 reads up
                            ' to index 62, and wrec13 at least 9 for code 60. wrec11(k) is row
                            ' field 8 + k, so code 49's code text, wrec11(27), is field 35.
                            Dim wrec11(), wrec12(), wrec13() As String
                            Dim wrec46_52() As String
                            ' wrec61_60 holds the selected code text untrimmed. It drives J0002 to
                            ' J0004 and the J0010 name lookup on both paths. A Nothing element in
                            ' the chosen slot makes the first Trim on it throw
                            ' NullReferenceException, which ends the run.
                            Dim wrec61_60 As String

                            ' Rows are written only when ワーク有 returns True for the insurer in
                            ' field 2 against 保険者マスタ with SEL=1. Otherwise the row is skipped for
                            ' this code without notice.
                            If ワーク有(JISYFDW2(2, j), "保険者マスタ", "HCD", "SEL=1") = True Then

                                ' These are fields 8 to 87 of the matched row, 80 values. Each
                                ' code takes a block of nine: code 46 starts at 0, code 47 at 9,
                                ' and so on up to code 52 at 54 (&H36). Within a block, +0 is the
                                ' code text and +1 to +8 feed J0011 to J0015, J0017, J0018 and
                                ' J0019. Codes 53 to 59 use the same layout in wrec12, and code 60
                                ' uses wrec13 from 0.
                                wrec11 =
                                                {
                                                JISYFDW2(8, j),
                                                JISYFDW2(9, j),
                                                JISYFDW2(10, j),
                                                JISYFDW2(11, j),
                                                JISYFDW2(12, j),
                                                JISYFDW2(13, j),
                                                JISYFDW2(14, j),
                                                JISYFDW2(15, j),
                                                JISYFDW2(16, j),
                                                JISYFDW2(17, j),
                                                JISYFDW2(18, j),
                                                JISYFDW2(19, j),
                                                JISYFDW2(20, j),
                                                JISYFDW2(21, j),
                                                JISYFDW2(22, j),
                                                JISYFDW2(23, j),
                                                JISYFDW2(24, j),
                                                JISYFDW2(25, j),
                                                JISYFDW2(26, j),
                                                JISYFDW2(27, j),
                                                JISYFDW2(28, j),
                                                JISYFDW2(29, j),
                                                JISYFDW2(30, j),
                                                JISYFDW2(31, j),
                                                JISYFDW2(32, j),
                                                JISYFDW2(33, j),
                                                JISYFDW2(34, j),
                                                JISYFDW2(35, j),
                                                JISYFDW2(36, j),
                                                JISYFDW2(37, j),
                                                JISYFDW2(38, j),
                                                JISYFDW2(39, j),
                                                JISYFDW2(40, j),
                                                JISYFDW2(41, j),
                                                JISYFDW2(42, j),
                                                JISYFDW2(43, j),
                                                JISYFDW2(44, j),
                                                JISYFDW2(45, j),
                                                JISYFDW2(46, j),
                                                JISYFDW2(47, j),
                                                JISYFDW2(48, j),
                                                JISYFDW2(49, j),
                                                JISYFDW2(50, j),
                                                JISYFDW2(51, j),
                                                JISYFDW2(52, j),
                                                JISYFDW2(53, j),
                                                JISYFDW2(54, j),
                                                JISYFDW2(55, j),
                                                JISYFDW2(56, j),
                                                JISYFDW2(57, j),
                                                JISYFDW2(58, j),
                                                JISYFDW2(59, j),
                                                JISYFDW2(60, j),
                                                JISYFDW2(61, j),
                                                JISYFDW2(62, j),
                                                JISYFDW2(63, j),
                                                JISYFDW2(64, j),
                                                JISYFDW2(65, j),
                                                JISYFDW2(66, j),
                                                JISYFDW2(67, j),
                                                JISYFDW2(68, j),
                                                JISYFDW2(69, j),
                                                JISYFDW2(70, j),
                                                JISYFDW2(71, j),
                                                JISYFDW2(72, j),
                                                JISYFDW2(73, j),
                                                JISYFDW2(74, j),
                                                JISYFDW2(75, j),
                                                JISYFDW2(76, j),
                                                JISYFDW2(77, j),
                                                JISYFDW2(78, j),
                                                JISYFDW2(79, j),
                                                JISYFDW2(80, j),
                                                JISYFDW2(81, j),
                                                JISYFDW2(82, j),
                                                JISYFDW2(83, j),
                                                JISYFDW2(84, j),
                                                JISYFDW2(85, j),
                                                JISYFDW2(86, j),
                                                JISYFDW2(87, j)
                                                }

                                ' wrec12, wrec13 and wrec46_52 come from the REC=11, 12 and 13
                                ' records with the same NENDO, TCD and HCD, with j + 1 passed as
                                ' the last argument. They are fetched for every code but read only
                                ' for codes 53 to 60, because If evaluates only the chosen branch.
                                ' If a lookup yields Nothing or too short an array, those codes
                                ' throw and the whole run stops.
                                wrec12 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07016F AND REC=11 AND NENDO=" & JISYFDW2(0, j) & " AND TCD=" & JISYFDW2(1, j) & " AND HCD=" & JISYFDW2(2, j), j + 1)
                                ' NENDO in these conditions is the raw field 0, for example "23",
                                ' not the date text that is written to the table's NENDO column.
                                ' The three conditions differ only in REC, so the arrays are the
                                ' REC=11, 12 and 13 records for one year, TCD and insurer.
                                wrec13 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07016F AND REC=12 AND NENDO=" & JISYFDW2(0, j) & " AND TCD=" & JISYFDW2(1, j) & " AND HCD=" & JISYFDW2(2, j), j + 1)
                                ' For each matching row these three lookups run once per code, 45
                                ' calls across the 15 codes, even though codes 46 to 52 read none
                                ' of their results and only codes 58 to 60 read wrec46_52.
                                wrec46_52 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07016F AND REC=13 AND NENDO=" & JISYFDW2(0, j) & " AND TCD=" & JISYFDW2(1, j) & " AND HCD=" & JISYFDW2(2, j), j + 1)

                                ' This is the code text for the current code. For example, code 49
                                ' reads wrec11(27) and code 60 reads wrec13(0). The last " "
                                ' branch is never taken, because cnt stays within 46 to 60. ｋ月
                                ' holds cnt as text ("46" to "60") and is compared numerically
                                ' with the hex literals under Option Strict Off.
                                wrec61_60 = If(ｋ月 = &H2E, wrec11(&H0),
                                            If(ｋ月 = &H2F, wrec11(&H9),
                                            If(ｋ月 = &H30, wrec11(&H12),
                                            If(ｋ月 = &H31, wrec11(&H1B),
                                            If(ｋ月 = &H32, wrec11(&H24),
                                            If(ｋ月 = &H33, wrec11(&H2D),
                                            If(ｋ月 = &H34, wrec11(&H36),
                                            If(ｋ月 = &H35, wrec12(&H0),
                                            If(ｋ月 = &H36, wrec12(&H9),
                                            If(ｋ月 = &H37, wrec12(&H12),
                                            If(ｋ月 = &H38, wrec12(&H1B),
                                            If(ｋ月 = &H39, wrec12(&H24),
                                            If(ｋ月 = &H3A, wrec12(&H2D),
                                            If(ｋ月 = &H3B, wrec12(&H36),
                                            If(ｋ月 = &H3C, wrec13(&H0), " ")))))))))))))))

                                ' The UPDATE is built by appending. For code 46, prefecture "13"
                                ' and insurer "7", it starts as "UPDATE JISY08F11B   SET NENDO =
                                ' '<date text>',TUKI = null,TCD = 13,HCD = 007,DIV = 46,CHKKEY =
                                ' '…'", followed by the data columns and the WHERE clause.
                                sSQL = ""
                                ' JISY08F11B is the only table this function writes, and the
                                ' fallback INSERT targets the same table.
                                sSQL = sSQL & "UPDATE JISY08F11B"
                                ' SET is followed by NENDO with no comma, and every later column
                                ' starts with its own comma. NENDO must therefore stay the first
                                ' assignment, or the list gets a stray comma.
                                sSQL = sSQL & "   SET "
                                ' NENDO gets the culture-formatted date text from wSeireki,
                                ' quoted.
                                sSQL = sSQL & "NENDO = '" & wSeireki & "'"
                                ' TUKI is always null on both paths, and the report code is kept
                                ' in DIV.
                                sSQL = sSQL & ",TUKI = null"
                                ' TCD is written unquoted, so gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must be numeric text.
                                ' HCD is formatted to three digits (Val("7") gives "007") but is
                                ' also unquoted. DIV repeats the code, which is also the last two
                                ' characters of CHKKEY.
                                sSQL = sSQL & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                ' The insurer is formatted the same way as inside CHKKEY, so HCD
                                ' and the key's insurer digits agree for the row.
                                sSQL = sSQL & ",HCD = " & Val(JISYFDW2(2, j)).ToString("000")
                                ' cnt is concatenated in decimal, so code &H2E is stored as DIV =
                                ' 46 and code &H3C as 60.
                                sSQL = sSQL & ",DIV = " & cnt
                                ' The key written here is the same string that the WHERE clause
                                ' matches, so an update never moves a row to a different key.
                                ' Single quotes are doubled so the literal stays closed.
                                sSQL = sSQL & ",CHKKEY = '" & ｋCHKKEY.Replace("'", "''") & "'"

                                'Data (K-全選択, L-全選択, M-全選択)

                                sSQL = sSQL & ",J0001 = '" & If(ｋ月 = &H2E, wrec11(&H0),
                                                                If(ｋ月 = &H2F, wrec11(&H9),
                                                                If(ｋ月 = &H30, wrec11(&H12),
                                                                If(ｋ月 = &H31, wrec11(&H1B),
                                                                If(ｋ月 = &H32, wrec11(&H24),
                                                                If(ｋ月 = &H33, wrec11(&H2D),
                                                                If(ｋ月 = &H34, wrec11(&H36),
                                                                If(ｋ月 = &H35, wrec12(&H0),
                                                                If(ｋ月 = &H36, wrec12(&H9),
                                                                If(ｋ月 = &H37, wrec12(&H12),
                                                                If(ｋ月 = &H38, wrec12(&H1B),
                                                                If(ｋ月 = &H39, wrec12(&H24),
                                                                If(ｋ月 = &H3A, wrec12(&H2D),
                                                                If(ｋ月 = &H3B, wrec12(&H36),
                                                                If(ｋ月 = &H3C, wrec13(&H0), " "))))))))))))))).Trim.Replace("'", "''") & "'"
                                '##JIS2023
                                sSQL = sSQL & ",J0002 = '" & If(wrec61_60.Trim <> "", wrec61_60.Substring(0, &H2).Trim, "").Replace("'", "''") & "'"
                                ' Together with J0002 above, these lines split the untrimmed code
                                ' text into three 2-character parts: "123456" gives "12", "34" and
                                ' "56". A non-blank code must be at least 6 characters long or
                                ' Substring throws, and leading spaces shift the parts.
                                sSQL = sSQL & ",J0003 = '" & If(wrec61_60.Trim <> "", wrec61_60.Substring(&H2, &H2).Trim, "").Replace("'", "''") & "'"
                                ' Text past the sixth character is dropped, so "1234567" still
                                ' gives "12", "34" and "56". A five-character code such as "12345"
                                ' passes the J0002 and J0003 cuts and then throws
                                ' ArgumentOutOfRangeException here, which ends the run.
                                sSQL = sSQL & ",J0004 = '" & If(wrec61_60.Trim <> "", wrec61_60.Substring(&H4, &H2).Trim, "").Replace("'", "''") & "'"
                                ' ｋ年度 is always eight digits, so only a blank code leads to the
                                ' empty name. The name is looked up in 附表事業名 by the date text in
                                ' wSeireki, 区分=2 and the trimmed code, as in the insert branch.
                                If ｋ年度.Trim <> "" And wrec61_60.Trim <> "" Then
                                    ' Two Replace steps guard two literals. The inner one doubles
                                    ' quotes in the code inside the 附表事業名 condition, and the outer
                                    ' one doubles quotes in the returned 中名称 before it goes into
                                    ' J0010. The test uses And, not AndAlso, so both sides are
                                    ' evaluated.
                                    sSQL = sSQL & ",J0010 = '" &
                                            Replace(Refer("附表事業名", "中名称",
                                                  "NENDO='" & wSeireki & "'" &
                                                    " AND 区分=2" &
                                                    " AND CD='" & wrec61_60.Trim.Replace("'", "''") & "'"), "'", "''") & "'"

                                Else
                                    ' A blank code stores an empty string in J0010, not null, and
                                    ' Refer is not called for it.
                                    sSQL = sSQL & ",J0010 = ''"
                                End If

                                ' Each numeric column picks offset +1 to +8 in the code's block
                                ' (see wrec11). Val turns blank or non-numeric text into 0, and
                                ' the Double is written unquoted in its default text form.
                                sSQL = sSQL & ",J0011 = " & If(ｋ月 = &H2E, Val(wrec11(&H1)),
                                                                If(ｋ月 = &H2F, Val(wrec11(&HA)),
                                                                If(ｋ月 = &H30, Val(wrec11(&H13)),
                                                                If(ｋ月 = &H31, Val(wrec11(&H1C)),
                                                                If(ｋ月 = &H32, Val(wrec11(&H25)),
                                                                If(ｋ月 = &H33, Val(wrec11(&H2E)),
                                                                If(ｋ月 = &H34, Val(wrec11(&H37)),
                                                                If(ｋ月 = &H35, Val(wrec12(&H1)),
                                                                If(ｋ月 = &H36, Val(wrec12(&HA)),
                                                                If(ｋ月 = &H37, Val(wrec12(&H13)),
                                                                If(ｋ月 = &H38, Val(wrec12(&H1C)),
                                                                If(ｋ月 = &H39, Val(wrec12(&H25)),
                                                                If(ｋ月 = &H3A, Val(wrec12(&H2E)),
                                                                If(ｋ月 = &H3B, Val(wrec12(&H37)),
                                                                If(ｋ月 = &H3C, Val(wrec13(&H1)), 0)))))))))))))))
                                ' J0012 takes offset +2. For code 50 (&H32) the block starts at 36
                                ' (&H24), so it reads wrec11(38), which is row field 46. A blank
                                ' field gives 0 through Val.
                                sSQL = sSQL & ",J0012 = " & If(ｋ月 = &H2E, Val(wrec11(&H2)),
                                                                If(ｋ月 = &H2F, Val(wrec11(&HB)),
                                                                If(ｋ月 = &H30, Val(wrec11(&H14)),
                                                                If(ｋ月 = &H31, Val(wrec11(&H1D)),
                                                                If(ｋ月 = &H32, Val(wrec11(&H26)),
                                                                If(ｋ月 = &H33, Val(wrec11(&H2F)),
                                                                If(ｋ月 = &H34, Val(wrec11(&H38)),
                                                                If(ｋ月 = &H35, Val(wrec12(&H2)),
                                                                If(ｋ月 = &H36, Val(wrec12(&HB)),
                                                                If(ｋ月 = &H37, Val(wrec12(&H14)),
                                                                If(ｋ月 = &H38, Val(wrec12(&H1D)),
                                                                If(ｋ月 = &H39, Val(wrec12(&H26)),
                                                                If(ｋ月 = &H3A, Val(wrec12(&H2F)),
                                                                If(ｋ月 = &H3B, Val(wrec12(&H38)),
                                                                If(ｋ月 = &H3C, Val(wrec13(&H2)),
                                                                0)))))))))))))))
                                ' J0013 takes offset +3. Code 53 is the first code to switch to
                                ' wrec12 and reads wrec12(3); from this code on, a missing or
                                ' short REC=11 array makes the run throw.
                                sSQL = sSQL & ",J0013 = " & If(ｋ月 = &H2E, Val(wrec11(&H3)),
                                                                If(ｋ月 = &H2F, Val(wrec11(&HC)),
                                                                If(ｋ月 = &H30, Val(wrec11(&H15)),
                                                                If(ｋ月 = &H31, Val(wrec11(&H1E)),
                                                                If(ｋ月 = &H32, Val(wrec11(&H27)),
                                                                If(ｋ月 = &H33, Val(wrec11(&H30)),
                                                                If(ｋ月 = &H34, Val(wrec11(&H39)),
                                                                If(ｋ月 = &H35, Val(wrec12(&H3)),
                                                                If(ｋ月 = &H36, Val(wrec12(&HC)),
                                                                If(ｋ月 = &H37, Val(wrec12(&H15)),
                                                                If(ｋ月 = &H38, Val(wrec12(&H1E)),
                                                                If(ｋ月 = &H39, Val(wrec12(&H27)),
                                                                If(ｋ月 = &H3A, Val(wrec12(&H30)),
                                                                If(ｋ月 = &H3B, Val(wrec12(&H39)),
                                                                If(ｋ月 = &H3C, Val(wrec13(&H3)),
                                                                0)))))))))))))))
                                ' J0014 takes offset +4. Code 60 reads wrec13(4), the fifth
                                ' element of the REC=12 record's array.
                                sSQL = sSQL & ",J0014 = " & If(ｋ月 = &H2E, Val(wrec11(&H4)),
                                                                If(ｋ月 = &H2F, Val(wrec11(&HD)),
                                                                If(ｋ月 = &H30, Val(wrec11(&H16)),
                                                                If(ｋ月 = &H31, Val(wrec11(&H1F)),
                                                                If(ｋ月 = &H32, Val(wrec11(&H28)),
                                                                If(ｋ月 = &H33, Val(wrec11(&H31)),
                                                                If(ｋ月 = &H34, Val(wrec11(&H3A)),
                                                                If(ｋ月 = &H35, Val(wrec12(&H4)),
                                                                If(ｋ月 = &H36, Val(wrec12(&HD)),
                                                                If(ｋ月 = &H37, Val(wrec12(&H16)),
                                                                If(ｋ月 = &H38, Val(wrec12(&H1F)),
                                                                If(ｋ月 = &H39, Val(wrec12(&H28)),
                                                                If(ｋ月 = &H3A, Val(wrec12(&H31)),
                                                                If(ｋ月 = &H3B, Val(wrec12(&H3A)),
                                                                If(ｋ月 = &H3C, Val(wrec13(&H4)),
                                                                0)))))))))))))))
                                ' J0015 takes offset +5. Val reads leading digits and skips
                                ' spaces, so "1,234" gives 1 because the comma ends the number,
                                ' and " 12 3" gives 123. Amounts in the source must therefore
                                ' carry no digit separators.
                                sSQL = sSQL & ",J0015 = " & If(ｋ月 = &H2E, Val(wrec11(&H5)),
                                                                If(ｋ月 = &H2F, Val(wrec11(&HE)),
                                                                If(ｋ月 = &H30, Val(wrec11(&H17)),
                                                                If(ｋ月 = &H31, Val(wrec11(&H20)),
                                                                If(ｋ月 = &H32, Val(wrec11(&H29)),
                                                                If(ｋ月 = &H33, Val(wrec11(&H32)),
                                                                If(ｋ月 = &H34, Val(wrec11(&H3B)),
                                                                If(ｋ月 = &H35, Val(wrec12(&H5)),
                                                                If(ｋ月 = &H36, Val(wrec12(&HE)),
                                                                If(ｋ月 = &H37, Val(wrec12(&H17)),
                                                                If(ｋ月 = &H38, Val(wrec12(&H20)),
                                                                If(ｋ月 = &H39, Val(wrec12(&H29)),
                                                                If(ｋ月 = &H3A, Val(wrec12(&H32)),
                                                                If(ｋ月 = &H3B, Val(wrec12(&H3B)),
                                                                If(ｋ月 = &H3C, Val(wrec13(&H5)),
                                                                0)))))))))))))))
                                ' J0016 is always written as 0, on both the update and the insert
                                ' path.
                                sSQL = sSQL & ",J0016 = 0"
                                ' J0017 is the stored figure divided by 100000: 1234567 gives
                                ' 12.34567. The Double goes into the SQL in its default text form,
                                ' so small figures appear in exponent form (1 gives 1E-05), and
                                ' the decimal separator follows the current culture.
                                sSQL = sSQL & ",J0017 = " & If(ｋ月 = &H2E, Val(wrec11(&H6)) / 100000,
                                                                If(ｋ月 = &H2F, Val(wrec11(&HF)) / 100000,
                                                                If(ｋ月 = &H30, Val(wrec11(&H18)) / 100000,
                                                                If(ｋ月 = &H31, Val(wrec11(&H21)) / 100000,
                                                                If(ｋ月 = &H32, Val(wrec11(&H2A)) / 100000,
                                                                If(ｋ月 = &H33, Val(wrec11(&H33)) / 100000,
                                                                If(ｋ月 = &H34, Val(wrec11(&H3C)) / 100000,
                                                                If(ｋ月 = &H35, Val(wrec12(&H6)) / 100000,
                                                                If(ｋ月 = &H36, Val(wrec12(&HF)) / 100000,
                                                                If(ｋ月 = &H37, Val(wrec12(&H18)) / 100000,
                                                                If(ｋ月 = &H38, Val(wrec12(&H21)) / 100000,
                                                                If(ｋ月 = &H39, Val(wrec12(&H2A)) / 100000,
                                                                If(ｋ月 = &H3A, Val(wrec12(&H33)) / 100000,
                                                                If(ｋ月 = &H3B, Val(wrec12(&H3C)) / 100000,
                                                                If(ｋ月 = &H3C, Val(wrec13(&H6)) / 100000, 0)))))))))))))))
                                ' J0018 takes offset +7. Code 46 reads wrec11(7), which is row
                                ' field 15, and the same slot for code 47 is wrec11(16), nine
                                ' positions further on.
                                sSQL = sSQL & ",J0018 = " & If(ｋ月 = &H2E, Val(wrec11(&H7)),
                                                                If(ｋ月 = &H2F, Val(wrec11(&H10)),
                                                                If(ｋ月 = &H30, Val(wrec11(&H19)),
                                                                If(ｋ月 = &H31, Val(wrec11(&H22)),
                                                                If(ｋ月 = &H32, Val(wrec11(&H2B)),
                                                                If(ｋ月 = &H33, Val(wrec11(&H34)),
                                                                If(ｋ月 = &H34, Val(wrec11(&H3D)),
                                                                If(ｋ月 = &H35, Val(wrec12(&H7)),
                                                                If(ｋ月 = &H36, Val(wrec12(&H10)),
                                                                If(ｋ月 = &H37, Val(wrec12(&H19)),
                                                                If(ｋ月 = &H38, Val(wrec12(&H22)),
                                                                If(ｋ月 = &H39, Val(wrec12(&H2B)),
                                                                If(ｋ月 = &H3A, Val(wrec12(&H34)),
                                                                If(ｋ月 = &H3B, Val(wrec12(&H3D)),
                                                                If(ｋ月 = &H3C, Val(wrec13(&H7)),
                                                                0)))))))))))))))
                                ' J0019 takes offset +8, the last value of a block, and the next
                                ' code's block starts one position later with its code text. Code
                                ' 59 reads wrec12(62), the highest index used in wrec12.
                                sSQL = sSQL & ",J0019 = " & If(ｋ月 = &H2E, Val(wrec11(&H8)),
                                                        If(ｋ月 = &H2F, Val(wrec11(&H11)),
                                                        If(ｋ月 = &H30, Val(wrec11(&H1A)),
                                                        If(ｋ月 = &H31, Val(wrec11(&H23)),
                                                        If(ｋ月 = &H32, Val(wrec11(&H2C)),
                                                        If(ｋ月 = &H33, Val(wrec11(&H35)),
                                                        If(ｋ月 = &H34, Val(wrec11(&H3E)),
                                                        If(ｋ月 = &H35, Val(wrec12(&H8)),
                                                        If(ｋ月 = &H36, Val(wrec12(&H11)),
                                                        If(ｋ月 = &H37, Val(wrec12(&H1A)),
                                                        If(ｋ月 = &H38, Val(wrec12(&H23)),
                                                        If(ｋ月 = &H39, Val(wrec12(&H2C)),
                                                        If(ｋ月 = &H3A, Val(wrec12(&H35)),
                                                        If(ｋ月 = &H3B, Val(wrec12(&H3E)),
                                                        If(ｋ月 = &H3C, Val(wrec13(&H8)),
                                                        0)))))))))))))))

                                ' J0161 is always written as 0, on both paths.
                                sSQL = sSQL & ",J0161 = 0"
                                ' 入力フラグ is set only for codes 58, 59 and 60, from wrec46_52
                                ' elements 9, 10 and 11. Every other code writes 0, so wrec46_52
                                ' needs at least 12 elements only when those codes run.
                                sSQL = sSQL & ",入力フラグ = " & If(ｋ月 = &H3A, Val(wrec46_52(9)),
                                                                If(ｋ月 = &H3B, Val(wrec46_52(10)),
                                                                If(ｋ月 = &H3C, Val(wrec46_52(11)), 0)))
                                ' SEL is reset to 0 by both the update and the insert.
                                sSQL = sSQL & ",SEL = 0"
                                ' CDATE takes today's date as text in the current culture's
                                ' format.
                                sSQL = sSQL & ",CDATE = '" & Date.Today & "'"
                                ' No year or code is named here apart from the key, because CHKKEY
                                ' already contains the year, insurer and code.
                                sSQL = sSQL & " WHERE "
                                ' CHKKEY alone selects the row to update, so every row sharing the
                                ' key is overwritten.
                                sSQL = sSQL & "CHKKEY = '" & ｋCHKKEY.Replace("'", "''") & "'"

                                ' A result of zero or less from ExecuteSql5 is taken as meaning no
                                ' row has this key, and the same values are then inserted. The
                                ' result of the insert is not checked.
                                If dbj.ExecuteSql5(sSQL) <= 0 Then

                                    ' The column list must stay in step with the values below: 24
                                    ' columns, in the same order and count.
                                    sSQL = ""
                                    ' The INSERT runs only after the update reports no row. It
                                    ' repeats every value that the UPDATE set, so a new row holds
                                    ' the same content an update would have written.
                                    sSQL = sSQL & "Insert Into JISY08F11B"
                                    sSQL = sSQL & "  ("
                                    sSQL = sSQL & "NENDO"
                                    sSQL = sSQL & ",TUKI"
                                    sSQL = sSQL & ",TCD"
                                    sSQL = sSQL & ",HCD"
                                    sSQL = sSQL & ",DIV"
                                    sSQL = sSQL & ",CHKKEY"
                                    sSQL = sSQL & ",J0001"
                                    sSQL = sSQL & ",J0002"
                                    sSQL = sSQL & ",J0003"
                                    sSQL = sSQL & ",J0004"
                                    sSQL = sSQL & ",J0010"
                                    sSQL = sSQL & ",J0011"
                                    sSQL = sSQL & ",J0012"
                                    sSQL = sSQL & ",J0013"
                                    sSQL = sSQL & ",J0014"
                                    sSQL = sSQL & ",J0015"
                                    sSQL = sSQL & ",J0016"
                                    sSQL = sSQL & ",J0017"
                                    sSQL = sSQL & ",J0018"
                                    sSQL = sSQL & ",J0019"
                                    sSQL = sSQL & ",J0161"
                                    sSQL = sSQL & ",入力フラグ"
                                    sSQL = sSQL & ",SEL"
                                    sSQL = sSQL & ",CDATE"
                                    sSQL = sSQL & ") Values  ("
                                    ' Each value repeats the UPDATE expression for the same
                                    ' column, so change both places together.
                                    sSQL = sSQL & " '" & wSeireki & "'"
                                    ' Values go in the column-list order: NENDO, TUKI, TCD, HCD,
                                    ' DIV and CHKKEY, then J0001 to J0004, J0010, J0011 to J0019,
                                    ' J0161, 入力フラグ, SEL and CDATE. This is the second value, TUKI,
                                    ' written as null.
                                    sSQL = sSQL & ", null"
                                    sSQL = sSQL & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                    sSQL = sSQL & "," & Val(JISYFDW2(2, j)).ToString("000")
                                    ' The fifth value, DIV, is cnt in decimal, the same number
                                    ' that ends CHKKEY.
                                    sSQL = sSQL & "," & cnt
                                    sSQL = sSQL & ",'" & ｋCHKKEY.Replace("'", "''") & "'"
                                    ' The seventh value, J0001, is the selected code text trimmed,
                                    ' the same string as wrec61_60.Trim; a blank code stores an
                                    ' empty string.
                                    sSQL = sSQL & ", '" & If(ｋ月 = &H2E, wrec11(&H0),
                                                            If(ｋ月 = &H2F, wrec11(&H9),
                                                            If(ｋ月 = &H30, wrec11(&H12),
                                                            If(ｋ月 = &H31, wrec11(&H1B),
                                                            If(ｋ月 = &H32, wrec11(&H24),
                                                            If(ｋ月 = &H33, wrec11(&H2D),
                                                            If(ｋ月 = &H34, wrec11(&H36),
                                                            If(ｋ月 = &H35, wrec12(&H0),
                                                            If(ｋ月 = &H36, wrec12(&H9),
                                                            If(ｋ月 = &H37, wrec12(&H12),
                                                            If(ｋ月 = &H38, wrec12(&H1B),
                                                            If(ｋ月 = &H39, wrec12(&H24),
                                                            If(ｋ月 = &H3A, wrec12(&H2D),
                                                            If(ｋ月 = &H3B, wrec12(&H36),
                                                            If(ｋ月 = &H3C, wrec13(&H0), " "))))))))))))))).Trim.Replace("'", "''") & "'"

                                    ' These three values are the same 2-character split of the
                                    ' code text as J0002 to J0004, with the same 6-character
                                    ' minimum.
                                    sSQL = sSQL & ",'" & If(wrec61_60.Trim <> "", wrec61_60.Substring(0, &H2).Trim, "").Replace("'", "''") & "'"
                                    ' The ninth value, J0003, takes characters 3 and 4 of the code
                                    ' text.
                                    sSQL = sSQL & ",'" & If(wrec61_60.Trim <> "", wrec61_60.Substring(&H2, &H2).Trim, "").Replace("'", "''") & "'"
                                    ' This is the tenth value, J0004. The update already made the
                                    ' same cuts from the same text, so once the UPDATE was built
                                    ' these Substring calls cannot fail here.
                                    sSQL = sSQL & ",'" & If(wrec61_60.Trim <> "", wrec61_60.Substring(&H4, &H2).Trim, "").Replace("'", "''") & "'"
                                    If ｋ年度.Trim <> "" And wrec61_60.Trim <> "" Then
                                        ' This is the same name lookup as in the update, with the code
                                        ' trimmed before it is quoted.
                                        sSQL = sSQL & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wSeireki & "' AND 区分=2 AND CD='" & wrec61_60.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                                    Else
                                        ' The eleventh value, J0010, stays an empty string when
                                        ' the code is blank, as in the update.
                                        sSQL = sSQL & ",''"
                                    End If

                                    ' These use the same block offsets as J0011 to J0015 in the
                                    ' update.
                                    sSQL = sSQL & "," & If(ｋ月 = &H2E, Val(wrec11(&H1)),
                                                            If(ｋ月 = &H2F, Val(wrec11(&HA)),
                                                            If(ｋ月 = &H30, Val(wrec11(&H13)),
                                                            If(ｋ月 = &H31, Val(wrec11(&H1C)),
                                                            If(ｋ月 = &H32, Val(wrec11(&H25)),
                                                            If(ｋ月 = &H33, Val(wrec11(&H2E)),
                                                            If(ｋ月 = &H34, Val(wrec11(&H37)),
                                                            If(ｋ月 = &H35, Val(wrec12(&H1)),
                                                            If(ｋ月 = &H36, Val(wrec12(&HA)),
                                                            If(ｋ月 = &H37, Val(wrec12(&H13)),
                                                            If(ｋ月 = &H38, Val(wrec12(&H1C)),
                                                            If(ｋ月 = &H39, Val(wrec12(&H25)),
                                                            If(ｋ月 = &H3A, Val(wrec12(&H2E)),
                                                            If(ｋ月 = &H3B, Val(wrec12(&H37)),
                                                            If(ｋ月 = &H3C, Val(wrec13(&H1)), 0)))))))))))))))
                                    ' The thirteenth value, J0012, takes offset +2 in the code's
                                    ' block.
                                    sSQL = sSQL & "," & If(ｋ月 = &H2E, Val(wrec11(&H2)),
                                                            If(ｋ月 = &H2F, Val(wrec11(&HB)),
                                                            If(ｋ月 = &H30, Val(wrec11(&H14)),
                                                            If(ｋ月 = &H31, Val(wrec11(&H1D)),
                                                            If(ｋ月 = &H32, Val(wrec11(&H26)),
                                                            If(ｋ月 = &H33, Val(wrec11(&H2F)),
                                                            If(ｋ月 = &H34, Val(wrec11(&H38)),
                                                            If(ｋ月 = &H35, Val(wrec12(&H2)),
                                                            If(ｋ月 = &H36, Val(wrec12(&HB)),
                                                            If(ｋ月 = &H37, Val(wrec12(&H14)),
                                                            If(ｋ月 = &H38, Val(wrec12(&H1D)),
                                                            If(ｋ月 = &H39, Val(wrec12(&H26)),
                                                            If(ｋ月 = &H3A, Val(wrec12(&H2F)),
                                                            If(ｋ月 = &H3B, Val(wrec12(&H38)),
                                                            If(ｋ月 = &H3C, Val(wrec13(&H2)),
                                                            0)))))))))))))))
                                    ' The fourteenth value, J0013, takes offset +3 in the code's
                                    ' block.
                                    sSQL = sSQL & "," & If(ｋ月 = &H2E, Val(wrec11(&H3)),
                                                            If(ｋ月 = &H2F, Val(wrec11(&HC)),
                                                            If(ｋ月 = &H30, Val(wrec11(&H15)),
                                                            If(ｋ月 = &H31, Val(wrec11(&H1E)),
                                                            If(ｋ月 = &H32, Val(wrec11(&H27)),
                                                            If(ｋ月 = &H33, Val(wrec11(&H30)),
                                                            If(ｋ月 = &H34, Val(wrec11(&H39)),
                                                            If(ｋ月 = &H35, Val(wrec12(&H3)),
                                                            If(ｋ月 = &H36, Val(wrec12(&HC)),
                                                            If(ｋ月 = &H37, Val(wrec12(&H15)),
                                                            If(ｋ月 = &H38, Val(wrec12(&H1E)),
                                                            If(ｋ月 = &H39, Val(wrec12(&H27)),
                                                            If(ｋ月 = &H3A, Val(wrec12(&H30)),
                                                            If(ｋ月 = &H3B, Val(wrec12(&H39)),
                                                            If(ｋ月 = &H3C, Val(wrec13(&H3)),
                                                            0)))))))))))))))
                                    ' The fifteenth value, J0014, takes offset +4 in the code's
                                    ' block.
                                    sSQL = sSQL & "," & If(ｋ月 = &H2E, Val(wrec11(&H4)),
                                                    If(ｋ月 = &H2F, Val(wrec11(&HD)),
                                                    If(ｋ月 = &H30, Val(wrec11(&H16)),
                                                    If(ｋ月 = &H31, Val(wrec11(&H1F)),
                                                    If(ｋ月 = &H32, Val(wrec11(&H28)),
                                                    If(ｋ月 = &H33, Val(wrec11(&H31)),
                                                    If(ｋ月 = &H34, Val(wrec11(&H3A)),
                                                    If(ｋ月 = &H35, Val(wrec12(&H4)),
                                                    If(ｋ月 = &H36, Val(wrec12(&HD)),
                                                    If(ｋ月 = &H37, Val(wrec12(&H16)),
                                                    If(ｋ月 = &H38, Val(wrec12(&H1F)),
                                                    If(ｋ月 = &H39, Val(wrec12(&H28)),
                                                    If(ｋ月 = &H3A, Val(wrec12(&H31)),
                                                    If(ｋ月 = &H3B, Val(wrec12(&H3A)),
                                                    If(ｋ月 = &H3C, Val(wrec13(&H4)),
                                                    0)))))))))))))))
                                    ' The sixteenth value, J0015, takes offset +5 in the code's
                                    ' block.
                                    sSQL = sSQL & "," & If(ｋ月 = &H2E, Val(wrec11(&H5)),
                                                    If(ｋ月 = &H2F, Val(wrec11(&HE)),
                                                    If(ｋ月 = &H30, Val(wrec11(&H17)),
                                                    If(ｋ月 = &H31, Val(wrec11(&H20)),
                                                    If(ｋ月 = &H32, Val(wrec11(&H29)),
                                                    If(ｋ月 = &H33, Val(wrec11(&H32)),
                                                    If(ｋ月 = &H34, Val(wrec11(&H3B)),
                                                    If(ｋ月 = &H35, Val(wrec12(&H5)),
                                                    If(ｋ月 = &H36, Val(wrec12(&HE)),
                                                    If(ｋ月 = &H37, Val(wrec12(&H17)),
                                                    If(ｋ月 = &H38, Val(wrec12(&H20)),
                                                    If(ｋ月 = &H39, Val(wrec12(&H29)),
                                                    If(ｋ月 = &H3A, Val(wrec12(&H32)),
                                                    If(ｋ月 = &H3B, Val(wrec12(&H3B)),
                                                    If(ｋ月 = &H3C, Val(wrec13(&H5)),
                                                0)))))))))))))))
                                    ' The seventeenth value, J0016, is the literal 0, as in the
                                    ' update; J0017 follows as the eighteenth.
                                    sSQL = sSQL & "," & "0"
                                    ' This divides by 100000, as J0017 does in the update.
                                    sSQL = sSQL & "," & If(ｋ月 = &H2E, Val(wrec11(&H6)) / 100000,
                                                    If(ｋ月 = &H2F, Val(wrec11(&HF)) / 100000,
                                                    If(ｋ月 = &H30, Val(wrec11(&H18)) / 100000,
                                                    If(ｋ月 = &H31, Val(wrec11(&H21)) / 100000,
                                                    If(ｋ月 = &H32, Val(wrec11(&H2A)) / 100000,
                                                    If(ｋ月 = &H33, Val(wrec11(&H33)) / 100000,
                                                    If(ｋ月 = &H34, Val(wrec11(&H3C)) / 100000,
                                                    If(ｋ月 = &H35, Val(wrec12(&H6)) / 100000,
                                                    If(ｋ月 = &H36, Val(wrec12(&HF)) / 100000,
                                                    If(ｋ月 = &H37, Val(wrec12(&H18)) / 100000,
                                                    If(ｋ月 = &H38, Val(wrec12(&H21)) / 100000,
                                                    If(ｋ月 = &H39, Val(wrec12(&H2A)) / 100000,
                                                    If(ｋ月 = &H3A, Val(wrec12(&H33)) / 100000,
                                                    If(ｋ月 = &H3B, Val(wrec12(&H3C)) / 100000,
                                                    If(ｋ月 = &H3C, Val(wrec13(&H6)) / 100000, 0)))))))))))))))
                                    ' The nineteenth value, J0018, takes offset +7 in the code's
                                    ' block.
                                    sSQL = sSQL & "," & If(ｋ月 = &H2E, Val(wrec11(&H7)),
                                                    If(ｋ月 = &H2F, Val(wrec11(&H10)),
                                                    If(ｋ月 = &H30, Val(wrec11(&H19)),
                                                    If(ｋ月 = &H31, Val(wrec11(&H22)),
                                                    If(ｋ月 = &H32, Val(wrec11(&H2B)),
                                                    If(ｋ月 = &H33, Val(wrec11(&H34)),
                                                    If(ｋ月 = &H34, Val(wrec11(&H3D)),
                                                    If(ｋ月 = &H35, Val(wrec12(&H7)),
                                                    If(ｋ月 = &H36, Val(wrec12(&H10)),
                                                    If(ｋ月 = &H37, Val(wrec12(&H19)),
                                                    If(ｋ月 = &H38, Val(wrec12(&H22)),
                                                    If(ｋ月 = &H39, Val(wrec12(&H2B)),
                                                    If(ｋ月 = &H3A, Val(wrec12(&H34)),
                                                    If(ｋ月 = &H3B, Val(wrec12(&H3D)),
                                                    If(ｋ月 = &H3C, Val(wrec13(&H7)),
                                                    0)))))))))))))))
                                    ' The twentieth value, J0019, takes offset +8, the last slot
                                    ' of the block.
                                    sSQL = sSQL & "," & If(ｋ月 = &H2E, Val(wrec11(&H8)),
                                                    If(ｋ月 = &H2F, Val(wrec11(&H11)),
                                                    If(ｋ月 = &H30, Val(wrec11(&H1A)),
                                                    If(ｋ月 = &H31, Val(wrec11(&H23)),
                                                    If(ｋ月 = &H32, Val(wrec11(&H2C)),
                                                    If(ｋ月 = &H33, Val(wrec11(&H35)),
                                                    If(ｋ月 = &H34, Val(wrec11(&H3E)),
                                                    If(ｋ月 = &H35, Val(wrec12(&H8)),
                                                    If(ｋ月 = &H36, Val(wrec12(&H11)),
                                                    If(ｋ月 = &H37, Val(wrec12(&H1A)),
                                                    If(ｋ月 = &H38, Val(wrec12(&H23)),
                                                    If(ｋ月 = &H39, Val(wrec12(&H2C)),
                                                    If(ｋ月 = &H3A, Val(wrec12(&H35)),
                                                    If(ｋ月 = &H3B, Val(wrec12(&H3E)),
                                                    If(ｋ月 = &H3C, Val(wrec13(&H8)),
                                                    0)))))))))))))))

                                    ' The twenty-first value, J0161, is the literal 0; 入力フラグ
                                    ' follows as the twenty-second.
                                    sSQL = sSQL & "," & "0"

                                    'Data (K-全選択, L-全選択, M-全選択)
                                    sSQL = sSQL & "," & If(ｋ月 = &H3A, Val(wrec46_52(9)),
                                                    If(ｋ月 = &H3B, Val(wrec46_52(10)),
                                                    If(ｋ月 = &H3C, Val(wrec46_52(11)), 0)))
                                    ' The twenty-third value, SEL, is 0, matching the reset in the
                                    ' update.
                                    sSQL = sSQL & "," & "0"
                                    ' The twenty-fourth and last value, CDATE, is today's date in
                                    ' the current culture's text form, quoted.
                                    sSQL = sSQL & ", '" & Date.Today & "'"
                                    ' The closing parenthesis ends the value list, which must now
                                    ' hold exactly as many values as the column list.
                                    sSQL = sSQL & ")"
                                    ' Two source rows with the same year, insurer and code but a
                                    ' different field 1 produce the same CHKKEY, because the key
                                    ' uses the prefecture argument instead of field 1. The first
                                    ' of them is inserted here, and the later one then overwrites
                                    ' it through the UPDATE. A second run over the same data
                                    ' likewise updates the existing rows instead of inserting.
                                    dbj.ExecuteSql5(sSQL)
                                End If
                            End If

                        End If
                    End If

                Next

            Next

        Catch ex As Exception

            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception. Rows already written for earlier rows or codes are not undone here.
            Throw New Exception("DJIY07016F14 " & ex.Message, ex)

        End Try

        ' True means only that no exception occurred. It is also returned when no row matched the
        ' filter or nothing was written.
        DJIY07016F14 = True
        Exit Function

    End Function


End Class
