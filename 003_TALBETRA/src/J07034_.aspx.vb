' Streams a PDF report built from JISY0933公 for the session's year and TCD. Page_Load first
' requires the Param structure in Session and otherwise redirects to the login page. It then
' copies the Param fields into page fields, which Sql_Select_Set reads to build a query joining
' 保険者マスタ, 都道府県ﾏｽﾀ and GENGO. The query also carries computed strings and a reference date. Its
' first result table feeds the local report J07034公印.rdlc, which is rendered to PDF bytes and
' written straight to the response. Response.End ends the request by throwing
' ThreadAbortException, which is caught and ignored; any other exception becomes a script alert.
Imports System.Linq
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Microsoft.Reporting.WebForms
Partial Public Class J07034公印
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Copied from the session Param on every load; Sql_Select_Set reads gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ,
    ''' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ from these fields.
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

    Private gchkkey As String

    ''' <summary>
    ''' The bound 8 is an upper bound, so the array has nine elements, indices 0 to 8.
    ''' </summary>
    Private gupdchk As String() = New String(8) {}

    Dim cm As New ClsCommon
    ''' <summary>
    ''' Starts as an empty structure and is replaced by the Session Param value in Page_Load before
    ''' any field is read from it.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Without Param the session is treated as timed out; Response.Redirect ends the response
        ' there, so the field copying below never works from the empty pm.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = DirectCast(Session("Param"), ClsCommon.Param_Struct)
        End If
        guserid = pm.guserid                       ':ﾕｰｻﾞｰID設定
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ     ':都道府県コード
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ         ':保険者コード
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                        ': 処理年月の設定
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                          ': 処理年度の設定
        gdiv = pm.gdiv                             ':
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        ' The year as four digits, the processing month as yyyyMM, TCD as two digits, HCD as three
        ' and gdiv as two. For example, TCD 5, HCD 7 and gdiv 1 end the key with 05, 007 and 01,
        ' giving 17 characters in all while each code fits its width.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        'ApplicationPathを含めたファイル名を取得します。
        Dim root As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")

        Dim Odbc As New OdbcDbIf
        Dim ds As New DataSet("DataSet1")
        Dim rd As New ReportDataSource

        ' Built before the Try, so an exception from Sql_Select_Set is not turned into an alert;
        ' no connection is open at that point.
        Dim sql As String = Sql_Select_Set()
        Try
            Odbc.Connect()
            ds = Odbc.ExecuteSql3(sql, -1)

            '初期化
            ReportViewer1.Reset()
            '使用するレポートファイルの設定
            ReportViewer1.LocalReport.ReportPath = root & "J07034公印.rdlc"
            'データセットの設定
            rd.Name = "DataSet1"
            ' The data source name DataSet1 has to match the dataset name declared in the rdlc
            ' file, or LocalReport cannot bind these rows to the report.
            rd.Value = ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rd)
            'レポート作成
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            'レポート出力の場合
            Response.ContentType = "Application/pdf"
            ' The PDF bytes form the whole response body. Response.End then throws
            ' ThreadAbortException, which the first Catch takes, and Finally still closes the
            ' connection.
            Response.BinaryWrite(bytes)
            Response.End()

            ds.Dispose()
            rd = Nothing

        Catch tae As System.Threading.ThreadAbortException
            'レポート出力処理を行うと上記例外が発生します。
        Catch ex As Exception
            JMsgBox("Page_Load", ex.Message)
        Finally
            Odbc.Disconnect()
        End Try
    End Sub

#Region " SQL文字列"
    ''' <summary>
    ''' Every JISY0933公 column is aliased with a tb1_ prefix and the joined columns with hm1_, tm1_
    ''' and gm1_ to gm3_ prefixes, so changing an alias changes the column name the report receives.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim Sql As String = ""

        Sql = "select "
        Sql = Sql & " tb1.NENDO as tb1_NENDO"
        Sql = Sql & ",tb1.TCD as tb1_TCD"
        Sql = Sql & ",tb1.J0011 as tb1_J0011"
        Sql = Sql & ",tb1.J0012 as tb1_J0012"
        Sql = Sql & ",tb1.J0013 as tb1_J0013"
        Sql = Sql & ",tb1.J0015 as tb1_J0015"
        Sql = Sql & ",tb1.J0016 as tb1_J0016"
        Sql = Sql & ",tb1.J0017 as tb1_J0017"
        Sql = Sql & ",tb1.J0018 as tb1_J0018"
        Sql = Sql & ",tb1.J0019 as tb1_J0019"
        Sql = Sql & ",tb1.J0021 as tb1_J0021"
        Sql = Sql & ",tb1.J0022 as tb1_J0022"
        Sql = Sql & ",tb1.J0023 as tb1_J0023"
        Sql = Sql & ",tb1.J0025 as tb1_J0025"
        Sql = Sql & ",tb1.J0026 as tb1_J0026"
        Sql = Sql & ",tb1.J0027 as tb1_J0027"
        Sql = Sql & ",tb1.J0028 as tb1_J0028"
        Sql = Sql & ",tb1.J0029 as tb1_J0029"
        Sql = Sql & ",tb1.J0031 as tb1_J0031"
        Sql = Sql & ",tb1.J0032 as tb1_J0032"
        Sql = Sql & ",tb1.J0033 as tb1_J0033"
        Sql = Sql & ",tb1.J0035 as tb1_J0035"
        Sql = Sql & ",tb1.J0036 as tb1_J0036"
        Sql = Sql & ",tb1.J0037 as tb1_J0037"
        Sql = Sql & ",tb1.J0038 as tb1_J0038"
        Sql = Sql & ",tb1.J0039 as tb1_J0039"
        Sql = Sql & ",tb1.J0041 as tb1_J0041"
        Sql = Sql & ",tb1.J0042 as tb1_J0042"
        Sql = Sql & ",tb1.J0043 as tb1_J0043"
        Sql = Sql & ",tb1.J0045 as tb1_J0045"
        Sql = Sql & ",tb1.J0046 as tb1_J0046"
        Sql = Sql & ",tb1.J0047 as tb1_J0047"
        Sql = Sql & ",tb1.J0048 as tb1_J0048"
        Sql = Sql & ",tb1.J0049 as tb1_J0049"
        Sql = Sql & ",tb1.J0051 as tb1_J0051"
        Sql = Sql & ",tb1.J0052 as tb1_J0052"
        Sql = Sql & ",tb1.J0053 as tb1_J0053"
        Sql = Sql & ",tb1.J0055 as tb1_J0055"
        Sql = Sql & ",tb1.J0056 as tb1_J0056"
        Sql = Sql & ",tb1.J0057 as tb1_J0057"
        Sql = Sql & ",tb1.J0058 as tb1_J0058"
        Sql = Sql & ",tb1.J0059 as tb1_J0059"
        Sql = Sql & ",tb1.J0061 as tb1_J0061"
        Sql = Sql & ",tb1.J0062 as tb1_J0062"
        Sql = Sql & ",tb1.J0071 as tb1_J0071"
        Sql = Sql & ",tb1.J0072 as tb1_J0072"
        Sql = Sql & ",tb1.J0073 as tb1_J0073"
        Sql = Sql & ",tb1.J0075 as tb1_J0075"
        Sql = Sql & ",tb1.J0076 as tb1_J0076"
        Sql = Sql & ",tb1.J0078 as tb1_J0078"
        Sql = Sql & ",tb1.J0079 as tb1_J0079"
        Sql = Sql & ",tb1.J0081 as tb1_J0081"
        Sql = Sql & ",tb1.J0082 as tb1_J0082"
        Sql = Sql & ",tb1.J0083 as tb1_J0083"
        Sql = Sql & ",tb1.J0085 as tb1_J0085"
        Sql = Sql & ",tb1.J0086 as tb1_J0086"
        Sql = Sql & ",tb1.J0088 as tb1_J0088"
        Sql = Sql & ",tb1.J0089 as tb1_J0089"
        Sql = Sql & ",tb1.J0091 as tb1_J0091"
        Sql = Sql & ",tb1.J0092 as tb1_J0092"
        Sql = Sql & ",tb1.J0093 as tb1_J0093"
        Sql = Sql & ",tb1.J0095 as tb1_J0095"
        Sql = Sql & ",tb1.J0096 as tb1_J0096"
        Sql = Sql & ",tb1.J0098 as tb1_J0098"
        Sql = Sql & ",tb1.J0099 as tb1_J0099"
        Sql = Sql & ",tb1.J0101 as tb1_J0101"
        Sql = Sql & ",tb1.J0102 as tb1_J0102"
        Sql = Sql & ",tb1.J0103 as tb1_J0103"
        Sql = Sql & ",tb1.J0105 as tb1_J0105"
        Sql = Sql & ",tb1.J0106 as tb1_J0106"
        Sql = Sql & ",tb1.J0108 as tb1_J0108"
        Sql = Sql & ",tb1.J0109 as tb1_J0109"
        Sql = Sql & ",tb1.J0111 as tb1_J0111"
        Sql = Sql & ",tb1.J0112 as tb1_J0112"
        Sql = Sql & ",tb1.J0113 as tb1_J0113"
        Sql = Sql & ",tb1.J0115 as tb1_J0115"
        Sql = Sql & ",tb1.J0116 as tb1_J0116"
        Sql = Sql & ",tb1.J0118 as tb1_J0118"
        Sql = Sql & ",tb1.J0119 as tb1_J0119"
        Sql = Sql & ",tb1.J0121 as tb1_J0121"
        Sql = Sql & ",tb1.J0122 as tb1_J0122"
        Sql = Sql & ",tb1.J0131 as tb1_J0131"
        Sql = Sql & ",tb1.J0132 as tb1_J0132"
        Sql = Sql & ",tb1.J0133 as tb1_J0133"
        Sql = Sql & ",tb1.J0135 as tb1_J0135"
        Sql = Sql & ",tb1.J0136 as tb1_J0136"
        Sql = Sql & ",tb1.J0137 as tb1_J0137"
        Sql = Sql & ",tb1.J0138 as tb1_J0138"
        Sql = Sql & ",tb1.J0139 as tb1_J0139"
        Sql = Sql & ",tb1.J0141 as tb1_J0141"
        Sql = Sql & ",tb1.J0142 as tb1_J0142"
        Sql = Sql & ",tb1.J0143 as tb1_J0143"
        Sql = Sql & ",tb1.J0145 as tb1_J0145"
        Sql = Sql & ",tb1.J0146 as tb1_J0146"
        Sql = Sql & ",tb1.J0147 as tb1_J0147"
        Sql = Sql & ",tb1.J0148 as tb1_J0148"
        Sql = Sql & ",tb1.J0149 as tb1_J0149"
        Sql = Sql & ",tb1.J0151 as tb1_J0151"
        Sql = Sql & ",tb1.J0152 as tb1_J0152"
        Sql = Sql & ",tb1.J0161 as tb1_J0161"
        Sql = Sql & ",tb1.J0162 as tb1_J0162"
        Sql = Sql & ",tb1.J0163 as tb1_J0163"
        Sql = Sql & ",tb1.J0165 as tb1_J0165"
        Sql = Sql & ",tb1.J0166 as tb1_J0166"
        Sql = Sql & ",tb1.J0167 as tb1_J0167"
        Sql = Sql & ",tb1.J0168 as tb1_J0168"
        Sql = Sql & ",tb1.J0169 as tb1_J0169"
        Sql = Sql & ",tb1.J0171 as tb1_J0171"
        Sql = Sql & ",tb1.J0172 as tb1_J0172"
        Sql = Sql & ",tb1.J0173 as tb1_J0173"
        Sql = Sql & ",tb1.J0175 as tb1_J0175"
        Sql = Sql & ",tb1.J0176 as tb1_J0176"
        Sql = Sql & ",tb1.J0177 as tb1_J0177"
        Sql = Sql & ",tb1.J0178 as tb1_J0178"
        Sql = Sql & ",tb1.J0179 as tb1_J0179"
        Sql = Sql & ",tb1.J0181 as tb1_J0181"
        Sql = Sql & ",tb1.J0182 as tb1_J0182"
        Sql = Sql & ",tb1.J0191 as tb1_J0191"
        Sql = Sql & ",tb1.J0192 as tb1_J0192"
        Sql = Sql & ",tb1.J0193 as tb1_J0193"
        Sql = Sql & ",tb1.J0001 as tb1_J0001"
        ' Eleven strings from cm.GetWareki with every space removed: Wareki for gﾈﾝﾄﾞ itself,
        ' Wareki1 to Wareki5 for one to five years later, and Wareki01 to Wareki05 for one to five
        ' years earlier. They are embedded as quoted literals, so every row carries the same
        ' values.
        Sql = Sql & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        Sql = Sql & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        Sql = Sql & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        Sql = Sql & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        Sql = Sql & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        Sql = Sql & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        Sql = Sql & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        Sql = Sql & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        Sql = Sql & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        Sql = Sql & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        Sql = Sql & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        Sql = Sql & ", hm1.TNM as hm1_TNM"
        Sql = Sql & ", hm1.HNM as hm1_HNM"
        Sql = Sql & ", tm1.TNM as tm1_TNM"
        ' Shows HCD as three digits, preferring oldhcd when it is positive; the FM000 pattern pads
        ' with zeros and leaves no leading space, so oldhcd 0 with hcd 7 gives 007 and oldhcd 12
        ' gives 012.
        Sql = Sql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        Sql = Sql & ", gm1.GENGO as gm1_GENGO"
        Sql = Sql & ", gm1.SDATE as gm1_SDATE"
        Sql = Sql & ", gm2.GENGO as gm2_GENGO"
        Sql = Sql & ", gm2.SDATE as gm2_SDATE"
        Sql = Sql & ", gm3.GENGO as gm3_GENGO"
        Sql = Sql & ", gm3.SDATE as gm3_SDATE"
        ' For HCD 0, 999 or 1 to 299 the reference date is gﾈﾝｹﾞﾂ minus three months; for any
        ' other HCD it is minus two, so HCD 150 goes back three months and HCD 300 two. IIf
        ' returns Object, which is converted back to Date.
        Dim wdate As Date = IIf(((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999), DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' wdate goes in as a quoted literal in its default string form, so stuki is text, not a
        ' typed date, and the same value appears on every row.
        Sql = Sql & ",'" & wdate & "' as stuki"

        Sql = Sql & " from JISY0933公 as tb1"
        ' Left joins keep the tb1 row when no master or GENGO row matches; the joined columns are
        ' then null.
        Sql = Sql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and " & " hm1.HCD = tb1.HCD"
        Sql = Sql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' gm1, gm2 and gm3 each take the GENGO row whose SDATE to EDATE span contains gﾈﾝﾄﾞ,
        ' gﾈﾝｹﾞﾂ and wdate respectively, compared as yyyyMMdd text, which sorts in the same order
        ' as the dates.
        Sql = Sql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        Sql = Sql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        Sql = Sql & " left join GENGO as gm3 on gm3.SDATE <= '" & wdate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wdate.ToString("yyyyMMdd") & "'"
        ' HCD is fixed at 999 rather than taken from gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so the report covers the 999
        ' rows for the year and TCD whatever HCD the session holds.
        Sql = Sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
          & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
          & " and  tb1.HCD = 999"
        Sql = Sql & " ORDER BY tb1.hcd "
        Sql = Sql & ";"
        Return Sql
    End Function
#End Region

    ''' <summary>
    ''' Both texts pass through JavaScriptStringEncode, so quotes and line breaks cannot end the
    ''' alert string. The script is written into the response at the moment of the call instead of
    ''' being registered through ClientScript.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)     '今回作成
        Dim strMsg As String = "<script language=javascript>"
        strMsg = strMsg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        strMsg = strMsg & "</script>"
        Response.Write(strMsg)
    End Sub

End Class
