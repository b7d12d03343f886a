' Five report routines each build one SELECT statement as text from shared state values (gﾈﾝｹﾞﾂ,
' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gikbn1–3, gskbn1, gskbn3, gopt1), pass it to PrintExec with
' a report key, and return True only when PrintExec reports success. Those state values must
' therefore be set before any of these functions is called. Every query joins the insurer and
' prefecture masters for display names, and joins GENGO to find the era row whose SDATE–EDATE
' range covers a given date. Failures from PrintExec are rethrown as a new exception whose message
' starts with the report key.
Option Explicit On

Imports System.Web.UI
Imports Microsoft.Reporting.WebForms
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.IO.Compression
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class ClsPrint
    Inherits System.Web.UI.Page

    '印刷パラメータ保持

    '統計印刷
    Public Function GF0印一11_Print() As Boolean
        ' The result stays False unless PrintExec returns True; a False from PrintExec is passed
        ' back as False, and an exception becomes a wrapped rethrow.
        GF0印一11_Print = False

        Dim SSQL As String
        Dim dtsdate As Date

        SSQL = ""

        '新しい一覧
        SSQL = "select "

        '統計表用
        SSQL += " tb1.TUKI as tb1_TUKI"
        ' Each column is aliased with its table alias as a prefix, e.g. tb1.G0F002 becomes
        ' tb1_G0F002, so columns with the same name in different tables keep distinct names in the
        ' result.
        SSQL += ",tb1.NENDO as tb1_NENDO"
        SSQL += ",tb1.TCD as tb1_TCD"
        SSQL += ",tb1.HCD as tb1_HCD"
        SSQL += ",tb1.G0F002 as tb1_G0F002"
        SSQL += ",tb1.G0F001 as tb1_G0F001"
        SSQL += ",tb1.G0F109 as tb1_G0F109"
        SSQL += ",tb1.G0F019 as tb1_G0F019"
        SSQL += ",tb1.G0F114 as tb1_G0F114"
        SSQL += ",tb1.G0F003 as tb1_G0F003"
        SSQL += ",tb1.G0F006 as tb1_G0F006"
        SSQL += ",tb1.G0F110 as tb1_G0F110"
        SSQL += ",tb1.G0F113 as tb1_G0F113"
        SSQL += ",tb1.G0F020 as tb1_G0F020"
        SSQL += ",tb1.G0F021 as tb1_G0F021"
        SSQL += ",tb1.G0F024 as tb1_G0F024"
        SSQL += ",tb1.G0F115 as tb1_G0F115"
        SSQL += ",tb1.G0F116 as tb1_G0F116"
        SSQL += ",tb1.G0F119 as tb1_G0F119"
        SSQL += ",tb1.G0F065 as tb1_G0F065"
        SSQL += ",tb1.G0F083 as tb1_G0F083"
        SSQL += ",tb1.G0F066 as tb1_G0F066"
        SSQL += ",tb1.G0F084 as tb1_G0F084"
        SSQL += ",tb1.G0F067 as tb1_G0F067"
        SSQL += ",tb1.G0F085 as tb1_G0F085"
        SSQL += ",tb1.G0F069 as tb1_G0F069"
        SSQL += ",tb1.G0F087 as tb1_G0F087"
        SSQL += ",tb1.G0F120 as tb1_G0F120"
        SSQL += ",tb1.G0F123 as tb1_G0F123"
        SSQL += ",tb1.G0F126 as tb1_G0F126"
        SSQL += ",tb1.G0F129 as tb1_G0F129"
        SSQL += ",tb1.G0F071 as tb1_G0F071"
        SSQL += ",tb1.G0F090 as tb1_G0F090"
        SSQL += ",tb1.G0F072 as tb1_G0F072"
        SSQL += ",tb1.G0F091 as tb1_G0F091"
        SSQL += ",tb1.G0F073 as tb1_G0F073"
        SSQL += ",tb1.G0F092 as tb1_G0F092"
        SSQL += ",tb1.G0F075 as tb1_G0F075"
        SSQL += ",tb1.G0F094 as tb1_G0F094"
        SSQL += ",tb1.G0F121 as tb1_G0F121"
        SSQL += ",tb1.G0F124 as tb1_G0F124"
        SSQL += ",tb1.G0F127 as tb1_G0F127"
        SSQL += ",tb1.G0F130 as tb1_G0F130"
        SSQL += ",tb1.G0F077 as tb1_G0F077"
        SSQL += ",tb1.G0F097 as tb1_G0F097"
        SSQL += ",tb1.G0F078 as tb1_G0F078"
        SSQL += ",tb1.G0F098 as tb1_G0F098"
        SSQL += ",tb1.G0F079 as tb1_G0F079"
        SSQL += ",tb1.G0F099 as tb1_G0F099"
        SSQL += ",tb1.G0F081 as tb1_G0F081"
        SSQL += ",tb1.G0F101 as tb1_G0F101"
        SSQL += ",tb1.G0F122 as tb1_G0F122"
        SSQL += ",tb1.G0F125 as tb1_G0F125"
        SSQL += ",tb1.G0F128 as tb1_G0F128"
        SSQL += ",tb1.G0F131 as tb1_G0F131"
        SSQL += ",tb1.G0F211 as tb1_G0F211"
        SSQL += ",tb1.G0F212 as tb1_G0F212"
        SSQL += ",tb1.G0F213 as tb1_G0F213"
        SSQL += ",tb1.G0F216 as tb1_G0F216"
        SSQL += ",tb1.G0F064 as tb1_G0F064"
        SSQL += ",tb1.G0F031 as tb1_G0F031"
        SSQL += ",tb1.G0F032 as tb1_G0F032"
        SSQL += ",tb1.G0F033 as tb1_G0F033"
        SSQL += ",tb1.G0F034 as tb1_G0F034"
        SSQL += ",tb1.G0F035 as tb1_G0F035"
        SSQL += ",tb1.G0F043 as tb1_G0F043"
        SSQL += ",tb1.G0F044 as tb1_G0F044"
        SSQL += ",tb1.G0F045 as tb1_G0F045"
        SSQL += ",tb1.G0F046 as tb1_G0F046"
        SSQL += ",tb1.G0F047 as tb1_G0F047"
        SSQL += ",tb1.G0F176 as tb1_G0F176"
        SSQL += ",tb1.G0F177 as tb1_G0F177"
        SSQL += ",tb1.G0F178 as tb1_G0F178"
        SSQL += ",tb1.G0F182 as tb1_G0F182"

        ' tb4 is GETUF04, joined to tb1 on the same TCD, HCD and TUKI.
        SSQL += ",tb4.G0F326 as tb4_G0F326"
        SSQL += ",tb4.G0F325 as tb4_G0F325"
        SSQL += ",tb4.G0F337 as tb4_G0F337"
        SSQL += ",tb4.G0F354 as tb4_G0F354"
        SSQL += ",tb4.G0F366 as tb4_G0F366"
        SSQL += ",tb4.G0F327 as tb4_G0F327"
        SSQL += ",tb4.G0F330 as tb4_G0F330"
        SSQL += ",tb4.G0F338 as tb4_G0F338"
        SSQL += ",tb4.G0F341 as tb4_G0F341"
        SSQL += ",tb4.G0F355 as tb4_G0F355"
        SSQL += ",tb4.G0F356 as tb4_G0F356"
        SSQL += ",tb4.G0F359 as tb4_G0F359"
        SSQL += ",tb4.G0F367 as tb4_G0F367"
        SSQL += ",tb4.G0F368 as tb4_G0F368"
        SSQL += ",tb4.G0F371 as tb4_G0F371"
        SSQL += ",tb4.G0F516 as tb4_G0F516"
        SSQL += ",tb4.G0F517 as tb4_G0F517"
        SSQL += ",tb4.G0F518 as tb4_G0F518"
        SSQL += ",tb4.G0F520 as tb4_G0F520"
        SSQL += ",tb4.G0F521 as tb4_G0F521"
        SSQL += ",tb4.G0F522 as tb4_G0F522"
        SSQL += ",tb4.G0F524 as tb4_G0F524"
        SSQL += ",tb4.G0F525 as tb4_G0F525"
        SSQL += ",tb4.G0F526 as tb4_G0F526"
        SSQL += ",tb4.G0F528 as tb4_G0F528"
        SSQL += ",tb4.G0F529 as tb4_G0F529"
        SSQL += ",tb4.G0F530 as tb4_G0F530"
        SSQL += ",tb4.G0F532 as tb4_G0F532"
        SSQL += ",tb4.G0F533 as tb4_G0F533"
        SSQL += ",tb4.G0F534 as tb4_G0F534"
        SSQL += ",tb4.G0F536 as tb4_G0F536"
        SSQL += ",tb4.G0F537 as tb4_G0F537"
        SSQL += ",tb4.G0F538 as tb4_G0F538"

        SSQL += ",tb4.G0F331 as tb4_G0F331"
        SSQL += ",tb4.G0F332 as tb4_G0F332"
        SSQL += ",tb4.G0F333 as tb4_G0F333"
        SSQL += ",tb4.G0F336 as tb4_G0F336"
        SSQL += ",tb4.G0F450 as tb4_G0F450"
        SSQL += ",tb4.G0F451 as tb4_G0F451"
        SSQL += ",tb4.G0F452 as tb4_G0F452"
        SSQL += ",tb4.G0F453 as tb4_G0F453"
        SSQL += ",tb4.G0F454 as tb4_G0F454"
        SSQL += ",tb4.G0F566 as tb4_G0F566"
        SSQL += ",tb4.G0F567 as tb4_G0F567"
        SSQL += ",tb4.G0F462 as tb4_G0F462"
        SSQL += ",tb4.G0F463 as tb4_G0F463"
        SSQL += ",tb4.G0F464 as tb4_G0F464"
        SSQL += ",tb4.G0F465 as tb4_G0F465"
        SSQL += ",tb4.G0F466 as tb4_G0F466"
        SSQL += ",tb4.G0F568 as tb4_G0F568"
        SSQL += ",tb4.G0F569 as tb4_G0F569"
        SSQL += ",tb4.G0F360 as tb4_G0F360"
        SSQL += ",tb4.G0F361 as tb4_G0F361"
        SSQL += ",tb4.G0F362 as tb4_G0F362"
        SSQL += ",tb4.G0F365 as tb4_G0F365"

        ' tb5 is GETUF05, joined on the same three keys as tb4.
        SSQL += ",tb5.G0F560 as tb5_G0F560"
        SSQL += ",tb5.G0F561 as tb5_G0F561"
        SSQL += ",tb5.G0F563 as tb5_G0F563"
        SSQL += ",tb5.G0F564 as tb5_G0F564"
        SSQL += ",tb5.G0F562 as tb5_G0F562"
        SSQL += ",tb5.G0F565 as tb5_G0F565"
        SSQL += ",tb5.G0F570 as tb5_G0F570"
        SSQL += ",tb5.G0F571 as tb5_G0F571"

        '一覧表用
        SSQL += ", hm1.TNM as hm1_TNM"
        SSQL += ", hm1.HNM as hm1_HNM"
        SSQL += ", tm1.TNM as tm1_TNM"
        ' hm1_hcd shows the old insurer code when one exists, zero-padded to three digits. For
        ' example, oldhcd 12 gives '012', and oldhcd 0 with hcd 7 gives '007'. A missing master
        ' row leaves it null.
        SSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        '和暦対応
        SSQL += ", gm1.GENGO as gm1_GENGO"
        ' The GENGO joins compare dates as yyyyMMdd text, which sorts in the same order as the
        ' dates. gm1 covers gﾈﾝﾄﾞ, gm2 covers gﾈﾝｹﾞﾂ and gm3 covers dtsdate. If era ranges
        ' overlapped, each extra matching row would duplicate the output row.
        SSQL += ", gm1.SDATE as gm1_SDATE"
        SSQL += ", gm2.GENGO as gm2_GENGO"
        SSQL += ", gm2.SDATE as gm2_SDATE"
        '和暦対応
        SSQL += ", gm3.GENGO as gm3_GENGO"
        SSQL += ", gm3.SDATE as gm3_SDATE"

        '対応年月日複合資格データ
        dtsdate = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Because And binds tighter than Or, the test is (1 to 299) Or 0 Or 999. Those codes step
        ' back three months from gﾈﾝｹﾞﾂ and every other code steps back two. For example, month 6
        ' becomes month 3 for code 100 and month 4 for code 500. The value goes into every row as
        ' the constant text column stuki, in the Date's default string form.
        SSQL += ",'" & dtsdate & "' as stuki"

        ' The two inner joins keep a GETUF0 row only when GETUF04 and GETUF05 both have a row with
        ' the same TCD, HCD and TUKI.
        SSQL += " from GETUF0 as tb1"        '一覧用
        SSQL += " inner join GETUF04 as tb4 on tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD and tb1.TUKI =  tb4.TUKI"    '統計用
        SSQL += " inner join GETUF05 as tb5 on tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD and tb1.TUKI =  tb5.TUKI"    '統計用

        '一覧用
        SSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ' The left joins keep rows that have no master match; their name columns then come back
        ' null.
        SSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        '和暦対応(年度:3月)
        SSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        '和暦対応(月)
        SSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        '和暦対応(月)
        SSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & dtsdate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & dtsdate.ToString("yyyyMMdd") & "'"

        '年度用
        SSQL += " left join GENGO as gm10 on gm10.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm10.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SSQL += " left join GENGO as gm11 on gm11.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm11.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"

        ' tb1.HCD is already fixed to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so gikbn1 = 0 adds nothing. gikbn1 = 1 keeps
        ' the rows only when that insurer's SEL in 保険者マスタ is 1, and any other gikbn1 value returns
        ' no rows. gikbn1 is placed unquoted into the text.
        SSQL += "  where tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " _
             & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
             & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " _
             & " and  tb1.TCD = tb4.TCD " _
             & " and  tb4.TCD = tb5.TCD " _
             & " and  tb1.HCD = tb4.HCD " _
             & " and  tb4.HCD = tb5.HCD " _
             & " and  tb1.TUKI = tb4.TUKI " _
             & " and  tb4.TUKI = tb5.TUKI " _
             & " and  (( " & gikbn1.ToString() & " = 0 " _
             & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ") " _
             & " or  ( " & gikbn1.ToString() & "= 1 " _
             & " and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1))"

        SSQL += " ORDER BY tb1.hcd "

        SSQL += ";"

        Try
            ' PrintExec receives the report key and the finished query, and its Boolean becomes
            ' this function's result.
            If PrintExec("GF0印一11", SSQL) Then
                GF0印一11_Print = True
            End If
        Catch ex As Exception
            ' The key is joined to the inner message with no separator, and the original exception
            ' is kept as InnerException.
            Throw New Exception("GF0印一11" & ex.Message, ex)
        End Try
    End Function

    'エラー印刷
    Public Function GNERR印_Print() As Boolean
        ' Lists every GNERR row with a non-empty errcd, across all prefectures, insurers and
        ' months. None of the selection state filters this query; only the era dates use it.
        GNERR印_Print = False

        Dim SSQL As String

        SSQL = ""

        '共通
        SSQL = "select "

        '統計表用
        SSQL += " tb1.TCD as tb1_TCD"
        SSQL += ",tb1.HCD as tb1_HCD"
        SSQL += ",tb1.NENDO as tb1_NENDO"
        SSQL += ",tb1.TUKI as tb1_TUKI"

        SSQL += ",tb1.ERRCD as tb1_ERRCD"
        SSQL += ",tb1.様式 as tb1_様式"
        SSQL += ",tb1.ﾁｪｯｸ内容 as tb1_ﾁｪｯｸ内容"
        SSQL += ",tb1.左辺 as tb1_左辺"
        SSQL += ",tb1.右辺 as tb1_右辺"
        SSQL += ",tb1.差額 as tb1_差額"
        SSQL += ",tb1.正誤 as tb1_正誤"

        ' gikbn1 and gopt1 are copied into each row as constant columns tb1_GNKBN and tb1_GNOPT,
        ' so the report can read the option values from its data. Their ToString text goes in
        ' unquoted, so it must form a valid SQL literal.
        SSQL += "," & gikbn1.ToString() & " as tb1_GNKBN"
        SSQL += "," & gopt1.ToString() & " as tb1_GNOPT"

        SSQL += ", hm1.TNM as hm1_TNM"
        SSQL += ", hm1.HNM as hm1_HNM"
        SSQL += ", tm1.TNM as tm1_TNM"
        SSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        SSQL += ", gm1.GENGO as gm1_GENGO"
        SSQL += ", gm1.SDATE as gm1_SDATE"
        SSQL += ", gm2.GENGO as gm2_GENGO"
        SSQL += ", gm2.SDATE as gm2_SDATE"

        SSQL += " from GNERR as tb1"
        SSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        SSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' Rows come out grouped by fiscal year, then prefecture, insurer, KBN and error code.
        SSQL += " where errcd <> '' order by tb1.nendo , tb1.tcd , tb1.hcd , tb1.kbn , tb1.errcd"

        SSQL += ";"

        Try
            ' The report key differs from GNERR印2 even though the selected columns match.
            If PrintExec("GNERR印", SSQL) Then
                GNERR印_Print = True
            End If
        Catch ex As Exception
            Throw New Exception("GNERR印" & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Same columns as GNERR印, but restricted to one TCD/HCD and optionally filtered by status, KBN
    ''' and 正誤.
    ''' </summary>
    Public Function GNERR印2_Print() As Boolean
        GNERR印2_Print = False
        Dim SSQL As String

        SSQL = ""

        '共通
        SSQL = "select "

        '統計表用
        SSQL += " tb1.TCD as tb1_TCD"
        SSQL += ",tb1.HCD as tb1_HCD"
        SSQL += ",tb1.NENDO as tb1_NENDO"
        SSQL += ",tb1.TUKI as tb1_TUKI"

        SSQL += ",tb1.ERRCD as tb1_ERRCD"
        SSQL += ",tb1.様式 as tb1_様式"
        SSQL += ",tb1.ﾁｪｯｸ内容 as tb1_ﾁｪｯｸ内容"
        SSQL += ",tb1.左辺 as tb1_左辺"
        SSQL += ",tb1.右辺 as tb1_右辺"
        SSQL += ",tb1.差額 as tb1_差額"
        SSQL += ",tb1.正誤 as tb1_正誤"

        SSQL += "," & gikbn1.ToString() & " as tb1_GNKBN"
        SSQL += "," & gopt1.ToString() & " as tb1_GNOPT"

        SSQL += ", hm1.TNM as hm1_TNM"
        SSQL += ", hm1.HNM as hm1_HNM"
        SSQL += ", tm1.TNM as tm1_TNM"
        SSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        SSQL += ", gm1.GENGO as gm1_GENGO"
        SSQL += ", gm1.SDATE as gm1_SDATE"
        SSQL += ", gm2.GENGO as gm2_GENGO"
        SSQL += ", gm2.SDATE as gm2_SDATE"

        SSQL += " from GNERR as tb1"
        SSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        SSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"


        ' Codes 0, 888 and 999 list that TCD/HCD with no status check. For other codes with gikbn3
        ' = 0, a row is kept only when a matching 状況F row for DIV gskbn1 has ﾁｪｯｸF = 1. That row
        ' is matched by TUKI when gikbn1 is 1 and by NENDO when gikbn1 is 2, and any other gikbn1
        ' value yields no rows. With gikbn3 nonzero, no status check applies. Single quotes in
        ' gskbn1 are doubled so the text stays inside its literal.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Then
            '全部以外
            SSQL += "  where tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  " _
                  & "And  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        Else
            '単一
            If gikbn3 = 0 Then
                '有効
                SSQL += "  where (( " & gikbn1.ToString() & " = 1 " _
                    & "and (select ﾁｪｯｸF from 状況F " _
                    & "where TUKI = tb1.TUKI and TCD = tb1.TCD and HCD = tb1.HCD " _
                    & "and  DIV = '" & Replace(gskbn1, "'", "''") & "' LIMIT 1) = 1) " _
                    & " or  (" & gikbn1.ToString() & " = 2 " _
                    & " And (Select ﾁｪｯｸF from 状況F where  NENDO = tb1.NENDO " _
                    & " And  TCD = tb1.TCD " _
                    & " And  HCD = tb1.HCD " _
                    & " And  DIV =  '" & Replace(gskbn1, "'", "''") & "' LIMIT 1)  = 1)) " _
                    & " And  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
                    & " And  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
            Else
                '無効の場合はエラー未出力なので全部出力
                SSQL += "  where tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  " _
                     & "And  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
            End If
        End If

        ' A gikbn2 of 0 means no KBN filter; any other value must equal tb1.KBN.
        If gikbn2 <> 0 Then
            '出力区分
            SSQL += "  And  tb1.KBN =  " & gikbn2.ToString()
        End If

        ' An empty gskbn3 means no 正誤 filter. Otherwise the same gikbn3 flag that controls the
        ' status check above also picks the comparison: 0 means equal, nonzero means not equal.
        ' For example, gskbn3 'X' with gikbn3 1 keeps rows whose 正誤 is not 'X' and skips the 状況F
        ' check. Rows with a null 正誤 fail both comparisons.
        If gskbn3 <> "" Then
            If gikbn3 = 0 Then
                '正誤 (条件 1.=(イコール) or <> 0:全部)
                SSQL += "  And  tb1.正誤 =  '" & Replace(gskbn3, "'", "''") & "'"
            Else
                '正誤 (条件 2.<>(ノットイコール) )
                SSQL += "  And  tb1.正誤 <> '" & Replace(gskbn3, "'", "''") & "'"
            End If
        End If

        ' Same ordering as GNERR印, so both reports list rows in matching order.
        SSQL += "  order by tb1.nendo,tb1.tcd,tb1.hcd,tb1.kbn,tb1.errcd"

        SSQL += ";"

        Try
            If PrintExec("GNERR印2", SSQL) Then
                GNERR印2_Print = True
            End If
        Catch ex As Exception
            Throw New Exception("GNERR印2" & ex.Message, ex)
        End Try

    End Function

    'エラー印刷
    Public Function HTERR印_Print() As Boolean
        ' Lists every HJERR row with a non-empty errcd, without the 差額 and GNOPT columns that the
        ' GNERR reports include.
        HTERR印_Print = False

        Dim SSQL As String

        SSQL = ""

        '共通
        SSQL = "select "

        '統計表用
        SSQL += " tb1.TCD as tb1_TCD"
        SSQL += ",tb1.HCD as tb1_HCD"
        SSQL += ",tb1.NENDO as tb1_NENDO"
        SSQL += ",tb1.TUKI as tb1_TUKI"

        SSQL += ",tb1.ERRCD as tb1_ERRCD"
        SSQL += ",tb1.様式 as tb1_様式"
        SSQL += ",tb1.ﾁｪｯｸ内容 as tb1_ﾁｪｯｸ内容"
        SSQL += ",tb1.左辺 as tb1_左辺"
        SSQL += ",tb1.右辺 as tb1_右辺"
        SSQL += ",tb1.正誤 as tb1_正誤"

        SSQL += "," & gikbn1.ToString() & " as tb1_GNKBN"

        SSQL += ", hm1.TNM as hm1_TNM"
        SSQL += ", hm1.HNM as hm1_HNM"
        SSQL += ", tm1.TNM as tm1_TNM"
        SSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        SSQL += ", gm1.GENGO as gm1_GENGO"
        SSQL += ", gm1.SDATE as gm1_SDATE"
        SSQL += ", gm2.GENGO as gm2_GENGO"
        SSQL += ", gm2.SDATE as gm2_SDATE"

        SSQL += " from HJERR as tb1"
        SSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        SSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' Ordering ends with tuki, so one error code's months appear together within each KBN.
        SSQL += " where errcd <> '' order by tb1.tcd , tb1.hcd , tb1.kbn , tb1.errcd , tb1.tuki"

        SSQL += ";"

        Try
            If PrintExec("HTERR印", SSQL) Then
                HTERR印_Print = True
            End If
        Catch ex As Exception
            Throw New Exception("HTERR印" & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Restricted version of HTERR印 for one TCD/HCD. Unlike GNERR印2, it always applies the 状況F
    ''' status check matched by TUKI, whatever the values of gikbn1, gikbn3 and the insurer code.
    ''' </summary>
    Public Function HTERR印2_Print() As Boolean
        HTERR印2_Print = False
        Dim SSQL As String

        SSQL = ""

        '共通
        SSQL = "select "

        '統計表用
        SSQL += " tb1.TCD as tb1_TCD"
        SSQL += ",tb1.HCD as tb1_HCD"
        SSQL += ",tb1.NENDO as tb1_NENDO"
        SSQL += ",tb1.TUKI as tb1_TUKI"

        SSQL += ",tb1.ERRCD as tb1_ERRCD"
        SSQL += ",tb1.様式 as tb1_様式"
        SSQL += ",tb1.ﾁｪｯｸ内容 as tb1_ﾁｪｯｸ内容"
        SSQL += ",tb1.左辺 as tb1_左辺"
        SSQL += ",tb1.右辺 as tb1_右辺"
        SSQL += ",tb1.正誤 as tb1_正誤"

        SSQL += "," & gikbn1.ToString() & " as tb1_GNKBN"

        SSQL += ", hm1.TNM as hm1_TNM"
        SSQL += ", hm1.HNM as hm1_HNM"
        SSQL += ", tm1.TNM as tm1_TNM"
        SSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        SSQL += ", gm1.GENGO as gm1_GENGO"
        SSQL += ", gm1.SDATE as gm1_SDATE"
        SSQL += ", gm2.GENGO as gm2_GENGO"
        SSQL += ", gm2.SDATE as gm2_SDATE"

        SSQL += " from HJERR as tb1"
        SSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        SSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        ' If no 状況F row matches, the subquery yields null, which never equals 1, so that row is
        ' excluded.
        SSQL += "  where (Select ﾁｪｯｸF from 状況F " _
             & "where  TUKI = tb1.TUKI " _
             & " And  TCD = tb1.TCD " _
             & " And  HCD = tb1.HCD " _
             & " And  DIV =  '" & Replace(gskbn1, "'", "''") & "' LIMIT 1) = 1 " _
             & "And  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  " _
             & "And  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()

        ' A gikbn2 of 0 means no KBN filter.
        If gikbn2 <> 0 Then
            '出力区分
            SSQL += "  And  tb1.KBN =  " & gikbn2.ToString()
        End If
        ' Here 正誤 is always compared for equality, and gikbn3 is not consulted.
        If gskbn3 <> "" Then
            SSQL += "  And  tb1.正誤 =  '" & Replace(gskbn3, "'", "''") & "'"
        End If

        SSQL += "  order by tb1.tcd,tb1.hcd,tb1.kbn,tb1.errcd,tb1.tuki"

        SSQL += ";"

        Try
            ' The report key HTERR印2 selects what PrintExec prints for this query.
            If PrintExec("HTERR印2", SSQL) Then
                HTERR印2_Print = True
            End If
        Catch ex As Exception
            Throw New Exception("HTERR印2" & ex.Message, ex)
        End Try
    End Function

End Class
