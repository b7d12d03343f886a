' Copies worksheet records of form Y07013 into table JISY092, one row per year, prefecture and
' insurer. DJIY07013 walks the JISYFDW2 array, which is held outside the method, row by row. It
' keeps the 01 rows whose derived year text falls between the two bounds and whose insurer passes
' the ワーク有 check, and collects their 02, 03 and 04 companions through ワーク参照1. Each kept row
' becomes an UPDATE keyed on CHKKEY, followed by an INSERT with the same values when the UPDATE
' reports no affected row; both statements go to dbj.ExecuteSql5. JISYFDW2 must be loaded first,
' with at least 88 fields per row, since fields 0 to 87 are read, and rows that fail the insurer
' check write nothing.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' For each worksheet row of form Y07013 with record type 01 whose year lies in the given
    ''' range, this combines the row's figures with its matching 02, 03 and 04 records. It writes
    ''' one JISY092 row per year, prefecture and insurer, updating by key or else inserting.
    ''' Failures are thrown, not returned.
    ''' </summary>
    Public Function DJIY07013(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' rtn is the result on the normal path: it starts False and becomes True only after the
        ' loop has finished.
        Dim rtn As Boolean = False

        ' One Try wraps the whole scan, so an exception on any row stops the scan at that row and
        ' leaves every later row unprocessed. The exception can come from an array index, a
        ' Substring, a conversion or a called routine.
        Try

            ' With no worksheet data loaded, the method returns False before touching the
            ' database. Every run that completes returns True, even if no row matched.
            If JISYFDW2 Is Nothing Then
                ' Exit Function returns the function's own implicit result, not rtn, and that
                ' result is still its default False. The caller therefore gets False here whatever
                ' rtn holds.
                rtn = False
                ' Leaving here also skips the rtn = True at the end, which only a finished loop
                ' reaches.
                Exit Function
            End If

            ' strSQL is rebuilt from empty for each statement: first the UPDATE, then the INSERT
            ' for the same row when one is needed.
            Dim strSQL As String = ""
            ' d1, d2 and d3 live outside the loop, but each is assigned before it is read in the
            ' same pass, so no values carry over from an earlier row.
            Dim d1() As String
            ' d2 feeds the J0131 to J0193 block, and d3 feeds only the ten input flags.
            Dim d2() As String
            Dim d3() As String

            ' JISYFDW2 is indexed as (field, row), so the second dimension counts the rows.
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1

                ' The first row with an empty field 0 ends the scan. Rows after it are never read,
                ' even if they are filled.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                    ' Stopping here is not an error, and the method still goes on to return True.
                    Exit For
                End If

                ' data(0) is field 8 of the row, and each later index is the next field.
                Dim data() As String = {
                JISYFDW2(8, i), JISYFDW2(9, i), JISYFDW2(10, i), JISYFDW2(11, i), JISYFDW2(12, i), JISYFDW2(13, i), JISYFDW2(14, i), JISYFDW2(15, i),
                JISYFDW2(16, i), JISYFDW2(17, i), JISYFDW2(18, i), JISYFDW2(19, i), JISYFDW2(20, i), JISYFDW2(21, i), JISYFDW2(22, i), JISYFDW2(23, i),
                JISYFDW2(24, i), JISYFDW2(25, i), JISYFDW2(26, i), JISYFDW2(27, i), JISYFDW2(28, i), JISYFDW2(29, i), JISYFDW2(30, i), JISYFDW2(31, i),
                JISYFDW2(32, i), JISYFDW2(33, i), JISYFDW2(34, i), JISYFDW2(35, i), JISYFDW2(36, i), JISYFDW2(37, i), JISYFDW2(38, i), JISYFDW2(39, i),
                JISYFDW2(40, i), JISYFDW2(41, i), JISYFDW2(42, i), JISYFDW2(43, i), JISYFDW2(44, i), JISYFDW2(45, i), JISYFDW2(46, i), JISYFDW2(47, i),
                JISYFDW2(48, i), JISYFDW2(49, i), JISYFDW2(50, i), JISYFDW2(51, i), JISYFDW2(52, i), JISYFDW2(53, i), JISYFDW2(54, i), JISYFDW2(55, i),
                JISYFDW2(56, i), JISYFDW2(57, i), JISYFDW2(58, i), JISYFDW2(59, i), JISYFDW2(60, i), JISYFDW2(61, i), JISYFDW2(62, i), JISYFDW2(63, i),
                JISYFDW2(64, i), JISYFDW2(65, i), JISYFDW2(66, i), JISYFDW2(67, i), JISYFDW2(68, i), JISYFDW2(69, i), JISYFDW2(70, i), JISYFDW2(71, i),
                JISYFDW2(72, i), JISYFDW2(73, i), JISYFDW2(74, i), JISYFDW2(75, i), JISYFDW2(76, i), JISYFDW2(77, i), JISYFDW2(78, i), JISYFDW2(79, i),
                JISYFDW2(80, i), JISYFDW2(81, i), JISYFDW2(82, i), JISYFDW2(83, i), JISYFDW2(84, i), JISYFDW2(85, i), JISYFDW2(86, i), JISYFDW2(87, i)}

                ' Field 0 is added to 2000, so "18" becomes "2018". Text that Val cannot read
                ' counts as 0 and gives "2000".
                Dim w_年 As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000")
                ' w_年月 has the form yyyyMMdd, for example "20180101", and is split back into
                ' "2018/01/01" for parsing. A four-digit value such as "2018" in field 0 gives
                ' year 4018, since 2000 is always added.
                Dim w_年月 As String = w_年 & "0101"
                ' Assigning the parsed date back to a String gives the current culture's full
                ' date-time text, not a bare year. That text is what is stored in NENDO and
                ' compared below.
                Dim w_年度 As String = System.DateTime.Parse(w_年月.Substring(0, 4) & "/" & w_年月.Substring(4, 2) & "/" & w_年月.Substring(6, 2))

                ' The year bounds are compared with that text as strings, not as dates, so callers
                ' must pass them in the same textual form. Only records of form Y07013 whose field
                ' 3 is "01" start a write. Their 02 to 04 records are pulled in through the
                ' lookups below.
                If JISYFDW2(7, i) = "Y07013" And
                            JISYFDW2(3, i) = "01" And
                            w_年度 >= g開始年度 And
                            w_年度 <= g終了年度 Then
                    'DB更新が必要
                    Dim w_都道府県番号 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' The subcode is fixed at "00" and ends every key. DIV is likewise always
                    ' written as 00.
                    Dim w_サブコード As String = "00"

                    ' For year 2018, prefecture "13" and insurer "005" the key is
                    ' "20180000001300500". The UPDATE finds rows by this key alone. Any change to
                    ' how the key is built leaves earlier rows unmatched and inserts new ones beside
                    ' them. The insurer code goes into the key as three digits, so "5" and "005"
                    ' give the same key.
                    Dim w_CHKKEY As String = System.DateTime.Parse(w_年度).ToString("yyyy") & "000000" & w_都道府県番号 & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(w_サブコード).ToString("00")

                    '存在しない事もある()
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") Then
                        ' The three continuation records are matched on the row's own year, field
                        ' 1 and insurer code. The stored TCD comes from the prefecture argument
                        ' instead, so a row whose field 1 differs from the argument is still
                        ' written under the argument's value.
                        d1 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07013 AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        ' d1 is read up to index 36 and d2 up to index 38, so these lookups must
                        ' return arrays of at least 37 and 39 entries. A shorter array or Nothing
                        ' throws while the SQL is being built, before either statement for this
                        ' row runs, and the Catch rethrows it. The NENDO term uses field 0 as it
                        ' stands, such as "18", not the 2000-based year.
                        d2 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07013 AND REC=03 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        ' Only d3(0) is used, and only its first ten characters, so d3 needs at
                        ' least one entry whose text is ten or more characters long.
                        d3 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07013 AND REC=04 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        ' Each SET pair here must mirror, position by position, the INSERT column
                        ' list and its values list below. Adding, removing or reordering a figure
                        ' means editing all three in step.
                        strSQL = ""
                        ' The UPDATE is always tried first, and its result alone decides whether
                        ' the INSERT below runs.
                        strSQL = strSQL + "UPDATE JISY092"
                        strSQL = strSQL + "   SET "
                        ' NENDO is written as a quoted string, while TCD, HCD and DIV below go in
                        ' unquoted.
                        strSQL = strSQL + "NENDO = '" & w_年度 & "'"
                        ' TUKI is set to SQL null on every write, so an update clears any value
                        ' already held in that column.
                        strSQL = strSQL + ",TUKI = " & "null"
                        ' Val drops leading zeros, so prefecture "01" is stored here as 1, while
                        ' the key keeps "01".
                        strSQL = strSQL + ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        ' This column gets the insurer code padded to three digits, so 5 becomes
                        ' 005, as the key does.
                        strSQL = strSQL + ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        strSQL = strSQL + ",DIV = " & "00"
                        ' CHKKEY is set to the same key the WHERE clause searches for, so an
                        ' update never changes it. The year part and the insurer part come from
                        ' number formatting, so the prefecture argument is the only raw text that
                        ' can bring a quote into the key.
                        strSQL = strSQL + ",CHKKEY = '" & w_CHKKEY.Replace("'", "''") & "'"
                        ' The amount is divided by 10^8, so 250000000 is stored as 2.5. J0193 gets
                        ' the same scaling in both statements. Every other figure is stored as
                        ' read.
                        strSQL = strSQL + ",J0001 = " & Val(data(0)) / 100000000
                        ' data(1) to data(42) map in order onto J0011 to J0062, skipping column
                        ' numbers ending in 0 or 4. Val turns empty or non-numeric text into 0.
                        strSQL = strSQL + ",J0011 = " & Val(data(1))
                        ' Val stops at the first character it cannot read, so "1,234" is stored as
                        ' 1 and "12abc" as 12.
                        strSQL = strSQL + ",J0012 = " & Val(data(2))
                        strSQL = strSQL + ",J0013 = " & Val(data(3))
                        ' J0014 is skipped, so data(3) goes to J0013 and data(4) to J0015.
                        strSQL = strSQL + ",J0015 = " & Val(data(4))
                        strSQL = strSQL + ",J0016 = " & Val(data(5))
                        strSQL = strSQL + ",J0017 = " & Val(data(6))
                        strSQL = strSQL + ",J0018 = " & Val(data(7))
                        strSQL = strSQL + ",J0019 = " & Val(data(8))
                        ' data(8) closed the 10s at J0019, and data(9) opens the 20s at J0021.
                        ' Each full decade takes eight values, with final digits 1, 2, 3, 5, 6, 7,
                        ' 8 and 9.
                        strSQL = strSQL + ",J0021 = " & Val(data(9))
                        strSQL = strSQL + ",J0022 = " & Val(data(10))
                        strSQL = strSQL + ",J0023 = " & Val(data(11))
                        strSQL = strSQL + ",J0025 = " & Val(data(12))
                        strSQL = strSQL + ",J0026 = " & Val(data(13))
                        strSQL = strSQL + ",J0027 = " & Val(data(14))
                        strSQL = strSQL + ",J0028 = " & Val(data(15))
                        strSQL = strSQL + ",J0029 = " & Val(data(16))
                        strSQL = strSQL + ",J0031 = " & Val(data(17))
                        strSQL = strSQL + ",J0032 = " & Val(data(18))
                        strSQL = strSQL + ",J0033 = " & Val(data(19))
                        strSQL = strSQL + ",J0035 = " & Val(data(20))
                        strSQL = strSQL + ",J0036 = " & Val(data(21))
                        strSQL = strSQL + ",J0037 = " & Val(data(22))
                        strSQL = strSQL + ",J0038 = " & Val(data(23))
                        strSQL = strSQL + ",J0039 = " & Val(data(24))
                        strSQL = strSQL + ",J0041 = " & Val(data(25))
                        strSQL = strSQL + ",J0042 = " & Val(data(26))
                        strSQL = strSQL + ",J0043 = " & Val(data(27))
                        strSQL = strSQL + ",J0045 = " & Val(data(28))
                        strSQL = strSQL + ",J0046 = " & Val(data(29))
                        strSQL = strSQL + ",J0047 = " & Val(data(30))
                        strSQL = strSQL + ",J0048 = " & Val(data(31))
                        strSQL = strSQL + ",J0049 = " & Val(data(32))
                        ' For n from 1 to 40, data(n) lands in decade 1 + (n - 1) \ 8. For
                        ' example, n = 33 gives 1 + 32 \ 8 = 5, which is J0051.
                        strSQL = strSQL + ",J0051 = " & Val(data(33))
                        strSQL = strSQL + ",J0052 = " & Val(data(34))
                        strSQL = strSQL + ",J0053 = " & Val(data(35))
                        strSQL = strSQL + ",J0055 = " & Val(data(36))
                        strSQL = strSQL + ",J0056 = " & Val(data(37))
                        strSQL = strSQL + ",J0057 = " & Val(data(38))
                        strSQL = strSQL + ",J0058 = " & Val(data(39))
                        strSQL = strSQL + ",J0059 = " & Val(data(40))
                        ' Only two values go to the 60s, so the data block ends at J0062 with
                        ' data(42).
                        strSQL = strSQL + ",J0061 = " & Val(data(41))
                        strSQL = strSQL + ",J0062 = " & Val(data(42))
                        ' d1(0) to d1(36) fill J0071 to J0122, skipping column numbers ending in
                        ' 0, 4 or 7.
                        strSQL = strSQL + ",J0071 = " & Val(d1(0))
                        strSQL = strSQL + ",J0072 = " & Val(d1(1))
                        strSQL = strSQL + ",J0073 = " & Val(d1(2))
                        strSQL = strSQL + ",J0075 = " & Val(d1(3))
                        strSQL = strSQL + ",J0076 = " & Val(d1(4))
                        ' J0077 is skipped, so d1(4) goes to J0076 and d1(5) to J0078. Each full
                        ' decade takes seven d1 values.
                        strSQL = strSQL + ",J0078 = " & Val(d1(5))
                        strSQL = strSQL + ",J0079 = " & Val(d1(6))
                        ' d1(n) lands in decade 7 + n \ 7, at position n mod 7 among the final
                        ' digits 1, 2, 3, 5, 6, 8 and 9. For example, d1(21) gives decade 10 at
                        ' the first digit, which is J0101.
                        strSQL = strSQL + ",J0081 = " & Val(d1(7))
                        strSQL = strSQL + ",J0082 = " & Val(d1(8))
                        strSQL = strSQL + ",J0083 = " & Val(d1(9))
                        strSQL = strSQL + ",J0085 = " & Val(d1(10))
                        strSQL = strSQL + ",J0086 = " & Val(d1(11))
                        strSQL = strSQL + ",J0088 = " & Val(d1(12))
                        strSQL = strSQL + ",J0089 = " & Val(d1(13))
                        strSQL = strSQL + ",J0091 = " & Val(d1(14))
                        strSQL = strSQL + ",J0092 = " & Val(d1(15))
                        strSQL = strSQL + ",J0093 = " & Val(d1(16))
                        strSQL = strSQL + ",J0095 = " & Val(d1(17))
                        strSQL = strSQL + ",J0096 = " & Val(d1(18))
                        strSQL = strSQL + ",J0098 = " & Val(d1(19))
                        strSQL = strSQL + ",J0099 = " & Val(d1(20))
                        strSQL = strSQL + ",J0101 = " & Val(d1(21))
                        strSQL = strSQL + ",J0102 = " & Val(d1(22))
                        ' d1(23) goes to J0103 and d1(24) to J0105, with J0104 skipped as in every
                        ' decade of this block.
                        strSQL = strSQL + ",J0103 = " & Val(d1(23))
                        strSQL = strSQL + ",J0105 = " & Val(d1(24))
                        strSQL = strSQL + ",J0106 = " & Val(d1(25))
                        strSQL = strSQL + ",J0108 = " & Val(d1(26))
                        strSQL = strSQL + ",J0109 = " & Val(d1(27))
                        strSQL = strSQL + ",J0111 = " & Val(d1(28))
                        strSQL = strSQL + ",J0112 = " & Val(d1(29))
                        strSQL = strSQL + ",J0113 = " & Val(d1(30))
                        strSQL = strSQL + ",J0115 = " & Val(d1(31))
                        strSQL = strSQL + ",J0116 = " & Val(d1(32))
                        strSQL = strSQL + ",J0118 = " & Val(d1(33))
                        strSQL = strSQL + ",J0119 = " & Val(d1(34))
                        strSQL = strSQL + ",J0121 = " & Val(d1(35))
                        strSQL = strSQL + ",J0122 = " & Val(d1(36))
                        ' d2(0) to d2(38) fill J0131 to J0193. The column numbers have gaps that
                        ' follow no fixed pattern, so the pairing of index and column has to be
                        ' kept by hand.
                        strSQL = strSQL + ",J0131 = " & Val(d2(0))
                        strSQL = strSQL + ",J0132 = " & Val(d2(1))
                        strSQL = strSQL + ",J0133 = " & Val(d2(2))
                        strSQL = strSQL + ",J0135 = " & Val(d2(3))
                        ' Unlike the d1 block, the 130s include J0137, so the full decades here
                        ' take eight values each, as the data block does.
                        strSQL = strSQL + ",J0136 = " & Val(d2(4))
                        strSQL = strSQL + ",J0137 = " & Val(d2(5))
                        strSQL = strSQL + ",J0138 = " & Val(d2(6))
                        strSQL = strSQL + ",J0139 = " & Val(d2(7))
                        strSQL = strSQL + ",J0141 = " & Val(d2(8))
                        strSQL = strSQL + ",J0142 = " & Val(d2(9))
                        strSQL = strSQL + ",J0143 = " & Val(d2(10))
                        strSQL = strSQL + ",J0145 = " & Val(d2(11))
                        strSQL = strSQL + ",J0146 = " & Val(d2(12))
                        strSQL = strSQL + ",J0147 = " & Val(d2(13))
                        strSQL = strSQL + ",J0148 = " & Val(d2(14))
                        strSQL = strSQL + ",J0149 = " & Val(d2(15))
                        strSQL = strSQL + ",J0151 = " & Val(d2(16))
                        strSQL = strSQL + ",J0152 = " & Val(d2(17))
                        ' d2(18) jumps from J0152 to J0161, so J0153 to J0160 get nothing from
                        ' this method.
                        strSQL = strSQL + ",J0161 = " & Val(d2(18))
                        strSQL = strSQL + ",J0162 = " & Val(d2(19))
                        strSQL = strSQL + ",J0163 = " & Val(d2(20))
                        strSQL = strSQL + ",J0165 = " & Val(d2(21))
                        strSQL = strSQL + ",J0166 = " & Val(d2(22))
                        strSQL = strSQL + ",J0167 = " & Val(d2(23))
                        strSQL = strSQL + ",J0168 = " & Val(d2(24))
                        strSQL = strSQL + ",J0169 = " & Val(d2(25))
                        ' The 160s and 170s take eight values each: d2(18) to d2(25), then d2(26)
                        ' to d2(33).
                        strSQL = strSQL + ",J0171 = " & Val(d2(26))
                        strSQL = strSQL + ",J0172 = " & Val(d2(27))
                        strSQL = strSQL + ",J0173 = " & Val(d2(28))
                        strSQL = strSQL + ",J0175 = " & Val(d2(29))
                        strSQL = strSQL + ",J0176 = " & Val(d2(30))
                        strSQL = strSQL + ",J0177 = " & Val(d2(31))
                        strSQL = strSQL + ",J0178 = " & Val(d2(32))
                        strSQL = strSQL + ",J0179 = " & Val(d2(33))
                        strSQL = strSQL + ",J0181 = " & Val(d2(34))
                        strSQL = strSQL + ",J0182 = " & Val(d2(35))
                        ' After J0182 the numbering jumps to J0191, and d2(36) to d2(38) fill
                        ' J0191 to J0193.
                        strSQL = strSQL + ",J0191 = " & Val(d2(36))
                        strSQL = strSQL + ",J0192 = " & Val(d2(37))
                        ' d2(38) gets the 10^8 scaling, so 150000000 becomes 1.5. A Double is
                        ' turned into text with the current culture, so a small value such as 1
                        ' appears in the statement as 1E-08.
                        strSQL = strSQL + ",J0193 = " & Val(d2(38)) / 100000000
                        ' The ten input flags are the first ten characters of d3(0), one character
                        ' each. For example, "1010000000" gives 1, 0, 1, 0, 0 and so on. A
                        ' non-digit character becomes 0. Text shorter than ten characters makes
                        ' Substring throw, which ends the whole run.
                        strSQL = strSQL + ",入力フラグ01 = " & Val(d3(0).Substring(0, 1))
                        ' Each flag is Val of a single character, so it can only be 0 to 9, and a
                        ' space or a letter gives 0.
                        strSQL = strSQL + ",入力フラグ02 = " & Val(d3(0).Substring(1, 1))
                        strSQL = strSQL + ",入力フラグ03 = " & Val(d3(0).Substring(2, 1))
                        strSQL = strSQL + ",入力フラグ04 = " & Val(d3(0).Substring(3, 1))
                        strSQL = strSQL + ",入力フラグ05 = " & Val(d3(0).Substring(4, 1))
                        strSQL = strSQL + ",入力フラグ06 = " & Val(d3(0).Substring(5, 1))
                        strSQL = strSQL + ",入力フラグ07 = " & Val(d3(0).Substring(6, 1))
                        strSQL = strSQL + ",入力フラグ08 = " & Val(d3(0).Substring(7, 1))
                        strSQL = strSQL + ",入力フラグ09 = " & Val(d3(0).Substring(8, 1))
                        ' 入力フラグ10 takes the tenth character, and anything after it in d3(0) is
                        ' ignored.
                        strSQL = strSQL + ",入力フラグ10 = " & Val(d3(0).Substring(9, 1))
                        ' Every written row gets SEL 0 and the culture-formatted text of today's
                        ' date, on update and on insert alike.
                        strSQL = strSQL + ",SEL = 0"
                        ' DateTime.Today carries a midnight time, so the stored text includes a
                        ' zeroed time in whatever form the culture prints it.
                        strSQL = strSQL + ",CDATE = '" & System.DateTime.Today & "'"
                        ' The WHERE clause names only CHKKEY. If more than one row already has the
                        ' key, all of them are overwritten with these values.
                        strSQL = strSQL + " WHERE "
                        strSQL = strSQL + "CHKKEY = '" & w_CHKKEY.Replace("'", "''") & "'"
                        ' A result of zero or less from the UPDATE is taken to mean no row carries
                        ' this key, and an insert follows. The insert's own result is not checked.
                        If CInt(dbj.ExecuteSql5(strSQL)) <= 0 Then

                            ' The INSERT is built only on this path, and it reuses strSQL after
                            ' the UPDATE has run.
                            strSQL = ""
                            ' Columns come in the same order as the SET clause above: the key
                            ' columns, then J0001, the data block, the d1 block, the d2 block, the
                            ' flags, SEL and CDATE.
                            strSQL = strSQL + "Insert Into JISY092"
                            strSQL = strSQL + "  ("
                            strSQL = strSQL + "NENDO"
                            strSQL = strSQL + ",TUKI"
                            strSQL = strSQL + ",TCD"
                            strSQL = strSQL + ",HCD"
                            strSQL = strSQL + ",DIV"
                            strSQL = strSQL + ",CHKKEY"
                            strSQL = strSQL + ",J0001"
                            strSQL = strSQL + ",J0011"
                            strSQL = strSQL + ",J0012"
                            strSQL = strSQL + ",J0013"
                            strSQL = strSQL + ",J0015"
                            strSQL = strSQL + ",J0016"
                            strSQL = strSQL + ",J0017"
                            strSQL = strSQL + ",J0018"
                            strSQL = strSQL + ",J0019"
                            strSQL = strSQL + ",J0021"
                            strSQL = strSQL + ",J0022"
                            strSQL = strSQL + ",J0023"
                            strSQL = strSQL + ",J0025"
                            strSQL = strSQL + ",J0026"
                            strSQL = strSQL + ",J0027"
                            strSQL = strSQL + ",J0028"
                            strSQL = strSQL + ",J0029"
                            strSQL = strSQL + ",J0031"
                            strSQL = strSQL + ",J0032"
                            strSQL = strSQL + ",J0033"
                            strSQL = strSQL + ",J0035"
                            strSQL = strSQL + ",J0036"
                            strSQL = strSQL + ",J0037"
                            strSQL = strSQL + ",J0038"
                            strSQL = strSQL + ",J0039"
                            strSQL = strSQL + ",J0041"
                            strSQL = strSQL + ",J0042"
                            strSQL = strSQL + ",J0043"
                            strSQL = strSQL + ",J0045"
                            strSQL = strSQL + ",J0046"
                            strSQL = strSQL + ",J0047"
                            strSQL = strSQL + ",J0048"
                            strSQL = strSQL + ",J0049"
                            strSQL = strSQL + ",J0051"
                            strSQL = strSQL + ",J0052"
                            strSQL = strSQL + ",J0053"
                            strSQL = strSQL + ",J0055"
                            strSQL = strSQL + ",J0056"
                            strSQL = strSQL + ",J0057"
                            strSQL = strSQL + ",J0058"
                            strSQL = strSQL + ",J0059"
                            strSQL = strSQL + ",J0061"
                            strSQL = strSQL + ",J0062"
                            ' J0071 opens the d1 columns and pairs with d1(0) in the values list.
                            strSQL = strSQL + ",J0071"
                            strSQL = strSQL + ",J0072"
                            strSQL = strSQL + ",J0073"
                            strSQL = strSQL + ",J0075"
                            strSQL = strSQL + ",J0076"
                            strSQL = strSQL + ",J0078"
                            strSQL = strSQL + ",J0079"
                            strSQL = strSQL + ",J0081"
                            strSQL = strSQL + ",J0082"
                            strSQL = strSQL + ",J0083"
                            strSQL = strSQL + ",J0085"
                            strSQL = strSQL + ",J0086"
                            strSQL = strSQL + ",J0088"
                            strSQL = strSQL + ",J0089"
                            strSQL = strSQL + ",J0091"
                            strSQL = strSQL + ",J0092"
                            strSQL = strSQL + ",J0093"
                            strSQL = strSQL + ",J0095"
                            strSQL = strSQL + ",J0096"
                            strSQL = strSQL + ",J0098"
                            strSQL = strSQL + ",J0099"
                            strSQL = strSQL + ",J0101"
                            strSQL = strSQL + ",J0102"
                            strSQL = strSQL + ",J0103"
                            strSQL = strSQL + ",J0105"
                            strSQL = strSQL + ",J0106"
                            strSQL = strSQL + ",J0108"
                            strSQL = strSQL + ",J0109"
                            strSQL = strSQL + ",J0111"
                            strSQL = strSQL + ",J0112"
                            strSQL = strSQL + ",J0113"
                            strSQL = strSQL + ",J0115"
                            strSQL = strSQL + ",J0116"
                            strSQL = strSQL + ",J0118"
                            strSQL = strSQL + ",J0119"
                            strSQL = strSQL + ",J0121"
                            strSQL = strSQL + ",J0122"
                            ' J0131 opens the 39 d2 columns, which pair with d2(0) onward.
                            strSQL = strSQL + ",J0131"
                            strSQL = strSQL + ",J0132"
                            strSQL = strSQL + ",J0133"
                            strSQL = strSQL + ",J0135"
                            strSQL = strSQL + ",J0136"
                            strSQL = strSQL + ",J0137"
                            strSQL = strSQL + ",J0138"
                            strSQL = strSQL + ",J0139"
                            strSQL = strSQL + ",J0141"
                            strSQL = strSQL + ",J0142"
                            strSQL = strSQL + ",J0143"
                            strSQL = strSQL + ",J0145"
                            strSQL = strSQL + ",J0146"
                            strSQL = strSQL + ",J0147"
                            strSQL = strSQL + ",J0148"
                            strSQL = strSQL + ",J0149"
                            strSQL = strSQL + ",J0151"
                            strSQL = strSQL + ",J0152"
                            strSQL = strSQL + ",J0161"
                            strSQL = strSQL + ",J0162"
                            strSQL = strSQL + ",J0163"
                            strSQL = strSQL + ",J0165"
                            strSQL = strSQL + ",J0166"
                            strSQL = strSQL + ",J0167"
                            strSQL = strSQL + ",J0168"
                            strSQL = strSQL + ",J0169"
                            strSQL = strSQL + ",J0171"
                            strSQL = strSQL + ",J0172"
                            strSQL = strSQL + ",J0173"
                            strSQL = strSQL + ",J0175"
                            strSQL = strSQL + ",J0176"
                            strSQL = strSQL + ",J0177"
                            strSQL = strSQL + ",J0178"
                            strSQL = strSQL + ",J0179"
                            strSQL = strSQL + ",J0181"
                            strSQL = strSQL + ",J0182"
                            strSQL = strSQL + ",J0191"
                            strSQL = strSQL + ",J0192"
                            strSQL = strSQL + ",J0193"
                            ' The ten flag columns pair in order with the first ten characters of
                            ' d3(0).
                            strSQL = strSQL + ",入力フラグ01"
                            strSQL = strSQL + ",入力フラグ02"
                            strSQL = strSQL + ",入力フラグ03"
                            strSQL = strSQL + ",入力フラグ04"
                            strSQL = strSQL + ",入力フラグ05"
                            strSQL = strSQL + ",入力フラグ06"
                            strSQL = strSQL + ",入力フラグ07"
                            strSQL = strSQL + ",入力フラグ08"
                            strSQL = strSQL + ",入力フラグ09"
                            strSQL = strSQL + ",入力フラグ10"
                            ' SEL and CDATE close the list and pair with the literal 0 and today's
                            ' date at the end of the values.
                            strSQL = strSQL + ",SEL"
                            strSQL = strSQL + ",CDATE"
                            ' The list names 137 columns: six key columns, J0001, 42 data columns,
                            ' 37 d1 columns, 39 d2 columns, ten flags, SEL and CDATE. The values
                            ' that follow number exactly the same.
                            strSQL = strSQL + ") Values  ("
                            ' NENDO is quoted text here as in the UPDATE, carrying the same
                            ' culture-formatted date.
                            strSQL = strSQL + " '" & w_年度 & "'"
                            ' TUKI is null on insert, as on update.
                            strSQL = strSQL + ", null"
                            ' The prefecture argument is used in two forms: through Val here and
                            ' as raw text in the key. Passing "1" in one run and "01" in another
                            ' stores TCD 1 both times but builds two different keys, so two rows
                            ' result.
                            strSQL = strSQL + "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            ' The format "000" sets only a minimum width, so an insurer code of
                            ' 1234 stays 1234 and makes the key one character longer than usual.
                            strSQL = strSQL + "," & Val(JISYFDW2(2, i)).ToString("000")
                            strSQL = strSQL + "," & "00"
                            ' This quoted key is the same string the UPDATE searched for, so a
                            ' later run with the same inputs finds this row.
                            strSQL = strSQL + ",'" & w_CHKKEY.Replace("'", "''") & "'"
                            strSQL = strSQL + "," & Val(data(0)) / 100000000
                            ' From here the values follow data(1) to data(42) in column order,
                            ' with no scaling.
                            strSQL = strSQL + "," & Val(data(1))
                            strSQL = strSQL + "," & Val(data(2))
                            strSQL = strSQL + "," & Val(data(3))
                            strSQL = strSQL + "," & Val(data(4))
                            strSQL = strSQL + "," & Val(data(5))
                            strSQL = strSQL + "," & Val(data(6))
                            strSQL = strSQL + "," & Val(data(7))
                            strSQL = strSQL + "," & Val(data(8))
                            strSQL = strSQL + "," & Val(data(9))
                            strSQL = strSQL + "," & Val(data(10))
                            strSQL = strSQL + "," & Val(data(11))
                            strSQL = strSQL + "," & Val(data(12))
                            strSQL = strSQL + "," & Val(data(13))
                            strSQL = strSQL + "," & Val(data(14))
                            strSQL = strSQL + "," & Val(data(15))
                            strSQL = strSQL + "," & Val(data(16))
                            strSQL = strSQL + "," & Val(data(17))
                            strSQL = strSQL + "," & Val(data(18))
                            strSQL = strSQL + "," & Val(data(19))
                            strSQL = strSQL + "," & Val(data(20))
                            strSQL = strSQL + "," & Val(data(21))
                            strSQL = strSQL + "," & Val(data(22))
                            strSQL = strSQL + "," & Val(data(23))
                            strSQL = strSQL + "," & Val(data(24))
                            strSQL = strSQL + "," & Val(data(25))
                            strSQL = strSQL + "," & Val(data(26))
                            strSQL = strSQL + "," & Val(data(27))
                            strSQL = strSQL + "," & Val(data(28))
                            strSQL = strSQL + "," & Val(data(29))
                            strSQL = strSQL + "," & Val(data(30))
                            strSQL = strSQL + "," & Val(data(31))
                            strSQL = strSQL + "," & Val(data(32))
                            strSQL = strSQL + "," & Val(data(33))
                            strSQL = strSQL + "," & Val(data(34))
                            strSQL = strSQL + "," & Val(data(35))
                            strSQL = strSQL + "," & Val(data(36))
                            strSQL = strSQL + "," & Val(data(37))
                            strSQL = strSQL + "," & Val(data(38))
                            strSQL = strSQL + "," & Val(data(39))
                            strSQL = strSQL + "," & Val(data(40))
                            strSQL = strSQL + "," & Val(data(41))
                            strSQL = strSQL + "," & Val(data(42))
                            ' d1(0) lines up with J0071, the first d1 column.
                            strSQL = strSQL + "," & Val(d1(0))
                            strSQL = strSQL + "," & Val(d1(1))
                            strSQL = strSQL + "," & Val(d1(2))
                            strSQL = strSQL + "," & Val(d1(3))
                            strSQL = strSQL + "," & Val(d1(4))
                            strSQL = strSQL + "," & Val(d1(5))
                            strSQL = strSQL + "," & Val(d1(6))
                            strSQL = strSQL + "," & Val(d1(7))
                            strSQL = strSQL + "," & Val(d1(8))
                            strSQL = strSQL + "," & Val(d1(9))
                            strSQL = strSQL + "," & Val(d1(10))
                            strSQL = strSQL + "," & Val(d1(11))
                            strSQL = strSQL + "," & Val(d1(12))
                            strSQL = strSQL + "," & Val(d1(13))
                            strSQL = strSQL + "," & Val(d1(14))
                            strSQL = strSQL + "," & Val(d1(15))
                            strSQL = strSQL + "," & Val(d1(16))
                            strSQL = strSQL + "," & Val(d1(17))
                            strSQL = strSQL + "," & Val(d1(18))
                            strSQL = strSQL + "," & Val(d1(19))
                            strSQL = strSQL + "," & Val(d1(20))
                            strSQL = strSQL + "," & Val(d1(21))
                            strSQL = strSQL + "," & Val(d1(22))
                            strSQL = strSQL + "," & Val(d1(23))
                            strSQL = strSQL + "," & Val(d1(24))
                            strSQL = strSQL + "," & Val(d1(25))
                            strSQL = strSQL + "," & Val(d1(26))
                            strSQL = strSQL + "," & Val(d1(27))
                            strSQL = strSQL + "," & Val(d1(28))
                            strSQL = strSQL + "," & Val(d1(29))
                            strSQL = strSQL + "," & Val(d1(30))
                            strSQL = strSQL + "," & Val(d1(31))
                            strSQL = strSQL + "," & Val(d1(32))
                            strSQL = strSQL + "," & Val(d1(33))
                            strSQL = strSQL + "," & Val(d1(34))
                            strSQL = strSQL + "," & Val(d1(35))
                            strSQL = strSQL + "," & Val(d1(36))
                            ' d2(0) lines up with J0131, the first d2 column.
                            strSQL = strSQL + "," & Val(d2(0))
                            strSQL = strSQL + "," & Val(d2(1))
                            strSQL = strSQL + "," & Val(d2(2))
                            strSQL = strSQL + "," & Val(d2(3))
                            strSQL = strSQL + "," & Val(d2(4))
                            strSQL = strSQL + "," & Val(d2(5))
                            strSQL = strSQL + "," & Val(d2(6))
                            strSQL = strSQL + "," & Val(d2(7))
                            strSQL = strSQL + "," & Val(d2(8))
                            strSQL = strSQL + "," & Val(d2(9))
                            strSQL = strSQL + "," & Val(d2(10))
                            strSQL = strSQL + "," & Val(d2(11))
                            strSQL = strSQL + "," & Val(d2(12))
                            strSQL = strSQL + "," & Val(d2(13))
                            strSQL = strSQL + "," & Val(d2(14))
                            strSQL = strSQL + "," & Val(d2(15))
                            strSQL = strSQL + "," & Val(d2(16))
                            strSQL = strSQL + "," & Val(d2(17))
                            strSQL = strSQL + "," & Val(d2(18))
                            strSQL = strSQL + "," & Val(d2(19))
                            strSQL = strSQL + "," & Val(d2(20))
                            strSQL = strSQL + "," & Val(d2(21))
                            strSQL = strSQL + "," & Val(d2(22))
                            strSQL = strSQL + "," & Val(d2(23))
                            strSQL = strSQL + "," & Val(d2(24))
                            strSQL = strSQL + "," & Val(d2(25))
                            strSQL = strSQL + "," & Val(d2(26))
                            strSQL = strSQL + "," & Val(d2(27))
                            strSQL = strSQL + "," & Val(d2(28))
                            strSQL = strSQL + "," & Val(d2(29))
                            strSQL = strSQL + "," & Val(d2(30))
                            strSQL = strSQL + "," & Val(d2(31))
                            strSQL = strSQL + "," & Val(d2(32))
                            strSQL = strSQL + "," & Val(d2(33))
                            strSQL = strSQL + "," & Val(d2(34))
                            strSQL = strSQL + "," & Val(d2(35))
                            strSQL = strSQL + "," & Val(d2(36))
                            strSQL = strSQL + "," & Val(d2(37))
                            strSQL = strSQL + "," & Val(d2(38)) / 100000000
                            ' d3(0) was already sliced while the UPDATE was being built, so by
                            ' this point it is known to hold at least ten characters.
                            strSQL = strSQL + "," & Val(d3(0).Substring(0, 1))
                            strSQL = strSQL + "," & Val(d3(0).Substring(1, 1))
                            strSQL = strSQL + "," & Val(d3(0).Substring(2, 1))
                            strSQL = strSQL + "," & Val(d3(0).Substring(3, 1))
                            strSQL = strSQL + "," & Val(d3(0).Substring(4, 1))
                            strSQL = strSQL + "," & Val(d3(0).Substring(5, 1))
                            strSQL = strSQL + "," & Val(d3(0).Substring(6, 1))
                            strSQL = strSQL + "," & Val(d3(0).Substring(7, 1))
                            strSQL = strSQL + "," & Val(d3(0).Substring(8, 1))
                            strSQL = strSQL + "," & Val(d3(0).Substring(9, 1))
                            ' SEL is the literal 0, matching SEL = 0 in the UPDATE.
                            strSQL = strSQL + "," & "0"
                            ' DateTime.Today is read again here, separately from the UPDATE text.
                            strSQL = strSQL + ", '" & System.DateTime.Today & "'"
                            strSQL = strSQL + ")"
                            ' Once this row exists, a later run with the same year, prefecture
                            ' argument and insurer updates it instead of inserting another.
                            dbj.ExecuteSql5(strSQL)
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner one. Nothing here rolls back rows already written for earlier records.
            Throw New Exception("DJIY07013 " & ex.Message, ex)
        End Try

        rtn = True

        ' The caller sees True for a completed scan and False only when JISYFDW2 was not loaded;
        ' any other failure reaches the caller as an exception.
        Return rtn

    End Function

End Class
