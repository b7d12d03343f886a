' Builds one SQL query for report J060123印 and hands it to PrintExec together with the report
' name. The query joins JISY07011 and JISY07012 rows for one year and prefecture. It adds insurer,
' prefecture, print-status and era lookups, and era-formatted year labels that are computed here
' in code. Its inputs come from shared values gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gikbn1
' and the helper cm, so these must be set before the call. The Boolean result only reports whether
' PrintExec returned True.
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms
Imports System.Web.UI.WebControls
Imports iTextSharp.text.pdf
Imports iTextSharp.text

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

#Region "共通変数"
#End Region

#Region "クラス＆共通関数"
#End Region

    ''' <summary>
    ''' Returns False unless PrintExec returns True. Any exception from building or printing is
    ''' rethrown with the report name at the front of its message.
    ''' </summary>
    Public Function J060123印_Print() As Boolean
        Dim R As Boolean = False
        Dim strSQL As String = ""

        ' Each column is aliased with the prefix of its source table, so columns from tb1 and tb2
        ' keep distinct names in the result set. Renaming an alias changes the column name that
        ' the printing step receives.
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.J2021 as tb1_J2021"
        strSQL = strSQL & ",tb1.J2031 as tb1_J2031"
        strSQL = strSQL & ",tb1.J2201 as tb1_J2201"
        strSQL = strSQL & ",tb1.J2211 as tb1_J2211"
        strSQL = strSQL & ",tb1.J2205 as tb1_J2205"
        strSQL = strSQL & ",tb1.J2215 as tb1_J2215"
        strSQL = strSQL & ",tb1.J2511 as tb1_J2511"
        strSQL = strSQL & ",tb1.J2515 as tb1_J2515"
        strSQL = strSQL & ",tb1.J2321 as tb1_J2321"
        strSQL = strSQL & ",tb1.J2331 as tb1_J2331"
        strSQL = strSQL & ",tb1.J2501 as tb1_J2501"
        strSQL = strSQL & ",tb1.J2505 as tb1_J2505"
        strSQL = strSQL & ",tb1.J2621 as tb1_J2621"
        strSQL = strSQL & ",tb1.J2631 as tb1_J2631"
        strSQL = strSQL & ",tb1.J2801 as tb1_J2801"
        strSQL = strSQL & ",tb1.J2805 as tb1_J2805"
        strSQL = strSQL & ",tb1.J2811 as tb1_J2811"
        strSQL = strSQL & ",tb1.J2815 as tb1_J2815"
        strSQL = strSQL & ",tb1.J204001 as tb1_J204001"
        strSQL = strSQL & ",tb1.J204002 as tb1_J204002"
        strSQL = strSQL & ",tb1.J204003 as tb1_J204003"
        strSQL = strSQL & ",tb1.J204004 as tb1_J204004"
        strSQL = strSQL & ",tb1.J204005 as tb1_J204005"
        strSQL = strSQL & ",tb1.J204006 as tb1_J204006"
        strSQL = strSQL & ",tb1.J204007 as tb1_J204007"
        strSQL = strSQL & ",tb1.J204101 as tb1_J204101"
        strSQL = strSQL & ",tb1.J204102 as tb1_J204102"
        strSQL = strSQL & ",tb1.J204103 as tb1_J204103"
        strSQL = strSQL & ",tb1.J204104 as tb1_J204104"
        strSQL = strSQL & ",tb1.J204105 as tb1_J204105"
        strSQL = strSQL & ",tb1.J204106 as tb1_J204106"
        strSQL = strSQL & ",tb1.J204107 as tb1_J204107"
        strSQL = strSQL & ",tb1.J204401 as tb1_J204401"
        strSQL = strSQL & ",tb1.J204402 as tb1_J204402"
        strSQL = strSQL & ",tb1.J204403 as tb1_J204403"
        strSQL = strSQL & ",tb1.J204404 as tb1_J204404"
        strSQL = strSQL & ",tb1.J204405 as tb1_J204405"
        strSQL = strSQL & ",tb1.J204406 as tb1_J204406"
        strSQL = strSQL & ",tb1.J204407 as tb1_J204407"
        strSQL = strSQL & ",tb1.J204501 as tb1_J204501"
        strSQL = strSQL & ",tb1.J204502 as tb1_J204502"
        strSQL = strSQL & ",tb1.J204503 as tb1_J204503"
        strSQL = strSQL & ",tb1.J204504 as tb1_J204504"
        strSQL = strSQL & ",tb1.J204505 as tb1_J204505"
        strSQL = strSQL & ",tb1.J204506 as tb1_J204506"
        strSQL = strSQL & ",tb1.J204507 as tb1_J204507"

        ' The J2341 and J2345 groups each run through suffixes 01 to 07, giving 14 columns here.
        ' The same layout repeats for J2641/J2645 below and for the matching J3 columns of tb2.
        strSQL = strSQL & ",tb1.J234101 as tb1_J234101"
        strSQL = strSQL & ",tb1.J234102 as tb1_J234102"
        strSQL = strSQL & ",tb1.J234103 as tb1_J234103"
        strSQL = strSQL & ",tb1.J234104 as tb1_J234104"
        strSQL = strSQL & ",tb1.J234105 as tb1_J234105"
        strSQL = strSQL & ",tb1.J234106 as tb1_J234106"
        strSQL = strSQL & ",tb1.J234107 as tb1_J234107"
        strSQL = strSQL & ",tb1.J234501 as tb1_J234501"
        strSQL = strSQL & ",tb1.J234502 as tb1_J234502"
        strSQL = strSQL & ",tb1.J234503 as tb1_J234503"
        strSQL = strSQL & ",tb1.J234504 as tb1_J234504"
        strSQL = strSQL & ",tb1.J234505 as tb1_J234505"
        strSQL = strSQL & ",tb1.J234506 as tb1_J234506"
        strSQL = strSQL & ",tb1.J234507 as tb1_J234507"

        strSQL = strSQL & ",tb1.J264101 as tb1_J264101"
        strSQL = strSQL & ",tb1.J264102 as tb1_J264102"
        strSQL = strSQL & ",tb1.J264103 as tb1_J264103"
        strSQL = strSQL & ",tb1.J264104 as tb1_J264104"
        strSQL = strSQL & ",tb1.J264105 as tb1_J264105"
        strSQL = strSQL & ",tb1.J264106 as tb1_J264106"
        strSQL = strSQL & ",tb1.J264107 as tb1_J264107"
        strSQL = strSQL & ",tb1.J264501 as tb1_J264501"
        strSQL = strSQL & ",tb1.J264502 as tb1_J264502"
        strSQL = strSQL & ",tb1.J264503 as tb1_J264503"
        strSQL = strSQL & ",tb1.J264504 as tb1_J264504"
        strSQL = strSQL & ",tb1.J264505 as tb1_J264505"
        strSQL = strSQL & ",tb1.J264506 as tb1_J264506"
        strSQL = strSQL & ",tb1.J264507 as tb1_J264507"

        ' From here the columns come from tb2. They include J2191, J2491 and J2791, which start
        ' with J2 but are still read from tb2, not tb1.
        strSQL = strSQL & ",tb2.J3021 as tb2_J3021"
        strSQL = strSQL & ",tb2.J3031 as tb2_J3031"
        strSQL = strSQL & ",tb2.J3201 as tb2_J3201"
        strSQL = strSQL & ",tb2.J2191 as tb2_J2191"
        strSQL = strSQL & ",tb2.J3191 as tb2_J3191"
        strSQL = strSQL & ",tb2.J5191 as tb2_J5191"
        strSQL = strSQL & ",tb2.J3331 as tb2_J3331"
        strSQL = strSQL & ",tb2.J3321 as tb2_J3321"
        strSQL = strSQL & ",tb2.J3205 as tb2_J3205"
        strSQL = strSQL & ",tb2.J3501 as tb2_J3501"
        strSQL = strSQL & ",tb2.J3505 as tb2_J3505"
        strSQL = strSQL & ",tb2.J3211 as tb2_J3211"
        strSQL = strSQL & ",tb2.J3215 as tb2_J3215"
        strSQL = strSQL & ",tb2.J3511 as tb2_J3511"
        strSQL = strSQL & ",tb2.J3515 as tb2_J3515"
        strSQL = strSQL & ",tb2.J5211 as tb2_J5211"
        strSQL = strSQL & ",tb2.J5215 as tb2_J5215"
        strSQL = strSQL & ",tb2.J5515 as tb2_J5515"
        strSQL = strSQL & ",tb2.J5511 as tb2_J5511"
        strSQL = strSQL & ",tb2.J2491 as tb2_J2491"
        strSQL = strSQL & ",tb2.J3491 as tb2_J3491"
        strSQL = strSQL & ",tb2.J5491 as tb2_J5491"
        strSQL = strSQL & ",tb2.J3621 as tb2_J3621"
        strSQL = strSQL & ",tb2.J3631 as tb2_J3631"
        strSQL = strSQL & ",tb2.J3801 as tb2_J3801"
        strSQL = strSQL & ",tb2.J3805 as tb2_J3805"
        strSQL = strSQL & ",tb2.J3811 as tb2_J3811"
        strSQL = strSQL & ",tb2.J3815 as tb2_J3815"
        strSQL = strSQL & ",tb2.J5811 as tb2_J5811"
        strSQL = strSQL & ",tb2.J5815 as tb2_J5815"
        strSQL = strSQL & ",tb2.J2791 as tb2_J2791"
        strSQL = strSQL & ",tb2.J3791 as tb2_J3791"
        strSQL = strSQL & ",tb2.J5791 as tb2_J5791"
        strSQL = strSQL & ",tb2.J304001 as tb2_J304001"
        strSQL = strSQL & ",tb2.J304002 as tb2_J304002"
        strSQL = strSQL & ",tb2.J304003 as tb2_J304003"
        strSQL = strSQL & ",tb2.J304004 as tb2_J304004"
        strSQL = strSQL & ",tb2.J304005 as tb2_J304005"
        strSQL = strSQL & ",tb2.J304006 as tb2_J304006"
        strSQL = strSQL & ",tb2.J304007 as tb2_J304007"
        strSQL = strSQL & ",tb2.J304101 as tb2_J304101"
        strSQL = strSQL & ",tb2.J304102 as tb2_J304102"
        strSQL = strSQL & ",tb2.J304103 as tb2_J304103"
        strSQL = strSQL & ",tb2.J304104 as tb2_J304104"
        strSQL = strSQL & ",tb2.J304105 as tb2_J304105"
        strSQL = strSQL & ",tb2.J304106 as tb2_J304106"
        strSQL = strSQL & ",tb2.J304107 as tb2_J304107"
        strSQL = strSQL & ",tb2.J304401 as tb2_J304401"
        strSQL = strSQL & ",tb2.J304402 as tb2_J304402"
        strSQL = strSQL & ",tb2.J304403 as tb2_J304403"
        strSQL = strSQL & ",tb2.J304404 as tb2_J304404"
        strSQL = strSQL & ",tb2.J304405 as tb2_J304405"
        strSQL = strSQL & ",tb2.J304406 as tb2_J304406"
        strSQL = strSQL & ",tb2.J304407 as tb2_J304407"
        strSQL = strSQL & ",tb2.J304501 as tb2_J304501"
        strSQL = strSQL & ",tb2.J304502 as tb2_J304502"
        strSQL = strSQL & ",tb2.J304503 as tb2_J304503"
        strSQL = strSQL & ",tb2.J304504 as tb2_J304504"
        strSQL = strSQL & ",tb2.J304505 as tb2_J304505"
        strSQL = strSQL & ",tb2.J304506 as tb2_J304506"
        strSQL = strSQL & ",tb2.J304507 as tb2_J304507"

        strSQL = strSQL & ",tb2.J334101 as tb2_J334101"
        strSQL = strSQL & ",tb2.J334102 as tb2_J334102"
        strSQL = strSQL & ",tb2.J334103 as tb2_J334103"
        strSQL = strSQL & ",tb2.J334104 as tb2_J334104"
        strSQL = strSQL & ",tb2.J334105 as tb2_J334105"
        strSQL = strSQL & ",tb2.J334106 as tb2_J334106"
        strSQL = strSQL & ",tb2.J334107 as tb2_J334107"
        strSQL = strSQL & ",tb2.J334501 as tb2_J334501"
        strSQL = strSQL & ",tb2.J334502 as tb2_J334502"
        strSQL = strSQL & ",tb2.J334503 as tb2_J334503"
        strSQL = strSQL & ",tb2.J334504 as tb2_J334504"
        strSQL = strSQL & ",tb2.J334505 as tb2_J334505"
        strSQL = strSQL & ",tb2.J334506 as tb2_J334506"
        strSQL = strSQL & ",tb2.J334507 as tb2_J334507"

        strSQL = strSQL & ",tb2.J364101 as tb2_J364101"
        strSQL = strSQL & ",tb2.J364102 as tb2_J364102"
        strSQL = strSQL & ",tb2.J364103 as tb2_J364103"
        strSQL = strSQL & ",tb2.J364104 as tb2_J364104"
        strSQL = strSQL & ",tb2.J364105 as tb2_J364105"
        strSQL = strSQL & ",tb2.J364106 as tb2_J364106"
        strSQL = strSQL & ",tb2.J364107 as tb2_J364107"
        strSQL = strSQL & ",tb2.J364501 as tb2_J364501"
        strSQL = strSQL & ",tb2.J364502 as tb2_J364502"
        strSQL = strSQL & ",tb2.J364503 as tb2_J364503"
        strSQL = strSQL & ",tb2.J364504 as tb2_J364504"
        strSQL = strSQL & ",tb2.J364505 as tb2_J364505"
        strSQL = strSQL & ",tb2.J364506 as tb2_J364506"
        strSQL = strSQL & ",tb2.J364507 as tb2_J364507"

        '保険者名
        strSQL = strSQL & ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"

        '作成基準日年月日yyyyMMdd
        strSQL = strSQL & ",'" & cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' Wareki holds gﾈﾝﾄﾞ's own year. Wareki1 to Wareki5 move forward 1 to 5 years and Wareki01
        ' to Wareki05 move back 1 to 5 years. Each value is formatted by cm.GetWarekiR with its
        ' spaces removed and inserted as a quoted literal, so every row carries the same eleven
        ' labels.
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        ' hm1 and tm1 are left joins, so when the insurer or prefecture master has no match these
        ' names come back null and the row is still kept.
        strSQL = strSQL & ", hm1.TNM as hm1_TNM"
        strSQL = strSQL & ", hm1.HNM as hm1_HNM"
        strSQL = strSQL & ", tm1.TNM as tm1_TNM"
        ' Shows oldhcd when it is above zero and hcd otherwise, as three zero-padded digits with
        ' no leading blank. For example, oldhcd 0 and hcd 45 give "045", and oldhcd 12 gives
        ' "012".
        strSQL = strSQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        ' jm1 supplies print flag and check date/time for the row's key. The time is formatted as
        ' 24-hour HH:MI:SS text.
        strSQL = strSQL & ", jm1.印刷F as jm1_印刷F"
        strSQL = strSQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL = strSQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1, gm2 and gm3 give the era name and era start date covering gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and dt
        ' respectively. Each lookup is matched by the date-range joins below.
        strSQL = strSQL & ", gm1.GENGO as gm1_GENGO"
        strSQL = strSQL & ", gm1.SDATE as gm1_SDATE"
        strSQL = strSQL & ", gm2.GENGO as gm2_GENGO"
        strSQL = strSQL & ", gm2.SDATE as gm2_SDATE"
        strSQL = strSQL & ", gm3.GENGO as gm3_GENGO"
        strSQL = strSQL & ", gm3.SDATE as gm3_SDATE"

        Dim dt As Date
        ' In VB, And binds tighter than Or, so the test reads (1..299) Or 0 Or 999. For those
        ' insurer numbers dt is three months before gﾈﾝｹﾞﾂ, and for any other number it is two
        ' months before. For example, with gﾈﾝｹﾞﾂ in month 6, insurer 150 gives month 3 and
        ' insurer 500 gives month 4. The test uses the selected insurer number, not each row's
        ' HCD.
        dt = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        '表示期間
        strSQL = strSQL & ",'" & dt & "' as stuki"

        ' The inner join drops any tb1 row with no tb2 row matching on all four keys, NENDO, TCD,
        ' HCD and DIV.
        strSQL = strSQL & " from JISY07011 as tb1"
        strSQL = strSQL & " inner join JISY07012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"
        strSQL = strSQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL = strSQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column makes the subquery distinct. If the status table holds
        ' more than one distinct flag/date/time combination for a key, the report row appears once
        ' per combination. The join requires jm1.DIV to be 'J' rather than equal to tb1.DIV.
        strSQL = strSQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' Era ranges are matched by comparing fixed-width yyyyMMdd strings, which sort in date
        ' order. A date outside every range leaves that era's columns null, and overlapping ranges
        ' would multiply rows.
        strSQL = strSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm3 on gm3.SDATE <= '" & dt.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & dt.ToString("yyyyMMdd") & "'"

        ' NENDO is compared to gﾈﾝﾄﾞ in VB's default Date text form, not the yyyyMMdd form used
        ' for the era joins.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL & "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' When gikbn1 is 0, only the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is selected. When it is 1, every
        ' insurer in the prefecture whose master row has SEL = 1 is selected. Any other gikbn1
        ' value matches no rows. The SEL subquery must return at most one row per TCD/HCD, or the
        ' database raises an error.
        strSQL = strSQL & "   and   ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "   and    " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD   and   HCD = tb1.HCD)  = 1   and    " & gikbn1.ToString() & "= 1))"
        ' Whichever branch above applies, only HCD 300 to 887 with DIV 11 pass. With gikbn1 = 0,
        ' an insurer number outside 300 to 887 therefore yields no rows.
        strSQL = strSQL & "   and   tb1.HCD between 300 and 887"
        strSQL = strSQL & "   and   tb1.DIV = 11"
        ' Ordering by hcd makes insurers appear in ascending number order in the output.
        strSQL = strSQL & " ORDER BY tb1.hcd "

        strSQL = strSQL & ";"

        Try
            ' The report name and the finished SQL text go to PrintExec. R becomes True only on an
            ' explicit True result.
            If PrintExec("J060123印", strSQL) = True Then
                R = True
            End If
        Catch ex As Exception
            ' The report name is joined directly to the original message with no separator, and
            ' the original exception is kept as InnerException.
            Throw New Exception("J060123印" & ex.Message, ex)
        End Try

        ' Returns False when PrintExec returns anything other than True without throwing.
        Return R

    End Function

End Class
