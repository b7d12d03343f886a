' Copies Y06006 records from the in-memory string array JISYFDW2 into the table JISY07001B,
' writing one row for each kind-01 record that passes two checks: its year falls inside the
' caller's range, and its field-2 code passes the ワーク有 check. The array is indexed as
' JISYFDW2(field, record). DJIY0600611 reads each kind-01 record and fetches its kind-02 companion
' through ワーク参照1. It splits each service code into pieces and looks up its name through Refer,
' then flattens both records into one wide row. The row is written by an UPDATE matched on a
' computed check key; only when that UPDATE reports no affected rows is the same data sent as an
' INSERT through dbj.ExecuteSql5.
Option Strict Off

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns False without touching the database when JISYFDW2 is Nothing. Returns True once the
    ''' scan finishes without an exception, even if no record matched. g開始年度 and g終了年度 are compared
    ''' as text with the culture-formatted date in W_NENDO, so they must be written in that same
    ''' format. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ enters the SQL as an unquoted literal and also feeds the check key
    ''' and the ワーク有 filter, so it must be plain numeric text.
    ''' </summary>
    Public Function DJIY0600611(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The False default matters only for the early exit below. An exception leaves through
        ' Throw, and a completed scan overwrites the default with True at the end.
        DJIY0600611 = False
        Try
            ' With no work array there is nothing to copy, and the GetLength call in the loop
            ' header would fail, so the method stops here and reports False.
            If JISYFDW2 Is Nothing Then
                DJIY0600611 = False
                Exit Function
            End If
            ' Sql is reset to an empty string before each statement, so one variable serves the
            ' UPDATE and the INSERT of every record.
            Dim Sql As String = ""
            ' Records run along the second dimension and fields along the first, so GetLength(1)
            ' is the record count and JISYFDW2(f, i) is field f of record i. An array with zero
            ' records skips the loop and still returns True.
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' A record whose year field is Nothing or empty marks the end of the data. The
                ' whole scan stops there, so filled records placed after a blank one are never
                ' read.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then Exit For
                ' Field 0 holds the year as an offset from 2000. Val reads its leading number,
                ' 2000 is added, and the sum is padded to four digits with a January 1 suffix.
                ' Example: "25" gives 2025 and W_ADYM = "20250101"; a non-numeric field gives Val
                ' 0 and "20000101".
                Dim W_ADYM = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' The yyyymmdd text is rebuilt as yyyy/mm/dd, parsed, and turned back into text by
                ' CStr, whose layout follows the current culture. W_NENDO is therefore a formatted
                ' date string, and that same string is used for the range test, the NENDO column
                ' and every Refer filter.
                Dim W_NENDO = CStr(DateTime.Parse(W_ADYM.Substring(0, 4) & "/" & W_ADYM.Substring(4, 2) & "/" & W_ADYM.Substring(6, 2)))
                ' Three conditions pick a record: form code Y06006 in field 7, record kind 01 in
                ' field 3, and W_NENDO between the two bounds. The bounds test is a text
                ' comparison, character by character, so it follows date order only when both
                ' sides share one fixed-width layout.
                If JISYFDW2(7, i) = "Y06006" And JISYFDW2(3, i) = "01" And W_NENDO >= g開始年度 And W_NENDO <= g終了年度 Then
                    Dim 都道府県番号 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' The facility division is fixed at 00, so every key built below ends in 00
                    ' and DIV is always written as 00.
                    Dim 施設等区分 As String = "00"
                    ' Check key = the four-digit year from W_NENDO, six zeros, the prefecture
                    ' number as passed, the field-2 code padded to three digits, and the two-digit
                    ' division. Example: year 2025, prefecture "13" and field 2 = "7" give "2025"
                    ' & "000000" & "13" & "007" & "00" = "20250000001300700". The UPDATE matches
                    ' on this key alone, so two records sharing year, prefecture and field-2 code
                    ' write to the same row, and the later one overwrites the earlier.
                    Dim Wﾁｪｯｸｷｰ As String = DateTime.Parse(W_NENDO).ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(施設等区分).ToString("00")
                    ' The code arrays collect the text field that opens each four-field group,
                    ' which is a service code followed by three numbers. Consecutive codes in the
                    ' kind-01 record are therefore four fields apart; this array takes groups 1 to
                    ' 5.
                    Dim Wｻｰﾋﾞｽｺｰﾄﾞ30001(4) As String
                    ' Group 1 opens at field 10; groups 2 to 5 open at fields 14, 18, 22 and 26.
                    Wｻｰﾋﾞｽｺｰﾄﾞ30001(0) = JISYFDW2(10, i)
                    Wｻｰﾋﾞｽｺｰﾄﾞ30001(1) = JISYFDW2(14, i)
                    Wｻｰﾋﾞｽｺｰﾄﾞ30001(2) = JISYFDW2(18, i)
                    Wｻｰﾋﾞｽｺｰﾄﾞ30001(3) = JISYFDW2(22, i)
                    Wｻｰﾋﾞｽｺｰﾄﾞ30001(4) = JISYFDW2(26, i)
                    ' Groups 6 to 9 open at fields 30, 34, 38 and 42. Only indexes 0 to 3 are
                    ' filled, so index 4 stays Nothing, and the SQL below never reads it.
                    Dim Wｻｰﾋﾞｽｺｰﾄﾞ30002(4) As String
                    Wｻｰﾋﾞｽｺｰﾄﾞ30002(0) = JISYFDW2(30, i)
                    Wｻｰﾋﾞｽｺｰﾄﾞ30002(1) = JISYFDW2(34, i)
                    Wｻｰﾋﾞｽｺｰﾄﾞ30002(2) = JISYFDW2(38, i)
                    Wｻｰﾋﾞｽｺｰﾄﾞ30002(3) = JISYFDW2(42, i)
                    ' The rest of this record's work, including the kind-02 fetch and both SQL
                    ' statements, runs only when ワーク有 returns True. It is checked for the field-2
                    ' code against 保険者マスタ with this prefecture and SEL=1. A record that fails this
                    ' check is skipped with no write and no error.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") = True Then
                        ' Groups 10 to 14 open at fields 46, 50, 54, 58 and 62.
                        Dim Wｻｰﾋﾞｽｺｰﾄﾞ30003(4) As String
                        Wｻｰﾋﾞｽｺｰﾄﾞ30003(0) = JISYFDW2(46, i)
                        Wｻｰﾋﾞｽｺｰﾄﾞ30003(1) = JISYFDW2(50, i)
                        Wｻｰﾋﾞｽｺｰﾄﾞ30003(2) = JISYFDW2(54, i)
                        Wｻｰﾋﾞｽｺｰﾄﾞ30003(3) = JISYFDW2(58, i)
                        Wｻｰﾋﾞｽｺｰﾄﾞ30003(4) = JISYFDW2(62, i)
                        ' This array straddles the two records. Index 0 is group 15 of the kind-01
                        ' record at field 66, and indexes 1 to 4 are the first four group codes of
                        ' the kind-02 record.
                        Dim Wｻｰﾋﾞｽｺｰﾄﾞ30004(4) As String
                        Wｻｰﾋﾞｽｺｰﾄﾞ30004(0) = JISYFDW2(66, i)
                        ' ワーク参照1 is asked for DATA[] of the REC=02 record that shares this
                        ' record's form, year code (field 0), TCD (field 1) and HCD (field 2),
                        ' with i + 1 passed as its last argument. Indexes up to 42 of the returned
                        ' array are read below, so it must hold at least 43 elements. A Nothing
                        ' result or a shorter array raises an exception that the Catch rethrows.
                        Dim データ30004() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y06006 AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        ' In the kind-02 data the groups open at index 2 and step by four, so its
                        ' group codes sit at 2, 6, 10 and 14 here and at 18 to 34 in the next
                        ' array.
                        Wｻｰﾋﾞｽｺｰﾄﾞ30004(1) = データ30004(2)
                        Wｻｰﾋﾞｽｺｰﾄﾞ30004(2) = データ30004(6)
                        Wｻｰﾋﾞｽｺｰﾄﾞ30004(3) = データ30004(10)
                        Wｻｰﾋﾞｽｺｰﾄﾞ30004(4) = データ30004(14)
                        ' These are the last five kind-02 group codes, from data indexes 18, 22,
                        ' 26, 30 and 34.
                        Dim Wｻｰﾋﾞｽｺｰﾄﾞ30005(4) As String
                        Wｻｰﾋﾞｽｺｰﾄﾞ30005(0) = データ30004(18)
                        Wｻｰﾋﾞｽｺｰﾄﾞ30005(1) = データ30004(22)
                        Wｻｰﾋﾞｽｺｰﾄﾞ30005(2) = データ30004(26)
                        Wｻｰﾋﾞｽｺｰﾄﾞ30005(3) = データ30004(30)
                        Wｻｰﾋﾞｽｺｰﾄﾞ30005(4) = データ30004(34)
                        ' The UPDATE sets exactly the columns that the INSERT lists further down,
                        ' in the same order and from the same sources, so either path leaves the
                        ' row with the same content.
                        Sql = ""
                        Sql = Sql & "UPDATE JISY07001B"
                        Sql = Sql & "   SET "
                        ' NENDO stores the culture-formatted date text in quotes, and TUKI is
                        ' cleared to null on every write.
                        Sql = Sql & "NENDO = '" & W_NENDO & "'"
                        Sql = Sql & ",TUKI = null"
                        ' TCD, HCD and DIV go in as unquoted literals. The padded HCD text such as
                        ' 007 and the 00 for DIV therefore reach the database as numeric literals;
                        ' the zero-padded form appears quoted only inside CHKKEY.
                        Sql = Sql & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        Sql = Sql & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        Sql = Sql & ",DIV = 00"
                        ' CHKKEY is assigned the very key the WHERE clause matches, so an update
                        ' never changes it.
                        Sql = Sql & ",CHKKEY = '" & Wﾁｪｯｸｷｰ & "'"
                        ' J1021 and J1031 take fields 8 and 9 as numbers. Val turns empty or
                        ' non-numeric text into 0, so a blank field writes 0, never null.
                        Sql = Sql & ",J1021 = " & Val(JISYFDW2(8, i))
                        Sql = Sql & ",J1031 = " & Val(JISYFDW2(9, i))
                        ' Group 1 covers fields 10 to 13. J100101 holds the full code text, and
                        ' the Replace doubles each single quote so the value stays inside its SQL
                        ' literal.
                        Sql = Sql & ",J100101 = '" & Replace(JISYFDW2(10, i), "'", "''") & "'"
                        ' The next three columns split the code into two-character pieces at
                        ' positions 1, 3 and 5, since Mid is 1-based. Example: "151012" gives
                        ' "15", "10" and "12". A blank or whitespace-only code writes three empty
                        ' strings instead.
                        Sql = Sql & ",J100201 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30001(0).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30001(0), 1, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J100301 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30001(0).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30001(0), 3, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J100401 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30001(0).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30001(0), 5, 2).Replace("'", "''"), "") & "'"
                        ' W_ADYM is at least four characters long here, so this test turns on the
                        ' code alone. For a non-blank code, Refer reads the name from 附表事業名,
                        ' column 中名称, filtered on this NENDO, 区分=2 and the trimmed code. Quotes
                        ' are doubled once in the filter and again in the returned name before it
                        ' enters the SET list.
                        If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30001(0).Trim() <> "" Then
                            Sql = Sql & ",J104001 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30001(0).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            ' For a blank code the name column is set to an empty string, not
                            ' null, and Refer is not called.
                            Sql = Sql & ",J104001" & " = ''"
                        End If
                        ' J104101 and J104501 copy fields 11 and 13 unscaled.
                        Sql = Sql & ",J104101 = " & Val(JISYFDW2(11, i))
                        ' Field 12 is divided by 100000 before writing. Example: "1250000" becomes
                        ' 12.5 and "100000" becomes 1.
                        Sql = Sql & ",J104401 = " & (Val(JISYFDW2(12, i)) / 100000)
                        Sql = Sql & ",J104501 = " & Val(JISYFDW2(13, i))
                        ' Group 2, fields 14 to 17, follows the group-1 pattern: code text, three
                        ' pieces and looked-up name, then three numbers of which the middle one is
                        ' scaled.
                        Sql = Sql & ",J100102 = '" & Replace(JISYFDW2(14, i), "'", "''") & "'"
                        ' Trim is used only to test for a blank code; Mid cuts the untrimmed text,
                        ' so a leading space shifts every piece. Example: " 151012" gives " 1",
                        ' "51" and "01".
                        Sql = Sql & ",J100202 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30001(1).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30001(1), 1, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J100302 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30001(1).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30001(1), 3, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J100402 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30001(1).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30001(1), 5, 2).Replace("'", "''"), "") & "'"
                        ' Refer runs once per non-blank code, so a record can cause up to 24
                        ' lookups for the UPDATE, and the INSERT path repeats all of them.
                        If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30001(1).Trim() <> "" Then
                            Sql = Sql & ",J104002 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30001(1).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            Sql = Sql & ",J104002" & " = ''"
                        End If
                        ' Group 2 numbers: fields 15 and 17 as read, field 16 scaled by 100000.
                        Sql = Sql & ",J104102 = " & Val(JISYFDW2(15, i))
                        Sql = Sql & ",J104402 = " & (Val(JISYFDW2(16, i)) / 100000)
                        Sql = Sql & ",J104502 = " & Val(JISYFDW2(17, i))
                        ' Group 3 covers fields 18 to 21. For kind-01 group NN the code sits at
                        ' field 10 + 4 × (NN − 1), which is how suffix 03 lines up with field 18
                        ' and suffix 15 with field 66.
                        Sql = Sql & ",J100103 = '" & Replace(JISYFDW2(18, i), "'", "''") & "'"
                        Sql = Sql & ",J100203 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30001(2).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30001(2), 1, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J100303 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30001(2).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30001(2), 3, 2).Replace("'", "''"), "") & "'"
                        ' A short code yields short or empty pieces rather than an error. Example:
                        ' "1510" gives "15", "10" and an empty third piece.
                        Sql = Sql & ",J100403 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30001(2).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30001(2), 5, 2).Replace("'", "''"), "") & "'"
                        If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30001(2).Trim() <> "" Then
                            Sql = Sql & ",J104003 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30001(2).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            Sql = Sql & ",J104003" & " = ''"
                        End If
                        ' Example for group 3: fields 19 to 21 holding "3", "200000" and "4" write
                        ' J104103 = 3, J104403 = 2 and J104503 = 4.
                        Sql = Sql & ",J104103 = " & Val(JISYFDW2(19, i))
                        Sql = Sql & ",J104403 = " & (Val(JISYFDW2(20, i)) / 100000)
                        Sql = Sql & ",J104503 = " & Val(JISYFDW2(21, i))
                        ' Group 4 covers fields 22 to 25, with its code from Wｻｰﾋﾞｽｺｰﾄﾞ30001(3).
                        Sql = Sql & ",J100104 = '" & Replace(JISYFDW2(22, i), "'", "''") & "'"
                        ' Quotes are doubled after Mid has cut the piece, so a piece containing
                        ' one quote, such as A', is written as 'A'''.
                        Sql = Sql & ",J100204 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30001(3).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30001(3), 1, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J100304 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30001(3).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30001(3), 3, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J100404 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30001(3).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30001(3), 5, 2).Replace("'", "''"), "") & "'"
                        ' The lookup is keyed by code, so two groups holding the same code receive
                        ' the same name.
                        If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30001(3).Trim() <> "" Then
                            Sql = Sql & ",J104004 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30001(3).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            Sql = Sql & ",J104004" & " = ''"
                        End If
                        Sql = Sql & ",J104104 = " & Val(JISYFDW2(23, i))
                        ' Field 24 is scaled: "700000" gives 7.
                        Sql = Sql & ",J104404 = " & (Val(JISYFDW2(24, i)) / 100000)
                        Sql = Sql & ",J104504 = " & Val(JISYFDW2(25, i))
                        ' Group 5 covers fields 26 to 29 and uses the last code held by
                        ' Wｻｰﾋﾞｽｺｰﾄﾞ30001.
                        Sql = Sql & ",J100105 = '" & Replace(JISYFDW2(26, i), "'", "''") & "'"
                        Sql = Sql & ",J100205 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30001(4).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30001(4), 1, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J100305 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30001(4).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30001(4), 3, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J100405 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30001(4).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30001(4), 5, 2).Replace("'", "''"), "") & "'"
                        If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30001(4).Trim() <> "" Then
                            Sql = Sql & ",J104005 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30001(4).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            Sql = Sql & ",J104005" & " = ''"
                        End If
                        ' Val stops at the first character it cannot read as part of a number, so
                        ' "12abc" writes 12 for J104105 instead of failing.
                        Sql = Sql & ",J104105 = " & Val(JISYFDW2(27, i))
                        Sql = Sql & ",J104405 = " & (Val(JISYFDW2(28, i)) / 100000)
                        Sql = Sql & ",J104505 = " & Val(JISYFDW2(29, i))
                        ' Group 6 covers fields 30 to 33 and uses the first of the four codes in
                        ' Wｻｰﾋﾞｽｺｰﾄﾞ30002.
                        Sql = Sql & ",J100106 = '" & Replace(JISYFDW2(30, i), "'", "''") & "'"
                        ' A code that is Nothing rather than empty makes Trim throw a
                        ' NullReferenceException. The Catch wraps and rethrows it, ending the
                        ' whole run at this record.
                        Sql = Sql & ",J100206 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30002(0).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30002(0), 1, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J100306 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30002(0).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30002(0), 3, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J100406 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30002(0).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30002(0), 5, 2).Replace("'", "''"), "") & "'"
                        If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30002(0).Trim() <> "" Then
                            Sql = Sql & ",J104006 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30002(0).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            Sql = Sql & ",J104006" & " = ''"
                        End If
                        ' Group 6 numbers: fields 31 and 33 unscaled, field 32 divided by 100000.
                        Sql = Sql & ",J104106 = " & Val(JISYFDW2(31, i))
                        Sql = Sql & ",J104406 = " & (Val(JISYFDW2(32, i)) / 100000)
                        Sql = Sql & ",J104506 = " & Val(JISYFDW2(33, i))
                        ' Group 7 covers fields 34 to 37, with its code from Wｻｰﾋﾞｽｺｰﾄﾞ30002(1).
                        Sql = Sql & ",J100107 = '" & Replace(JISYFDW2(34, i), "'", "''") & "'"
                        Sql = Sql & ",J100207 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30002(1).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30002(1), 1, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J100307 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30002(1).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30002(1), 3, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J100407 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30002(1).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30002(1), 5, 2).Replace("'", "''"), "") & "'"
                        If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30002(1).Trim() <> "" Then
                            Sql = Sql & ",J104007 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30002(1).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            Sql = Sql & ",J104007" & " = ''"
                        End If
                        Sql = Sql & ",J104107 = " & Val(JISYFDW2(35, i))
                        Sql = Sql & ",J104407 = " & (Val(JISYFDW2(36, i)) / 100000)
                        Sql = Sql & ",J104507 = " & Val(JISYFDW2(37, i))
                        ' Group 8 covers fields 38 to 41, with its code from Wｻｰﾋﾞｽｺｰﾄﾞ30002(2).
                        Sql = Sql & ",J100108 = '" & Replace(JISYFDW2(38, i), "'", "''") & "'"
                        Sql = Sql & ",J100208 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30002(2).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30002(2), 1, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J100308 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30002(2).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30002(2), 3, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J100408 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30002(2).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30002(2), 5, 2).Replace("'", "''"), "") & "'"
                        ' Like every name lookup, this one filters on W_NENDO, so the same code
                        ' can resolve to a different name in another year.
                        If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30002(2).Trim() <> "" Then
                            Sql = Sql & ",J104008 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30002(2).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            Sql = Sql & ",J104008" & " = ''"
                        End If
                        Sql = Sql & ",J104108 = " & Val(JISYFDW2(39, i))
                        Sql = Sql & ",J104408 = " & (Val(JISYFDW2(40, i)) / 100000)
                        Sql = Sql & ",J104508 = " & Val(JISYFDW2(41, i))
                        ' Group 9 covers fields 42 to 45 and uses index 3 of Wｻｰﾋﾞｽｺｰﾄﾞ30002; its
                        ' index 4 is not read anywhere.
                        Sql = Sql & ",J100109 = '" & Replace(JISYFDW2(42, i), "'", "''") & "'"
                        Sql = Sql & ",J100209 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30002(3).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30002(3), 1, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J100309 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30002(3).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30002(3), 3, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J100409 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30002(3).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30002(3), 5, 2).Replace("'", "''"), "") & "'"
                        If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30002(3).Trim() <> "" Then
                            Sql = Sql & ",J104009 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30002(3).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            Sql = Sql & ",J104009" & " = ''"
                        End If
                        Sql = Sql & ",J104109 = " & Val(JISYFDW2(43, i))
                        Sql = Sql & ",J104409 = " & (Val(JISYFDW2(44, i)) / 100000)
                        Sql = Sql & ",J104509 = " & Val(JISYFDW2(45, i))
                        ' Group 10 covers fields 46 to 49. Groups 10 to 14 take their codes from
                        ' Wｻｰﾋﾞｽｺｰﾄﾞ30003, which exists only inside the ワーク有 branch.
                        Sql = Sql & ",J100110 = '" & Replace(JISYFDW2(46, i), "'", "''") & "'"
                        ' Example: code "2A3B4C" gives the pieces "2A", "3B" and "4C"; Mid does
                        ' not check whether the characters are digits.
                        Sql = Sql & ",J100210 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30003(0).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30003(0), 1, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J100310 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30003(0).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30003(0), 3, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J100410 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30003(0).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30003(0), 5, 2).Replace("'", "''"), "") & "'"
                        If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30003(0).Trim() <> "" Then
                            Sql = Sql & ",J104010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30003(0).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            Sql = Sql & ",J104010" & " = ''"
                        End If
                        ' Group 10 numbers: fields 47 and 49 unscaled, field 48 scaled.
                        Sql = Sql & ",J104110 = " & Val(JISYFDW2(47, i))
                        Sql = Sql & ",J104410 = " & (Val(JISYFDW2(48, i)) / 100000)
                        Sql = Sql & ",J104510 = " & Val(JISYFDW2(49, i))
                        ' Group 11 covers fields 50 to 53.
                        Sql = Sql & ",J100111 = '" & Replace(JISYFDW2(50, i), "'", "''") & "'"
                        Sql = Sql & ",J100211 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30003(1).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30003(1), 1, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J100311 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30003(1).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30003(1), 3, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J100411 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30003(1).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30003(1), 5, 2).Replace("'", "''"), "") & "'"
                        If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30003(1).Trim() <> "" Then
                            Sql = Sql & ",J104011 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30003(1).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            Sql = Sql & ",J104011" & " = ''"
                        End If
                        Sql = Sql & ",J104111 = " & Val(JISYFDW2(51, i))
                        Sql = Sql & ",J104411 = " & (Val(JISYFDW2(52, i)) / 100000)
                        Sql = Sql & ",J104511 = " & Val(JISYFDW2(53, i))
                        ' Group 12 covers fields 54 to 57.
                        Sql = Sql & ",J100112 = '" & Replace(JISYFDW2(54, i), "'", "''") & "'"
                        Sql = Sql & ",J100212 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30003(2).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30003(2), 1, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J100312 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30003(2).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30003(2), 3, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J100412 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30003(2).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30003(2), 5, 2).Replace("'", "''"), "") & "'"
                        If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30003(2).Trim() <> "" Then
                            Sql = Sql & ",J104012 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30003(2).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            Sql = Sql & ",J104012" & " = ''"
                        End If
                        Sql = Sql & ",J104112 = " & Val(JISYFDW2(55, i))
                        Sql = Sql & ",J104412 = " & (Val(JISYFDW2(56, i)) / 100000)
                        Sql = Sql & ",J104512 = " & Val(JISYFDW2(57, i))
                        ' Group 13 covers fields 58 to 61.
                        Sql = Sql & ",J100113 = '" & Replace(JISYFDW2(58, i), "'", "''") & "'"
                        Sql = Sql & ",J100213 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30003(3).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30003(3), 1, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J100313 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30003(3).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30003(3), 3, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J100413 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30003(3).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30003(3), 5, 2).Replace("'", "''"), "") & "'"
                        If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30003(3).Trim() <> "" Then
                            Sql = Sql & ",J104013 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30003(3).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            Sql = Sql & ",J104013" & " = ''"
                        End If
                        Sql = Sql & ",J104113 = " & Val(JISYFDW2(59, i))
                        Sql = Sql & ",J104413 = " & (Val(JISYFDW2(60, i)) / 100000)
                        Sql = Sql & ",J104513 = " & Val(JISYFDW2(61, i))
                        ' Group 14 covers fields 62 to 65 and uses the last code of
                        ' Wｻｰﾋﾞｽｺｰﾄﾞ30003.
                        Sql = Sql & ",J100114 = '" & Replace(JISYFDW2(62, i), "'", "''") & "'"
                        Sql = Sql & ",J100214 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30003(4).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30003(4), 1, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J100314 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30003(4).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30003(4), 3, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J100414 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30003(4).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30003(4), 5, 2).Replace("'", "''"), "") & "'"
                        If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30003(4).Trim() <> "" Then
                            Sql = Sql & ",J104014 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30003(4).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            Sql = Sql & ",J104014" & " = ''"
                        End If
                        Sql = Sql & ",J104114 = " & Val(JISYFDW2(63, i))
                        Sql = Sql & ",J104414 = " & (Val(JISYFDW2(64, i)) / 100000)
                        Sql = Sql & ",J104514 = " & Val(JISYFDW2(65, i))
                        ' Group 15, fields 66 to 69, closes the kind-01 record. Its code is
                        ' Wｻｰﾋﾞｽｺｰﾄﾞ30004(0), the only element of that array that comes from the
                        ' current record.
                        Sql = Sql & ",J100115 = '" & Replace(JISYFDW2(66, i), "'", "''") & "'"
                        Sql = Sql & ",J100215 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30004(0).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30004(0), 1, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J100315 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30004(0).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30004(0), 3, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J100415 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30004(0).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30004(0), 5, 2).Replace("'", "''"), "") & "'"
                        If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30004(0).Trim() <> "" Then
                            Sql = Sql & ",J104015 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30004(0).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            Sql = Sql & ",J104015" & " = ''"
                        End If
                        Sql = Sql & ",J104115 = " & Val(JISYFDW2(67, i))
                        Sql = Sql & ",J104415 = " & (Val(JISYFDW2(68, i)) / 100000)
                        Sql = Sql & ",J104515 = " & Val(JISYFDW2(69, i))
                        ' Field 70 is not written. The four J12 columns take fields 71 to 74
                        ' unscaled; together with groups 1 to 15 they end the kind-01 part of the
                        ' row.
                        Sql = Sql & ",J1201 = " & Val(JISYFDW2(71, i))
                        Sql = Sql & ",J1205 = " & Val(JISYFDW2(72, i))
                        Sql = Sql & ",J1211 = " & Val(JISYFDW2(73, i))
                        Sql = Sql & ",J1215 = " & Val(JISYFDW2(74, i))
                        ' The J2 columns come from the kind-02 data array. J2021 and J2031 are
                        ' taken from its indexes 0 and 1, mirroring fields 8 and 9 of the kind-01
                        ' record.
                        Sql = Sql & ",J2021 = " & Val(データ30004(0))
                        Sql = Sql & ",J2031 = " & Val(データ30004(1))
                        ' Kind-02 group 1 covers data indexes 2 to 5. For kind-02 group NN the
                        ' code sits at index 2 + 4 × (NN − 1), so suffix 09 lines up with index
                        ' 34.
                        Sql = Sql & ",J200101 = '" & Replace(データ30004(2), "'", "''") & "'"
                        ' Wｻｰﾋﾞｽｺｰﾄﾞ30004(1) is the same text as データ30004(2), so the pieces are
                        ' cut from the code written just above.
                        Sql = Sql & ",J200201 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30004(1).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30004(1), 1, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J200301 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30004(1).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30004(1), 3, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J200401 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30004(1).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30004(1), 5, 2).Replace("'", "''"), "") & "'"
                        ' Kind-02 codes are named with the same W_NENDO, and the fetch above
                        ' already required the kind-02 record to share the year code.
                        If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30004(1).Trim() <> "" Then
                            Sql = Sql & ",J204001 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30004(1).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            Sql = Sql & ",J204001" & " = ''"
                        End If
                        Sql = Sql & ",J204101 = " & Val(データ30004(3))
                        ' Example: data index 4 = "300000" writes J204401 = 3.
                        Sql = Sql & ",J204401 = " & (Val(データ30004(4)) / 100000)
                        Sql = Sql & ",J204501 = " & Val(データ30004(5))
                        ' Kind-02 group 2 covers data indexes 6 to 9.
                        Sql = Sql & ",J200102 = '" & Replace(データ30004(6), "'", "''") & "'"
                        Sql = Sql & ",J200202 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30004(2).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30004(2), 1, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J200302 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30004(2).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30004(2), 3, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J200402 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30004(2).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30004(2), 5, 2).Replace("'", "''"), "") & "'"
                        If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30004(2).Trim() <> "" Then
                            Sql = Sql & ",J204002 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30004(2).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            Sql = Sql & ",J204002" & " = ''"
                        End If
                        Sql = Sql & ",J204102 = " & Val(データ30004(7))
                        Sql = Sql & ",J204402 = " & (Val(データ30004(8)) / 100000)
                        Sql = Sql & ",J204502 = " & Val(データ30004(9))
                        ' Kind-02 group 3 covers data indexes 10 to 13.
                        Sql = Sql & ",J200103 = '" & Replace(データ30004(10), "'", "''") & "'"
                        Sql = Sql & ",J200203 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30004(3).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30004(3), 1, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J200303 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30004(3).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30004(3), 3, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J200403 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30004(3).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30004(3), 5, 2).Replace("'", "''"), "") & "'"
                        If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30004(3).Trim() <> "" Then
                            Sql = Sql & ",J204003 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30004(3).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            Sql = Sql & ",J204003" & " = ''"
                        End If
                        Sql = Sql & ",J204103 = " & Val(データ30004(11))
                        Sql = Sql & ",J204403 = " & (Val(データ30004(12)) / 100000)
                        Sql = Sql & ",J204503 = " & Val(データ30004(13))
                        ' Kind-02 group 4 covers data indexes 14 to 17 and uses the last code
                        ' stored in Wｻｰﾋﾞｽｺｰﾄﾞ30004.
                        Sql = Sql & ",J200104 = '" & Replace(データ30004(14), "'", "''") & "'"
                        Sql = Sql & ",J200204 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30004(4).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30004(4), 1, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J200304 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30004(4).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30004(4), 3, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J200404 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30004(4).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30004(4), 5, 2).Replace("'", "''"), "") & "'"
                        If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30004(4).Trim() <> "" Then
                            Sql = Sql & ",J204004 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30004(4).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            Sql = Sql & ",J204004" & " = ''"
                        End If
                        Sql = Sql & ",J204104 = " & Val(データ30004(15))
                        Sql = Sql & ",J204404 = " & (Val(データ30004(16)) / 100000)
                        Sql = Sql & ",J204504 = " & Val(データ30004(17))
                        ' Kind-02 group 5 covers data indexes 18 to 21; codes from here on come
                        ' from Wｻｰﾋﾞｽｺｰﾄﾞ30005.
                        Sql = Sql & ",J200105 = '" & Replace(データ30004(18), "'", "''") & "'"
                        Sql = Sql & ",J200205 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30005(0).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30005(0), 1, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J200305 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30005(0).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30005(0), 3, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J200405 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30005(0).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30005(0), 5, 2).Replace("'", "''"), "") & "'"
                        If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30005(0).Trim() <> "" Then
                            Sql = Sql & ",J204005 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30005(0).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            Sql = Sql & ",J204005" & " = ''"
                        End If
                        Sql = Sql & ",J204105 = " & Val(データ30004(19))
                        Sql = Sql & ",J204405 = " & (Val(データ30004(20)) / 100000)
                        Sql = Sql & ",J204505 = " & Val(データ30004(21))
                        ' Kind-02 group 6 covers data indexes 22 to 25.
                        Sql = Sql & ",J200106 = '" & Replace(データ30004(22), "'", "''") & "'"
                        Sql = Sql & ",J200206 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30005(1).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30005(1), 1, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J200306 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30005(1).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30005(1), 3, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J200406 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30005(1).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30005(1), 5, 2).Replace("'", "''"), "") & "'"
                        If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30005(1).Trim() <> "" Then
                            Sql = Sql & ",J204006 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30005(1).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            Sql = Sql & ",J204006" & " = ''"
                        End If
                        Sql = Sql & ",J204106 = " & Val(データ30004(23))
                        Sql = Sql & ",J204406 = " & (Val(データ30004(24)) / 100000)
                        Sql = Sql & ",J204506 = " & Val(データ30004(25))
                        ' Kind-02 group 7 covers data indexes 26 to 29.
                        Sql = Sql & ",J200107 = '" & Replace(データ30004(26), "'", "''") & "'"
                        Sql = Sql & ",J200207 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30005(2).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30005(2), 1, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J200307 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30005(2).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30005(2), 3, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J200407 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30005(2).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30005(2), 5, 2).Replace("'", "''"), "") & "'"
                        If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30005(2).Trim() <> "" Then
                            Sql = Sql & ",J204007 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30005(2).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            Sql = Sql & ",J204007" & " = ''"
                        End If
                        Sql = Sql & ",J204107 = " & Val(データ30004(27))
                        Sql = Sql & ",J204407 = " & (Val(データ30004(28)) / 100000)
                        Sql = Sql & ",J204507 = " & Val(データ30004(29))
                        ' Kind-02 group 8 covers data indexes 30 to 33.
                        Sql = Sql & ",J200108 = '" & Replace(データ30004(30), "'", "''") & "'"
                        Sql = Sql & ",J200208 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30005(3).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30005(3), 1, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J200308 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30005(3).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30005(3), 3, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J200408 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30005(3).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30005(3), 5, 2).Replace("'", "''"), "") & "'"
                        If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30005(3).Trim() <> "" Then
                            Sql = Sql & ",J204008 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30005(3).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            Sql = Sql & ",J204008" & " = ''"
                        End If
                        Sql = Sql & ",J204108 = " & Val(データ30004(31))
                        Sql = Sql & ",J204408 = " & (Val(データ30004(32)) / 100000)
                        Sql = Sql & ",J204508 = " & Val(データ30004(33))
                        ' Kind-02 group 9 covers data indexes 34 to 37 and is the last group of
                        ' the row.
                        Sql = Sql & ",J200109 = '" & Replace(データ30004(34), "'", "''") & "'"
                        Sql = Sql & ",J200209 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30005(4).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30005(4), 1, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J200309 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30005(4).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30005(4), 3, 2).Replace("'", "''"), "") & "'"
                        Sql = Sql & ",J200409 = '" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30005(4).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30005(4), 5, 2).Replace("'", "''"), "") & "'"
                        If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30005(4).Trim() <> "" Then
                            Sql = Sql & ",J204009 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30005(4).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                        Else
                            Sql = Sql & ",J204009" & " = ''"
                        End If
                        Sql = Sql & ",J204109 = " & Val(データ30004(35))
                        Sql = Sql & ",J204409 = " & (Val(データ30004(36)) / 100000)
                        Sql = Sql & ",J204509 = " & Val(データ30004(37))
                        ' Data index 38 is not written. J2201 to J2215 take indexes 39 to 42, the
                        ' highest indexes the method reads from the kind-02 array.
                        Sql = Sql & ",J2201 = " & Val(データ30004(39))
                        Sql = Sql & ",J2205 = " & Val(データ30004(40))
                        Sql = Sql & ",J2211 = " & Val(データ30004(41))
                        Sql = Sql & ",J2215 = " & Val(データ30004(42))
                        ' SEL is reset to 0 on every update, whatever its previous value.
                        Sql = Sql & ",SEL = 0"
                        ' CDATE gets today's date, turned into text by string concatenation in the
                        ' current culture's date layout, then quoted.
                        Sql = Sql & ",CDATE = '" & Date.Today & "'"
                        ' CHKKEY is the only condition, so only rows carrying this key are
                        ' affected.
                        Sql = Sql & " WHERE "
                        Sql = Sql & "CHKKEY" & " = '" & Wﾁｪｯｸｷｰ & "'"

                        ' The statement's result is converted with CInt. A value of 0 or less is
                        ' taken to mean no row carried the key, and the INSERT below runs; a
                        ' positive count finishes this record.
                        If CInt(dbj.ExecuteSql5(Sql)) <= 0 Then

                            ' Column order here must match the SET list above and the VALUES list
                            ' below one for one. Adding or moving a column needs the same change
                            ' in all three places, or later values land in the wrong columns.
                            Sql = ""
                            Sql = Sql & "Insert Into JISY07001B"
                            Sql = Sql & "  ("
                            ' Key columns come first, in this order: NENDO, TUKI, TCD, HCD, DIV
                            ' and CHKKEY. The first six values follow in the same order.
                            Sql = Sql & "NENDO"
                            Sql = Sql & ",TUKI"
                            Sql = Sql & ",TCD"
                            Sql = Sql & ",HCD"
                            Sql = Sql & ",DIV"
                            Sql = Sql & ",CHKKEY"
                            ' Next come the kind-01 columns. J1021 and J1031 lead, followed by
                            ' fifteen groups of eight columns each (code, three pieces, name,
                            ' three numbers) with suffixes 01 to 15.
                            Sql = Sql & ",J1021"
                            Sql = Sql & ",J1031"
                            Sql = Sql & ",J100101"
                            Sql = Sql & ",J100201"
                            Sql = Sql & ",J100301"
                            Sql = Sql & ",J100401"
                            Sql = Sql & ",J104001"
                            Sql = Sql & ",J104101"
                            Sql = Sql & ",J104401"
                            Sql = Sql & ",J104501"
                            Sql = Sql & ",J100102"
                            Sql = Sql & ",J100202"
                            Sql = Sql & ",J100302"
                            Sql = Sql & ",J100402"
                            Sql = Sql & ",J104002"
                            Sql = Sql & ",J104102"
                            Sql = Sql & ",J104402"
                            Sql = Sql & ",J104502"
                            Sql = Sql & ",J100103"
                            Sql = Sql & ",J100203"
                            Sql = Sql & ",J100303"
                            Sql = Sql & ",J100403"
                            Sql = Sql & ",J104003"
                            Sql = Sql & ",J104103"
                            Sql = Sql & ",J104403"
                            Sql = Sql & ",J104503"
                            Sql = Sql & ",J100104"
                            Sql = Sql & ",J100204"
                            Sql = Sql & ",J100304"
                            Sql = Sql & ",J100404"
                            Sql = Sql & ",J104004"
                            Sql = Sql & ",J104104"
                            Sql = Sql & ",J104404"
                            Sql = Sql & ",J104504"
                            Sql = Sql & ",J100105"
                            Sql = Sql & ",J100205"
                            Sql = Sql & ",J100305"
                            Sql = Sql & ",J100405"
                            Sql = Sql & ",J104005"
                            Sql = Sql & ",J104105"
                            Sql = Sql & ",J104405"
                            Sql = Sql & ",J104505"
                            Sql = Sql & ",J100106"
                            Sql = Sql & ",J100206"
                            Sql = Sql & ",J100306"
                            Sql = Sql & ",J100406"
                            Sql = Sql & ",J104006"
                            Sql = Sql & ",J104106"
                            Sql = Sql & ",J104406"
                            Sql = Sql & ",J104506"
                            Sql = Sql & ",J100107"
                            Sql = Sql & ",J100207"
                            Sql = Sql & ",J100307"
                            Sql = Sql & ",J100407"
                            Sql = Sql & ",J104007"
                            Sql = Sql & ",J104107"
                            Sql = Sql & ",J104407"
                            Sql = Sql & ",J104507"
                            Sql = Sql & ",J100108"
                            Sql = Sql & ",J100208"
                            Sql = Sql & ",J100308"
                            Sql = Sql & ",J100408"
                            Sql = Sql & ",J104008"
                            Sql = Sql & ",J104108"
                            Sql = Sql & ",J104408"
                            Sql = Sql & ",J104508"
                            Sql = Sql & ",J100109"
                            Sql = Sql & ",J100209"
                            Sql = Sql & ",J100309"
                            Sql = Sql & ",J100409"
                            Sql = Sql & ",J104009"
                            Sql = Sql & ",J104109"
                            Sql = Sql & ",J104409"
                            Sql = Sql & ",J104509"
                            Sql = Sql & ",J100110"
                            Sql = Sql & ",J100210"
                            Sql = Sql & ",J100310"
                            Sql = Sql & ",J100410"
                            Sql = Sql & ",J104010"
                            Sql = Sql & ",J104110"
                            Sql = Sql & ",J104410"
                            Sql = Sql & ",J104510"
                            Sql = Sql & ",J100111"
                            Sql = Sql & ",J100211"
                            Sql = Sql & ",J100311"
                            Sql = Sql & ",J100411"
                            Sql = Sql & ",J104011"
                            Sql = Sql & ",J104111"
                            Sql = Sql & ",J104411"
                            Sql = Sql & ",J104511"
                            Sql = Sql & ",J100112"
                            Sql = Sql & ",J100212"
                            Sql = Sql & ",J100312"
                            Sql = Sql & ",J100412"
                            Sql = Sql & ",J104012"
                            Sql = Sql & ",J104112"
                            Sql = Sql & ",J104412"
                            Sql = Sql & ",J104512"
                            Sql = Sql & ",J100113"
                            Sql = Sql & ",J100213"
                            Sql = Sql & ",J100313"
                            Sql = Sql & ",J100413"
                            Sql = Sql & ",J104013"
                            Sql = Sql & ",J104113"
                            Sql = Sql & ",J104413"
                            Sql = Sql & ",J104513"
                            Sql = Sql & ",J100114"
                            Sql = Sql & ",J100214"
                            Sql = Sql & ",J100314"
                            Sql = Sql & ",J100414"
                            Sql = Sql & ",J104014"
                            Sql = Sql & ",J104114"
                            Sql = Sql & ",J104414"
                            Sql = Sql & ",J104514"
                            Sql = Sql & ",J100115"
                            Sql = Sql & ",J100215"
                            Sql = Sql & ",J100315"
                            Sql = Sql & ",J100415"
                            Sql = Sql & ",J104015"
                            Sql = Sql & ",J104115"
                            Sql = Sql & ",J104415"
                            Sql = Sql & ",J104515"
                            ' The four kind-01 totals come next, then the kind-02 columns in the
                            ' same pattern: two leading numbers and nine groups of eight.
                            Sql = Sql & ",J1201"
                            Sql = Sql & ",J1205"
                            Sql = Sql & ",J1211"
                            Sql = Sql & ",J1215"
                            Sql = Sql & ",J2021"
                            Sql = Sql & ",J2031"
                            Sql = Sql & ",J200101"
                            Sql = Sql & ",J200201"
                            Sql = Sql & ",J200301"
                            Sql = Sql & ",J200401"
                            Sql = Sql & ",J204001"
                            Sql = Sql & ",J204101"
                            Sql = Sql & ",J204401"
                            Sql = Sql & ",J204501"
                            Sql = Sql & ",J200102"
                            Sql = Sql & ",J200202"
                            Sql = Sql & ",J200302"
                            Sql = Sql & ",J200402"
                            Sql = Sql & ",J204002"
                            Sql = Sql & ",J204102"
                            Sql = Sql & ",J204402"
                            Sql = Sql & ",J204502"
                            Sql = Sql & ",J200103"
                            Sql = Sql & ",J200203"
                            Sql = Sql & ",J200303"
                            Sql = Sql & ",J200403"
                            Sql = Sql & ",J204003"
                            Sql = Sql & ",J204103"
                            Sql = Sql & ",J204403"
                            Sql = Sql & ",J204503"
                            Sql = Sql & ",J200104"
                            Sql = Sql & ",J200204"
                            Sql = Sql & ",J200304"
                            Sql = Sql & ",J200404"
                            Sql = Sql & ",J204004"
                            Sql = Sql & ",J204104"
                            Sql = Sql & ",J204404"
                            Sql = Sql & ",J204504"
                            Sql = Sql & ",J200105"
                            Sql = Sql & ",J200205"
                            Sql = Sql & ",J200305"
                            Sql = Sql & ",J200405"
                            Sql = Sql & ",J204005"
                            Sql = Sql & ",J204105"
                            Sql = Sql & ",J204405"
                            Sql = Sql & ",J204505"
                            Sql = Sql & ",J200106"
                            Sql = Sql & ",J200206"
                            Sql = Sql & ",J200306"
                            Sql = Sql & ",J200406"
                            Sql = Sql & ",J204006"
                            Sql = Sql & ",J204106"
                            Sql = Sql & ",J204406"
                            Sql = Sql & ",J204506"
                            Sql = Sql & ",J200107"
                            Sql = Sql & ",J200207"
                            Sql = Sql & ",J200307"
                            Sql = Sql & ",J200407"
                            Sql = Sql & ",J204007"
                            Sql = Sql & ",J204107"
                            Sql = Sql & ",J204407"
                            Sql = Sql & ",J204507"
                            Sql = Sql & ",J200108"
                            Sql = Sql & ",J200208"
                            Sql = Sql & ",J200308"
                            Sql = Sql & ",J200408"
                            Sql = Sql & ",J204008"
                            Sql = Sql & ",J204108"
                            Sql = Sql & ",J204408"
                            Sql = Sql & ",J204508"
                            Sql = Sql & ",J200109"
                            Sql = Sql & ",J200209"
                            Sql = Sql & ",J200309"
                            Sql = Sql & ",J200409"
                            Sql = Sql & ",J204009"
                            Sql = Sql & ",J204109"
                            Sql = Sql & ",J204409"
                            Sql = Sql & ",J204509"
                            ' The kind-02 totals come next, then SEL and CDATE close the list.
                            Sql = Sql & ",J2201"
                            Sql = Sql & ",J2205"
                            Sql = Sql & ",J2211"
                            Sql = Sql & ",J2215"
                            Sql = Sql & ",SEL"
                            Sql = Sql & ",CDATE"
                            ' Values follow the column order above, with each group contributing
                            ' eight values, so one missing value shifts every later column.
                            Sql = Sql & ") Values  ("
                            ' The first six values match the UPDATE: the date text quoted, TUKI
                            ' null, and TCD, padded HCD and 00 unquoted.
                            Sql = Sql & " '" & W_NENDO & "'"
                            Sql = Sql & ", null"
                            Sql = Sql & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            Sql = Sql & "," & Val(JISYFDW2(2, i)).ToString("000")
                            Sql = Sql & "," & "00"
                            ' The new row carries the same check key the UPDATE searched for, so a
                            ' later pass over the same record updates it instead of inserting
                            ' again.
                            Sql = Sql & ",'" & Wﾁｪｯｸｷｰ & "'"
                            ' Fields 8 and 9 go through Val, as for J1021 and J1031.
                            Sql = Sql & "," & Val(JISYFDW2(8, i))
                            Sql = Sql & "," & Val(JISYFDW2(9, i))
                            ' Group 1 values are the quoted code text from field 10, then the
                            ' three pieces built exactly as in the SET list.
                            Sql = Sql & ", '" & Replace(JISYFDW2(10, i), "'", "''") & "'"
                            ' When the code is blank the empty piece is written as '' rather than
                            ' null.
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30001(0).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30001(0), 1, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30001(0).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30001(0), 3, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30001(0).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30001(0), 5, 2).Replace("'", "''"), "") & "'"
                            ' The name lookup is repeated for the INSERT; the earlier Refer result
                            ' is not reused, so Refer is called again for each non-blank code.
                            If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30001(0).Trim() <> "" Then
                                Sql = Sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30001(0).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                ' For a blank code an empty string literal keeps the value count
                                ' at eight for this group.
                                Sql = Sql & "," & "''"
                            End If
                            ' Field 11 unscaled, field 12 divided by 100000, field 13 unscaled.
                            Sql = Sql & "," & Val(JISYFDW2(11, i))
                            ' Example: field 12 = "50000" gives 0.5.
                            Sql = Sql & "," & (Val(JISYFDW2(12, i)) / 100000)
                            Sql = Sql & "," & Val(JISYFDW2(13, i))
                            ' Group 2 values, from fields 14 to 17.
                            Sql = Sql & ", '" & Replace(JISYFDW2(14, i), "'", "''") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30001(1).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30001(1), 1, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30001(1).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30001(1), 3, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30001(1).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30001(1), 5, 2).Replace("'", "''"), "") & "'"
                            If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30001(1).Trim() <> "" Then
                                Sql = Sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30001(1).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                Sql = Sql & "," & "''"
                            End If
                            Sql = Sql & "," & Val(JISYFDW2(15, i))
                            ' Field 16 is scaled: "2500000" gives 25.
                            Sql = Sql & "," & (Val(JISYFDW2(16, i)) / 100000)
                            Sql = Sql & "," & Val(JISYFDW2(17, i))
                            ' Group 3 values, from fields 18 to 21.
                            Sql = Sql & ", '" & Replace(JISYFDW2(18, i), "'", "''") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30001(2).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30001(2), 1, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30001(2).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30001(2), 3, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30001(2).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30001(2), 5, 2).Replace("'", "''"), "") & "'"
                            ' This is the same lookup as J104003 in the SET list.
                            If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30001(2).Trim() <> "" Then
                                Sql = Sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30001(2).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                Sql = Sql & "," & "''"
                            End If
                            Sql = Sql & "," & Val(JISYFDW2(19, i))
                            Sql = Sql & "," & (Val(JISYFDW2(20, i)) / 100000)
                            Sql = Sql & "," & Val(JISYFDW2(21, i))
                            ' Group 4 values, from fields 22 to 25.
                            Sql = Sql & ", '" & Replace(JISYFDW2(22, i), "'", "''") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30001(3).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30001(3), 1, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30001(3).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30001(3), 3, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30001(3).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30001(3), 5, 2).Replace("'", "''"), "") & "'"
                            If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30001(3).Trim() <> "" Then
                                Sql = Sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30001(3).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                Sql = Sql & "," & "''"
                            End If
                            Sql = Sql & "," & Val(JISYFDW2(23, i))
                            Sql = Sql & "," & (Val(JISYFDW2(24, i)) / 100000)
                            Sql = Sql & "," & Val(JISYFDW2(25, i))
                            ' Group 5 values, from fields 26 to 29.
                            Sql = Sql & ", '" & Replace(JISYFDW2(26, i), "'", "''") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30001(4).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30001(4), 1, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30001(4).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30001(4), 3, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30001(4).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30001(4), 5, 2).Replace("'", "''"), "") & "'"
                            If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30001(4).Trim() <> "" Then
                                Sql = Sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30001(4).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                Sql = Sql & "," & "''"
                            End If
                            Sql = Sql & "," & Val(JISYFDW2(27, i))
                            Sql = Sql & "," & (Val(JISYFDW2(28, i)) / 100000)
                            Sql = Sql & "," & Val(JISYFDW2(29, i))
                            ' Group 6 values, from fields 30 to 33, with codes now from
                            ' Wｻｰﾋﾞｽｺｰﾄﾞ30002.
                            Sql = Sql & ", '" & Replace(JISYFDW2(30, i), "'", "''") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30002(0).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30002(0), 1, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30002(0).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30002(0), 3, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30002(0).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30002(0), 5, 2).Replace("'", "''"), "") & "'"
                            If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30002(0).Trim() <> "" Then
                                Sql = Sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30002(0).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                Sql = Sql & "," & "''"
                            End If
                            Sql = Sql & "," & Val(JISYFDW2(31, i))
                            Sql = Sql & "," & (Val(JISYFDW2(32, i)) / 100000)
                            Sql = Sql & "," & Val(JISYFDW2(33, i))
                            ' Group 7 values, from fields 34 to 37.
                            Sql = Sql & ", '" & Replace(JISYFDW2(34, i), "'", "''") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30002(1).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30002(1), 1, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30002(1).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30002(1), 3, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30002(1).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30002(1), 5, 2).Replace("'", "''"), "") & "'"
                            If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30002(1).Trim() <> "" Then
                                Sql = Sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30002(1).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                Sql = Sql & "," & "''"
                            End If
                            Sql = Sql & "," & Val(JISYFDW2(35, i))
                            Sql = Sql & "," & (Val(JISYFDW2(36, i)) / 100000)
                            Sql = Sql & "," & Val(JISYFDW2(37, i))
                            ' Group 8 values, from fields 38 to 41.
                            Sql = Sql & ", '" & Replace(JISYFDW2(38, i), "'", "''") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30002(2).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30002(2), 1, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30002(2).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30002(2), 3, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30002(2).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30002(2), 5, 2).Replace("'", "''"), "") & "'"
                            If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30002(2).Trim() <> "" Then
                                Sql = Sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30002(2).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                Sql = Sql & "," & "''"
                            End If
                            Sql = Sql & "," & Val(JISYFDW2(39, i))
                            ' Field 40 is scaled by 100000; fields 39 and 41 are written as read.
                            Sql = Sql & "," & (Val(JISYFDW2(40, i)) / 100000)
                            Sql = Sql & "," & Val(JISYFDW2(41, i))
                            ' Group 9 values, from fields 42 to 45.
                            Sql = Sql & ", '" & Replace(JISYFDW2(42, i), "'", "''") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30002(3).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30002(3), 1, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30002(3).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30002(3), 3, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30002(3).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30002(3), 5, 2).Replace("'", "''"), "") & "'"
                            If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30002(3).Trim() <> "" Then
                                Sql = Sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30002(3).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                Sql = Sql & "," & "''"
                            End If
                            Sql = Sql & "," & Val(JISYFDW2(43, i))
                            Sql = Sql & "," & (Val(JISYFDW2(44, i)) / 100000)
                            Sql = Sql & "," & Val(JISYFDW2(45, i))
                            ' Group 10 values, from fields 46 to 49, with codes now from
                            ' Wｻｰﾋﾞｽｺｰﾄﾞ30003.
                            Sql = Sql & ", '" & Replace(JISYFDW2(46, i), "'", "''") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30003(0).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30003(0), 1, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30003(0).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30003(0), 3, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30003(0).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30003(0), 5, 2).Replace("'", "''"), "") & "'"
                            If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30003(0).Trim() <> "" Then
                                Sql = Sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30003(0).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                Sql = Sql & "," & "''"
                            End If
                            Sql = Sql & "," & Val(JISYFDW2(47, i))
                            Sql = Sql & "," & (Val(JISYFDW2(48, i)) / 100000)
                            Sql = Sql & "," & Val(JISYFDW2(49, i))
                            ' Group 11 values, from fields 50 to 53.
                            Sql = Sql & ", '" & Replace(JISYFDW2(50, i), "'", "''") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30003(1).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30003(1), 1, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30003(1).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30003(1), 3, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30003(1).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30003(1), 5, 2).Replace("'", "''"), "") & "'"
                            If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30003(1).Trim() <> "" Then
                                Sql = Sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30003(1).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                Sql = Sql & "," & "''"
                            End If
                            Sql = Sql & "," & Val(JISYFDW2(51, i))
                            Sql = Sql & "," & (Val(JISYFDW2(52, i)) / 100000)
                            Sql = Sql & "," & Val(JISYFDW2(53, i))
                            ' Group 12 values, from fields 54 to 57.
                            Sql = Sql & ", '" & Replace(JISYFDW2(54, i), "'", "''") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30003(2).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30003(2), 1, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30003(2).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30003(2), 3, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30003(2).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30003(2), 5, 2).Replace("'", "''"), "") & "'"
                            If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30003(2).Trim() <> "" Then
                                Sql = Sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30003(2).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                Sql = Sql & "," & "''"
                            End If
                            Sql = Sql & "," & Val(JISYFDW2(55, i))
                            Sql = Sql & "," & (Val(JISYFDW2(56, i)) / 100000)
                            Sql = Sql & "," & Val(JISYFDW2(57, i))
                            ' Group 13 values, from fields 58 to 61.
                            Sql = Sql & ", '" & Replace(JISYFDW2(58, i), "'", "''") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30003(3).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30003(3), 1, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30003(3).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30003(3), 3, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30003(3).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30003(3), 5, 2).Replace("'", "''"), "") & "'"
                            If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30003(3).Trim() <> "" Then
                                Sql = Sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30003(3).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                Sql = Sql & "," & "''"
                            End If
                            Sql = Sql & "," & Val(JISYFDW2(59, i))
                            Sql = Sql & "," & (Val(JISYFDW2(60, i)) / 100000)
                            Sql = Sql & "," & Val(JISYFDW2(61, i))
                            ' Group 14 values, from fields 62 to 65.
                            Sql = Sql & ", '" & Replace(JISYFDW2(62, i), "'", "''") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30003(4).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30003(4), 1, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30003(4).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30003(4), 3, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30003(4).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30003(4), 5, 2).Replace("'", "''"), "") & "'"
                            If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30003(4).Trim() <> "" Then
                                Sql = Sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30003(4).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                Sql = Sql & "," & "''"
                            End If
                            Sql = Sql & "," & Val(JISYFDW2(63, i))
                            ' Field 64 is scaled: "100000" becomes 1.
                            Sql = Sql & "," & (Val(JISYFDW2(64, i)) / 100000)
                            Sql = Sql & "," & Val(JISYFDW2(65, i))
                            ' Group 15 values, from fields 66 to 69, with the code from
                            ' Wｻｰﾋﾞｽｺｰﾄﾞ30004(0).
                            Sql = Sql & ", '" & Replace(JISYFDW2(66, i), "'", "''") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30004(0).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30004(0), 1, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30004(0).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30004(0), 3, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30004(0).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30004(0), 5, 2).Replace("'", "''"), "") & "'"
                            If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30004(0).Trim() <> "" Then
                                Sql = Sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30004(0).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                Sql = Sql & "," & "''"
                            End If
                            Sql = Sql & "," & Val(JISYFDW2(67, i))
                            Sql = Sql & "," & (Val(JISYFDW2(68, i)) / 100000)
                            Sql = Sql & "," & Val(JISYFDW2(69, i))
                            ' Totals come from fields 71 to 74; field 70 is skipped here as in the
                            ' SET list.
                            Sql = Sql & "," & Val(JISYFDW2(71, i))
                            Sql = Sql & "," & Val(JISYFDW2(72, i))
                            Sql = Sql & "," & Val(JISYFDW2(73, i))
                            Sql = Sql & "," & Val(JISYFDW2(74, i))
                            ' Kind-02 leading numbers, from data indexes 0 and 1.
                            Sql = Sql & "," & Val(データ30004(0))
                            Sql = Sql & "," & Val(データ30004(1))
                            ' Kind-02 group 1 values, from data indexes 2 to 5, with codes from
                            ' Wｻｰﾋﾞｽｺｰﾄﾞ30004(1).
                            Sql = Sql & ", '" & Replace(データ30004(2), "'", "''") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30004(1).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30004(1), 1, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30004(1).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30004(1), 3, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30004(1).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30004(1), 5, 2).Replace("'", "''"), "") & "'"
                            If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30004(1).Trim() <> "" Then
                                Sql = Sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30004(1).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                Sql = Sql & "," & "''"
                            End If
                            Sql = Sql & "," & Val(データ30004(3))
                            ' Data index 4 is scaled by 100000; indexes 3 and 5 are written as
                            ' read.
                            Sql = Sql & "," & (Val(データ30004(4)) / 100000)
                            Sql = Sql & "," & Val(データ30004(5))
                            ' Kind-02 group 2 values, from indexes 6 to 9.
                            Sql = Sql & ", '" & Replace(データ30004(6), "'", "''") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30004(2).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30004(2), 1, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30004(2).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30004(2), 3, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30004(2).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30004(2), 5, 2).Replace("'", "''"), "") & "'"
                            If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30004(2).Trim() <> "" Then
                                Sql = Sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30004(2).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                Sql = Sql & "," & "''"
                            End If
                            Sql = Sql & "," & Val(データ30004(7))
                            Sql = Sql & "," & (Val(データ30004(8)) / 100000)
                            Sql = Sql & "," & Val(データ30004(9))
                            ' Kind-02 group 3 values, from indexes 10 to 13.
                            Sql = Sql & ", '" & Replace(データ30004(10), "'", "''") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30004(3).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30004(3), 1, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30004(3).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30004(3), 3, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30004(3).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30004(3), 5, 2).Replace("'", "''"), "") & "'"
                            If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30004(3).Trim() <> "" Then
                                Sql = Sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30004(3).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                Sql = Sql & "," & "''"
                            End If
                            Sql = Sql & "," & Val(データ30004(11))
                            Sql = Sql & "," & (Val(データ30004(12)) / 100000)
                            Sql = Sql & "," & Val(データ30004(13))
                            ' Kind-02 group 4 values, from indexes 14 to 17.
                            Sql = Sql & ", '" & Replace(データ30004(14), "'", "''") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30004(4).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30004(4), 1, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30004(4).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30004(4), 3, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30004(4).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30004(4), 5, 2).Replace("'", "''"), "") & "'"
                            If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30004(4).Trim() <> "" Then
                                Sql = Sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30004(4).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                Sql = Sql & "," & "''"
                            End If
                            Sql = Sql & "," & Val(データ30004(15))
                            Sql = Sql & "," & (Val(データ30004(16)) / 100000)
                            Sql = Sql & "," & Val(データ30004(17))
                            ' Kind-02 group 5 values, from indexes 18 to 21, with codes now from
                            ' Wｻｰﾋﾞｽｺｰﾄﾞ30005.
                            Sql = Sql & ", '" & Replace(データ30004(18), "'", "''") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30005(0).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30005(0), 1, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30005(0).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30005(0), 3, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30005(0).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30005(0), 5, 2).Replace("'", "''"), "") & "'"
                            If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30005(0).Trim() <> "" Then
                                Sql = Sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30005(0).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                Sql = Sql & "," & "''"
                            End If
                            Sql = Sql & "," & Val(データ30004(19))
                            Sql = Sql & "," & (Val(データ30004(20)) / 100000)
                            Sql = Sql & "," & Val(データ30004(21))
                            ' Kind-02 group 6 values, from indexes 22 to 25.
                            Sql = Sql & ", '" & Replace(データ30004(22), "'", "''") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30005(1).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30005(1), 1, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30005(1).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30005(1), 3, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30005(1).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30005(1), 5, 2).Replace("'", "''"), "") & "'"
                            If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30005(1).Trim() <> "" Then
                                Sql = Sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30005(1).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                Sql = Sql & "," & "''"
                            End If
                            Sql = Sql & "," & Val(データ30004(23))
                            Sql = Sql & "," & (Val(データ30004(24)) / 100000)
                            Sql = Sql & "," & Val(データ30004(25))
                            ' Kind-02 group 7 values, from indexes 26 to 29.
                            Sql = Sql & ", '" & Replace(データ30004(26), "'", "''") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30005(2).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30005(2), 1, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30005(2).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30005(2), 3, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30005(2).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30005(2), 5, 2).Replace("'", "''"), "") & "'"
                            If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30005(2).Trim() <> "" Then
                                Sql = Sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30005(2).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                Sql = Sql & "," & "''"
                            End If
                            Sql = Sql & "," & Val(データ30004(27))
                            Sql = Sql & "," & (Val(データ30004(28)) / 100000)
                            Sql = Sql & "," & Val(データ30004(29))
                            ' Kind-02 group 8 values, from indexes 30 to 33.
                            Sql = Sql & ", '" & Replace(データ30004(30), "'", "''") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30005(3).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30005(3), 1, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30005(3).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30005(3), 3, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30005(3).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30005(3), 5, 2).Replace("'", "''"), "") & "'"
                            If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30005(3).Trim() <> "" Then
                                Sql = Sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30005(3).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                Sql = Sql & "," & "''"
                            End If
                            Sql = Sql & "," & Val(データ30004(31))
                            Sql = Sql & "," & (Val(データ30004(32)) / 100000)
                            Sql = Sql & "," & Val(データ30004(33))
                            ' Kind-02 group 9 values, from indexes 34 to 37.
                            Sql = Sql & ", '" & Replace(データ30004(34), "'", "''") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30005(4).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30005(4), 1, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30005(4).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30005(4), 3, 2).Replace("'", "''"), "") & "'"
                            Sql = Sql & ",'" & If(Wｻｰﾋﾞｽｺｰﾄﾞ30005(4).Trim() <> "", Mid(Wｻｰﾋﾞｽｺｰﾄﾞ30005(4), 5, 2).Replace("'", "''"), "") & "'"
                            If W_ADYM.Trim <> "" And Wｻｰﾋﾞｽｺｰﾄﾞ30005(4).Trim() <> "" Then
                                Sql = Sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & W_NENDO & "'" & " AND 区分=2 AND CD='" & Wｻｰﾋﾞｽｺｰﾄﾞ30005(4).Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                Sql = Sql & "," & "''"
                            End If
                            Sql = Sql & "," & Val(データ30004(35))
                            ' This is the last scaled value, from data index 36.
                            Sql = Sql & "," & (Val(データ30004(36)) / 100000)
                            Sql = Sql & "," & Val(データ30004(37))
                            ' Kind-02 totals, from indexes 39 to 42.
                            Sql = Sql & "," & Val(データ30004(39))
                            Sql = Sql & "," & Val(データ30004(40))
                            Sql = Sql & "," & Val(データ30004(41))
                            Sql = Sql & "," & Val(データ30004(42))
                            ' SEL starts at 0 for a new row, the same value the UPDATE writes.
                            Sql = Sql & "," & "0"
                            ' CDATE uses the same culture-formatted date text as the SET list.
                            Sql = Sql & ", '" & Date.Today & "'"
                            Sql = Sql & ")"

                            If CInt(dbj.ExecuteSql5(Sql)) > 0 Then
                            End If
                        End If
                    End If
                End If
            Next i
        Catch ex As System.Exception
            ' Any failure inside the loop is rethrown as a new Exception whose message starts with
            ' the method name, with the original kept as InnerException. This covers date parsing,
            ' array indexes, lookups and either statement. The caller therefore sees an exception
            ' rather than a False result.
            Throw New Exception("DJIY0600611 " & ex.Message, ex)
        End Try
        ' Reached when the scan runs past the last record or stops at a blank year field. True
        ' means the scan finished without an exception, not that any row was written.
        DJIY0600611 = True
    End Function
End Class
