' Builds one SQL query per insurer-level print job and hands it, with the job's name, to
' PrintExec, reporting success as a Boolean. All three functions join the same two monthly tables
' on prefecture, insurer, fiscal year and month. They add insurer, prefecture, status, author and
' era rows by left join, and filter with the same shared selection values (gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gikbn1), which must be set before any of them is called. They
' differ only in the selected columns and the job name. GB0印92 also computes a period start date
' and a third era lookup.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports Microsoft.Reporting.WebForms


Partial Public Class ClsPrint
    Inherits System.Web.UI.Page

    '印刷（保険者分）８２がく請求用
    Public Function GB0印82_Print() As Boolean
        ' The result starts False and becomes True only when PrintExec returns True; any exception
        ' from PrintExec is rewrapped, so a caller sees either a Boolean or an exception.
        GB0印82_Print = False

        'データ取得
        Dim SQLtxt As String = ""
        ' Every selected column gets an alias prefixed with its table alias (tb1_, tb2_, hm1_ and
        ' so on), so a name that exists in several tables, such as TNM in hm1 and tm1, appears
        ' only once in the result; renaming an alias changes the column name PrintExec receives.
        SQLtxt = "select "
        SQLtxt &= " tb1.TUKI as tb1_TUKI"
        SQLtxt &= ",tb1.NENDO as tb1_NENDO"
        SQLtxt &= ",tb1.TCD as tb1_TCD"
        SQLtxt &= ",tb1.HCD as tb1_HCD"
        SQLtxt &= ",tb1.G0B023 as tb1_G0B023"
        SQLtxt &= ",tb1.G0B024 as tb1_G0B024"
        SQLtxt &= ",tb1.G0B025 as tb1_G0B025"
        SQLtxt &= ",tb1.G0B028 as tb1_G0B028"
        SQLtxt &= ",tb1.G0B030 as tb1_G0B030"
        SQLtxt &= ",tb1.G0B205 as tb1_G0B205"
        SQLtxt &= ",tb1.G0B215 as tb1_G0B215"
        SQLtxt &= ",tb1.G0B036 as tb1_G0B036"
        SQLtxt &= ",tb1.G0B038 as tb1_G0B038"
        SQLtxt &= ",tb1.G0B039 as tb1_G0B039"
        SQLtxt &= ",tb1.G0B040 as tb1_G0B040"
        SQLtxt &= ",tb1.G0B041 as tb1_G0B041"
        SQLtxt &= ",tb1.G0B042 as tb1_G0B042"
        SQLtxt &= ",tb1.G0B043 as tb1_G0B043"
        SQLtxt &= ",tb1.G0B044 as tb1_G0B044"
        SQLtxt &= ",tb1.G0B071 as tb1_G0B071"
        SQLtxt &= ",tb1.G0B072 as tb1_G0B072"
        SQLtxt &= ",tb1.G0B073 as tb1_G0B073"
        SQLtxt &= ",tb1.G0B074 as tb1_G0B074"
        SQLtxt &= ",tb1.G0B075 as tb1_G0B075"
        SQLtxt &= ",tb1.G0B152 as tb1_G0B152"
        SQLtxt &= ",tb1.G0B154 as tb1_G0B154"
        SQLtxt &= ",tb1.G0B077 as tb1_G0B077"
        SQLtxt &= ",tb1.G0B078 as tb1_G0B078"
        SQLtxt &= ",tb1.G0B079 as tb1_G0B079"
        SQLtxt &= ",tb1.G0B080 as tb1_G0B080"
        SQLtxt &= ",tb1.G0B084 as tb1_G0B084"
        SQLtxt &= ",tb1.G0B085 as tb1_G0B085"
        SQLtxt &= ",tb1.G0B179 as tb1_G0B179"
        SQLtxt &= ",tb1.G0B217 as tb1_G0B217"
        SQLtxt &= ",tb1.G0B090 as tb1_G0B090"
        SQLtxt &= ",tb1.G0B091 as tb1_G0B091"
        SQLtxt &= ",tb1.G0B092 as tb1_G0B092"
        SQLtxt &= ",tb1.G0B093 as tb1_G0B093"
        SQLtxt &= ",tb1.G0B094 as tb1_G0B094"
        SQLtxt &= ",tb1.G0B095 as tb1_G0B095"
        SQLtxt &= ",tb1.G0B174 as tb1_G0B174"
        SQLtxt &= ",tb1.G0B175 as tb1_G0B175"
        SQLtxt &= ",tb1.G0B186 as tb1_G0B186"
        SQLtxt &= ",tb1.G0B190 as tb1_G0B190"
        SQLtxt &= ",tb1.G0B191 as tb1_G0B191"
        SQLtxt &= ",tb1.G0B192 as tb1_G0B192"
        SQLtxt &= ",tb1.G0B195 as tb1_G0B195"
        SQLtxt &= ",tb1.G0B200 as tb1_G0B200"
        SQLtxt &= ",tb1.G0B201 as tb1_G0B201"
        SQLtxt &= ",tb1.G0B185 as tb1_G0B185"
        SQLtxt &= ",tb1.G0B207 as tb1_G0B207"
        SQLtxt &= ",tb1.G0B037 as tb1_G0B037"
        SQLtxt &= ",tb1.MSG101 as tb1_MSG101"
        SQLtxt &= ",tb1.MSG102 as tb1_MSG102"
        SQLtxt &= ",tb1.MSG103 as tb1_MSG103"
        SQLtxt &= ",tb2.G0B328 as tb2_G0B328"
        SQLtxt &= ",tb2.G0B331 as tb2_G0B331"
        SQLtxt &= ",tb2.G0B231 as tb2_G0B231"
        SQLtxt &= ",tb2.G0B260 as tb2_G0B260"
        SQLtxt &= ",tb2.G0B220 as tb2_G0B220"
        SQLtxt &= ",tb2.G0B222 as tb2_G0B222"
        SQLtxt &= ",tb2.G0B223 as tb2_G0B223"
        SQLtxt &= ",tb2.G0B224 as tb2_G0B224"
        SQLtxt &= ",tb2.G0B226 as tb2_G0B226"
        SQLtxt &= ",tb2.G0B228 as tb2_G0B228"
        SQLtxt &= ",tb2.G0B229 as tb2_G0B229"
        SQLtxt &= ",tb2.G0B235 as tb2_G0B235"
        SQLtxt &= ",tb2.G0B236 as tb2_G0B236"
        SQLtxt &= ",tb2.G0B237 as tb2_G0B237"
        SQLtxt &= ",tb2.G0B329 as tb2_G0B329"
        SQLtxt &= ",tb2.G0B241 as tb2_G0B241"
        SQLtxt &= ",tb2.G0B243 as tb2_G0B243"
        SQLtxt &= ",tb2.G0B244 as tb2_G0B244"
        SQLtxt &= ",tb2.G0B246 as tb2_G0B246"
        SQLtxt &= ",tb2.G0B248 as tb2_G0B248"
        SQLtxt &= ",tb2.G0B249 as tb2_G0B249"
        SQLtxt &= ",tb2.G0B250 as tb2_G0B250"
        SQLtxt &= ",tb2.G0B251 as tb2_G0B251"
        SQLtxt &= ",tb2.G0B252 as tb2_G0B252"
        SQLtxt &= ",tb2.G0B253 as tb2_G0B253"
        SQLtxt &= ",tb2.G0B254 as tb2_G0B254"
        SQLtxt &= ",tb2.G0B255 as tb2_G0B255"
        SQLtxt &= ",tb2.G0B256 as tb2_G0B256"
        SQLtxt &= ",tb2.G0B257 as tb2_G0B257"
        SQLtxt &= ",tb2.G0B258 as tb2_G0B258"
        SQLtxt &= ",tb2.G0B259 as tb2_G0B259"
        SQLtxt &= ",tb2.G0B299 as tb2_G0B299"
        SQLtxt &= ",tb2.G0B332 as tb2_G0B332"
        SQLtxt &= ",tb2.G0B330 as tb2_G0B330"
        SQLtxt &= ",tb2.G0B334 as tb2_G0B334"
        SQLtxt &= ",tb2.G0B333 as tb2_G0B333"
        SQLtxt &= ",tb2.G0B316 as tb2_G0B316"
        SQLtxt &= ", hm1.TNM as hm1_TNM"
        SQLtxt &= ", hm1.HNM as hm1_HNM"
        SQLtxt &= ", tm1.TNM as tm1_TNM"
        ' Shows the insurer's old number when oldhcd is above zero, otherwise its current number,
        ' padded to three digits by 'FM000': oldhcd 12 gives '012', oldhcd 0 with hcd 45 gives
        ' '045'. With no matching 保険者マスタ row both are null and the column is null.
        SQLtxt &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        SQLtxt &= ", jm1.印刷F as jm1_印刷F"
        SQLtxt &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Returns the check time as text in 24-hour form, for example '14:05:09', so PrintExec
        ' gets no date part.
        SQLtxt &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        SQLtxt &= ", sm1.NAME as sm1_NAME"
        ' gm1 is the era row whose SDATE–EDATE range contains gﾈﾝﾄﾞ, and gm2 the one containing
        ' gﾈﾝｹﾞﾂ; their GENGO and SDATE come back so the era and its start can be shown with each
        ' row.
        SQLtxt &= ", gm1.GENGO as gm1_GENGO"
        SQLtxt &= ", gm1.SDATE as gm1_SDATE"
        SQLtxt &= ", gm2.GENGO as gm2_GENGO"
        SQLtxt &= ", gm2.SDATE as gm2_SDATE"
        ' The inner join keeps only months that exist in both GETUB0 and GETUB02 for the same TCD,
        ' HCD, NENDO and TUKI; a GETUB0 row with no GETUB02 partner is not printed.
        SQLtxt &= " from GETUB0 as tb1"
        SQLtxt &= " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"
        SQLtxt &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SQLtxt &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column collapses exact duplicate 状況F rows, and only DIV 'G'
        ' rows match. If the same TUKI/TCD/HCD has rows that differ in 印刷F or check date/time,
        ' each still joins and the insurer's row is returned once per variant.
        SQLtxt &= " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        ' Only the author row with SCD 1 and DIV 'B' is joined; without one, sm1_NAME is null and
        ' the row is still returned.
        SQLtxt &= " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='B'"
        ' The dates are sent as 8-digit yyyyMMdd literals, for example 1 April 2020 as '20200401'.
        ' If no GENGO range covers the date the era columns are null, and if two ranges overlap
        ' the row appears twice.
        SQLtxt &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQLtxt &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' NENDO and TUKI are compared with gﾈﾝﾄﾞ and gﾈﾝｹﾞﾂ converted by & with the default
        ' Date-to-string conversion, not the yyyyMMdd form used in the era joins. The stored
        ' values must equal that text for any row to match.
        SQLtxt &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                & " and  tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " _
                & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
                & " and  tb1.HCD between 300 and 887 " _
                & " and  (" _
                & "( " & gikbn1.ToString() & " = 0 " _
                & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ")" _
                & " or " _
                & " ( " & gikbn1.ToString() & "= 1 " _
                & " and   (select SEL from 保険者マスタ where " _
                & " TCD = tb1.TCD" _
                & " and HCD = tb1.HCD" _
                & ")  = 1))"
        ' TCD is fixed by the filter, so rows effectively come out in insurer-number order.
        SQLtxt &= " order by tb1.tcd, tb1.hcd"
        SQLtxt &= ";"

        ' The job name passed here is the same text used to prefix the error message below.
        Try
            If PrintExec("GB0印82", SQLtxt) Then
                GB0印82_Print = True
            End If
        Catch ex As Exception
            ' The message is the job name followed directly by the inner message with no
            ' separator, for example "GB0印82" and "timeout" give "GB0印82timeout"; the original
            ' exception is kept as InnerException.
            Throw New Exception("GB0印82" & ex.Message, ex)
        End Try
    End Function

    '印刷（保険者分）９２業務用
    Public Function GB0印92_Print() As Boolean
        ' Same joins, filter and error handling as GB0印82_Print, with a larger tb2 column set, a
        ' third era lookup and a computed period start date returned as stuki.
        GB0印92_Print = False

        'データ取得
        Dim SQLtxt As String = ""
        SQLtxt = "select "
        SQLtxt &= " tb1.TUKI as tb1_TUKI"
        SQLtxt &= ",tb1.NENDO as tb1_NENDO"
        SQLtxt &= ",tb1.TCD as tb1_TCD"
        SQLtxt &= ",tb1.HCD as tb1_HCD"
        SQLtxt &= ",tb1.G0B023 as tb1_G0B023"
        SQLtxt &= ",tb1.G0B036 as tb1_G0B036"
        SQLtxt &= ",tb1.G0B037 as tb1_G0B037"
        SQLtxt &= ",tb1.G0B038 as tb1_G0B038"
        SQLtxt &= ",tb1.G0B039 as tb1_G0B039"
        SQLtxt &= ",tb1.G0B040 as tb1_G0B040"
        SQLtxt &= ",tb1.G0B041 as tb1_G0B041"
        SQLtxt &= ",tb1.G0B042 as tb1_G0B042"
        SQLtxt &= ",tb1.G0B043 as tb1_G0B043"
        SQLtxt &= ",tb1.G0B044 as tb1_G0B044"
        SQLtxt &= ",tb1.G0B071 as tb1_G0B071"
        SQLtxt &= ",tb1.G0B072 as tb1_G0B072"
        SQLtxt &= ",tb1.G0B073 as tb1_G0B073"
        SQLtxt &= ",tb1.G0B074 as tb1_G0B074"
        SQLtxt &= ",tb1.G0B075 as tb1_G0B075"
        SQLtxt &= ",tb1.G0B152 as tb1_G0B152"
        SQLtxt &= ",tb1.G0B154 as tb1_G0B154"
        SQLtxt &= ",tb1.G0B077 as tb1_G0B077"
        SQLtxt &= ",tb1.G0B078 as tb1_G0B078"
        SQLtxt &= ",tb1.G0B079 as tb1_G0B079"
        SQLtxt &= ",tb1.G0B080 as tb1_G0B080"
        SQLtxt &= ",tb1.G0B084 as tb1_G0B084"
        SQLtxt &= ",tb1.G0B085 as tb1_G0B085"
        SQLtxt &= ",tb1.G0B091 as tb1_G0B091"
        SQLtxt &= ",tb1.G0B092 as tb1_G0B092"
        SQLtxt &= ",tb1.G0B093 as tb1_G0B093"
        SQLtxt &= ",tb1.G0B094 as tb1_G0B094"
        SQLtxt &= ",tb1.G0B095 as tb1_G0B095"
        SQLtxt &= ",tb1.G0B174 as tb1_G0B174"
        SQLtxt &= ",tb1.G0B175 as tb1_G0B175"
        SQLtxt &= ",tb1.G0B186 as tb1_G0B186"
        SQLtxt &= ",tb1.G0B190 as tb1_G0B190"
        SQLtxt &= ",tb1.G0B201 as tb1_G0B201"
        SQLtxt &= ",tb1.G0B185 as tb1_G0B185"
        SQLtxt &= ",tb1.G0B030 as tb1_G0B030"
        SQLtxt &= ",tb1.G0B207 as tb1_G0B207"
        SQLtxt &= ",tb1.G0B090 as tb1_G0B090"
        SQLtxt &= ",tb1.G0B024 as tb1_G0B024"
        SQLtxt &= ",tb1.G0B025 as tb1_G0B025"
        SQLtxt &= ",tb1.G0B028 as tb1_G0B028"
        SQLtxt &= ",tb1.G0B205 as tb1_G0B205"
        SQLtxt &= ",tb1.G0B215 as tb1_G0B215"
        SQLtxt &= ",tb1.G0B179 as tb1_G0B179"
        SQLtxt &= ",tb1.G0B217 as tb1_G0B217"
        SQLtxt &= ",tb1.G0B191 as tb1_G0B191"
        SQLtxt &= ",tb1.G0B192 as tb1_G0B192"
        SQLtxt &= ",tb1.G0B195 as tb1_G0B195"
        SQLtxt &= ",tb1.G0B200 as tb1_G0B200"
        SQLtxt &= ",tb1.MSG101 as tb1_MSG101"
        SQLtxt &= ",tb1.MSG102 as tb1_MSG102"
        SQLtxt &= ",tb1.MSG103 as tb1_MSG103"
        SQLtxt &= ",tb2.G0B231 as tb2_G0B231"
        SQLtxt &= ",tb2.G0B260 as tb2_G0B260"
        SQLtxt &= ",tb2.G0B220 as tb2_G0B220"
        SQLtxt &= ",tb2.G0B226 as tb2_G0B226"
        SQLtxt &= ",tb2.G0B229 as tb2_G0B229"
        SQLtxt &= ",tb2.G0B235 as tb2_G0B235"
        SQLtxt &= ",tb2.G0B244 as tb2_G0B244"
        SQLtxt &= ",tb2.G0B246 as tb2_G0B246"
        SQLtxt &= ",tb2.G0B256 as tb2_G0B256"
        SQLtxt &= ",tb2.G0B257 as tb2_G0B257"
        SQLtxt &= ",tb2.G0B259 as tb2_G0B259"
        SQLtxt &= ",tb2.G0B299 as tb2_G0B299"
        SQLtxt &= ",tb2.G0B255 as tb2_G0B255"
        SQLtxt &= ",tb2.G0B316 as tb2_G0B316"
        SQLtxt &= ",tb2.G0B254 as tb2_G0B254"
        SQLtxt &= ",tb2.G0B479 as tb2_G0B479"
        SQLtxt &= ",tb2.G0B480 as tb2_G0B480"
        SQLtxt &= ",tb2.G0B481 as tb2_G0B481"
        SQLtxt &= ",tb2.G0B487 as tb2_G0B487"
        SQLtxt &= ",tb2.G0B491 as tb2_G0B491"
        SQLtxt &= ",tb2.G0B492 as tb2_G0B492"
        SQLtxt &= ",tb2.G0B328 as tb2_G0B328"
        SQLtxt &= ",tb2.G0B331 as tb2_G0B331"
        SQLtxt &= ",tb2.G0B222 as tb2_G0B222"
        SQLtxt &= ",tb2.G0B224 as tb2_G0B224"
        SQLtxt &= ",tb2.G0B228 as tb2_G0B228"
        SQLtxt &= ",tb2.G0B236 as tb2_G0B236"
        SQLtxt &= ",tb2.G0B237 as tb2_G0B237"
        SQLtxt &= ",tb2.G0B329 as tb2_G0B329"
        SQLtxt &= ",tb2.G0B241 as tb2_G0B241"
        SQLtxt &= ",tb2.G0B243 as tb2_G0B243"
        SQLtxt &= ",tb2.G0B248 as tb2_G0B248"
        SQLtxt &= ",tb2.G0B249 as tb2_G0B249"
        SQLtxt &= ",tb2.G0B250 as tb2_G0B250"
        SQLtxt &= ",tb2.G0B251 as tb2_G0B251"
        SQLtxt &= ",tb2.G0B252 as tb2_G0B252"
        SQLtxt &= ",tb2.G0B253 as tb2_G0B253"
        SQLtxt &= ",tb2.G0B258 as tb2_G0B258"
        SQLtxt &= ",tb2.G0B332 as tb2_G0B332"
        SQLtxt &= ",tb2.G0B330 as tb2_G0B330"
        SQLtxt &= ",tb2.G0B334 as tb2_G0B334"
        SQLtxt &= ",tb2.G0B333 as tb2_G0B333"
        SQLtxt &= ",tb2.G0B223 as tb2_G0B223"
        SQLtxt &= ",tb2.G0B494 as tb2_G0B494"
        SQLtxt &= ",tb2.G0B495 as tb2_G0B495"
        SQLtxt &= ",tb2.G0B496 as tb2_G0B496"
        SQLtxt &= ",tb2.G0B497 as tb2_G0B497"
        SQLtxt &= ",tb2.G0B498 as tb2_G0B498"
        SQLtxt &= ",tb2.G0B499 as tb2_G0B499"
        SQLtxt &= ",tb2.G0B500 as tb2_G0B500"
        SQLtxt &= ",tb2.G0B506 as tb2_G0B506"
        SQLtxt &= ",tb2.G0B501 as tb2_G0B501"
        SQLtxt &= ",tb2.G0B502 as tb2_G0B502"
        SQLtxt &= ",tb2.G0B507 as tb2_G0B507"
        SQLtxt &= ",tb2.G0B503 as tb2_G0B503"
        SQLtxt &= ",tb2.G0B504 as tb2_G0B504"
        SQLtxt &= ",tb2.G0B505 as tb2_G0B505"
        SQLtxt &= ", hm1.TNM as hm1_TNM"
        SQLtxt &= ", hm1.HNM as hm1_HNM"
        SQLtxt &= ", tm1.TNM as tm1_TNM"
        SQLtxt &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        SQLtxt &= ", jm1.印刷F as jm1_印刷F"
        SQLtxt &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        SQLtxt &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        SQLtxt &= ", sm1.NAME as sm1_NAME"
        SQLtxt &= ", gm1.GENGO as gm1_GENGO"
        SQLtxt &= ", gm1.SDATE as gm1_SDATE"
        SQLtxt &= ", gm2.GENGO as gm2_GENGO"
        SQLtxt &= ", gm2.SDATE as gm2_SDATE"
        SQLtxt &= ", gm3.GENGO as gm3_GENGO"
        SQLtxt &= ", gm3.SDATE as gm3_SDATE"
        '9月または12月実績の期間の開始年月をDateで取得 
        Dim stuki As Date = IIf((1 <= gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki is embedded as a quoted constant in the Date's default string form, so every
        ' returned row carries the same value and its text follows the current culture.
        SQLtxt &= ",'" & stuki & "' as stuki"
        SQLtxt &= " from GETUB0 as tb1"
        SQLtxt &= " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"
        SQLtxt &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SQLtxt &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        SQLtxt &= " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        SQLtxt &= " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='B'"
        SQLtxt &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQLtxt &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' gm3 is the era whose range contains stuki, so a period that began in an earlier era can
        ' be labelled separately from gm2.
        SQLtxt &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        SQLtxt &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                & "  and   tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " _
                & "  and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
                & "  and   tb1.HCD between 300 and 887 " _
                & "  and   (" _
                & "( " & gikbn1.ToString() & " = 0 " _
                & "  and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ")" _
                & " or " _
                & " ( " & gikbn1.ToString() & "= 1 " _
                & "  and    (select SEL from 保険者マスタ where " _
                & " TCD = tb1.TCD " _
                & " and  HCD = tb1.HCD" _
                & ")  = 1))"
        ' Only hcd is ordered here; with TCD fixed by the filter this gives the same order as the
        ' other two jobs.
        SQLtxt &= " ORDER BY tb1.hcd "
        SQLtxt &= ";"

        Try
            ' The job name "GB0印92" selects what PrintExec does with this query, and it prefixes
            ' any rethrown message.
            If PrintExec("GB0印92", SQLtxt) Then
                GB0印92_Print = True
            End If
        Catch ex As Exception
            Throw New Exception("GB0印92" & ex.Message, ex)
        End Try
    End Function
    '印刷（保険者分）８２がく請求用
    Public Function GB0印822_Print() As Boolean
        ' Same joins, filter and ordering as GB0印82_Print but with a different tb1/tb2 column set,
        ' including the GYB and RITU columns, and no period start date.
        GB0印822_Print = False

        'データ取得
        Dim SQLtxt As String = ""
        SQLtxt = "select "
        SQLtxt &= " tb1.TUKI as tb1_TUKI"
        SQLtxt &= ",tb1.NENDO as tb1_NENDO"
        SQLtxt &= ",tb1.TCD as tb1_TCD"
        SQLtxt &= ",tb1.HCD as tb1_HCD"
        SQLtxt &= ",tb1.G0B096 as tb1_G0B096"
        SQLtxt &= ",tb1.G0B097 as tb1_G0B097"
        SQLtxt &= ",tb1.G0B098 as tb1_G0B098"
        SQLtxt &= ",tb1.G0B099 as tb1_G0B099"
        SQLtxt &= ",tb1.G0B100 as tb1_G0B100"
        SQLtxt &= ",tb1.G0B101 as tb1_G0B101"
        SQLtxt &= ",tb1.G0B102 as tb1_G0B102"
        SQLtxt &= ",tb1.G0B103 as tb1_G0B103"
        SQLtxt &= ",tb1.G0B104 as tb1_G0B104"
        SQLtxt &= ",tb1.G0B105 as tb1_G0B105"
        SQLtxt &= ",tb1.G0B106 as tb1_G0B106"
        SQLtxt &= ",tb1.G0B107 as tb1_G0B107"
        SQLtxt &= ",tb1.G0B108 as tb1_G0B108"
        SQLtxt &= ",tb1.G0B109 as tb1_G0B109"
        SQLtxt &= ",tb1.G0B110 as tb1_G0B110"
        SQLtxt &= ",tb1.G0B111 as tb1_G0B111"
        SQLtxt &= ",tb1.G0B112 as tb1_G0B112"
        SQLtxt &= ",tb1.G0B113 as tb1_G0B113"
        SQLtxt &= ",tb1.G0B114 as tb1_G0B114"
        SQLtxt &= ",tb1.G0B115 as tb1_G0B115"
        SQLtxt &= ",tb1.G0B116 as tb1_G0B116"
        SQLtxt &= ",tb1.G0B117 as tb1_G0B117"
        SQLtxt &= ",tb1.G0B118 as tb1_G0B118"
        SQLtxt &= ",tb1.G0B119 as tb1_G0B119"
        SQLtxt &= ",tb1.G0B120 as tb1_G0B120"
        SQLtxt &= ",tb1.G0B121 as tb1_G0B121"
        SQLtxt &= ",tb1.G0B122 as tb1_G0B122"
        SQLtxt &= ",tb1.G0B123 as tb1_G0B123"
        SQLtxt &= ",tb1.G0B124 as tb1_G0B124"
        SQLtxt &= ",tb1.G0B125 as tb1_G0B125"
        SQLtxt &= ",tb1.G0B126 as tb1_G0B126"
        SQLtxt &= ",tb1.G0B127 as tb1_G0B127"
        SQLtxt &= ",tb1.G0B128 as tb1_G0B128"
        SQLtxt &= ",tb1.G0B129 as tb1_G0B129"
        SQLtxt &= ",tb1.G0B130 as tb1_G0B130"
        SQLtxt &= ",tb1.G0B131 as tb1_G0B131"
        SQLtxt &= ",tb1.G0B132 as tb1_G0B132"
        SQLtxt &= ",tb1.G0B133 as tb1_G0B133"
        SQLtxt &= ",tb1.G0B134 as tb1_G0B134"
        SQLtxt &= ",tb1.G0B135 as tb1_G0B135"
        SQLtxt &= ",tb1.G0B136 as tb1_G0B136"
        SQLtxt &= ",tb1.G0B137 as tb1_G0B137"
        SQLtxt &= ",tb1.G0B138 as tb1_G0B138"
        SQLtxt &= ",tb1.G0B159 as tb1_G0B159"
        SQLtxt &= ",tb1.G0B160 as tb1_G0B160"
        SQLtxt &= ",tb1.G0B161 as tb1_G0B161"
        SQLtxt &= ",tb1.G0B162 as tb1_G0B162"
        SQLtxt &= ",tb1.G0B163 as tb1_G0B163"
        SQLtxt &= ",tb1.G0B139 as tb1_G0B139"
        SQLtxt &= ",tb1.G0B140 as tb1_G0B140"
        SQLtxt &= ",tb1.G0B141 as tb1_G0B141"
        SQLtxt &= ",tb1.G0B142 as tb1_G0B142"
        SQLtxt &= ",tb1.G0B143 as tb1_G0B143"
        ' The GYB and RITU columns are selected under the same tb1_ prefix as the numbered
        ' columns, so they reach PrintExec as tb1_GYB7_1, tb1_RITU01 and so on.
        SQLtxt &= ",tb1.GYB7_1 as tb1_GYB7_1"
        SQLtxt &= ",tb1.GYB7_2 as tb1_GYB7_2"
        SQLtxt &= ",tb1.GYB8_1 as tb1_GYB8_1"
        SQLtxt &= ",tb1.GYB8_2 as tb1_GYB8_2"
        SQLtxt &= ",tb1.GYB9_1 as tb1_GYB9_1"
        SQLtxt &= ",tb1.G0B180 as tb1_G0B180"
        SQLtxt &= ",tb1.G0B181 as tb1_G0B181"
        SQLtxt &= ",tb1.G0B182 as tb1_G0B182"
        SQLtxt &= ",tb1.RITU01 as tb1_RITU01"
        SQLtxt &= ",tb1.RITU02 as tb1_RITU02"
        SQLtxt &= ",tb1.RITU03 as tb1_RITU03"
        SQLtxt &= ",tb1.MSG101 as tb1_MSG101"
        SQLtxt &= ",tb1.MSG102 as tb1_MSG102"
        SQLtxt &= ",tb1.MSG103 as tb1_MSG103"
        ' Only these eleven GETUB02 columns are selected, but the inner join on GETUB02 still
        ' applies. A month with no GETUB02 row is left out even though most printed values come
        ' from GETUB0.
        SQLtxt &= ",tb2.G0B278 as tb2_G0B278"
        SQLtxt &= ",tb2.G0B279 as tb2_G0B279"
        SQLtxt &= ",tb2.G0B280 as tb2_G0B280"
        SQLtxt &= ",tb2.G0B281 as tb2_G0B281"
        SQLtxt &= ",tb2.G0B282 as tb2_G0B282"
        SQLtxt &= ",tb2.G0B283 as tb2_G0B283"
        SQLtxt &= ",tb2.G0B284 as tb2_G0B284"
        SQLtxt &= ",tb2.G0B285 as tb2_G0B285"
        SQLtxt &= ",tb2.G0B286 as tb2_G0B286"
        SQLtxt &= ",tb2.G0B287 as tb2_G0B287"
        SQLtxt &= ",tb2.G0B288 as tb2_G0B288"
        SQLtxt &= ", hm1.TNM as hm1_TNM"
        SQLtxt &= ", hm1.HNM as hm1_HNM"
        SQLtxt &= ", tm1.TNM as tm1_TNM"
        SQLtxt &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        SQLtxt &= ", jm1.印刷F as jm1_印刷F"
        SQLtxt &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        SQLtxt &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        SQLtxt &= ", sm1.NAME as sm1_NAME"
        SQLtxt &= ", gm1.GENGO as gm1_GENGO"
        SQLtxt &= ", gm1.SDATE as gm1_SDATE"
        SQLtxt &= ", gm2.GENGO as gm2_GENGO"
        SQLtxt &= ", gm2.SDATE as gm2_SDATE"
        SQLtxt &= " from GETUB0 as tb1"
        SQLtxt &= " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"
        SQLtxt &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SQLtxt &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        SQLtxt &= " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        SQLtxt &= " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='B'"
        SQLtxt &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQLtxt &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' The filter text matches GB0印82_Print exactly, so a change to the selection rules must be
        ' made in all three functions to keep the jobs consistent.
        SQLtxt &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                & " and  tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " _
                & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
                & " and  tb1.HCD between 300 and 887 " _
                & " and  (" _
                & "( " & gikbn1.ToString() & " = 0 " _
                & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ")" _
                & " or " _
                & " ( " & gikbn1.ToString() & "= 1 " _
                & " and   (select SEL from 保険者マスタ where " _
                & " TCD = tb1.TCD" _
                & " and HCD = tb1.HCD" _
                & ")  = 1))"
        SQLtxt &= " order by tb1.tcd, tb1.hcd"
        SQLtxt &= ";"

        Try
            ' Returns True only when PrintExec does; a False from PrintExec leaves the initial
            ' False in place without an exception.
            If PrintExec("GB0印822", SQLtxt) Then
                GB0印822_Print = True
            End If
        Catch ex As Exception
            ' The rethrown message starts with "GB0印822" so a caller can tell which of the three
            ' jobs failed.
            Throw New Exception("GB0印822" & ex.Message, ex)
        End Try
    End Function
End Class
