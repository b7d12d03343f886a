' Writes joined rows of JISY07011 and JISY07012 for one year and one prefecture to a CSV file in
' Shift_JIS, one line per insurer number. JY060121CV builds the SELECT as one string, opens the
' output file and writes a fixed header. It then reads the rows through DBJ.ExecuteSql2 and
' appends each one, with the insurer name fetched through Refer from 保険者マスタ. Rows are limited to
' DIV 05 in both tables and to HCD 300 to 887. g選択 chooses between a single insurer and every
' insurer whose SEL is 1 in 保険者マスタ. When no row is written the file is deleted; otherwise the row
' count is added to the class-level counter JISCNT.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports Microsoft.VisualBasic
Imports System.Math

Partial Public Class FPDCLASSjcsv


    '----------------------------------------------------------------------------------------------------------------------------
    'JY060121CV() 療養諸費　調剤　所属件数{(一般　外来　一部負担金免除)，(一般　外来　一部負担金減額) ，(一般　外来　公害等の負担区分一)
    'で使用                             JISY07011TB                               JISY07012TB
    '----------------------------------------------------------------------------------------------------------------------------
    Public Function JY060121CV(ByVal g選択 As Integer, ByVal pPATH As String _
        , ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Reader for the joined rows; it stays Nothing until ExecuteSql2 returns, which is why the
        ' Finally block checks it before disposing.
        Dim ds As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim strLine As String = ""
        ' True from the moment the StreamWriter is open until the normal path closes it, so the
        ' Finally block closes the writer only when an exception skipped that close.
        Dim blnOpened As Boolean = False
        ' Number of data rows written; zero makes the Finally block delete the output file, any
        ' other value is added to JISCNT.
        Dim bufCnt As Integer = 0

        ' Each tb1 column is aliased with a tb1_ prefix and each tb2 column with tb2_, so the
        ' reader fetches every value by a unique name even where both tables use the same column
        ' name.
        SQL = "SELECT "
        SQL += " tb1.TCD As tb1_TCD"
        SQL += ",tb1.NENDO As tb1_NENDO"
        SQL += ",tb1.HCD As tb1_HCD"
        SQL += ",tb1.J2021 As tb1_J2021"
        SQL += ",tb1.J2321 As tb1_J2321"
        SQL += ",tb1.J2621 As tb1_J2621"
        SQL += ",tb1.J2031 As tb1_J2031"
        SQL += ",tb1.J2331 As tb1_J2331"
        SQL += ",tb1.J2631 As tb1_J2631"
        ' The tb1 columns come in seven groups of eight, one group for each two-digit suffix 01 to
        ' 07; in the row loop the first column of a group is written as quoted text, the second as
        ' a number truncated to four decimals and the other six unchanged.
        SQL += ",tb1.J204001 As tb1_J204001"
        SQL += ",tb1.J204401 As tb1_J204401"
        SQL += ",tb1.J204101 As tb1_J204101"
        SQL += ",tb1.J204501 As tb1_J204501"
        SQL += ",tb1.J234101 As tb1_J234101"
        SQL += ",tb1.J234501 As tb1_J234501"
        SQL += ",tb1.J264101 As tb1_J264101"
        SQL += ",tb1.J264501 As tb1_J264501"
        SQL += ",tb1.J204002 As tb1_J204002"
        SQL += ",tb1.J204402 As tb1_J204402"
        SQL += ",tb1.J204102 As tb1_J204102"
        SQL += ",tb1.J204502 As tb1_J204502"
        SQL += ",tb1.J234102 As tb1_J234102"
        SQL += ",tb1.J234502 As tb1_J234502"
        SQL += ",tb1.J264102 As tb1_J264102"
        SQL += ",tb1.J264502 As tb1_J264502"
        SQL += ",tb1.J204003 As tb1_J204003"
        SQL += ",tb1.J204403 As tb1_J204403"
        SQL += ",tb1.J204103 As tb1_J204103"
        SQL += ",tb1.J204503 As tb1_J204503"
        SQL += ",tb1.J234103 As tb1_J234103"
        SQL += ",tb1.J234503 As tb1_J234503"
        SQL += ",tb1.J264103 As tb1_J264103"
        SQL += ",tb1.J264503 As tb1_J264503"

        SQL += ",tb1.J204004 As tb1_J204004"
        SQL += ",tb1.J204404 As tb1_J204404"
        SQL += ",tb1.J204104 As tb1_J204104"
        SQL += ",tb1.J204504 As tb1_J204504"
        SQL += ",tb1.J234104 As tb1_J234104"
        SQL += ",tb1.J234504 As tb1_J234504"
        SQL += ",tb1.J264104 As tb1_J264104"
        SQL += ",tb1.J264504 As tb1_J264504"

        SQL += ",tb1.J204005 As tb1_J204005"
        SQL += ",tb1.J204405 As tb1_J204405"
        SQL += ",tb1.J204105 As tb1_J204105"
        SQL += ",tb1.J204505 As tb1_J204505"
        SQL += ",tb1.J234105 As tb1_J234105"
        SQL += ",tb1.J234505 As tb1_J234505"
        SQL += ",tb1.J264105 As tb1_J264105"
        SQL += ",tb1.J264505 As tb1_J264505"

        SQL += ",tb1.J204006 As tb1_J204006"
        SQL += ",tb1.J204406 As tb1_J204406"
        SQL += ",tb1.J204106 As tb1_J204106"
        SQL += ",tb1.J204506 As tb1_J204506"
        SQL += ",tb1.J234106 As tb1_J234106"
        SQL += ",tb1.J234506 As tb1_J234506"
        SQL += ",tb1.J264106 As tb1_J264106"
        SQL += ",tb1.J264506 As tb1_J264506"

        SQL += ",tb1.J204007 As tb1_J204007"
        SQL += ",tb1.J204407 As tb1_J204407"
        SQL += ",tb1.J204107 As tb1_J204107"
        SQL += ",tb1.J204507 As tb1_J204507"
        SQL += ",tb1.J234107 As tb1_J234107"
        SQL += ",tb1.J234507 As tb1_J234507"
        SQL += ",tb1.J264107 As tb1_J264107"
        SQL += ",tb1.J264507 As tb1_J264507"

        ' These twelve tb1 columns, and the matching tb2 blocks below, are written to the CSV
        ' unchanged, in the order selected here.
        SQL += ",tb1.J2201 As tb1_J2201"
        SQL += ",tb1.J2205 As tb1_J2205"
        SQL += ",tb1.J2501 As tb1_J2501"
        SQL += ",tb1.J2505 As tb1_J2505"
        SQL += ",tb1.J2801 As tb1_J2801"
        SQL += ",tb1.J2805 As tb1_J2805"

        SQL += ",tb1.J2211 As tb1_J2211"
        SQL += ",tb1.J2215 As tb1_J2215"
        SQL += ",tb1.J2511 As tb1_J2511"
        SQL += ",tb1.J2515 As tb1_J2515"
        SQL += ",tb1.J2811 As tb1_J2811"
        SQL += ",tb1.J2815 As tb1_J2815"

        ' tb2 supplies the second half of each CSV line, using the same group layout as tb1 with
        ' J3 in place of J2.
        SQL += ",tb2.J3021 As tb2_J3021"
        SQL += ",tb2.J3321 As tb2_J3321"
        SQL += ",tb2.J3621 As tb2_J3621"
        SQL += ",tb2.J3031 As tb2_J3031"
        SQL += ",tb2.J3331 As tb2_J3331"
        SQL += ",tb2.J3631 As tb2_J3631"

        SQL += ",tb2.J304001 As tb2_J304001"
        SQL += ",tb2.J304401 As tb2_J304401"
        SQL += ",tb2.J304101 As tb2_J304101"
        SQL += ",tb2.J304501 As tb2_J304501"
        SQL += ",tb2.J334101 As tb2_J334101"
        SQL += ",tb2.J334501 As tb2_J334501"
        SQL += ",tb2.J364101 As tb2_J364101"
        SQL += ",tb2.J364501 As tb2_J364501"

        SQL += ",tb2.J304002 As tb2_J304002"
        SQL += ",tb2.J304402 As tb2_J304402"
        SQL += ",tb2.J304102 As tb2_J304102"
        SQL += ",tb2.J304502 As tb2_J304502"
        SQL += ",tb2.J334102 As tb2_J334102"
        SQL += ",tb2.J334502 As tb2_J334502"
        SQL += ",tb2.J364102 As tb2_J364102"
        SQL += ",tb2.J364502 As tb2_J364502"

        SQL += ",tb2.J304003 As tb2_J304003"
        SQL += ",tb2.J304403 As tb2_J304403"
        SQL += ",tb2.J304103 As tb2_J304103"
        SQL += ",tb2.J304503 As tb2_J304503"
        SQL += ",tb2.J334103 As tb2_J334103"
        SQL += ",tb2.J334503 As tb2_J334503"
        SQL += ",tb2.J364103 As tb2_J364103"
        SQL += ",tb2.J364503 As tb2_J364503"

        SQL += ",tb2.J304004 As tb2_J304004"
        SQL += ",tb2.J304404 As tb2_J304404"
        SQL += ",tb2.J304104 As tb2_J304104"
        SQL += ",tb2.J304504 As tb2_J304504"
        SQL += ",tb2.J334104 As tb2_J334104"
        SQL += ",tb2.J334504 As tb2_J334504"
        SQL += ",tb2.J364104 As tb2_J364104"
        SQL += ",tb2.J364504 As tb2_J364504"

        SQL += ",tb2.J304005 As tb2_J304005"
        SQL += ",tb2.J304405 As tb2_J304405"
        SQL += ",tb2.J304105 As tb2_J304105"
        SQL += ",tb2.J304505 As tb2_J304505"
        SQL += ",tb2.J334105 As tb2_J334105"
        SQL += ",tb2.J334505 As tb2_J334505"
        SQL += ",tb2.J364105 As tb2_J364105"
        SQL += ",tb2.J364505 As tb2_J364505"

        SQL += ",tb2.J304006 As tb2_J304006"
        SQL += ",tb2.J304406 As tb2_J304406"
        SQL += ",tb2.J304106 As tb2_J304106"
        SQL += ",tb2.J304506 As tb2_J304506"
        SQL += ",tb2.J334106 As tb2_J334106"
        SQL += ",tb2.J334506 As tb2_J334506"
        SQL += ",tb2.J334106 As tb2_J334106"
        SQL += ",tb2.J364506 As tb2_J364506"
        SQL += ",tb2.J364106 As tb2_J364106"
        SQL += ",tb2.J334506 As tb2_J334506"

        SQL += ",tb2.J304007 As tb2_J304007"
        SQL += ",tb2.J304407 As tb2_J304407"
        SQL += ",tb2.J304107 As tb2_J304107"
        SQL += ",tb2.J304507 As tb2_J304507"
        SQL += ",tb2.J334107 As tb2_J334107"
        SQL += ",tb2.J334507 As tb2_J334507"
        SQL += ",tb2.J364107 As tb2_J364107"
        SQL += ",tb2.J364507 As tb2_J364507"
        SQL += ",tb2.J3201 As tb2_J3201"
        SQL += ",tb2.J3205 As tb2_J3205"
        SQL += ",tb2.J3501 As tb2_J3501"
        SQL += ",tb2.J3505 As tb2_J3505"
        SQL += ",tb2.J3801 As tb2_J3801"
        SQL += ",tb2.J3805 As tb2_J3805"

        SQL += ",tb2.J3211 As tb2_J3211"
        SQL += ",tb2.J3215 As tb2_J3215"
        SQL += ",tb2.J3511 As tb2_J3511"
        SQL += ",tb2.J3515 As tb2_J3515"
        SQL += ",tb2.J3811 As tb2_J3811"
        SQL += ",tb2.J3815 As tb2_J3815"

        SQL += ",tb2.J5211 As tb2_J5211"
        SQL += ",tb2.J5215 As tb2_J5215"
        SQL += ",tb2.J5511 As tb2_J5511"
        SQL += ",tb2.J5515 As tb2_J5515"
        SQL += ",tb2.J5811 As tb2_J5811"
        SQL += ",tb2.J5815 As tb2_J5815"

        ' J2191, J2491 and J2791 are read from tb2, not tb1, and are written in the tb2 part of
        ' the line.
        SQL += ",tb2.J2191 As tb2_J2191"
        SQL += ",tb2.J3191 As tb2_J3191"
        SQL += ",tb2.J5191 As tb2_J5191"
        SQL += ",tb2.J2491 As tb2_J2491"
        SQL += ",tb2.J3491 As tb2_J3491"
        SQL += ",tb2.J5491 As tb2_J5491"
        SQL += ",tb2.J2791 As tb2_J2791"
        SQL += ",tb2.J3791 As tb2_J3791"
        SQL += ",tb2.J5791 As tb2_J5791"
        ' The inner join keeps only year, prefecture and insurer combinations that exist in both
        ' tables; a combination found in only one of them is not exported.
        SQL += " from JISY07011 As tb1 "
        ' All three keys must match, so each tb1 row pairs with the tb2 row for the same NENDO,
        ' TCD and HCD.
        SQL += " inner join JISY07012 As tb2 On tb1.NENDO =  tb2.NENDO And tb1.TCD =  tb2.TCD And tb1.HCD =  tb2.HCD"

        ' Builds the filter as literal SQL text. The year is quoted, with single quotes doubled,
        ' and TCD and HCD go through Val, so they are compared as numbers. g選択 is pasted in as a
        ' number: with 0 the text becomes "0=0" and "0=1", so only the one HCD passed in matches.
        ' With 1 it becomes "1=0" and "1=1", so every HCD whose 保険者マスタ SEL is 1 matches. Any other
        ' value matches no row, and the file is then deleted.
        SQL += " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & " and " & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
            & " " & " and " & " " & "(" _
            & "(tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) _
            & " " & " and " & " " & g選択 & "=0" _
            & " or " _
            & " " _
            & "(select SEL from 保険者マスタ where TCD=tb1.TCD" & " " & " and " & " HCD=tb1.HCD)=1" _
            & " " & " and " & " " & g選択 & "=1))" & " " _
            & " and tb1.HCD between 300 and 887 " _
            & " and  tb1.DIV=05 " _
            & " and  tb2.DIV=05 "

        ' Lines come out by year, then by insurer number, as the reader returns them; nothing is
        ' sorted in memory.
        SQL += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' The result starts as False, but every failure is rethrown, so the function only returns
        ' by reaching the assignment of True at its end.
        JY060121CV = False

        ' Code page 932 is Shift_JIS, so the Japanese header labels and insurer names are written
        ' in that encoding.
        Dim sjisEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Opened before the Try with append set to False, so any existing file at pPATH is
        ' overwritten at once. An error while opening propagates without the JY060121CV prefix and
        ' without the Finally cleanup.
        Dim sw As New System.IO.StreamWriter(pPATH, False, sjisEnc)
        ' From here on the Finally block is responsible for closing the writer if the normal close
        ' is not reached.
        blnOpened = True

        Try
            ' The header is written before the query runs, so it is the first line of the file
            ' whatever the query returns.
            strLine = ""

            ' The doubled quotes put literal quote characters around each label, so every header
            ' field is a quoted CSV field.
            strLine += """年度"""
            strLine += ",""保険者番号"""
            strLine += ",""保険者名"""

            ' Header labels use their own numbering rather than the SQL aliases, but they follow
            ' the same order as the values in each row. For example, tb1_J204002 falls under J2050
            ' and tb1_J204403 under J2064. The line has 3 key fields, 74 tb1 fields and 89 tb2
            ' fields, so adding or moving a column means changing the SELECT, this header and the
            ' row loop in the same position.
            strLine += ",""J2021"""
            strLine += ",""J2321"""
            strLine += ",""J2621"""
            strLine += ",""J2031"""
            strLine += ",""J2331"""
            strLine += ",""J2631"""
            strLine += ",""J2040"""
            strLine += ",""J2044"""
            strLine += ",""J2041"""
            strLine += ",""J2045"""
            strLine += ",""J2341"""
            strLine += ",""J2345"""
            strLine += ",""J2641"""
            strLine += ",""J2645"""
            strLine += ",""J2050"""
            strLine += ",""J2054"""
            strLine += ",""J2051"""
            strLine += ",""J2055"""
            strLine += ",""J2351"""
            strLine += ",""J2355"""
            strLine += ",""J2651"""
            strLine += ",""J2655"""
            strLine += ",""J2060"""
            strLine += ",""J2064"""
            strLine += ",""J2061"""
            strLine += ",""J2065"""
            strLine += ",""J2361"""
            strLine += ",""J2365"""
            strLine += ",""J2661"""
            strLine += ",""J2665"""
            strLine += ",""J2070"""
            strLine += ",""J2074"""
            strLine += ",""J2071"""
            strLine += ",""J2075"""
            strLine += ",""J2371"""
            strLine += ",""J2375"""
            strLine += ",""J2671"""
            strLine += ",""J2675"""
            strLine += ",""J2080"""
            strLine += ",""J2084"""
            strLine += ",""J2081"""
            strLine += ",""J2085"""
            strLine += ",""J2381"""
            strLine += ",""J2385"""
            strLine += ",""J2681"""
            strLine += ",""J2685"""
            strLine += ",""J2090"""
            strLine += ",""J2094"""
            strLine += ",""J2091"""
            strLine += ",""J2095"""
            strLine += ",""J2391"""
            strLine += ",""J2395"""
            strLine += ",""J2691"""
            strLine += ",""J2695"""
            strLine += ",""J2100"""
            strLine += ",""J2104"""
            strLine += ",""J2101"""
            strLine += ",""J2105"""
            strLine += ",""J2401"""
            strLine += ",""J2405"""
            strLine += ",""J2701"""
            strLine += ",""J2705"""

            ' These twelve labels line up with the twelve plain tb1 columns J2201 to J2815 that
            ' close the tb1 part of each row.
            strLine += ",""J2201"""
            strLine += ",""J2205"""
            strLine += ",""J2501"""
            strLine += ",""J2505"""
            strLine += ",""J2801"""
            strLine += ",""J2805"""
            strLine += ",""J2211"""
            strLine += ",""J2215"""
            strLine += ",""J2511"""
            strLine += ",""J2515"""
            strLine += ",""J2811"""
            strLine += ",""J2815"""

            ' The tb2 labels start here and repeat the tb1 layout with J3 in place of J2, followed
            ' by the J5 and the J2191 to J5791 blocks.
            strLine += ",""J3021"""
            strLine += ",""J3321"""
            strLine += ",""J3621"""
            strLine += ",""J3031"""
            strLine += ",""J3331"""
            strLine += ",""J3631"""
            strLine += ",""J3040"""
            strLine += ",""J3044"""
            strLine += ",""J3041"""
            strLine += ",""J3045"""
            strLine += ",""J3341"""
            strLine += ",""J3345"""
            strLine += ",""J3641"""
            strLine += ",""J3645"""
            strLine += ",""J3050"""
            strLine += ",""J3054"""
            strLine += ",""J3051"""
            strLine += ",""J3055"""
            strLine += ",""J3351"""
            strLine += ",""J3355"""
            strLine += ",""J3651"""
            strLine += ",""J3655"""
            strLine += ",""J3060"""
            strLine += ",""J3064"""
            strLine += ",""J3061"""
            strLine += ",""J3065"""
            strLine += ",""J3361"""
            strLine += ",""J3365"""
            strLine += ",""J3661"""
            strLine += ",""J3665"""
            strLine += ",""J3070"""
            strLine += ",""J3074"""
            strLine += ",""J3071"""
            strLine += ",""J3075"""
            strLine += ",""J3371"""
            strLine += ",""J3375"""
            strLine += ",""J3671"""
            strLine += ",""J3675"""
            strLine += ",""J3080"""
            strLine += ",""J3084"""
            strLine += ",""J3081"""
            strLine += ",""J3085"""
            strLine += ",""J3381"""
            strLine += ",""J3385"""
            strLine += ",""J3681"""
            strLine += ",""J3685"""
            strLine += ",""J3090"""
            strLine += ",""J3094"""
            strLine += ",""J3091"""
            strLine += ",""J3095"""
            strLine += ",""J3391"""
            strLine += ",""J3395"""
            strLine += ",""J3691"""
            strLine += ",""J3695"""
            strLine += ",""J3100"""
            strLine += ",""J3104"""
            strLine += ",""J3101"""
            strLine += ",""J3105"""
            strLine += ",""J3401"""
            strLine += ",""J3405"""
            strLine += ",""J3701"""
            strLine += ",""J3705"""
            strLine += ",""J3201"""
            strLine += ",""J3205"""
            strLine += ",""J3501"""
            strLine += ",""J3505"""
            strLine += ",""J3801"""
            strLine += ",""J3805"""
            strLine += ",""J3211"""
            strLine += ",""J3215"""
            strLine += ",""J3511"""
            strLine += ",""J3515"""
            strLine += ",""J3811"""
            strLine += ",""J3815"""
            strLine += ",""J5211"""
            strLine += ",""J5215"""
            strLine += ",""J5511"""
            strLine += ",""J5515"""
            strLine += ",""J5811"""
            strLine += ",""J5815"""
            strLine += ",""J2191"""
            strLine += ",""J3191"""
            strLine += ",""J5191"""
            strLine += ",""J2491"""
            strLine += ",""J3491"""
            strLine += ",""J5491"""
            strLine += ",""J2791"""
            strLine += ",""J3791"""
            strLine += ",""J5791"""

            ' The header goes straight to WriteLine, while each data line goes through CNM_CUT
            ' first.
            sw.WriteLine(strLine)

            ' The query runs only after the header is written, so a failure here leaves a
            ' header-only file, which the Finally block deletes because bufCnt is still zero.
            ds = DBJ.ExecuteSql2(SQL, -1)

            ' With no matching rows the loop is skipped, bufCnt stays 0 and the file is removed in
            ' Finally.
            If ds.HasRows Then
                While ds.Read()
                    ' Each row starts from an empty string, so nothing carries over from the
                    ' previous line.
                    strLine = ""
                    ' NENDO is passed with the format string ggJJ年度 to GetWareki2, and the result
                    ' is written as a quoted field.
                    strLine += """" & GetWareki2(ds("tb1_NENDO"), "ggJJ年度") & """"
                    ' Val turns HCD into a number and ToString("000") pads it to three digits, for
                    ' example 5 becomes 005. Within the 300 to 887 filter the values are already
                    ' three digits wide. The field is not quoted.
                    strLine += "," + (Val(ds("tb1_HCD"))).ToString("000")
                    ' Refer is called twice with the same table 保険者マスタ, column HNM and a TCD/HCD
                    ' condition: once to test for an empty result and once for the value. A
                    ' non-empty name is quoted with embedded quotes doubled; an empty one leaves
                    ' the field empty between the commas.
                    strLine += "," + If(Refer("保険者マスタ", "HNM", "TCD=" & ds("tb1_TCD") & " AND " & "HCD" & "=" & ds("tb1_HCD")) <> "", """" + Replace(Refer("保険者マスタ", "HNM", "TCD=" & ds("tb1_TCD") & " AND " & "HCD" & "=" & ds("tb1_HCD")), """", """""") + """", "")

                    ' Plain columns are appended as the reader returns them, with no quoting or
                    ' escaping, so they are expected to hold values without commas or quotes.
                    strLine += "," & ds("tb1_J2021")
                    strLine += "," & ds("tb1_J2321")
                    strLine += "," & ds("tb1_J2621")
                    strLine += "," & ds("tb1_J2031")
                    strLine += "," & ds("tb1_J2331")
                    strLine += "," & ds("tb1_J2631")
                    ' The first column of each group is text. When it is non-empty it is wrapped
                    ' in quotes with inner quotes doubled, for example ab"c becomes "ab""c"; when
                    ' it is empty the field is left bare.
                    strLine += "," & If(ds("tb1_J204001") <> "", """" & Replace(ds("tb1_J204001"), """", """""") & """", "")
                    ' Truncates to four decimals rather than rounding. For example, 12.345678
                    ' times 10000 is 123456.78, Fix gives 123456, and dividing back gives 12.3456.
                    ' Fix cuts toward zero, so -1.23456 becomes -1.2345, and "0.0000" always
                    ' prints four places. Text that Decimal.Parse cannot read, such as an empty
                    ' string, throws and ends the export through the Catch.
                    strLine += "," & (Fix(Decimal.Parse(ds("tb1_J204401")) * 10000) / 10000).ToString("0.0000")
                    strLine += "," & ds("tb1_J204101")
                    strLine += "," & ds("tb1_J204501")
                    strLine += "," & ds("tb1_J234101")
                    strLine += "," & ds("tb1_J234501")
                    strLine += "," & ds("tb1_J264101")
                    strLine += "," & ds("tb1_J264501")
                    strLine += "," & If(ds("tb1_J204002") <> "", """" & Replace(ds("tb1_J204002"), """", """""") & """", "")
                    strLine += "," & (Fix(Decimal.Parse(ds("tb1_J204402")) * 10000) / 10000).ToString("0.0000")
                    strLine += "," & ds("tb1_J204102")
                    strLine += "," & ds("tb1_J204502")
                    strLine += "," & ds("tb1_J234102")
                    strLine += "," & ds("tb1_J234502")
                    strLine += "," & ds("tb1_J264102")
                    strLine += "," & ds("tb1_J264502")
                    strLine += "," & If(ds("tb1_J204003") <> "", """" & Replace(ds("tb1_J204003"), """", """""") & """", "")
                    strLine += "," & (Fix(Decimal.Parse(ds("tb1_J204403")) * 10000) / 10000).ToString("0.0000")
                    strLine += "," & ds("tb1_J204103")
                    strLine += "," & ds("tb1_J204503")
                    strLine += "," & ds("tb1_J234103")
                    strLine += "," & ds("tb1_J234503")
                    strLine += "," & ds("tb1_J264103")
                    strLine += "," & ds("tb1_J264503")
                    strLine += "," & If(ds("tb1_J204004") <> "", """" & Replace(ds("tb1_J204004"), """", """""") & """", "")
                    strLine += "," & (Fix(Decimal.Parse(ds("tb1_J204404")) * 10000) / 10000).ToString("0.0000")
                    strLine += "," & ds("tb1_J204104")
                    strLine += "," & ds("tb1_J204504")
                    strLine += "," & ds("tb1_J234104")
                    strLine += "," & ds("tb1_J234504")
                    strLine += "," & ds("tb1_J264104")
                    strLine += "," & ds("tb1_J264504")
                    strLine += "," & If(ds("tb1_J204005") <> "", """" & Replace(ds("tb1_J204005"), """", """""") & """", "")
                    strLine += "," & (Fix(Decimal.Parse(ds("tb1_J204405")) * 10000) / 10000).ToString("0.0000")
                    strLine += "," & ds("tb1_J204105")
                    strLine += "," & ds("tb1_J204505")
                    strLine += "," & ds("tb1_J234105")
                    strLine += "," & ds("tb1_J234505")
                    strLine += "," & ds("tb1_J264105")
                    strLine += "," & ds("tb1_J264505")
                    strLine += "," & If(ds("tb1_J204006") <> "", """" & Replace(ds("tb1_J204006"), """", """""") & """", "")
                    strLine += "," & (Fix(Decimal.Parse(ds("tb1_J204406")) * 10000) / 10000).ToString("0.0000")
                    strLine += "," & ds("tb1_J204106")
                    strLine += "," & ds("tb1_J204506")
                    strLine += "," & ds("tb1_J234106")
                    strLine += "," & ds("tb1_J234506")
                    strLine += "," & ds("tb1_J264106")
                    strLine += "," & ds("tb1_J264506")
                    strLine += "," & If(ds("tb1_J204007") <> "", """" & Replace(ds("tb1_J204007"), """", """""") & """", "")
                    strLine += "," & (Fix(Decimal.Parse(ds("tb1_J204407")) * 10000) / 10000).ToString("0.0000")
                    strLine += "," & ds("tb1_J204107")
                    strLine += "," & ds("tb1_J204507")
                    strLine += "," & ds("tb1_J234107")
                    strLine += "," & ds("tb1_J234507")
                    strLine += "," & ds("tb1_J264107")
                    strLine += "," & ds("tb1_J264507")

                    ' These twelve tb1 columns end the tb1 part of the line and match the twelve
                    ' header labels J2201 to J2815.
                    strLine += "," & ds("tb1_J2201")
                    strLine += "," & ds("tb1_J2205")
                    strLine += "," & ds("tb1_J2501")
                    strLine += "," & ds("tb1_J2505")
                    strLine += "," & ds("tb1_J2801")
                    strLine += "," & ds("tb1_J2805")

                    strLine += "," & ds("tb1_J2211")
                    strLine += "," & ds("tb1_J2215")
                    strLine += "," & ds("tb1_J2511")
                    strLine += "," & ds("tb1_J2515")
                    strLine += "," & ds("tb1_J2811")
                    strLine += "," & ds("tb1_J2815")

                    '３段目
                    strLine += "," & ds("tb2_J3021")
                    ' From here the tb2 values follow in the same order as the tb2 header labels,
                    ' with the same rules as tb1: plain values unchanged, quoted text in each
                    ' group's first column, truncated decimals in its second.
                    strLine += "," & ds("tb2_J3321")
                    strLine += "," & ds("tb2_J3621")
                    strLine += "," & ds("tb2_J3031")
                    strLine += "," & ds("tb2_J3331")
                    strLine += "," & ds("tb2_J3631")

                    ' Same quoting rule as the tb1 text columns: quotes added and inner quotes
                    ' doubled when non-empty, empty field otherwise.
                    strLine += "," & If(ds("tb2_J304001") <> "", """" & Replace(ds("tb2_J304001"), """", """""") & """", "")
                    ' Same four-decimal truncation as the tb1 groups, for example 0.123456 is
                    ' written as 0.1234.
                    strLine += "," & (Fix(Decimal.Parse(ds("tb2_J304401")) * 10000) / 10000).ToString("0.0000")
                    strLine += "," & ds("tb2_J304101")
                    strLine += "," & ds("tb2_J304501")
                    strLine += "," & ds("tb2_J334101")
                    strLine += "," & ds("tb2_J334501")
                    strLine += "," & ds("tb2_J364101")
                    strLine += "," & ds("tb2_J364501")

                    strLine += "," & If(ds("tb2_J304002") <> "", """" & Replace(ds("tb2_J304002"), """", """""") & """", "")
                    strLine += "," & (Fix(Decimal.Parse(ds("tb2_J304402")) * 10000) / 10000).ToString("0.0000")
                    strLine += "," & ds("tb2_J304102")
                    strLine += "," & ds("tb2_J304502")
                    strLine += "," & ds("tb2_J334102")
                    strLine += "," & ds("tb2_J334502")
                    strLine += "," & ds("tb2_J364102")
                    strLine += "," & ds("tb2_J364502")

                    strLine += "," & If(ds("tb2_J304003") <> "", """" & Replace(ds("tb2_J304003"), """", """""") & """", "")
                    strLine += "," & (Fix(Decimal.Parse(ds("tb2_J304403")) * 10000) / 10000).ToString("0.0000")
                    strLine += "," & ds("tb2_J304103")
                    strLine += "," & ds("tb2_J304503")
                    strLine += "," & ds("tb2_J334103")
                    strLine += "," & ds("tb2_J334503")
                    strLine += "," & ds("tb2_J364103")
                    strLine += "," & ds("tb2_J364503")

                    strLine += "," & If(ds("tb2_J304004") <> "", """" & Replace(ds("tb2_J304004"), """", """""") & """", "")
                    strLine += "," & (Fix(Decimal.Parse(ds("tb2_J304404")) * 10000) / 10000).ToString("0.0000")
                    strLine += "," & ds("tb2_J304104")
                    strLine += "," & ds("tb2_J304504")
                    strLine += "," & ds("tb2_J334104")
                    strLine += "," & ds("tb2_J334504")
                    strLine += "," & ds("tb2_J364104")
                    strLine += "," & ds("tb2_J364504")

                    strLine += "," & If(ds("tb2_J304005") <> "", """" & Replace(ds("tb2_J304005"), """", """""") & """", "")
                    strLine += "," & (Fix(Decimal.Parse(ds("tb2_J304405")) * 10000) / 10000).ToString("0.0000")
                    strLine += "," & ds("tb2_J304105")
                    strLine += "," & ds("tb2_J304505")
                    strLine += "," & ds("tb2_J334105")
                    strLine += "," & ds("tb2_J334505")
                    strLine += "," & ds("tb2_J364105")
                    strLine += "," & ds("tb2_J364505")

                    strLine += "," & If(ds("tb2_J304006") <> "", """" & Replace(ds("tb2_J304006"), """", """""") & """", "")
                    strLine += "," & (Fix(Decimal.Parse(ds("tb2_J304406")) * 10000) / 10000).ToString("0.0000")
                    strLine += "," & ds("tb2_J304106")
                    strLine += "," & ds("tb2_J304506")
                    strLine += "," & ds("tb2_J334106")
                    strLine += "," & ds("tb2_J334506")
                    strLine += "," & ds("tb2_J364106")
                    strLine += "," & ds("tb2_J364506")

                    strLine += "," & If(ds("tb2_J304007") <> "", """" & Replace(ds("tb2_J304007"), """", """""") & """", "")
                    strLine += "," & (Fix(Decimal.Parse(ds("tb2_J304407")) * 10000) / 10000).ToString("0.0000")
                    strLine += "," & ds("tb2_J304107")
                    strLine += "," & ds("tb2_J304507")
                    strLine += "," & ds("tb2_J334107")
                    strLine += "," & ds("tb2_J334507")
                    strLine += "," & ds("tb2_J364107")
                    strLine += "," & ds("tb2_J364507")

                    ' These plain tb2 blocks, the J3 and J5 groups and then the nine J2191 to
                    ' J5791 values, complete the line without any conversion.
                    strLine += "," & ds("tb2_J3201")
                    strLine += "," & ds("tb2_J3205")
                    strLine += "," & ds("tb2_J3501")
                    strLine += "," & ds("tb2_J3505")
                    strLine += "," & ds("tb2_J3801")
                    strLine += "," & ds("tb2_J3805")

                    strLine += "," & ds("tb2_J3211")
                    strLine += "," & ds("tb2_J3215")
                    strLine += "," & ds("tb2_J3511")
                    strLine += "," & ds("tb2_J3515")
                    strLine += "," & ds("tb2_J3811")
                    strLine += "," & ds("tb2_J3815")

                    strLine += "," & ds("tb2_J5211")
                    strLine += "," & ds("tb2_J5215")
                    strLine += "," & ds("tb2_J5511")
                    strLine += "," & ds("tb2_J5515")
                    strLine += "," & ds("tb2_J5811")
                    strLine += "," & ds("tb2_J5815")

                    ' These nine values end each line; their order matches the last nine header
                    ' labels.
                    strLine += "," & ds("tb2_J2191")
                    strLine += "," & ds("tb2_J3191")
                    strLine += "," & ds("tb2_J5191")
                    strLine += "," & ds("tb2_J2491")
                    strLine += "," & ds("tb2_J3491")
                    strLine += "," & ds("tb2_J5491")
                    strLine += "," & ds("tb2_J2791")
                    strLine += "," & ds("tb2_J3791")
                    strLine += "," & ds("tb2_J5791")

                    ' The finished line goes through CNM_CUT before it is written, unlike the
                    ' header.
                    sw.WriteLine(CNM_CUT(strLine))

                    ' Counted only after the write, so a row that fails while being built or
                    ' written is not included in bufCnt.
                    bufCnt += 1
                End While
            End If

            ' Closing on the normal path flushes the file before the Finally block checks whether
            ' to delete it.
            sw.Close()
            ' Cleared so the Finally block does not close the writer a second time.
            blnOpened = False

        Catch ex As Exception
            ' Every failure inside the Try is rethrown with the method name added to the message,
            ' and the original exception is kept as the inner exception.
            Throw New Exception("JY060121CV " & ex.Message, ex)
        Finally
            ' Reached with blnOpened still True only when an exception skipped the normal close,
            ' so the file is released before any delete.
            If blnOpened = True Then
                sw.Close()
            End If

            '　対象データがなかった場合、作成したTXTファイルを消滅させる
            If bufCnt = 0 And IO.File.Exists(pPATH) = True Then
                ' This runs in Finally, so it also runs after an exception. A failure before any
                ' row was written removes the file; a failure after at least one row leaves the
                ' partial file and still adds its rows to JISCNT.
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT is only added to here, never reset, so it sums the rows written over
                ' successive calls.
                JISCNT += bufCnt
            End If

            ' ds is still Nothing when ExecuteSql2 threw, so the reader is disposed only when one
            ' was obtained.
            If ds IsNot Nothing Then
                ds.Dispose()
            End If
        End Try

        ' Reached only when no exception escaped, so True is returned both when rows were written
        ' and when the query matched nothing and the file was deleted.
        JY060121CV = True

    End Function

End Class
