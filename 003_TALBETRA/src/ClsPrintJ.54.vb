' Four report printers, each building one SELECT for a report name and handing it to PrintExec,
' which receives the report name and the SQL and returns whether printing succeeded. Every query
' joins the JB04001 header rows to the matching JB04002 detail rows for the chosen year and
' prefecture code. It also adds master-table names, a status row from 状況県F, era rows from GENGO
' for three dates, and era label literals computed in VB. The functions share the page-level
' values gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, which must be set before any of them is
' called. They differ only in the DIV filter and in which detail columns they select.
Imports System.Web.UI.WebControls
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports System.DBNull

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page


    ''' <summary>
    '''  JB402印
    ''' </summary>
    Public Function JB402印_Print() As Boolean

        ' The result stays False unless PrintExec returns True. Any exception thrown while
        ' printing is rethrown with the report name prefixed, so the caller never receives a False
        ' caused by an exception.
        JB402印_Print = False
        Dim strSQL As String = ""

        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.JB0012 as tb1_JB0012"
        strSQL &= ",tb1.JB0013 as tb1_JB0013"
        strSQL &= ",tb1.JB0014 as tb1_JB0014"
        strSQL &= ",tb1.JB0015 as tb1_JB0015"
        ' Each measure comes in three suffixed variants, 01, 02 and 03, so this report reads all
        ' three periods from the same detail row.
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

        ' Four era-year labels are computed in VB for the years gﾈﾝﾄﾞ-2, -1, 0 and +1, with spaces
        ' removed. They are embedded as string literals, so every result row carries identical
        ' label values.
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", +1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        strSQL &= ", hm1.TNM as hm1_TNM"
        strSQL &= ", hm1.HNM as hm1_HNM"
        strSQL &= ", tm1.TNM as tm1_TNM"
        ' The displayed insurer code prefers oldhcd when it is positive and otherwise uses hcd. It
        ' is zero-padded to three digits without padding blanks, so hcd 7 becomes "007". It is
        ' NULL when no 保険者マスタ row matches.
        strSQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        ' The print flag and check date and time come from the prefecture-level status row joined
        ' below. The time is formatted as 24-hour text.
        strSQL &= ", jm1.印刷F as jm1_印刷F"
        strSQL &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' gm1, gm2 and gm3 give the era name and start date for gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and stuki
        ' respectively, matching the three GENGO joins further down.
        strSQL &= ", gm1.GENGO as gm1_GENGO"
        strSQL &= ", gm1.SDATE as gm1_SDATE"

        strSQL &= ", gm2.GENGO as gm2_GENGO"
        strSQL &= ", gm2.SDATE as gm2_SDATE"

        strSQL &= ", gm3.GENGO as gm3_GENGO"
        strSQL &= ", gm3.SDATE as gm3_SDATE"

        ' And binds tighter than Or, so the test reads (1..299) Or 0 Or 999. Numbers 150, 0 or 999
        ' take gﾈﾝｹﾞﾂ minus three months, while 300 or 500 take minus two months. IIf evaluates
        ' both DateAdd calls before choosing.
        Dim stuki As DateTime = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' This literal uses the default DateTime-to-string conversion, unlike the yyyyMMdd form
        ' used for stuki in the gm3 join.
        strSQL &= ",'" & stuki & "' as stuki"

        strSQL &= " from JB04001 as tb1"
        ' Inner join: a header row without a detail row whose DIV01 equals its DIV is dropped from
        ' the report.
        strSQL &= " inner join JB04002 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV01"

        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' GROUP BY over every selected column reduces the subquery to distinct rows. It joins only
        ' on year and prefecture with HCD 0 and DIV 'J', so each report row repeats once per
        ' distinct status combination found there.
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"

        ' An era row matches when its SDATE..EDATE range contains the date as yyyyMMdd text, which
        ' compares in date order. If no range matches, the era columns are NULL; if ranges
        ' overlap, rows repeat.
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' NENDO is compared with the default string form of gﾈﾝﾄﾞ, while TCD is compared
        ' numerically. DIV 02 is an unquoted numeric literal, so it equals 2.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and  tb1.DIV = 02"

        ' The sort order is by insurer code within the single year and prefecture.
        strSQL &= " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.HCD ASC"

        strSQL &= ";"
        Try
            ' The report name passed here must match what PrintExec expects for this query's
            ' column aliases.
            If PrintExec("JB402印", strSQL) = True Then
                JB402印_Print = True
            End If
        Catch ex As Exception
            ' The original exception stays as InnerException; only the message gains the report
            ' name.
            Throw New Exception("JB402印" & ex.Message, ex)
        End Try

        Return JB402印_Print
    End Function

    ''' <summary>
    '''  JB403印
    ''' </summary>
    Public Function JB403印_Print() As Boolean

        ' Same flow as JB402印_Print, but this query selects only the 03 variants of the detail
        ' columns and filters DIV 03.
        JB403印_Print = False
        Dim strSQL As String = ""

        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.JB0012 as tb1_JB0012"
        strSQL &= ",tb1.JB0013 as tb1_JB0013"
        strSQL &= ",tb1.JB0014 as tb1_JB0014"
        strSQL &= ",tb1.JB0015 as tb1_JB0015"
        ' Only the third-period count and measures are read; the 01 and 02 variants are not
        ' selected for this report.
        strSQL &= ",tb2.件数03 as tb2_件数03"
        strSQL &= ",tb2.JB001203 as tb2_JB001203"
        strSQL &= ",tb2.JB001303 as tb2_JB001303"
        strSQL &= ",tb2.JB001403 as tb2_JB001403"
        strSQL &= ",tb2.JB001503 as tb2_JB001503"

        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", +1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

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

        ' The same insurer-number rule picks three or two months before gﾈﾝｹﾞﾂ, and it feeds both
        ' the stuki column and the gm3 join.
        Dim stuki As DateTime = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSQL &= ",'" & stuki & "' as stuki"

        strSQL &= " from JB04001 as tb1"
        strSQL &= " inner join JB04002 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV01"

        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"

        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' DIV 03 also selects the detail rows, because the inner join requires DIV01 to equal
        ' tb1.DIV.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and  tb1.DIV = 03"

        strSQL &= " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.HCD ASC"

        strSQL &= ";"
        Try
            If PrintExec("JB403印", strSQL) = True Then
                JB403印_Print = True
            End If
        Catch ex As Exception
            ' On failure the caller sees a message prefixed with JB403印.
            Throw New Exception("JB403印" & ex.Message, ex)
        End Try

        Return JB403印_Print
    End Function

    ''' <summary>
    '''  JB404印
    ''' </summary>
    Public Function JB404印_Print() As Boolean

        ' Same column set and joins as JB402印_Print, with all three suffixed variants selected.
        ' Only the DIV filter (04) and the report name differ.
        JB404印_Print = False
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
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", +1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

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

        Dim stuki As DateTime = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSQL &= ",'" & stuki & "' as stuki"

        strSQL &= " from JB04001 as tb1"
        strSQL &= " inner join JB04002 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV01"

        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"

        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' Numeric DIV 4 picks both the header rows and, through the inner join, the matching
        ' detail rows.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and  tb1.DIV = 04"

        strSQL &= " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.HCD ASC"

        strSQL &= ";"
        Try
            ' The JB404印 name tells PrintExec which layout to apply to this result set.
            If PrintExec("JB404印", strSQL) = True Then
                JB404印_Print = True
            End If
        Catch ex As Exception
            Throw New Exception("JB404印" & ex.Message, ex)
        End Try

        Return JB404印_Print
    End Function

    ''' <summary>
    '''  JB405印
    ''' </summary>
    Public Function JB405印_Print() As Boolean

        ' Same column set as JB403印_Print, reading only the 03 variants. It filters DIV 05 and
        ' prints as JB405印.
        JB405印_Print = False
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
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", +1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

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

        ' The era row in gm3 is looked up for this computed month, so changing the insurer-number
        ' ranges shifts which era gm3 reports.
        Dim stuki As DateTime = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSQL &= ",'" & stuki & "' as stuki"

        strSQL &= " from JB04001 as tb1"
        strSQL &= " inner join JB04002 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV01"

        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"

        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' Numeric DIV 5 selects this report's header and detail rows. Year and prefecture come
        ' from the same shared values as the other reports.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and  tb1.DIV = 05"

        strSQL &= " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.HCD ASC"

        strSQL &= ";"
        Try
            If PrintExec("JB405印", strSQL) = True Then
                JB405印_Print = True
            End If
        Catch ex As Exception
            Throw New Exception("JB405印" & ex.Message, ex)
        End Try

        ' Returns True only when PrintExec reported success for JB405印.
        Return JB405印_Print
    End Function

End Class
