' Produces a PDF from a local RDLC report instead of rendering an HTML page. Page_Load copies the
' session parameters into fields, and Sql_Select_Set reads those fields, so the SELECT can only be
' built after they are set. The query result's first table is bound to the report as DataSet1,
' rendered to PDF, and written as the whole response. Failures other than the thread abort raised
' by Response.End reach JMsgBox, which writes an alert script straight into the response.
Imports Microsoft.Reporting.WebForms
Imports System.Data.Odbc
Imports System.Data


Public Class J07026公印
    Inherits System.Web.UI.Page

    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents ReportViewer1 As Global.Microsoft.Reporting.WebForms.ReportViewer
    Protected WithEvents ObjectDataSource1 As Global.System.Web.UI.WebControls.ObjectDataSource

    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date               '2015/07/30
    Dim gdiv As Integer   '2015/07/30
    Dim gmenu As String
    Dim gikbn1 As Integer  '2016/11/14　保険者情報設定マスタ（保険者名称）抽出用追加
    Dim gikbn2 As Integer  '2016/11/14　保険者情報設定マスタ（代表保険者）抽出用追加
    Dim gikbn3 As Integer  '2016/11/14　保険者情報設定マスタ（事業提供）抽出用追加
    Dim gskbn1 As String  '2016/11/14　保険者情報設定マスタ（保険者名称）抽出用追加
    Dim gskbn2 As String  '2016/11/14　保険者情報設定マスタ（代表保険者）抽出用追加
    Dim gskbn3 As String  '2016/11/14　保険者情報設定マスタ（事業提供）抽出用追加
    ''' <summary>
    ''' Declared with upper bound 8, so it holds nine strings.
    ''' </summary>
    Dim gupdchk(8) As String
    Dim gchkkey As String

    ''' <summary>
    ''' Supplies GetWareki for the era-year columns built into the query.
    ''' </summary>
    Dim cm As New ClsCommon                             '20159130
    ''' <summary>
    ''' Replaced by the object from Session("Param") in Page_Load before any field is read from it.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct  '共通パラメータクラス

    Protected Sub Page_Load(ByVal sender As Object, _
                            ByVal e As System.EventArgs) Handles Me.Load

        'パラメータを取得 
        If Session("Param") Is Nothing Then
            ' A missing parameter object means the session has expired. Response.Redirect ends the
            ' request here, so nothing below runs with an unset pm.
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        '画面上に表示するコントロールへの値の設定 
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1  '2016/11/14　保険者情報設定マスタ（保険者名称）抽出用追加
        gikbn2 = pm.gikbn2  '2016/11/14　保険者情報設定マスタ（代表保険者）抽出用追加
        gikbn3 = pm.gikbn3  '2016/11/14　保険者情報設定マスタ（事業提供）抽出用追加
        gskbn1 = pm.gskbn1  '2016/11/14　保険者情報設定マスタ（保険者名称）抽出用追加
        gskbn2 = pm.gskbn2  '2016/11/14　保険者情報設定マスタ（代表保険者）抽出用追加
        gskbn3 = pm.gskbn3  '2016/11/14　保険者情報設定マスタ（事業提供）抽出用追加
        ' Fixed-width key built from: the four-digit year of gﾈﾝﾄﾞ, then the year and month of
        ' gﾈﾝｹﾞﾂ, then prefecture, insurer and division zero-padded to 2, 3 and 2 digits. For
        ' example, prefecture 5, insurer 12 and division 1 end the key with "0501201".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Dim server_path As String
        ' The .rdlc file is looked up in the application's root folder on disk.
        server_path = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        Dim Db1 As New OdbcDbIf    '共通クラスのインスタンスを生成
        ' Only a placeholder; ExecuteSql3 supplies the DataSet actually bound.
        Dim ds As New DataSet("DataSet1")
        Dim datasource As New ReportDataSource
        Dim sql01 As String

        'データの抽出処理
        sql01 = Sql_Select_Set()

        Try
            Db1.Connect("kokuho", "kokuho", "kokuho", -1)
            '抽出用SELECT文は下記で定義
            ds = Db1.ExecuteSql3(sql01, -1)

            ' Reset clears any report and data sources left on the viewer before the path and new
            ' source are set.
            ReportViewer1.Reset()

            ReportViewer1.LocalReport.ReportPath = server_path & "J07026公印.rdlc"

            ' The data source name must match the dataset name defined inside the .rdlc. Only the
            ' first table of the result is bound.
            datasource.Name = "DataSet1"
            datasource.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(datasource)

            '2.ReportViwerコントロールをを使用してPDFファイル出力
            Dim MyByte As [Byte]()
            ' Render("PDF") returns the whole document as one byte array. The content type makes
            ' the browser treat the response as a PDF rather than a page.
            MyByte = Me.ReportViewer1.LocalReport.Render("PDF")
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(MyByte)
            ' Response.End stops the page by raising ThreadAbortException; the first Catch absorbs
            ' it so it is not shown as an error alert.
            Response.End()

            ds.Dispose()
            datasource = Nothing

        Catch ex As Threading.ThreadAbortException
        Catch ex As Exception
            ' Any other failure, such as a query, path or rendering error, becomes an alert
            ' written into the response.
            Call JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs after both the normal end and an error, including the abort from Response.End.
            Db1.Disconnect()
        End Try

    End Sub

    Private Function Sql_Select_Set() As String

        ' Builds one SELECT whose aliases (tb1_, hm1_, tm1_, gm1_ to gm3_, Wareki, stuki) become
        ' the column names of the DataTable bound to the report.
        Dim sql01 As String
        sql01 = ""

        '市町村別負担額試算表
        sql01 = "select "
        sql01 = sql01 & " tb1.NENDO as tb1_NENDO"
        sql01 = sql01 & ",tb1.TCD as tb1_TCD"
        sql01 = sql01 & ",tb1.J0011 as tb1_J0011"
        sql01 = sql01 & ",tb1.J0012 as tb1_J0012"
        sql01 = sql01 & ",tb1.J0013 as tb1_J0013"
        sql01 = sql01 & ",tb1.J0015 as tb1_J0015"
        sql01 = sql01 & ",tb1.J0016 as tb1_J0016"
        sql01 = sql01 & ",tb1.J0017 as tb1_J0017"
        sql01 = sql01 & ",tb1.J0018 as tb1_J0018"
        sql01 = sql01 & ",tb1.J0019 as tb1_J0019"
        sql01 = sql01 & ",tb1.J0021 as tb1_J0021"
        sql01 = sql01 & ",tb1.J0022 as tb1_J0022"
        sql01 = sql01 & ",tb1.J0023 as tb1_J0023"
        sql01 = sql01 & ",tb1.J0025 as tb1_J0025"
        sql01 = sql01 & ",tb1.J0026 as tb1_J0026"
        sql01 = sql01 & ",tb1.J0027 as tb1_J0027"
        sql01 = sql01 & ",tb1.J0028 as tb1_J0028"
        sql01 = sql01 & ",tb1.J0029 as tb1_J0029"
        sql01 = sql01 & ",tb1.J0031 as tb1_J0031"
        sql01 = sql01 & ",tb1.J0032 as tb1_J0032"
        sql01 = sql01 & ",tb1.J0033 as tb1_J0033"
        sql01 = sql01 & ",tb1.J0035 as tb1_J0035"
        sql01 = sql01 & ",tb1.J0036 as tb1_J0036"
        sql01 = sql01 & ",tb1.J0037 as tb1_J0037"
        sql01 = sql01 & ",tb1.J0038 as tb1_J0038"
        sql01 = sql01 & ",tb1.J0039 as tb1_J0039"
        sql01 = sql01 & ",tb1.J0041 as tb1_J0041"
        sql01 = sql01 & ",tb1.J0042 as tb1_J0042"
        sql01 = sql01 & ",tb1.J0043 as tb1_J0043"
        sql01 = sql01 & ",tb1.J0045 as tb1_J0045"
        sql01 = sql01 & ",tb1.J0046 as tb1_J0046"
        sql01 = sql01 & ",tb1.J0047 as tb1_J0047"
        sql01 = sql01 & ",tb1.J0048 as tb1_J0048"
        sql01 = sql01 & ",tb1.J0049 as tb1_J0049"
        sql01 = sql01 & ",tb1.J0051 as tb1_J0051"
        sql01 = sql01 & ",tb1.J0052 as tb1_J0052"
        sql01 = sql01 & ",tb1.J0053 as tb1_J0053"
        sql01 = sql01 & ",tb1.J0055 as tb1_J0055"
        sql01 = sql01 & ",tb1.J0056 as tb1_J0056"
        sql01 = sql01 & ",tb1.J0057 as tb1_J0057"
        sql01 = sql01 & ",tb1.J0058 as tb1_J0058"
        sql01 = sql01 & ",tb1.J0059 as tb1_J0059"
        sql01 = sql01 & ",tb1.J0061 as tb1_J0061"
        sql01 = sql01 & ",tb1.J0062 as tb1_J0062"
        sql01 = sql01 & ",tb1.J0071 as tb1_J0071"
        sql01 = sql01 & ",tb1.J0072 as tb1_J0072"
        sql01 = sql01 & ",tb1.J0073 as tb1_J0073"
        sql01 = sql01 & ",tb1.J0075 as tb1_J0075"
        sql01 = sql01 & ",tb1.J0076 as tb1_J0076"
        sql01 = sql01 & ",tb1.J0078 as tb1_J0078"
        sql01 = sql01 & ",tb1.J0079 as tb1_J0079"
        sql01 = sql01 & ",tb1.J0081 as tb1_J0081"
        sql01 = sql01 & ",tb1.J0082 as tb1_J0082"
        sql01 = sql01 & ",tb1.J0083 as tb1_J0083"
        sql01 = sql01 & ",tb1.J0085 as tb1_J0085"
        sql01 = sql01 & ",tb1.J0086 as tb1_J0086"
        sql01 = sql01 & ",tb1.J0088 as tb1_J0088"
        sql01 = sql01 & ",tb1.J0089 as tb1_J0089"
        sql01 = sql01 & ",tb1.J0091 as tb1_J0091"
        sql01 = sql01 & ",tb1.J0092 as tb1_J0092"
        sql01 = sql01 & ",tb1.J0093 as tb1_J0093"
        sql01 = sql01 & ",tb1.J0095 as tb1_J0095"
        sql01 = sql01 & ",tb1.J0096 as tb1_J0096"
        sql01 = sql01 & ",tb1.J0098 as tb1_J0098"
        sql01 = sql01 & ",tb1.J0099 as tb1_J0099"
        sql01 = sql01 & ",tb1.J0101 as tb1_J0101"
        sql01 = sql01 & ",tb1.J0102 as tb1_J0102"
        sql01 = sql01 & ",tb1.J0103 as tb1_J0103"
        sql01 = sql01 & ",tb1.J0105 as tb1_J0105"
        sql01 = sql01 & ",tb1.J0106 as tb1_J0106"
        sql01 = sql01 & ",tb1.J0108 as tb1_J0108"
        sql01 = sql01 & ",tb1.J0109 as tb1_J0109"
        sql01 = sql01 & ",tb1.J0111 as tb1_J0111"
        sql01 = sql01 & ",tb1.J0112 as tb1_J0112"
        sql01 = sql01 & ",tb1.J0113 as tb1_J0113"
        sql01 = sql01 & ",tb1.J0115 as tb1_J0115"
        sql01 = sql01 & ",tb1.J0116 as tb1_J0116"
        sql01 = sql01 & ",tb1.J0118 as tb1_J0118"
        sql01 = sql01 & ",tb1.J0119 as tb1_J0119"
        sql01 = sql01 & ",tb1.J0121 as tb1_J0121"
        sql01 = sql01 & ",tb1.J0122 as tb1_J0122"
        sql01 = sql01 & ",tb1.J0131 as tb1_J0131"
        sql01 = sql01 & ",tb1.J0132 as tb1_J0132"
        sql01 = sql01 & ",tb1.J0133 as tb1_J0133"
        sql01 = sql01 & ",tb1.J0135 as tb1_J0135"
        sql01 = sql01 & ",tb1.J0136 as tb1_J0136"
        sql01 = sql01 & ",tb1.J0137 as tb1_J0137"
        sql01 = sql01 & ",tb1.J0138 as tb1_J0138"
        sql01 = sql01 & ",tb1.J0139 as tb1_J0139"
        sql01 = sql01 & ",tb1.J0141 as tb1_J0141"
        sql01 = sql01 & ",tb1.J0142 as tb1_J0142"
        sql01 = sql01 & ",tb1.J0143 as tb1_J0143"
        sql01 = sql01 & ",tb1.J0145 as tb1_J0145"
        sql01 = sql01 & ",tb1.J0146 as tb1_J0146"
        sql01 = sql01 & ",tb1.J0147 as tb1_J0147"
        sql01 = sql01 & ",tb1.J0148 as tb1_J0148"
        sql01 = sql01 & ",tb1.J0149 as tb1_J0149"
        sql01 = sql01 & ",tb1.J0151 as tb1_J0151"
        sql01 = sql01 & ",tb1.J0152 as tb1_J0152"
        sql01 = sql01 & ",tb1.J0161 as tb1_J0161"
        sql01 = sql01 & ",tb1.J0162 as tb1_J0162"
        sql01 = sql01 & ",tb1.J0163 as tb1_J0163"
        sql01 = sql01 & ",tb1.J0165 as tb1_J0165"
        sql01 = sql01 & ",tb1.J0166 as tb1_J0166"
        sql01 = sql01 & ",tb1.J0167 as tb1_J0167"
        sql01 = sql01 & ",tb1.J0168 as tb1_J0168"
        sql01 = sql01 & ",tb1.J0169 as tb1_J0169"
        sql01 = sql01 & ",tb1.J0171 as tb1_J0171"
        sql01 = sql01 & ",tb1.J0172 as tb1_J0172"
        sql01 = sql01 & ",tb1.J0173 as tb1_J0173"
        sql01 = sql01 & ",tb1.J0175 as tb1_J0175"
        sql01 = sql01 & ",tb1.J0176 as tb1_J0176"
        sql01 = sql01 & ",tb1.J0177 as tb1_J0177"
        sql01 = sql01 & ",tb1.J0178 as tb1_J0178"
        sql01 = sql01 & ",tb1.J0179 as tb1_J0179"
        sql01 = sql01 & ",tb1.J0181 as tb1_J0181"
        sql01 = sql01 & ",tb1.J0182 as tb1_J0182"
        sql01 = sql01 & ",tb1.J0191 as tb1_J0191"
        sql01 = sql01 & ",tb1.J0192 as tb1_J0192"
        sql01 = sql01 & ",tb1.J0193 as tb1_J0193"
        sql01 = sql01 & ",tb1.J0001 as tb1_J0001"
        ' Era-year text for the year of gﾈﾝﾄﾞ, with spaces removed, embedded as a literal column.
        ' Wareki1 to Wareki5 repeat this for one to five years later.
        sql01 = sql01 & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        sql01 = sql01 & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        sql01 = sql01 & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        sql01 = sql01 & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        sql01 = sql01 & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        sql01 = sql01 & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        ' Negative offsets go backwards: Wareki01 is the previous year and Wareki05 is five years
        ' earlier.
        sql01 = sql01 & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        sql01 = sql01 & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        sql01 = sql01 & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        sql01 = sql01 & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        sql01 = sql01 & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        sql01 = sql01 & ", hm1.TNM as hm1_TNM"
        sql01 = sql01 & ", hm1.HNM as hm1_HNM"
        sql01 = sql01 & ", tm1.TNM as tm1_TNM"
        ' Uses the older insurer number when it is greater than 0, otherwise the current one.
        ' to_char with FM000 pads to three digits with no leading blank, so 7 becomes "007". A
        ' null oldhcd fails the test and falls to hcd.
        sql01 = sql01 & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' Era name and start date for three dates: gm1 for gﾈﾝﾄﾞ, gm2 for gﾈﾝｹﾞﾂ, gm3 for stuki.
        sql01 = sql01 & ", gm1.GENGO as gm1_GENGO"
        sql01 = sql01 & ", gm1.SDATE as gm1_SDATE"
        sql01 = sql01 & ", gm2.GENGO as gm2_GENGO"
        sql01 = sql01 & ", gm2.SDATE as gm2_SDATE"
        sql01 = sql01 & ", gm3.GENGO as gm3_GENGO"
        sql01 = sql01 & ", gm3.SDATE as gm3_SDATE"

        Dim stuki As Date
        ' And binds tighter than Or, so the test reads (1 to 299) Or 0 Or 999. Those insurer
        ' numbers take the month three before gﾈﾝｹﾞﾂ, and any other number takes two before; for
        ' example, insurer 150 goes back three months and 300 goes back two. IIf evaluates both
        ' DateAdd calls and returns Object, which is converted to Date on assignment.
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki goes into the literal with the default Date-to-string conversion, not the yyyyMMdd
        ' form used in the GENGO join.
        sql01 = sql01 & ",'" & stuki & "' as stuki"

        ' Left joins keep the tb1 row even when a master or era row is missing; those columns then
        ' come back null.
        sql01 = sql01 & " from JISY0832公 as tb1"
        sql01 = sql01 & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sql01 = sql01 & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Each GENGO join picks the era whose SDATE to EDATE range contains the date. The dates
        ' are compared as yyyyMMdd strings, which sort in the same order as the dates they encode.
        sql01 = sql01 & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sql01 = sql01 & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sql01 = sql01 & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' Reads only the HCD 999 row for the year and prefecture, whatever the session insurer
        ' number is. gﾈﾝﾄﾞ again goes in with its default string form.
        sql01 = sql01 & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
          " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & _
          " and  tb1.HCD = 999"

        sql01 = sql01 & " ORDER BY tb1.hcd "
        sql01 = sql01 & ";"

        Return sql01

    End Function

    'メッセージダイアログボックス
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim pMsg As String

        ' Unlike the entry screen's version, the texts are escaped with JavaScriptStringEncode
        ' rather than stripped, so quotes and line breaks survive as escapes inside the alert
        ' literal.
        pMsg = "<script language=javascript>"

        pMsg = pMsg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        pMsg = pMsg & "<" & "/script>"

        ' Response.Write puts the script at the current point of the output, ahead of anything the
        ' page renders afterwards.
        Response.Write(pMsg)

    End Sub

End Class
