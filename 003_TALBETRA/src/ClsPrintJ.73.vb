' Builds one SQL SELECT that pairs rows of JISY07011 and JISY07012 for the chosen year, prefecture
' and HCD selection, then passes it with the name "J060121印" to PrintExec. The query adds lookup
' columns from 保険者マスタ, 都道府県ﾏｽﾀ, 状況F and three GENGO rows, plus literal label columns built from
' gﾈﾝﾄﾞ and gﾈﾝｹﾞﾂ. The function relies on class state being set before the call: gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gikbn1 all feed the SQL text directly.
Imports System.Data.OleDb
Imports Microsoft.Reporting.WebForms
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page


    Function J060121印_Print() As Boolean
        ' The result stays False unless PrintExec returns True; an exception is rethrown rather
        ' than turned into False.
        J060121印_Print = False

        Dim s As String = ""

        ' Every column gets an alias prefixed with its table alias, so tb1 and tb2 columns keep
        ' distinct names in the result set.
        s = "select "
        s = s & " tb1.NENDO as tb1_NENDO"
        s = s & ",tb1.TCD as tb1_TCD"
        s = s & ",tb1.HCD as tb1_HCD"
        s = s & ",tb1.J2021 as tb1_J2021"
        s = s & ",tb1.J2031 as tb1_J2031"
        s = s & ",tb1.J2201 as tb1_J2201"
        s = s & ",tb1.J2211 as tb1_J2211"
        s = s & ",tb1.J2205 as tb1_J2205"
        s = s & ",tb1.J2215 as tb1_J2215"
        s = s & ",tb1.J2511 as tb1_J2511"
        s = s & ",tb1.J2515 as tb1_J2515"
        s = s & ",tb1.J2321 as tb1_J2321"
        s = s & ",tb1.J2331 as tb1_J2331"
        s = s & ",tb1.J2501 as tb1_J2501"
        s = s & ",tb1.J2505 as tb1_J2505"
        s = s & ",tb1.J2621 as tb1_J2621"
        s = s & ",tb1.J2631 as tb1_J2631"
        s = s & ",tb1.J2801 as tb1_J2801"
        s = s & ",tb1.J2805 as tb1_J2805"
        s = s & ",tb1.J2811 as tb1_J2811"
        s = s & ",tb1.J2815 as tb1_J2815"

        s = s & ",tb1.J204001 as tb1_J204001"
        s = s & ",tb1.J204002 as tb1_J204002"
        s = s & ",tb1.J204003 as tb1_J204003"
        s = s & ",tb1.J204004 as tb1_J204004"
        s = s & ",tb1.J204005 as tb1_J204005"
        s = s & ",tb1.J204006 as tb1_J204006"
        s = s & ",tb1.J204007 as tb1_J204007"

        s = s & ",tb1.J204101 as tb1_J204101"
        s = s & ",tb1.J204102 as tb1_J204102"
        s = s & ",tb1.J204103 as tb1_J204103"
        s = s & ",tb1.J204104 as tb1_J204104"
        s = s & ",tb1.J204105 as tb1_J204105"
        s = s & ",tb1.J204106 as tb1_J204106"
        s = s & ",tb1.J204107 as tb1_J204107"

        s = s & ",tb1.J204401 as tb1_J204401"
        s = s & ",tb1.J204402 as tb1_J204402"
        s = s & ",tb1.J204403 as tb1_J204403"
        s = s & ",tb1.J204404 as tb1_J204404"
        s = s & ",tb1.J204405 as tb1_J204405"
        s = s & ",tb1.J204406 as tb1_J204406"
        s = s & ",tb1.J204407 as tb1_J204407"

        s = s & ",tb1.J204501 as tb1_J204501"
        s = s & ",tb1.J204502 as tb1_J204502"
        s = s & ",tb1.J204503 as tb1_J204503"
        s = s & ",tb1.J204504 as tb1_J204504"
        s = s & ",tb1.J204505 as tb1_J204505"
        s = s & ",tb1.J204506 as tb1_J204506"
        s = s & ",tb1.J204507 as tb1_J204507"


        s = s & ",tb1.J234101 as tb1_J234101"
        s = s & ",tb1.J234102 as tb1_J234102"
        s = s & ",tb1.J234103 as tb1_J234103"
        s = s & ",tb1.J234104 as tb1_J234104"
        s = s & ",tb1.J234105 as tb1_J234105"
        s = s & ",tb1.J234106 as tb1_J234106"
        s = s & ",tb1.J234107 as tb1_J234107"

        s = s & ",tb1.J234501 as tb1_J234501"
        s = s & ",tb1.J234502 as tb1_J234502"
        s = s & ",tb1.J234503 as tb1_J234503"
        s = s & ",tb1.J234504 as tb1_J234504"
        s = s & ",tb1.J234505 as tb1_J234505"
        s = s & ",tb1.J234506 as tb1_J234506"
        s = s & ",tb1.J234507 as tb1_J234507"


        s = s & ",tb1.J264101 as tb1_J264101"
        s = s & ",tb1.J264102 as tb1_J264102"
        s = s & ",tb1.J264103 as tb1_J264103"
        s = s & ",tb1.J264104 as tb1_J264104"
        s = s & ",tb1.J264105 as tb1_J264105"
        s = s & ",tb1.J264106 as tb1_J264106"
        s = s & ",tb1.J264107 as tb1_J264107"

        s = s & ",tb1.J264501 as tb1_J264501"
        s = s & ",tb1.J264502 as tb1_J264502"
        s = s & ",tb1.J264503 as tb1_J264503"
        s = s & ",tb1.J264504 as tb1_J264504"
        s = s & ",tb1.J264505 as tb1_J264505"
        s = s & ",tb1.J264506 as tb1_J264506"
        s = s & ",tb1.J264507 as tb1_J264507"


        ' The tb2 columns are listed in their own order, not matched one for one with the tb1 list
        ' above.
        s = s & ",tb2.J3021 as tb2_J3021"
        s = s & ",tb2.J3031 as tb2_J3031"
        s = s & ",tb2.J3201 as tb2_J3201"
        s = s & ",tb2.J2191 as tb2_J2191"
        s = s & ",tb2.J3191 as tb2_J3191"
        s = s & ",tb2.J5191 as tb2_J5191"
        s = s & ",tb2.J3331 as tb2_J3331"
        s = s & ",tb2.J3321 as tb2_J3321"
        s = s & ",tb2.J3205 as tb2_J3205"
        s = s & ",tb2.J3501 as tb2_J3501"
        s = s & ",tb2.J3505 as tb2_J3505"
        s = s & ",tb2.J3211 as tb2_J3211"
        s = s & ",tb2.J3215 as tb2_J3215"
        s = s & ",tb2.J3511 as tb2_J3511"
        s = s & ",tb2.J3515 as tb2_J3515"
        s = s & ",tb2.J5211 as tb2_J5211"
        s = s & ",tb2.J5215 as tb2_J5215"
        s = s & ",tb2.J5515 as tb2_J5515"
        s = s & ",tb2.J5511 as tb2_J5511"
        s = s & ",tb2.J2491 as tb2_J2491"
        s = s & ",tb2.J3491 as tb2_J3491"
        s = s & ",tb2.J5491 as tb2_J5491"
        s = s & ",tb2.J3621 as tb2_J3621"
        s = s & ",tb2.J3631 as tb2_J3631"
        s = s & ",tb2.J3801 as tb2_J3801"
        s = s & ",tb2.J3805 as tb2_J3805"
        s = s & ",tb2.J3811 as tb2_J3811"
        s = s & ",tb2.J3815 as tb2_J3815"
        s = s & ",tb2.J5811 as tb2_J5811"
        s = s & ",tb2.J5815 as tb2_J5815"
        s = s & ",tb2.J2791 as tb2_J2791"
        s = s & ",tb2.J3791 as tb2_J3791"
        s = s & ",tb2.J5791 as tb2_J5791"


        s = s & ",tb2.J304001 as tb2_J304001"
        s = s & ",tb2.J304002 as tb2_J304002"
        s = s & ",tb2.J304003 as tb2_J304003"
        s = s & ",tb2.J304004 as tb2_J304004"
        s = s & ",tb2.J304005 as tb2_J304005"
        s = s & ",tb2.J304006 as tb2_J304006"
        s = s & ",tb2.J304007 as tb2_J304007"


        s = s & ",tb2.J304101 as tb2_J304101"
        s = s & ",tb2.J304102 as tb2_J304102"
        s = s & ",tb2.J304103 as tb2_J304103"
        s = s & ",tb2.J304104 as tb2_J304104"
        s = s & ",tb2.J304105 as tb2_J304105"
        s = s & ",tb2.J304106 as tb2_J304106"
        s = s & ",tb2.J304107 as tb2_J304107"

        s = s & ",tb2.J304401 as tb2_J304401"
        s = s & ",tb2.J304402 as tb2_J304402"
        s = s & ",tb2.J304403 as tb2_J304403"
        s = s & ",tb2.J304404 as tb2_J304404"
        s = s & ",tb2.J304405 as tb2_J304405"
        s = s & ",tb2.J304406 as tb2_J304406"
        s = s & ",tb2.J304407 as tb2_J304407"

        s = s & ",tb2.J304501 as tb2_J304501"
        s = s & ",tb2.J304502 as tb2_J304502"
        s = s & ",tb2.J304503 as tb2_J304503"
        s = s & ",tb2.J304504 as tb2_J304504"
        s = s & ",tb2.J304505 as tb2_J304505"
        s = s & ",tb2.J304506 as tb2_J304506"
        s = s & ",tb2.J304507 as tb2_J304507"


        s = s & ",tb2.J334101 as tb2_J334101"
        s = s & ",tb2.J334102 as tb2_J334102"
        s = s & ",tb2.J334103 as tb2_J334103"
        s = s & ",tb2.J334104 as tb2_J334104"
        s = s & ",tb2.J334105 as tb2_J334105"
        s = s & ",tb2.J334106 as tb2_J334106"
        s = s & ",tb2.J334107 as tb2_J334107"

        s = s & ",tb2.J334501 as tb2_J334501"
        s = s & ",tb2.J334502 as tb2_J334502"
        s = s & ",tb2.J334503 as tb2_J334503"
        s = s & ",tb2.J334504 as tb2_J334504"
        s = s & ",tb2.J334505 as tb2_J334505"
        s = s & ",tb2.J334506 as tb2_J334506"
        s = s & ",tb2.J334507 as tb2_J334507"


        s = s & ",tb2.J364101 as tb2_J364101"
        s = s & ",tb2.J364102 as tb2_J364102"
        s = s & ",tb2.J364103 as tb2_J364103"
        s = s & ",tb2.J364104 as tb2_J364104"
        s = s & ",tb2.J364105 as tb2_J364105"
        s = s & ",tb2.J364106 as tb2_J364106"
        s = s & ",tb2.J364107 as tb2_J364107"

        s = s & ",tb2.J364501 as tb2_J364501"
        s = s & ",tb2.J364502 as tb2_J364502"
        s = s & ",tb2.J364503 as tb2_J364503"
        s = s & ",tb2.J364504 as tb2_J364504"
        s = s & ",tb2.J364505 as tb2_J364505"
        s = s & ",tb2.J364506 as tb2_J364506"
        s = s & ",tb2.J364507 as tb2_J364507"

        ' HNAME is looked up with a correlated subquery on the same keys that the hm1 join uses,
        ' so it carries the same HNM value as hm1_HNM.
        s = s & ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"

        ' Eleven literal label columns, one per year from five before gﾈﾝﾄﾞ to five after it. Each
        ' one takes the string returned by cm.GetWareki for the shifted date and strips its
        ' spaces. For example, Wareki3 is built from gﾈﾝﾄﾞ plus three years, and Wareki02 from
        ' gﾈﾝﾄﾞ minus two.
        s = s & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        s = s & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        s = s & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        s = s & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        s = s & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        s = s & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        s = s & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        s = s & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        s = s & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        s = s & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        s = s & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        s = s & ", hm1.TNM as hm1_TNM"
        s = s & ", hm1.HNM as hm1_HNM"

        s = s & ", tm1.TNM as tm1_TNM"
        ' When oldhcd is positive it replaces hcd, and the result is zero-padded to three digits.
        ' For example, oldhcd 0 with hcd 45 gives "045", and oldhcd 7 gives "007".
        s = s & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        s = s & ", jm1.印刷F as jm1_印刷F"
        s = s & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        s = s & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        s = s & ", gm1.GENGO as gm1_GENGO"
        s = s & ", gm1.SDATE as gm1_SDATE"
        s = s & ", gm2.GENGO as gm2_GENGO"
        s = s & ", gm2.SDATE as gm2_SDATE"
        s = s & ", gm3.GENGO as gm3_GENGO"
        s = s & ", gm3.SDATE as gm3_SDATE"
        Dim days As DateTime
        ' And binds tighter than Or, so the test is (1 to 299) or 0 or 999. For example,
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 150 moves gﾈﾝｹﾞﾂ back three months, while 500 moves it back two. IIf
        ' evaluates both DateAdd calls before choosing one.
        days = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' days goes in through the default DateTime-to-string conversion, not the yyyyMMdd format
        ' used for the gm3 join below.
        s = s & ",'" & days & "' as stuki"


        ' The inner join keeps only tb1 rows that have a tb2 row matching all four keys (NENDO,
        ' TCD, HCD and DIV).
        s = s & " from JISY07011 as tb1"
        s = s & " inner join JISY07012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"

        ' These are left joins, so a missing master row yields null columns instead of dropping
        ' the data row.
        s = s & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        s = s & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"


        ' The group by collapses duplicate 状況F rows, so one status combination does not repeat the
        ' data row. The join matches only status rows whose DIV is 'J', whatever tb1.DIV holds.
        s = s & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間)" _
        & " as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' Each date is formatted as a fixed-width yyyyMMdd string and compared as text with SDATE
        ' and EDATE, which orders like the dates themselves. If no GENGO range contains the date,
        ' that alias's columns come back null.
        s = s & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        s = s & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        s = s & " left join GENGO as gm3 on gm3.SDATE <= '" & days.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & days.ToString("yyyyMMdd") & "'"


        ' NENDO is compared with gﾈﾝﾄﾞ in its default string form, while TCD and HCD are spliced
        ' in as numbers. When gikbn1 is 0, only rows for HCD gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are kept. When gikbn1 is
        ' 1, every HCD whose 保険者マスタ SEL is 1 is kept. Either way HCD must fall between 300 and
        ' 887. For example, gikbn1 0 with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 350 selects HCD 350 only, and 100 selects
        ' nothing.
        s = s & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and   tb1.DIV = 05 and " & _
                " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0) " & _
                "or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1))" _
                & "  and  tb1.HCD between 300 and 887"
        ' Rows come back ordered by HCD, which is also the order the printed pages follow when
        ' several HCDs are selected.
        s = s & " order by tb1.hcd"
        s += ";"

        Try
            ' PrintExec gets the report name and the finished SQL text; its Boolean result decides
            ' the function's return value.
            If PrintExec("J060121印", s) = True Then
                J060121印_Print = True
            End If
        Catch ex As Exception
            ' The report name is prefixed to the message, and the original exception is kept as
            ' the inner exception so its stack trace survives.
            Throw New Exception("J060121印" & ex.Message, ex)
        End Try

    End Function

End Class
