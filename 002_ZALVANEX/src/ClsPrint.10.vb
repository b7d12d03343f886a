' Builds the query text for two print reports and hands each one, with a report ID, to PrintExec,
' returning True only when PrintExec does. Both queries join GETUB0 and GETUB02 on TCD, HCD, NENDO
' and TUKI. They add names from the insurer and prefecture masters, a check-status row from 状況県F
' and era rows from GENGO. They filter by the shared fields gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gikbn1, which must be set before either function is called. Filter values are
' spliced straight into the text instead of being passed as parameters.
Imports System.Data.OleDb
Imports System.Web.UI
Imports System.Web.HttpContext
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports ZALVANEX.ClsComFnc
Imports ZALVANEX.ClsSql

Partial Public Class ClsPrint
    Inherits System.Web.UI.Page


    '*********************************************************************************
    '処理概要：GBS印922 局給付状況表２_SQL生成
    '*********************************************************************************
    Public Function GBS印922_Print() As Boolean
        ' Stays False unless PrintExec reports success; an exception during the run is rethrown,
        ' not turned into False.
        GBS印922_Print = False

        'SQL文 
        Dim sql_literal As String = ""
        ' The select list is built by plain concatenation, and each later piece brings its own
        ' leading comma, so the first column after select must not have one.
        sql_literal = "select "
        sql_literal += " tb1.TUKI as tb1_TUKI"
        sql_literal += ",tb1.NENDO as tb1_NENDO"
        sql_literal += ",tb1.HCD as tb1_HCD"
        sql_literal += ",tb1.TCD as tb1_TCD"
        sql_literal += ",tb1.G0B096 as tb1_G0B096"
        sql_literal += ",tb1.G0B097 as tb1_G0B097"
        sql_literal += ",tb1.G0B098 as tb1_G0B098"
        sql_literal += ",tb1.G0B099 as tb1_G0B099"
        sql_literal += ",tb1.G0B100 as tb1_G0B100"
        sql_literal += ",tb1.G0B101 as tb1_G0B101"
        sql_literal += ",tb1.G0B102 as tb1_G0B102"
        sql_literal += ",tb1.G0B103 as tb1_G0B103"
        sql_literal += ",tb1.G0B104 as tb1_G0B104"
        sql_literal += ",tb1.G0B105 as tb1_G0B105"
        sql_literal += ",tb1.G0B106 as tb1_G0B106"
        sql_literal += ",tb1.G0B107 as tb1_G0B107"
        sql_literal += ",tb1.G0B108 as tb1_G0B108"
        sql_literal += ",tb1.G0B109 as tb1_G0B109"
        sql_literal += ",tb1.G0B110 as tb1_G0B110"
        sql_literal += ",tb1.G0B111 as tb1_G0B111"
        sql_literal += ",tb1.G0B112 as tb1_G0B112"
        sql_literal += ",tb1.G0B113 as tb1_G0B113"
        sql_literal += ",tb1.G0B114 as tb1_G0B114"
        sql_literal += ",tb1.G0B115 as tb1_G0B115"
        sql_literal += ",tb1.G0B116 as tb1_G0B116"
        sql_literal += ",tb1.G0B117 as tb1_G0B117"
        sql_literal += ",tb1.G0B118 as tb1_G0B118"
        sql_literal += ",tb1.G0B119 as tb1_G0B119"
        sql_literal += ",tb1.G0B120 as tb1_G0B120"
        sql_literal += ",tb1.G0B121 as tb1_G0B121"
        sql_literal += ",tb1.G0B122 as tb1_G0B122"
        sql_literal += ",tb1.G0B123 as tb1_G0B123"
        sql_literal += ",tb1.G0B124 as tb1_G0B124"
        sql_literal += ",tb1.G0B125 as tb1_G0B125"
        sql_literal += ",tb1.G0B126 as tb1_G0B126"
        sql_literal += ",tb1.G0B127 as tb1_G0B127"
        sql_literal += ",tb1.G0B128 as tb1_G0B128"
        sql_literal += ",tb1.G0B129 as tb1_G0B129"
        sql_literal += ",tb1.G0B130 as tb1_G0B130"
        sql_literal += ",tb1.G0B131 as tb1_G0B131"
        sql_literal += ",tb1.G0B132 as tb1_G0B132"
        sql_literal += ",tb1.G0B133 as tb1_G0B133"
        sql_literal += ",tb1.G0B134 as tb1_G0B134"
        sql_literal += ",tb1.G0B135 as tb1_G0B135"
        sql_literal += ",tb1.G0B136 as tb1_G0B136"
        sql_literal += ",tb1.G0B137 as tb1_G0B137"
        sql_literal += ",tb1.G0B138 as tb1_G0B138"
        sql_literal += ",tb1.G0B159 as tb1_G0B159"
        sql_literal += ",tb1.G0B160 as tb1_G0B160"
        sql_literal += ",tb1.G0B161 as tb1_G0B161"
        sql_literal += ",tb1.G0B162 as tb1_G0B162"
        sql_literal += ",tb1.G0B163 as tb1_G0B163"
        sql_literal += ",tb1.G0B139 as tb1_G0B139"
        sql_literal += ",tb1.G0B140 as tb1_G0B140"
        sql_literal += ",tb1.G0B141 as tb1_G0B141"
        sql_literal += ",tb1.G0B142 as tb1_G0B142"
        sql_literal += ",tb1.G0B143 as tb1_G0B143"
        sql_literal += ",tb1.G0B180 as tb1_G0B180"
        sql_literal += ",tb1.G0B181 as tb1_G0B181"
        sql_literal += ",tb1.G0B182 as tb1_G0B182"
        sql_literal += ",tb1.MSG101 as tb1_MSG101"
        sql_literal += ",tb1.MSG102 as tb1_MSG102"
        sql_literal += ",tb1.MSG103 as tb1_MSG103"

        ' tb2 columns come from the single GETUB02 row sharing the tb1 row's TCD, HCD, NENDO and
        ' TUKI.
        sql_literal += ",tb2.G0B278 as tb2_G0B278"
        sql_literal += ",tb2.G0B279 as tb2_G0B279"
        sql_literal += ",tb2.G0B280 as tb2_G0B280"
        sql_literal += ",tb2.G0B281 as tb2_G0B281"
        sql_literal += ",tb2.G0B282 as tb2_G0B282"
        sql_literal += ",tb2.G0B283 as tb2_G0B283"
        sql_literal += ",tb2.G0B284 as tb2_G0B284"
        sql_literal += ",tb2.G0B285 as tb2_G0B285"
        sql_literal += ",tb2.G0B286 as tb2_G0B286"
        sql_literal += ",tb2.G0B287 as tb2_G0B287"
        sql_literal += ",tb2.G0B288 as tb2_G0B288"
        sql_literal += ",tb2.G0B534 as tb2_G0B534"
        sql_literal += ",tb2.G0B535 as tb2_G0B535"
        sql_literal += ",tb2.G0B536 as tb2_G0B536"
        sql_literal += ",tb2.G0B537 as tb2_G0B537"
        sql_literal += ",tb2.G0B538 as tb2_G0B538"
        sql_literal += ",tb2.G0B539 as tb2_G0B539"

        ' Each alias carries its source prefix, so same-named columns such as hm1.TNM and tm1.TNM
        ' stay distinct in the result set.
        sql_literal += ", hm1.TNM as hm1_TNM"
        sql_literal += ", hm1.HNM as hm1_HNM"
        sql_literal += ", tm1.TNM as tm1_TNM"
        ' Gives the insurer code as three zero-padded digits and prefers oldhcd when it is
        ' positive: oldhcd 12 yields '012', while oldhcd 0 with hcd 5 yields '005'. With no
        ' matching master row, both are null and so is the result.
        sql_literal += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sql_literal += ", jm1.印刷F as jm1_印刷F"
        sql_literal += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is sent as 24-hour text such as 14:05:09 rather than as a time value.
        sql_literal += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1 is the era row whose SDATE to EDATE range contains gﾈﾝﾄﾞ, and gm2 the one containing
        ' gﾈﾝｹﾞﾂ. Both tests compare yyyyMMdd text, so they rely on GENGO holding dates in that
        ' same form.
        sql_literal += ", gm1.GENGO as gm1_GENGO"
        sql_literal += ", gm1.SDATE as gm1_SDATE"
        sql_literal += ", gm2.GENGO as gm2_GENGO"
        sql_literal += ", gm2.SDATE as gm2_SDATE"


        '基本 from
        sql_literal += " from GETUB0 as tb1"
        ' Inner join: a tb1 row with no GETUB02 partner is dropped from the report, while the
        ' left-joined lookups below only leave their columns null.
        sql_literal += " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"
        sql_literal += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sql_literal += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping removes exact duplicate 状況県F rows. If more than one distinct combination exists
        ' for the month and prefecture with HCD 0 and DIV 'G', each tb1 row is still returned once
        ' per combination.
        sql_literal += " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='G'"
        ' When no GENGO range covers the date the gm1 columns are null; when ranges overlap, every
        ' tb1 row repeats once per matching era.
        sql_literal += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sql_literal += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' gﾈﾝﾄﾞ and gﾈﾝｹﾞﾂ are turned into text by the default conversion here, not by the
        ' yyyyMMdd format used in the GENGO joins. NENDO and TUKI are therefore compared against
        ' that default form.
        sql_literal += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sql_literal += " and  tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' "
        ' The prefecture number goes in unquoted, so TCD is compared as a number.
        sql_literal += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' The fixed HCD = 888 test holds for both branches below. With gikbn1 = 0 a row appears
        ' only if gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is also 888; with gikbn1 = 1 only if the 888 master row has SEL =
        ' 1. Any other gikbn1 value returns no rows.
        sql_literal += "  and  (tb1.HCD = 888) "
        '保険者から 広域保険者以外をｾﾚｸﾄした場合,HCD = が 0000
        '保険者から 広域保険者をｾﾚｸﾄした場合,HCD = が 888
        sql_literal += " and  (( " & gikbn1.ToString & " = 0 "
        sql_literal += " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")"
        sql_literal += " "
        sql_literal += " or  ( " & gikbn1.ToString & "= 1 "
        ' The scalar subquery must find at most one 保険者マスタ row per TCD and HCD. A missing row
        ' makes the comparison null, which drops the tb1 row.
        sql_literal += " and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1))"

        sql_literal += " order by tb1.tcd, tb1.hcd"
        sql_literal += ";"


        '実行
        Try
            ' PrintExec receives the report ID and the finished query, and its Boolean result
            ' alone decides the return value.
            If PrintExec("GBS印922", sql_literal) Then
                GBS印922_Print = True
            End If
        Catch ex As Exception
            ' The report ID is put in front of the message with no separator, and the original
            ' exception is kept as InnerException.
            Throw New Exception("GBS印922" & ex.Message, ex)
        End Try

    End Function
    '*********************************************************************************
    '処理概要：GBS印91 局給付状況表３_SQL生成
    '*********************************************************************************
    Public Function GBS印91_Print() As Boolean
        ' Follows the same pattern as GBS印922_Print but for HCD 999, and adds an era lookup for a
        ' start month derived from gﾈﾝｹﾞﾂ.
        GBS印91_Print = False

        'SQL文 
        Dim sql_literal As String = ""
        sql_literal = "select "
        sql_literal += " tb1.TUKI as tb1_TUKI"
        sql_literal += ",tb1.NENDO as tb1_NENDO"
        sql_literal += ",tb1.TCD as tb1_TCD"
        sql_literal += ",tb1.G0B021 as tb1_G0B021"
        sql_literal += ",tb1.G0B022 as tb1_G0B022"
        sql_literal += ",tb1.G0B023 as tb1_G0B023"
        sql_literal += ",tb1.G0B033 as tb1_G0B033"
        sql_literal += ",tb1.GYB4_2 as tb1_GYB4_2"
        sql_literal += ",tb1.GYB5_2 as tb1_GYB5_2"
        sql_literal += ",tb1.GYB6_2 as tb1_GYB6_2"
        sql_literal += ",tb1.G0B035 as tb1_G0B035"
        sql_literal += ",tb1.G0B036 as tb1_G0B036"
        sql_literal += ",tb1.G0B037 as tb1_G0B037"
        sql_literal += ",tb1.G0B038 as tb1_G0B038"
        sql_literal += ",tb1.G0B039 as tb1_G0B039"
        sql_literal += ",tb1.G0B040 as tb1_G0B040"
        sql_literal += ",tb1.G0B041 as tb1_G0B041"
        sql_literal += ",tb1.G0B042 as tb1_G0B042"
        sql_literal += ",tb1.G0B043 as tb1_G0B043"
        sql_literal += ",tb1.G0B044 as tb1_G0B044"
        sql_literal += ",tb1.G0B071 as tb1_G0B071"
        sql_literal += ",tb1.G0B072 as tb1_G0B072"
        sql_literal += ",tb1.G0B073 as tb1_G0B073"
        sql_literal += ",tb1.G0B074 as tb1_G0B074"
        sql_literal += ",tb1.G0B075 as tb1_G0B075"
        sql_literal += ",tb1.G0B152 as tb1_G0B152"
        sql_literal += ",tb1.G0B154 as tb1_G0B154"
        sql_literal += ",tb1.G0B077 as tb1_G0B077"
        sql_literal += ",tb1.G0B078 as tb1_G0B078"
        sql_literal += ",tb1.G0B079 as tb1_G0B079"
        sql_literal += ",tb1.G0B080 as tb1_G0B080"
        sql_literal += ",tb1.G0B081 as tb1_G0B081"
        sql_literal += ",tb1.G0B082 as tb1_G0B082"
        sql_literal += ",tb1.G0B156 as tb1_G0B156"
        sql_literal += ",tb1.G0B083 as tb1_G0B083"
        sql_literal += ",tb1.G0B084 as tb1_G0B084"
        sql_literal += ",tb1.G0B085 as tb1_G0B085"
        sql_literal += ",tb1.G0B091 as tb1_G0B091"
        sql_literal += ",tb1.G0B092 as tb1_G0B092"
        sql_literal += ",tb1.G0B093 as tb1_G0B093"
        sql_literal += ",tb1.G0B094 as tb1_G0B094"
        sql_literal += ",tb1.G0B095 as tb1_G0B095"
        sql_literal += ",tb1.HCD as tb1_HCD"
        sql_literal += ",tb1.G0B174 as tb1_G0B174"
        sql_literal += ",tb1.G0B175 as tb1_G0B175"
        sql_literal += ",tb1.G0B176 as tb1_G0B176"
        sql_literal += ",tb1.G0B177 as tb1_G0B177"
        sql_literal += ",tb1.G0B186 as tb1_G0B186"
        sql_literal += ",tb1.G0B187 as tb1_G0B187"
        sql_literal += ",tb1.G0B188 as tb1_G0B188"
        sql_literal += ",tb1.G0B189 as tb1_G0B189"
        sql_literal += ",tb1.G0B190 as tb1_G0B190"
        sql_literal += ",tb1.G0B210 as tb1_G0B210"
        sql_literal += ",tb1.G0B211 as tb1_G0B211"
        sql_literal += ",tb1.G0B201 as tb1_G0B201"
        sql_literal += ",tb1.G0B185 as tb1_G0B185"
        sql_literal += ",tb1.G0B208 as tb1_G0B208"
        sql_literal += ",tb1.G0B209 as tb1_G0B209"
        sql_literal += ",tb1.G0B030 as tb1_G0B030"
        sql_literal += ",tb1.G0B207 as tb1_G0B207"
        sql_literal += ",tb1.G0B090 as tb1_G0B090"
        sql_literal += ",tb1.MSG101 as tb1_MSG101"
        sql_literal += ",tb1.MSG102 as tb1_MSG102"
        sql_literal += ",tb1.MSG103 as tb1_MSG103"

        sql_literal += ",tb2.G0B300 as tb2_G0B300"
        sql_literal += ",tb2.G0B231 as tb2_G0B231"
        sql_literal += ",tb2.G0B260 as tb2_G0B260"
        sql_literal += ",tb2.G0B220 as tb2_G0B220"
        sql_literal += ",tb2.G0B221 as tb2_G0B221"
        sql_literal += ",tb2.G0B226 as tb2_G0B226"
        sql_literal += ",tb2.G0B229 as tb2_G0B229"
        sql_literal += ",tb2.G0B232 as tb2_G0B232"
        sql_literal += ",tb2.G0B233 as tb2_G0B233"
        sql_literal += ",tb2.G0B234 as tb2_G0B234"
        sql_literal += ",tb2.G0B235 as tb2_G0B235"
        sql_literal += ",tb2.G0B244 as tb2_G0B244"
        sql_literal += ",tb2.G0B246 as tb2_G0B246"
        sql_literal += ",tb2.G0B247 as tb2_G0B247"
        sql_literal += ",tb2.G0B256 as tb2_G0B256"
        sql_literal += ",tb2.G0B257 as tb2_G0B257"
        sql_literal += ",tb2.G0B259 as tb2_G0B259"
        sql_literal += ",tb2.G0B325 as tb2_G0B325"
        sql_literal += ",tb2.G0B296 as tb2_G0B296"
        sql_literal += ",tb2.G0B299 as tb2_G0B299"
        sql_literal += ",tb2.G0B293 as tb2_G0B293"
        sql_literal += ",tb2.G0B295 as tb2_G0B295"
        sql_literal += ",tb2.G0B473 as tb2_G0B473"
        sql_literal += ",tb2.G0B298 as tb2_G0B298"
        sql_literal += ",tb2.G0B294 as tb2_G0B294"
        sql_literal += ",tb2.G0B297 as tb2_G0B297"
        sql_literal += ",tb2.G0B301 as tb2_G0B301"
        sql_literal += ",tb2.G0B302 as tb2_G0B302"
        sql_literal += ",tb2.G0B304 as tb2_G0B304"
        sql_literal += ",tb2.G0B303 as tb2_G0B303"
        sql_literal += ",tb2.G0B305 as tb2_G0B305"
        sql_literal += ",tb2.G0B306 as tb2_G0B306"
        sql_literal += ",tb2.G0B307 as tb2_G0B307"
        sql_literal += ",tb2.G0B308 as tb2_G0B308"
        sql_literal += ",tb2.G0B309 as tb2_G0B309"
        sql_literal += ",tb2.G0B310 as tb2_G0B310"
        sql_literal += ",tb2.G0B312 as tb2_G0B312"
        sql_literal += ",tb2.G0B311 as tb2_G0B311"
        sql_literal += ",tb2.G0B313 as tb2_G0B313"
        sql_literal += ",tb2.G0B314 as tb2_G0B314"
        sql_literal += ",tb2.G0B323 as tb2_G0B323"
        sql_literal += ",tb2.G0B321 as tb2_G0B321"
        sql_literal += ",tb2.G0B322 as tb2_G0B322"
        sql_literal += ",tb2.G0B318 as tb2_G0B318"
        sql_literal += ",tb2.G0B319 as tb2_G0B319"
        sql_literal += ",tb2.G0B320 as tb2_G0B320"
        sql_literal += ",tb2.G0B315 as tb2_G0B315"
        sql_literal += ",tb2.G0B255 as tb2_G0B255"
        sql_literal += ",tb2.G0B316 as tb2_G0B316"
        sql_literal += ",tb2.G0B254 as tb2_G0B254"
        sql_literal += ",tb2.G0B317 as tb2_G0B317"
        sql_literal += ",tb2.G0B474 as tb2_G0B474"
        sql_literal += ",tb2.G0B475 as tb2_G0B475"

        sql_literal += ", hm1.TNM as hm1_TNM"
        sql_literal += ", hm1.HNM as hm1_HNM"
        sql_literal += ", tm1.TNM as tm1_TNM"
        sql_literal += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sql_literal += ", jm1.印刷F as jm1_印刷F"
        sql_literal += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sql_literal += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        sql_literal += ", gm1.GENGO as gm1_GENGO"
        sql_literal += ", gm1.SDATE as gm1_SDATE"
        sql_literal += ", gm2.GENGO as gm2_GENGO"
        sql_literal += ", gm2.SDATE as gm2_SDATE"
        sql_literal += ", gm3.GENGO as gm3_GENGO"
        sql_literal += ", gm3.SDATE as gm3_SDATE"

        '前3ヶ月 対象月操作
        '---前3ヶ月対象月計算
        Dim gstuki As Date
        ' And binds tighter than Or, so the test reads (1 to 299) Or 0 Or 999. Those insurer
        ' numbers step back three months from gﾈﾝｹﾞﾂ and all others two; with gﾈﾝｹﾞﾂ in month 6,
        ' insurer 999 gives month 3 and insurer 500 gives month 4. IIf evaluates both DateAdd
        ' calls and returns Object, which is converted back to Date. DateAdd clamps the day to the
        ' target month's last day.
        gstuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or
                      gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or
                      gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999,
                      DateAdd("m", -3, gﾈﾝｹﾞﾂ),
                      DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The start month is added as a constant text column stuki, in the default Date-to-string
        ' form rather than yyyyMMdd. It is appended just before the from clause, so it ends the
        ' select list.
        sql_literal += ",'" & gstuki & "' as stuki"

        '基本 from
        sql_literal += " from GETUB0 as tb1"
        sql_literal += " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"
        sql_literal += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sql_literal += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The 状況県F lookup matches the other report: only entries with HCD 0 and DIV 'G' for the
        ' month and prefecture are attached.
        sql_literal += " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='G'"
        sql_literal += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sql_literal += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' gm3 is the era row containing gstuki, which can differ from gm2 when the two- or
        ' three-month step crosses an era's SDATE.
        sql_literal += " left join GENGO as gm3 on gm3.SDATE <= '" & gstuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & gstuki.ToString("yyyyMMdd") & "'"
        sql_literal += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sql_literal += "  and   tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' "
        sql_literal += "  and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' With HCD fixed at 999, the gikbn1 = 0 branch returns rows only when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 999,
        ' which also means gstuki was taken three months back. Under gikbn1 = 1 the step follows
        ' whatever gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ holds, and the row needs SEL = 1 on the 999 master row.
        sql_literal += "   and   (tb1.HCD = 999) "
        '保険者から 広域保険者以外をｾﾚｸﾄした場合,HCD = が 0000
        '保険者から 広域保険者をｾﾚｸﾄした場合,HCD = が 888
        sql_literal += "  and   (( " & gikbn1.ToString & " = 0 "
        sql_literal += "  and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")"
        sql_literal += " "
        sql_literal += " or  ( " & gikbn1.ToString & "= 1 "
        ' As in the other report, this subquery must return at most one master row, and a missing
        ' row excludes the tb1 row.
        sql_literal += "  and    (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1))"

        ' Sorted by insurer only, because TCD is already pinned by the filter.
        sql_literal += " ORDER BY tb1.hcd "
        sql_literal += ";"


        '実行
        Try
            ' Success depends solely on PrintExec's result for the report ID GBS印91.
            If PrintExec("GBS印91", sql_literal) Then
                GBS印91_Print = True
            End If
        Catch ex As Exception
            ' Wraps errors the same way as GBS印922_Print, putting 'GBS印91' in front of the message
            ' and keeping the cause as InnerException.
            Throw New Exception("GBS印91" & ex.Message, ex)
        End Try
    End Function

End Class
