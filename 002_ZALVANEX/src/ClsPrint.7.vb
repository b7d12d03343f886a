' Builds the SQL for two reports and passes each query, with its report id, to PrintExec, which
' produces the output and decides the result. Both queries join GETUB0 to GETUB02 on TCD, HCD,
' NENDO and TUKI, then left-join the insurer, prefecture, status, creator and GENGO tables. Their
' filters come from the shared members gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gikbn1, so
' these must be set before either function is called. The two functions differ only in their
' column lists, and both rewrap any exception with their report id.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Data.OleDb
Partial Public Class ClsPrint
    Inherits System.Web.UI.Page

#Region "GB0印101"
    '********************************************************************************
    '処理概要:   印刷SQL：GB0印101
    '*I -->
    '*O 　　 -->
    '返  送    :   0     - 正常
    '                     - 異常
    '********************************************************************************
    Public Function GB0印101_Print() As Boolean
        ' The result stays False unless PrintExec returns True, so a False from PrintExec reaches
        ' the caller as False, not as an exception.
        GB0印101_Print = False
        Dim strSQL As String = ""

        ' Every column gets an alias prefixed with its table alias, such as tb1_ or hm1_, so
        ' same-named columns from different tables stay apart; hm1.TNM and tm1.TNM, for example,
        ' become hm1_TNM and tm1_TNM.
        strSQL = "select "
        strSQL &= " tb1.TUKI as tb1_TUKI"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.G0B021 as tb1_G0B021"
        strSQL &= ",tb1.G0B022 as tb1_G0B022"
        strSQL &= ",tb1.G0B023 as tb1_G0B023"
        strSQL &= ",tb1.G0B033 as tb1_G0B033"
        strSQL &= ",tb1.GYB4_2 as tb1_GYB4_2"
        strSQL &= ",tb1.GYB5_2 as tb1_GYB5_2"
        strSQL &= ",tb1.GYB6_2 as tb1_GYB6_2"
        strSQL &= ",tb1.G0B035 as tb1_G0B035"
        strSQL &= ",tb1.G0B036 as tb1_G0B036"
        strSQL &= ",tb1.G0B037 as tb1_G0B037"
        strSQL &= ",tb1.G0B038 as tb1_G0B038"
        strSQL &= ",tb1.G0B039 as tb1_G0B039"
        strSQL &= ",tb1.G0B040 as tb1_G0B040"
        strSQL &= ",tb1.G0B041 as tb1_G0B041"
        strSQL &= ",tb1.G0B042 as tb1_G0B042"
        strSQL &= ",tb1.G0B043 as tb1_G0B043"
        strSQL &= ",tb1.G0B044 as tb1_G0B044"
        strSQL &= ",tb1.G0B071 as tb1_G0B071"
        strSQL &= ",tb1.G0B072 as tb1_G0B072"
        strSQL &= ",tb1.G0B073 as tb1_G0B073"
        strSQL &= ",tb1.G0B074 as tb1_G0B074"
        strSQL &= ",tb1.G0B075 as tb1_G0B075"
        strSQL &= ",tb1.G0B152 as tb1_G0B152"
        strSQL &= ",tb1.G0B154 as tb1_G0B154"
        strSQL &= ",tb1.G0B077 as tb1_G0B077"
        strSQL &= ",tb1.G0B078 as tb1_G0B078"
        strSQL &= ",tb1.G0B079 as tb1_G0B079"
        strSQL &= ",tb1.G0B080 as tb1_G0B080"
        strSQL &= ",tb1.G0B081 as tb1_G0B081"
        strSQL &= ",tb1.G0B082 as tb1_G0B082"
        strSQL &= ",tb1.G0B156 as tb1_G0B156"
        strSQL &= ",tb1.G0B083 as tb1_G0B083"
        strSQL &= ",tb1.G0B084 as tb1_G0B084"
        strSQL &= ",tb1.G0B085 as tb1_G0B085"
        strSQL &= ",tb1.G0B091 as tb1_G0B091"
        strSQL &= ",tb1.G0B092 as tb1_G0B092"
        strSQL &= ",tb1.G0B093 as tb1_G0B093"
        strSQL &= ",tb1.G0B094 as tb1_G0B094"
        strSQL &= ",tb1.G0B095 as tb1_G0B095"
        strSQL &= ",tb1.G0B174 as tb1_G0B174"
        strSQL &= ",tb1.G0B175 as tb1_G0B175"
        strSQL &= ",tb1.G0B176 as tb1_G0B176"
        strSQL &= ",tb1.G0B177 as tb1_G0B177"
        strSQL &= ",tb1.G0B186 as tb1_G0B186"
        strSQL &= ",tb1.G0B187 as tb1_G0B187"
        strSQL &= ",tb1.G0B188 as tb1_G0B188"
        strSQL &= ",tb1.G0B189 as tb1_G0B189"
        strSQL &= ",tb1.G0B190 as tb1_G0B190"
        strSQL &= ",tb1.G0B210 as tb1_G0B210"
        strSQL &= ",tb1.G0B211 as tb1_G0B211"
        strSQL &= ",tb1.G0B201 as tb1_G0B201"
        strSQL &= ",tb1.G0B185 as tb1_G0B185"
        strSQL &= ",tb1.G0B208 as tb1_G0B208"
        strSQL &= ",tb1.G0B209 as tb1_G0B209"
        strSQL &= ",tb1.G0B030 as tb1_G0B030"
        strSQL &= ",tb1.G0B207 as tb1_G0B207"
        strSQL &= ",tb1.G0B090 as tb1_G0B090"
        strSQL &= ",tb1.MSG101 as tb1_MSG101"
        strSQL &= ",tb1.MSG102 as tb1_MSG102"
        strSQL &= ",tb1.MSG103 as tb1_MSG103"
        strSQL &= ",tb2.G0B300 as tb2_G0B300"
        strSQL &= ",tb2.G0B231 as tb2_G0B231"
        strSQL &= ",tb2.G0B260 as tb2_G0B260"
        strSQL &= ",tb2.G0B220 as tb2_G0B220"
        strSQL &= ",tb2.G0B221 as tb2_G0B221"
        strSQL &= ",tb2.G0B226 as tb2_G0B226"
        strSQL &= ",tb2.G0B229 as tb2_G0B229"
        strSQL &= ",tb2.G0B232 as tb2_G0B232"
        strSQL &= ",tb2.G0B233 as tb2_G0B233"
        strSQL &= ",tb2.G0B234 as tb2_G0B234"
        strSQL &= ",tb2.G0B235 as tb2_G0B235"
        strSQL &= ",tb2.G0B244 as tb2_G0B244"
        strSQL &= ",tb2.G0B246 as tb2_G0B246"
        strSQL &= ",tb2.G0B247 as tb2_G0B247"
        strSQL &= ",tb2.G0B256 as tb2_G0B256"
        strSQL &= ",tb2.G0B257 as tb2_G0B257"
        strSQL &= ",tb2.G0B259 as tb2_G0B259"
        strSQL &= ",tb2.G0B325 as tb2_G0B325"
        strSQL &= ",tb2.G0B296 as tb2_G0B296"
        strSQL &= ",tb2.G0B299 as tb2_G0B299"
        strSQL &= ",tb2.G0B293 as tb2_G0B293"
        strSQL &= ",tb2.G0B295 as tb2_G0B295"
        strSQL &= ",tb2.G0B473 as tb2_G0B473"
        strSQL &= ",tb2.G0B298 as tb2_G0B298"
        strSQL &= ",tb2.G0B294 as tb2_G0B294"
        strSQL &= ",tb2.G0B297 as tb2_G0B297"
        strSQL &= ",tb2.G0B301 as tb2_G0B301"
        strSQL &= ",tb2.G0B302 as tb2_G0B302"
        strSQL &= ",tb2.G0B304 as tb2_G0B304"
        strSQL &= ",tb2.G0B303 as tb2_G0B303"
        strSQL &= ",tb2.G0B305 as tb2_G0B305"
        strSQL &= ",tb2.G0B306 as tb2_G0B306"
        strSQL &= ",tb2.G0B307 as tb2_G0B307"
        strSQL &= ",tb2.G0B308 as tb2_G0B308"
        strSQL &= ",tb2.G0B309 as tb2_G0B309"
        strSQL &= ",tb2.G0B310 as tb2_G0B310"
        strSQL &= ",tb2.G0B312 as tb2_G0B312"
        strSQL &= ",tb2.G0B311 as tb2_G0B311"
        strSQL &= ",tb2.G0B313 as tb2_G0B313"
        strSQL &= ",tb2.G0B314 as tb2_G0B314"
        strSQL &= ",tb2.G0B323 as tb2_G0B323"
        strSQL &= ",tb2.G0B321 as tb2_G0B321"
        strSQL &= ",tb2.G0B322 as tb2_G0B322"
        strSQL &= ",tb2.G0B318 as tb2_G0B318"
        strSQL &= ",tb2.G0B319 as tb2_G0B319"
        strSQL &= ",tb2.G0B320 as tb2_G0B320"
        strSQL &= ",tb2.G0B315 as tb2_G0B315"
        strSQL &= ",tb2.G0B255 as tb2_G0B255"
        strSQL &= ",tb2.G0B316 as tb2_G0B316"
        strSQL &= ",tb2.G0B254 as tb2_G0B254"
        strSQL &= ",tb2.G0B317 as tb2_G0B317"
        strSQL &= ",tb2.G0B474 as tb2_G0B474"
        strSQL &= ",tb2.G0B475 as tb2_G0B475"
        strSQL &= ",tb2.G0B476 as tb2_G0B476"
        strSQL &= ",tb2.G0B477 as tb2_G0B477"
        strSQL &= ", hm1.TNM as hm1_TNM"
        strSQL &= ", hm1.HNM as hm1_HNM"
        strSQL &= ", tm1.TNM as tm1_TNM"
        ' The old code is used when it is positive, otherwise the current one, padded to three
        ' digits by FM000 with no leading blank: oldhcd 12 gives '012', and oldhcd 0 with hcd 7
        ' gives '007'. The value is NULL when no insurer master row matches.
        strSQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL &= ", jm1.印刷F as jm1_印刷F"
        strSQL &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The time is rendered as 24-hour text, for example 14:05:09.
        strSQL &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSQL &= ", sm1.NAME as sm1_NAME"
        strSQL &= ", gm1.GENGO as gm1_GENGO"
        strSQL &= ", gm1.SDATE as gm1_SDATE"
        strSQL &= ", gm2.GENGO as gm2_GENGO"
        strSQL &= ", gm2.SDATE as gm2_SDATE"
        strSQL &= ", gm3.GENGO as gm3_GENGO"
        strSQL &= ", gm3.SDATE as gm3_SDATE"
        ' And binds tighter than Or, so the test reads (1..299) Or 0 Or 999; those codes go back
        ' three months and any other code goes back two. With gﾈﾝｹﾞﾂ on 1 June, code 150 gives 1
        ' March and code 300 gives 1 April. IIf evaluates both DateAdd calls before it chooses
        ' one.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki is joined into the text by VB's default Date-to-String conversion, so this literal
        ' takes the current culture's date format rather than the yyyyMMdd form used in the GENGO
        ' joins.
        strSQL &= ",'" & stuki & "' as stuki"
        strSQL &= " from GETUB0 as tb1"
        ' This is an inner join, so a GETUB0 row without a GETUB02 row matching on all four keys
        ' produces no output line.
        strSQL &= " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column collapses identical 状況F rows, and only DIV 'G' rows
        ' are joined. If distinct rows remain for the same TUKI, TCD and HCD, the report row
        ' repeats once per match.
        strSQL &= " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        ' Only the creator row with SCD 1 and DIV 'B' is joined; if none exists, sm1_NAME is NULL.
        strSQL &= " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='B'"
        ' Each GENGO join picks the row whose SDATE to EDATE range contains a date written as
        ' yyyyMMdd text: gm1 for gﾈﾝﾄﾞ, gm2 for gﾈﾝｹﾞﾂ, gm3 for stuki. Eight-digit text compares
        ' in date order only if SDATE and EDATE use the same form. No containing row gives NULLs,
        ' and overlapping ranges multiply rows.
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' NENDO and TUKI are compared with the default text form of the two dates. HCD is limited
        ' to 1–299, and gikbn1 is inlined as a literal: 0 keeps only insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 keeps
        ' every insurer whose master SEL is 1, and any other value keeps nothing. For example,
        ' gikbn1 0 with code 5 yields "0 = 0 and tb1.HCD = 5". Code 0 or 999 with gikbn1 0 matches
        ' no row because of the range test.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'   and   tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "'" _
                & "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                & "   and   tb1.HCD between 001 and 299" _
                & "   and   (( " & gikbn1.ToString & " = 0" _
                & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")" _
                & "  or  ( " & gikbn1.ToString & "= 1" _
                & "   and    (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1))"

        ' Rows come out in ascending insurer code, which sets the order they reach PrintExec.
        strSQL &= " ORDER BY tb1.hcd "
        strSQL &= ";"

        Try
            ' The report id tells PrintExec which layout to use with this result set.
            If PrintExec("GB0印101", strSQL) = True Then
                Return True
            End If
        Catch ex As Exception
            ' The report id is prefixed straight onto the message with no separator, and the
            ' original exception is kept as InnerException.
            Throw New Exception("GB0印101" & ex.Message, ex)
        End Try

    End Function
