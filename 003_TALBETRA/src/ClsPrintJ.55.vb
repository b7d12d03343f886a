' Five print functions each build one SQL query and pass it, with a report name, to PrintExec,
' returning True only when PrintExec returns True. Every query reads JB04001 rows for one year and
' one prefecture and inner-joins their JB04002 rows. It left-joins names from 保険者マスタ and 都道府県ﾏｽﾀ,
' a status row from 状況県F, and GENGO era rows for three dates. The functions differ only in the
' tb1.DIV value they filter on and in whether tb2's 01 and 02 suffixed columns are selected. All
' read the shared class state gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and cm, so those must be
' set before any call.
Imports Microsoft.Reporting.WebForms
Imports System.Web.UI
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.HttpContext
Imports TALBETRA.ClsCalendar1
Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

#Region "国指導　状況（県用JB）"

#Region "国指導　実施状況（県用）"

#Region "JB406印"
    ''' <summary>
    ''' Builds the DIV 06 query with all three suffixed sets (01, 02, 03) of tb2 count and JB
    ''' columns, then prints it as JB406印; the JB408印 query has the same columns and differs only in
    ''' the DIV filter.
    ''' </summary>
    Public Function JB406印_Print() As Boolean
        ' Stays False unless PrintExec returns True, so a False from PrintExec reaches the caller
        ' as False, while an exception is rethrown rather than returned.
        Dim Bln As Boolean = False
        Dim strSQL As String = ""

        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.JB0012 as tb1_JB0012"
        strSQL &= ",tb1.JB0013 as tb1_JB0013"
        strSQL &= ",tb1.JB0014 as tb1_JB0014"
        strSQL &= ",tb1.JB0015 as tb1_JB0015"
        strSQL &= ",tb2.件数01 as tb2_件数01"
        strSQL &= ",tb2.件数02 as tb2_件数02"
        strSQL &= ",tb2.件数03 as tb2_件数03"
        strSQL &= ",tb2.JB001201 as tb2_JB001201"
        strSQL &= ",tb2.JB001202 as tb2_JB001202"
        strSQL &= ",tb2.JB001203 as tb2_JB001203"
        strSQL &= ",tb2.JB001301 as tb2_JB001301"
        strSQL &= ",tb2.JB001302 as tb2_JB001302"
        strSQL &= ",tb2.JB001303 as tb2_JB001303"
        strSQL &= ",tb2.JB001401 as tb2_JB001401"
        strSQL &= ",tb2.JB001402 as tb2_JB001402"
        strSQL &= ",tb2.JB001403 as tb2_JB001403"
        strSQL &= ",tb2.JB001501 as tb2_JB001501"
        strSQL &= ",tb2.JB001502 as tb2_JB001502"
        strSQL &= ",tb2.JB001503 as tb2_JB001503"
        ' The four era labels are computed in VB for gﾈﾝﾄﾞ shifted by -2, -1, 0 and +1 years, e.g.
        ' 2018, 2019, 2020 and 2021 for a gﾈﾝﾄﾞ in 2020. Spaces are stripped, and each label is
        ' embedded as a string literal, so every row carries the same four values.
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL &= ", hm1.TNM as hm1_TNM"
        strSQL &= ", hm1.HNM as hm1_HNM"
        strSQL &= ", tm1.TNM as tm1_TNM"
        ' Gives a three-digit code that prefers oldhcd when it is above zero: oldhcd 7 gives
        ' '007'. When oldhcd is 0 or null, the comparison is not true and hcd is used, so hcd 12
        ' gives '012'. With no 保険者マスタ match, both are null and so is the result.
        strSQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL &= ", jm1.印刷F as jm1_印刷F"
        strSQL &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is returned as 24-hour text, e.g. 14:05:09, rather than as a time value.
        strSQL &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1, gm2 and gm3 are the GENGO rows whose range covers gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and Wstuki
        ' respectively (see the joins below).
        strSQL &= ", gm1.GENGO as gm1_GENGO"
        strSQL &= ", gm1.SDATE as gm1_SDATE"
        strSQL &= ", gm2.GENGO as gm2_GENGO"
        strSQL &= ", gm2.SDATE as gm2_SDATE"
        strSQL &= ", gm3.GENGO as gm3_GENGO"
        strSQL &= ", gm3.SDATE as gm3_SDATE"
        ' VB's And binds tighter than Or, so the test is (1 to 299) or 0 or 999. Those insurer
        ' numbers move three months back from gﾈﾝｹﾞﾂ, and every other number moves two. With
        ' gﾈﾝｹﾞﾂ = 2024-06-01, number 150 gives 2024-03-01 and number 300 gives 2024-04-01. IIf
        ' evaluates both DateAdd calls and returns Object, which is converted to Date.
        Dim Wstuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Wstuki is embedded through VB's default Date-to-String conversion, whose format follows
        ' the current culture. The gm3 join below formats the same date as yyyyMMdd instead.
        strSQL &= ",'" & Wstuki & "' as stuki"
        strSQL &= " from JB04001 as tb1"
        ' Inner join: a tb1 row is dropped when no JB04002 row has the same NENDO and TCD with
        ' DIV01 equal to tb1.DIV. The tb1 row is repeated once per tb2 row when several match.
        strSQL &= " inner join JB04002 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV01"
        ' Left joins keep every tb1 row even when the insurer or prefecture master row is missing,
        ' leaving those name columns null.
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column collapses exact duplicate status rows. The join is
        ' fixed to HCD 000 and DIV 'J', so the same prefecture-level print flag and check
        ' date/time appear on every output row. Distinct status combinations for the key would
        ' each still multiply the rows.
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        ' Each GENGO join compares SDATE and EDATE with yyyyMMdd text, so those columns must order
        ' correctly in that form. A date outside every range leaves that gm's columns null. Two
        ' ranges covering the same date would duplicate every row.
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & Wstuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & Wstuki.ToString("yyyyMMdd") & "'"
        ' Restricts to the selected year and prefecture. gﾈﾝﾄﾞ is compared through its default
        ' string conversion, not the yyyyMMdd form used above. The DIV literal (06 here) is the
        ' only filter that separates this report's rows from the other four functions.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and  tb1.DIV = 06"
        ' Within the single year and prefecture selected, this leaves insurer code (HCD) as the
        ' effective print order.
        strSQL &= " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.HCD ASC"
        strSQL &= ";"
        Try
            ' The report name given here is also the prefix added to any error message below, so
            ' the two must be kept together when copying a function.
            If PrintExec("JB406印", strSQL) Then
                Bln = True
            End If
        Catch ex As Exception
            ' Prefixes the report name directly onto the message, with no separator, and keeps the
            ' original as InnerException, so a caller can tell which of the five reports failed.
            Throw New Exception("JB406印" & ex.Message, ex)
        End Try
        Return Bln
    End Function
#End Region

#Region "JB407印"
    ''' <summary>
    ''' Same query as JB406印_Print except that only the 03 suffixed tb2 columns are selected and
    ''' rows are filtered to DIV 07; the result is printed as JB407印.
    ''' </summary>
    Public Function JB407印_Print() As Boolean
        Dim Bln As Boolean = False
        Dim strSQL As String = ""

        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.JB0012 as tb1_JB0012"
        strSQL &= ",tb1.JB0013 as tb1_JB0013"
        strSQL &= ",tb1.JB0014 as tb1_JB0014"
        strSQL &= ",tb1.JB0015 as tb1_JB0015"
        ' Only the 03 set of tb2 columns is returned, so the JB407印 layout cannot bind the 01 or
        ' 02 fields that JB406印 receives.
        strSQL &= ",tb2.件数03 as tb2_件数03"
        strSQL &= ",tb2.JB001203 as tb2_JB001203"
        strSQL &= ",tb2.JB001303 as tb2_JB001303"
        strSQL &= ",tb2.JB001403 as tb2_JB001403"
        strSQL &= ",tb2.JB001503 as tb2_JB001503"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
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
        ' Same insurer-number rule as in JB406印_Print (three months back for 0, 999 or 1 to 299,
        ' otherwise two), so a change here has to be repeated in all five functions.
        Dim Wstuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSQL &= ",'" & Wstuki & "' as stuki"
        strSQL &= " from JB04001 as tb1"
        strSQL &= " inner join JB04002 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV01"
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Same prefecture-level status lookup (HCD 000, DIV 'J') as the other four reports, so all
        ' of them show the same print flag and check time.
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & Wstuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & Wstuki.ToString("yyyyMMdd") & "'"
        ' DIV 07 is what separates these rows from those of the other reports built from the same
        ' tables.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and  tb1.DIV = 07"
        strSQL &= " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.HCD ASC"
        strSQL &= ";"
        Try
            If PrintExec("JB407印", strSQL) Then
                Bln = True
            End If
        Catch ex As Exception
            ' Wraps the failure with the JB407印 prefix and keeps the original exception as
            ' InnerException.
            Throw New Exception("JB407印" & ex.Message, ex)
        End Try
        Return Bln
    End Function
#End Region

#Region "JB408印"
    ''' <summary>
    ''' Same column set as JB406印_Print, all three suffixed tb2 sets, with rows filtered to DIV 08;
    ''' the result is printed as JB408印.
    ''' </summary>
    Public Function JB408印_Print() As Boolean
        Dim Bln As Boolean = False
        Dim strSQL As String = ""

        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.JB0012 as tb1_JB0012"
        strSQL &= ",tb1.JB0013 as tb1_JB0013"
        strSQL &= ",tb1.JB0014 as tb1_JB0014"
        strSQL &= ",tb1.JB0015 as tb1_JB0015"
        strSQL &= ",tb2.件数01 as tb2_件数01"
        strSQL &= ",tb2.件数02 as tb2_件数02"
        strSQL &= ",tb2.件数03 as tb2_件数03"
        strSQL &= ",tb2.JB001201 as tb2_JB001201"
        strSQL &= ",tb2.JB001202 as tb2_JB001202"
        strSQL &= ",tb2.JB001203 as tb2_JB001203"
        strSQL &= ",tb2.JB001301 as tb2_JB001301"
        strSQL &= ",tb2.JB001302 as tb2_JB001302"
        strSQL &= ",tb2.JB001303 as tb2_JB001303"
        strSQL &= ",tb2.JB001401 as tb2_JB001401"
        strSQL &= ",tb2.JB001402 as tb2_JB001402"
        strSQL &= ",tb2.JB001403 as tb2_JB001403"
        strSQL &= ",tb2.JB001501 as tb2_JB001501"
        strSQL &= ",tb2.JB001502 as tb2_JB001502"
        strSQL &= ",tb2.JB001503 as tb2_JB001503"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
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
        ' Identical Wstuki rule: with gﾈﾝｹﾞﾂ = 2024-06-01, insurer 999 gives 2024-03-01 and
        ' insurer 500 gives 2024-04-01.
        Dim Wstuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSQL &= ",'" & Wstuki & "' as stuki"
        strSQL &= " from JB04001 as tb1"
        strSQL &= " inner join JB04002 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV01"
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & Wstuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & Wstuki.ToString("yyyyMMdd") & "'"
        ' DIV 08 selects this report's rows, and the inner join's DIV01 condition also picks the
        ' matching JB04002 rows for DIV 08.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and  tb1.DIV = 08"
        strSQL &= " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.HCD ASC"
        strSQL &= ";"
        Try
            If PrintExec("JB408印", strSQL) Then
                Bln = True
            End If
        Catch ex As Exception
            ' Wraps the failure with the JB408印 prefix and keeps the original exception as
            ' InnerException.
            Throw New Exception("JB408印" & ex.Message, ex)
        End Try
        Return Bln
    End Function
#End Region

#Region "JB409印"
    ''' <summary>
    ''' Same narrow column set as JB407印_Print (tb2 03 columns only), with rows filtered to DIV 09;
    ''' the result is printed as JB409印.
    ''' </summary>
    Public Function JB409印_Print() As Boolean
        Dim Bln As Boolean = False
        Dim strSQL As String = ""

        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.JB0012 as tb1_JB0012"
        strSQL &= ",tb1.JB0013 as tb1_JB0013"
        strSQL &= ",tb1.JB0014 as tb1_JB0014"
        strSQL &= ",tb1.JB0015 as tb1_JB0015"
        strSQL &= ",tb2.件数03 as tb2_件数03"
        strSQL &= ",tb2.JB001203 as tb2_JB001203"
        strSQL &= ",tb2.JB001303 as tb2_JB001303"
        strSQL &= ",tb2.JB001403 as tb2_JB001403"
        strSQL &= ",tb2.JB001503 as tb2_JB001503"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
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
        ' Same Wstuki rule as the other functions; gm3 below looks up the era covering this date.
        Dim Wstuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSQL &= ",'" & Wstuki & "' as stuki"
        strSQL &= " from JB04001 as tb1"
        strSQL &= " inner join JB04002 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV01"
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & Wstuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & Wstuki.ToString("yyyyMMdd") & "'"
        ' DIV 09 selects this report's rows, and a tb1 row with no DIV01 = 09 match in JB04002 is
        ' dropped by the inner join.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and  tb1.DIV = 09"
        strSQL &= " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.HCD ASC"
        strSQL &= ";"
        Try
            If PrintExec("JB409印", strSQL) Then
                Bln = True
            End If
        Catch ex As Exception
            ' Wraps the failure with the JB409印 prefix and keeps the original exception as
            ' InnerException.
            Throw New Exception("JB409印" & ex.Message, ex)
        End Try
        Return Bln
    End Function
#End Region

#Region "JB412印"
    ''' <summary>
    ''' Same narrow column set as JB407印_Print, with rows filtered to DIV 12; the result is printed
    ''' as JB412印.
    ''' </summary>
    Public Function JB412印_Print() As Boolean
        Dim Bln As Boolean = False
        Dim strSQL As String = ""

        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.JB0012 as tb1_JB0012"
        strSQL &= ",tb1.JB0013 as tb1_JB0013"
        strSQL &= ",tb1.JB0014 as tb1_JB0014"
        strSQL &= ",tb1.JB0015 as tb1_JB0015"
        strSQL &= ",tb2.件数03 as tb2_件数03"
        strSQL &= ",tb2.JB001203 as tb2_JB001203"
        strSQL &= ",tb2.JB001303 as tb2_JB001303"
        strSQL &= ",tb2.JB001403 as tb2_JB001403"
        strSQL &= ",tb2.JB001503 as tb2_JB001503"
        ' Same four era labels as the other reports: the years of gﾈﾝﾄﾞ minus two, minus one,
        ' itself and plus one, with spaces removed.
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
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
        ' Same Wstuki rule; insurer 0 counts with the 1 to 299 range and moves three months back.
        Dim Wstuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSQL &= ",'" & Wstuki & "' as stuki"
        strSQL &= " from JB04001 as tb1"
        strSQL &= " inner join JB04002 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV01"
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & Wstuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & Wstuki.ToString("yyyyMMdd") & "'"
        ' DIV 12 is this report's division; the year and prefecture conditions are the same as in
        ' the other four queries.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and  tb1.DIV = 12"
        strSQL &= " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.HCD ASC"
        strSQL &= ";"
        Try
            ' True here only means PrintExec reported success for JB412印; a False from it is
            ' returned unchanged.
            If PrintExec("JB412印", strSQL) Then
                Bln = True
            End If
        Catch ex As Exception
            ' Wraps the failure with the JB412印 prefix and keeps the original exception as
            ' InnerException.
            Throw New Exception("JB412印" & ex.Message, ex)
        End Try
        Return Bln
    End Function
#End Region

#End Region

#End Region

End Class
