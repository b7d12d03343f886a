' Builds one SELECT statement per report and passes it, with the report name, to PrintExec; each
' function returns True only when that call returns True. The three functions read different
' tables, all aliased tb1. They share the same joins to 保険者マスタ, 都道府県ﾏｽﾀ, a grouped 状況F subquery
' and GENGO, and the same WHERE filter. Every filter and date value comes from gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gikbn1, which are spliced into the SQL text as literals, so
' they must hold the intended values before any function is called. An exception from PrintExec is
' rethrown with the report name prefixed to its message.
Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    '----------------------------------------------------------------------------
    '事務用依頼書印刷
    '返り値:true:印刷完了  False:処理中
    '-----------------------------------------------------------------------------
    Public Function JK45B印_Print() As Boolean
        ' Starts as False, so any path that does not get True from PrintExec returns False, which
        ' the header comment reads as still processing.
        JK45B印_Print = False
        Dim strSQL As String = ""
        strSQL = "select "
        strSQL &= " tb1.J0031 as tb1_J0031"
        strSQL &= ",tb1.J0032 as tb1_J0032"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.J0011 as tb1_J0011"
        strSQL &= ",tb1.J0012 as tb1_J0012"
        strSQL &= ",tb1.J0051 as tb1_J0051"
        strSQL &= ",tb1.J0052 as tb1_J0052"
        strSQL &= ",tb1.J0061 as tb1_J0061"
        strSQL &= ",tb1.J0062 as tb1_J0062"
        strSQL &= ",tb1.J0071 as tb1_J0071"
        strSQL &= ",tb1.J0072 as tb1_J0072"
        strSQL &= ",tb1.J0091 as tb1_J0091"
        strSQL &= ",tb1.J0092 as tb1_J0092"
        strSQL &= ",tb1.J0111 as tb1_J0111"
        strSQL &= ",tb1.J0112 as tb1_J0112"
        strSQL &= ",tb1.J0121 as tb1_J0121"
        strSQL &= ",tb1.J0122 as tb1_J0122"
        ' These scalar subqueries use the same TCD/HCD key as the hm1 join, but expose the name
        ' and DIV under the plain aliases HNAME and DIV; both are null when the insurer has no
        ' master row.
        strSQL &= ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        strSQL &= ",(select DIV from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as DIV"
        ' GetWareki runs once in VB, not per row; spaces are stripped and the result is embedded
        ' as a quoted constant, so every row carries the same text. Wareki1..5 use gﾈﾝﾄﾞ shifted
        ' forward 1..5 years and Wareki01..05 shifted back; e.g. from 2020-04-01, Wareki3 comes
        ' from 2023-04-01 and Wareki02 from 2018-04-01.
        strSQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        strSQL &= ", hm1.TNM as hm1_TNM"
        strSQL &= ", hm1.HNM as hm1_HNM"
        strSQL &= ", tm1.TNM as tm1_TNM"
        ' Gives a three-digit code that prefers oldhcd when it is positive: oldhcd 5 gives "005";
        ' oldhcd 0 or null falls to the else branch, so hcd 312 gives "312".
        strSQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL &= ", jm1.印刷F as jm1_印刷F"
        strSQL &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is formatted on a 24-hour clock, so 13:05:09 prints as "13:05:09", not as
        ' a 1 pm form.
        strSQL &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSQL &= ", gm1.GENGO as gm1_GENGO"
        strSQL &= ", gm1.SDATE as gm1_SDATE"
        strSQL &= ", gm2.GENGO as gm2_GENGO"
        strSQL &= ", gm2.SDATE as gm2_SDATE"
        strSQL &= ", gm3.GENGO as gm3_GENGO"
        strSQL &= ", gm3.SDATE as gm3_SDATE"
        ' And binds tighter than Or, so the test is (1 to 299) or 0 or 999. Those codes step
        ' gﾈﾝｹﾞﾂ back 3 months and all others 2 months. IIf evaluates both DateAdd calls and its
        ' Object result is converted to Date. Example: gﾈﾝｹﾞﾂ 2024-06-01 with code 150 gives
        ' 2024-03-01; code 400 gives 2024-04-01.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And
                                            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or
                                            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or
                                            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999,
                                           DateAdd("m", -3, gﾈﾝｹﾞﾂ),
                                           DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki is turned into text by VB's default Date-to-String conversion, which follows the
        ' current culture, unlike the explicit yyyyMMdd form used for the gm3 join.
        strSQL &= ",'" & stuki & "' as stuki"
        strSQL &= " from JISK042B as tb1"
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column only merges identical 状況F rows. Rows that differ in
        ' 印刷F or in check date or time stay separate, and each DIV 'J' match repeats its tb1 row.
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' gm1, gm2 and gm3 pick the GENGO row whose SDATE..EDATE range contains gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and
        ' stuki, respectively. Fixed-width yyyyMMdd strings compare in date order. When no range
        ' matches, the GENGO columns are null.
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' gikbn1 selects the mode. With 0, only the HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is printed; with 1,
        ' every insurer whose master SEL is 1 is printed. Any other value matches nothing. Both
        ' modes keep HCD within 300..887 inclusive, so gikbn1 0 with code 150 returns no rows.
        ' NENDO is compared with gﾈﾝﾄﾞ's default string form.
        strSQL &= "  where tb1.NENDO =  '" & (gﾈﾝﾄﾞ) & "'" _
                            & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   " & gikbn1.ToString() & " = 0)" _
                            & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD" _
                            & "  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1))" _
                            & "  and  tb1.HCD between 300 and 887"
        ' Rows reach PrintExec in ascending insurer code order.
        strSQL &= " ORDER BY tb1.hcd "
        strSQL &= ";"
        Try
            ' The report name passed here is the same text used as the prefix in the Catch below.
            If PrintExec("JK45B印", strSQL) = True Then
                JK45B印_Print = True
            End If
        Catch ex As Exception
            ' The name and message are joined with no separator, and the original exception is
            ' kept as the inner exception so its stack trace survives.
            Throw New Exception("JK45B印" & ex.Message, ex)
        End Try
        Return JK45B印_Print
    End Function

    '----------------------------------------------------------------------------
    '事務用依頼書印刷
    '返り値:true:印刷完了  False:処理中
    '-----------------------------------------------------------------------------
    Public Function JK45印_Print() As Boolean
        ' Starts as False, so only a True result from PrintExec changes the return value.
        JK45印_Print = False
        Dim strSQL As String = ""
        strSQL = "select "
        strSQL &= " tb1.J0002 as tb1_J0002"
        strSQL &= ",tb1.J0003 as tb1_J0003"
        strSQL &= ",tb1.J0004 as tb1_J0004"
        strSQL &= ",tb1.J0021 as tb1_J0021"
        strSQL &= ",tb1.J0022 as tb1_J0022"
        strSQL &= ",tb1.J0023 as tb1_J0023"
        strSQL &= ",tb1.J0024 as tb1_J0024"
        strSQL &= ",tb1.J0031 as tb1_J0031"
        strSQL &= ",tb1.J0032 as tb1_J0032"
        strSQL &= ",tb1.J0033 as tb1_J0033"
        strSQL &= ",tb1.J0034 as tb1_J0034"
        strSQL &= ",tb1.J0041 as tb1_J0041"
        strSQL &= ",tb1.J0042 as tb1_J0042"
        strSQL &= ",tb1.J0043 as tb1_J0043"
        strSQL &= ",tb1.J0044 as tb1_J0044"
        strSQL &= ",tb1.J0151 as tb1_J0151"
        strSQL &= ",tb1.J0152 as tb1_J0152"
        strSQL &= ",tb1.J0153 as tb1_J0153"
        strSQL &= ",tb1.J0154 as tb1_J0154"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.J0011 as tb1_J0011"
        strSQL &= ",tb1.J0012 as tb1_J0012"
        strSQL &= ",tb1.J0013 as tb1_J0013"
        strSQL &= ",tb1.J0014 as tb1_J0014"
        strSQL &= ",tb1.J0081 as tb1_J0081"
        strSQL &= ",tb1.J0082 as tb1_J0082"
        strSQL &= ",tb1.J0083 as tb1_J0083"
        strSQL &= ",tb1.J0084 as tb1_J0084"
        strSQL &= ",tb1.J0091 as tb1_J0091"
        strSQL &= ",tb1.J0092 as tb1_J0092"
        strSQL &= ",tb1.J0093 as tb1_J0093"
        strSQL &= ",tb1.J0094 as tb1_J0094"
        strSQL &= ",tb1.J0101 as tb1_J0101"
        strSQL &= ",tb1.J0102 as tb1_J0102"
        strSQL &= ",tb1.J0103 as tb1_J0103"
        strSQL &= ",tb1.J0104 as tb1_J0104"
        strSQL &= ",tb1.J0111 as tb1_J0111"
        strSQL &= ",tb1.J0112 as tb1_J0112"
        strSQL &= ",tb1.J0113 as tb1_J0113"
        strSQL &= ",tb1.J0114 as tb1_J0114"
        strSQL &= ",tb1.J0121 as tb1_J0121"
        strSQL &= ",tb1.J0122 as tb1_J0122"
        strSQL &= ",tb1.J0123 as tb1_J0123"
        strSQL &= ",tb1.J0124 as tb1_J0124"
        strSQL &= ",tb1.J0131 as tb1_J0131"
        strSQL &= ",tb1.J0132 as tb1_J0132"
        strSQL &= ",tb1.J0133 as tb1_J0133"
        strSQL &= ",tb1.J0134 as tb1_J0134"
        strSQL &= ",tb1.J0181 as tb1_J0181"
        strSQL &= ",tb1.J0182 as tb1_J0182"
        strSQL &= ",tb1.J0183 as tb1_J0183"
        strSQL &= ",tb1.J0184 as tb1_J0184"
        strSQL &= ",tb1.J0191 as tb1_J0191"
        strSQL &= ",tb1.J0192 as tb1_J0192"
        strSQL &= ",tb1.J0193 as tb1_J0193"
        strSQL &= ",tb1.J0194 as tb1_J0194"
        strSQL &= ",tb1.J0201 as tb1_J0201"
        strSQL &= ",tb1.J0202 as tb1_J0202"
        strSQL &= ",tb1.J0203 as tb1_J0203"
        strSQL &= ",tb1.J0204 as tb1_J0204"
        strSQL &= ",gm10.GENGO as gm10_GENGO"
        ' Computes a year number from J0004's year minus the first four characters of the matching
        ' gm10.SDATE, plus 1, then appends month and day without leading zeros. Example: J0004
        ' 2021-05-03 with SDATE '20190501' gives 2021-2019+1 = 3, which prints as "3年5月3日". When
        ' no gm10 row matches, the result is null.
        strSQL &= ",to_char(to_number(to_char(tb1.J0004,'YYYY'),'9999') - to_number(substr(gm10.SDATE,1,4),'9999') + 1,'FM99年') || to_char(tb1.J0004,'FMMM月FMDD日') as gm10_WAREKI"
        strSQL &= ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        strSQL &= ",(select DIV from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as DIV"
        ' Unlike the other two functions, the base-year Wareki here comes from GetWarekiR, while
        ' the offset years still use GetWareki.
        strSQL &= ",'" & cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        strSQL &= ", hm1.TNM as hm1_TNM"
        strSQL &= ", hm1.HNM as hm1_HNM"
        strSQL &= ", tm1.TNM as tm1_TNM"
        strSQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL &= ", jm1.印刷F as jm1_印刷F"
        strSQL &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSQL &= ", gm1.GENGO as gm1_GENGO"
        strSQL &= ", gm1.SDATE as gm1_SDATE"
        strSQL &= ", gm2.GENGO as gm2_GENGO"
        strSQL &= ", gm2.SDATE as gm2_SDATE"
        strSQL &= ", gm3.GENGO as gm3_GENGO"
        strSQL &= ", gm3.SDATE as gm3_SDATE"
        ' Same stuki rule as JK45B印_Print: codes 1..299, 0 and 999 go back 3 months from gﾈﾝｹﾞﾂ,
        ' and all others go back 2.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And
                                            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or
                                            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or
                                            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999,
                                           DateAdd("m", -3, gﾈﾝｹﾞﾂ),
                                           DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSQL &= ",'" & stuki & "' as stuki"
        ' Reads JISK042 rather than JISK042B and selects a wider set of J columns, but the filter
        ' below is the same.
        strSQL &= " from JISK042 as tb1"
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' gm10 is matched per row on J0004, unlike gm1 to gm3, which are matched on constants
        ' fixed when the SQL is built; it feeds the gm10_GENGO and gm10_WAREKI columns above.
        strSQL &= " left join GENGO As gm10 On gm10.SDATE <= to_char(tb1.J0004, 'YYYYMMDD') AND gm10.EDATE >= to_char(tb1.J0004, 'YYYYMMDD')"
        ' Same two-mode filter as JK45B印_Print: gikbn1 0 selects the single insurer code and 1
        ' selects SEL = 1 insurers, both limited to HCD 300..887.
        strSQL &= "  where tb1.NENDO =  '" & (gﾈﾝﾄﾞ) & "'" _
                            & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   " & gikbn1.ToString() & " = 0)" _
                            & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD" _
                            & "  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1))" _
                            & "  and  tb1.HCD between 300 and 887"
        strSQL &= " ORDER BY tb1.hcd "
        strSQL &= ";"
        Try
            ' PrintExec gets this report's own name; its True result is the only thing that sets
            ' the return value to True.
            If PrintExec("JK45印", strSQL) = True Then
                JK45印_Print = True
            End If
        Catch ex As Exception
            ' The prefix names this report, so a failure in it can be told apart from the other
            ' two printers.
            Throw New Exception("JK45印" & ex.Message, ex)
        End Try
        Return JK45印_Print
    End Function

    '----------------------------------------------------------------------------
    '医療用依頼書印刷
    '返り値:true:印刷完了  False:処理中
    '-----------------------------------------------------------------------------
    Public Function JNB0印2_Print() As Boolean
        ' Starts as False, so only a True result from PrintExec changes the return value.
        JNB0印2_Print = False
        Dim strSQL As String = ""
        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.J0011 as tb1_J0011"
        strSQL &= ",tb1.J0012 as tb1_J0012"
        strSQL &= ",tb1.J0013 as tb1_J0013"
        strSQL &= ",tb1.J0014 as tb1_J0014"
        strSQL &= ",tb1.J0015 as tb1_J0015"
        strSQL &= ",tb1.J0021 as tb1_J0021"
        strSQL &= ",tb1.J0022 as tb1_J0022"
        strSQL &= ",tb1.J0023 as tb1_J0023"
        strSQL &= ",tb1.J0024 as tb1_J0024"
        strSQL &= ",tb1.J0025 as tb1_J0025"
        strSQL &= ",tb1.J0031 as tb1_J0031"
        strSQL &= ",tb1.J0032 as tb1_J0032"
        strSQL &= ",tb1.J0033 as tb1_J0033"
        strSQL &= ",tb1.J0034 as tb1_J0034"
        strSQL &= ",tb1.J0035 as tb1_J0035"
        strSQL &= ",tb1.J0041 as tb1_J0041"
        strSQL &= ",tb1.J0042 as tb1_J0042"
        strSQL &= ",tb1.J0043 as tb1_J0043"
        strSQL &= ",tb1.J0044 as tb1_J0044"
        strSQL &= ",tb1.J0045 as tb1_J0045"
        strSQL &= ",tb1.J0051 as tb1_J0051"
        strSQL &= ",tb1.J0052 as tb1_J0052"
        strSQL &= ",tb1.J0053 as tb1_J0053"
        strSQL &= ",tb1.J0054 as tb1_J0054"
        strSQL &= ",tb1.J0055 as tb1_J0055"
        strSQL &= ",tb1.J0061 as tb1_J0061"
        strSQL &= ",tb1.J0062 as tb1_J0062"
        strSQL &= ",tb1.J0063 as tb1_J0063"
        strSQL &= ",tb1.J0064 as tb1_J0064"
        strSQL &= ",tb1.J0065 as tb1_J0065"
        strSQL &= ",tb1.J0071 as tb1_J0071"
        strSQL &= ",tb1.J0072 as tb1_J0072"
        strSQL &= ",tb1.J0073 as tb1_J0073"
        strSQL &= ",tb1.J0074 as tb1_J0074"
        strSQL &= ",tb1.J0075 as tb1_J0075"
        strSQL &= ",tb1.J0081 as tb1_J0081"
        strSQL &= ",tb1.J0082 as tb1_J0082"
        strSQL &= ",tb1.J0083 as tb1_J0083"
        strSQL &= ",tb1.J0084 as tb1_J0084"
        strSQL &= ",tb1.J0085 as tb1_J0085"
        strSQL &= ",tb1.J0091 as tb1_J0091"
        strSQL &= ",tb1.J0092 as tb1_J0092"
        strSQL &= ",tb1.J0093 as tb1_J0093"
        strSQL &= ",tb1.J0094 as tb1_J0094"
        strSQL &= ",tb1.J0095 as tb1_J0095"
        strSQL &= ",tb1.J0101 as tb1_J0101"
        strSQL &= ",tb1.J0102 as tb1_J0102"
        strSQL &= ",tb1.J0103 as tb1_J0103"
        strSQL &= ",tb1.J0104 as tb1_J0104"
        strSQL &= ",tb1.J0105 as tb1_J0105"
        ' This function exposes the insurer name as HNM rather than HNAME and selects no DIV
        ' subquery column, unlike the two JK45 functions.
        strSQL &= ",(select HNM from 保険者マスタ where  TCD=tb1.TCD and HCD=tb1.HCD) as HNM"
        strSQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        strSQL &= ", hm1.TNM as hm1_TNM"
        strSQL &= ", hm1.HNM as hm1_HNM"
        strSQL &= ", tm1.TNM as tm1_TNM"
        strSQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL &= ", jm1.印刷F as jm1_印刷F"
        strSQL &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSQL &= ", gm1.GENGO as gm1_GENGO"
        strSQL &= ", gm1.SDATE as gm1_SDATE"
        strSQL &= ", gm2.GENGO as gm2_GENGO"
        strSQL &= ", gm2.SDATE as gm2_SDATE"
        strSQL &= ", gm3.GENGO as gm3_GENGO"
        strSQL &= ", gm3.SDATE as gm3_SDATE"
        ' The same 3-month or 2-month step back from gﾈﾝｹﾞﾂ as above, chosen by gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And
                                            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or
                                            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or
                                            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999,
                                           DateAdd("m", -3, gﾈﾝｹﾞﾂ),
                                           DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSQL &= ",'" & stuki & "' as stuki"
        ' Doubling single quotes keeps gskbn1 and gskbn2 inside one SQL string literal; for
        ' example, a heading O'K is emitted as 'O''K'.
        strSQL &= ",'" & Replace(gskbn1, "'", "''") & "' as tb1_見出し"
        strSQL &= ",'" & Replace(gskbn2, "'", "''") & "' as tb1_サブ見出し"
        ' Reads JISNB, with five J columns per group (J0011 to J0105), and adds the two heading
        ' columns above.
        strSQL &= " from JISNB as tb1"
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' Same selection as the other two functions: year, prefecture, and either the single
        ' insurer code or all SEL = 1 insurers, within HCD 300..887.
        strSQL &= "  where tb1.NENDO =  '" & (gﾈﾝﾄﾞ) & "'" _
                            & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                            & "  and   " & gikbn1.ToString() & " = 0)" _
                            & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD" _
                            & "  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1))" _
                            & "  and  tb1.HCD between 300 and 887"
        strSQL &= " order by tb1.hcd"
        strSQL &= ";"
        Try
            ' Report name "JNB0印2" goes to PrintExec together with the assembled statement.
            If PrintExec("JNB0印2", strSQL) = True Then
                JNB0印2_Print = True
            End If
        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the report name is
            ' prefixed directly to its message.
            Throw New Exception("JNB0印2" & ex.Message, ex)
        End Try
        Return JNB0印2_Print
    End Function

End Class
