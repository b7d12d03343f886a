' Builds the text of a single SQL select that pairs a row of JISY07011 with the row of JISY07012
' sharing NENDO, TCD, HCD and DIV, and returns a fixed column list from both tables under tb1_ and
' tb2_ prefixed aliases. The rows are picked by the values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
' which are read while the text is built, so they must be set before the function is called. The
' function only composes the string; running it and reading results by the alias names happens
' wherever the text is used.
Imports System.Data.SqlClient
Imports TALBETRA.common
Imports System.Web.HttpContext

Partial Public Class J060123画
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Returns statement text without touching the database, so the same three input values always
    ''' yield the same string. Because the where clause fixes every join key, only rows for one
    ''' NENDO, TCD and HCD combination with DIV 11 can come back.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim Sql_s As String = ""
        ' Assignment here replaces the empty start value; every later step appends with &=, so
        ' each piece must carry its own leading space or comma to keep the SQL well formed.
        Sql_s = "select "

        '出力項目
        Sql_s &= " tb1.NENDO as tb1_NENDO"
        ' Each column after the first begins with a comma, so a column can be dropped from the
        ' middle of the list safely, but removing the first one would leave a leading comma after
        ' select.
        Sql_s &= ",tb1.TCD as tb1_TCD"
        Sql_s &= ",tb1.HCD as tb1_HCD"
        Sql_s &= ",tb1.J204001 as tb1_J204001"
        Sql_s &= ",tb1.J204002 as tb1_J204002"
        Sql_s &= ",tb1.J204003 as tb1_J204003"
        Sql_s &= ",tb1.J204004 as tb1_J204004"
        Sql_s &= ",tb1.J204005 as tb1_J204005"
        Sql_s &= ",tb1.J204006 as tb1_J204006"
        Sql_s &= ",tb1.J204007 as tb1_J204007"
        Sql_s &= ",tb1.J204101 as tb1_J204101"
        Sql_s &= ",tb1.J204102 as tb1_J204102"
        Sql_s &= ",tb1.J204103 as tb1_J204103"
        Sql_s &= ",tb1.J204104 as tb1_J204104"
        Sql_s &= ",tb1.J204105 as tb1_J204105"
        Sql_s &= ",tb1.J204106 as tb1_J204106"
        Sql_s &= ",tb1.J204107 as tb1_J204107"
        Sql_s &= ",tb1.J204401 as tb1_J204401"
        Sql_s &= ",tb1.J204402 as tb1_J204402"
        Sql_s &= ",tb1.J204403 as tb1_J204403"
        Sql_s &= ",tb1.J204404 as tb1_J204404"
        Sql_s &= ",tb1.J204405 as tb1_J204405"
        Sql_s &= ",tb1.J204406 as tb1_J204406"
        Sql_s &= ",tb1.J204407 as tb1_J204407"
        Sql_s &= ",tb1.J204501 as tb1_J204501"
        Sql_s &= ",tb1.J204502 as tb1_J204502"
        Sql_s &= ",tb1.J204503 as tb1_J204503"
        Sql_s &= ",tb1.J204504 as tb1_J204504"
        Sql_s &= ",tb1.J204505 as tb1_J204505"
        Sql_s &= ",tb1.J204506 as tb1_J204506"
        Sql_s &= ",tb1.J204507 as tb1_J204507"
        Sql_s &= ",tb1.J234101 as tb1_J234101"
        Sql_s &= ",tb1.J234102 as tb1_J234102"
        Sql_s &= ",tb1.J234103 as tb1_J234103"
        Sql_s &= ",tb1.J234104 as tb1_J234104"
        Sql_s &= ",tb1.J234105 as tb1_J234105"
        Sql_s &= ",tb1.J234106 as tb1_J234106"
        Sql_s &= ",tb1.J234107 as tb1_J234107"
        Sql_s &= ",tb1.J234501 as tb1_J234501"
        Sql_s &= ",tb1.J234502 as tb1_J234502"
        Sql_s &= ",tb1.J234503 as tb1_J234503"
        Sql_s &= ",tb1.J234504 as tb1_J234504"
        Sql_s &= ",tb1.J234505 as tb1_J234505"
        Sql_s &= ",tb1.J234506 as tb1_J234506"
        Sql_s &= ",tb1.J234507 as tb1_J234507"
        Sql_s &= ",tb1.J264101 as tb1_J264101"
        Sql_s &= ",tb1.J264102 as tb1_J264102"
        Sql_s &= ",tb1.J264103 as tb1_J264103"
        Sql_s &= ",tb1.J264104 as tb1_J264104"
        Sql_s &= ",tb1.J264105 as tb1_J264105"
        Sql_s &= ",tb1.J264106 as tb1_J264106"
        Sql_s &= ",tb1.J264107 as tb1_J264107"
        Sql_s &= ",tb1.J264501 as tb1_J264501"
        Sql_s &= ",tb1.J264502 as tb1_J264502"
        Sql_s &= ",tb1.J264503 as tb1_J264503"
        Sql_s &= ",tb1.J264504 as tb1_J264504"
        Sql_s &= ",tb1.J264505 as tb1_J264505"
        Sql_s &= ",tb1.J264506 as tb1_J264506"
        Sql_s &= ",tb1.J264507 as tb1_J264507"
        ' These tb1 columns keep the same aliasing rule, column name prefixed with tb1_, so any
        ' code reading the result by name has to use the prefixed form.
        Sql_s &= ",tb1.J2021 as tb1_J2021"
        Sql_s &= ",tb1.J2321 as tb1_J2321"
        Sql_s &= ",tb1.J2621 as tb1_J2621"
        Sql_s &= ",tb1.J2031 as tb1_J2031"
        Sql_s &= ",tb1.J2331 as tb1_J2331"
        Sql_s &= ",tb1.J2631 as tb1_J2631"
        Sql_s &= ",tb1.J2201 as tb1_J2201"
        Sql_s &= ",tb1.J2205 as tb1_J2205"
        Sql_s &= ",tb1.J2501 as tb1_J2501"
        Sql_s &= ",tb1.J2505 as tb1_J2505"
        Sql_s &= ",tb1.J2801 as tb1_J2801"
        Sql_s &= ",tb1.J2805 as tb1_J2805"
        Sql_s &= ",tb1.J2211 as tb1_J2211"
        Sql_s &= ",tb1.J2215 as tb1_J2215"
        Sql_s &= ",tb1.J2511 as tb1_J2511"
        Sql_s &= ",tb1.J2515 as tb1_J2515"
        Sql_s &= ",tb1.J2811 as tb1_J2811"
        Sql_s &= ",tb1.J2815 as tb1_J2815"

        ' Columns from JISY07012 take the tb2_ prefix; without the prefixes a name present in both
        ' tables, such as UPDCHK at the end, would produce two result columns with the same name.
        Sql_s &= ",tb2.J304001 as tb2_J304001"
        Sql_s &= ",tb2.J304002 as tb2_J304002"
        Sql_s &= ",tb2.J304003 as tb2_J304003"
        Sql_s &= ",tb2.J304004 as tb2_J304004"
        Sql_s &= ",tb2.J304005 as tb2_J304005"
        Sql_s &= ",tb2.J304006 as tb2_J304006"
        Sql_s &= ",tb2.J304007 as tb2_J304007"
        Sql_s &= ",tb2.J304101 as tb2_J304101"
        Sql_s &= ",tb2.J304102 as tb2_J304102"
        Sql_s &= ",tb2.J304103 as tb2_J304103"
        Sql_s &= ",tb2.J304104 as tb2_J304104"
        Sql_s &= ",tb2.J304105 as tb2_J304105"
        Sql_s &= ",tb2.J304106 as tb2_J304106"
        Sql_s &= ",tb2.J304107 as tb2_J304107"
        Sql_s &= ",tb2.J304401 as tb2_J304401"
        Sql_s &= ",tb2.J304402 as tb2_J304402"
        Sql_s &= ",tb2.J304403 as tb2_J304403"
        Sql_s &= ",tb2.J304404 as tb2_J304404"
        Sql_s &= ",tb2.J304405 as tb2_J304405"
        Sql_s &= ",tb2.J304406 as tb2_J304406"
        Sql_s &= ",tb2.J304407 as tb2_J304407"
        Sql_s &= ",tb2.J304501 as tb2_J304501"
        Sql_s &= ",tb2.J304502 as tb2_J304502"
        Sql_s &= ",tb2.J304503 as tb2_J304503"
        Sql_s &= ",tb2.J304504 as tb2_J304504"
        Sql_s &= ",tb2.J304505 as tb2_J304505"
        Sql_s &= ",tb2.J304506 as tb2_J304506"
        Sql_s &= ",tb2.J304507 as tb2_J304507"
        ' J2191 and J2491 are read from tb2 even though they start like tb1 names; the tb2
        ' qualifier, not the column name, decides which table supplies the value.
        Sql_s &= ",tb2.J2191 as tb2_J2191"
        Sql_s &= ",tb2.J3191 as tb2_J3191"
        Sql_s &= ",tb2.J2491 as tb2_J2491"
        Sql_s &= ",tb2.J3491 as tb2_J3491"
        Sql_s &= ",tb2.J334101 as tb2_J334101"
        Sql_s &= ",tb2.J334102 as tb2_J334102"
        Sql_s &= ",tb2.J334103 as tb2_J334103"
        Sql_s &= ",tb2.J334104 as tb2_J334104"
        Sql_s &= ",tb2.J334105 as tb2_J334105"
        Sql_s &= ",tb2.J334106 as tb2_J334106"
        Sql_s &= ",tb2.J334107 as tb2_J334107"
        Sql_s &= ",tb2.J334501 as tb2_J334501"
        Sql_s &= ",tb2.J334502 as tb2_J334502"
        Sql_s &= ",tb2.J334503 as tb2_J334503"
        Sql_s &= ",tb2.J334504 as tb2_J334504"
        Sql_s &= ",tb2.J334505 as tb2_J334505"
        Sql_s &= ",tb2.J334506 as tb2_J334506"
        Sql_s &= ",tb2.J334507 as tb2_J334507"
        Sql_s &= ",tb2.J364101 as tb2_J364101"
        Sql_s &= ",tb2.J364102 as tb2_J364102"
        Sql_s &= ",tb2.J364103 as tb2_J364103"
        Sql_s &= ",tb2.J364104 as tb2_J364104"
        Sql_s &= ",tb2.J364105 as tb2_J364105"
        Sql_s &= ",tb2.J364106 as tb2_J364106"
        Sql_s &= ",tb2.J364107 as tb2_J364107"
        Sql_s &= ",tb2.J364501 as tb2_J364501"
        Sql_s &= ",tb2.J364502 as tb2_J364502"
        Sql_s &= ",tb2.J364503 as tb2_J364503"
        Sql_s &= ",tb2.J364504 as tb2_J364504"
        Sql_s &= ",tb2.J364505 as tb2_J364505"
        Sql_s &= ",tb2.J364506 as tb2_J364506"
        Sql_s &= ",tb2.J364507 as tb2_J364507"
        Sql_s &= ",tb2.J2791 as tb2_J2791"
        Sql_s &= ",tb2.J3791 as tb2_J3791"
        Sql_s &= ",tb2.J3021 as tb2_J3021"
        Sql_s &= ",tb2.J3321 as tb2_J3321"
        Sql_s &= ",tb2.J3621 as tb2_J3621"
        Sql_s &= ",tb2.J3031 as tb2_J3031"
        Sql_s &= ",tb2.J3331 as tb2_J3331"
        Sql_s &= ",tb2.J3631 as tb2_J3631"
        Sql_s &= ",tb2.J3201 as tb2_J3201"
        Sql_s &= ",tb2.J3205 as tb2_J3205"
        Sql_s &= ",tb2.J3501 as tb2_J3501"
        Sql_s &= ",tb2.J3505 as tb2_J3505"
        Sql_s &= ",tb2.J3801 as tb2_J3801"
        Sql_s &= ",tb2.J3805 as tb2_J3805"
        Sql_s &= ",tb2.J3211 as tb2_J3211"
        Sql_s &= ",tb2.J3215 as tb2_J3215"
        Sql_s &= ",tb2.J3511 as tb2_J3511"
        Sql_s &= ",tb2.J3515 as tb2_J3515"
        Sql_s &= ",tb2.J3811 as tb2_J3811"
        Sql_s &= ",tb2.J3815 as tb2_J3815"
        Sql_s &= ",tb2.J5211 as tb2_J5211"
        Sql_s &= ",tb2.J5215 as tb2_J5215"
        Sql_s &= ",tb2.J5511 as tb2_J5511"
        Sql_s &= ",tb2.J5515 as tb2_J5515"
        Sql_s &= ",tb2.J5811 as tb2_J5811"
        Sql_s &= ",tb2.J5815 as tb2_J5815"
        Sql_s &= ",tb2.J5191 as tb2_J5191"
        Sql_s &= ",tb2.J5491 as tb2_J5491"
        Sql_s &= ",tb2.J5791 as tb2_J5791"
        ' tb1_UPDCHK and tb2_UPDCHK are the only pair in the list whose names differ by prefix
        ' alone, which lets the caller keep one UPDCHK value per table.
        Sql_s &= ",tb1.UPDCHK as tb1_UPDCHK"
        Sql_s &= ",tb2.UPDCHK as tb2_UPDCHK"

        '出力テーブル
        Sql_s &= " from JISY07011 as tb1"

        ' An inner join discards a tb1 row that has no tb2 partner on all four keys, so a missing
        ' JISY07012 row gives an empty result rather than null tb2 columns. Because DIV is a join
        ' key, the tb1.DIV = 11 filter also forces tb2.DIV to 11.
        Sql_s &= " inner join JISY07012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"

        '抽出条件

        Sql_s &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  "
        ' TCD and HCD are spliced in without quotes, as numeric literals, unlike NENDO which is
        ' wrapped in single quotes as a string literal, so the ToString text of these two values
        ' must be a bare number or the statement will not parse.
        Sql_s &= " and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  "
        Sql_s &= " and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        ' This range test sits on top of the equality on HCD: with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 250 both
        ' conditions cannot hold and no rows return, while 300 or 887 pass because between
        ' includes both ends.
        Sql_s &= " and   tb1.HCD between 300 and 887  "
        Sql_s &= " and   tb1.DIV = 11"

        ' The semicolon closes the statement, so nothing meant as part of the same query can be
        ' appended to the returned string afterwards.
        Sql_s &= ";"
        Return Sql_s


    End Function


End Class
