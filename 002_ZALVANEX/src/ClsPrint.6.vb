' Each public function here assembles one SELECT statement as text for a named monthly report and
' passes it, with the report name, to PrintExec. It returns True only when PrintExec reports
' success. The statement joins GETUB0 to GETUB02 on TCD, HCD, NENDO and TUKI, and left-joins the
' insurer, prefecture, status, author and GENGO tables for header data. Filters come from
' class-level values read at call time (gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gikbn1), so
' they must already hold the wanted period and codes before either function runs. GB0印922_Print
' covers HCD 300 to 887, and GB0印91_Print covers HCD 1 to 299 and also computes an earlier start
' month.
Imports System.Data.SqlClient

Partial Public Class ClsPrint
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' GB0印922
    ''' </summary>
    ''' <returns>True:成功 False:失敗</returns>
    Public Function GB0印922_Print() As Boolean
        ' Assigning the function name sets the default result, so a PrintExec call that returns
        ' False ends in a False return; failures that throw never reach this value.
        GB0印922_Print = False
        Dim sql As String = ""

        ' Every column gets an alias prefixed with its table alias, so same-named columns from
        ' different tables stay distinct in the result; for example hm1.TNM and tm1.TNM come back
        ' as hm1_TNM and tm1_TNM.
        sql = "select "
        sql &= " tb1.TUKI as tb1_TUKI"
        sql &= ",tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.G0B096 as tb1_G0B096"
        sql &= ",tb1.G0B097 as tb1_G0B097"
        sql &= ",tb1.G0B098 as tb1_G0B098"
        sql &= ",tb1.G0B099 as tb1_G0B099"
        sql &= ",tb1.G0B100 as tb1_G0B100"
        sql &= ",tb1.G0B101 as tb1_G0B101"
        sql &= ",tb1.G0B102 as tb1_G0B102"
        sql &= ",tb1.G0B103 as tb1_G0B103"
        sql &= ",tb1.G0B104 as tb1_G0B104"
        sql &= ",tb1.G0B105 as tb1_G0B105"
        sql &= ",tb1.G0B106 as tb1_G0B106"
        sql &= ",tb1.G0B107 as tb1_G0B107"
        sql &= ",tb1.G0B108 as tb1_G0B108"
        sql &= ",tb1.G0B109 as tb1_G0B109"
        sql &= ",tb1.G0B110 as tb1_G0B110"
        sql &= ",tb1.G0B111 as tb1_G0B111"
        sql &= ",tb1.G0B112 as tb1_G0B112"
        sql &= ",tb1.G0B113 as tb1_G0B113"
        sql &= ",tb1.G0B114 as tb1_G0B114"
        sql &= ",tb1.G0B115 as tb1_G0B115"
        sql &= ",tb1.G0B116 as tb1_G0B116"
        sql &= ",tb1.G0B117 as tb1_G0B117"
        sql &= ",tb1.G0B118 as tb1_G0B118"
        sql &= ",tb1.G0B119 as tb1_G0B119"
        sql &= ",tb1.G0B120 as tb1_G0B120"
        sql &= ",tb1.G0B121 as tb1_G0B121"
        sql &= ",tb1.G0B122 as tb1_G0B122"
        sql &= ",tb1.G0B123 as tb1_G0B123"
        sql &= ",tb1.G0B124 as tb1_G0B124"
        sql &= ",tb1.G0B125 as tb1_G0B125"
        sql &= ",tb1.G0B126 as tb1_G0B126"
        sql &= ",tb1.G0B127 as tb1_G0B127"
        sql &= ",tb1.G0B128 as tb1_G0B128"
        sql &= ",tb1.G0B129 as tb1_G0B129"
        sql &= ",tb1.G0B130 as tb1_G0B130"
        sql &= ",tb1.G0B131 as tb1_G0B131"
        sql &= ",tb1.G0B132 as tb1_G0B132"
        sql &= ",tb1.G0B133 as tb1_G0B133"
        sql &= ",tb1.G0B134 as tb1_G0B134"
        sql &= ",tb1.G0B135 as tb1_G0B135"
        sql &= ",tb1.G0B136 as tb1_G0B136"
        sql &= ",tb1.G0B137 as tb1_G0B137"
        sql &= ",tb1.G0B138 as tb1_G0B138"
        sql &= ",tb1.G0B159 as tb1_G0B159"
        sql &= ",tb1.G0B160 as tb1_G0B160"
        sql &= ",tb1.G0B161 as tb1_G0B161"
        sql &= ",tb1.G0B162 as tb1_G0B162"
        sql &= ",tb1.G0B163 as tb1_G0B163"
        sql &= ",tb1.G0B139 as tb1_G0B139"
        sql &= ",tb1.G0B140 as tb1_G0B140"
        sql &= ",tb1.G0B141 as tb1_G0B141"
        sql &= ",tb1.G0B142 as tb1_G0B142"
        sql &= ",tb1.G0B143 as tb1_G0B143"
        sql &= ",tb1.GYB7_1 as tb1_GYB7_1"
        sql &= ",tb1.GYB7_2 as tb1_GYB7_2"
        sql &= ",tb1.GYB8_1 as tb1_GYB8_1"
        sql &= ",tb1.GYB8_2 as tb1_GYB8_2"
        sql &= ",tb1.GYB9_1 as tb1_GYB9_1"
        sql &= ",tb1.G0B180 as tb1_G0B180"
        sql &= ",tb1.G0B181 as tb1_G0B181"
        sql &= ",tb1.G0B182 as tb1_G0B182"
        sql &= ",tb1.RITU01 as tb1_RITU01"
        sql &= ",tb1.RITU02 as tb1_RITU02"
        sql &= ",tb1.RITU03 as tb1_RITU03"
        sql &= ",tb1.MSG101 as tb1_MSG101"
        sql &= ",tb1.MSG102 as tb1_MSG102"
        sql &= ",tb1.MSG103 as tb1_MSG103"
        sql &= ",tb2.G0B278 as tb2_G0B278"
        sql &= ",tb2.G0B279 as tb2_G0B279"
        sql &= ",tb2.G0B280 as tb2_G0B280"
        sql &= ",tb2.G0B281 as tb2_G0B281"
        sql &= ",tb2.G0B282 as tb2_G0B282"
        sql &= ",tb2.G0B283 as tb2_G0B283"
        sql &= ",tb2.G0B284 as tb2_G0B284"
        sql &= ",tb2.G0B285 as tb2_G0B285"
        sql &= ",tb2.G0B286 as tb2_G0B286"
        sql &= ",tb2.G0B287 as tb2_G0B287"
        sql &= ",tb2.G0B288 as tb2_G0B288"
        sql &= ",tb2.G0B534 as tb2_G0B534"
        sql &= ",tb2.G0B535 as tb2_G0B535"
        sql &= ",tb2.G0B536 as tb2_G0B536"
        sql &= ",tb2.G0B537 as tb2_G0B537"
        sql &= ",tb2.G0B538 as tb2_G0B538"
        sql &= ",tb2.G0B539 as tb2_G0B539"
        sql &= ", hm1.TNM as hm1_TNM"
        sql &= ", hm1.HNM as hm1_HNM"
        sql &= ", tm1.TNM as tm1_TNM"
        ' The displayed insurer code prefers a positive oldhcd over hcd and pads it to three
        ' digits with FM000. An oldhcd of 0 or null falls back to hcd, so an hcd of 42 becomes
        ' "042"; with no 保険者マスタ row both are null and so is the result.
        sql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sql &= ", jm1.印刷F as jm1_印刷F"
        sql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is formatted as 24-hour text, so 2:05:09 PM comes out as 14:05:09.
        sql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        sql &= ", sm1.NAME as sm1_NAME"
        sql &= ", gm1.GENGO as gm1_GENGO"
        sql &= ", gm1.SDATE as gm1_SDATE"
        sql &= ", gm2.GENGO as gm2_GENGO"
        sql &= ", gm2.SDATE as gm2_SDATE"

        sql &= " from GETUB0 as tb1"
        ' The inner join drops any GETUB0 row that has no GETUB02 row with the same four keys, so
        ' a record prints only when both tables hold it.
        sql &= " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"

        sql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The subquery groups by every column it selects, which collapses exact duplicate rows of
        ' 状況F before joining; rows that differ in 印刷F or the check date or time still each add a
        ' result row. DIV='G' sits in the join condition, not the WHERE clause, so records with no
        ' matching status still appear with null jm1 columns.
        sql &= " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        ' Only the author row with SCD 1 and DIV 'B' is joined; if none exists, sm1_NAME is null.
        sql &= " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='B'"

        ' Each GENGO join picks the row whose SDATE to EDATE range contains the given date written
        ' as yyyyMMdd text. That fixed-width form makes string order match date order, e.g.
        ' '20190501' sorts after '20181231' and before '20190601'. gm1 is matched on gﾈﾝﾄﾞ and gm2
        ' on gﾈﾝｹﾞﾂ; with no matching row their columns are null.
        sql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        ' gikbn1 is pasted in as a literal, so at most one branch can hold. With 0 the query keeps
        ' the single HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ; with 1 it keeps every HCD from 300 to 887 whose
        ' 保険者マスタ row has SEL = 1; any other value matches nothing. For example, gikbn1 = 0 and
        ' code 305 yield "( 0 = 0 and tb1.HCD = 305) or ( 0= 1 and ...)". NENDO and TUKI are
        ' compared with the default string form of the dates, not the yyyyMMdd form used in the
        ' GENGO joins.
        sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  tb1.HCD between 300 and 887  and  (( " & gikbn1.ToString & " = 0  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")  or  ( " & gikbn1.ToString & "= 1  and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1))"
        ' TCD is fixed by the filter, so in practice rows are ordered by HCD.
        sql &= " order by tb1.tcd, tb1.hcd"

        sql &= ";"

        Try
            ' PrintExec receives the report name and the finished SQL; its Boolean result is the
            ' only path to a True return.
            If PrintExec("GB0印922", sql) Then
                GB0印922_Print = True
            End If
        Catch ex As Exception
            ' Any exception, including one from PrintExec, is rethrown with the report name
            ' prefixed directly to the original message, with no separator. The original is kept
            ' as InnerException, so callers see failures as exceptions rather than as a False
            ' result.
            Throw New Exception("GB0印922" & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' GB0印91
    ''' </summary>
    ''' <returns>True:成功 False:失敗</returns>
    Public Function GB0印91_Print() As Boolean
        ' Uses the same default-False pattern as GB0印922_Print; this report differs in its column
        ' set, its HCD range of 1 to 299 and an extra start-month date.
        GB0印91_Print = False
        Dim sql As String = ""

        sql = "select "
        sql &= " tb1.TUKI as tb1_TUKI"
        sql &= ",tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.G0B021 as tb1_G0B021"
        sql &= ",tb1.G0B022 as tb1_G0B022"
        sql &= ",tb1.G0B023 as tb1_G0B023"
        sql &= ",tb1.G0B033 as tb1_G0B033"
        sql &= ",tb1.GYB4_2 as tb1_GYB4_2"
        sql &= ",tb1.GYB5_2 as tb1_GYB5_2"
        sql &= ",tb1.GYB6_2 as tb1_GYB6_2"
        sql &= ",tb1.G0B035 as tb1_G0B035"
        sql &= ",tb1.G0B036 as tb1_G0B036"
        sql &= ",tb1.G0B037 as tb1_G0B037"
        sql &= ",tb1.G0B038 as tb1_G0B038"
        sql &= ",tb1.G0B039 as tb1_G0B039"
        sql &= ",tb1.G0B040 as tb1_G0B040"
        sql &= ",tb1.G0B041 as tb1_G0B041"
        sql &= ",tb1.G0B042 as tb1_G0B042"
        sql &= ",tb1.G0B043 as tb1_G0B043"
        sql &= ",tb1.G0B044 as tb1_G0B044"
        sql &= ",tb1.G0B071 as tb1_G0B071"
        sql &= ",tb1.G0B072 as tb1_G0B072"
        sql &= ",tb1.G0B073 as tb1_G0B073"
        sql &= ",tb1.G0B074 as tb1_G0B074"
        sql &= ",tb1.G0B075 as tb1_G0B075"
        sql &= ",tb1.G0B152 as tb1_G0B152"
        sql &= ",tb1.G0B154 as tb1_G0B154"
        sql &= ",tb1.G0B077 as tb1_G0B077"
        sql &= ",tb1.G0B078 as tb1_G0B078"
        sql &= ",tb1.G0B079 as tb1_G0B079"
        sql &= ",tb1.G0B080 as tb1_G0B080"
        sql &= ",tb1.G0B081 as tb1_G0B081"
        sql &= ",tb1.G0B082 as tb1_G0B082"
        sql &= ",tb1.G0B156 as tb1_G0B156"
        sql &= ",tb1.G0B083 as tb1_G0B083"
        sql &= ",tb1.G0B084 as tb1_G0B084"
        sql &= ",tb1.G0B085 as tb1_G0B085"
        sql &= ",tb1.G0B091 as tb1_G0B091"
        sql &= ",tb1.G0B092 as tb1_G0B092"
        sql &= ",tb1.G0B093 as tb1_G0B093"
        sql &= ",tb1.G0B094 as tb1_G0B094"
        sql &= ",tb1.G0B095 as tb1_G0B095"
        sql &= ",tb1.G0B174 as tb1_G0B174"
        sql &= ",tb1.G0B175 as tb1_G0B175"
        sql &= ",tb1.G0B176 as tb1_G0B176"
        sql &= ",tb1.G0B177 as tb1_G0B177"
        sql &= ",tb1.G0B186 as tb1_G0B186"
        sql &= ",tb1.G0B187 as tb1_G0B187"
        sql &= ",tb1.G0B188 as tb1_G0B188"
        sql &= ",tb1.G0B189 as tb1_G0B189"
        sql &= ",tb1.G0B190 as tb1_G0B190"
        sql &= ",tb1.G0B210 as tb1_G0B210"
        sql &= ",tb1.G0B211 as tb1_G0B211"
        sql &= ",tb1.G0B201 as tb1_G0B201"
        sql &= ",tb1.G0B185 as tb1_G0B185"
        sql &= ",tb1.G0B208 as tb1_G0B208"
        sql &= ",tb1.G0B209 as tb1_G0B209"
        sql &= ",tb1.G0B030 as tb1_G0B030"
        sql &= ",tb1.G0B207 as tb1_G0B207"
        sql &= ",tb1.G0B090 as tb1_G0B090"
        sql &= ",tb1.MSG101 as tb1_MSG101"
        sql &= ",tb1.MSG102 as tb1_MSG102"
        sql &= ",tb1.MSG103 as tb1_MSG103"
        sql &= ",tb2.G0B300 as tb2_G0B300"
        sql &= ",tb2.G0B231 as tb2_G0B231"
        sql &= ",tb2.G0B260 as tb2_G0B260"
        sql &= ",tb2.G0B220 as tb2_G0B220"
        sql &= ",tb2.G0B221 as tb2_G0B221"
        sql &= ",tb2.G0B226 as tb2_G0B226"
        sql &= ",tb2.G0B229 as tb2_G0B229"
        sql &= ",tb2.G0B232 as tb2_G0B232"
        sql &= ",tb2.G0B233 as tb2_G0B233"
        sql &= ",tb2.G0B234 as tb2_G0B234"
        sql &= ",tb2.G0B235 as tb2_G0B235"
        sql &= ",tb2.G0B244 as tb2_G0B244"
        sql &= ",tb2.G0B246 as tb2_G0B246"
        sql &= ",tb2.G0B247 as tb2_G0B247"
        sql &= ",tb2.G0B256 as tb2_G0B256"
        sql &= ",tb2.G0B257 as tb2_G0B257"
        sql &= ",tb2.G0B259 as tb2_G0B259"
        sql &= ",tb2.G0B325 as tb2_G0B325"
        sql &= ",tb2.G0B296 as tb2_G0B296"
        sql &= ",tb2.G0B299 as tb2_G0B299"
        sql &= ",tb2.G0B293 as tb2_G0B293"
        sql &= ",tb2.G0B295 as tb2_G0B295"
        sql &= ",tb2.G0B473 as tb2_G0B473"
        sql &= ",tb2.G0B298 as tb2_G0B298"
        sql &= ",tb2.G0B294 as tb2_G0B294"
        sql &= ",tb2.G0B297 as tb2_G0B297"
        sql &= ",tb2.G0B301 as tb2_G0B301"
        sql &= ",tb2.G0B302 as tb2_G0B302"
        sql &= ",tb2.G0B304 as tb2_G0B304"
        sql &= ",tb2.G0B303 as tb2_G0B303"
        sql &= ",tb2.G0B305 as tb2_G0B305"
        sql &= ",tb2.G0B306 as tb2_G0B306"
        sql &= ",tb2.G0B307 as tb2_G0B307"
        sql &= ",tb2.G0B308 as tb2_G0B308"
        sql &= ",tb2.G0B309 as tb2_G0B309"
        sql &= ",tb2.G0B310 as tb2_G0B310"
        sql &= ",tb2.G0B312 as tb2_G0B312"
        sql &= ",tb2.G0B311 as tb2_G0B311"
        sql &= ",tb2.G0B313 as tb2_G0B313"
        sql &= ",tb2.G0B314 as tb2_G0B314"
        sql &= ",tb2.G0B323 as tb2_G0B323"
        sql &= ",tb2.G0B321 as tb2_G0B321"
        sql &= ",tb2.G0B322 as tb2_G0B322"
        sql &= ",tb2.G0B318 as tb2_G0B318"
        sql &= ",tb2.G0B319 as tb2_G0B319"
        sql &= ",tb2.G0B320 as tb2_G0B320"
        sql &= ",tb2.G0B315 as tb2_G0B315"
        sql &= ",tb2.G0B255 as tb2_G0B255"
        sql &= ",tb2.G0B316 as tb2_G0B316"
        sql &= ",tb2.G0B254 as tb2_G0B254"
        sql &= ",tb2.G0B317 as tb2_G0B317"
        sql &= ",tb2.G0B474 as tb2_G0B474"
        sql &= ",tb2.G0B475 as tb2_G0B475"
        sql &= ", hm1.TNM as hm1_TNM"
        sql &= ", hm1.HNM as hm1_HNM"
        sql &= ", tm1.TNM as tm1_TNM"
        sql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sql &= ", jm1.印刷F as jm1_印刷F"
        sql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        sql &= ", sm1.NAME as sm1_NAME"
        sql &= ", gm1.GENGO as gm1_GENGO"
        sql &= ", gm1.SDATE as gm1_SDATE"
        sql &= ", gm2.GENGO as gm2_GENGO"
        sql &= ", gm2.SDATE as gm2_SDATE"
        sql &= ", gm3.GENGO as gm3_GENGO"
        sql &= ", gm3.SDATE as gm3_SDATE"

        Dim wkStukiDate As Date
        ' VB's And binds tighter than Or, so the test reads (1 ≤ code ≤ 299) Or code = 0 Or code =
        ' 999. Those codes go back three months from gﾈﾝｹﾞﾂ; all others go back two. For gﾈﾝｹﾞﾂ =
        ' 2020-06-15, code 150 gives 2020-03-15 and code 305 gives 2020-04-15. DateAdd clamps to
        ' the month end, so May 31, 2020 minus three months is Feb 29, 2020. IIf evaluates both
        ' DateAdd calls and returns Object, which is converted to Date on assignment.
        wkStukiDate = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The start month is added as a constant column named stuki, using the default string
        ' conversion of the Date, so every row carries the same value.
        sql &= ",'" & wkStukiDate & "' as stuki"

        sql &= " from GETUB0 as tb1"
        sql &= " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"

        sql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        sql &= " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        sql &= " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='B'"

        sql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' gm3 resolves the GENGO row for the computed start month in the same way gm1 and gm2 do
        ' for gﾈﾝﾄﾞ and gﾈﾝｹﾞﾂ.
        sql &= " left join GENGO as gm3 on gm3.SDATE <= '" & wkStukiDate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wkStukiDate.ToString("yyyyMMdd") & "'"

        ' This is the same gikbn1 switch as in GB0印922_Print, restricted to HCD 1 to 299; the
        ' literal 001 is read as the number 1. With gikbn1 = 0 and a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of 0 or 999, no
        ' rows match, even though that code still chose the three-month offset above.
        sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'   and   tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "'   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   tb1.HCD between 001 and 299   and   (( " & gikbn1.ToString & " = 0   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")  or  ( " & gikbn1.ToString & "= 1   and    (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1))"
        ' Sorting by HCD alone is enough because TCD is fixed by the filter.
        sql &= " ORDER BY tb1.hcd "

        sql &= ";"

        Try
            If PrintExec("GB0印91", sql) Then
                GB0印91_Print = True
            End If
        Catch ex As Exception
            ' Failures are wrapped the same way as in GB0印922_Print, with "GB0印91" prefixed to the
            ' inner message.
            Throw New Exception("GB0印91" & ex.Message, ex)
        End Try

    End Function

End Class
