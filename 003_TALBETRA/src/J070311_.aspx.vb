' Builds a PDF for one report form from parameters kept in the session: it builds a SQL query from
' them, runs it through the ODBC wrapper and renders the first result table through a local RDLC
' report. Page_Load drives everything. It copies the session values into the page fields and then
' calls Sql_Select_Set, which reads those fields, so the copy must come first. The rendered bytes
' go straight into the response, which is then ended. JMsgBox reports any error to the browser as
' a script alert.
Imports Microsoft.Reporting.WebForms
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web

Partial Public Class J070311印
    Inherits System.Web.UI.Page

    '共通クラス呼出
    Dim cm As New ClsCommon
    ''' <summary>
    ''' pm holds the parameter set taken from Session("Param") on each load, and cm provides the
    ''' shared helper GetWareki used while building the query.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct


#Region "変数宣言"
    ''' <summary>
    ''' Page-level copies of the session parameters, refilled from pm on every Page_Load, so they
    ''' carry no state between requests.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date       '年度(年度の西暦4ケタ(2016)で設定) 2016/5/27
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1, gikbn2, gikbn3 As Integer
    Dim gskbn1, gskbn2, gskbn3 As String
    Dim gchkkey As String
    Dim gupdchk(8) As String

#End Region


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim repPath As String
        Dim objODbConnection As OdbcDbIf
        Dim ds As DataSet
        Dim rds As ReportDataSource
        Dim Odbsql As String

        ' Without a session parameter set the user is sent to the login page in timeout mode.
        ' Response.Redirect with a single argument ends the response, so the code below runs only
        ' when Session("Param") is present.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If


        ' These copies must be made before Sql_Select_Set is called, because the query text is
        ' built entirely from these fields and not from pm.
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                      '年度(年度の西暦4ケタ(2016)で設定)2016/5/27
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        ' The key joins fixed-width parts: a four-digit year, a six-digit year-month, then the
        ' prefecture, insurer and division numbers padded to 2, 3 and 2 digits. For example,
        ' prefecture 5, insurer 12 and division 3 add "05", "012" and "03", giving 17 characters
        ' when every value fits its width.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' MapPath of the application root plus "/" gives a physical folder, so the .rdlc file must
        ' sit in the application's root directory.
        repPath = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        objODbConnection = New OdbcDbIf
        ds = New DataSet("DataSet1")
        rds = New ReportDataSource

        ' The query is built before the Try, so a failure while building it is not caught by the
        ' handlers below, and no connection has been opened yet.
        Odbsql = Sql_Select_Set()

        Try
            '********************************************************************************
            '* データバインド。
            '********************************************************************************
            'データソース設定
            objODbConnection.Connect("kokuho", "kokuho", "kokuho", -1)
            ' The returned DataSet replaces the empty one created above, and the report binds only
            ' its first table.
            ds = objODbConnection.ExecuteSql3(Odbsql, -1)

            ' Reset clears any earlier report definition and data sources on the viewer before the
            ' path and the single data source are set.
            ReportViewer1.Reset()
            '帳票レポートパス
            ReportViewer1.LocalReport.ReportPath = repPath & "J070311印.rdlc"

            'DataSource名「DataSet1」（帳票データセットの名称）
            rds.Name = "DataSet1"
            '帳票データセット
            rds.Value = ds.Tables(0)

            '帳票データセットのバインド
            ReportViewer1.LocalReport.DataSources.Add(rds)


            '************************************************************************************
            '** Report Viewer対応策      2019/03/01
            '************************************************************************************
            Dim bytes As Byte()
            Dim mimeType As String
            Dim encoding As String
            Dim fileNameExtension As String
            Dim streamIds As String()
            Dim warnings As Warning()
            ' Passing Nothing as device info renders with the default PDF settings. The remaining
            ' arguments are output parameters that the renderer fills in.
            bytes = ReportViewer1.LocalReport.Render("PDF", Nothing, mimeType, encoding, fileNameExtension, streamIds, warnings)

            ' The content type is set before the bytes are written so that the browser treats the
            ' body as a PDF rather than as page markup.
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)

            ' Response.End stops page processing so that no page markup is appended after the PDF.
            ' It raises ThreadAbortException, which the first Catch below absorbs.
            Response.End()

            ds.Dispose()
            rds = Nothing

            '********************************************************************************
        Catch eth As System.Threading.ThreadAbortException
            'Responce.End()によるエラーは回避する
            Exit Sub
        Catch ex As Exception
            ' Any other error is shown to the user as an alert through JMsgBox, with "Page_Load"
            ' as the first line.
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Disconnect runs on every path out of the Try, including the ThreadAbortException
            ' raised by Response.End.
            objODbConnection.Disconnect()
        End Try
    End Sub

    'Sql_Select_Set()
    Private Function Sql_Select_Set() As String
        ' Returns one SELECT statement ending in ";". Besides the table columns it adds computed
        ' literal columns (era labels, a start date, form titles), so the report reads every value
        ' from the same result row.
        Dim strsql As String = ""
        Dim temp_date As Date

        ' Each JISY08K7 column is aliased with a "tb1_" prefix. The report's field names
        ' presumably rely on these aliases, so renaming one here would break the matching field.
        strsql = "select "
        strsql = strsql & " tb1.NENDO as tb1_NENDO"
        strsql = strsql & ",tb1.TCD as tb1_TCD"
        strsql = strsql & ",tb1.HCD as tb1_HCD"
        strsql = strsql & ",tb1.J0011 as tb1_J0011"
        strsql = strsql & ",tb1.J0012 as tb1_J0012"
        strsql = strsql & ",tb1.J0013 as tb1_J0013"
        strsql = strsql & ",tb1.J0015 as tb1_J0015"
        strsql = strsql & ",tb1.J0016 as tb1_J0016"
        strsql = strsql & ",tb1.J0017 as tb1_J0017"
        strsql = strsql & ",tb1.J0018 as tb1_J0018"
        strsql = strsql & ",tb1.J0019 as tb1_J0019"
        strsql = strsql & ",tb1.J0021 as tb1_J0021"
        strsql = strsql & ",tb1.J0022 as tb1_J0022"
        strsql = strsql & ",tb1.J0023 as tb1_J0023"
        strsql = strsql & ",tb1.J0029 as tb1_J0029"
        strsql = strsql & ",tb1.J0025 as tb1_J0025"
        strsql = strsql & ",tb1.J0026 as tb1_J0026"
        strsql = strsql & ",tb1.J0027 as tb1_J0027"
        strsql = strsql & ",tb1.J0028 as tb1_J0028"
        strsql = strsql & ",tb1.J0031 as tb1_J0031"
        strsql = strsql & ",tb1.J0032 as tb1_J0032"
        strsql = strsql & ",tb1.J0033 as tb1_J0033"
        strsql = strsql & ",tb1.J0039 as tb1_J0039"
        strsql = strsql & ",tb1.J0035 as tb1_J0035"
        strsql = strsql & ",tb1.J0036 as tb1_J0036"
        strsql = strsql & ",tb1.J0037 as tb1_J0037"
        strsql = strsql & ",tb1.J0038 as tb1_J0038"
        strsql = strsql & ",tb1.J0041 as tb1_J0041"
        strsql = strsql & ",tb1.J0042 as tb1_J0042"
        strsql = strsql & ",tb1.J0043 as tb1_J0043"
        strsql = strsql & ",tb1.J0049 as tb1_J0049"
        strsql = strsql & ",tb1.J0045 as tb1_J0045"
        strsql = strsql & ",tb1.J0046 as tb1_J0046"
        strsql = strsql & ",tb1.J0047 as tb1_J0047"
        strsql = strsql & ",tb1.J0048 as tb1_J0048"
        strsql = strsql & ",tb1.J0051 as tb1_J0051"
        strsql = strsql & ",tb1.J0052 as tb1_J0052"
        strsql = strsql & ",tb1.J0053 as tb1_J0053"
        strsql = strsql & ",tb1.J0059 as tb1_J0059"
        strsql = strsql & ",tb1.J0055 as tb1_J0055"
        strsql = strsql & ",tb1.J0056 as tb1_J0056"
        strsql = strsql & ",tb1.J0057 as tb1_J0057"
        strsql = strsql & ",tb1.J0058 as tb1_J0058"
        strsql = strsql & ",tb1.J0061 as tb1_J0061"
        strsql = strsql & ",tb1.J0062 as tb1_J0062"
        strsql = strsql & ",tb1.J0071 as tb1_J0071"
        strsql = strsql & ",tb1.J0072 as tb1_J0072"
        strsql = strsql & ",tb1.J0073 as tb1_J0073"
        strsql = strsql & ",tb1.J0075 as tb1_J0075"
        strsql = strsql & ",tb1.J0076 as tb1_J0076"
        strsql = strsql & ",tb1.J0078 as tb1_J0078"
        strsql = strsql & ",tb1.J0079 as tb1_J0079"
        strsql = strsql & ",tb1.J0081 as tb1_J0081"
        strsql = strsql & ",tb1.J0082 as tb1_J0082"
        strsql = strsql & ",tb1.J0083 as tb1_J0083"
        strsql = strsql & ",tb1.J0085 as tb1_J0085"
        strsql = strsql & ",tb1.J0086 as tb1_J0086"
        strsql = strsql & ",tb1.J0088 as tb1_J0088"
        strsql = strsql & ",tb1.J0089 as tb1_J0089"
        strsql = strsql & ",tb1.J0091 as tb1_J0091"
        strsql = strsql & ",tb1.J0092 as tb1_J0092"
        strsql = strsql & ",tb1.J0093 as tb1_J0093"
        strsql = strsql & ",tb1.J0095 as tb1_J0095"
        strsql = strsql & ",tb1.J0096 as tb1_J0096"
        strsql = strsql & ",tb1.J0098 as tb1_J0098"
        strsql = strsql & ",tb1.J0099 as tb1_J0099"
        strsql = strsql & ",tb1.J0101 as tb1_J0101"
        strsql = strsql & ",tb1.J0102 as tb1_J0102"
        strsql = strsql & ",tb1.J0103 as tb1_J0103"
        strsql = strsql & ",tb1.J0105 as tb1_J0105"
        strsql = strsql & ",tb1.J0106 as tb1_J0106"
        strsql = strsql & ",tb1.J0108 as tb1_J0108"
        strsql = strsql & ",tb1.J0109 as tb1_J0109"
        strsql = strsql & ",tb1.J0111 as tb1_J0111"
        strsql = strsql & ",tb1.J0112 as tb1_J0112"
        strsql = strsql & ",tb1.J0113 as tb1_J0113"
        strsql = strsql & ",tb1.J0115 as tb1_J0115"
        strsql = strsql & ",tb1.J0116 as tb1_J0116"
        strsql = strsql & ",tb1.J0118 as tb1_J0118"
        strsql = strsql & ",tb1.J0119 as tb1_J0119"
        strsql = strsql & ",tb1.J0121 as tb1_J0121"
        strsql = strsql & ",tb1.J0122 as tb1_J0122"
        strsql = strsql & ",tb1.J0131 as tb1_J0131"
        strsql = strsql & ",tb1.J0132 as tb1_J0132"
        strsql = strsql & ",tb1.J0133 as tb1_J0133"
        strsql = strsql & ",tb1.J0139 as tb1_J0139"
        strsql = strsql & ",tb1.J0135 as tb1_J0135"
        strsql = strsql & ",tb1.J0136 as tb1_J0136"
        strsql = strsql & ",tb1.J0137 as tb1_J0137"
        strsql = strsql & ",tb1.J0138 as tb1_J0138"
        strsql = strsql & ",tb1.J0141 as tb1_J0141"
        strsql = strsql & ",tb1.J0142 as tb1_J0142"
        strsql = strsql & ",tb1.J0143 as tb1_J0143"
        strsql = strsql & ",tb1.J0149 as tb1_J0149"
        strsql = strsql & ",tb1.J0145 as tb1_J0145"
        strsql = strsql & ",tb1.J0146 as tb1_J0146"
        strsql = strsql & ",tb1.J0147 as tb1_J0147"
        strsql = strsql & ",tb1.J0148 as tb1_J0148"
        strsql = strsql & ",tb1.J0151 as tb1_J0151"
        strsql = strsql & ",tb1.J0152 as tb1_J0152"
        strsql = strsql & ",tb1.J0161 as tb1_J0161"
        strsql = strsql & ",tb1.J0162 as tb1_J0162"
        strsql = strsql & ",tb1.J0163 as tb1_J0163"
        strsql = strsql & ",tb1.J0165 as tb1_J0165"
        strsql = strsql & ",tb1.J0166 as tb1_J0166"
        strsql = strsql & ",tb1.J0167 as tb1_J0167"
        strsql = strsql & ",tb1.J0168 as tb1_J0168"
        strsql = strsql & ",tb1.J0169 as tb1_J0169"
        strsql = strsql & ",tb1.J0171 as tb1_J0171"
        strsql = strsql & ",tb1.J0172 as tb1_J0172"
        strsql = strsql & ",tb1.J0173 as tb1_J0173"
        strsql = strsql & ",tb1.J0175 as tb1_J0175"
        strsql = strsql & ",tb1.J0176 as tb1_J0176"
        strsql = strsql & ",tb1.J0177 as tb1_J0177"
        strsql = strsql & ",tb1.J0178 as tb1_J0178"
        strsql = strsql & ",tb1.J0179 as tb1_J0179"
        strsql = strsql & ",tb1.J0181 as tb1_J0181"
        strsql = strsql & ",tb1.J0182 as tb1_J0182"
        strsql = strsql & ",tb1.J0191 as tb1_J0191"
        strsql = strsql & ",tb1.J0192 as tb1_J0192"
        strsql = strsql & ",tb1.J0193 as tb1_J0193"
        strsql = strsql & ",tb1.J0001 as tb1_J0001"
        strsql = strsql & ",tb1.J0063 as tb1_J0063"
        strsql = strsql & ",tb1.J0123 as tb1_J0123"
        ' The correlated subquery returns the insurer name for the row's TCD and HCD pair, the
        ' same value that the hm1 join exposes as hm1_HNM.
        strsql = strsql & ",(select HNM from 保険者マスタ where " & " TCD=tb1.TCD " & " and " & " HCD=tb1.HCD) as HNAME"
        ' Eleven era labels are inlined as string literals: the fiscal year itself and the years 1
        ' to 5 after and before it, each from cm.GetWareki with spaces stripped. The report can
        ' then title year columns without calculating dates.
        strsql = strsql & ",'" & (cm.GetWareki(gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki"
        strsql = strsql & ",'" & (cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki1"
        strsql = strsql & ",'" & (cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki2"
        strsql = strsql & ",'" & (cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki3"
        strsql = strsql & ",'" & (cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki4"
        strsql = strsql & ",'" & (cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki5"
        strsql = strsql & ",'" & (cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki01"
        strsql = strsql & ",'" & (cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki02"
        strsql = strsql & ",'" & (cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki03"
        strsql = strsql & ",'" & (cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki04"
        strsql = strsql & ",'" & (cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki05"
        strsql = strsql & ", hm1.TNM as hm1_TNM"
        strsql = strsql & ", hm1.HNM as hm1_HNM"
        strsql = strsql & ", tm1.TNM as tm1_TNM"
        ' A positive oldhcd takes precedence over hcd. FM000 pads to three digits without a
        ' leading space, so hcd 42 with oldhcd 0 yields "042".
        strsql = strsql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strsql = strsql & ", jm1.印刷F as jm1_印刷F"
        strsql = strsql & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strsql = strsql & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' ADD START 2020/05/04 -------------------------------------------
        strsql = strsql & ", gm1.GENGO as gm1_GENGO"
        strsql = strsql & ", gm1.SDATE as gm1_SDATE"
        strsql = strsql & ", gm2.GENGO as gm2_GENGO"
        strsql = strsql & ", gm2.SDATE as gm2_SDATE"
        strsql = strsql & ", gm3.GENGO as gm3_GENGO"
        strsql = strsql & ", gm3.SDATE as gm3_SDATE"
        ' ADD   END  2020/05/04 -------------------------------------------
        temp_date = IIf(((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999), DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' temp_date is concatenated as a Date, so the text of stuki follows the default
        ' date-to-string conversion of the running server.
        strsql = strsql & ",'" & temp_date & "'" & " as stuki"

        ' gskbn1 selects the form title and the target-year label. Any code not listed yields two
        ' empty strings, and the same code also filters tb1.KBN in the WHERE clause.
        Select Case gskbn1
            Case "7311"
                strsql = strsql & ",'様式第７－３（その１－１）' as 様式名"
                strsql = strsql & ",'（国保組合従来分（平成27年度以前分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "7312"
                strsql = strsql & ",'様式第７－３（その１－２）' as 様式名"
                strsql = strsql & ",'（国保組合従来分（平成28年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "7313"
                strsql = strsql & ",'様式第７－３（その１－３）' as 様式名"
                strsql = strsql & ",'（国保組合従来分（平成29年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "7314"
                strsql = strsql & ",'様式第７－３（その１－４）' as 様式名"
                strsql = strsql & ",'（国保組合従来分（平成30年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "7315"
                strsql = strsql & ",'様式第７－３（その１－５）' as 様式名"
                strsql = strsql & ",'（国保組合従来分（令和１年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "7316"
                strsql = strsql & ",'様式第７－３（その１－６）' as 様式名"
                strsql = strsql & ",'（国保組合従来分（令和２年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "7317"
                strsql = strsql & ",'様式第７－３（その１－７）' as 様式名"
                strsql = strsql & ",'（国保組合従来分（令和３年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "7318"
                strsql = strsql & ",'様式第７－３（その１－８）' as 様式名"
                strsql = strsql & ",'（国保組合従来分（令和４年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "7319"
                strsql = strsql & ",'様式第７－３（その１－９）' as 様式名"
                strsql = strsql & ",'（国保組合従来分（令和５年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "731A"
                strsql = strsql & ",'様式第７－３（その１－１０）' as 様式名"
                strsql = strsql & ",'（国保組合従来分（令和６年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case Else
                strsql = strsql & ",'' as 様式名"
                strsql = strsql & ",'' as 対象年度"
        End Select

        ' JISY08K7 is the driving table, and every later join is a LEFT JOIN, so each selected tb1
        ' row appears even when no master or status row matches it.
        strsql = strsql & " from JISY08K7" & " " & "as" & " " & "tb1"
        strsql = strsql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and " & " hm1.HCD = tb1.HCD"
        strsql = strsql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The GROUP BY removes duplicate status rows, but a key with several distinct print-flag
        ' or check values still repeats its tb1 row once for each distinct combination.
        strsql = strsql & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' ADD START 2020/05/04 -------------------------------------------
        strsql = strsql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' Like gm1 for gﾈﾝﾄﾞ, gm2 and gm3 pick the GENGO row whose SDATE to EDATE range contains
        ' gﾈﾝｹﾞﾂ and temp_date. The values are compared as yyyyMMdd strings, and the columns are
        ' null when no range matches.
        strsql = strsql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strsql = strsql & " left join GENGO as gm3 on gm3.SDATE <= '" & temp_date.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & temp_date.ToString("yyyyMMdd") & "'"
        ' ADD   END  2020/05/04 -------------------------------------------
        '抽出条件
        strsql = strsql & " " & " where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & " " _
                                & "and " _
                                & " ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " & " " _
                                & "and " & " " & " " & gikbn1.ToString() & " = 0) " _
                                & "or ( " _
                                & "(select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD) " & " = 1 " _
                                & " and " & " " & " " & gikbn1.ToString() & "= 1" _
                                & "))" _
                                & " " & " and " & " tb1.HCD between 300 and 887 " _
                                & " and " & " tb1.KBN = '" & Replace(gskbn1, "'", "''") & "'"
        ' The filter above keeps one fiscal year and one prefecture. If gikbn1 is 0 it keeps the
        ' single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ; if it is 1 it keeps every insurer whose master SEL is 1;
        ' any other value matches nothing. HCD must also lie in 300 to 887 and KBN must equal
        ' gskbn1.
        strsql = strsql & " order by tb1.hcd"
        strsql = strsql & ";"

        ' Page_Load passes the returned text unchanged to ExecuteSql3.
        Return strsql

    End Function

    'メッセージボックス表示
    Private Sub JMsgBox(ByVal pMsg1 As String,
                        ByVal pMsg2 As String)
        ' Writes an inline script into the response so that the browser shows both messages in one
        ' alert.
        Dim msg As String

        msg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and control characters so that a message cannot
        ' end the string literal early. The literal "\n" becomes a line break between the two
        ' parts inside the alert.
        msg = msg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg = msg & "<" & "/script>"
        Response.Write(msg)

    End Sub
End Class
