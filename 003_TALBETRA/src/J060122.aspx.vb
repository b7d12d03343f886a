' Builds the text of one SQL query that reads a record from two tables joined on their shared
' keys. The three private fields hold the filter values, and they must be set before
' Sql_Select_Set is called, because the function reads them only when it builds the WHERE clause.
' Every selected column is renamed with a tb1_ or tb2_ prefix, so a caller can read each value by
' a name that also shows which table it came from. The function only returns the query as a string
' and does not run it.
Partial Public Class J060122画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Filter value for the TCD column, written into the SQL as plain digits. If it is never set it
    ''' stays 0, so the query would look for TCD = 0.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Filter value for the HCD column. The WHERE clause also limits HCD to 300 through 887, so any
    ''' value outside that range, including the default 0, makes the query return no rows.
    ''' </summary>
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Filter value for NENDO. It is placed in the SQL as quoted text made by Visual Basic's
    ''' Date-to-String conversion, so the format of the literal follows that conversion and the
    ''' current culture.
    ''' </summary>
    Private gﾈﾝﾄﾞ As Date

    ''' <summary>
    ''' Returns the finished SELECT statement as a string. Each call rebuilds it from scratch using
    ''' the current field values.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strSQL As String = ""

        strSQL = "select "
        '自分
        strSQL &= " tb1.NENDO as tb1_NENDO"
        ' The three tb1 key columns come first, then its data columns, each aliased with tb1_ so
        ' its name stays unique in the result set.
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.J204001 as tb1_J204001"
        strSQL &= ",tb1.J204002 as tb1_J204002"
        strSQL &= ",tb1.J204003 as tb1_J204003"
        strSQL &= ",tb1.J204004 as tb1_J204004"
        strSQL &= ",tb1.J204005 as tb1_J204005"
        strSQL &= ",tb1.J204006 as tb1_J204006"
        strSQL &= ",tb1.J204007 as tb1_J204007"
        strSQL &= ",tb1.J204101 as tb1_J204101"
        strSQL &= ",tb1.J204102 as tb1_J204102"
        strSQL &= ",tb1.J204103 as tb1_J204103"
        strSQL &= ",tb1.J204104 as tb1_J204104"
        strSQL &= ",tb1.J204105 as tb1_J204105"
        strSQL &= ",tb1.J204106 as tb1_J204106"
        strSQL &= ",tb1.J204107 as tb1_J204107"
        strSQL &= ",tb1.J204401 as tb1_J204401"
        strSQL &= ",tb1.J204402 as tb1_J204402"
        strSQL &= ",tb1.J204403 as tb1_J204403"
        strSQL &= ",tb1.J204404 as tb1_J204404"
        strSQL &= ",tb1.J204405 as tb1_J204405"
        strSQL &= ",tb1.J204406 as tb1_J204406"
        strSQL &= ",tb1.J204407 as tb1_J204407"
        strSQL &= ",tb1.J204501 as tb1_J204501"
        strSQL &= ",tb1.J204502 as tb1_J204502"
        strSQL &= ",tb1.J204503 as tb1_J204503"
        strSQL &= ",tb1.J204504 as tb1_J204504"
        strSQL &= ",tb1.J204505 as tb1_J204505"
        strSQL &= ",tb1.J204506 as tb1_J204506"
        strSQL &= ",tb1.J204507 as tb1_J204507"
        strSQL &= ",tb1.J234101 as tb1_J234101"
        strSQL &= ",tb1.J234102 as tb1_J234102"
        strSQL &= ",tb1.J234103 as tb1_J234103"
        strSQL &= ",tb1.J234104 as tb1_J234104"
        strSQL &= ",tb1.J234105 as tb1_J234105"
        strSQL &= ",tb1.J234106 as tb1_J234106"
        strSQL &= ",tb1.J234107 as tb1_J234107"
        strSQL &= ",tb1.J234501 as tb1_J234501"
        strSQL &= ",tb1.J234502 as tb1_J234502"
        strSQL &= ",tb1.J234503 as tb1_J234503"
        strSQL &= ",tb1.J234504 as tb1_J234504"
        strSQL &= ",tb1.J234505 as tb1_J234505"
        strSQL &= ",tb1.J234506 as tb1_J234506"
        strSQL &= ",tb1.J234507 as tb1_J234507"
        strSQL &= ",tb1.J264101 as tb1_J264101"
        strSQL &= ",tb1.J264102 as tb1_J264102"
        strSQL &= ",tb1.J264103 as tb1_J264103"
        strSQL &= ",tb1.J264104 as tb1_J264104"
        strSQL &= ",tb1.J264105 as tb1_J264105"
        strSQL &= ",tb1.J264106 as tb1_J264106"
        strSQL &= ",tb1.J264107 as tb1_J264107"
        strSQL &= ",tb1.J264501 as tb1_J264501"
        strSQL &= ",tb1.J264502 as tb1_J264502"
        strSQL &= ",tb1.J264503 as tb1_J264503"
        strSQL &= ",tb1.J264504 as tb1_J264504"
        strSQL &= ",tb1.J264505 as tb1_J264505"
        strSQL &= ",tb1.J264506 as tb1_J264506"
        strSQL &= ",tb1.J264507 as tb1_J264507"
        strSQL &= ",tb1.J2021 as tb1_J2021"
        strSQL &= ",tb1.J2321 as tb1_J2321"
        strSQL &= ",tb1.J2621 as tb1_J2621"
        strSQL &= ",tb1.J2031 as tb1_J2031"
        strSQL &= ",tb1.J2331 as tb1_J2331"
        strSQL &= ",tb1.J2631 as tb1_J2631"
        strSQL &= ",tb1.J2201 as tb1_J2201"
        strSQL &= ",tb1.J2205 as tb1_J2205"
        strSQL &= ",tb1.J2501 as tb1_J2501"
        strSQL &= ",tb1.J2505 as tb1_J2505"
        strSQL &= ",tb1.J2801 as tb1_J2801"
        strSQL &= ",tb1.J2805 as tb1_J2805"
        strSQL &= ",tb1.J2211 as tb1_J2211"
        strSQL &= ",tb1.J2215 as tb1_J2215"
        strSQL &= ",tb1.J2511 as tb1_J2511"
        strSQL &= ",tb1.J2515 as tb1_J2515"
        strSQL &= ",tb1.J2811 as tb1_J2811"
        strSQL &= ",tb1.J2815 as tb1_J2815"
        '相方
        strSQL &= ",tb2.J304001 as tb2_J304001"
        strSQL &= ",tb2.J304002 as tb2_J304002"
        strSQL &= ",tb2.J304003 as tb2_J304003"
        strSQL &= ",tb2.J304004 as tb2_J304004"
        strSQL &= ",tb2.J304005 as tb2_J304005"
        strSQL &= ",tb2.J304006 as tb2_J304006"
        strSQL &= ",tb2.J304007 as tb2_J304007"
        strSQL &= ",tb2.J304101 as tb2_J304101"
        strSQL &= ",tb2.J304102 as tb2_J304102"
        strSQL &= ",tb2.J304103 as tb2_J304103"
        strSQL &= ",tb2.J304104 as tb2_J304104"
        strSQL &= ",tb2.J304105 as tb2_J304105"
        strSQL &= ",tb2.J304106 as tb2_J304106"
        strSQL &= ",tb2.J304107 as tb2_J304107"
        strSQL &= ",tb2.J304401 as tb2_J304401"
        strSQL &= ",tb2.J304402 as tb2_J304402"
        strSQL &= ",tb2.J304403 as tb2_J304403"
        strSQL &= ",tb2.J304404 as tb2_J304404"
        strSQL &= ",tb2.J304405 as tb2_J304405"
        strSQL &= ",tb2.J304406 as tb2_J304406"
        strSQL &= ",tb2.J304407 as tb2_J304407"
        strSQL &= ",tb2.J304501 as tb2_J304501"
        strSQL &= ",tb2.J304502 as tb2_J304502"
        strSQL &= ",tb2.J304503 as tb2_J304503"
        strSQL &= ",tb2.J304504 as tb2_J304504"
        strSQL &= ",tb2.J304505 as tb2_J304505"
        strSQL &= ",tb2.J304506 as tb2_J304506"
        strSQL &= ",tb2.J304507 as tb2_J304507"
        ' tb2 also supplies columns whose names begin with J2 and J5, not only J3. The tb2_ prefix
        ' is what marks them as coming from the second table rather than from tb1.
        strSQL &= ",tb2.J2191 as tb2_J2191"
        strSQL &= ",tb2.J3191 as tb2_J3191"
        strSQL &= ",tb2.J2491 as tb2_J2491"
        strSQL &= ",tb2.J3491 as tb2_J3491"
        strSQL &= ",tb2.J334101 as tb2_J334101"
        strSQL &= ",tb2.J334102 as tb2_J334102"
        strSQL &= ",tb2.J334103 as tb2_J334103"
        strSQL &= ",tb2.J334104 as tb2_J334104"
        strSQL &= ",tb2.J334105 as tb2_J334105"
        strSQL &= ",tb2.J334106 as tb2_J334106"
        strSQL &= ",tb2.J334107 as tb2_J334107"
        strSQL &= ",tb2.J334501 as tb2_J334501"
        strSQL &= ",tb2.J334502 as tb2_J334502"
        strSQL &= ",tb2.J334503 as tb2_J334503"
        strSQL &= ",tb2.J334504 as tb2_J334504"
        strSQL &= ",tb2.J334505 as tb2_J334505"
        strSQL &= ",tb2.J334506 as tb2_J334506"
        strSQL &= ",tb2.J334507 as tb2_J334507"
        strSQL &= ",tb2.J364101 as tb2_J364101"
        strSQL &= ",tb2.J364102 as tb2_J364102"
        strSQL &= ",tb2.J364103 as tb2_J364103"
        strSQL &= ",tb2.J364104 as tb2_J364104"
        strSQL &= ",tb2.J364105 as tb2_J364105"
        strSQL &= ",tb2.J364106 as tb2_J364106"
        strSQL &= ",tb2.J364107 as tb2_J364107"
        strSQL &= ",tb2.J364501 as tb2_J364501"
        strSQL &= ",tb2.J364502 as tb2_J364502"
        strSQL &= ",tb2.J364503 as tb2_J364503"
        strSQL &= ",tb2.J364504 as tb2_J364504"
        strSQL &= ",tb2.J364505 as tb2_J364505"
        strSQL &= ",tb2.J364506 as tb2_J364506"
        strSQL &= ",tb2.J364507 as tb2_J364507"
        strSQL &= ",tb2.J2791 as tb2_J2791"
        strSQL &= ",tb2.J3791 as tb2_J3791"
        strSQL &= ",tb2.J3021 as tb2_J3021"
        strSQL &= ",tb2.J3321 as tb2_J3321"
        strSQL &= ",tb2.J3621 as tb2_J3621"
        strSQL &= ",tb2.J3031 as tb2_J3031"
        strSQL &= ",tb2.J3331 as tb2_J3331"
        strSQL &= ",tb2.J3631 as tb2_J3631"
        strSQL &= ",tb2.J3201 as tb2_J3201"
        strSQL &= ",tb2.J3205 as tb2_J3205"
        strSQL &= ",tb2.J3501 as tb2_J3501"
        strSQL &= ",tb2.J3505 as tb2_J3505"
        strSQL &= ",tb2.J3801 as tb2_J3801"
        strSQL &= ",tb2.J3805 as tb2_J3805"
        strSQL &= ",tb2.J3211 as tb2_J3211"
        strSQL &= ",tb2.J3215 as tb2_J3215"
        strSQL &= ",tb2.J3511 as tb2_J3511"
        strSQL &= ",tb2.J3515 as tb2_J3515"
        strSQL &= ",tb2.J3811 as tb2_J3811"
        strSQL &= ",tb2.J3815 as tb2_J3815"
        strSQL &= ",tb2.J5211 as tb2_J5211"
        strSQL &= ",tb2.J5215 as tb2_J5215"
        strSQL &= ",tb2.J5511 as tb2_J5511"
        strSQL &= ",tb2.J5515 as tb2_J5515"
        strSQL &= ",tb2.J5811 as tb2_J5811"
        strSQL &= ",tb2.J5815 as tb2_J5815"
        strSQL &= ",tb2.J5191 as tb2_J5191"
        strSQL &= ",tb2.J5491 as tb2_J5491"
        strSQL &= ",tb2.J5791 as tb2_J5791"
        ' Both tables have an UPDCHK column. Without the separate tb1_ and tb2_ aliases the result
        ' would hold two columns with the same name, and reading one by name would be ambiguous.
        strSQL &= ",tb1.UPDCHK as tb1_UPDCHK"
        strSQL &= ",tb2.UPDCHK as tb2_UPDCHK"

        '自分
        strSQL &= " from JISY07011 as tb1"
        '相方
        strSQL &= " inner join JISY07012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"

        ' The inner join keeps only tb1 rows that have a tb2 row with the same NENDO, TCD, HCD and
        ' DIV, so if either side is missing nothing is returned. For example, with TCD 13 and HCD
        ' 350 the clause reads tb1.TCD = 13 and tb1.HCD = 350, and the between test passes because
        ' 350 lies in 300 to 887. The DIV value "08" is appended without quotes, so the SQL text
        ' reads DIV = 08.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  " & " and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  " & " and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " &
            " and   tb1.HCD between 300 and 887 " & "  and   tb1.DIV = " & "08"

        ' A closing semicolon ends the statement.
        strSQL &= ";"
        ' Assigning to the function name sets the return value, and the function ends right after,
        ' so this string is what the caller receives.
        Sql_Select_Set = strSQL
    End Function
End Class
