' A partial page class whose part here builds the text of one SQL query that reads a single
' combined row set from JISY07011 (alias tb1) and JISY07012 (alias tb2). Every selected column
' gets a tb1_ or tb2_ prefix, so columns with the same name in both tables come back under
' distinct names. The filter values come from the page members gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, which are read when the string is built. Those members must therefore hold their
' final values before Sql_Select_Set is called.
Partial Public Class J060121画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The query is built by plain string concatenation in three steps: the select list with its
    ''' join, then the where clause, then the terminating semicolon. The function returns the text
    ''' and does not open a connection or execute anything.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim rtn As String = ""

        ' UPDCHK exists in both tables and is selected twice, as tb1_UPDCHK and tb2_UPDCHK;
        ' without the prefixed aliases the two columns would collide by name in the result. The
        ' inner join matches on all four of NENDO, TCD, HCD and DIV. A row that exists in only one
        ' of the tables, or whose DIV differs between them, is left out of the result entirely
        ' rather than returned with empty columns.
        rtn = "select " &
            " tb1.NENDO as tb1_NENDO" &
            ",tb1.TCD as tb1_TCD" &
            ",tb1.HCD as tb1_HCD" &
            ",tb1.J204001 as tb1_J204001" &
            ",tb1.J204002 as tb1_J204002" &
            ",tb1.J204003 as tb1_J204003" &
            ",tb1.J204004 as tb1_J204004" &
            ",tb1.J204005 as tb1_J204005" &
            ",tb1.J204006 as tb1_J204006" &
            ",tb1.J204007 as tb1_J204007" &
            ",tb1.J204101 as tb1_J204101" &
            ",tb1.J204102 as tb1_J204102" &
            ",tb1.J204103 as tb1_J204103" &
            ",tb1.J204104 as tb1_J204104" &
            ",tb1.J204105 as tb1_J204105" &
            ",tb1.J204106 as tb1_J204106" &
            ",tb1.J204107 as tb1_J204107" &
            ",tb1.J204401 as tb1_J204401" &
            ",tb1.J204402 as tb1_J204402" &
            ",tb1.J204403 as tb1_J204403" &
            ",tb1.J204404 as tb1_J204404" &
            ",tb1.J204405 as tb1_J204405" &
            ",tb1.J204406 as tb1_J204406" &
            ",tb1.J204407 as tb1_J204407" &
            ",tb1.J204501 as tb1_J204501" &
            ",tb1.J204502 as tb1_J204502" &
            ",tb1.J204503 as tb1_J204503" &
            ",tb1.J204504 as tb1_J204504" &
            ",tb1.J204505 as tb1_J204505" &
            ",tb1.J204506 as tb1_J204506" &
            ",tb1.J204507 as tb1_J204507" &
            ",tb1.J234101 as tb1_J234101" &
            ",tb1.J234102 as tb1_J234102" &
            ",tb1.J234103 as tb1_J234103" &
            ",tb1.J234104 as tb1_J234104" &
            ",tb1.J234105 as tb1_J234105" &
            ",tb1.J234106 as tb1_J234106" &
            ",tb1.J234107 as tb1_J234107" &
            ",tb1.J234501 as tb1_J234501" &
            ",tb1.J234502 as tb1_J234502" &
            ",tb1.J234503 as tb1_J234503" &
            ",tb1.J234504 as tb1_J234504" &
            ",tb1.J234505 as tb1_J234505" &
            ",tb1.J234506 as tb1_J234506" &
            ",tb1.J234507 as tb1_J234507" &
            ",tb1.J264101 as tb1_J264101" &
            ",tb1.J264102 as tb1_J264102" &
            ",tb1.J264103 as tb1_J264103" &
            ",tb1.J264104 as tb1_J264104" &
            ",tb1.J264105 as tb1_J264105" &
            ",tb1.J264106 as tb1_J264106" &
            ",tb1.J264107 as tb1_J264107" &
            ",tb1.J264501 as tb1_J264501" &
            ",tb1.J264502 as tb1_J264502" &
            ",tb1.J264503 as tb1_J264503" &
            ",tb1.J264504 as tb1_J264504" &
            ",tb1.J264505 as tb1_J264505" &
            ",tb1.J264506 as tb1_J264506" &
            ",tb1.J264507 as tb1_J264507" &
            ",tb1.J2021 as tb1_J2021" &
            ",tb1.J2321 as tb1_J2321" &
            ",tb1.J2621 as tb1_J2621" &
            ",tb1.J2031 as tb1_J2031" &
            ",tb1.J2331 as tb1_J2331" &
            ",tb1.J2631 as tb1_J2631" &
            ",tb1.J2201 as tb1_J2201" &
            ",tb1.J2205 as tb1_J2205" &
            ",tb1.J2501 as tb1_J2501" &
            ",tb1.J2505 as tb1_J2505" &
            ",tb1.J2801 as tb1_J2801" &
            ",tb1.J2805 as tb1_J2805" &
            ",tb1.J2211 as tb1_J2211" &
            ",tb1.J2215 as tb1_J2215" &
            ",tb1.J2511 as tb1_J2511" &
            ",tb1.J2515 as tb1_J2515" &
            ",tb1.J2811 as tb1_J2811" &
            ",tb1.J2815 as tb1_J2815" &
            ",tb2.J304001 as tb2_J304001" &
            ",tb2.J304002 as tb2_J304002" &
            ",tb2.J304003 as tb2_J304003" &
            ",tb2.J304004 as tb2_J304004" &
            ",tb2.J304005 as tb2_J304005" &
            ",tb2.J304006 as tb2_J304006" &
            ",tb2.J304007 as tb2_J304007" &
            ",tb2.J304101 as tb2_J304101" &
            ",tb2.J304102 as tb2_J304102" &
            ",tb2.J304103 as tb2_J304103" &
            ",tb2.J304104 as tb2_J304104" &
            ",tb2.J304105 as tb2_J304105" &
            ",tb2.J304106 as tb2_J304106" &
            ",tb2.J304107 as tb2_J304107" &
            ",tb2.J304401 as tb2_J304401" &
            ",tb2.J304402 as tb2_J304402" &
            ",tb2.J304403 as tb2_J304403" &
            ",tb2.J304404 as tb2_J304404" &
            ",tb2.J304405 as tb2_J304405" &
            ",tb2.J304406 as tb2_J304406" &
            ",tb2.J304407 as tb2_J304407" &
            ",tb2.J304501 as tb2_J304501" &
            ",tb2.J304502 as tb2_J304502" &
            ",tb2.J304503 as tb2_J304503" &
            ",tb2.J304504 as tb2_J304504" &
            ",tb2.J304505 as tb2_J304505" &
            ",tb2.J304506 as tb2_J304506" &
            ",tb2.J304507 as tb2_J304507" &
            ",tb2.J2191 as tb2_J2191" &
            ",tb2.J3191 as tb2_J3191" &
            ",tb2.J2491 as tb2_J2491" &
            ",tb2.J3491 as tb2_J3491" &
            ",tb2.J334101 as tb2_J334101" &
            ",tb2.J334102 as tb2_J334102" &
            ",tb2.J334103 as tb2_J334103" &
            ",tb2.J334104 as tb2_J334104" &
            ",tb2.J334105 as tb2_J334105" &
            ",tb2.J334106 as tb2_J334106" &
            ",tb2.J334107 as tb2_J334107" &
            ",tb2.J334501 as tb2_J334501" &
            ",tb2.J334502 as tb2_J334502" &
            ",tb2.J334503 as tb2_J334503" &
            ",tb2.J334504 as tb2_J334504" &
            ",tb2.J334505 as tb2_J334505" &
            ",tb2.J334506 as tb2_J334506" &
            ",tb2.J334507 as tb2_J334507" &
            ",tb2.J364101 as tb2_J364101" &
            ",tb2.J364102 as tb2_J364102" &
            ",tb2.J364103 as tb2_J364103" &
            ",tb2.J364104 as tb2_J364104" &
            ",tb2.J364105 as tb2_J364105" &
            ",tb2.J364106 as tb2_J364106" &
            ",tb2.J364107 as tb2_J364107" &
            ",tb2.J364501 as tb2_J364501" &
            ",tb2.J364502 as tb2_J364502" &
            ",tb2.J364503 as tb2_J364503" &
            ",tb2.J364504 as tb2_J364504" &
            ",tb2.J364505 as tb2_J364505" &
            ",tb2.J364506 as tb2_J364506" &
            ",tb2.J364507 as tb2_J364507" &
            ",tb2.J2791 as tb2_J2791" &
            ",tb2.J3791 as tb2_J3791" &
            ",tb2.J3021 as tb2_J3021" &
            ",tb2.J3321 as tb2_J3321" &
            ",tb2.J3621 as tb2_J3621" &
            ",tb2.J3031 as tb2_J3031" &
            ",tb2.J3331 as tb2_J3331" &
            ",tb2.J3631 as tb2_J3631" &
            ",tb2.J3201 as tb2_J3201" &
            ",tb2.J3205 as tb2_J3205" &
            ",tb2.J3501 as tb2_J3501" &
            ",tb2.J3505 as tb2_J3505" &
            ",tb2.J3801 as tb2_J3801" &
            ",tb2.J3805 as tb2_J3805" &
            ",tb2.J3211 as tb2_J3211" &
            ",tb2.J3215 as tb2_J3215" &
            ",tb2.J3511 as tb2_J3511" &
            ",tb2.J3515 as tb2_J3515" &
            ",tb2.J3811 as tb2_J3811" &
            ",tb2.J3815 as tb2_J3815" &
            ",tb2.J5211 as tb2_J5211" &
            ",tb2.J5215 as tb2_J5215" &
            ",tb2.J5511 as tb2_J5511" &
            ",tb2.J5515 as tb2_J5515" &
            ",tb2.J5811 as tb2_J5811" &
            ",tb2.J5815 as tb2_J5815" &
            ",tb2.J5191 as tb2_J5191" &
            ",tb2.J5491 as tb2_J5491" &
            ",tb2.J5791 as tb2_J5791" &
            ",tb1.UPDCHK as tb1_UPDCHK" &
            ",tb2.UPDCHK as tb2_UPDCHK" &
            " from JISY07011 as tb1" &
            " inner join JISY07012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"

        ' Each piece starts with a space, so the tokens stay separated from the join text and from
        ' each other; the HCD piece has no trailing space, but the next piece begins with spaces.
        ' gﾈﾝﾄﾞ is put inside single quotes as a string literal, while the two number values are
        ' inserted bare through ToString, so their text must read as numbers in SQL. The filters
        ' name only tb1, but the join equates all four key columns, so the matched tb2 rows meet
        ' the same conditions. HCD must equal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and also lie in 300 to 887 inclusive.
        ' For example, a value of 500 passes both tests, while 250 fails the range test, so the
        ' query returns no rows. DIV is compared with the unquoted literal 05.
        rtn += " " &
            " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
            "  and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
            "  and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
            "  and   tb1.HCD between 300 and 887 " &
            "  and   tb1.DIV = 05"

        ' With the semicolon the returned text forms one complete statement, ready to run as it
        ' is.
        rtn += ";"

        ' The caller receives only the query text and reads the results through the prefixed
        ' aliases, such as tb1_J2021 or tb2_J5791.
        Return rtn
    End Function
End Class
