' Reads rows of table JISY07032 for a range of NENDO values and one TCD, optionally narrowed to
' one HCD, and turns each row into fixed-width text fields in the shared two-dimensional array
' JISYFDW. DJOY060315 builds the SQL text, runs it through dbj.ExecuteSql2, and for every row read
' it increments the shared counter OUTCNT, grows JISYFDW to that count and fills that row's slots.
' Neither OUTCNT nor JISYFDW is reset here, so each call appends its rows after whatever earlier
' calls left. Numeric columns become 13-character sign-prefixed zero-padded text, a few text
' columns are space-padded to 10, and each row also gets a DIV value looked up through Refer2.
Option Explicit On

Imports System.Math
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class FPDCLASSjH30

#Disable Warning BC42105 ' ignore Function doesn't return a value on all code paths
    ''' <summary>
    ''' g開始年度 and g終了年度 bound NENDO inclusively. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ selects one TCD. An empty
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ selects every qualifying HCD; any other value selects that HCD alone. The
    ''' result is True once all rows are stored; a failure surfaces as an exception instead.
    ''' </summary>
    Public Function DJOY060315(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
#Enable Warning BC42105 ' Function doesn't return a value on all code paths


        ' Declared outside the Try so the Finally block can dispose the reader even when the query
        ' or a row conversion fails.
        Dim dataR As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sqlSTRING As String = ""

        'SQL文
        sqlSTRING = "Select "

        ' NENDO, TCD and HCD fill the row's key slots 0 to 2. Every column is aliased with a tb1_
        ' prefix, and the reader loop looks values up by these alias names, so renaming an alias
        ' means changing the matching dataR(...) lookup too.
        sqlSTRING &= " tb1.NENDO As tb1_NENDO"
        sqlSTRING &= ", tb1.TCD As tb1_TCD"
        sqlSTRING &= ", tb1.HCD As tb1_HCD"

        ' These ten J32xx columns plus J4021 and J4031 go, in this order, to slots 77 to 88 as
        ' signed numeric text.
        sqlSTRING &= ", tb1.J3201 As tb1_J3201"
        sqlSTRING &= ", tb1.J3202 As tb1_J3202"
        sqlSTRING &= ", tb1.J3205 As tb1_J3205"
        sqlSTRING &= ", tb1.J3207 As tb1_J3207"
        sqlSTRING &= ", tb1.J3208 As tb1_J3208"
        sqlSTRING &= ", tb1.J3211 As tb1_J3211"
        sqlSTRING &= ", tb1.J3212 As tb1_J3212"
        sqlSTRING &= ", tb1.J3215 As tb1_J3215"
        sqlSTRING &= ", tb1.J3217 As tb1_J3217"
        sqlSTRING &= ", tb1.J3218 As tb1_J3218"
        sqlSTRING &= ", tb1.J4021 As tb1_J4021"
        sqlSTRING &= ", tb1.J4031 As tb1_J4031"
        ' The J40xxxx columns come in seven groups ending in 01 to 07. Each group has one text
        ' column (J4001nn) and six numeric columns (J4041nn, J4042nn, J4044nn, J4045nn, J4047nn,
        ' J4048nn).
        sqlSTRING &= ", tb1.J400101 As tb1_J400101"
        sqlSTRING &= ", tb1.J404101 As tb1_J404101"
        sqlSTRING &= ", tb1.J404201 As tb1_J404201"
        sqlSTRING &= ", tb1.J404401 As tb1_J404401"
        sqlSTRING &= ", tb1.J404501 As tb1_J404501"
        sqlSTRING &= ", tb1.J404701 As tb1_J404701"
        sqlSTRING &= ", tb1.J404801 As tb1_J404801"
        sqlSTRING &= ", tb1.J400102 As tb1_J400102"
        sqlSTRING &= ", tb1.J404102 As tb1_J404102"
        sqlSTRING &= ", tb1.J404202 As tb1_J404202"
        sqlSTRING &= ", tb1.J404402 As tb1_J404402"
        sqlSTRING &= ", tb1.J404502 As tb1_J404502"
        sqlSTRING &= ", tb1.J404702 As tb1_J404702"
        sqlSTRING &= ", tb1.J404802 As tb1_J404802"
        sqlSTRING &= ", tb1.J400103 As tb1_J400103"
        sqlSTRING &= ", tb1.J404103 As tb1_J404103"
        sqlSTRING &= ", tb1.J404203 As tb1_J404203"
        sqlSTRING &= ", tb1.J404403 As tb1_J404403"
        sqlSTRING &= ", tb1.J404503 As tb1_J404503"
        sqlSTRING &= ", tb1.J404703 As tb1_J404703"
        sqlSTRING &= ", tb1.J404803 As tb1_J404803"
        sqlSTRING &= ", tb1.J400104 As tb1_J400104"
        sqlSTRING &= ", tb1.J404104 As tb1_J404104"
        sqlSTRING &= ", tb1.J404204 As tb1_J404204"
        sqlSTRING &= ", tb1.J404404 As tb1_J404404"
        sqlSTRING &= ", tb1.J404504 As tb1_J404504"
        sqlSTRING &= ", tb1.J404704 As tb1_J404704"
        sqlSTRING &= ", tb1.J404804 As tb1_J404804"
        sqlSTRING &= ", tb1.J400105 As tb1_J400105"
        sqlSTRING &= ", tb1.J404105 As tb1_J404105"
        sqlSTRING &= ", tb1.J404205 As tb1_J404205"
        sqlSTRING &= ", tb1.J404405 As tb1_J404405"
        sqlSTRING &= ", tb1.J404505 As tb1_J404505"
        sqlSTRING &= ", tb1.J404705 As tb1_J404705"
        sqlSTRING &= ", tb1.J404805 As tb1_J404805"
        sqlSTRING &= ", tb1.J400106 As tb1_J400106"
        sqlSTRING &= ", tb1.J404106 As tb1_J404106"
        sqlSTRING &= ", tb1.J404206 As tb1_J404206"
        sqlSTRING &= ", tb1.J404406 As tb1_J404406"
        sqlSTRING &= ", tb1.J404506 As tb1_J404506"
        sqlSTRING &= ", tb1.J404706 As tb1_J404706"
        sqlSTRING &= ", tb1.J404806 As tb1_J404806"
        sqlSTRING &= ", tb1.J400107 As tb1_J400107"
        sqlSTRING &= ", tb1.J404107 As tb1_J404107"
        sqlSTRING &= ", tb1.J404207 As tb1_J404207"
        sqlSTRING &= ", tb1.J404407 As tb1_J404407"
        sqlSTRING &= ", tb1.J404507 As tb1_J404507"
        sqlSTRING &= ", tb1.J404707 As tb1_J404707"
        sqlSTRING &= ", tb1.J404807 As tb1_J404807"
        ' J4191 is the one column outside the groups and ends up in slot 131.
        sqlSTRING &= ", tb1.J4191 As tb1_J4191"
        ' The trailing space lets the where clause added below join on without merging words.
        sqlSTRING &= " from JISY07032 As tb1 "

        '
        '文字列連結
        '
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then

            ' Both branches build the same filters, except that the second one adds an exact HCD
            ' match.
            sqlSTRING &= " where "

            ' Doubling single quotes keeps the year text inside its SQL literal, e.g. 2020'
            ' becomes 2020''. BETWEEN includes both end values.
            sqlSTRING &= " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "

            ' Val turns the text into a number before it goes into the SQL, so only digits reach
            ' it: "13abc" gives 13, and text with no leading digits gives 0, which then matches no
            ' rows unless a TCD of 0 exists.
            sqlSTRING &= "  and " _
             & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "

            ' Keeps only rows whose HCD and TCD pair appears in 保険者マスタ. That is the same pair the
            ' Refer2 lookup uses for slot 5 later.
            sqlSTRING &= "and  " _
                & " EXISTS(SELECT HCD" & " FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)"

            ' The scalar subquery needs at most one 報告マスタ row per TCD and HCD. Rows with no
            ' matching entry give NULL, and NULL=1 is not true, so those rows are dropped just
            ' like rows whose J_FPD is not 1.
            sqlSTRING &= "  and  " _
                & " (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                & "  and  " _
                & " HCD=tb1.HCD)=1" _
                & " "

            ' HCD values 901 through 914 are excluded as quoted text, so the comparison is on the
            ' stored text form of HCD.
            sqlSTRING &= "and " _
             & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and " _
             & "tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and " _
             & "tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and " _
             & "tb1.HCD<>'913' and tb1.HCD<>'914') "

            ' 00 is a numeric literal, so this is the same as DIV=0.
            sqlSTRING &= "  and  " _
             & " tb1.DIV=00"

        Else

            ' Same filters as the branch above, plus the single HCD taken from gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
            sqlSTRING &= " where "

            ' Quote doubling works exactly as in the empty-HCD branch.
            sqlSTRING &= " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "

            ' Val again admits only the numeric part of the TCD text.
            sqlSTRING &= "  and " _
                & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "

            ' The HCD is passed as a bare number through Val, so an input such as "12" matches a
            ' stored HCD of 12. No trailing space is added, which is why the next fragment begins
            ' with one.
            sqlSTRING &= "  and " _
                & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString(System.Globalization.CultureInfo.InvariantCulture) & ""

            ' This EXISTS check keeps the 保険者マスタ lookup in the loop tied to a pair that is known
            ' to exist.
            sqlSTRING &= " and  " _
                & " EXISTS(SELECT HCD" & " FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)"

            ' As in the other branch, a missing 報告マスタ row or a J_FPD other than 1 drops the row.
            sqlSTRING &= "  and  " _
                & " (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                & "  and  " _
                & " HCD=tb1.HCD)=1" _
                & " "

            ' The 901 to 914 exclusion still applies even when one HCD was asked for explicitly,
            ' so asking for 905 returns no rows.
            sqlSTRING &= "and " _
             & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and " _
             & "tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and " _
             & "tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and " _
             & "tb1.HCD<>'913' and tb1.HCD<>'914') "

            ' DIV filter, the same as in the first branch.
            sqlSTRING &= "  and  " _
                & " tb1.DIV=00 "

        End If


        ' The function result stays False until reading finishes. An error leaves through the
        ' rethrow in Catch, not through a return.
        DJOY060315 = False

        Try
            ' The whole SQL text goes to dbj.ExecuteSql2 in one call, and the reader it returns is
            ' read forward only, one row at a time.
            dataR = dbj.ExecuteSql2(sqlSTRING)
            ' With no rows, OUTCNT and JISYFDW are left as they were and the function still
            ' returns True.
            If (dataR.HasRows = True) Then

                While dataR.Read
                    ' Converting NENDO to Date throws for a value that cannot be read as a date,
                    ' and that ends the run through the Catch block.
                    Dim tmp_NENDO As Date = dataR("tb1_NENDO")
                    ' The counter is incremented before it is used, so each new row goes to index
                    ' OUTCNT after the increment; the previous count's index is never overwritten.
                    OUTCNT += 1

                    ' ReDim Preserve can only resize the last dimension of an array. That is why
                    ' the row number is the second index and the field slot, fixed at 0 to 200, is
                    ' the first. Each row copies the whole array into a new one.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' NENDO is parsed as a date and reduced to a two-digit year, so a date in 2021
                    ' gives "21".
                    JISYFDW(0, OUTCNT) = Date.Parse(dataR("tb1_NENDO")).ToString("yy")
                    ' The TCD is padded to two digits, e.g. 1 becomes "01" and 13 stays "13".
                    JISYFDW(1, OUTCNT) = Val(dataR("tb1_TCD")).ToString("00")
                    ' The HCD is padded to three digits, e.g. 7 becomes "007".
                    JISYFDW(2, OUTCNT) = Val(dataR("tb1_HCD")).ToString("000")
                    ' Every row written by this method gets the fixed code "05" in slot 3.
                    JISYFDW(3, OUTCNT) = "05"
                    ' Today's date from the machine clock, as two digits each for year, month and
                    ' day. It is read again for every row, so a run that crosses midnight gives
                    ' mixed values.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' This lookup is keyed on HCD and TCD, as the query matches HCD together with
                    ' TCD. The result is written as a single digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dataR("tb1_HCD") & " and TCD=" & dataR("tb1_TCD"))).ToString("0")


                    ' Slot 6 is 84 spaces. This method does not fill slots 7 to 46 or 54 to 76.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)   '  予備


                    ' Numeric layout: a sign character ("0" for zero or more, "-" otherwise)
                    ' followed by 12 digits of the absolute value, 13 characters in all. For
                    ' example 1234 gives 0000000001234, -56 gives -000000000056, and any fraction
                    ' is rounded away by the format.
                    JISYFDW(77, OUTCNT) = If(dataR("tb1_J3201") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J3201"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J3201"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dataR("tb1_J3202") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J3202"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J3202"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(dataR("tb1_J3205") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J3205"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J3205"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dataR("tb1_J3207") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J3207"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J3207"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dataR("tb1_J3208") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J3208"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J3208"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(dataR("tb1_J3211") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J3211"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J3211"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(dataR("tb1_J3212") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J3212"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J3212"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dataR("tb1_J3215") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J3215"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J3215"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(dataR("tb1_J3217") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J3217"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J3217"))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(dataR("tb1_J3218") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J3218"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J3218"))).ToString("000000000000"))
                    ' Slots 87 and 88 take J4021 and J4031 and finish the run of twelve numeric
                    ' slots that starts at 77.
                    JISYFDW(87, OUTCNT) = If(dataR("tb1_J4021") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J4021"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J4021"))).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(dataR("tb1_J4031") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J4031"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J4031"))).ToString("000000000000"))
                    ' Group 01 text goes to slot 47. When modString.LenB reports less than 10,
                    ' spaces are added to make up 10; for example, a length of 3 adds 7 spaces. A
                    ' longer value is kept whole, not cut.
                    JISYFDW(47, OUTCNT) = If(modString.LenB(dataR("tb1_J400101")) < 10, dataR("tb1_J400101") & New String(" "c, 10 - modString.LenB(dataR("tb1_J400101"))), dataR("tb1_J400101"))
                    ' Group 01 numbers fill slots 89 to 94. Each later group moves six slots on,
                    ' so group nn starts at 89 + 6 × (nn - 1).
                    JISYFDW(89, OUTCNT) = If(dataR("tb1_J404101") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404101"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404101"))).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(dataR("tb1_J404201") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404201"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404201"))).ToString("000000000000"))
                    ' The J4044 columns are multiplied by 100000 and written as an absolute value
                    ' with a leading "0" whatever their sign. For example, 1.5 becomes 150000,
                    ' written as 0000000150000.
                    JISYFDW(91, OUTCNT) = "0" & Abs(Decimal.Parse(dataR("tb1_J404401") * 100000)).ToString("000000000000").ToString
                    JISYFDW(92, OUTCNT) = If(dataR("tb1_J404501") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404501"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404501"))).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(dataR("tb1_J404701") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404701"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404701"))).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(dataR("tb1_J404801") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404801"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404801"))).ToString("000000000000"))
                    ' Group 02: text goes to slot 48 and numbers to 95 to 100, following the rules
                    ' of group 01.
                    JISYFDW(48, OUTCNT) = If(modString.LenB(dataR("tb1_J400102")) < 10, dataR("tb1_J400102") & New String(" "c, 10 - modString.LenB(dataR("tb1_J400102"))), dataR("tb1_J400102"))
                    JISYFDW(95, OUTCNT) = If(dataR("tb1_J404102") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404102"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404102"))).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(dataR("tb1_J404202") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404202"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404202"))).ToString("000000000000"))
                    ' Group 02 scaled value, handled exactly like slot 91.
                    JISYFDW(97, OUTCNT) = "0" & Abs(Decimal.Parse(dataR("tb1_J404402") * 100000)).ToString("000000000000").ToString
                    JISYFDW(98, OUTCNT) = If(dataR("tb1_J404502") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404502"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404502"))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(dataR("tb1_J404702") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404702"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404702"))).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(dataR("tb1_J404802") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404802"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404802"))).ToString("000000000000"))
                    ' Group 03: text goes to slot 49 and numbers to 101 to 106.
                    JISYFDW(49, OUTCNT) = If(modString.LenB(dataR("tb1_J400103")) < 10, dataR("tb1_J400103") & New String(" "c, 10 - modString.LenB(dataR("tb1_J400103"))), dataR("tb1_J400103"))
                    JISYFDW(101, OUTCNT) = If(dataR("tb1_J404103") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404103"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404103"))).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(dataR("tb1_J404203") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404203"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404203"))).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = "0" & Abs(Decimal.Parse(dataR("tb1_J404403") * 100000)).ToString("000000000000").ToString
                    JISYFDW(104, OUTCNT) = If(dataR("tb1_J404503") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404503"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404503"))).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(dataR("tb1_J404703") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404703"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404703"))).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(dataR("tb1_J404803") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404803"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404803"))).ToString("000000000000"))
                    ' Group 04: text goes to slot 50 and numbers to 107 to 112.
                    JISYFDW(50, OUTCNT) = If(modString.LenB(dataR("tb1_J400104")) < 10, dataR("tb1_J400104") & New String(" "c, 10 - modString.LenB(dataR("tb1_J400104"))), dataR("tb1_J400104"))
                    JISYFDW(107, OUTCNT) = If(dataR("tb1_J404104") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404104"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404104"))).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(dataR("tb1_J404204") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404204"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404204"))).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = "0" & Abs(Decimal.Parse(dataR("tb1_J404404") * 100000)).ToString("000000000000").ToString
                    JISYFDW(110, OUTCNT) = If(dataR("tb1_J404504") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404504"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404504"))).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(dataR("tb1_J404704") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404704"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404704"))).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(dataR("tb1_J404804") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404804"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404804"))).ToString("000000000000"))
                    ' Group 05: text goes to slot 51 and numbers to 113 to 118.
                    JISYFDW(51, OUTCNT) = If(modString.LenB(dataR("tb1_J400105")) < 10, dataR("tb1_J400105") & New String(" "c, 10 - modString.LenB(dataR("tb1_J400105"))), dataR("tb1_J400105"))
                    JISYFDW(113, OUTCNT) = If(dataR("tb1_J404105") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404105"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404105"))).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(dataR("tb1_J404205") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404205"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404205"))).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = "0" & Abs(Decimal.Parse(dataR("tb1_J404405") * 100000)).ToString("000000000000").ToString
                    JISYFDW(116, OUTCNT) = If(dataR("tb1_J404505") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404505"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404505"))).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(dataR("tb1_J404705") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404705"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404705"))).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(dataR("tb1_J404805") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404805"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404805"))).ToString("000000000000"))
                    ' Group 06: text goes to slot 52 and numbers to 119 to 124.
                    JISYFDW(52, OUTCNT) = If(modString.LenB(dataR("tb1_J400106")) < 10, dataR("tb1_J400106") & New String(" "c, 10 - modString.LenB(dataR("tb1_J400106"))), dataR("tb1_J400106"))
                    JISYFDW(119, OUTCNT) = If(dataR("tb1_J404106") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404106"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404106"))).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(dataR("tb1_J404206") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404206"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404206"))).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = "0" & Abs(Decimal.Parse(dataR("tb1_J404406") * 100000)).ToString("000000000000").ToString
                    JISYFDW(122, OUTCNT) = If(dataR("tb1_J404506") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404506"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404506"))).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(dataR("tb1_J404706") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404706"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404706"))).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(dataR("tb1_J404806") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404806"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404806"))).ToString("000000000000"))
                    ' Group 07: text goes to slot 53 and numbers to 125 to 130. This is the last
                    ' group, which is why the J4191 slot that follows is 131.
                    JISYFDW(53, OUTCNT) = If(modString.LenB(dataR("tb1_J400107")) < 10, dataR("tb1_J400107") & New String(" "c, 10 - modString.LenB(dataR("tb1_J400107"))), dataR("tb1_J400107"))
                    JISYFDW(125, OUTCNT) = If(dataR("tb1_J404107") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404107"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404107"))).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(dataR("tb1_J404207") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404207"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404207"))).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = "0" & Abs(Decimal.Parse(dataR("tb1_J404407") * 100000)).ToString("000000000000").ToString
                    JISYFDW(128, OUTCNT) = If(dataR("tb1_J404507") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404507"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404507"))).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(dataR("tb1_J404707") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404707"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404707"))).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(dataR("tb1_J404807") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J404807"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J404807"))).ToString("000000000000"))
                    ' J4191 uses the same 13-character signed layout and is the highest slot this
                    ' method fills, well within the 200 allowed by the ReDim.
                    JISYFDW(131, OUTCNT) = If(dataR("tb1_J4191") >= 0, "0" & Abs(Decimal.Parse(dataR("tb1_J4191"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dataR("tb1_J4191"))).ToString("000000000000"))

                End While
            End If
        Catch ex As Exception
            ' The method name is put in front of the message and the original exception is kept as
            ' the inner exception. Rows stored before the failure stay in JISYFDW and stay counted
            ' in OUTCNT.
            Throw New Exception("DJOY060315 " & ex.Message, ex)
        Finally
            ' The reader stays Nothing if ExecuteSql2 threw, so this check avoids disposing a
            ' reader that never existed.
            If dataR IsNot Nothing Then
                dataR.Dispose()
            End If
        End Try
        ' Reached only when every row was read and converted without an exception.
        DJOY060315 = True
    End Function
End Class
