' Builds a fixed-width Shift-JIS text file of care-support benefit results from table JISY1011. A
' single SQL query selects rows by fiscal-year range and prefecture, can be narrowed to one
' insurer, and is filtered against 保険者マスタ and 報告マスタ. Each row read becomes four CRLF-terminated
' records, each a 16-character header followed by 25 signed 13-character fields. For each row,
' Refer supplies an old insurer number and Refer2 the business division from 保険者マスタ, while every
' field value comes straight from the row. OUTCNT is reset before writing and counted per row, and
' the Finally block uses it either to delete an empty output file or to add the count to JISCNT.
' With Option Strict Off, the row's Object values are compared, multiplied and converted to
' strings by rules chosen at run time.
Option Strict Off
Option Explicit On

Imports System.Text
Imports System.IO
Imports System.Globalization

Partial Public Class FPDCLASSjH30
    'クラス：FPD情報作成クラス
    '　機能：
    '　　　　介護給付費等実績(居宅介護支援)情報ﾌｧｲﾙ(FPD)のデータを作成する。
    '　　　　（ごきそ２０１２.２形式）
    '　引数：（IN)
    '　　　（OUT)
    '　戻値：True-処理成功、False-処理失敗
    '　備考：

    '   2012年05月追加
    Public Function DJOY090112(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' It starts as Nothing so the Finally block can tell whether a reader was ever
        ' returned.
        Dim r As Odbc.OdbcDataReader = Nothing
        ' The statement is assembled as plain text in a fixed order: the column list, FROM, one of
        ' the two WHERE clauses, then ORDER BY. Only the finished string is passed to
        ' dbj.ExecuteSql2.
        Dim rsql As String = ""
        ' It holds one row's four records at a time and is reset at the start of record 01.
        Dim wdata As String = ""

        'SQL文の作成
        rsql = "select "
        ' Each J column is read below by its alias, so the order of this list does not set the
        ' file layout. In J0abc the last digit c picks the record (1 here, then 2, 3 and 4 in
        ' the groups below). Within a record the field number is (a-1)×5+b, so J0341 is field
        ' 14.
        rsql = rsql & " tb1.NENDO as tb1_NENDO"
        ' TCD feeds the two-digit prefecture part of every header. Together with HCD it also forms
        ' the WHERE text of each 保険者マスタ lookup made per row.
        rsql = rsql & ",tb1.TCD as tb1_TCD"
        ' HCD goes into the lookup conditions with no quotes and no formatting. It reaches the
        ' file only when no old insurer number is registered for it.
        rsql = rsql & ",tb1.HCD as tb1_HCD"
        ' Each alias is tb1_ plus the column name, and the loop reads values only by alias, so a
        ' column renamed here must also be renamed in the r(...) calls or the read fails. J0111 is
        ' field 1 of record 01. By the code's widths (16-character header, 84 spaces, 13
        ' characters per field) it occupies characters 101 to 113 of the line.
        rsql = rsql & ",tb1.J0111 as tb1_J0111"
        ' J0121 is field 2, at characters 114 to 126. Field n starts at character 101 + 13×(n−1),
        ' so field 2 starts at 101 + 13 = 114.
        rsql = rsql & ",tb1.J0121 as tb1_J0121"
        ' J0131 is field 3, at characters 127 to 139.
        rsql = rsql & ",tb1.J0131 as tb1_J0131"
        ' J0141 is field 4, at characters 140 to 152. In every group of five, the column whose b
        ' digit is 4 is written as a count scaled by 100000000; the other four are written as
        ' amounts.
        rsql = rsql & ",tb1.J0141 as tb1_J0141"
        ' J0151 closes the first group as field 5, at characters 153 to 165.
        rsql = rsql & ",tb1.J0151 as tb1_J0151"
        ' J0211 opens the second group as field 6, at characters 166 to 178.
        rsql = rsql & ",tb1.J0211 as tb1_J0211"
        rsql = rsql & ",tb1.J0221 as tb1_J0221"
        rsql = rsql & ",tb1.J0231 as tb1_J0231"
        ' J0241 is field 9, the count of the second group, at characters 205 to 217.
        rsql = rsql & ",tb1.J0241 as tb1_J0241"
        rsql = rsql & ",tb1.J0251 as tb1_J0251"
        ' J0311 opens the third group as field 11, at characters 231 to 243.
        rsql = rsql & ",tb1.J0311 as tb1_J0311"
        rsql = rsql & ",tb1.J0321 as tb1_J0321"
        rsql = rsql & ",tb1.J0331 as tb1_J0331"
        rsql = rsql & ",tb1.J0341 as tb1_J0341"
        rsql = rsql & ",tb1.J0351 as tb1_J0351"
        ' J0411 opens the fourth group as field 16, at characters 296 to 308.
        rsql = rsql & ",tb1.J0411 as tb1_J0411"
        rsql = rsql & ",tb1.J0421 as tb1_J0421"
        rsql = rsql & ",tb1.J0431 as tb1_J0431"
        rsql = rsql & ",tb1.J0441 as tb1_J0441"
        rsql = rsql & ",tb1.J0451 as tb1_J0451"
        ' J0511 opens the fifth group as field 21, at characters 361 to 373.
        rsql = rsql & ",tb1.J0511 as tb1_J0511"
        rsql = rsql & ",tb1.J0521 as tb1_J0521"
        rsql = rsql & ",tb1.J0531 as tb1_J0531"
        rsql = rsql & ",tb1.J0541 as tb1_J0541"
        ' J0551 is field 25, the last of record 01, at characters 413 to 425. The 599 spaces that
        ' follow fill the line to 1024 characters.
        rsql = rsql & ",tb1.J0551 as tb1_J0551"
        '予防
        rsql = rsql & ",tb1.J0112 as tb1_J0112"
        ' Columns ending in 2 feed record 02.
        rsql = rsql & ",tb1.J0122 as tb1_J0122"
        ' J0132 goes to field 3 of record 02, characters 127 to 139, the same slot J0131 takes in
        ' record 01. All four records share one field layout and differ only in which final column
        ' digit feeds them.
        rsql = rsql & ",tb1.J0132 as tb1_J0132"
        ' J0142 is the scaled count of record 02's first group.
        rsql = rsql & ",tb1.J0142 as tb1_J0142"
        rsql = rsql & ",tb1.J0152 as tb1_J0152"
        rsql = rsql & ",tb1.J0212 as tb1_J0212"
        rsql = rsql & ",tb1.J0222 as tb1_J0222"
        rsql = rsql & ",tb1.J0232 as tb1_J0232"
        rsql = rsql & ",tb1.J0242 as tb1_J0242"
        ' J0252 ends the second group of record 02 at field 10, characters 218 to 230.
        rsql = rsql & ",tb1.J0252 as tb1_J0252"
        rsql = rsql & ",tb1.J0312 as tb1_J0312"
        rsql = rsql & ",tb1.J0322 as tb1_J0322"
        rsql = rsql & ",tb1.J0332 as tb1_J0332"
        rsql = rsql & ",tb1.J0342 as tb1_J0342"
        rsql = rsql & ",tb1.J0352 as tb1_J0352"
        rsql = rsql & ",tb1.J0412 as tb1_J0412"
        rsql = rsql & ",tb1.J0422 as tb1_J0422"
        rsql = rsql & ",tb1.J0432 as tb1_J0432"
        rsql = rsql & ",tb1.J0442 as tb1_J0442"
        rsql = rsql & ",tb1.J0452 as tb1_J0452"
        rsql = rsql & ",tb1.J0512 as tb1_J0512"
        rsql = rsql & ",tb1.J0522 as tb1_J0522"
        rsql = rsql & ",tb1.J0532 as tb1_J0532"
        rsql = rsql & ",tb1.J0542 as tb1_J0542"
        ' J0552 is the last field of record 02, at characters 413 to 425.
        rsql = rsql & ",tb1.J0552 as tb1_J0552"

        ' Columns ending in 3 feed record 03.
        rsql = rsql & ",tb1.J0113 as tb1_J0113"
        ' J0123 fills field 2 of record 03, at characters 114 to 126.
        rsql = rsql & ",tb1.J0123 as tb1_J0123"
        rsql = rsql & ",tb1.J0133 as tb1_J0133"
        ' J0143 is record 03's first count field and is scaled like the other counts in its slot.
        rsql = rsql & ",tb1.J0143 as tb1_J0143"
        rsql = rsql & ",tb1.J0153 as tb1_J0153"
        rsql = rsql & ",tb1.J0213 as tb1_J0213"
        rsql = rsql & ",tb1.J0223 as tb1_J0223"
        rsql = rsql & ",tb1.J0233 as tb1_J0233"
        rsql = rsql & ",tb1.J0243 as tb1_J0243"
        rsql = rsql & ",tb1.J0253 as tb1_J0253"
        rsql = rsql & ",tb1.J0313 as tb1_J0313"
        rsql = rsql & ",tb1.J0323 as tb1_J0323"
        rsql = rsql & ",tb1.J0333 as tb1_J0333"
        rsql = rsql & ",tb1.J0343 as tb1_J0343"
        rsql = rsql & ",tb1.J0353 as tb1_J0353"
        rsql = rsql & ",tb1.J0413 as tb1_J0413"
        rsql = rsql & ",tb1.J0423 as tb1_J0423"
        rsql = rsql & ",tb1.J0433 as tb1_J0433"
        rsql = rsql & ",tb1.J0443 as tb1_J0443"
        rsql = rsql & ",tb1.J0453 as tb1_J0453"
        rsql = rsql & ",tb1.J0513 as tb1_J0513"
        rsql = rsql & ",tb1.J0523 as tb1_J0523"
        rsql = rsql & ",tb1.J0533 as tb1_J0533"
        rsql = rsql & ",tb1.J0543 as tb1_J0543"
        ' J0553 is field 25 of record 03.
        rsql = rsql & ",tb1.J0553 as tb1_J0553"

        ' Columns ending in 4 feed record 04.
        rsql = rsql & ",tb1.J0114 as tb1_J0114"
        ' J0124 fills field 2 of record 04, the last line written for each row.
        rsql = rsql & ",tb1.J0124 as tb1_J0124"
        rsql = rsql & ",tb1.J0134 as tb1_J0134"
        rsql = rsql & ",tb1.J0144 as tb1_J0144"
        rsql = rsql & ",tb1.J0154 as tb1_J0154"
        rsql = rsql & ",tb1.J0214 as tb1_J0214"
        rsql = rsql & ",tb1.J0224 as tb1_J0224"
        rsql = rsql & ",tb1.J0234 as tb1_J0234"
        rsql = rsql & ",tb1.J0244 as tb1_J0244"
        rsql = rsql & ",tb1.J0254 as tb1_J0254"
        rsql = rsql & ",tb1.J0314 as tb1_J0314"
        rsql = rsql & ",tb1.J0324 as tb1_J0324"
        rsql = rsql & ",tb1.J0334 as tb1_J0334"
        rsql = rsql & ",tb1.J0344 as tb1_J0344"
        rsql = rsql & ",tb1.J0354 as tb1_J0354"
        rsql = rsql & ",tb1.J0414 as tb1_J0414"
        rsql = rsql & ",tb1.J0424 as tb1_J0424"
        rsql = rsql & ",tb1.J0434 as tb1_J0434"
        rsql = rsql & ",tb1.J0444 as tb1_J0444"
        rsql = rsql & ",tb1.J0454 as tb1_J0454"
        rsql = rsql & ",tb1.J0514 as tb1_J0514"
        rsql = rsql & ",tb1.J0524 as tb1_J0524"
        rsql = rsql & ",tb1.J0534 as tb1_J0534"
        rsql = rsql & ",tb1.J0544 as tb1_J0544"
        ' J0554 is the final column selected and the final field written for a row, just before
        ' record 04's trailing spaces and CRLF.
        rsql = rsql & ",tb1.J0554 as tb1_J0554"

        ' The subqueries in the WHERE clause refer to the alias tb1, so the alias must stay.
        rsql = rsql & " from JISY1011 as tb1 "

        ' An empty insurer number selects every qualifying insurer of the prefecture; any
        ' other value selects only that insurer.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are quoted as text with single quotes doubled, and BETWEEN
            ' includes both ends. The prefecture code must parse as a whole number; an empty
            ' or non-numeric value throws here, before the Try. In that case no file is
            ' opened, the message gets no prefix and JISCNT is left unchanged. A row passes
            ' only when several conditions all hold: its insurer exists in 保険者マスタ for the same
            ' prefecture, J_FPD for it in 報告マスタ equals 1, HCD is not one of 901 to 914, and
            ' DIV is 02. With no 報告マスタ row the subquery gives NULL, NULL=1 is not true, and
            ' the row is dropped.
            rsql = rsql & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " & _
            " and " & "  tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, NumberStyles.Integer, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture) & " and " & _
            "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
            " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
            " and  " & " HCD=tb1.HCD)=1 and " & _
            " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " & _
            " and " & _
            "  tb1.DIV=" & "02"
        Else
            ' This is the same filter as above, narrowed to one insurer. The insurer number
            ' goes in as an integer, so "012" and "12" select the same HCD. A non-numeric
            ' value throws before the Try, just as the prefecture code does.
            rsql = rsql & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " & _
            " and " & "  tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, NumberStyles.Integer, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture) & _
            "   and " & "  tb1.HCD=" & Long.Parse(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, NumberStyles.Integer, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture) & " and " & _
            "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
            " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
            " and  " & " HCD=tb1.HCD)=1 and " & _
            " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " & _
            " and " & _
            "  tb1.DIV=" & "02 "
        End If
        ' Rows come out by prefecture, then by insurer code. NENDO is not in the sort, so the
        ' years of one insurer come in whatever order the database returns them. The
        ' unqualified TCD and HCD resolve to tb1, the only table in the outer FROM.
        rsql = rsql & " ORDER BY TCD ASC , HCD ASC "

        ' Errors inside the Try are rethrown, and the label below always sets True. Callers
        ' therefore see either True or an exception, never this False.
        DJOY090112 = False
        ' sw is declared before the Try and starts as Nothing, so the Finally block can both see
        ' it and tell whether the file was ever opened. If the StreamWriter constructor throws, sw
        ' stays Nothing and nothing is disposed.
        Dim sw As StreamWriter = Nothing
        ' Opening the writer, running the query and the row loop all happen inside this Try. The
        ' SQL text above was built outside it.
        Try
            'ファイルオープン
            Dim enc As Encoding = System.Text.Encoding.GetEncoding(932)
            'OUTCNTｸﾘｱ
            OUTCNT = 0
            ' Code page 932 is Shift-JIS. Every character written here is ASCII, so each
            ' character takes one byte.
            ' Append is False, so an existing file at gPATH is overwritten. The file is
            ' created before the query runs, which is why an empty result still leaves a file
            ' for the Finally block to delete.
            sw = New StreamWriter(gPATH, False, enc)

            ' r is assigned before any row is read, so the Finally block can dispose it even
            ' when a later step fails.
            r = dbj.ExecuteSql2(rsql)
            ' With no rows nothing is written and OUTCNT stays 0, so the Finally block deletes
            ' the file.
            If r.HasRows Then
                ' Each row is one insurer for one fiscal year and becomes four CRLF-terminated
                ' records, written in one call.
                Do While r.Read()

                    'レコード毎の処理を行う。
                    'wdataｸﾘｱ
                    Dim wdate As Date = r("tb1_NENDO")

                    ' These hold the header parts shared by records 02 to 04. Record 01 builds
                    ' the same parts, except the date, which is strHENKO_date, inline with the
                    ' same expressions, so a change to one must be made to both.
                    Dim strYY, strTCD, strHCD, strHCD2, strSEQ, strHENKO_date, strCODE2 As String

                    '年度　1-2
                    strYY = DateTime.Parse(r("tb1_NENDO")).ToString("yy")

                    '都道府県コード　3-4
                    strTCD = Val(r("tb1_TCD")).ToString("00")

                    '旧保険者番号　5-7
                    strHCD2 = Refer("保険者マスタ", "OLDHCD", "HCD=" & r("tb1_HCD") & " and TCD=" & r("tb1_TCD"))
                    ' An OLDHCD of "0" is treated the same as no old number.
                    If strHCD2 = "0" Then strHCD2 = ""
                    ' When an old insurer number is registered it replaces the current HCD in
                    ' the file. The DIV lookups below still use the current HCD.
                    strHCD = If(strHCD2 = "", r("tb1_HCD"), strHCD2)
                    ' Val reads only the leading digits, so "12" becomes "012" and a
                    ' non-numeric code becomes "000". A code above 999 yields four or more
                    ' digits and moves every later position in all four records.
                    strSEQ = Val(strHCD).ToString("000")

                    '変更年月日
                    strHENKO_date = DateTime.Today.ToString("yyMMdd")

                    '事業区分　9
                    strCODE2 = Val(Refer2("保険者マスタ", "DIV", "HCD=" & r("tb1_HCD") & " and TCD=" & r("tb1_TCD"))).ToString("0")

                    '決算レコード(RECID=01)
                    wdata = ""
                    'データ種別（西暦上２桁） 1-2
                    wdata = wdata & DateTime.Parse(r("tb1_NENDO")).ToString("yy")

                    '都道府県コード(半角２１） 3-4
                    wdata = wdata & Val(r("tb1_TCD")).ToString("00")

                    '保険者番号(半角６） 5-9
                    wdata = wdata & Val(strHCD).ToString("000")


                    '集計単位事業所番号 10-12
                    wdata = wdata & "01"

                    '変更年月日 13-18
                    wdata = wdata & strHENKO_date
                    '事業区分　     19
                    wdata = wdata & Val(Refer2("保険者マスタ", "DIV", "HCD=" & r("tb1_HCD") & " and TCD=" & r("tb1_TCD"))).ToString("0")

                    'スペース　             20-103
                    wdata = wdata & Space(84)

                    '総費用額                      104-115
                    If Not (r("tb1_J0111") >= 0) Then
                        ' Every amount field is 13 characters: a sign character, then the
                        ' absolute value as twelve zero-padded digits. A negative value gets
                        ' "-" and zero or a positive value gets "0", so -1234 is written as
                        ' -000000001234 and 1234 as 0000000001234. The format has no decimal
                        ' places, so a fraction is rounded to a whole number. A value of 10^12
                        ' or more adds digits and moves every field after it.
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0111"))).ToString("000000000000").ToString
                    Else
                        ' Zero goes down this branch because 0 >= 0 holds, so a zero amount is
                        ' written as thirteen zeros: 0000000000000. The sign check and the Parse
                        ' each read the column again rather than reusing one value.
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0111"))).ToString("000000000000").ToString
                    End If

                    '(再掲)給付費対象                116-127
                    If Not (r("tb1_J0121") >= 0) Then
                        ' A value of -500 gives "-" followed by 000000000500, thirteen characters
                        ' in all, the same width as a positive value.
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0121"))).ToString("000000000000").ToString
                    Else
                        ' With Option Strict Off, the Object from the reader is turned into a
                        ' string before Decimal.Parse sees it. Both that conversion and
                        ' Decimal.Parse follow the current culture.
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0121"))).ToString("000000000000").ToString
                    End If

                    '(再掲)国保連合会委託費         128-139
                    If Not (r("tb1_J0131") >= 0) Then
                        ' The same sign-plus-twelve-digit pattern repeats for all 25 fields of
                        ' each record.
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0131"))).ToString("000000000000").ToString
                    Else
                        ' A value of 987654321 is written as the "0" sign character followed by
                        ' 000987654321, giving 0000987654321.
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0131"))).ToString("000000000000").ToString
                    End If

                    '(再掲)ケアプラン件数           140-151
                    If Not (r("tb1_J0141") >= 0) Then
                        ' Counts are multiplied by 100000000 before formatting, so the field
                        ' carries eight implied decimal places. A count of 12 becomes
                        ' 1200000000 and is written as 0001200000000. Only counts below 10000
                        ' fit the twelve digits; 10000 gives 1000000000000, which widens the
                        ' record by one character and shifts every later field.
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0141") * 100000000)).ToString("000000000000").ToString
                    Else
                        ' The product is taken before Decimal.Parse, so the scaling runs on the
                        ' column's own type under late binding. A count of 0.5 becomes 50000000
                        ' and is written as 0000050000000.
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0141") * 100000000)).ToString("000000000000").ToString
                    End If

                    '(再掲)その他の費用             152-163
                    If Not (r("tb1_J0151") >= 0) Then
                        ' A negative amount keeps its magnitude in the twelve digits and only the
                        ' leading character carries the sign, so -1 becomes -000000000001.
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0151"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0151"))).ToString("000000000000").ToString
                    End If

                    '居宅介護支援　                 164-175
                    If Not (r("tb1_J0211") >= 0) Then
                        ' J0211 starts the second group of five fields, which follows the same
                        ' order as the first: amount, amount, amount, count, amount.
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0211"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0211"))).ToString("000000000000").ToString
                    End If

                    '(再掲)給付費対象                176-187
                    If Not (r("tb1_J0221") >= 0) Then
                        ' For a fractional amount such as 1234.4, the format has no decimal places
                        ' and writes 0000000001234.
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0221"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0221"))).ToString("000000000000").ToString
                    End If

                    '(再掲)国保連合会委託費         188-199
                    If Not (r("tb1_J0231") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0231"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0231"))).ToString("000000000000").ToString
                    End If

                    '(再掲)ケアプラン件数           200-211
                    If Not (r("tb1_J0241") >= 0) Then
                        ' Negative counts follow the same rule. For example, -3 becomes 300000000
                        ' after scaling and Math.Abs, and is written as -000300000000.
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0241") * 100000000)).ToString("000000000000").ToString
                    Else
                        ' A count of 9999 is the largest that keeps the width. Its scaled value
                        ' 999900000000 fills all twelve digits and is written as 0999900000000.
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0241") * 100000000)).ToString("000000000000").ToString
                    End If

                    '(再掲)その他の費用              212-223
                    If Not (r("tb1_J0251") >= 0) Then
                        ' An exception in any of these field lines ends the loop before sw.Write,
                        ' so the current row's partly built wdata is never written. Rows written
                        ' earlier stay buffered and reach the file when the writer is disposed in
                        ' the Finally block.
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0251"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0251"))).ToString("000000000000").ToString
                    End If

                    '介護予防支援　                  224-235
                    If Not (r("tb1_J0311") >= 0) Then
                        ' J0311 starts the third group at field 11.
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0311"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0311"))).ToString("000000000000").ToString
                    End If

                    '(再掲)給付費対象                236-247
                    If Not (r("tb1_J0321") >= 0) Then
                        ' J0321 is field 12 of record 01, at characters 244 to 256.
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0321"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0321"))).ToString("000000000000").ToString
                    End If

                    '(再掲)国保連合会委託費         248-259
                    If Not (r("tb1_J0331") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0331"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0331"))).ToString("000000000000").ToString
                    End If

                    '(再掲)ケアプラン件数           260-271
                    If Not (r("tb1_J0341") >= 0) Then
                        ' The count at field 14 sits at characters 270 to 282.
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0341") * 100000000)).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0341") * 100000000)).ToString("000000000000").ToString
                    End If

                    '(再掲)その他の費用             272-283
                    If Not (r("tb1_J0351") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0351"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0351"))).ToString("000000000000").ToString
                    End If

                    '他サービス利用                 284-295
                    If Not (r("tb1_J0411") >= 0) Then
                        ' J0411 starts the fourth group at field 16. Its block has the same
                        ' five-field shape as the three before it.
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0411"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0411"))).ToString("000000000000").ToString
                    End If

                    '(再掲)給付費対象               296-307
                    If Not (r("tb1_J0421") >= 0) Then
                        ' J0421 is field 17, at characters 309 to 321.
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0421"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0421"))).ToString("000000000000").ToString
                    End If

                    '(再掲)国保連合会委託費        308-319
                    If Not (r("tb1_J0431") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0431"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0431"))).ToString("000000000000").ToString
                    End If

                    '(再掲)ケアプラン件数          320-331
                    If Not (r("tb1_J0441") >= 0) Then
                        ' Field 19, the fourth group's count, sits at characters 335 to 347.
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0441") * 100000000)).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0441") * 100000000)).ToString("000000000000").ToString
                    End If

                    '(再掲)その他の費用             332-343
                    If Not (r("tb1_J0451") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0451"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0451"))).ToString("000000000000").ToString
                    End If

                    '合計（上記1～4）               344-355
                    If Not (r("tb1_J0511") >= 0) Then
                        ' This field is written as stored in the column; the code does not add
                        ' up the four blocks before it.
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0511"))).ToString("000000000000").ToString
                    Else
                        ' J0511 starts the fifth group at field 21, formatted from its own column
                        ' value alone.
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0511"))).ToString("000000000000").ToString
                    End If

                    '(再掲)給付費対象             356-367
                    If Not (r("tb1_J0521") >= 0) Then
                        ' Field 22 sits at characters 374 to 386.
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0521"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0521"))).ToString("000000000000").ToString
                    End If

                    '(再掲)国保連合会委託費     368-379
                    If Not (r("tb1_J0531") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0531"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0531"))).ToString("000000000000").ToString
                    End If

                    '(再掲)ケアプラン件数       380-391
                    If Not (r("tb1_J0541") >= 0) Then
                        ' J0541 is the count of the fifth group, field 24. It is scaled by
                        ' 100000000 like the counts at fields 4, 9, 14 and 19.
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0541") * 100000000)).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0541") * 100000000)).ToString("000000000000").ToString
                    End If

                    '(再掲)その他の費用        392-403
                    If Not (r("tb1_J0551") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0551"))).ToString("000000000000").ToString
                    Else
                        ' After this field the record holds 425 characters, and the 599 spaces
                        ' appended next bring it to 1024.
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0551"))).ToString("000000000000").ToString
                    End If
                    'スペース             404-1002
                    wdata = wdata & Space(599)
                    '1レコード目はここまで CRLFをつける             1003-
                    wdata = wdata & vbCrLf
                    '---------------------------------------------------------------
                    '介護予防支援_予防予防　(RECID=02)
                    wdata = wdata & strYY
                    ' These header parts were computed once per row above. Only the
                    ' two-character record ID changes between records 02, 03 and 04.
                    wdata = wdata & strTCD
                    ' strSEQ is formatted from strHCD, so when an old insurer number is registered
                    ' it appears here in the same three-digit form that record 01 builds inline.
                    wdata = wdata & strSEQ
                    ' Records 01 to 04 differ in their header only by these two characters.
                    wdata = wdata & "02"
                    ' strHENKO_date is read from the clock once per row, so all four records of a
                    ' row carry the same six-digit date. A row processed after midnight carries
                    ' the next day's date.
                    wdata = wdata & strHENKO_date
                    ' After this 16-character header come 84 spaces, 25 fields of 13
                    ' characters and 599 spaces, so each record is 1024 characters before its
                    ' CRLF as long as every field keeps its width. All of it is ASCII, so each
                    ' line takes 1026 bytes in Shift-JIS.
                    wdata = wdata & strCODE2
                    'スペース　             20-103
                    wdata = wdata & Space(84)
                    '01_総費用額                      104-115
                    If Not (r("tb1_J0112") >= 0) Then
                        ' Record 02's fields are read from the columns ending in 2 and are
                        ' formatted exactly like record 01's.
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0112"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0112"))).ToString("000000000000").ToString
                    End If
                    '02_(再掲)給付費対象                116-127
                    If Not (r("tb1_J0122") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0122"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0122"))).ToString("000000000000").ToString
                    End If
                    '03_(再掲)国保連合会委託費         128-139
                    If Not (r("tb1_J0132") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0132"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0132"))).ToString("000000000000").ToString
                    End If
                    '04_(再掲)ケアプラン件数          140-151
                    If Not (r("tb1_J0142") >= 0) Then
                        ' This uses the same ×100000000 scaling as record 01, so counts must
                        ' stay below 10000 to keep the width.
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0142") * 100000000)).ToString("000000000000").ToString
                    Else
                        ' A count of 1 in this slot becomes 100000000 and is written as
                        ' 0000100000000.
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0142") * 100000000)).ToString("000000000000").ToString
                    End If
                    '05_(再掲)その他の費用             152-163
                    If Not (r("tb1_J0152") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0152"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0152"))).ToString("000000000000").ToString
                    End If
                    '06_介護予防支援（予）                 164-175
                    If Not (r("tb1_J0212") >= 0) Then
                        ' J0212 starts record 02's second group at field 6, characters 166 to 178.
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0212"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0212"))).ToString("000000000000").ToString
                    End If
                    '07(再掲)給付費対象                176-187
                    If Not (r("tb1_J0222") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0222"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0222"))).ToString("000000000000").ToString
                    End If
                    '08_(再掲)国保連合会委託費         188-199
                    If Not (r("tb1_J0232") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0232"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0232"))).ToString("000000000000").ToString
                    End If
                    '09_(再掲)ケアプラン件数           200-211
                    If Not (r("tb1_J0242") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0242") * 100000000)).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0242") * 100000000)).ToString("000000000000").ToString
                    End If
                    '10_(再掲)その他の費用              212-223
                    If Not (r("tb1_J0252") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0252"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0252"))).ToString("000000000000").ToString
                    End If
                    '11_他サービス利用          224-235
                    If Not (r("tb1_J0312") >= 0) Then
                        ' J0312 starts record 02's third group at field 11.
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0312"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0312"))).ToString("000000000000").ToString
                    End If
                    '12_(再掲)給付費対象　             236-247
                    If Not (r("tb1_J0322") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0322"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0322"))).ToString("000000000000").ToString
                    End If
                    '13_(再掲)国保連合会委託費　      248-259
                    If Not (r("tb1_J0332") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0332"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0332"))).ToString("000000000000").ToString
                    End If
                    '14_(再掲)ケアプラン件数           260-271
                    If Not (r("tb1_J0342") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0342") * 100000000)).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0342") * 100000000)).ToString("000000000000").ToString
                    End If
                    '15_(再掲)その他の費用               272-283
                    If Not (r("tb1_J0352") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0352"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0352"))).ToString("000000000000").ToString
                    End If
                    '16_他サービス利用                  284-295
                    If Not (r("tb1_J0412") >= 0) Then
                        ' J0412 starts record 02's fourth group at field 16.
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0412"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0412"))).ToString("000000000000").ToString
                    End If
                    '17_(再掲)給付費対象               296-307
                    If Not (r("tb1_J0422") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0422"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0422"))).ToString("000000000000").ToString
                    End If
                    '18_(再掲)国保連合会委託費　     308-319
                    If Not (r("tb1_J0432") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0432"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0432"))).ToString("000000000000").ToString
                    End If
                    '19_(再掲)ケアプラン件数           320-331
                    If Not (r("tb1_J0442") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0442") * 100000000)).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0442") * 100000000)).ToString("000000000000").ToString
                    End If
                    '20_(再掲)その他の費用             332-343
                    If Not (r("tb1_J0452") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0452"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0452"))).ToString("000000000000").ToString
                    End If
                    '21_合計（上記1～4）               344-355
                    If Not (r("tb1_J0512") >= 0) Then
                        ' J0512 starts record 02's fifth group at field 21, at characters 361 to
                        ' 373.
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0512"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0512"))).ToString("000000000000").ToString
                    End If
                    '22_(再掲)給付費対象             356-367
                    If Not (r("tb1_J0522") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0522"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0522"))).ToString("000000000000").ToString
                    End If
                    '23_(再掲)国保連合会委託費     368-379
                    If Not (r("tb1_J0532") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0532"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0532"))).ToString("000000000000").ToString
                    End If
                    '24_(再掲)ケアプラン件数       380-391
                    If Not (r("tb1_J0542") >= 0) Then
                        ' J0542 is record 02's fifth count field, at characters 400 to 412.
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0542") * 100000000)).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0542") * 100000000)).ToString("000000000000").ToString
                    End If
                    '25_(再掲)その他の費用        392-403
                    If Not (r("tb1_J0552") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0552"))).ToString("000000000000").ToString
                    Else
                        ' J0552 ends record 02's numeric part. After the spaces and CRLF, the next
                        ' append starts record 03 in the same string.
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0552"))).ToString("000000000000").ToString
                    End If
                    'スペース             404-1002
                    wdata = wdata & Space(599)
                    '2レコード目はここまで CRLFをつける             1003-
                    wdata = wdata & vbCrLf
                    '---------------------------------------------------------------
                    '介護予防支援_介護予防　(RECID=03)
                    wdata = wdata & strYY
                    ' Record 03 reuses strTCD. The prefecture code comes from Val, so a code of 5
                    ' becomes 05 and a non-numeric one becomes 00.
                    wdata = wdata & strTCD
                    ' This is the same three-digit insurer part used in records 01 and 02 of this
                    ' row.
                    wdata = wdata & strSEQ
                    ' The record ID is the only header difference; 03 marks this line as the third
                    ' of four for the row.
                    wdata = wdata & "03"
                    ' This is the same per-row date used in records 01 and 02.
                    wdata = wdata & strHENKO_date
                    ' strCODE2 is the business division from 保険者マスタ, passed through Val and
                    ' formatted with "0". A value of 2 is written as 2, while a value of 10 or
                    ' more takes two characters and shifts the rest of the line.
                    wdata = wdata & strCODE2
                    'スペース　             20-103
                    wdata = wdata & Space(84)
                    '01_総費用額                      104-115
                    If Not (r("tb1_J0113") >= 0) Then
                        ' Record 03's fields come from the columns ending in 3.
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0113"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0113"))).ToString("000000000000").ToString
                    End If
                    '02_(再掲)給付費対象                116-127
                    If Not (r("tb1_J0123") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0123"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0123"))).ToString("000000000000").ToString
                    End If
                    '03_(再掲)国保連合会委託費         128-139
                    If Not (r("tb1_J0133") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0133"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0133"))).ToString("000000000000").ToString
                    End If
                    '04_(再掲)ケアプラン件数          140-151
                    If Not (r("tb1_J0143") >= 0) Then
                        ' This is the count at field 4 of record 03, scaled as in the other
                        ' records.
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0143") * 100000000)).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0143") * 100000000)).ToString("000000000000").ToString
                    End If
                    '05_(再掲)その他の費用             152-163
                    If Not (r("tb1_J0153") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0153"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0153"))).ToString("000000000000").ToString
                    End If
                    '06_(再掲)総費用額                      164-175
                    If Not (r("tb1_J0213") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0213"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0213"))).ToString("000000000000").ToString
                    End If
                    '07_(再掲)給付費対象                176-187
                    If Not (r("tb1_J0223") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0223"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0223"))).ToString("000000000000").ToString
                    End If
                    '08_(再掲)国保連合会委託費         188-199
                    If Not (r("tb1_J0233") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0233"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0233"))).ToString("000000000000").ToString
                    End If
                    '09_(再掲)ケアプラン件数           200-211
                    If Not (r("tb1_J0243") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0243") * 100000000)).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0243") * 100000000)).ToString("000000000000").ToString
                    End If
                    '10_(再掲)その他の費用              212-223
                    If Not (r("tb1_J0253") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0253"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0253"))).ToString("000000000000").ToString
                    End If
                    '11_他サービス利用          224-235
                    If Not (r("tb1_J0313") >= 0) Then
                        ' J0313 starts record 03's third group at field 11.
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0313"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0313"))).ToString("000000000000").ToString
                    End If
                    '12_(再掲)給付費対象　             236-247
                    If Not (r("tb1_J0323") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0323"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0323"))).ToString("000000000000").ToString
                    End If
                    '13_(再掲)国保連合会委託費　      248-259
                    If Not (r("tb1_J0333") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0333"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0333"))).ToString("000000000000").ToString
                    End If
                    '14_(再掲)ケアプラン件数           260-271
                    If Not (r("tb1_J0343") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0343") * 100000000)).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0343") * 100000000)).ToString("000000000000").ToString
                    End If
                    '15_(再掲)その他の費用               272-283
                    If Not (r("tb1_J0353") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0353"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0353"))).ToString("000000000000").ToString
                    End If
                    '16_他サービス利用                  284-295
                    If Not (r("tb1_J0413") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0413"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0413"))).ToString("000000000000").ToString
                    End If
                    '17_(再掲)給付費対象               296-307
                    If Not (r("tb1_J0423") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0423"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0423"))).ToString("000000000000").ToString
                    End If
                    '18_(再掲)国保連合会委託費　     308-319
                    If Not (r("tb1_J0433") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0433"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0433"))).ToString("000000000000").ToString
                    End If
                    '19_(再掲)ケアプラン件数           320-331
                    If Not (r("tb1_J0443") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0443") * 100000000)).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0443") * 100000000)).ToString("000000000000").ToString
                    End If
                    '20_(再掲)その他の費用             332-343
                    If Not (r("tb1_J0453") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0453"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0453"))).ToString("000000000000").ToString
                    End If
                    '21_合計（上記1～4）               344-355
                    If Not (r("tb1_J0513") >= 0) Then
                        ' J0513 starts record 03's fifth group at field 21.
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0513"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0513"))).ToString("000000000000").ToString
                    End If
                    '22_(再掲)給付費対象             356-367
                    If Not (r("tb1_J0523") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0523"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0523"))).ToString("000000000000").ToString
                    End If
                    '23_(再掲)国保連合会委託費     368-379
                    If Not (r("tb1_J0533") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0533"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0533"))).ToString("000000000000").ToString
                    End If
                    '24_(再掲)ケアプラン件数       380-391
                    If Not (r("tb1_J0543") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0543") * 100000000)).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0543") * 100000000)).ToString("000000000000").ToString
                    End If
                    '25_(再掲)その他の費用        392-403
                    If Not (r("tb1_J0553") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0553"))).ToString("000000000000").ToString
                    Else
                        ' J0553 is record 03's last field; the spaces and CRLF that follow end its
                        ' line.
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0553"))).ToString("000000000000").ToString
                    End If
                    'スペース             404-1002
                    wdata = wdata & Space(599)
                    '3レコード目はここまで CRLFをつける             1003-
                    wdata = wdata & vbCrLf
                    '---------------------------------------------------------------
                    '介護予防支援_要介護度間移動　(RECID=04)
                    wdata = wdata & strYY
                    ' Record 04 starts with the same two-character year as records 01 to 03: the
                    ' last two digits of NENDO's year, taken with the yy format.
                    wdata = wdata & strTCD
                    ' This is the three-digit insurer part again. If it widened past three digits
                    ' in record 01, it widens here too.
                    wdata = wdata & strSEQ
                    ' 04 is the last record ID written for a row.
                    wdata = wdata & "04"
                    ' This is the same date value as the row's other three records.
                    wdata = wdata & strHENKO_date
                    ' This is the same one-character business division as in the records above.
                    wdata = wdata & strCODE2
                    'スペース　             20-103
                    wdata = wdata & Space(84)
                    '01_総費用額                      104-115
                    If Not (r("tb1_J0114") >= 0) Then
                        ' Record 04's fields come from the columns ending in 4.
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0114"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0114"))).ToString("000000000000").ToString
                    End If
                    '02_(再掲)給付費対象                116-127
                    If Not (r("tb1_J0124") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0124"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0124"))).ToString("000000000000").ToString
                    End If
                    '03_(再掲)国保連合会委託費         128-139
                    If Not (r("tb1_J0134") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0134"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0134"))).ToString("000000000000").ToString
                    End If
                    '04_(再掲)ケアプラン件数          140-151
                    If Not (r("tb1_J0144") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0144") * 100000000)).ToString("000000000000").ToString
                    Else
                        ' Scaling turns a count of 25 into 2500000000, which is written as
                        ' 0002500000000.
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0144") * 100000000)).ToString("000000000000").ToString
                    End If
                    '05_(再掲)その他の費用             152-163
                    If Not (r("tb1_J0154") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0154"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0154"))).ToString("000000000000").ToString
                    End If
                    '06_(再掲)総費用額                      164-175
                    If Not (r("tb1_J0214") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0214"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0214"))).ToString("000000000000").ToString
                    End If
                    '07_(再掲)給付費対象                176-187
                    If Not (r("tb1_J0224") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0224"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0224"))).ToString("000000000000").ToString
                    End If
                    '08_(再掲)国保連合会委託費         188-199
                    If Not (r("tb1_J0234") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0234"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0234"))).ToString("000000000000").ToString
                    End If
                    '09_(再掲)ケアプラン件数           200-211
                    If Not (r("tb1_J0244") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0244") * 100000000)).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0244") * 100000000)).ToString("000000000000").ToString
                    End If
                    '10_(再掲)その他の費用              212-223
                    If Not (r("tb1_J0254") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0254"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0254"))).ToString("000000000000").ToString
                    End If
                    '11_他サービス利用          224-235
                    If Not (r("tb1_J0314") >= 0) Then
                        ' J0314 starts record 04's third group at field 11.
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0314"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0314"))).ToString("000000000000").ToString
                    End If
                    '12_(再掲)給付費対象　             236-247
                    If Not (r("tb1_J0324") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0324"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0324"))).ToString("000000000000").ToString
                    End If
                    '13_(再掲)国保連合会委託費　      248-259
                    If Not (r("tb1_J0334") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0334"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0334"))).ToString("000000000000").ToString
                    End If
                    '14_(再掲)ケアプラン件数           260-271
                    If Not (r("tb1_J0344") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0344") * 100000000)).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0344") * 100000000)).ToString("000000000000").ToString
                    End If
                    '15_(再掲)その他の費用               272-283
                    If Not (r("tb1_J0354") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0354"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0354"))).ToString("000000000000").ToString
                    End If
                    '16_他サービス利用                  284-295
                    If Not (r("tb1_J0414") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0414"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0414"))).ToString("000000000000").ToString
                    End If
                    '17_(再掲)給付費対象               296-307
                    If Not (r("tb1_J0424") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0424"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0424"))).ToString("000000000000").ToString
                    End If
                    '18_(再掲)国保連合会委託費　     308-319
                    If Not (r("tb1_J0434") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0434"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0434"))).ToString("000000000000").ToString
                    End If
                    '19_(再掲)ケアプラン件数           320-331
                    If Not (r("tb1_J0444") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0444") * 100000000)).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0444") * 100000000)).ToString("000000000000").ToString
                    End If
                    '20_(再掲)その他の費用             332-343
                    If Not (r("tb1_J0454") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0454"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0454"))).ToString("000000000000").ToString
                    End If
                    '21_合計（上記1～4）               344-355
                    If Not (r("tb1_J0514") >= 0) Then
                        ' J0514 starts record 04's fifth group at field 21.
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0514"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0514"))).ToString("000000000000").ToString
                    End If
                    '22_(再掲)給付費対象             356-367
                    If Not (r("tb1_J0524") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0524"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0524"))).ToString("000000000000").ToString
                    End If
                    '23_(再掲)国保連合会委託費     368-379
                    If Not (r("tb1_J0534") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0534"))).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0534"))).ToString("000000000000").ToString
                    End If
                    '24_(再掲)ケアプラン件数       380-391
                    If Not (r("tb1_J0544") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0544") * 100000000)).ToString("000000000000").ToString
                    Else
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0544") * 100000000)).ToString("000000000000").ToString
                    End If
                    '25_(再掲)その他の費用        392-403
                    If Not (r("tb1_J0554") >= 0) Then
                        wdata = wdata & "-" & Math.Abs(Decimal.Parse(r("tb1_J0554"))).ToString("000000000000").ToString
                    Else
                        ' J0554 is the final field of the row. After the trailing spaces and CRLF,
                        ' wdata holds all four lines, 4104 characters when every field keeps its
                        ' width, and is written in one call.
                        wdata = wdata & "0" & Math.Abs(Decimal.Parse(r("tb1_J0554"))).ToString("000000000000").ToString
                    End If
                    'スペース             404-1002
                    wdata = wdata & Space(599)
                    '4レコード目はここまで CRLFをつける             1003-
                    wdata = wdata & vbCrLf
                    '---------------------------------------------------------------

                    sw.Write(wdata)
                    ' OUTCNT counts rows, not records. For example, 3 insurers over 2 years
                    ' give 6 here and 24 lines in the file.
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            ' Close flushes the buffered text. It is reached only when every row was written
            ' without an exception.
            sw.Close()
            ' Leaving the Try by GoTo still runs the Finally block first.
            GoTo Seikei_exit
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' the inner exception. The Finally block runs before the new exception leaves.
            Throw New Exception("DJOY090112 " & ex.Message, ex)
        Finally
            ' Dispose after the earlier Close has no further effect. On the exception path it is
            ' what closes the file, releasing the handle before the next line may delete it.
            If sw IsNot Nothing Then sw.Dispose()
            ' This also runs after a failure. With OUTCNT at 0 the file is removed. Otherwise
            ' the file stays and OUTCNT is added to JISCNT, even when the failure came after
            ' some rows were counted. Because And evaluates both sides, File.Exists is checked
            ' even when OUTCNT is not 0.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) Then System.IO.File.Delete(gPATH) Else JISCNT = JISCNT + OUTCNT
            ' r is still Nothing when the query call itself threw.
            If r IsNot Nothing Then
                ' The reader is disposed after the file has been dealt with, and this runs on
                ' success and failure alike.
                r.Dispose()
            End If
        End Try
' Seikei_exit is the only place the function sets True. An exception leaves through the Catch and
' skips it.
Seikei_exit:
        ' This is reached only through the GoTo above, after the Finally block has run.
        DJOY090112 = True
    End Function

End Class
