' Builds one SQL query per report, JB53印 through JB57印, and passes each to PrintExec together with
' its report key. The five functions differ only in their source table pair and in the tb2 columns
' they select. Joins, computed columns, filter and ordering are otherwise identical, so a change
' to one usually needs repeating in all five. None of them sets gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ; they only read them, so those values must be in place before any function is
' called. Each returns PrintExec's result and rethrows any failure with the report key prepended
' to the message.
Imports System.Data.SqlTypes
Imports System.Data.OleDb
Imports Microsoft.Reporting.WebForms
Imports System.Web.UI

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Reads JB05031 rows joined to JB05032 for the current gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and prints
    ''' them as JB53印. It returns True only if PrintExec returns True, and False otherwise.
    ''' </summary>
    Public Function JB53印_Print() As Boolean
        Dim bolRtn As Boolean = False
        Dim strsql As String = ""
        strsql = "select "
        ' Every column is aliased with its table prefix because hm1 and tm1 both have a TNM
        ' column. Without the prefixes, the result would carry two columns with the same name.
        strsql += " tb1.NENDO as tb1_NENDO"
        strsql += ",tb1.TCD as tb1_TCD"
        strsql += ",tb1.JB0002 as tb1_JB0002"
        strsql += ",tb1.JB0011 as tb1_JB0011"
        strsql += ",tb1.JB0012 as tb1_JB0012"
        strsql += ",tb1.JB0013 as tb1_JB0013"
        strsql += ",tb1.JB0010 as tb1_JB0010"
        strsql += ",tb1.JB0014 as tb1_JB0014"
        ' Only this report takes tb2 columns JB001103 to JB001403. JB54印, JB55印 and JB57印 use
        ' JB0911 to JB0914, and JB56印 adds JB1011 to JB1014.
        strsql += ",tb2.JB001103 as tb2_JB001103"
        strsql += ",tb2.JB001203 as tb2_JB001203"
        strsql += ",tb2.JB001303 as tb2_JB001303"
        strsql += ",tb2.JB001403 as tb2_JB001403"

        ' These four lines add constant columns for years -2, -1, 0 and +1 relative to gﾈﾝﾄﾞ. Each
        ' is the output of cm.GetWareki with all spaces removed, wrapped in quotes. Every row
        ' therefore carries the same four values.
        strsql += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strsql += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strsql += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strsql += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        strsql += ", hm1.TNM as hm1_TNM"
        strsql += ", hm1.HNM as hm1_HNM"
        strsql += ", tm1.TNM as tm1_TNM"
        ' Uses oldhcd when it is positive and hcd otherwise, formatted to three digits with no
        ' padding blank. For example, oldhcd 0 and hcd 7 give '007', while oldhcd 12 gives '012'.
        ' When no hm1 row matches, the result is null.
        strsql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strsql += ", jm1.印刷F as jm1_印刷F"
        strsql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strsql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strsql += ", gm1.GENGO as gm1_GENGO"
        strsql += ", gm1.SDATE as gm1_SDATE"
        strsql += ", gm2.GENGO as gm2_GENGO"
        strsql += ", gm2.SDATE as gm2_SDATE"
        strsql += ", gm3.GENGO as gm3_GENGO"
        strsql += ", gm3.SDATE as gm3_SDATE"

        ' The base month steps back three months from gﾈﾝｹﾞﾂ when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 0, 999 or in 1
        ' to 299, and two months otherwise. For example, 150 from a June gives March, while 300
        ' gives April. IIf evaluates both DateAdd calls and returns Object, which is converted
        ' back to Date here.
        Dim stuki As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Embeds stuki through the default Date-to-string conversion, which follows the current
        ' culture. This is not the yyyyMMdd form that the gm3 join uses for the same date.
        strsql += ",'" & stuki & "' as stuki"

        strsql += " from JB05031 as tb1"
        ' The inner join matches only on NENDO and TCD. Each tb1 row is therefore repeated once
        ' for every tb2 row with the same pair, and tb1 rows with no tb2 partner are dropped from
        ' the report.
        strsql += " inner join JB05032 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        strsql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strsql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The GROUP BY over every selected column collapses identical status rows, as DISTINCT
        ' would, so exact duplicates do not multiply report rows. Only rows with HCD 0 and DIV 'J'
        ' are joined. Several differing rows for the same NENDO and TCD would still each produce a
        ' copy of the output row.
        strsql += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        ' The three GENGO joins find the row whose SDATE to EDATE range contains gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and
        ' stuki respectively. The comparison is between yyyyMMdd strings, which order the same as
        ' the dates themselves. If no range covers a date, that join's columns are null; if ranges
        ' overlap, rows multiply.
        strsql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strsql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strsql += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' NENDO is compared against gﾈﾝﾄﾞ's default string form in quotes, while TCD is compared
        ' as an unquoted number. Because both are fixed, every returned row shares one NENDO and
        ' one TCD.
        strsql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strsql += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()

        ' With NENDO and TCD fixed by the filter, the effective row order is JB0002 ascending.
        strsql += " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.JB0002 ASC"

        strsql += ";"

        ' Any exception from PrintExec is rethrown with "JB53印" placed directly before the
        ' original message, and the original is kept as the inner exception.
        Try
            If PrintExec("JB53印", strsql) Then
                bolRtn = True
            End If
        Catch ex As Exception
            Throw New Exception("JB53印" & ex.Message, ex)
        End Try

        ' False here means PrintExec completed but returned False. Failures raise an exception
        ' instead of reaching this line.
        Return bolRtn
    End Function

    ''' <summary>
    ''' Same query shape as JB53印_Print, but it reads the JB05041 and JB05042 pair and prints JB印54
    ''' under the key JB54印.
    ''' </summary>
    Public Function JB54印_Print() As Boolean
        Dim bolRtn As Boolean = False
        Dim strsql As String = ""
        strsql = "select "
        strsql += " tb1.NENDO as tb1_NENDO"
        strsql += ",tb1.TCD as tb1_TCD"
        strsql += ",tb1.JB0002 as tb1_JB0002"
        strsql += ",tb1.JB0011 as tb1_JB0011"
        strsql += ",tb1.JB0012 as tb1_JB0012"
        strsql += ",tb1.JB0013 as tb1_JB0013"
        strsql += ",tb1.JB0010 as tb1_JB0010"
        strsql += ",tb1.JB0014 as tb1_JB0014"
        ' These tb2 columns, JB0911 to JB0914, are the same selection used by JB55印 and JB57印.
        strsql += ",tb2.JB0911 as tb2_JB0911"
        strsql += ",tb2.JB0912 as tb2_JB0912"
        strsql += ",tb2.JB0913 as tb2_JB0913"
        strsql += ",tb2.JB0914 as tb2_JB0914"

        strsql += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strsql += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strsql += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strsql += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        strsql += ", hm1.TNM as hm1_TNM"
        strsql += ", hm1.HNM as hm1_HNM"
        strsql += ", tm1.TNM as tm1_TNM"
        strsql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strsql += ", jm1.印刷F as jm1_印刷F"
        strsql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strsql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strsql += ", gm1.GENGO as gm1_GENGO"
        strsql += ", gm1.SDATE as gm1_SDATE"
        strsql += ", gm2.GENGO as gm2_GENGO"
        strsql += ", gm2.SDATE as gm2_SDATE"
        strsql += ", gm3.GENGO as gm3_GENGO"
        strsql += ", gm3.SDATE as gm3_SDATE"

        ' Applies the same three-or-two month rule as JB53印_Print. For example, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 999
        ' steps back three months, and 500 steps back two.
        Dim stuki As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strsql += ",'" & stuki & "' as stuki"

        strsql += " from JB05041 as tb1"
        ' Each tb1 row pairs with every JB05042 row sharing its NENDO and TCD.
        strsql += " inner join JB05042 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        strsql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strsql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        strsql += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        strsql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strsql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strsql += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        strsql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strsql += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()

        strsql += " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.JB0002 ASC"

        strsql += ";"

        Try
            ' The report key passed to PrintExec, "JB54印", is also the prefix used in the rethrown
            ' message below.
            If PrintExec("JB54印", strsql) Then
                bolRtn = True
            End If
        Catch ex As Exception
            Throw New Exception("JB54印" & ex.Message, ex)
        End Try

        Return bolRtn
    End Function

    ''' <summary>
    ''' Identical to JB54印_Print apart from its source tables, JB05051 and JB05052, and the report
    ''' key JB55印.
    ''' </summary>
    Public Function JB55印_Print() As Boolean
        Dim bolRtn As Boolean = False
        Dim strsql As String = ""
        strsql = "select "
        strsql += " tb1.NENDO as tb1_NENDO"
        strsql += ",tb1.TCD as tb1_TCD"
        strsql += ",tb1.JB0002 as tb1_JB0002"
        strsql += ",tb1.JB0011 as tb1_JB0011"
        strsql += ",tb1.JB0012 as tb1_JB0012"
        strsql += ",tb1.JB0013 as tb1_JB0013"
        strsql += ",tb1.JB0010 as tb1_JB0010"
        strsql += ",tb1.JB0014 as tb1_JB0014"
        strsql += ",tb2.JB0911 as tb2_JB0911"
        strsql += ",tb2.JB0912 as tb2_JB0912"
        strsql += ",tb2.JB0913 as tb2_JB0913"
        strsql += ",tb2.JB0914 as tb2_JB0914"

        strsql += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strsql += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strsql += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strsql += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        strsql += ", hm1.TNM as hm1_TNM"
        strsql += ", hm1.HNM as hm1_HNM"
        strsql += ", tm1.TNM as tm1_TNM"
        strsql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strsql += ", jm1.印刷F as jm1_印刷F"
        strsql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strsql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strsql += ", gm1.GENGO as gm1_GENGO"
        strsql += ", gm1.SDATE as gm1_SDATE"
        strsql += ", gm2.GENGO as gm2_GENGO"
        strsql += ", gm2.SDATE as gm2_SDATE"
        strsql += ", gm3.GENGO as gm3_GENGO"
        strsql += ", gm3.SDATE as gm3_SDATE"

        ' The same base-month rule as the other reports: 0, 1 to 299 and 999 step back three
        ' months, and every other value steps back two.
        Dim stuki As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strsql += ",'" & stuki & "' as stuki"

        strsql += " from JB05051 as tb1"
        ' Rows without a JB05052 partner are dropped, and multiple partners repeat the tb1 row.
        strsql += " inner join JB05052 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        strsql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strsql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        strsql += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        strsql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strsql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strsql += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        strsql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strsql += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()

        strsql += " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.JB0002 ASC"

        strsql += ";"

        Try
            ' True is returned only if PrintExec reports success. Exceptions are wrapped with the
            ' "JB55印" prefix.
            If PrintExec("JB55印", strsql) Then
                bolRtn = True
            End If
        Catch ex As Exception
            Throw New Exception("JB55印" & ex.Message, ex)
        End Try

        Return bolRtn
    End Function

    ''' <summary>
    ''' Reads JB05061 and JB05062 for the JB56印 report. It is the only function that selects a
    ''' second block of tb2 columns.
    ''' </summary>
    Public Function JB56印_Print() As Boolean
        Dim bolRtn As Boolean = False
        Dim strsql As String = ""
        strsql = "select "
        strsql += " tb1.NENDO as tb1_NENDO"
        strsql += ",tb1.TCD as tb1_TCD"
        strsql += ",tb1.JB0002 as tb1_JB0002"
        strsql += ",tb1.JB0011 as tb1_JB0011"
        strsql += ",tb1.JB0012 as tb1_JB0012"
        strsql += ",tb1.JB0013 as tb1_JB0013"
        strsql += ",tb1.JB0010 as tb1_JB0010"
        strsql += ",tb1.JB0014 as tb1_JB0014"
        strsql += ",tb2.JB0911 as tb2_JB0911"
        strsql += ",tb2.JB0912 as tb2_JB0912"
        strsql += ",tb2.JB0913 as tb2_JB0913"
        strsql += ",tb2.JB0914 as tb2_JB0914"
        ' JB1011 to JB1014 are selected in addition to JB0911 to JB0914, so this report's result
        ' has four more columns than the others.
        strsql += ",tb2.JB1011 as tb2_JB1011"
        strsql += ",tb2.JB1012 as tb2_JB1012"
        strsql += ",tb2.JB1013 as tb2_JB1013"
        strsql += ",tb2.JB1014 as tb2_JB1014"

        strsql += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strsql += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strsql += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strsql += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        strsql += ", hm1.TNM as hm1_TNM"
        strsql += ", hm1.HNM as hm1_HNM"
        strsql += ", tm1.TNM as tm1_TNM"
        strsql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strsql += ", jm1.印刷F as jm1_印刷F"
        strsql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strsql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strsql += ", gm1.GENGO as gm1_GENGO"
        strsql += ", gm1.SDATE as gm1_SDATE"
        strsql += ", gm2.GENGO as gm2_GENGO"
        strsql += ", gm2.SDATE as gm2_SDATE"
        strsql += ", gm3.GENGO as gm3_GENGO"
        strsql += ", gm3.SDATE as gm3_SDATE"

        ' Same base-month rule; for example, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 0 steps back three months.
        Dim stuki As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strsql += ",'" & stuki & "' as stuki"

        strsql += " from JB05061 as tb1"
        ' The join is on NENDO and TCD only, as in the other reports.
        strsql += " inner join JB05062 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        strsql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strsql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        strsql += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        strsql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strsql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strsql += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        strsql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strsql += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()

        strsql += " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.JB0002 ASC"

        strsql += ";"

        Try
            ' A False result from PrintExec leaves bolRtn False. Exceptions are wrapped with the
            ' "JB56印" prefix.
            If PrintExec("JB56印", strsql) Then
                bolRtn = True
            End If
        Catch ex As Exception
            Throw New Exception("JB56印" & ex.Message, ex)
        End Try

        Return bolRtn
    End Function

    ''' <summary>
    ''' Reads JB05071 and JB05072 and prints the JB57印 report, selecting the same columns as JB54印
    ''' and JB55印.
    ''' </summary>
    Public Function JB57印_Print() As Boolean
        Dim bolRtn As Boolean = False
        Dim strsql As String = ""
        strsql = "select "
        strsql += " tb1.NENDO as tb1_NENDO"
        strsql += ",tb1.TCD as tb1_TCD"
        strsql += ",tb1.JB0002 as tb1_JB0002"
        strsql += ",tb1.JB0011 as tb1_JB0011"
        strsql += ",tb1.JB0012 as tb1_JB0012"
        strsql += ",tb1.JB0013 as tb1_JB0013"
        strsql += ",tb1.JB0010 as tb1_JB0010"
        strsql += ",tb1.JB0014 as tb1_JB0014"
        strsql += ",tb2.JB0911 as tb2_JB0911"
        strsql += ",tb2.JB0912 as tb2_JB0912"
        strsql += ",tb2.JB0913 as tb2_JB0913"
        strsql += ",tb2.JB0914 as tb2_JB0914"

        strsql += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strsql += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strsql += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strsql += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        strsql += ", hm1.TNM as hm1_TNM"
        strsql += ", hm1.HNM as hm1_HNM"
        strsql += ", tm1.TNM as tm1_TNM"
        strsql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strsql += ", jm1.印刷F as jm1_印刷F"
        strsql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strsql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strsql += ", gm1.GENGO as gm1_GENGO"
        strsql += ", gm1.SDATE as gm1_SDATE"
        strsql += ", gm2.GENGO as gm2_GENGO"
        strsql += ", gm2.SDATE as gm2_SDATE"
        strsql += ", gm3.GENGO as gm3_GENGO"
        strsql += ", gm3.SDATE as gm3_SDATE"

        ' Same base-month rule; for example, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 299 steps back three months and 298...
        ' also three, while 300 steps back two.
        Dim stuki As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strsql += ",'" & stuki & "' as stuki"

        strsql += " from JB05071 as tb1"
        ' A missing JB05072 row drops the tb1 row, and several matching rows repeat it.
        strsql += " inner join JB05072 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        strsql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strsql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        strsql += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        strsql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strsql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strsql += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        strsql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strsql += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()

        strsql += " ORDER BY  tb1.NENDO ASC,tb1.TCD ASC,tb1.JB0002 ASC"

        strsql += ";"

        Try
            ' PrintExec receives "JB57印", and the same key prefixes any rethrown message.
            If PrintExec("JB57印", strsql) Then
                bolRtn = True
            End If
        Catch ex As Exception
            Throw New Exception("JB57印" & ex.Message, ex)
        End Try

        Return bolRtn
    End Function

End Class
