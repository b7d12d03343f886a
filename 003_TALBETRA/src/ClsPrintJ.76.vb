' Builds and runs two report prints for one fiscal year and prefecture. Each print assembles a
' single SELECT over the paired tables JISY07011 and JISY07012 and hands it, with a report name,
' to PrintExec. Both methods read the shared values gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
' and gikbn1 when they are called, and splice them into the SQL text. The two queries share the
' same joins, era lookups and filter shape; J060124印_Print reads DIV 14 rows with a wider column
' set, while J06012印_Print reads DIV 01 rows. Each returns True only when PrintExec reports
' success, and rethrows any failure tagged with its report name.
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.CompilerServices
Imports Microsoft.Reporting.WebForms
Imports System.Web.UI.WebControls
Imports System.Web.UI

Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Prints the J060124印 report from DIV 14 pairs of JISY07011/JISY07012 rows for the chosen
    ''' fiscal year and prefecture. Only insurer numbers 300 to 887 are included, and rows are
    ''' ordered by insurer number.
    ''' </summary>
    Public Function J060124印_Print() As Boolean
        ' Starts as False so that a False result from PrintExec is reported as failure; an
        ' exception does not return False but propagates to the caller.
        J060124印_Print = False

        Dim sql As String = ""


        ' Every column is aliased with its source prefix (tb1_ or tb2_) so that columns with the
        ' same name in the two joined tables stay distinct in the flat result row.
        sql = "select "
        sql &= " tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.J2021 as tb1_J2021"
        sql &= ",tb1.J2031 as tb1_J2031"
        sql &= ",tb1.J2201 as tb1_J2201"
        sql &= ",tb1.J2211 as tb1_J2211"
        sql &= ",tb1.J2205 as tb1_J2205"
        sql &= ",tb1.J2215 as tb1_J2215"
        sql &= ",tb1.J2511 as tb1_J2511"
        sql &= ",tb1.J2515 as tb1_J2515"
        sql &= ",tb1.J2321 as tb1_J2321"
        sql &= ",tb1.J2331 as tb1_J2331"
        sql &= ",tb1.J2501 as tb1_J2501"
        sql &= ",tb1.J2505 as tb1_J2505"
        sql &= ",tb1.J2621 as tb1_J2621"
        sql &= ",tb1.J2631 as tb1_J2631"
        sql &= ",tb1.J2801 as tb1_J2801"
        sql &= ",tb1.J2805 as tb1_J2805"
        sql &= ",tb1.J2811 as tb1_J2811"
        sql &= ",tb1.J2815 as tb1_J2815"
        sql &= ",tb1.J204001 as tb1_J204001"
        sql &= ",tb1.J204002 as tb1_J204002"
        sql &= ",tb1.J204003 as tb1_J204003"
        sql &= ",tb1.J204004 as tb1_J204004"
        sql &= ",tb1.J204005 as tb1_J204005"
        sql &= ",tb1.J204006 as tb1_J204006"
        sql &= ",tb1.J204007 as tb1_J204007"
        sql &= ",tb1.J204101 as tb1_J204101"
        sql &= ",tb1.J204102 as tb1_J204102"
        sql &= ",tb1.J204103 as tb1_J204103"
        sql &= ",tb1.J204104 as tb1_J204104"
        sql &= ",tb1.J204105 as tb1_J204105"
        sql &= ",tb1.J204106 as tb1_J204106"
        sql &= ",tb1.J204107 as tb1_J204107"
        sql &= ",tb1.J204401 as tb1_J204401"
        sql &= ",tb1.J204402 as tb1_J204402"
        sql &= ",tb1.J204403 as tb1_J204403"
        sql &= ",tb1.J204404 as tb1_J204404"
        sql &= ",tb1.J204405 as tb1_J204405"
        sql &= ",tb1.J204406 as tb1_J204406"
        sql &= ",tb1.J204407 as tb1_J204407"
        sql &= ",tb1.J204501 as tb1_J204501"
        sql &= ",tb1.J204502 as tb1_J204502"
        sql &= ",tb1.J204503 as tb1_J204503"
        sql &= ",tb1.J204504 as tb1_J204504"
        sql &= ",tb1.J204505 as tb1_J204505"
        sql &= ",tb1.J204506 as tb1_J204506"
        sql &= ",tb1.J204507 as tb1_J204507"

        '医療給付費_当該
        sql &= ",tb1.J234101 as tb1_J234101"
        sql &= ",tb1.J234102 as tb1_J234102"
        sql &= ",tb1.J234103 as tb1_J234103"
        sql &= ",tb1.J234104 as tb1_J234104"
        sql &= ",tb1.J234105 as tb1_J234105"
        sql &= ",tb1.J234106 as tb1_J234106"
        sql &= ",tb1.J234107 as tb1_J234107"

        '医療給付費_前年
        sql &= ",tb1.J234501 as tb1_J234501"
        sql &= ",tb1.J234502 as tb1_J234502"
        sql &= ",tb1.J234503 as tb1_J234503"
        sql &= ",tb1.J234504 as tb1_J234504"
        sql &= ",tb1.J234505 as tb1_J234505"
        sql &= ",tb1.J234506 as tb1_J234506"
        sql &= ",tb1.J234507 as tb1_J234507"


        '事業年度_当該
        sql &= ",tb1.J264101 as tb1_J264101"
        sql &= ",tb1.J264102 as tb1_J264102"
        sql &= ",tb1.J264103 as tb1_J264103"
        sql &= ",tb1.J264104 as tb1_J264104"
        sql &= ",tb1.J264105 as tb1_J264105"
        sql &= ",tb1.J264106 as tb1_J264106"
        sql &= ",tb1.J264107 as tb1_J264107"

        '事業年度_前年
        sql &= ",tb1.J264501 as tb1_J264501"
        sql &= ",tb1.J264502 as tb1_J264502"
        sql &= ",tb1.J264503 as tb1_J264503"
        sql &= ",tb1.J264504 as tb1_J264504"
        sql &= ",tb1.J264505 as tb1_J264505"
        sql &= ",tb1.J264506 as tb1_J264506"
        sql &= ",tb1.J264507 as tb1_J264507"

        ' The tb2 columns start here. Because tb2 is inner-joined, a tb1 row with no tb2 row of
        ' the same NENDO, TCD, HCD and DIV produces no output row at all.
        sql &= ",tb2.J3021 as tb2_J3021"
        sql &= ",tb2.J3031 as tb2_J3031"
        sql &= ",tb2.J3201 as tb2_J3201"
        sql &= ",tb2.J2191 as tb2_J2191"
        sql &= ",tb2.J3191 as tb2_J3191"
        sql &= ",tb2.J5191 as tb2_J5191"
        sql &= ",tb2.J3331 as tb2_J3331"
        sql &= ",tb2.J3321 as tb2_J3321"
        sql &= ",tb2.J3205 as tb2_J3205"
        sql &= ",tb2.J3501 as tb2_J3501"
        sql &= ",tb2.J3505 as tb2_J3505"
        sql &= ",tb2.J3211 as tb2_J3211"
        sql &= ",tb2.J3215 as tb2_J3215"
        sql &= ",tb2.J3511 as tb2_J3511"
        sql &= ",tb2.J3515 as tb2_J3515"
        sql &= ",tb2.J5211 as tb2_J5211"
        sql &= ",tb2.J5215 as tb2_J5215"
        sql &= ",tb2.J5515 as tb2_J5515"
        sql &= ",tb2.J5511 as tb2_J5511"
        sql &= ",tb2.J2491 as tb2_J2491"
        sql &= ",tb2.J3491 as tb2_J3491"
        sql &= ",tb2.J5491 as tb2_J5491"
        sql &= ",tb2.J3621 as tb2_J3621"
        sql &= ",tb2.J3631 as tb2_J3631"
        sql &= ",tb2.J3801 as tb2_J3801"
        sql &= ",tb2.J3805 as tb2_J3805"
        sql &= ",tb2.J3811 as tb2_J3811"
        sql &= ",tb2.J3815 as tb2_J3815"
        sql &= ",tb2.J5811 as tb2_J5811"
        sql &= ",tb2.J5815 as tb2_J5815"
        sql &= ",tb2.J2791 as tb2_J2791"
        sql &= ",tb2.J3791 as tb2_J3791"
        sql &= ",tb2.J5791 as tb2_J5791"
        sql &= ",tb2.J304001 as tb2_J304001"
        sql &= ",tb2.J304002 as tb2_J304002"
        sql &= ",tb2.J304003 as tb2_J304003"
        sql &= ",tb2.J304004 as tb2_J304004"
        sql &= ",tb2.J304005 as tb2_J304005"
        sql &= ",tb2.J304006 as tb2_J304006"
        sql &= ",tb2.J304007 as tb2_J304007"
        sql &= ",tb2.J304101 as tb2_J304101"
        sql &= ",tb2.J304102 as tb2_J304102"
        sql &= ",tb2.J304103 as tb2_J304103"
        sql &= ",tb2.J304104 as tb2_J304104"
        sql &= ",tb2.J304105 as tb2_J304105"
        sql &= ",tb2.J304106 as tb2_J304106"
        sql &= ",tb2.J304107 as tb2_J304107"
        sql &= ",tb2.J304401 as tb2_J304401"
        sql &= ",tb2.J304402 as tb2_J304402"
        sql &= ",tb2.J304403 as tb2_J304403"
        sql &= ",tb2.J304404 as tb2_J304404"
        sql &= ",tb2.J304405 as tb2_J304405"
        sql &= ",tb2.J304406 as tb2_J304406"
        sql &= ",tb2.J304407 as tb2_J304407"
        sql &= ",tb2.J304501 as tb2_J304501"
        sql &= ",tb2.J304502 as tb2_J304502"
        sql &= ",tb2.J304503 as tb2_J304503"
        sql &= ",tb2.J304504 as tb2_J304504"
        sql &= ",tb2.J304505 as tb2_J304505"
        sql &= ",tb2.J304506 as tb2_J304506"
        sql &= ",tb2.J304507 as tb2_J304507"

        '事業年度_当該
        sql &= ",tb2.J334101 as tb2_J334101"
        sql &= ",tb2.J334102 as tb2_J334102"
        sql &= ",tb2.J334103 as tb2_J334103"
        sql &= ",tb2.J334104 as tb2_J334104"
        sql &= ",tb2.J334105 as tb2_J334105"
        sql &= ",tb2.J334106 as tb2_J334106"
        sql &= ",tb2.J334107 as tb2_J334107"

        '事業年度_前年
        sql &= ",tb2.J334501 as tb2_J334501"
        sql &= ",tb2.J334502 as tb2_J334502"
        sql &= ",tb2.J334503 as tb2_J334503"
        sql &= ",tb2.J334504 as tb2_J334504"
        sql &= ",tb2.J334505 as tb2_J334505"
        sql &= ",tb2.J334506 as tb2_J334506"
        sql &= ",tb2.J334507 as tb2_J334507"

        '交付状況等_当該
        sql &= ",tb2.J364101 as tb2_J364101"
        sql &= ",tb2.J364102 as tb2_J364102"
        sql &= ",tb2.J364103 as tb2_J364103"
        sql &= ",tb2.J364104 as tb2_J364104"
        sql &= ",tb2.J364105 as tb2_J364105"
        sql &= ",tb2.J364106 as tb2_J364106"
        sql &= ",tb2.J364107 as tb2_J364107"

        '交付状況等_前年
        sql &= ",tb2.J364501 as tb2_J364501"
        sql &= ",tb2.J364502 as tb2_J364502"
        sql &= ",tb2.J364503 as tb2_J364503"
        sql &= ",tb2.J364504 as tb2_J364504"
        sql &= ",tb2.J364505 as tb2_J364505"
        sql &= ",tb2.J364506 as tb2_J364506"
        sql &= ",tb2.J364507 as tb2_J364507"


        ' This correlated scalar subquery gives the insurer name for each row. It must match at
        ' most one 保険者マスタ row per TCD/HCD, or the database rejects the query; it yields null when
        ' nothing matches.
        sql &= ",(select HNM from 保険者マスタ where  TCD=tb1.TCD " & _
                                               " and  HCD=tb1.HCD) as HNAME"

        ' These era-text columns are computed in VB, not in SQL. GetWarekiR on cm is called for
        ' gﾈﾝﾄﾞ and for dates shifted by +1..+5 and -1..-5 years; its results have spaces removed
        ' and are embedded as quoted constants. Every row therefore carries the same eleven
        ' values: Wareki1 to Wareki5 for later years and Wareki01 to Wareki05 for earlier ones.
        sql &= ",'" & cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        sql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        sql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        sql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        sql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        sql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        sql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        sql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        sql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        sql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        sql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        ' hm1 and tm1 come from left joins, so these name columns are null when the master row is
        ' missing, and the row is still kept.
        sql &= ", hm1.TNM as hm1_TNM"
        sql &= ", hm1.HNM as hm1_HNM"
        sql &= ", tm1.TNM as tm1_TNM"
        ' Shows the old insurer number when it is positive, otherwise the current one, as three
        ' zero-padded digits; 'FM' stops to_char from adding a leading space. For example, oldhcd
        ' 7 gives '007', while oldhcd 0 or null fails the > 0 test, so hcd 312 gives '312'.
        sql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        ' 印刷F and the check date come from the 状況F subquery and are null when no status row with
        ' DIV 'J' exists for the key.
        sql &= ", jm1.印刷F as jm1_印刷F"
        sql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is rendered as 24-hour text, for example 14:05:09, so the report receives
        ' a string rather than a time value.
        sql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1, gm2 and gm3 hold the GENGO row whose SDATE..EDATE range contains gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and
        ' stuki respectively; their columns are null when no range matches.
        sql &= ", gm1.GENGO as gm1_GENGO"
        sql &= ", gm1.SDATE as gm1_SDATE"
        sql &= ", gm2.GENGO as gm2_GENGO"
        sql &= ", gm2.SDATE as gm2_SDATE"
        sql &= ", gm3.GENGO as gm3_GENGO"
        sql &= ", gm3.SDATE as gm3_SDATE"

        Dim stuki As Date
        ' stuki is gﾈﾝｹﾞﾂ moved back three months when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 0, 999 or in 1..299, and
        ' back two months otherwise. For example, if gﾈﾝｹﾞﾂ falls in June, insurer 150 gives March
        ' and insurer 350 gives April. IIf evaluates both DateAdd calls and returns an Object,
        ' which is converted to Date on assignment.
        stuki = IIf((((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1) And (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299)) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999), DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The column text uses VB's default Date-to-String conversion, which follows the current
        ' culture, whereas the gm3 join below formats the same date as yyyyMMdd.
        sql &= ",'" & stuki & "' as stuki"

        sql &= " from JISY07011 as tb1"
        ' tb1 and tb2 are paired on all four key columns, including DIV, so the DIV filter in the
        ' WHERE clause constrains both tables.
        sql &= " inner join JISY07012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"

        sql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Grouping on every selected column collapses 状況F rows that are identical in key, flag and
        ' check values. Only rows with DIV 'J' join, regardless of tb1.DIV. Rows that differ in
        ' 印刷F or in check date or time for one key each join separately, so the report row is
        ' repeated once per such row.
        sql &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' Dates are compared as yyyyMMdd strings, so the range test orders correctly only when
        ' SDATE and EDATE use that format. These joins have no key to tb1, so each GENGO row whose
        ' range covers the date multiplies the result.
        sql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sql &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' The filter keeps fiscal year gﾈﾝﾄﾞ (its default date text, quoted) and prefecture
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, then chooses insurers by gikbn1. gikbn1 is embedded as a literal, so the
        ' SQL tests, for example, 0 = 0. With 0, only HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is kept; with 1, every
        ' insurer whose 保険者マスタ.SEL is 1 is kept; any other value matches nothing. The 300..887
        ' range applies on top, so with gikbn1 0 an insurer number outside that range gives an
        ' empty result.
        sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                 "  and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
                 "  and   ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & _
                 "  and    " & gikbn1.ToString & " = 0)" & _
                 " or ( (select SEL from 保険者マスタ where " & _
                 " TCD = tb1.TCD " & _
                 "  and   HCD = tb1.HCD)  = 1 " & _
                 "  and    " & gikbn1.ToString & "= 1))" & _
                 "   and   tb1.HCD between 300 and 887" & _
                 "   and   tb1.DIV = 14"

        ' Rows reach PrintExec in ascending HCD order. The trailing semicolon is part of the text
        ' passed to PrintExec.
        sql &= " ORDER BY tb1.hcd "
        sql &= ";"

        Try
            ' PrintExec receives the report name and the finished SQL, and its Boolean result
            ' decides this method's result.
            If PrintExec("J060124印", sql) Then '印刷実行、失敗なら、Falseを返す
                J060124印_Print = True
            End If

        Catch ex As Exception
            ' Puts the report name directly in front of the message with no separator, and keeps
            ' the original exception as InnerException so its stack trace is preserved.
            Throw New Exception("J060124印" & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Prints the J06012印 report with the same joins, era lookups and insurer filter as
    ''' J060124印_Print, but for DIV 01 rows. It selects a narrower column set and uses GetWareki on
    ''' cm instead of GetWarekiR for the era text.
    ''' </summary>
    Public Function J06012印_Print() As Boolean
        J06012印_Print = False

        Dim sql As String = ""

        sql = "select "
        sql &= " tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.J2021 as tb1_J2021"
        sql &= ",tb1.J2031 as tb1_J2031"
        sql &= ",tb1.J2201 as tb1_J2201"
        sql &= ",tb1.J2211 as tb1_J2211"
        sql &= ",tb1.J2205 as tb1_J2205"
        sql &= ",tb1.J2215 as tb1_J2215"
        sql &= ",tb1.J204001 as tb1_J204001"
        sql &= ",tb1.J204002 as tb1_J204002"
        sql &= ",tb1.J204003 as tb1_J204003"
        sql &= ",tb1.J204004 as tb1_J204004"
        sql &= ",tb1.J204005 as tb1_J204005"
        sql &= ",tb1.J204006 as tb1_J204006"
        sql &= ",tb1.J204007 as tb1_J204007"
        sql &= ",tb1.J204101 as tb1_J204101"
        sql &= ",tb1.J204102 as tb1_J204102"
        sql &= ",tb1.J204103 as tb1_J204103"
        sql &= ",tb1.J204104 as tb1_J204104"
        sql &= ",tb1.J204105 as tb1_J204105"
        sql &= ",tb1.J204106 as tb1_J204106"
        sql &= ",tb1.J204107 as tb1_J204107"
        sql &= ",tb1.J204401 as tb1_J204401"
        sql &= ",tb1.J204402 as tb1_J204402"
        sql &= ",tb1.J204403 as tb1_J204403"
        sql &= ",tb1.J204404 as tb1_J204404"
        sql &= ",tb1.J204405 as tb1_J204405"
        sql &= ",tb1.J204406 as tb1_J204406"
        sql &= ",tb1.J204407 as tb1_J204407"
        sql &= ",tb1.J204501 as tb1_J204501"
        sql &= ",tb1.J204502 as tb1_J204502"
        sql &= ",tb1.J204503 as tb1_J204503"
        sql &= ",tb1.J204504 as tb1_J204504"
        sql &= ",tb1.J204505 as tb1_J204505"
        sql &= ",tb1.J204506 as tb1_J204506"
        sql &= ",tb1.J204507 as tb1_J204507"

        ' The tb2 column list here is shorter than in the DIV 14 query; the tb2_ aliases keep
        ' names distinct in the same way.
        sql &= ",tb2.J3021 as tb2_J3021"
        sql &= ",tb2.J3031 as tb2_J3031"
        sql &= ",tb2.J3201 as tb2_J3201"
        sql &= ",tb2.J3205 as tb2_J3205"
        sql &= ",tb2.J3211 as tb2_J3211"
        sql &= ",tb2.J3215 as tb2_J3215"
        sql &= ",tb2.J5211 as tb2_J5211"
        sql &= ",tb2.J5215 as tb2_J5215"
        sql &= ",tb2.J3191 as tb2_J3191"
        sql &= ",tb2.J5191 as tb2_J5191"
        sql &= ",tb2.J2191 as tb2_J2191"
        sql &= ",tb2.J304001 as tb2_J304001"
        sql &= ",tb2.J304002 as tb2_J304002"
        sql &= ",tb2.J304003 as tb2_J304003"
        sql &= ",tb2.J304004 as tb2_J304004"
        sql &= ",tb2.J304005 as tb2_J304005"
        sql &= ",tb2.J304006 as tb2_J304006"
        sql &= ",tb2.J304007 as tb2_J304007"
        sql &= ",tb2.J304101 as tb2_J304101"
        sql &= ",tb2.J304102 as tb2_J304102"
        sql &= ",tb2.J304103 as tb2_J304103"
        sql &= ",tb2.J304104 as tb2_J304104"
        sql &= ",tb2.J304105 as tb2_J304105"
        sql &= ",tb2.J304106 as tb2_J304106"
        sql &= ",tb2.J304107 as tb2_J304107"
        sql &= ",tb2.J304401 as tb2_J304401"
        sql &= ",tb2.J304402 as tb2_J304402"
        sql &= ",tb2.J304403 as tb2_J304403"
        sql &= ",tb2.J304404 as tb2_J304404"
        sql &= ",tb2.J304405 as tb2_J304405"
        sql &= ",tb2.J304406 as tb2_J304406"
        sql &= ",tb2.J304407 as tb2_J304407"
        sql &= ",tb2.J304501 as tb2_J304501"
        sql &= ",tb2.J304502 as tb2_J304502"
        sql &= ",tb2.J304503 as tb2_J304503"
        sql &= ",tb2.J304504 as tb2_J304504"
        sql &= ",tb2.J304505 as tb2_J304505"
        sql &= ",tb2.J304506 as tb2_J304506"
        sql &= ",tb2.J304507 as tb2_J304507"

        sql &= ",(select HNM from 保険者マスタ where  TCD=tb1.TCD " & _
                                               " and  HCD=tb1.HCD) as HNAME"

        ' These are the same eleven constant era columns as in the other method, with the same
        ' offsets and names, produced by GetWareki rather than GetWarekiR.
        sql &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        sql &= ", hm1.TNM as hm1_TNM"
        sql &= ", hm1.HNM as hm1_HNM"
        sql &= ", tm1.TNM as tm1_TNM"
        sql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        sql &= ", jm1.印刷F as jm1_印刷F"
        sql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        sql &= ", gm1.GENGO as gm1_GENGO"
        sql &= ", gm1.SDATE as gm1_SDATE"
        sql &= ", gm2.GENGO as gm2_GENGO"
        sql &= ", gm2.SDATE as gm2_SDATE"
        sql &= ", gm3.GENGO as gm3_GENGO"
        sql &= ", gm3.SDATE as gm3_SDATE"

        Dim stuki As Date
        ' This is the same rule as in the other method: three months back for insurer 0, 999 or
        ' 1..299, two months back otherwise. Changing only one copy would make the two reports
        ' compute stuki differently for the same selection.
        stuki = IIf((((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1) And (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299)) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999), DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        sql &= ",'" & stuki & "' as stuki"

        sql &= " from JISY07011 as tb1"
        sql &= " inner join JISY07012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"

        sql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        sql &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        sql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sql &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' Here the DIV filter (01) comes before the insurer test. All the conditions are combined
        ' with AND, so this order gives the same rows as the layout used in the DIV 14 query.
        sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
                 "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" & _
                 " and   tb1.DIV = 01 " & _
                 " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & _
                 " and   " & gikbn1.ToString & " = 0)" & _
                 " or ( (select SEL from 保険者マスタ where " & _
                 " TCD = tb1.TCD " & _
                 " and  HCD = tb1.HCD)  = 1 " & _
                 " and   " & gikbn1.ToString & "= 1))" & _
                 "  and  tb1.HCD between 300 and 887"

        ' Same ascending HCD order as the other report.
        sql &= " order by tb1.hcd"

        sql &= ";"

        Try
            ' The method returns True only when PrintExec succeeds; a False result leaves the
            ' initial False in place.
            If PrintExec("J06012印", sql) Then '印刷実行、失敗なら、Falseを返す
                J06012印_Print = True
            End If

        Catch ex As Exception
            ' The exception is tagged with this report's name so a caller can tell which of the
            ' two prints failed.
            Throw New Exception("J06012印" & ex.Message, ex)
        End Try

    End Function
End Class
