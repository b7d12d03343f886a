' Three report entry points that each build one SQL SELECT string and pass it, under a report
' identifier, to PrintExec, which is not part of these files. Every query reads the current
' selection from shared fields: the fiscal year gﾈﾝﾄﾞ, the month gﾈﾝｹﾞﾂ, the prefecture number,
' the insurer number and the mode flag gikbn1. Each query joins the same insurer, prefecture,
' status and era tables, and the queries differ mainly in source table, column list and DIV
' filter. Those fields must be set before any method here is called, because their values are
' written straight into the SQL text.
Option Explicit On

Imports Microsoft.VisualBasic
Imports System.Web
Imports System.Web.UI
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports Microsoft.Reporting.WebForms

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

#Region "J07046印刷の取得"

    ''' <summary>
    ''' Queries JISY0834 for the selected year, prefecture and insurers, and returns True only when
    ''' PrintExec reports success for report J07046印. The wide tb1 column list is aliased with a
    ''' tb1_ prefix so that its names cannot collide with the joined hm1, tm1, jm1 and gm* columns.
    ''' </summary>
    Public Function J07046印_Print() As Boolean
        ' The result stays False unless PrintExec returns True. A False from PrintExec therefore
        ' gives False, while an exception propagates wrapped.
        J07046印_Print = False

        Dim str As String = ""

        str = "select "
        str &= " tb1.NENDO as tb1_NENDO"
        str &= ",tb1.TCD as tb1_TCD"
        str &= ",tb1.HCD as tb1_HCD"
        str &= ",tb1.J0011 as tb1_J0011"
        str &= ",tb1.J0012 as tb1_J0012"
        str &= ",tb1.J0013 as tb1_J0013"
        str &= ",tb1.J0015 as tb1_J0015"
        str &= ",tb1.J0016 as tb1_J0016"
        str &= ",tb1.J0017 as tb1_J0017"
        str &= ",tb1.J0018 as tb1_J0018"
        str &= ",tb1.J0019 as tb1_J0019"
        str &= ",tb1.J0021 as tb1_J0021"
        str &= ",tb1.J0022 as tb1_J0022"
        str &= ",tb1.J0023 as tb1_J0023"
        str &= ",tb1.J0029 as tb1_J0029"
        str &= ",tb1.J0025 as tb1_J0025"
        str &= ",tb1.J0026 as tb1_J0026"
        str &= ",tb1.J0027 as tb1_J0027"
        str &= ",tb1.J0028 as tb1_J0028"
        str &= ",tb1.J0031 as tb1_J0031"
        str &= ",tb1.J0032 as tb1_J0032"
        str &= ",tb1.J0033 as tb1_J0033"
        str &= ",tb1.J0039 as tb1_J0039"
        str &= ",tb1.J0035 as tb1_J0035"
        str &= ",tb1.J0036 as tb1_J0036"
        str &= ",tb1.J0037 as tb1_J0037"
        str &= ",tb1.J0038 as tb1_J0038"
        str &= ",tb1.J0041 as tb1_J0041"
        str &= ",tb1.J0042 as tb1_J0042"
        str &= ",tb1.J0043 as tb1_J0043"
        str &= ",tb1.J0049 as tb1_J0049"
        str &= ",tb1.J0045 as tb1_J0045"
        str &= ",tb1.J0046 as tb1_J0046"
        str &= ",tb1.J0047 as tb1_J0047"
        str &= ",tb1.J0048 as tb1_J0048"
        str &= ",tb1.J0051 as tb1_J0051"
        str &= ",tb1.J0052 as tb1_J0052"
        str &= ",tb1.J0053 as tb1_J0053"
        str &= ",tb1.J0059 as tb1_J0059"
        str &= ",tb1.J0055 as tb1_J0055"
        str &= ",tb1.J0056 as tb1_J0056"
        str &= ",tb1.J0057 as tb1_J0057"
        str &= ",tb1.J0058 as tb1_J0058"
        str &= ",tb1.J0061 as tb1_J0061"
        str &= ",tb1.J0062 as tb1_J0062"
        str &= ",tb1.J0071 as tb1_J0071"
        str &= ",tb1.J0072 as tb1_J0072"
        str &= ",tb1.J0073 as tb1_J0073"
        str &= ",tb1.J0075 as tb1_J0075"
        str &= ",tb1.J0076 as tb1_J0076"
        str &= ",tb1.J0078 as tb1_J0078"
        str &= ",tb1.J0079 as tb1_J0079"
        str &= ",tb1.J0081 as tb1_J0081"
        str &= ",tb1.J0082 as tb1_J0082"
        str &= ",tb1.J0083 as tb1_J0083"
        str &= ",tb1.J0085 as tb1_J0085"
        str &= ",tb1.J0086 as tb1_J0086"
        str &= ",tb1.J0088 as tb1_J0088"
        str &= ",tb1.J0089 as tb1_J0089"
        str &= ",tb1.J0091 as tb1_J0091"
        str &= ",tb1.J0092 as tb1_J0092"
        str &= ",tb1.J0093 as tb1_J0093"
        str &= ",tb1.J0095 as tb1_J0095"
        str &= ",tb1.J0096 as tb1_J0096"
        str &= ",tb1.J0098 as tb1_J0098"
        str &= ",tb1.J0099 as tb1_J0099"
        str &= ",tb1.J0101 as tb1_J0101"
        str &= ",tb1.J0102 as tb1_J0102"
        str &= ",tb1.J0103 as tb1_J0103"
        str &= ",tb1.J0105 as tb1_J0105"
        str &= ",tb1.J0106 as tb1_J0106"
        str &= ",tb1.J0108 as tb1_J0108"
        str &= ",tb1.J0109 as tb1_J0109"
        str &= ",tb1.J0111 as tb1_J0111"
        str &= ",tb1.J0112 as tb1_J0112"
        str &= ",tb1.J0113 as tb1_J0113"
        str &= ",tb1.J0115 as tb1_J0115"
        str &= ",tb1.J0116 as tb1_J0116"
        str &= ",tb1.J0118 as tb1_J0118"
        str &= ",tb1.J0119 as tb1_J0119"
        str &= ",tb1.J0121 as tb1_J0121"
        str &= ",tb1.J0122 as tb1_J0122"
        str &= ",tb1.J0131 as tb1_J0131"
        str &= ",tb1.J0132 as tb1_J0132"
        str &= ",tb1.J0133 as tb1_J0133"
        str &= ",tb1.J0139 as tb1_J0139"
        str &= ",tb1.J0135 as tb1_J0135"
        str &= ",tb1.J0136 as tb1_J0136"
        str &= ",tb1.J0137 as tb1_J0137"
        str &= ",tb1.J0138 as tb1_J0138"
        str &= ",tb1.J0141 as tb1_J0141"
        str &= ",tb1.J0142 as tb1_J0142"
        str &= ",tb1.J0143 as tb1_J0143"
        str &= ",tb1.J0149 as tb1_J0149"
        str &= ",tb1.J0145 as tb1_J0145"
        str &= ",tb1.J0146 as tb1_J0146"
        str &= ",tb1.J0147 as tb1_J0147"
        str &= ",tb1.J0148 as tb1_J0148"
        str &= ",tb1.J0151 as tb1_J0151"
        str &= ",tb1.J0152 as tb1_J0152"
        str &= ",tb1.J0161 as tb1_J0161"
        str &= ",tb1.J0162 as tb1_J0162"
        str &= ",tb1.J0163 as tb1_J0163"
        str &= ",tb1.J0165 as tb1_J0165"
        str &= ",tb1.J0166 as tb1_J0166"
        str &= ",tb1.J0167 as tb1_J0167"
        str &= ",tb1.J0168 as tb1_J0168"
        str &= ",tb1.J0169 as tb1_J0169"
        str &= ",tb1.J0171 as tb1_J0171"
        str &= ",tb1.J0172 as tb1_J0172"
        str &= ",tb1.J0173 as tb1_J0173"
        str &= ",tb1.J0175 as tb1_J0175"
        str &= ",tb1.J0176 as tb1_J0176"
        str &= ",tb1.J0177 as tb1_J0177"
        str &= ",tb1.J0178 as tb1_J0178"
        str &= ",tb1.J0179 as tb1_J0179"
        str &= ",tb1.J0181 as tb1_J0181"
        str &= ",tb1.J0182 as tb1_J0182"
        str &= ",tb1.J0191 as tb1_J0191"
        str &= ",tb1.J0192 as tb1_J0192"
        str &= ",tb1.J0193 as tb1_J0193"
        str &= ",tb1.J0001 as tb1_J0001"
        str &= ", hm1.TNM as hm1_TNM"
        str &= ", hm1.HNM as hm1_HNM"
        str &= ", tm1.TNM as tm1_TNM"
        ' Picks the insurer code to show. A positive oldhcd takes precedence over hcd, and either
        ' one is formatted as three zero-padded digits with FM stripping the leading blank. For
        ' example, oldhcd 7 gives '007', and oldhcd 0 with hcd 42 gives '042'.
        str &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        str &= ", jm1.印刷F as jm1_印刷F"
        str &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is returned as a 24-hour HH:MI:SS string, not as a raw time value.
        str &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1, gm2 and gm3 supply the era name and era start date in effect on the fiscal year
        ' date, on gﾈﾝｹﾞﾂ and on stuki respectively. Each pair is NULL if no GENGO row covers that
        ' date.
        str &= ", gm1.GENGO as gm1_GENGO"
        str &= ", gm1.SDATE as gm1_SDATE"
        str &= ", gm2.GENGO as gm2_GENGO"
        str &= ", gm2.SDATE as gm2_SDATE"
        str &= ", gm3.GENGO as gm3_GENGO"
        str &= ", gm3.SDATE as gm3_SDATE"
        ' VB's And binds tighter than Or, so the condition reads (1..299) Or 0 Or 999, and those
        ' insurer numbers step back three months while any other number steps back two. For
        ' example, with gﾈﾝｹﾞﾂ 2020-06-01, insurer 5 gives 2020-03-01 and insurer 300 gives
        ' 2020-04-01. IIf evaluates both DateAdd calls, and CDate turns the Object result back
        ' into a date.
        Dim stuki As DateTime = CDate(IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ)))
        ' stuki is inlined through implicit date-to-string conversion, so the text of this column
        ' follows the current culture's date format, unlike the yyyyMMdd form used in the joins.
        str &= ",'" & stuki & "' as stuki"

        str &= " from JISY0834 as tb1"
        ' Left joins keep every tb1 row even when the master row is missing, in which case the hm1
        ' and tm1 columns come back NULL.
        str &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        str &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The GROUP BY over every selected column collapses identical status rows, so exact
        ' duplicates do not repeat report lines. Rows that differ in any of these columns still
        ' each match and multiply the tb1 row. DIV='J' sits in the ON clause, so a missing status
        ' row yields NULLs instead of dropping the record.
        str &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' Era lookups compare yyyyMMdd strings, and that fixed-width form sorts the same as the
        ' dates themselves, so SDATE <= d <= EDATE finds the era containing d.
        str &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        str &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        str &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' gikbn1 is written into the SQL as a literal, so only one branch can be true. With 0,
        ' only the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is taken; with 1, every insurer whose master SEL is
        ' 1 is taken; with any other value, no rows match. Both branches are further limited to
        ' HCD 1 through 299.
        str &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
        & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" & "  and  tb1.HCD between 001 and 299"

        ' Rows come out in ascending insurer code, which sets the order they reach PrintExec.
        str &= " order by tb1.hcd"

        ' The statement ends with a semicolon, and the whole text is handed over as a single
        ' command string.
        str &= ";"

        ' Only the PrintExec call is guarded. Building the string, including the CDate of stuki,
        ' happens outside this Try.
        Try
            If PrintExec("J07046印", str) = True Then J07046印_Print = True

        Catch ex As Exception
            ' The report identifier is prepended to the message with no separator, and the
            ' original exception is kept as InnerException so its stack trace survives.
            Throw New Exception("J07046印" & ex.Message, ex)
        End Try

    End Function

#End Region

#Region "J09001印刷"

    ''' <summary>
    ''' Builds the same kind of query against JISY10 restricted to DIV 00, with a larger column set
    ''' than J09002. It returns True only when PrintExec succeeds for report J09001印.
    ''' </summary>
    Public Function J09001印_Print() As Boolean
        J09001印_Print = False

        Dim str As String = ""

        str = "select "
        ' This list covers the 1xx through 5xx column groups and also J0111, J0121, J0131, J0132
        ' and J0133, which J09002 leaves out.
        str &= " tb1.J0132 as tb1_J0132"
        str &= ",tb1.J0111 as tb1_J0111"
        str &= ",tb1.NENDO as tb1_NENDO"
        str &= ",tb1.TCD as tb1_TCD"
        str &= ",tb1.HCD as tb1_HCD"
        str &= ",tb1.J0232 as tb1_J0232"
        str &= ",tb1.J0332 as tb1_J0332"
        str &= ",tb1.J0432 as tb1_J0432"
        str &= ",tb1.J0532 as tb1_J0532"
        str &= ",tb1.J0121 as tb1_J0121"
        str &= ",tb1.J0131 as tb1_J0131"
        str &= ",tb1.J0211 as tb1_J0211"
        str &= ",tb1.J0221 as tb1_J0221"
        str &= ",tb1.J0231 as tb1_J0231"
        str &= ",tb1.J0311 as tb1_J0311"
        str &= ",tb1.J0321 as tb1_J0321"
        str &= ",tb1.J0331 as tb1_J0331"
        str &= ",tb1.J0411 as tb1_J0411"
        str &= ",tb1.J0421 as tb1_J0421"
        str &= ",tb1.J0431 as tb1_J0431"
        str &= ",tb1.J0511 as tb1_J0511"
        str &= ",tb1.J0521 as tb1_J0521"
        str &= ",tb1.J0531 as tb1_J0531"
        str &= ",tb1.J0051 as tb1_J0051"
        str &= ",tb1.J0061 as tb1_J0061"
        str &= ",tb1.J0071 as tb1_J0071"
        str &= ",tb1.J0133 as tb1_J0133"
        str &= ",tb1.J0233 as tb1_J0233"
        str &= ",tb1.J0333 as tb1_J0333"
        str &= ",tb1.J0433 as tb1_J0433"
        str &= ",tb1.J0533 as tb1_J0533"
        str &= ",tb1.J0081 as tb1_J0081"
        str &= ",tb1.J0082 as tb1_J0082"
        str &= ",tb1.J0161 as tb1_J0161"
        str &= ",tb1.J0162 as tb1_J0162"
        str &= ",tb1.J0261 as tb1_J0261"
        str &= ",tb1.J0262 as tb1_J0262"
        str &= ",tb1.J0361 as tb1_J0361"
        str &= ",tb1.J0362 as tb1_J0362"
        str &= ",tb1.J0461 as tb1_J0461"
        str &= ",tb1.J0462 as tb1_J0462"
        str &= ",tb1.J0561 as tb1_J0561"
        str &= ",tb1.J0562 as tb1_J0562"

        ' Four constant columns are produced for two years before, one year before, the fiscal
        ' year itself and the following year. For each year, the result of cm.GetWareki has its
        ' spaces removed and is embedded as a quoted literal, so every row carries the same four
        ' values.
        str &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        str &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        str &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        str &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        str &= ", hm1.TNM as hm1_TNM"
        str &= ", hm1.HNM as hm1_HNM"
        str &= ", tm1.TNM as tm1_TNM"
        str &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        str &= ", jm1.印刷F as jm1_印刷F"
        str &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        str &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        str &= ", gm1.GENGO as gm1_GENGO"
        str &= ", gm1.SDATE as gm1_SDATE"
        str &= ", gm2.GENGO as gm2_GENGO"
        str &= ", gm2.SDATE as gm2_SDATE"
        str &= ", gm3.GENGO as gm3_GENGO"
        str &= ", gm3.SDATE as gm3_SDATE"
        ' The step-back rule is the same as in J07046印_Print: three months for insurers 0, 1 to
        ' 299 and 999, and two months otherwise.
        Dim stuki As DateTime = CDate(IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ)))
        str &= ",'" & stuki & "' as stuki"

        ' The source table is JISY10, shared with J09002, and the two reports are told apart only
        ' by the DIV filter below.
        str &= " from JISY10 as tb1"
        str &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        str &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        str &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        str &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        str &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        str &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' The insurer and gikbn1 logic matches J07046. The trailing DIV = 00 is an unquoted
        ' numeric literal, compared to DIV as zero.
        str &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
        & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" & "  and  tb1.HCD between 001 and 299" & "  and  tb1.DIV = 00"

        str &= " order by tb1.hcd"

        str &= ";"

        Try
            ' Success depends only on PrintExec's Boolean return for J09001印.
            If PrintExec("J09001印", str) = True Then J09001印_Print = True

        Catch ex As Exception
            ' Exceptions are wrapped with the J09001印 prefix so the caller can tell which report
            ' failed.
            Throw New Exception("J09001印" & ex.Message, ex)
        End Try

    End Function

#End Region

#Region "J09002印刷"

    ''' <summary>
    ''' Runs the JISY10 query for DIV 01 and hands it to PrintExec as report J09002印, returning True
    ''' only on success.
    ''' </summary>
    Public Function J09002印_Print() As Boolean
        J09002印_Print = False

        Dim str As String = ""

        str = "select "
        ' The column list is a subset of J09001's. It keeps the 2xx, 3xx and 5xx groups and J0051,
        ' J0061 and J0071, but has no 1xx or 4xx columns.
        str &= " tb1.NENDO as tb1_NENDO"
        str &= ",tb1.TCD as tb1_TCD"
        str &= ",tb1.HCD as tb1_HCD"
        str &= ",tb1.J0232 as tb1_J0232"
        str &= ",tb1.J0332 as tb1_J0332"
        str &= ",tb1.J0532 as tb1_J0532"
        str &= ",tb1.J0211 as tb1_J0211"
        str &= ",tb1.J0221 as tb1_J0221"
        str &= ",tb1.J0231 as tb1_J0231"
        str &= ",tb1.J0311 as tb1_J0311"
        str &= ",tb1.J0321 as tb1_J0321"
        str &= ",tb1.J0331 as tb1_J0331"
        str &= ",tb1.J0511 as tb1_J0511"
        str &= ",tb1.J0521 as tb1_J0521"
        str &= ",tb1.J0531 as tb1_J0531"
        str &= ",tb1.J0051 as tb1_J0051"
        str &= ",tb1.J0061 as tb1_J0061"
        str &= ",tb1.J0071 as tb1_J0071"
        str &= ",tb1.J0233 as tb1_J0233"
        str &= ",tb1.J0333 as tb1_J0333"
        str &= ",tb1.J0533 as tb1_J0533"
        str &= ",tb1.J0261 as tb1_J0261"
        str &= ",tb1.J0262 as tb1_J0262"
        str &= ",tb1.J0361 as tb1_J0361"
        str &= ",tb1.J0362 as tb1_J0362"
        str &= ",tb1.J0561 as tb1_J0561"
        str &= ",tb1.J0562 as tb1_J0562"

        ' These are the same four stripped year labels as in J09001, computed relative to gﾈﾝﾄﾞ
        ' and identical on every row.
        str &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        str &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        str &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        str &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        str &= ", hm1.TNM as hm1_TNM"
        str &= ", hm1.HNM as hm1_HNM"
        str &= ", tm1.TNM as tm1_TNM"
        str &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        str &= ", jm1.印刷F as jm1_印刷F"
        str &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        str &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        str &= ", gm1.GENGO as gm1_GENGO"
        str &= ", gm1.SDATE as gm1_SDATE"
        str &= ", gm2.GENGO as gm2_GENGO"
        str &= ", gm2.SDATE as gm2_SDATE"
        str &= ", gm3.GENGO as gm3_GENGO"
        str &= ", gm3.SDATE as gm3_SDATE"
        ' stuki is recomputed here with the same insurer-number rule, so changing that rule means
        ' changing all three methods.
        Dim stuki As DateTime = CDate(IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ)))
        str &= ",'" & stuki & "' as stuki"

        str &= " from JISY10 as tb1"
        str &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        str &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        str &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        str &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        str &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        str &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' Everything matches J09001 except DIV = 01, which selects the other DIV rows of JISY10.
        str &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
        & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" & "  and  tb1.HCD between 001 and 299" & "  and  tb1.DIV = 01"

        str &= " order by tb1.hcd"

        str &= ";"

        Try
            ' The Boolean from PrintExec becomes the result, and False is kept otherwise.
            If PrintExec("J09002印", str) = True Then J09002印_Print = True

        Catch ex As Exception
            ' The inner exception is preserved, and the message gains the J09002印 prefix without a
            ' separator.
            Throw New Exception("J09002印" & ex.Message, ex)
        End Try

    End Function

#End Region

End Class
