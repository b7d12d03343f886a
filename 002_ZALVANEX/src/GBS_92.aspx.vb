' Builds a PDF report when the page loads. It reads the caller's selection from the session
' parameter structure: prefecture, insurer, fiscal year, month, division and list flags. From
' those values it builds one SQL statement, runs it through an ODBC wrapper and binds the first
' result table to a local RDLC report. Sql_Select_Set reads the page fields that Page_Load fills
' first, so it must be called only after they are copied from the session. The rendered bytes go
' straight into the response, and any error other than the response ending is shown as a browser
' alert through JMsgBox.
Imports Microsoft.Reporting.WebForms

Public Class GBS印92
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These fields are filled on every request from the session structure in Page_Load, because a
    ''' new page instance is created for each request.
    ''' </summary>
    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer
    Private gmenu As String
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    ''' <summary>
    ''' Set in Page_Load as fiscal year (yyyy), then month (yyyyMM), prefecture as two digits,
    ''' insurer as three digits and division as two digits. For example, prefecture 13, insurer 5
    ''' and division 1 end in "1300501".
    ''' </summary>
    Private gchkkey As String
    Private gupdchk(8) As String

    Private cm As New ClsCommon

    ''' <summary>
    ''' Starts as an empty structure and is replaced by the session copy. Without a session the
    ''' request is redirected before the fields below are read.
    ''' </summary>
    Private pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct                                 'ﾊﾟﾗﾒｰﾀ

    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        '■セッションが無い場合、ログインに戻す
        If Session("Param") Is Nothing Then
            ' Sends the user back to the login page with mode=timeout when no parameter structure
            ' is in the session.
            Response.Redirect("../KLKYO/login.aspx" & "?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu

        ' Of the list flags, only gikbn1 is read later, by the WHERE clause in Sql_Select_Set.
        gikbn1 = pm.gikbn1      '保険者一覧表
        gikbn2 = pm.gikbn2      '保険者一覧表
        gikbn3 = pm.gikbn3      '保険者一覧表
        gskbn1 = pm.gskbn1      '保険者一覧表
        gskbn2 = pm.gskbn2      '保険者一覧表
        gskbn3 = pm.gskbn3      '保険者一覧表

        '情報の設定（年度期間・都道府県名）
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")


        ' Physical path of the application root. The RDLC file is expected to sit directly in it.
        Dim wServerPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        Dim objDb As New OdbcDbIf
        Dim objDs As New DataSet("DataSet1")

        Dim objReportDataSource As New ReportDataSource

        Dim wSql As String

        wSql = Sql_Select_Set()

        Try

            ' The connection must be open before ExecuteSql3. The Finally block disconnects
            ' whatever the outcome.
            objDb.Connect("kokuho", "kokuho", "kokuho", -1)

            ' Only the first table of the returned DataSet is used for the report.
            objDs = objDb.ExecuteSql3(wSql, -1)

            ' Reset clears any report definition and data sources left on the viewer before the
            ' path and data are set.
            Me.ReportViewer1.Reset()
            Me.ReportViewer1.LocalReport.ReportPath = wServerPath & "GBS印92.rdlc"
            ' This name must match the dataset name declared inside the RDLC file, or the report
            ' cannot find its rows.
            objReportDataSource.Name = "DataSet1"
            objReportDataSource.Value = objDs.Tables(0)
            Me.ReportViewer1.LocalReport.DataSources.Add(objReportDataSource)

            ' Renders the whole local report to PDF in memory. The viewer control itself is not
            ' shown to the user.
            Dim bytes() As Byte = Me.ReportViewer1.LocalReport.Render("PDF")

            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End ends the request by raising ThreadAbortException. The first Catch
            ' swallows it so it is not reported as an error.
            Response.End()

            objDs.Dispose()
            objReportDataSource = Nothing
        Catch ex As System.Threading.ThreadAbortException
            ' 無視
        Catch ex As Exception
            ' Any other failure is reported through a script alert that names the method and gives
            ' the exception text.
            JMsgBox("Page_Load", ex.Message)
        Finally
            objDb.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Returns one SELECT statement with every value built in as literal text from the page fields.
    ''' Sub-table columns are given the aliases tbN_ and master columns the aliases hm1_, tm1_, jm1_
    ''' and gmN_, and the RDLC report reads them under those aliases.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim wSql As String = ""

        wSql = "select "

        wSql = wSql & " tb1.TUKI as tb1_TUKI"
        wSql = wSql & ",tb1.NENDO as tb1_NENDO"
        wSql = wSql & ",tb1.HCD as tb1_HCD"
        wSql = wSql & ",tb1.TCD as tb1_TCD"
        wSql = wSql & ",tb1.G0B023 as tb1_G0B023"                               '世帯数
        wSql = wSql & ",tb1.G0B036 as tb1_G0B036"                               '被保険者:Ａ:計
        wSql = wSql & ",tb1.G0B037 as tb1_G0B037"                               '被保険者:Ｂ:計
        wSql = wSql & ",tb1.G0B038 as tb1_G0B038"                               '被保険者:合計
        wSql = wSql & ",tb1.G0B039 as tb1_G0B039"                               '旧被保険者:Ａ:計
        wSql = wSql & ",tb1.G0B040 as tb1_G0B040"                               '旧被保険者:Ｂ:計
        wSql = wSql & ",tb1.G0B041 as tb1_G0B041"                               '旧被保険者:合計
        wSql = wSql & ",tb1.G0B042 as tb1_G0B042"                               '療養者数:Ａ:本人
        wSql = wSql & ",tb1.G0B043 as tb1_G0B043"                               '療養者数:Ａ:家族
        wSql = wSql & ",tb1.G0B044 as tb1_G0B044"                               '療養者数:Ａ:計
        wSql = wSql & ",tb1.G0B071 as tb1_G0B071"                               '療養者数:Ｂ:計
        wSql = wSql & ",tb1.G0B072 as tb1_G0B072"                               '療養被保険者数（10％分）
        wSql = wSql & ",tb1.G0B073 as tb1_G0B073"                               '療養被保険者数（20％分）
        wSql = wSql & ",tb1.G0B074 as tb1_G0B074"                               '療養被保険者数（30％分）
        wSql = wSql & ",tb1.G0B075 as tb1_G0B075"                               '療養被保険者数（9％分）
        wSql = wSql & ",tb1.G0B152 as tb1_G0B152"                               '転帰者数計：Ａ:計
        wSql = wSql & ",tb1.G0B154 as tb1_G0B154"                               '転帰者数計：Ｂ:計
        wSql = wSql & ",tb1.G0B077 as tb1_G0B077"                               '療養者数計：Ａ:計
        wSql = wSql & ",tb1.G0B078 as tb1_G0B078"                               '療養者数計：Ｂ:計
        wSql = wSql & ",tb1.G0B079 as tb1_G0B079"                               '療養者数計：合計
        wSql = wSql & ",tb1.G0B080 as tb1_G0B080"                               '療養給付費：Ａ
        wSql = wSql & ",tb1.G0B084 as tb1_G0B084"                               '療養給付費：Ｂ
        wSql = wSql & ",tb1.G0B085 as tb1_G0B085"                               '療養給付費：合計
        wSql = wSql & ",tb1.G0B091 as tb1_G0B091"                               '一部負担金相当額：Ａ
        wSql = wSql & ",tb1.G0B092 as tb1_G0B092"                               '一部負担金相当額：Ｂ
        wSql = wSql & ",tb1.G0B093 as tb1_G0B093"                               '一部負担金相当額：１％減免一部負担金相当額
        wSql = wSql & ",tb1.G0B094 as tb1_G0B094"                               '一部負担金相当額：２％減免一部負担金相当額
        wSql = wSql & ",tb1.G0B095 as tb1_G0B095"                               '一部負担金相当額：非該当一部負担金相当額
        wSql = wSql & ",tb1.G0B174 as tb1_G0B174"                               '高額療養費
        wSql = wSql & ",tb1.G0B175 as tb1_G0B175"                               '高額療養費：再掲:２％減免該当高療費
        wSql = wSql & ",tb1.G0B186 as tb1_G0B186"                               '高額療養費：超額回収
        wSql = wSql & ",tb1.G0B190 as tb1_G0B190"                               '高額療養費：軽自助
        wSql = wSql & ",tb1.G0B201 as tb1_G0B201"                               '高額療養費：出産育児一時金
        wSql = wSql & ",tb1.G0B185 as tb1_G0B185"                               '審査支払手数料
        wSql = wSql & ",tb1.G0B030 as tb1_G0B030"                               '埋葬料（費）    
        wSql = wSql & ",tb1.G0B207 as tb1_G0B207"                               '葬祭費
        wSql = wSql & ",tb1.G0B090 as tb1_G0B090"                               '現金給付費：療養費等
        wSql = wSql & ",tb1.G0B024 as tb1_G0B024"                               '現金給付費：移送費          
        wSql = wSql & ",tb1.G0B025 as tb1_G0B025"                               '現金給付費：小計            
        wSql = wSql & ",tb1.G0B028 as tb1_G0B028"                               '現金給付費：非該当分一部負担金相当額
        wSql = wSql & ",tb1.G0B205 as tb1_G0B205"                               '現金給付費
        wSql = wSql & ",tb1.G0B215 as tb1_G0B215"                               '繰入金:総額
        wSql = wSql & ",tb1.G0B179 as tb1_G0B179"                               '繰入金:総額合計
        wSql = wSql & ",tb1.G0B217 as tb1_G0B217"                               '支出合計
        wSql = wSql & ",tb1.G0B191 as tb1_G0B191"                               '療養件数
        wSql = wSql & ",tb1.G0B192 as tb1_G0B192"                               '療養日数
        wSql = wSql & ",tb1.G0B195 as tb1_G0B195"                               '1件当り金額
        wSql = wSql & ",tb1.G0B200 as tb1_G0B200"                               '1日当り金額
        wSql = wSql & ",tb1.MSG101 as tb1_MSG101"                               '3％減免の場合の注意
        wSql = wSql & ",tb1.MSG102 as tb1_MSG102"                               '7割減免の場合の注意
        wSql = wSql & ",tb1.MSG103 as tb1_MSG103"                               '保留の場合の注意

        wSql = wSql & ",tb2.G0B231 as tb2_G0B231"                               'A:一般診療費
        wSql = wSql & ",tb2.G0B260 as tb2_G0B260"                               'B:一般診療費
        wSql = wSql & ",tb2.G0B220 as tb2_G0B220"                               'A:一般医療給付費
        wSql = wSql & ",tb2.G0B226 as tb2_G0B226"                               'B:一般医療給付費
        wSql = wSql & ",tb2.G0B229 as tb2_G0B229"                               'A:一般入院時食事療養費
        wSql = wSql & ",tb2.G0B235 as tb2_G0B235"                               'A:一般入院時生活療養費
        wSql = wSql & ",tb2.G0B244 as tb2_G0B244"                               'A:歯科診療費
        wSql = wSql & ",tb2.G0B246 as tb2_G0B246"                               'B:歯科診療費
        wSql = wSql & ",tb2.G0B256 as tb2_G0B256"                               'A:歯科医療給付費
        wSql = wSql & ",tb2.G0B257 as tb2_G0B257"                               'B:歯科医療給付費
        wSql = wSql & ",tb2.G0B259 as tb2_G0B259"                               'A:入院時食事療養費（歯科）
        wSql = wSql & ",tb2.G0B299 as tb2_G0B299"                               'B:入院時食事療養費（歯科）
        wSql = wSql & ",tb2.G0B255 as tb2_G0B255"                               'A:入院時食事療養費
        wSql = wSql & ",tb2.G0B316 as tb2_G0B316"                               'B:入院時食事療養費
        wSql = wSql & ",tb2.G0B254 as tb2_G0B254"                               ':現物給付費 
        wSql = wSql & ",tb2.G0B479 as tb2_G0B479"                               ':訪問看護療養費 
        wSql = wSql & ",tb2.G0B480 as tb2_G0B480"                               ':十割 計
        wSql = wSql & ",tb2.G0B481 as tb2_G0B481"                               ':九割 計
        wSql = wSql & ",tb2.G0B487 as tb2_G0B487"                               ':八割 計
        wSql = wSql & ",tb2.G0B491 as tb2_G0B491"                               ':七割
        wSql = wSql & ",tb2.G0B492 as tb2_G0B492"                               ':患者負担額


        wSql = wSql & ",tb2.G0B328 as tb2_G0B328"                               '訪問看護療養費件数
        wSql = wSql & ",tb2.G0B331 as tb2_G0B331"                               '訪問看護療養費日数
        wSql = wSql & ",tb2.G0B222 as tb2_G0B222"                               'A:保険者負担額
        wSql = wSql & ",tb2.G0B224 as tb2_G0B224"                               'B:保険者負担額
        wSql = wSql & ",tb2.G0B228 as tb2_G0B228"                               'A:一般医療給付費支払件数（３月以降）
        wSql = wSql & ",tb2.G0B236 as tb2_G0B236"                               'A:一般入院時生活療養費支払件数（３月以降）
        wSql = wSql & ",tb2.G0B237 as tb2_G0B237"                               'A:入院時生活療養（食費）支払件数（３月以降）
        wSql = wSql & ",tb2.G0B329 as tb2_G0B329"                               'A:特別療養費支払件数（３月以降）
        wSql = wSql & ",tb2.G0B241 as tb2_G0B241"                               'A:歯科医療給付費支払件数（３月以降）
        wSql = wSql & ",tb2.G0B243 as tb2_G0B243"                               'A:入院時食事療養費（歯科)支払件数（３月以降）
        wSql = wSql & ",tb2.G0B248 as tb2_G0B248"                               'B:一般医療給付費支払件数（３月以降）
        wSql = wSql & ",tb2.G0B249 as tb2_G0B249"                               'B:一般入院時生活療養費支払件数（３月以降）
        wSql = wSql & ",tb2.G0B250 as tb2_G0B250"                               'B:入院時生活療養（食費）支払件数（３月以降）
        wSql = wSql & ",tb2.G0B251 as tb2_G0B251"                               'B:特別療養費支払件数（３月以降）
        wSql = wSql & ",tb2.G0B252 as tb2_G0B252"                               'B:歯科医療給付費支払件数（３月以降）
        wSql = wSql & ",tb2.G0B253 as tb2_G0B253"                               'B:入院時食事療養費（歯科)支払件数（３月以降）
        wSql = wSql & ",tb2.G0B258 as tb2_G0B258"                               ':現物給付費件数（３月以降）
        wSql = wSql & ",tb2.G0B332 as tb2_G0B332"                               '訪問看護療養費件数 （３月以降）
        wSql = wSql & ",tb2.G0B330 as tb2_G0B330"                               '訪問看護療養費日数 （３月以降）
        wSql = wSql & ",tb2.G0B334 as tb2_G0B334"                               '訪問看護療養費保険者負担額 （３月以降）
        wSql = wSql & ",tb2.G0B333 as tb2_G0B333"                               '訪問看護療養費一般被保険者負担額（３月以降）
        wSql = wSql & ",tb2.G0B223 as tb2_G0B223"                               '現物分保険者負担額 （３月以降）
        wSql = wSql & ",tb2.G0B494 as tb2_G0B494"                               ',e列Ａ計
        wSql = wSql & ",tb2.G0B495 as tb2_G0B495"                               ',e列Ｂ計
        wSql = wSql & ",tb2.G0B496 as tb2_G0B496"                               ',e列合計
        wSql = wSql & ",tb2.G0B497 as tb2_G0B497"                               ',f列Ａ計
        wSql = wSql & ",tb2.G0B498 as tb2_G0B498"                               ',f列Ｂ計
        wSql = wSql & ",tb2.G0B499 as tb2_G0B499"                               ',f列合計
        wSql = wSql & ",tb2.G0B500 as tb2_G0B500"                               ',g列Ａ計
        wSql = wSql & ",tb2.G0B506 as tb2_G0B506"                               ',g列Ｂ計
        wSql = wSql & ",tb2.G0B501 as tb2_G0B501"                               ',i列Ａ計
        wSql = wSql & ",tb2.G0B502 as tb2_G0B502"                               ',i列Ｂ計
        wSql = wSql & ",tb2.G0B507 as tb2_G0B507"                               '計
        wSql = wSql & ",tb2.G0B503 as tb2_G0B503"                               ',l列Ａ計
        wSql = wSql & ",tb2.G0B504 as tb2_G0B504"                               ',l列Ｂ計
        wSql = wSql & ",tb2.G0B505 as tb2_G0B505"                               ',l列合計

        wSql = wSql & ", hm1.TNM as hm1_TNM"
        wSql = wSql & ", hm1.HNM as hm1_HNM"
        wSql = wSql & ", tm1.TNM as tm1_TNM"
        ' Shows the old insurer code when one is set (greater than zero), else the current code,
        ' each zero-padded to three digits. For example, oldhcd 5 gives "005", and oldhcd 0 with
        ' hcd 42 gives "042".
        wSql = wSql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        wSql = wSql & ", jm1.印刷F as jm1_印刷F"
        wSql = wSql & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        wSql = wSql & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        wSql = wSql & ", gm1.GENGO as gm1_GENGO"
        wSql = wSql & ", gm1.SDATE as gm1_SDATE"
        wSql = wSql & ", gm2.GENGO as gm2_GENGO"
        wSql = wSql & ", gm2.SDATE as gm2_SDATE"
        wSql = wSql & ", gm3.GENGO as gm3_GENGO"
        wSql = wSql & ", gm3.SDATE as gm3_SDATE"

        Dim s As Date

        ' In VB, And binds tighter than Or, so the test is (1 to 299) or 0 or 999. Those insurer
        ' numbers go back three months from the selected month and all others go back two. A June
        ' month gives March for insurer 150 and April for insurer 500. IIf evaluates both DateAdd
        ' calls and returns Object, which is converted back to Date here.
        s = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' Passes the start month to the report as text in the default Date-to-string form, not in
        ' the yyyyMMdd form used for the GENGO joins.
        wSql = wSql & ",'" & s & "' as stuki"

        wSql = wSql & " from GETUB0 as tb1"
        ' An inner join, so a month row in GETUB0 that has no matching row in GETUB02 on all four
        ' keys is left out of the report.
        wSql = wSql & " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"

        ' Left joins keep the data row even when no insurer or prefecture master row matches, in
        ' which case the name columns come back null.
        wSql = wSql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        wSql = wSql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column collapses identical status rows. Rows that differ
        ' still each join and repeat the data row. The status row is taken at prefecture level
        ' (HCD 000, DIV 'G'), not per insurer.
        wSql = wSql & " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='G'"

        ' Each GENGO join picks the era row whose SDATE to EDATE range holds the given date,
        ' comparing yyyyMMdd text. gm1 covers the fiscal year, gm2 the month and gm3 the computed
        ' start month.
        wSql = wSql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        wSql = wSql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        wSql = wSql & " left join GENGO as gm3 on gm3.SDATE <= '" & s.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & s.ToString("yyyyMMdd") & "'"

        ' HCD is fixed at 888 and the bracket must also hold. With gikbn1 = 0, rows return only
        ' when the selected insurer number is also 888. With gikbn1 = 1, the insurer master row
        ' for 888 must have SEL = 1. Any other gikbn1 value returns no rows.
        wSql = wSql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                      "  and   tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " & _
                      "  and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
                      "  and   (tb1.HCD = 888) " & _
                      "  and   (( " & gikbn1.ToString & " = 0 " & _
                      "  and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")  or  ( " & gikbn1.ToString & "= 1   and    (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1))"

        wSql = wSql & " ORDER BY tb1.hcd "
        wSql = wSql & ";"

        Return wSql

    End Function

    ''' <summary>
    ''' Writes the alert script straight into the response output. JavaScriptStringEncode escapes
    ''' quotes and backslashes in both messages so they stay inside the JavaScript string literal.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)

        Dim wScript As String = "<script language=javascript>"
        ' The "\n" here is a literal backslash-n in VB, which JavaScript reads as a line break
        ' between the two messages.
        wScript = wScript & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        wScript = wScript & "<" & "/script>"
        Response.Write(wScript)

    End Sub

End Class
