' Builds one SQL query over JISY07011 for a single year and prefecture, passes it with the report
' id "J060112Z印" to PrintExec, and returns whether that call succeeded. The query joins the
' insurer master, the prefecture master, a deduplicated status table and three GENGO era lookups.
' It also embeds era-formatted year labels that are computed in VB and inserted as literals. The
' result depends on shared state (gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gikbn1), which must
' be set before the call.
Imports System.Data.OleDb
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page


#Region " 宣言 "


#End Region

    ''' <summary>
    ''' Returns True only when PrintExec returns True. Any other result leaves the initial False.
    ''' </summary>
    Public Function J060112Z印_Print() As Boolean
        Dim RtnCode As Boolean = False
        Dim ssql As String = ""

        '抽出条件設定 
        ssql = "select "
        ' Each tb1 column gets a tb1_ alias so its result name stays distinct from same-named
        ' columns of the joined tables, for example tb1_HCD versus hm1_hcd.
        ssql &= " tb1.NENDO as tb1_NENDO"
        ssql &= ",tb1.TCD as tb1_TCD"
        ssql &= ",tb1.HCD as tb1_HCD"
        ssql &= ",tb1.J2201 as tb1_J2201"
        ssql &= ",tb1.J2205 as tb1_J2205"
        ssql &= ",tb1.J2501 as tb1_J2501"
        ssql &= ",tb1.J2505 as tb1_J2505"
        ssql &= ",tb1.J2801 as tb1_J2801"
        ssql &= ",tb1.J2805 as tb1_J2805"
        ssql &= ",tb1.J204001 as tb1_J204001"
        ssql &= ",tb1.J204002 as tb1_J204002"
        ssql &= ",tb1.J204003 as tb1_J204003"
        ssql &= ",tb1.J204004 as tb1_J204004"
        ssql &= ",tb1.J204005 as tb1_J204005"
        ssql &= ",tb1.J204006 as tb1_J204006"
        ssql &= ",tb1.J204007 as tb1_J204007"
        ssql &= ",tb1.J204008 as tb1_J204008"
        ssql &= ",tb1.J204009 as tb1_J204009"
        ssql &= ",tb1.J204101 as tb1_J204101"
        ssql &= ",tb1.J204102 as tb1_J204102"
        ssql &= ",tb1.J204103 as tb1_J204103"
        ssql &= ",tb1.J204104 as tb1_J204104"
        ssql &= ",tb1.J204105 as tb1_J204105"
        ssql &= ",tb1.J204106 as tb1_J204106"
        ssql &= ",tb1.J204107 as tb1_J204107"
        ssql &= ",tb1.J204108 as tb1_J204108"
        ssql &= ",tb1.J204109 as tb1_J204109"
        ssql &= ",tb1.J204401 as tb1_J204401"
        ssql &= ",tb1.J204402 as tb1_J204402"
        ssql &= ",tb1.J204403 as tb1_J204403"
        ssql &= ",tb1.J204404 as tb1_J204404"
        ssql &= ",tb1.J204405 as tb1_J204405"
        ssql &= ",tb1.J204406 as tb1_J204406"
        ssql &= ",tb1.J204407 as tb1_J204407"
        ssql &= ",tb1.J204408 as tb1_J204408"
        ssql &= ",tb1.J204409 as tb1_J204409"
        ssql &= ",tb1.J204501 as tb1_J204501"
        ssql &= ",tb1.J204502 as tb1_J204502"
        ssql &= ",tb1.J204503 as tb1_J204503"
        ssql &= ",tb1.J204504 as tb1_J204504"
        ssql &= ",tb1.J204505 as tb1_J204505"
        ssql &= ",tb1.J204506 as tb1_J204506"
        ssql &= ",tb1.J204507 as tb1_J204507"
        ssql &= ",tb1.J204508 as tb1_J204508"
        ssql &= ",tb1.J204509 as tb1_J204509"
        ssql &= ",tb1.J234101 as tb1_J234101"
        ssql &= ",tb1.J234102 as tb1_J234102"
        ssql &= ",tb1.J234103 as tb1_J234103"
        ssql &= ",tb1.J234104 as tb1_J234104"
        ssql &= ",tb1.J234105 as tb1_J234105"
        ssql &= ",tb1.J234106 as tb1_J234106"
        ssql &= ",tb1.J234107 as tb1_J234107"
        ssql &= ",tb1.J234108 as tb1_J234108"
        ssql &= ",tb1.J234109 as tb1_J234109"
        ssql &= ",tb1.J234501 as tb1_J234501"
        ssql &= ",tb1.J234502 as tb1_J234502"
        ssql &= ",tb1.J234503 as tb1_J234503"
        ssql &= ",tb1.J234504 as tb1_J234504"
        ssql &= ",tb1.J234505 as tb1_J234505"
        ssql &= ",tb1.J234506 as tb1_J234506"
        ssql &= ",tb1.J234507 as tb1_J234507"
        ssql &= ",tb1.J234508 as tb1_J234508"
        ssql &= ",tb1.J234509 as tb1_J234509"
        ssql &= ",tb1.J264101 as tb1_J264101"
        ssql &= ",tb1.J264102 as tb1_J264102"
        ssql &= ",tb1.J264103 as tb1_J264103"
        ssql &= ",tb1.J264104 as tb1_J264104"
        ssql &= ",tb1.J264105 as tb1_J264105"
        ssql &= ",tb1.J264106 as tb1_J264106"
        ssql &= ",tb1.J264107 as tb1_J264107"
        ssql &= ",tb1.J264108 as tb1_J264108"
        ssql &= ",tb1.J264109 as tb1_J264109"
        ssql &= ",tb1.J264501 as tb1_J264501"
        ssql &= ",tb1.J264502 as tb1_J264502"
        ssql &= ",tb1.J264503 as tb1_J264503"
        ssql &= ",tb1.J264504 as tb1_J264504"
        ssql &= ",tb1.J264505 as tb1_J264505"
        ssql &= ",tb1.J264506 as tb1_J264506"
        ssql &= ",tb1.J264507 as tb1_J264507"
        ssql &= ",tb1.J264508 as tb1_J264508"
        ssql &= ",tb1.J264509 as tb1_J264509"

        ' This correlated subquery yields the same insurer name as the hm1 join below. It gives
        ' null when no master row matches TCD and HCD.
        ssql &= ",(select HNM from 保険者マスタ where "
        ssql &= " TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"

        ' Era labels are computed client-side by cm.GetWarekiR with spaces stripped, then quoted
        ' into the SQL. Wareki1–5 are the years after gﾈﾝﾄﾞ and Wareki01–05 the years before. For
        ' example, DateAdd("yyyy", -2, gﾈﾝﾄﾞ) moves the date back two calendar years.
        ssql &= ",'" & cm.GetWarekiR(gﾈﾝﾄﾞ & "").Replace(" ", "") & "' as Wareki"
        ssql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        ssql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        ssql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        ssql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        ssql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        ssql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        ssql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        ssql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        ssql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        ssql &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        ssql &= ", hm1.TNM as hm1_TNM"
        ssql &= ", hm1.HNM as hm1_HNM"
        ssql &= ", tm1.TNM as tm1_TNM"
        ' A positive oldhcd replaces hcd in the output. FM000 zero-pads to three digits without a
        ' leading sign space, so 45 becomes "045".
        ssql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ssql &= ", jm1.印刷F as jm1_印刷F"
        ssql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is returned as text in 24-hour HH:MI:SS form.
        ssql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ssql &= ", gm1.GENGO as gm1_GENGO"
        ssql &= ", gm1.SDATE as gm1_SDATE"
        ssql &= ", gm2.GENGO as gm2_GENGO"
        ssql &= ", gm2.SDATE as gm2_SDATE"
        ssql &= ", gm3.GENGO as gm3_GENGO"
        ssql &= ", gm3.SDATE as gm3_SDATE"
        ' VB's And binds tighter than Or, so the test reads (1–299) or 0 or 999. Those numbers
        ' shift gﾈﾝｹﾞﾂ back three months and all others back two. For example, insurer 350 with
        ' gﾈﾝｹﾞﾂ 2020-06-01 gives 2020-04-01.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki is turned into text by the default Date conversion, so the literal's format
        ' follows the current culture.
        ssql &= ",'" & stuki & "' as stuki"

        ssql &= " from JISY07011 as tb1"
        ssql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"

        ssql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column makes this subquery behave like DISTINCT, so identical
        ' status rows do not duplicate tb1 rows. Rows that differ in 印刷F or the check date/time
        ' still each match. Placing DIV='J' in the join condition keeps tb1 rows that have no
        ' status.
        ssql &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' SDATE and EDATE are compared as fixed-width yyyyMMdd strings, so lexical order matches
        ' date order. gm1 covers gﾈﾝﾄﾞ, gm2 covers gﾈﾝｹﾞﾂ and gm3 covers stuki. Any date with no
        ' matching era range gives null era columns.
        ssql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ssql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ssql &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' With gikbn1 = 0, only insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is selected. With gikbn1 = 1, every insurer
        ' in the prefecture whose master SEL is 1 is selected. Any other gikbn1 value matches no
        ' rows.
        ssql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   (" & "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "   and    " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD   and   HCD = tb1.HCD)  = 1   and    " & gikbn1.ToString() & "= 1)) "

        ' Combined with the gikbn1 = 0 branch, an insurer number outside 300–887 returns no rows.
        ssql &= "  and   tb1.HCD between 300 and 887   and    tb1.DIV = 07"

        ' The output is ordered by insurer code.
        ssql &= " ORDER BY tb1.hcd "

        ssql &= ";"

        Try
            If PrintExec("J060112Z印", ssql) = True Then
                RtnCode = True
            End If
        Catch ex As Exception
            ' The original exception is kept as the inner exception. The message is prefixed with
            ' the report id with no separator.
            Throw New Exception("J060112Z印" & ex.Message, ex)
        End Try

        Return RtnCode
    End Function

End Class
