' Exports joined yearly records from JISY07011 and JISY07012 to a Shift-JIS CSV file. A single
' function builds one SELECT over both tables, writes a fixed header row, and then streams each
' result row out as one comma-separated line. Rows are filtered by year and by the TCD parameter,
' and then either by one HCD or by the SEL flag in 保険者マスタ, depending on the selector argument. The
' header labels and the per-row values line up by position only, so a column added to the query
' must also be added to the header and the row builder at the same place. When no data line is
' written the output file is deleted; otherwise the line count is added to JISCNT.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.IO
Imports System.Text
Imports System.Math

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' Returns True after a complete export. Because the Catch block always rethrows, the function
    ''' never hands back False, and failures reach the caller as exceptions whose message starts
    ''' with JY060123CV. pPATH is overwritten. pﾈﾝﾄﾞ is matched as text against NENDO. The two code
    ''' strings go through Val, so non-numeric text becomes 0 and only leading digits are kept
    ''' ("13x" becomes 13).
    ''' </summary>
    Public Function JY060123CV(ByVal g選択 As Integer, pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Stays Nothing until the query inside Try returns, so the Finally check skips disposal
        ' when the query never ran.
        Dim myReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strXLINE As String = ""
        ' True from the moment the StreamWriter opens until it is closed on the normal path;
        ' Finally uses it to close the writer only when an exception skipped that Close.
        Dim BlnObj As Boolean = False
        ' Counts data lines written, excluding the header; a count of zero makes Finally delete
        ' the file.
        Dim iCOUNT As Integer = 0

        ' Every column is aliased with a tb1_ or tb2_ prefix, and the row builder looks each value
        ' up by that alias, so renaming an alias here breaks the matching lookup below.
        strSQL = "SELECT "
        strSQL &= " tb1.TCD As tb1_TCD"
        strSQL &= ",tb1.NENDO As tb1_NENDO"
        strSQL &= ",tb1.HCD As tb1_HCD"
        strSQL &= ",tb1.J2021 As tb1_J2021"
        strSQL &= ",tb1.J2321 As tb1_J2321"
        strSQL &= ",tb1.J2621 As tb1_J2621"
        strSQL &= ",tb1.J2031 As tb1_J2031"
        strSQL &= ",tb1.J2331 As tb1_J2331"
        strSQL &= ",tb1.J2631 As tb1_J2631"
        ' Seven groups follow, suffixed 01 to 07, with eight columns each. The J2040xx column is
        ' text that gets quoted in the output, J2044xx is a decimal that is truncated to four
        ' places, and the other six are written as read.
        strSQL &= ",tb1.J204001 As tb1_J204001"
        strSQL &= ",tb1.J204401 As tb1_J204401"
        strSQL &= ",tb1.J204101 As tb1_J204101"
        strSQL &= ",tb1.J204501 As tb1_J204501"
        strSQL &= ",tb1.J234101 As tb1_J234101"
        strSQL &= ",tb1.J234501 As tb1_J234501"
        strSQL &= ",tb1.J264101 As tb1_J264101"
        strSQL &= ",tb1.J264501 As tb1_J264501"
        strSQL &= ",tb1.J204002 As tb1_J204002"
        strSQL &= ",tb1.J204402 As tb1_J204402"
        strSQL &= ",tb1.J204102 As tb1_J204102"
        strSQL &= ",tb1.J204502 As tb1_J204502"
        strSQL &= ",tb1.J234102 As tb1_J234102"
        strSQL &= ",tb1.J234502 As tb1_J234502"
        strSQL &= ",tb1.J264102 As tb1_J264102"
        strSQL &= ",tb1.J264502 As tb1_J264502"
        strSQL &= ",tb1.J204003 As tb1_J204003"
        strSQL &= ",tb1.J204403 As tb1_J204403"
        strSQL &= ",tb1.J204103 As tb1_J204103"
        strSQL &= ",tb1.J204503 As tb1_J204503"
        strSQL &= ",tb1.J234103 As tb1_J234103"
        strSQL &= ",tb1.J234503 As tb1_J234503"
        strSQL &= ",tb1.J264103 As tb1_J264103"
        strSQL &= ",tb1.J264503 As tb1_J264503"
        strSQL &= ",tb1.J204004 As tb1_J204004"
        strSQL &= ",tb1.J204404 As tb1_J204404"
        strSQL &= ",tb1.J204104 As tb1_J204104"
        strSQL &= ",tb1.J204504 As tb1_J204504"
        strSQL &= ",tb1.J234104 As tb1_J234104"
        strSQL &= ",tb1.J234504 As tb1_J234504"
        strSQL &= ",tb1.J264104 As tb1_J264104"
        strSQL &= ",tb1.J264504 As tb1_J264504"
        strSQL &= ",tb1.J204005 As tb1_J204005"
        strSQL &= ",tb1.J204405 As tb1_J204405"
        strSQL &= ",tb1.J204105 As tb1_J204105"
        strSQL &= ",tb1.J204505 As tb1_J204505"
        strSQL &= ",tb1.J234105 As tb1_J234105"
        strSQL &= ",tb1.J234505 As tb1_J234505"
        strSQL &= ",tb1.J264105 As tb1_J264105"
        strSQL &= ",tb1.J264505 As tb1_J264505"
        strSQL &= ",tb1.J204006 As tb1_J204006"
        strSQL &= ",tb1.J204406 As tb1_J204406"
        strSQL &= ",tb1.J204106 As tb1_J204106"
        strSQL &= ",tb1.J204506 As tb1_J204506"
        strSQL &= ",tb1.J234106 As tb1_J234106"
        strSQL &= ",tb1.J234506 As tb1_J234506"
        strSQL &= ",tb1.J264106 As tb1_J264106"
        strSQL &= ",tb1.J264506 As tb1_J264506"
        strSQL &= ",tb1.J204007 As tb1_J204007"
        strSQL &= ",tb1.J204407 As tb1_J204407"
        strSQL &= ",tb1.J204107 As tb1_J204107"
        strSQL &= ",tb1.J204507 As tb1_J204507"
        strSQL &= ",tb1.J234107 As tb1_J234107"
        strSQL &= ",tb1.J234507 As tb1_J234507"
        strSQL &= ",tb1.J264107 As tb1_J264107"
        strSQL &= ",tb1.J264507 As tb1_J264507"
        ' Twelve trailing tb1 columns, written unchanged after the seven groups.
        strSQL &= ",tb1.J2201 As tb1_J2201"
        strSQL &= ",tb1.J2205 As tb1_J2205"
        strSQL &= ",tb1.J2501 As tb1_J2501"
        strSQL &= ",tb1.J2505 As tb1_J2505"
        strSQL &= ",tb1.J2801 As tb1_J2801"
        strSQL &= ",tb1.J2805 As tb1_J2805"
        strSQL &= ",tb1.J2211 As tb1_J2211"
        strSQL &= ",tb1.J2215 As tb1_J2215"
        strSQL &= ",tb1.J2511 As tb1_J2511"
        strSQL &= ",tb1.J2515 As tb1_J2515"
        strSQL &= ",tb1.J2811 As tb1_J2811"
        strSQL &= ",tb1.J2815 As tb1_J2815"


        ' tb2 mirrors the tb1 layout with J3 in place of J2: six leading columns, seven
        ' eight-column groups and twelve trailing columns, followed by the J5 and x91 columns that
        ' only tb2 supplies.
        strSQL &= ",tb2.J3021 As tb2_J3021"
        strSQL &= ",tb2.J3321 As tb2_J3321"
        strSQL &= ",tb2.J3621 As tb2_J3621"
        strSQL &= ",tb2.J3031 As tb2_J3031"
        strSQL &= ",tb2.J3331 As tb2_J3331"
        strSQL &= ",tb2.J3631 As tb2_J3631"
        strSQL &= ",tb2.J304001 As tb2_J304001"
        strSQL &= ",tb2.J304401 As tb2_J304401"
        strSQL &= ",tb2.J304101 As tb2_J304101"
        strSQL &= ",tb2.J304501 As tb2_J304501"
        strSQL &= ",tb2.J334101 As tb2_J334101"
        strSQL &= ",tb2.J334501 As tb2_J334501"
        strSQL &= ",tb2.J364101 As tb2_J364101"
        strSQL &= ",tb2.J364501 As tb2_J364501"
        strSQL &= ",tb2.J304002 As tb2_J304002"
        strSQL &= ",tb2.J304402 As tb2_J304402"
        strSQL &= ",tb2.J304102 As tb2_J304102"
        strSQL &= ",tb2.J304502 As tb2_J304502"
        strSQL &= ",tb2.J334102 As tb2_J334102"
        strSQL &= ",tb2.J334502 As tb2_J334502"
        strSQL &= ",tb2.J364102 As tb2_J364102"
        strSQL &= ",tb2.J364502 As tb2_J364502"
        strSQL &= ",tb2.J304003 As tb2_J304003"
        strSQL &= ",tb2.J304403 As tb2_J304403"
        strSQL &= ",tb2.J304103 As tb2_J304103"
        strSQL &= ",tb2.J304503 As tb2_J304503"
        strSQL &= ",tb2.J334103 As tb2_J334103"
        strSQL &= ",tb2.J334503 As tb2_J334503"
        strSQL &= ",tb2.J364103 As tb2_J364103"
        strSQL &= ",tb2.J364503 As tb2_J364503"
        strSQL &= ",tb2.J304004 As tb2_J304004"
        strSQL &= ",tb2.J304404 As tb2_J304404"
        strSQL &= ",tb2.J304104 As tb2_J304104"
        strSQL &= ",tb2.J304504 As tb2_J304504"
        strSQL &= ",tb2.J334104 As tb2_J334104"
        strSQL &= ",tb2.J334504 As tb2_J334504"
        strSQL &= ",tb2.J364104 As tb2_J364104"
        strSQL &= ",tb2.J364504 As tb2_J364504"
        strSQL &= ",tb2.J304005 As tb2_J304005"
        strSQL &= ",tb2.J304405 As tb2_J304405"
        strSQL &= ",tb2.J304105 As tb2_J304105"
        strSQL &= ",tb2.J304505 As tb2_J304505"
        strSQL &= ",tb2.J334105 As tb2_J334105"
        strSQL &= ",tb2.J334505 As tb2_J334505"
        strSQL &= ",tb2.J364105 As tb2_J364105"
        strSQL &= ",tb2.J364505 As tb2_J364505"
        strSQL &= ",tb2.J304006 As tb2_J304006"
        strSQL &= ",tb2.J304406 As tb2_J304406"
        strSQL &= ",tb2.J304106 As tb2_J304106"
        strSQL &= ",tb2.J304506 As tb2_J304506"
        strSQL &= ",tb2.J334106 As tb2_J334106"
        strSQL &= ",tb2.J334506 As tb2_J334506"
        strSQL &= ",tb2.J364106 As tb2_J364106"
        strSQL &= ",tb2.J364506 As tb2_J364506"
        strSQL &= ",tb2.J304007 As tb2_J304007"
        strSQL &= ",tb2.J304407 As tb2_J304407"
        strSQL &= ",tb2.J304107 As tb2_J304107"
        strSQL &= ",tb2.J304507 As tb2_J304507"
        strSQL &= ",tb2.J334107 As tb2_J334107"
        strSQL &= ",tb2.J334507 As tb2_J334507"
        strSQL &= ",tb2.J364107 As tb2_J364107"
        strSQL &= ",tb2.J364507 As tb2_J364507"
        strSQL &= ",tb2.J3201 As tb2_J3201"
        strSQL &= ",tb2.J3205 As tb2_J3205"
        strSQL &= ",tb2.J3501 As tb2_J3501"
        strSQL &= ",tb2.J3505 As tb2_J3505"
        strSQL &= ",tb2.J3801 As tb2_J3801"
        strSQL &= ",tb2.J3805 As tb2_J3805"
        strSQL &= ",tb2.J3211 As tb2_J3211"
        strSQL &= ",tb2.J3215 As tb2_J3215"
        strSQL &= ",tb2.J3511 As tb2_J3511"
        strSQL &= ",tb2.J3515 As tb2_J3515"
        strSQL &= ",tb2.J3811 As tb2_J3811"
        strSQL &= ",tb2.J3815 As tb2_J3815"
        strSQL &= ",tb2.J5211 As tb2_J5211"
        strSQL &= ",tb2.J5215 As tb2_J5215"
        strSQL &= ",tb2.J5511 As tb2_J5511"
        strSQL &= ",tb2.J5515 As tb2_J5515"
        strSQL &= ",tb2.J5811 As tb2_J5811"
        strSQL &= ",tb2.J5815 As tb2_J5815"
        ' These nine columns come from tb2 even though their names start with J2, J3 and J5; the
        ' header and the row builder place them last, in this same order.
        strSQL &= ",tb2.J2191 As tb2_J2191"
        strSQL &= ",tb2.J3191 As tb2_J3191"
        strSQL &= ",tb2.J5191 As tb2_J5191"
        strSQL &= ",tb2.J2491 As tb2_J2491"
        strSQL &= ",tb2.J3491 As tb2_J3491"
        strSQL &= ",tb2.J5491 As tb2_J5491"
        strSQL &= ",tb2.J2791 As tb2_J2791"
        strSQL &= ",tb2.J3791 As tb2_J3791"
        strSQL &= ",tb2.J5791 As tb2_J5791"

        ' The inner join drops any tb1 row that has no tb2 row with the same NENDO, TCD and HCD.
        ' DIV is not part of the join, so each table is filtered on DIV separately below.
        strSQL &= " from JISY07011 As tb1 "
        strSQL &= " inner join JISY07012 As tb2 On tb1.NENDO =  tb2.NENDO And tb1.TCD =  tb2.TCD And tb1.HCD =  tb2.HCD"

        ' The year is inserted as a quoted string literal with each single quote doubled, so an
        ' input of 20'1 becomes '20''1' and cannot end the literal early.
        strSQL &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        ' Val yields a number, so TCD is compared numerically without quotes; empty input compares
        ' against 0.
        strSQL &= " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
        ' AND binds tighter than OR, so the doubled parentheses hold two alternatives switched by
        ' g選択, which is inserted as a literal. With 0 the text reads HCD=x and 0=0 or SEL=1 and
        ' 0=1, which keeps only the one HCD. With 1 it reads HCD=x and 1=0 or SEL=1 and 1=1, which
        ' keeps every HCD whose master row has SEL 1. Any other selector value makes both branches
        ' false, so no rows return and the file is deleted.
        strSQL &= " and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " "
        strSQL &= " and  " & g選択 & "=0 "
        ' The scalar subquery must find at most one 保険者マスタ row per TCD and HCD, or the database
        ' raises an error. When no row matches, it yields NULL and the comparison is not true, so
        ' that HCD is excluded.
        strSQL &= " or  (select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1 "
        strSQL &= " and  " & g選択 & "=1)) "
        ' BETWEEN is inclusive, so HCD values 300 and 887 are both exported, and every exported
        ' HCD has exactly three digits.
        strSQL &= " and tb1.HCD between 300 and 887 "
        ' Both tables are restricted to DIV 11 independently, because the join condition ignores
        ' DIV.
        strSQL &= " and  tb1.DIV=11 "
        strSQL &= " and  tb2.DIV=11 "

        ' Sorting by year and then HCD fixes the line order of the CSV.
        strSQL &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "


        ' Default result. It is replaced by True only at the end, because every exception leaves
        ' through the Catch rethrow.
        JY060123CV = False

        ' Created before Try, so a bad path or open failure propagates unwrapped and skips the
        ' Finally cleanup. False overwrites any existing file, and code page 932 writes it as
        ' Shift-JIS.
        Dim sw As New StreamWriter(pPATH, False, System.Text.Encoding.GetEncoding(932))
        ' Set immediately after opening, so Finally knows the writer still needs closing if
        ' anything below throws.
        BlnObj = True
        Try
            Dim strWK As String

            ' Header row: three quoted captions, then one quoted label per data column, in exactly
            ' the order in which the row builder appends values.
            strWK = ""
            strWK &= """年度"""
            strWK &= "," & """保険者番号"""
            strWK &= "," & """保険者名"""
            strWK &= "," & """J2021"""
            strWK &= "," & """J2321"""
            strWK &= "," & """J2621"""
            strWK &= "," & """J2031"""
            strWK &= "," & """J2331"""
            strWK &= "," & """J2631"""
            ' Labels here are matched to columns by position: J2040, J2044, J2041, J2045, J2341,
            ' J2345, J2641 and J2645 head the 01 group (J204001, J204401, J204101 and so on),
            ' J2050 starts the 02 group, and so on.
            strWK &= "," & """J2040"""
            strWK &= "," & """J2044"""
            strWK &= "," & """J2041"""
            strWK &= "," & """J2045"""
            strWK &= "," & """J2341"""
            strWK &= "," & """J2345"""
            strWK &= "," & """J2641"""
            strWK &= "," & """J2645"""
            strWK &= "," & """J2050"""
            strWK &= "," & """J2054"""
            strWK &= "," & """J2051"""
            strWK &= "," & """J2055"""
            strWK &= "," & """J2351"""
            strWK &= "," & """J2355"""
            strWK &= "," & """J2651"""
            strWK &= "," & """J2655"""
            strWK &= "," & """J2060"""
            strWK &= "," & """J2064"""
            strWK &= "," & """J2061"""
            strWK &= "," & """J2065"""
            strWK &= "," & """J2361"""
            strWK &= "," & """J2365"""
            strWK &= "," & """J2661"""
            strWK &= "," & """J2665"""
            strWK &= "," & """J2070"""
            strWK &= "," & """J2074"""
            strWK &= "," & """J2071"""
            strWK &= "," & """J2075"""
            strWK &= "," & """J2371"""
            strWK &= "," & """J2375"""
            strWK &= "," & """J2671"""
            strWK &= "," & """J2675"""


            ' The same eight-label pattern continues for groups 05 to 07, starting with J2080,
            ' J2090 and J2100 respectively.
            strWK &= "," & """J2080"""
            strWK &= "," & """J2084"""
            strWK &= "," & """J2081"""
            strWK &= "," & """J2085"""
            strWK &= "," & """J2381"""
            strWK &= "," & """J2385"""
            strWK &= "," & """J2681"""
            strWK &= "," & """J2685"""
            strWK &= "," & """J2090"""
            strWK &= "," & """J2094"""
            strWK &= "," & """J2091"""
            strWK &= "," & """J2095"""
            strWK &= "," & """J2391"""
            strWK &= "," & """J2395"""
            strWK &= "," & """J2691"""
            strWK &= "," & """J2695"""
            strWK &= "," & """J2100"""
            strWK &= "," & """J2104"""
            strWK &= "," & """J2101"""
            strWK &= "," & """J2105"""
            strWK &= "," & """J2401"""
            strWK &= "," & """J2405"""
            strWK &= "," & """J2701"""
            strWK &= "," & """J2705"""

            ' Labels for the twelve trailing tb1 columns, which share their column names.
            strWK &= "," & """J2201"""
            strWK &= "," & """J2205"""
            strWK &= "," & """J2501"""
            strWK &= "," & """J2505"""
            strWK &= "," & """J2801"""
            strWK &= "," & """J2805"""
            strWK &= "," & """J2211"""
            strWK &= "," & """J2215"""
            strWK &= "," & """J2511"""
            strWK &= "," & """J2515"""
            strWK &= "," & """J2811"""
            strWK &= "," & """J2815"""


            ' tb2 labels follow the same positional scheme with J3, from J3040 for the 01 group
            ' through J3100 for the 07 group.
            strWK &= "," & """J3021"""
            strWK &= "," & """J3321"""
            strWK &= "," & """J3621"""
            strWK &= "," & """J3031"""
            strWK &= "," & """J3331"""
            strWK &= "," & """J3631"""
            strWK &= "," & """J3040"""
            strWK &= "," & """J3044"""
            strWK &= "," & """J3041"""
            strWK &= "," & """J3045"""
            strWK &= "," & """J3341"""
            strWK &= "," & """J3345"""
            strWK &= "," & """J3641"""
            strWK &= "," & """J3645"""
            strWK &= "," & """J3050"""
            strWK &= "," & """J3054"""
            strWK &= "," & """J3051"""
            strWK &= "," & """J3055"""
            strWK &= "," & """J3351"""
            strWK &= "," & """J3355"""
            strWK &= "," & """J3651"""
            strWK &= "," & """J3655"""
            strWK &= "," & """J3060"""
            strWK &= "," & """J3064"""
            strWK &= "," & """J3061"""
            strWK &= "," & """J3065"""
            strWK &= "," & """J3361"""
            strWK &= "," & """J3365"""
            strWK &= "," & """J3661"""
            strWK &= "," & """J3665"""
            strWK &= "," & """J3070"""
            strWK &= "," & """J3074"""
            strWK &= "," & """J3071"""
            strWK &= "," & """J3075"""
            strWK &= "," & """J3371"""
            strWK &= "," & """J3375"""
            strWK &= "," & """J3671"""
            strWK &= "," & """J3675"""


            strWK &= "," & """J3080"""
            strWK &= "," & """J3084"""
            strWK &= "," & """J3081"""
            strWK &= "," & """J3085"""
            strWK &= "," & """J3381"""
            strWK &= "," & """J3385"""
            strWK &= "," & """J3681"""
            strWK &= "," & """J3685"""
            strWK &= "," & """J3090"""
            strWK &= "," & """J3094"""
            strWK &= "," & """J3091"""
            strWK &= "," & """J3095"""
            strWK &= "," & """J3391"""
            strWK &= "," & """J3395"""
            strWK &= "," & """J3691"""
            strWK &= "," & """J3695"""
            strWK &= "," & """J3100"""
            strWK &= "," & """J3104"""
            strWK &= "," & """J3101"""
            strWK &= "," & """J3105"""
            strWK &= "," & """J3401"""
            strWK &= "," & """J3405"""
            strWK &= "," & """J3701"""
            strWK &= "," & """J3705"""

            strWK &= "," & """J3201"""
            strWK &= "," & """J3205"""
            strWK &= "," & """J3501"""
            strWK &= "," & """J3505"""
            strWK &= "," & """J3801"""
            strWK &= "," & """J3805"""
            strWK &= "," & """J3211"""
            strWK &= "," & """J3215"""
            strWK &= "," & """J3511"""
            strWK &= "," & """J3515"""
            strWK &= "," & """J3811"""
            strWK &= "," & """J3815"""
            ' Labels for the J5 and x91 columns close the header, matching the last values of each
            ' data line.
            strWK &= "," & """J5211"""
            strWK &= "," & """J5215"""
            strWK &= "," & """J5511"""
            strWK &= "," & """J5515"""
            strWK &= "," & """J5811"""
            strWK &= "," & """J5815"""
            strWK &= "," & """J2191"""
            strWK &= "," & """J3191"""
            strWK &= "," & """J5191"""
            strWK &= "," & """J2491"""
            strWK &= "," & """J3491"""
            strWK &= "," & """J5491"""
            strWK &= "," & """J2791"""
            strWK &= "," & """J3791"""
            strWK &= "," & """J5791"""

            ' The header is written even when the query returns nothing; Finally then deletes the
            ' header-only file.
            sw.WriteLine(strWK)

            ' The query runs only after the header is on disk, and any error it raises is caught
            ' and rewrapped below.
            myReader = DBJ.ExecuteSql2(strSQL, -1)
            ' With no rows the loop is skipped and iCOUNT stays 0, which makes Finally remove the
            ' file.
            If myReader.HasRows Then
                Do Until myReader.Read() = False
                    ' Reset for each row. Fields are joined with commas, and only text fields get
                    ' quotes; numbers are written bare.
                    strXLINE = ""
                    ' NENDO is converted by GetWareki2 with the pattern ggJJ年度, and the result is
                    ' always wrapped in quotes, even when it is empty.
                    strXLINE &= """" & GetWareki2(CStr(myReader("tb1_NENDO")), "ggJJ年度") & """"
                    ' HCD is padded to three digits with the 000 format, so 305 prints as 305 and
                    ' a 7 would print as 007.
                    strXLINE &= "," & Val(myReader("tb1_HCD")).ToString("000")

                    ' The insurer name HNM is fetched through Refer by TCD and HCD twice: once for
                    ' the emptiness test and once for the value. An empty result leaves an empty,
                    ' unquoted field. Otherwise embedded double quotes are doubled and the whole
                    ' value is quoted, so A"B becomes "A""B".
                    strXLINE &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & myReader("tb1_TCD") & " AND " & "HCD" & "=" & myReader("tb1_HCD")), """", """""") & """", "")
                    ' Columns without special handling are appended using the default string
                    ' conversion of the reader value, with no quoting or escaping.
                    strXLINE &= "," & myReader("tb1_J2021")
                    strXLINE &= "," & myReader("tb1_J2321")
                    strXLINE &= "," & myReader("tb1_J2621")
                    strXLINE &= "," & myReader("tb1_J2031")
                    strXLINE &= "," & myReader("tb1_J2331")
                    strXLINE &= "," & myReader("tb1_J2631")

                    ' Text field of group 01: when non-empty it is quoted with inner quotes
                    ' doubled, and otherwise it is written as an empty, unquoted field. Each
                    ' group's J2040xx or J3040xx column follows the same rule.
                    strXLINE &= "," & If(myReader("tb1_J204001") <> "", """" & Replace(myReader("tb1_J204001"), """", """""") & """", "")
                    ' Truncates toward zero to four decimal places instead of rounding. For
                    ' example, 12.34567 × 10000 = 123456.7, Fix gives 123456, and ÷ 10000 gives
                    ' 12.3456. Likewise -1.23456 becomes -1.2345. The 0.0000 format always shows
                    ' four decimals, so 3 prints as 3.0000. A value Decimal.Parse cannot read
                    ' throws and ends the export.
                    strXLINE &= "," & (Fix(Decimal.Parse(myReader("tb1_J204401")) * 10000) / 10000).ToString("0.0000")
                    strXLINE &= "," & myReader("tb1_J204101")
                    strXLINE &= "," & myReader("tb1_J204501")
                    strXLINE &= "," & myReader("tb1_J234101")
                    strXLINE &= "," & myReader("tb1_J234501")
                    strXLINE &= "," & myReader("tb1_J264101")
                    strXLINE &= "," & myReader("tb1_J264501")

                    ' Groups 02 to 07 repeat the group-01 handling, each with its own suffix.
                    strXLINE &= "," & If(myReader("tb1_J204002") <> "", """" & Replace(myReader("tb1_J204002"), """", """""") & """", "")
                    strXLINE &= "," & (Fix(Decimal.Parse(myReader("tb1_J204402")) * 10000) / 10000).ToString("0.0000")
                    strXLINE &= "," & myReader("tb1_J204102")
                    strXLINE &= "," & myReader("tb1_J204502")
                    strXLINE &= "," & myReader("tb1_J234102")
                    strXLINE &= "," & myReader("tb1_J234502")
                    strXLINE &= "," & myReader("tb1_J264102")
                    strXLINE &= "," & myReader("tb1_J264502")

                    strXLINE &= "," & If(myReader("tb1_J204003") <> "", """" & Replace(myReader("tb1_J204003"), """", """""") & """", "")
                    strXLINE &= "," & (Fix(Decimal.Parse(myReader("tb1_J204403")) * 10000) / 10000).ToString("0.0000")
                    strXLINE &= "," & myReader("tb1_J204103")
                    strXLINE &= "," & myReader("tb1_J204503")
                    strXLINE &= "," & myReader("tb1_J234103")
                    strXLINE &= "," & myReader("tb1_J234503")
                    strXLINE &= "," & myReader("tb1_J264103")
                    strXLINE &= "," & myReader("tb1_J264503")

                    strXLINE &= "," & If(myReader("tb1_J204004") <> "", """" & Replace(myReader("tb1_J204004"), """", """""") & """", "")
                    strXLINE &= "," & (Fix(Decimal.Parse(myReader("tb1_J204404")) * 10000) / 10000).ToString("0.0000")
                    strXLINE &= "," & myReader("tb1_J204104")
                    strXLINE &= "," & myReader("tb1_J204504")
                    strXLINE &= "," & myReader("tb1_J234104")
                    strXLINE &= "," & myReader("tb1_J234504")
                    strXLINE &= "," & myReader("tb1_J264104")
                    strXLINE &= "," & myReader("tb1_J264504")

                    strXLINE &= "," & If(myReader("tb1_J204005") <> "", """" & Replace(myReader("tb1_J204005"), """", """""") & """", "")
                    strXLINE &= "," & (Fix(Decimal.Parse(myReader("tb1_J204405")) * 10000) / 10000).ToString("0.0000")
                    strXLINE &= "," & myReader("tb1_J204105")
                    strXLINE &= "," & myReader("tb1_J204505")
                    strXLINE &= "," & myReader("tb1_J234105")
                    strXLINE &= "," & myReader("tb1_J234505")
                    strXLINE &= "," & myReader("tb1_J264105")
                    strXLINE &= "," & myReader("tb1_J264505")

                    strXLINE &= "," & If(myReader("tb1_J204006") <> "", """" & Replace(myReader("tb1_J204006"), """", """""") & """", "")
                    strXLINE &= "," & (Fix(Decimal.Parse(myReader("tb1_J204406")) * 10000) / 10000).ToString("0.0000")
                    strXLINE &= "," & myReader("tb1_J204106")
                    strXLINE &= "," & myReader("tb1_J204506")
                    strXLINE &= "," & myReader("tb1_J234106")
                    strXLINE &= "," & myReader("tb1_J234506")
                    strXLINE &= "," & myReader("tb1_J264106")
                    strXLINE &= "," & myReader("tb1_J264506")

                    strXLINE &= "," & If(myReader("tb1_J204007") <> "", """" & Replace(myReader("tb1_J204007"), """", """""") & """", "")
                    strXLINE &= "," & (Fix(Decimal.Parse(myReader("tb1_J204407")) * 10000) / 10000).ToString("0.0000")
                    strXLINE &= "," & myReader("tb1_J204107")
                    strXLINE &= "," & myReader("tb1_J204507")
                    strXLINE &= "," & myReader("tb1_J234107")
                    strXLINE &= "," & myReader("tb1_J234507")
                    strXLINE &= "," & myReader("tb1_J264107")
                    strXLINE &= "," & myReader("tb1_J264507")

                    ' Trailing tb1 values, in the same order as their header labels.
                    strXLINE &= "," & myReader("tb1_J2201")
                    strXLINE &= "," & myReader("tb1_J2205")
                    strXLINE &= "," & myReader("tb1_J2501")
                    strXLINE &= "," & myReader("tb1_J2505")
                    strXLINE &= "," & myReader("tb1_J2801")
                    strXLINE &= "," & myReader("tb1_J2805")
                    strXLINE &= "," & myReader("tb1_J2211")
                    strXLINE &= "," & myReader("tb1_J2215")
                    strXLINE &= "," & myReader("tb1_J2511")
                    strXLINE &= "," & myReader("tb1_J2515")
                    strXLINE &= "," & myReader("tb1_J2811")
                    strXLINE &= "," & myReader("tb1_J2815")

                    ' tb2 values start here, in the order of the tb2 part of the header, with the
                    ' same quoting and truncation rules as tb1.
                    strXLINE &= "," & myReader("tb2_J3021")
                    strXLINE &= "," & myReader("tb2_J3321")
                    strXLINE &= "," & myReader("tb2_J3621")
                    strXLINE &= "," & myReader("tb2_J3031")
                    strXLINE &= "," & myReader("tb2_J3331")
                    strXLINE &= "," & myReader("tb2_J3631")

                    strXLINE &= "," & If(myReader("tb2_J304001") <> "", """" & Replace(myReader("tb2_J304001"), """", """""") & """", "")
                    strXLINE &= "," & (Fix(Decimal.Parse(myReader("tb2_J304401")) * 10000) / 10000).ToString("0.0000")
                    strXLINE &= "," & myReader("tb2_J304101")
                    strXLINE &= "," & myReader("tb2_J304501")
                    strXLINE &= "," & myReader("tb2_J334101")
                    strXLINE &= "," & myReader("tb2_J334501")
                    strXLINE &= "," & myReader("tb2_J364101")
                    strXLINE &= "," & myReader("tb2_J364501")

                    strXLINE &= "," & If(myReader("tb2_J304002") <> "", """" & Replace(myReader("tb2_J304002"), """", """""") & """", "")
                    strXLINE &= "," & (Fix(Decimal.Parse(myReader("tb2_J304402")) * 10000) / 10000).ToString("0.0000")
                    strXLINE &= "," & myReader("tb2_J304102")
                    strXLINE &= "," & myReader("tb2_J304502")
                    strXLINE &= "," & myReader("tb2_J334102")
                    strXLINE &= "," & myReader("tb2_J334502")
                    strXLINE &= "," & myReader("tb2_J364102")
                    strXLINE &= "," & myReader("tb2_J364502")

                    strXLINE &= "," & If(myReader("tb2_J304003") <> "", """" & Replace(myReader("tb2_J304003"), """", """""") & """", "")
                    strXLINE &= "," & (Fix(Decimal.Parse(myReader("tb2_J304403")) * 10000) / 10000).ToString("0.0000")
                    strXLINE &= "," & myReader("tb2_J304103")
                    strXLINE &= "," & myReader("tb2_J304503")
                    strXLINE &= "," & myReader("tb2_J334103")
                    strXLINE &= "," & myReader("tb2_J334503")
                    strXLINE &= "," & myReader("tb2_J364103")
                    strXLINE &= "," & myReader("tb2_J364503")

                    strXLINE &= "," & If(myReader("tb2_J304004") <> "", """" & Replace(myReader("tb2_J304004"), """", """""") & """", "")
                    strXLINE &= "," & (Fix(Decimal.Parse(myReader("tb2_J304404")) * 10000) / 10000).ToString("0.0000")
                    strXLINE &= "," & myReader("tb2_J304104")
                    strXLINE &= "," & myReader("tb2_J304504")
                    strXLINE &= "," & myReader("tb2_J334104")
                    strXLINE &= "," & myReader("tb2_J334504")
                    strXLINE &= "," & myReader("tb2_J364104")
                    strXLINE &= "," & myReader("tb2_J364504")

                    strXLINE &= "," & If(myReader("tb2_J304005") <> "", """" & Replace(myReader("tb2_J304005"), """", """""") & """", "")
                    strXLINE &= "," & (Fix(Decimal.Parse(myReader("tb2_J304405")) * 10000) / 10000).ToString("0.0000")
                    strXLINE &= "," & myReader("tb2_J304105")
                    strXLINE &= "," & myReader("tb2_J304505")
                    strXLINE &= "," & myReader("tb2_J334105")
                    strXLINE &= "," & myReader("tb2_J334505")
                    strXLINE &= "," & myReader("tb2_J364105")
                    strXLINE &= "," & myReader("tb2_J364505")

                    strXLINE &= "," & If(myReader("tb2_J304006") <> "", """" & Replace(myReader("tb2_J304006"), """", """""") & """", "")
                    strXLINE &= "," & (Fix(Decimal.Parse(myReader("tb2_J304406")) * 10000) / 10000).ToString("0.0000")
                    strXLINE &= "," & myReader("tb2_J304106")
                    strXLINE &= "," & myReader("tb2_J304506")
                    strXLINE &= "," & myReader("tb2_J334106")
                    strXLINE &= "," & myReader("tb2_J334506")
                    strXLINE &= "," & myReader("tb2_J364106")
                    strXLINE &= "," & myReader("tb2_J364506")

                    strXLINE &= "," & If(myReader("tb2_J304007") <> "", """" & Replace(myReader("tb2_J304007"), """", """""") & """", "")
                    strXLINE &= "," & (Fix(Decimal.Parse(myReader("tb2_J304407")) * 10000) / 10000).ToString("0.0000")
                    strXLINE &= "," & myReader("tb2_J304107")
                    strXLINE &= "," & myReader("tb2_J304507")
                    strXLINE &= "," & myReader("tb2_J334107")
                    strXLINE &= "," & myReader("tb2_J334507")
                    strXLINE &= "," & myReader("tb2_J364107")
                    strXLINE &= "," & myReader("tb2_J364507")

                    strXLINE &= "," & myReader("tb2_J3201")
                    strXLINE &= "," & myReader("tb2_J3205")
                    strXLINE &= "," & myReader("tb2_J3501")
                    strXLINE &= "," & myReader("tb2_J3505")
                    strXLINE &= "," & myReader("tb2_J3801")
                    strXLINE &= "," & myReader("tb2_J3805")
                    strXLINE &= "," & myReader("tb2_J3211")
                    strXLINE &= "," & myReader("tb2_J3215")
                    strXLINE &= "," & myReader("tb2_J3511")
                    strXLINE &= "," & myReader("tb2_J3515")
                    strXLINE &= "," & myReader("tb2_J3811")
                    strXLINE &= "," & myReader("tb2_J3815")
                    ' The J5 columns and then the nine x91 columns end the line, matching the last
                    ' header labels one for one.
                    strXLINE &= "," & myReader("tb2_J5211")
                    strXLINE &= "," & myReader("tb2_J5215")
                    strXLINE &= "," & myReader("tb2_J5511")
                    strXLINE &= "," & myReader("tb2_J5515")
                    strXLINE &= "," & myReader("tb2_J5811")
                    strXLINE &= "," & myReader("tb2_J5815")
                    strXLINE &= "," & myReader("tb2_J2191")
                    strXLINE &= "," & myReader("tb2_J3191")
                    strXLINE &= "," & myReader("tb2_J5191")
                    strXLINE &= "," & myReader("tb2_J2491")
                    strXLINE &= "," & myReader("tb2_J3491")
                    strXLINE &= "," & myReader("tb2_J5491")
                    strXLINE &= "," & myReader("tb2_J2791")
                    strXLINE &= "," & myReader("tb2_J3791")
                    strXLINE &= "," & myReader("tb2_J5791")

                    ' CNM_CUT is applied to every data line before writing, but not to the header
                    ' line.
                    sw.WriteLine(CNM_CUT(strXLINE))

                    ' Incremented only after the line is written, so a row that throws while being
                    ' built is not counted.
                    iCOUNT += 1
                Loop
            End If
            ' Closing on the normal path flushes the buffered lines; clearing BlnObj afterward
            ' stops Finally from closing the writer a second time.
            sw.Close()
            BlnObj = False
        Catch ex As Exception
            ' Every exception is rethrown with the function name prefixed to its message and the
            ' original kept as InnerException, so the caller can tell where it came from.
            Throw New Exception("JY060123CV " & ex.Message, ex)
        Finally
            ' Reached only when an exception skipped the normal Close. Closing here releases the
            ' file handle before the delete check below works on the same path.
            If BlnObj = True Then
                sw.Close()
            End If
            ' Runs on both success and failure. With no data lines the file is removed, header
            ' included. If an exception struck after some lines were written, the partial file
            ' stays and those lines are still counted.
            If (iCOUNT = 0) And (File.Exists(pPATH) = True) Then
                Call File.Delete(pPATH)
            Else
                ' JISCNT accumulates written data lines across calls; this function only ever adds
                ' to it.
                JISCNT += iCOUNT
            End If
            ' The reader is disposed after the file work, whether or not the loop finished.
            If Not (myReader Is Nothing) Then
                myReader.Dispose()
            End If
        End Try
        ' Reached only when nothing threw, since the Catch block always rethrows.
        JY060123CV = True

    End Function

End Class