#End Region
#Region "GB0印111"
    '********************************************************************************
    '処理概要:   印刷SQL：GB0印111
    '*I -->
    '*O 　　 -->
    '返  送    :   0     - 正常
    '                     - 異常
    '********************************************************************************
    Public Function GB0印111_Print() As Boolean
        ' As in GB0印101, the result is False unless PrintExec reports success.
        GB0印111_Print = False
        Dim strSQL As String = ""

        ' The FROM, joins, WHERE and ORDER BY match GB0印101. The column list differs: several tb1
        ' and tb2 columns such as G0B021, G0B081 and G0B305 are absent, and a block of extra tb2
        ' columns follows.
        strSQL = "select "
        strSQL &= " tb1.TUKI as tb1_TUKI"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.G0B023 as tb1_G0B023"
        strSQL &= ",tb1.G0B033 as tb1_G0B033"
        strSQL &= ",tb1.GYB4_2 as tb1_GYB4_2"
        strSQL &= ",tb1.GYB5_2 as tb1_GYB5_2"
        strSQL &= ",tb1.GYB6_2 as tb1_GYB6_2"
        strSQL &= ",tb1.G0B035 as tb1_G0B035"
        strSQL &= ",tb1.G0B036 as tb1_G0B036"
        strSQL &= ",tb1.G0B037 as tb1_G0B037"
        strSQL &= ",tb1.G0B038 as tb1_G0B038"
        strSQL &= ",tb1.G0B039 as tb1_G0B039"
        strSQL &= ",tb1.G0B040 as tb1_G0B040"
        strSQL &= ",tb1.G0B041 as tb1_G0B041"
        strSQL &= ",tb1.G0B042 as tb1_G0B042"
        strSQL &= ",tb1.G0B043 as tb1_G0B043"
        strSQL &= ",tb1.G0B044 as tb1_G0B044"
        strSQL &= ",tb1.G0B071 as tb1_G0B071"
        strSQL &= ",tb1.G0B072 as tb1_G0B072"
        strSQL &= ",tb1.G0B073 as tb1_G0B073"
        strSQL &= ",tb1.G0B074 as tb1_G0B074"
        strSQL &= ",tb1.G0B075 as tb1_G0B075"
        strSQL &= ",tb1.G0B152 as tb1_G0B152"
        strSQL &= ",tb1.G0B154 as tb1_G0B154"
        strSQL &= ",tb1.G0B077 as tb1_G0B077"
        strSQL &= ",tb1.G0B078 as tb1_G0B078"
        strSQL &= ",tb1.G0B079 as tb1_G0B079"
        strSQL &= ",tb1.G0B080 as tb1_G0B080"
        strSQL &= ",tb1.G0B084 as tb1_G0B084"
        strSQL &= ",tb1.G0B085 as tb1_G0B085"
        strSQL &= ",tb1.G0B091 as tb1_G0B091"
        strSQL &= ",tb1.G0B092 as tb1_G0B092"
        strSQL &= ",tb1.G0B093 as tb1_G0B093"
        strSQL &= ",tb1.G0B094 as tb1_G0B094"
        strSQL &= ",tb1.G0B095 as tb1_G0B095"
        strSQL &= ",tb1.G0B174 as tb1_G0B174"
        strSQL &= ",tb1.G0B175 as tb1_G0B175"
        strSQL &= ",tb1.G0B186 as tb1_G0B186"
        strSQL &= ",tb1.G0B190 as tb1_G0B190"
        strSQL &= ",tb1.G0B210 as tb1_G0B210"
        strSQL &= ",tb1.G0B211 as tb1_G0B211"
        strSQL &= ",tb1.G0B201 as tb1_G0B201"
        strSQL &= ",tb1.G0B185 as tb1_G0B185"
        strSQL &= ",tb1.G0B208 as tb1_G0B208"
        strSQL &= ",tb1.G0B209 as tb1_G0B209"
        strSQL &= ",tb1.G0B030 as tb1_G0B030"
        strSQL &= ",tb1.G0B207 as tb1_G0B207"
        strSQL &= ",tb1.G0B090 as tb1_G0B090"
        strSQL &= ",tb1.MSG101 as tb1_MSG101"
        strSQL &= ",tb1.MSG102 as tb1_MSG102"
        strSQL &= ",tb1.MSG103 as tb1_MSG103"
        strSQL &= ",tb2.G0B300 as tb2_G0B300"
        strSQL &= ",tb2.G0B231 as tb2_G0B231"
        strSQL &= ",tb2.G0B260 as tb2_G0B260"
        strSQL &= ",tb2.G0B220 as tb2_G0B220"
        strSQL &= ",tb2.G0B226 as tb2_G0B226"
        strSQL &= ",tb2.G0B229 as tb2_G0B229"
        strSQL &= ",tb2.G0B235 as tb2_G0B235"
        strSQL &= ",tb2.G0B244 as tb2_G0B244"
        strSQL &= ",tb2.G0B246 as tb2_G0B246"
        strSQL &= ",tb2.G0B256 as tb2_G0B256"
        strSQL &= ",tb2.G0B257 as tb2_G0B257"
        strSQL &= ",tb2.G0B259 as tb2_G0B259"
        strSQL &= ",tb2.G0B325 as tb2_G0B325"
        strSQL &= ",tb2.G0B296 as tb2_G0B296"
        strSQL &= ",tb2.G0B299 as tb2_G0B299"
        strSQL &= ",tb2.G0B293 as tb2_G0B293"
        strSQL &= ",tb2.G0B295 as tb2_G0B295"
        strSQL &= ",tb2.G0B473 as tb2_G0B473"
        strSQL &= ",tb2.G0B298 as tb2_G0B298"
        strSQL &= ",tb2.G0B294 as tb2_G0B294"
        strSQL &= ",tb2.G0B297 as tb2_G0B297"
        strSQL &= ",tb2.G0B301 as tb2_G0B301"
        strSQL &= ",tb2.G0B302 as tb2_G0B302"
        strSQL &= ",tb2.G0B304 as tb2_G0B304"
        strSQL &= ",tb2.G0B303 as tb2_G0B303"
        strSQL &= ",tb2.G0B309 as tb2_G0B309"
        strSQL &= ",tb2.G0B312 as tb2_G0B312"
        strSQL &= ",tb2.G0B313 as tb2_G0B313"
        strSQL &= ",tb2.G0B314 as tb2_G0B314"
        strSQL &= ",tb2.G0B323 as tb2_G0B323"
        strSQL &= ",tb2.G0B321 as tb2_G0B321"
        strSQL &= ",tb2.G0B320 as tb2_G0B320"
        strSQL &= ",tb2.G0B315 as tb2_G0B315"
        strSQL &= ",tb2.G0B255 as tb2_G0B255"
        strSQL &= ",tb2.G0B316 as tb2_G0B316"
        strSQL &= ",tb2.G0B254 as tb2_G0B254"
        strSQL &= ",tb2.G0B317 as tb2_G0B317"
        strSQL &= ",tb2.G0B474 as tb2_G0B474"
        strSQL &= ",tb2.G0B475 as tb2_G0B475"
        strSQL &= ",tb2.G0B476 as tb2_G0B476"
        strSQL &= ",tb2.G0B477 as tb2_G0B477"

        ' These tb2 columns, G0B478 to G0B492 with G0B322 placed among them, appear only in this
        ' report.
        strSQL &= ",tb2.G0B479 as tb2_G0B479"
        strSQL &= ",tb2.G0B480 as tb2_G0B480"
        strSQL &= ",tb2.G0B481 as tb2_G0B481"
        strSQL &= ",tb2.G0B483 as tb2_G0B483"
        strSQL &= ",tb2.G0B484 as tb2_G0B484"
        strSQL &= ",tb2.G0B485 as tb2_G0B485"
        strSQL &= ",tb2.G0B482 as tb2_G0B482"
        strSQL &= ",tb2.G0B478 as tb2_G0B478"
        strSQL &= ",tb2.G0B486 as tb2_G0B486"
        strSQL &= ",tb2.G0B487 as tb2_G0B487"
        strSQL &= ",tb2.G0B322 as tb2_G0B322"
        strSQL &= ",tb2.G0B488 as tb2_G0B488"
        strSQL &= ",tb2.G0B489 as tb2_G0B489"
        strSQL &= ",tb2.G0B490 as tb2_G0B490"
        strSQL &= ",tb2.G0B491 as tb2_G0B491"
        strSQL &= ",tb2.G0B492 as tb2_G0B492"

        strSQL &= ", hm1.TNM as hm1_TNM"
        strSQL &= ", hm1.HNM as hm1_HNM"
        strSQL &= ", tm1.TNM as tm1_TNM"
        ' Same code choice as GB0印101: oldhcd when it is positive, otherwise hcd, padded to three
        ' digits.
        strSQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        strSQL &= ", jm1.印刷F as jm1_印刷F"
        strSQL &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSQL &= ", sm1.NAME as sm1_NAME"
        strSQL &= ", gm1.GENGO as gm1_GENGO"
        strSQL &= ", gm1.SDATE as gm1_SDATE"
        strSQL &= ", gm2.GENGO as gm2_GENGO"
        strSQL &= ", gm2.SDATE as gm2_SDATE"
        strSQL &= ", gm3.GENGO as gm3_GENGO"
        strSQL &= ", gm3.SDATE as gm3_SDATE"
        ' The same three-or-two-month rule as GB0印101; code 999 with gﾈﾝｹﾞﾂ on 1 June gives 1
        ' March.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' This literal also uses the culture's default date text, not yyyyMMdd.
        strSQL &= ",'" & stuki & "' as stuki"

        strSQL &= " from GETUB0 as tb1"
        ' The inner join drops GETUB0 rows that have no GETUB02 row for the same four keys.
        strSQL &= " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Duplicate status rows are collapsed and only DIV 'G' is joined, so distinct surviving
        ' rows repeat the report row.
        strSQL &= " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        strSQL &= " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='B'"
        ' gm1, gm2 and gm3 give the GENGO rows whose ranges contain gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and stuki
        ' respectively, compared as eight-digit text.
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' The filter matches GB0印101: gikbn1 0 selects the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 selects
        ' insurers with SEL 1, and both are limited to HCD 1–299. The SEL subquery must return at
        ' most one row per TCD and HCD, or the query fails.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'   and   tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "'" _
                & "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                & "   and   tb1.HCD between 001 and 299" _
                & "   and   (( " & gikbn1.ToString & " = 0" _
                & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")" _
                & "  or  ( " & gikbn1.ToString & "= 1" _
                & "   and    (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1))"
        strSQL &= " ORDER BY tb1.hcd "
        strSQL &= ";"

        Try
            ' PrintExec receives this report's own id together with the wider column set.
            If PrintExec("GB0印111", strSQL) = True Then
                Return True
            End If
        Catch ex As Exception
            ' The id is prefixed to the message and the cause kept, so the caller can tell which
            ' of the two reports failed.
            Throw New Exception("GB0印111" & ex.Message, ex)
        End Try

    End Function
#End Region

End Class
