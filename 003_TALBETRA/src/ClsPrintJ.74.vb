' Builds and runs the query for one printed report, J060122印, inside the ClsPrintJ page class.
' J060122印_Print concatenates a single SELECT over the paired tables JISY07011 and JISY07012,
' adding insurer, prefecture, status and era lookups, and hands the SQL text to PrintExec under
' the report name. Every filter value comes from state the method reads but never sets (gﾈﾝﾄﾞ,
' gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gikbn1), so that state must be filled before the call.
' Era-year labels come from cm.GetWarekiR, and the Boolean result follows PrintExec.
Imports System.Data.SqlClient

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    '事業所情報

#Region "J060122印"
    Public Function J060122印_Print() As Boolean
        ' Stays False unless PrintExec reports success. An exception is never turned into False;
        ' it is rethrown below.
        J060122印_Print = False
        Dim SQL As String = ""

        '--------SQL文作成-----------------------------------------------------------------
        SQL = "select "
        ' The tb1_ and tb2_ prefixes keep the two tables' columns apart in the result set. tb2
        ' also carries names such as J2191 that follow tb1-style numbering, so only the prefix
        ' shows which table a value came from.
        SQL += " tb1.NENDO as tb1_NENDO"
        SQL += ",tb1.TCD as tb1_TCD"
        SQL += ",tb1.HCD as tb1_HCD"
        SQL += ",tb1.J2021 as tb1_J2021"
        SQL += ",tb1.J2031 as tb1_J2031"
        SQL += ",tb1.J2201 as tb1_J2201"
        SQL += ",tb1.J2211 as tb1_J2211"
        SQL += ",tb1.J2205 as tb1_J2205"
        SQL += ",tb1.J2215 as tb1_J2215"
        SQL += ",tb1.J2511 as tb1_J2511"
        SQL += ",tb1.J2515 as tb1_J2515"
        SQL += ",tb1.J2321 as tb1_J2321"
        SQL += ",tb1.J2331 as tb1_J2331"
        SQL += ",tb1.J2501 as tb1_J2501"
        SQL += ",tb1.J2505 as tb1_J2505"
        SQL += ",tb1.J2621 as tb1_J2621"
        SQL += ",tb1.J2631 as tb1_J2631"
        SQL += ",tb1.J2801 as tb1_J2801"
        SQL += ",tb1.J2805 as tb1_J2805"
        SQL += ",tb1.J2811 as tb1_J2811"
        SQL += ",tb1.J2815 as tb1_J2815"
        SQL += ",tb1.J204001 as tb1_J204001"
        SQL += ",tb1.J204002 as tb1_J204002"
        SQL += ",tb1.J204003 as tb1_J204003"
        SQL += ",tb1.J204004 as tb1_J204004"
        SQL += ",tb1.J204005 as tb1_J204005"
        SQL += ",tb1.J204006 as tb1_J204006"
        SQL += ",tb1.J204007 as tb1_J204007"
        SQL += ",tb1.J204101 as tb1_J204101"
        SQL += ",tb1.J204102 as tb1_J204102"
        SQL += ",tb1.J204103 as tb1_J204103"
        SQL += ",tb1.J204104 as tb1_J204104"
        SQL += ",tb1.J204105 as tb1_J204105"
        SQL += ",tb1.J204106 as tb1_J204106"
        SQL += ",tb1.J204107 as tb1_J204107"
        SQL += ",tb1.J204401 as tb1_J204401"
        SQL += ",tb1.J204402 as tb1_J204402"
        SQL += ",tb1.J204403 as tb1_J204403"
        SQL += ",tb1.J204404 as tb1_J204404"
        SQL += ",tb1.J204405 as tb1_J204405"
        SQL += ",tb1.J204406 as tb1_J204406"
        SQL += ",tb1.J204407 as tb1_J204407"
        SQL += ",tb1.J204501 as tb1_J204501"
        SQL += ",tb1.J204502 as tb1_J204502"
        SQL += ",tb1.J204503 as tb1_J204503"
        SQL += ",tb1.J204504 as tb1_J204504"
        SQL += ",tb1.J204505 as tb1_J204505"
        SQL += ",tb1.J204506 as tb1_J204506"
        SQL += ",tb1.J204507 as tb1_J204507"
        SQL += ",tb1.J234101 as tb1_J234101"
        SQL += ",tb1.J234102 as tb1_J234102"
        SQL += ",tb1.J234103 as tb1_J234103"
        SQL += ",tb1.J234104 as tb1_J234104"
        SQL += ",tb1.J234105 as tb1_J234105"
        SQL += ",tb1.J234106 as tb1_J234106"
        SQL += ",tb1.J234107 as tb1_J234107"
        SQL += ",tb1.J234501 as tb1_J234501"
        SQL += ",tb1.J234502 as tb1_J234502"
        SQL += ",tb1.J234503 as tb1_J234503"
        SQL += ",tb1.J234504 as tb1_J234504"
        SQL += ",tb1.J234505 as tb1_J234505"
        SQL += ",tb1.J234506 as tb1_J234506"
        SQL += ",tb1.J234507 as tb1_J234507"
        SQL += ",tb1.J264101 as tb1_J264101"
        SQL += ",tb1.J264102 as tb1_J264102"
        SQL += ",tb1.J264103 as tb1_J264103"
        SQL += ",tb1.J264104 as tb1_J264104"
        SQL += ",tb1.J264105 as tb1_J264105"
        SQL += ",tb1.J264106 as tb1_J264106"
        SQL += ",tb1.J264107 as tb1_J264107"
        SQL += ",tb1.J264501 as tb1_J264501"
        SQL += ",tb1.J264502 as tb1_J264502"
        SQL += ",tb1.J264503 as tb1_J264503"
        SQL += ",tb1.J264504 as tb1_J264504"
        SQL += ",tb1.J264505 as tb1_J264505"
        SQL += ",tb1.J264506 as tb1_J264506"
        SQL += ",tb1.J264507 as tb1_J264507"
        '--JISY07012 
        SQL += ",tb2.J3021 as tb2_J3021"
        SQL += ",tb2.J3031 as tb2_J3031"
        SQL += ",tb2.J3201 as tb2_J3201"
        SQL += ",tb2.J2191 as tb2_J2191"
        SQL += ",tb2.J3191 as tb2_J3191"
        SQL += ",tb2.J5191 as tb2_J5191"
        SQL += ",tb2.J3331 as tb2_J3331"
        SQL += ",tb2.J3321 as tb2_J3321"
        SQL += ",tb2.J3205 as tb2_J3205"
        SQL += ",tb2.J3501 as tb2_J3501"
        SQL += ",tb2.J3505 as tb2_J3505"
        SQL += ",tb2.J3211 as tb2_J3211"
        SQL += ",tb2.J3215 as tb2_J3215"
        SQL += ",tb2.J3511 as tb2_J3511"
        SQL += ",tb2.J3515 as tb2_J3515"
        SQL += ",tb2.J5211 as tb2_J5211"
        SQL += ",tb2.J5215 as tb2_J5215"
        SQL += ",tb2.J5515 as tb2_J5515"
        SQL += ",tb2.J5511 as tb2_J5511"
        SQL += ",tb2.J2491 as tb2_J2491"
        SQL += ",tb2.J3491 as tb2_J3491"
        SQL += ",tb2.J5491 as tb2_J5491"
        SQL += ",tb2.J3621 as tb2_J3621"
        SQL += ",tb2.J3631 as tb2_J3631"
        SQL += ",tb2.J3801 as tb2_J3801"
        SQL += ",tb2.J3805 as tb2_J3805"
        SQL += ",tb2.J3811 as tb2_J3811"
        SQL += ",tb2.J3815 as tb2_J3815"
        SQL += ",tb2.J5811 as tb2_J5811"
        SQL += ",tb2.J5815 as tb2_J5815"
        SQL += ",tb2.J2791 as tb2_J2791"
        SQL += ",tb2.J3791 as tb2_J3791"
        SQL += ",tb2.J5791 as tb2_J5791"
        SQL += ",tb2.J304001 as tb2_J304001"
        SQL += ",tb2.J304002 as tb2_J304002"
        SQL += ",tb2.J304003 as tb2_J304003"
        SQL += ",tb2.J304004 as tb2_J304004"
        SQL += ",tb2.J304005 as tb2_J304005"
        SQL += ",tb2.J304006 as tb2_J304006"
        SQL += ",tb2.J304007 as tb2_J304007"
        SQL += ",tb2.J304101 as tb2_J304101"
        SQL += ",tb2.J304102 as tb2_J304102"
        SQL += ",tb2.J304103 as tb2_J304103"
        SQL += ",tb2.J304104 as tb2_J304104"
        SQL += ",tb2.J304105 as tb2_J304105"
        SQL += ",tb2.J304106 as tb2_J304106"
        SQL += ",tb2.J304107 as tb2_J304107"
        SQL += ",tb2.J304401 as tb2_J304401"
        SQL += ",tb2.J304402 as tb2_J304402"
        SQL += ",tb2.J304403 as tb2_J304403"
        SQL += ",tb2.J304404 as tb2_J304404"
        SQL += ",tb2.J304405 as tb2_J304405"
        SQL += ",tb2.J304406 as tb2_J304406"
        SQL += ",tb2.J304407 as tb2_J304407"
        SQL += ",tb2.J304501 as tb2_J304501"
        SQL += ",tb2.J304502 as tb2_J304502"
        SQL += ",tb2.J304503 as tb2_J304503"
        SQL += ",tb2.J304504 as tb2_J304504"
        SQL += ",tb2.J304505 as tb2_J304505"
        SQL += ",tb2.J304506 as tb2_J304506"
        SQL += ",tb2.J304507 as tb2_J304507"
        SQL += ",tb2.J334101 as tb2_J334101"
        SQL += ",tb2.J334102 as tb2_J334102"
        SQL += ",tb2.J334103 as tb2_J334103"
        SQL += ",tb2.J334104 as tb2_J334104"
        SQL += ",tb2.J334105 as tb2_J334105"
        SQL += ",tb2.J334106 as tb2_J334106"
        SQL += ",tb2.J334107 as tb2_J334107"
        SQL += ",tb2.J334501 as tb2_J334501"
        SQL += ",tb2.J334502 as tb2_J334502"
        SQL += ",tb2.J334503 as tb2_J334503"
        SQL += ",tb2.J334504 as tb2_J334504"
        SQL += ",tb2.J334505 as tb2_J334505"
        SQL += ",tb2.J334506 as tb2_J334506"
        SQL += ",tb2.J334507 as tb2_J334507"
        SQL += ",tb2.J364101 as tb2_J364101"
        SQL += ",tb2.J364102 as tb2_J364102"
        SQL += ",tb2.J364103 as tb2_J364103"
        SQL += ",tb2.J364104 as tb2_J364104"
        SQL += ",tb2.J364105 as tb2_J364105"
        SQL += ",tb2.J364106 as tb2_J364106"
        SQL += ",tb2.J364107 as tb2_J364107"
        SQL += ",tb2.J364501 as tb2_J364501"
        SQL += ",tb2.J364502 as tb2_J364502"
        SQL += ",tb2.J364503 as tb2_J364503"
        SQL += ",tb2.J364504 as tb2_J364504"
        SQL += ",tb2.J364505 as tb2_J364505"
        SQL += ",tb2.J364506 as tb2_J364506"
        SQL += ",tb2.J364507 as tb2_J364507"
        ' This scalar subquery uses the same TCD/HCD key as the hm1 join below, so HNAME and
        ' hm1_HNM give the same name when one master row matches.
        SQL += ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"

        '和暦表記取得
        SQL += ",'" & cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' Together with the base-year Wareki column above, these give eleven era-year labels
        ' around gﾈﾝﾄﾞ. Wareki1–Wareki5 add one to five years and Wareki01–Wareki05 subtract them.
        ' Spaces are stripped from each label before it is embedded as a quoted literal.
        SQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        SQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        SQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        SQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        SQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        SQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        SQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        SQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        SQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        SQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"


        '結果
        SQL += ", hm1.TNM as hm1_TNM"
        SQL += ", hm1.HNM as hm1_HNM"
        SQL += ", tm1.TNM as tm1_TNM"
        ' Shows the former insurer number when oldhcd is positive, otherwise the current one.
        ' 'FM000' pads it to three digits with no leading blank: oldhcd 0 with hcd 45 gives '045',
        ' and oldhcd 12 gives '012'.
        SQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd" '20120509144722 add
        SQL += ", jm1.印刷F as jm1_印刷F"            '印刷Ｆ
        SQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The time is emitted as 24-hour text, so the result carries a string rather than a time
        ' value.
        SQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"      '20120224153803 add

        ' Three era rows are looked up for three different dates: gm1 for gﾈﾝﾄﾞ, gm2 for gﾈﾝｹﾞﾂ
        ' and gm3 for stuki (see the joins below).
        SQL += ", gm1.GENGO as gm1_GENGO"           '元号マスタ
        SQL += ", gm1.SDATE as gm1_SDATE"
        SQL += ", gm2.GENGO as gm2_GENGO"           '元号マスタ
        SQL += ", gm2.SDATE as gm2_SDATE"
        SQL += ", gm3.GENGO as gm3_GENGO"           '元号マスタ
        SQL += ", gm3.SDATE as gm3_SDATE"

        ' And binds tighter than Or, so the test reads (1–299) or 0 or 999. With gﾈﾝｹﾞﾂ on 1 June,
        ' insurer 150, 0 or 999 gives 1 March, while 350 gives 1 April. IIf evaluates both DateAdd
        ' calls either way. Because the WHERE clause needs HCD in 300–887, the three-month branch
        ' reaches printed rows only when gikbn1 is 1.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999,
                                        DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki is embedded with the default Date-to-String conversion, not the yyyyMMdd form used
        ' for the GENGO join on the same date.
        SQL += ",'" & stuki & "' as stuki"
        SQL += " from JISY07011 as tb1"
        ' The inner join drops any tb1 row that has no tb2 row with the same NENDO, TCD, HCD and
        ' DIV.
        SQL += " inner join JISY07012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"

        ' Both master lookups are left joins, so a missing insurer or prefecture yields null names
        ' rather than losing the row.
        SQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on all seven columns collapses only exact duplicates in 状況F. Rows for one key
        ' that differ in 印刷F or check date/time still each join, repeating the tb1 row. Only
        ' status rows with DIV 'J' are matched.
        SQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' Dates are compared as fixed eight-digit yyyyMMdd strings, so string order equals date
        ' order. If no era spans the date, the gm columns are null and the row is kept.
        SQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        SQL += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' gikbn1 picks the mode. With 0, only the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is selected. With 1,
        ' every insurer in the prefecture whose master SEL is 1 is selected. Any other value
        ' matches nothing. In both modes HCD must lie between 300 and 887 and DIV must be 08.
        SQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  " _
            & " and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  " _
            & " and   ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  " _
            & " and    " & gikbn1.ToString & " = 0) " _
            & "or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD   and   HCD = tb1.HCD)  = 1   and    " & gikbn1.ToString & "= 1))  " _
            & " and   tb1.HCD between 300 and 887  " _
            & " and   tb1.DIV = 08"
        ' Sorting by insurer number gives a fixed order when mode 1 returns several insurers.
        SQL += " ORDER BY tb1.hcd "
        SQL += ";"

        Try
            ' PrintExec gets the report name and the finished SQL. A False return leaves the
            ' result False without raising.
            If PrintExec("J060122印", SQL) = True Then
                J060122印_Print = True
            End If

        Catch ex As Exception
            ' The message is prefixed with the report name, and the original exception is kept as
            ' InnerException for its stack trace.
            Throw New Exception("J060122印" & ex.Message, ex)
        End Try
    End Function

#End Region


End Class
