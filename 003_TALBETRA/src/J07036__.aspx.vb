' Produces a PDF from the J07036公印.rdlc local report and streams it as the whole response.
' Page_Load copies the session parameters into fields, builds the query with Sql_Select_Set, loads
' the result into a DataSet and binds its first table to the report as DataSet1. Sql_Select_Set
' reads those fields, so they must be set before it is called. The report always draws on the HCD
' 999 rows of JISY0833公 for the current gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, joined with master tables and
' GENGO rows. Other errors reach the browser through JMsgBox.
Imports System.Data.Odbc
Public Class J07036公印
    Inherits System.Web.UI.Page

    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents ReportViewer1 As Global.Microsoft.Reporting.WebForms.ReportViewer
    Protected WithEvents ObjectDataSource1 As Global.System.Web.UI.WebControls.ObjectDataSource

    Private guserid As String                   'ユーザーID
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer     'pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ保持用
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer       'pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ保持用
    Private gﾈﾝｹﾞﾂ As Date                              'pm.gﾈﾝｹﾞﾂ保持用
    Private gﾈﾝﾄﾞ As Date                              'pm.gﾈﾝﾄﾞ   保持用
    Private gdiv As Integer                     'pm.gdiv    保持用
    Private gmenu As String                     'pm.menu    保持用
    ''' <summary>
    ''' These six values are copied from the session parameters in Page_Load along with the fields
    ''' above.
    ''' </summary>
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String                   'ﾁｪｯｸキー

    Private gupdchk(8) As String

    Private cm As New ClsCommon()
    Private pm As New ClsCommon.Param_Struct
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Without Session Param the request is redirected to the login page with mode=timeout;
        ' Response.Redirect ends the response, so the copying below never reads an empty
        ' structure.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            'セッションデータを引き継ぐ
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' The values are copied once per request, and Sql_Select_Set reads these fields rather
        ' than the session, so this block must run before the query is built.
        guserid = pm.guserid                            'ユーザーID
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                    '道府県連番号
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                        '保険者　　番号
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                              '作成年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                                '年度
        gdiv = pm.gdiv                                  'div
        gmenu = pm.gmenu                                'menu
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        ' The key joins the four-digit year of gﾈﾝﾄﾞ, the yyyyMM of gﾈﾝｹﾞﾂ, then gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' padded to 2, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ to 3 and gdiv to 2 digits; with codes 7, 5 and 1 the tail is
        ' 0700501 and the whole key has 17 characters.
        gchkkey = (CStr(gﾈﾝﾄﾞ.ToString("yyyy")) + CStr(gﾈﾝｹﾞﾂ.ToString("yyyyMM")) +
                   CStr(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2")) + CStr(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3")) +
                   CStr(gdiv.ToString("d2")))

        'パスの取得にhttpを使用
        Dim rootpath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        Dim odbcDB As New OdbcDbIf
        ' This empty DataSet is replaced by whatever ExecuteSql3 returns, and only its first table
        ' reaches the report.
        Dim dsTbl As New DataSet("DataSet1")                '取得したテーブルデータを入れる
        Dim rptDs As New Microsoft.Reporting.WebForms.ReportDataSource()
        Dim sSql As String

        sSql = Sql_Select_Set()
        Try
            '接続
            odbcDB.Connect("kokuho", "kokuho", "kokuho")
            dsTbl = odbcDB.ExecuteSql3(sSql)

            ' Reset clears any earlier report definition and data sources before the path and the
            ' single source are set.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = rootpath + "J07036公印.rdlc"

            ' DataSource
            rptDs.Name = "DataSet1"
            ' The name DataSet1 must match the dataset name declared inside the rdlc, or the
            ' report cannot find its rows.
            rptDs.Value = dsTbl.Tables(0)

            ' Bind the ReportDataSource to the Report
            ReportViewer1.LocalReport.DataSources.Add(rptDs)

            ' レポートで出力
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing,
            Nothing, Nothing, Nothing, Nothing, Nothing)

            ' DownLoad処理
            Response.ContentType = "Application/pdf"
            ' The PDF bytes form the whole response body; Response.End then stops the request by
            ' raising ThreadAbortException, which the first Catch absorbs, and the Finally still
            ' disconnects.
            Response.BinaryWrite(bytes)
            Response.End()

            dsTbl.Dispose()                                 'DataSet削除
            rptDs = Nothing
        Catch ex As Threading.ThreadAbortException
            'PDF出力のResponse.Endが発生させる別スレッドエクセプションキャッチの為何もしない
        Catch ex As Exception
            ' Any other error is shown through JMsgBox, which writes its script straight into the
            ' response.
            JMsgBox("Page_Load", ex.Message)
        Finally
            '切断
            odbcDB.Disconnect()                             'データベースの切断
        End Try
    End Sub
    ''' <summary>
    ''' Builds one SELECT whose column aliases carry the prefix of their source alias (tb1_, hm1_,
    ''' tm1_, gm1_ to gm3_) plus text literals computed here in VB; the report reads its fields by
    ''' these exact aliases.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim sSql As String = ""

        sSql = "select "
        sSql += " tb1.NENDO as tb1_NENDO"
        sSql += ",tb1.TCD as tb1_TCD"
        sSql += ",tb1.J0011 as tb1_J0011"
        sSql += ",tb1.J0012 as tb1_J0012"
        sSql += ",tb1.J0013 as tb1_J0013"
        sSql += ",tb1.J0015 as tb1_J0015"
        sSql += ",tb1.J0016 as tb1_J0016"
        sSql += ",tb1.J0017 as tb1_J0017"
        sSql += ",tb1.J0018 as tb1_J0018"
        sSql += ",tb1.J0019 as tb1_J0019"
        sSql += ",tb1.J0021 as tb1_J0021"
        sSql += ",tb1.J0022 as tb1_J0022"
        sSql += ",tb1.J0023 as tb1_J0023"
        sSql += ",tb1.J0025 as tb1_J0025"
        sSql += ",tb1.J0026 as tb1_J0026"
        sSql += ",tb1.J0027 as tb1_J0027"
        sSql += ",tb1.J0028 as tb1_J0028"
        sSql += ",tb1.J0029 as tb1_J0029"
        sSql += ",tb1.J0031 as tb1_J0031"
        sSql += ",tb1.J0032 as tb1_J0032"
        sSql += ",tb1.J0033 as tb1_J0033"
        sSql += ",tb1.J0035 as tb1_J0035"
        sSql += ",tb1.J0036 as tb1_J0036"
        sSql += ",tb1.J0037 as tb1_J0037"
        sSql += ",tb1.J0038 as tb1_J0038"
        sSql += ",tb1.J0039 as tb1_J0039"
        sSql += ",tb1.J0041 as tb1_J0041"
        sSql += ",tb1.J0042 as tb1_J0042"
        sSql += ",tb1.J0043 as tb1_J0043"
        sSql += ",tb1.J0045 as tb1_J0045"
        sSql += ",tb1.J0046 as tb1_J0046"
        sSql += ",tb1.J0047 as tb1_J0047"
        sSql += ",tb1.J0048 as tb1_J0048"
        sSql += ",tb1.J0049 as tb1_J0049"
        sSql += ",tb1.J0051 as tb1_J0051"
        sSql += ",tb1.J0052 as tb1_J0052"
        sSql += ",tb1.J0053 as tb1_J0053"
        sSql += ",tb1.J0055 as tb1_J0055"
        sSql += ",tb1.J0056 as tb1_J0056"
        sSql += ",tb1.J0057 as tb1_J0057"
        sSql += ",tb1.J0058 as tb1_J0058"
        sSql += ",tb1.J0059 as tb1_J0059"
        sSql += ",tb1.J0061 as tb1_J0061"
        sSql += ",tb1.J0062 as tb1_J0062"
        sSql += ",tb1.J0071 as tb1_J0071"
        sSql += ",tb1.J0072 as tb1_J0072"
        sSql += ",tb1.J0073 as tb1_J0073"
        sSql += ",tb1.J0075 as tb1_J0075"
        sSql += ",tb1.J0076 as tb1_J0076"
        sSql += ",tb1.J0078 as tb1_J0078"
        sSql += ",tb1.J0079 as tb1_J0079"
        sSql += ",tb1.J0081 as tb1_J0081"
        sSql += ",tb1.J0082 as tb1_J0082"
        sSql += ",tb1.J0083 as tb1_J0083"
        sSql += ",tb1.J0085 as tb1_J0085"
        sSql += ",tb1.J0086 as tb1_J0086"
        sSql += ",tb1.J0088 as tb1_J0088"
        sSql += ",tb1.J0089 as tb1_J0089"
        sSql += ",tb1.J0091 as tb1_J0091"
        sSql += ",tb1.J0092 as tb1_J0092"
        sSql += ",tb1.J0093 as tb1_J0093"
        sSql += ",tb1.J0095 as tb1_J0095"
        sSql += ",tb1.J0096 as tb1_J0096"
        sSql += ",tb1.J0098 as tb1_J0098"
        sSql += ",tb1.J0099 as tb1_J0099"
        sSql += ",tb1.J0101 as tb1_J0101"
        sSql += ",tb1.J0102 as tb1_J0102"
        sSql += ",tb1.J0103 as tb1_J0103"
        sSql += ",tb1.J0105 as tb1_J0105"
        sSql += ",tb1.J0106 as tb1_J0106"
        sSql += ",tb1.J0108 as tb1_J0108"
        sSql += ",tb1.J0109 as tb1_J0109"
        sSql += ",tb1.J0111 as tb1_J0111"
        sSql += ",tb1.J0112 as tb1_J0112"
        sSql += ",tb1.J0113 as tb1_J0113"
        sSql += ",tb1.J0115 as tb1_J0115"
        sSql += ",tb1.J0116 as tb1_J0116"
        sSql += ",tb1.J0118 as tb1_J0118"
        sSql += ",tb1.J0119 as tb1_J0119"
        sSql += ",tb1.J0121 as tb1_J0121"
        sSql += ",tb1.J0122 as tb1_J0122"
        sSql += ",tb1.J0131 as tb1_J0131"
        sSql += ",tb1.J0132 as tb1_J0132"
        sSql += ",tb1.J0133 as tb1_J0133"
        sSql += ",tb1.J0135 as tb1_J0135"
        sSql += ",tb1.J0136 as tb1_J0136"
        sSql += ",tb1.J0137 as tb1_J0137"
        sSql += ",tb1.J0138 as tb1_J0138"
        sSql += ",tb1.J0139 as tb1_J0139"
        sSql += ",tb1.J0141 as tb1_J0141"
        sSql += ",tb1.J0142 as tb1_J0142"
        sSql += ",tb1.J0143 as tb1_J0143"
        sSql += ",tb1.J0145 as tb1_J0145"
        sSql += ",tb1.J0146 as tb1_J0146"
        sSql += ",tb1.J0147 as tb1_J0147"
        sSql += ",tb1.J0148 as tb1_J0148"
        sSql += ",tb1.J0149 as tb1_J0149"
        sSql += ",tb1.J0151 as tb1_J0151"
        sSql += ",tb1.J0152 as tb1_J0152"
        sSql += ",tb1.J0161 as tb1_J0161"
        sSql += ",tb1.J0162 as tb1_J0162"
        sSql += ",tb1.J0163 as tb1_J0163"
        sSql += ",tb1.J0165 as tb1_J0165"
        sSql += ",tb1.J0166 as tb1_J0166"
        sSql += ",tb1.J0167 as tb1_J0167"
        sSql += ",tb1.J0168 as tb1_J0168"
        sSql += ",tb1.J0169 as tb1_J0169"
        sSql += ",tb1.J0171 as tb1_J0171"
        sSql += ",tb1.J0172 as tb1_J0172"
        sSql += ",tb1.J0173 as tb1_J0173"
        sSql += ",tb1.J0175 as tb1_J0175"
        sSql += ",tb1.J0176 as tb1_J0176"
        sSql += ",tb1.J0177 as tb1_J0177"
        sSql += ",tb1.J0178 as tb1_J0178"
        sSql += ",tb1.J0179 as tb1_J0179"
        sSql += ",tb1.J0181 as tb1_J0181"
        sSql += ",tb1.J0182 as tb1_J0182"
        sSql += ",tb1.J0191 as tb1_J0191"
        sSql += ",tb1.J0192 as tb1_J0192"
        sSql += ",tb1.J0193 as tb1_J0193"
        sSql += ",tb1.J0001 as tb1_J0001"
        ' Each Wareki column is the string cm.GetWareki returns for gﾈﾝﾄﾞ moved by whole years,
        ' spaces removed: Wareki1 to Wareki5 are 1 to 5 years later, and Wareki01 to Wareki05 are
        ' 1 to 5 years earlier.
        sSql += ",'" & cm.GetWareki(CStr(gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki"
        sSql += ",'" & cm.GetWareki(CStr(DateAdd("yyyy", 1, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki1"
        sSql += ",'" & cm.GetWareki(CStr(DateAdd("yyyy", 2, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki2"
        sSql += ",'" & cm.GetWareki(CStr(DateAdd("yyyy", 3, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki3"
        sSql += ",'" & cm.GetWareki(CStr(DateAdd("yyyy", 4, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki4"
        sSql += ",'" & cm.GetWareki(CStr(DateAdd("yyyy", 5, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki5"
        sSql += ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -1, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki01"
        sSql += ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -2, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki02"
        sSql += ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -3, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki03"
        sSql += ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -4, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki04"
        sSql += ",'" & cm.GetWareki(CStr(DateAdd("yyyy", -5, gﾈﾝﾄﾞ))).Replace(" ", "") & "' as Wareki05"

        sSql += ", hm1.TNM as hm1_TNM"
        sSql += ", hm1.HNM as hm1_HNM"
        sSql += ", tm1.TNM as tm1_TNM"
        ' oldhcd is shown when it is above 0, else hcd, padded by FM000 to three digits: hcd 7
        ' with oldhcd 0 gives 007, and oldhcd 12 gives 012.
        sSql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sSql += ", gm1.GENGO as gm1_GENGO"
        sSql += ", gm1.SDATE as gm1_SDATE"
        sSql += ", gm2.GENGO as gm2_GENGO"
        sSql += ", gm2.SDATE as gm2_SDATE"
        sSql += ", gm3.GENGO as gm3_GENGO"
        sSql += ", gm3.SDATE as gm3_SDATE"
        ' And binds tighter than Or, so codes 0, 1 to 299 and 999 take gﾈﾝｹﾞﾂ minus three months,
        ' and any other code, such as 300, takes minus two; IIf evaluates both DateAdd calls and
        ' returns Object, which is converted to Date on assignment.
        Dim dtstuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or
                                  gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The Date becomes text in the current culture's format before it is placed in the query.
        sSql += ",'" & dtstuki & "' as stuki"
        sSql += " from JISY0833公 as tb1"
        sSql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sSql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Each GENGO join picks the rows whose SDATE to EDATE range holds an eight-digit yyyyMMdd
        ' date: gm1 uses gﾈﾝﾄﾞ, gm2 uses gﾈﾝｹﾞﾂ and gm3 uses dtstuki; as left joins, a date no
        ' range covers leaves those columns null instead of dropping the tb1 row.
        sSql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sSql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sSql += " left join GENGO as gm3 on gm3.SDATE <= '" & dtstuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & dtstuki.ToString("yyyyMMdd") & "'"
        ' HCD is fixed at 999 whatever gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ holds, so the ORDER BY works on rows that all
        ' share one HCD.
        sSql += "  where tb1.NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "' " & _
                " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                " and  tb1.HCD = 999"
        sSql += " ORDER BY tb1.hcd "
        sSql += ";"

        Return sSql
    End Function
    ''' <summary>
    ''' Both parts go through JavaScriptStringEncode, so quotes and line breaks are escaped rather
    ''' than stripped; Response.Write puts the script into the output ahead of the page's rendered
    ''' markup.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim s As String
        s = "<script language=javascript>"
        s += "alert('" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) + "\n" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) + "');"
        s += "<" & "/script>"

        Response.Write(s)
    End Sub

End Class
