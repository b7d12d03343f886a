' Serves a PDF report when the page loads. It reads the user's selection from the session, builds
' one SQL select over JISY0913 and its master tables, runs it over ODBC and renders the rows
' through the local report J08031印.rdlc. Page_Load copies the session Param_Struct into page
' fields first, and Sql_Select_Set reads those fields, so that copy must come before the query is
' built. The first result table is bound to the report as DataSet1, and the PDF bytes are written
' straight into the response. Any error other than the abort that ends the request is shown as a
' JavaScript alert through JMsgBox.
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms
Imports System.Threading

Public Class J08031印
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' These fields are filled from the session Param_Struct on each load. A Page instance lives
    ''' for one request, so their values never carry over between requests.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon
    ''' <summary>
    ''' This default instance is replaced by the session copy in Page_Load before any field is read
    ''' from it.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' A missing Param means the session has expired. Response.Redirect with the default
        ' endResponse throws ThreadAbortException, so nothing below runs for a timed-out user.
        If Session("Param") Is Nothing Then
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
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
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        Dim rpath As String
        ' This resolves the application's root folder on disk. The .rdlc report file is expected
        ' to sit directly in that folder.
        rpath = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        Dim OdbcDbIf As New OdbcDbIf
        Dim dataSet As New DataSet("DataSet1")
        Dim dataSource As New ReportDataSource

        Dim wsql As String
        wsql = Sql_Select_Set()
        Try
            OdbcDbIf.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Only Tables(0) of the returned DataSet is used, so the SQL must produce its report
            ' rows as the first result.
            dataSet = OdbcDbIf.ExecuteSql3(wsql, -1)
            ' Reset clears any earlier report definition and data sources. Without it, the Add
            ' below could leave the report with two sources named DataSet1.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = rpath + "J08031印.rdlc"
            ' This name must match the dataset name declared inside J08031印.rdlc. The report
            ' fields bind to the tb1_, hm1_, gm1_ and Wareki aliases built in Sql_Select_Set.
            dataSource.Name = "DataSet1"
            dataSource.Value = dataSet.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(dataSource)
            ' Rendering to "PDF" with Nothing for device info and the out parameters returns the
            ' whole document as one byte array.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Response.End stops the request by throwing ThreadAbortException. The empty catch
            ' below absorbs that abort, so a finished PDF is not reported as an error.
            Response.End()
            dataSet.Dispose()
            dataSource = Nothing
        Catch ex As Threading.ThreadAbortException

        Catch ex As Exception
            ' Any other failure, whether in the connection, the SQL or the rendering, reaches the
            ' browser as an alert titled "Page_Load".
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' This runs on success, on the Response.End abort and on errors alike. The connection
            ' is therefore released once the Try has been entered.
            OdbcDbIf.Disconnect()
        End Try
    End Sub
    ''' <summary>
    ''' Builds one select statement from the page fields, so it must be called after Page_Load has
    ''' copied them. Each JISY0913 column is given a tb1_ alias.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim wsql As String = ""

        wsql = "select "
        wsql = wsql & " tb1.NENDO as tb1_NENDO"
        wsql = wsql & ",tb1.TCD as tb1_TCD"
        wsql = wsql & ",tb1.HCD as tb1_HCD"
        wsql = wsql & ",tb1.J0011 as tb1_J0011"
        wsql = wsql & ",tb1.J0012 as tb1_J0012"
        wsql = wsql & ",tb1.J0013 as tb1_J0013"
        wsql = wsql & ",tb1.J0015 as tb1_J0015"
        wsql = wsql & ",tb1.J0016 as tb1_J0016"
        wsql = wsql & ",tb1.J0017 as tb1_J0017"
        wsql = wsql & ",tb1.J0018 as tb1_J0018"
        wsql = wsql & ",tb1.J0019 as tb1_J0019"
        wsql = wsql & ",tb1.J0021 as tb1_J0021"
        wsql = wsql & ",tb1.J0022 as tb1_J0022"
        wsql = wsql & ",tb1.J0023 as tb1_J0023"
        wsql = wsql & ",tb1.J0029 as tb1_J0029"
        wsql = wsql & ",tb1.J0025 as tb1_J0025"
        wsql = wsql & ",tb1.J0026 as tb1_J0026"
        wsql = wsql & ",tb1.J0027 as tb1_J0027"
        wsql = wsql & ",tb1.J0028 as tb1_J0028"
        wsql = wsql & ",tb1.J0031 as tb1_J0031"
        wsql = wsql & ",tb1.J0032 as tb1_J0032"
        wsql = wsql & ",tb1.J0033 as tb1_J0033"
        wsql = wsql & ",tb1.J0039 as tb1_J0039"
        wsql = wsql & ",tb1.J0035 as tb1_J0035"
        wsql = wsql & ",tb1.J0036 as tb1_J0036"
        wsql = wsql & ",tb1.J0037 as tb1_J0037"
        wsql = wsql & ",tb1.J0038 as tb1_J0038"
        wsql = wsql & ",tb1.J0041 as tb1_J0041"
        wsql = wsql & ",tb1.J0042 as tb1_J0042"
        wsql = wsql & ",tb1.J0043 as tb1_J0043"
        wsql = wsql & ",tb1.J0049 as tb1_J0049"
        wsql = wsql & ",tb1.J0045 as tb1_J0045"
        wsql = wsql & ",tb1.J0046 as tb1_J0046"
        wsql = wsql & ",tb1.J0047 as tb1_J0047"
        wsql = wsql & ",tb1.J0048 as tb1_J0048"
        wsql = wsql & ",tb1.J0051 as tb1_J0051"
        wsql = wsql & ",tb1.J0052 as tb1_J0052"
        wsql = wsql & ",tb1.J0053 as tb1_J0053"
        wsql = wsql & ",tb1.J0059 as tb1_J0059"
        wsql = wsql & ",tb1.J0055 as tb1_J0055"
        wsql = wsql & ",tb1.J0056 as tb1_J0056"
        wsql = wsql & ",tb1.J0057 as tb1_J0057"
        wsql = wsql & ",tb1.J0058 as tb1_J0058"
        wsql = wsql & ",tb1.J0061 as tb1_J0061"
        wsql = wsql & ",tb1.J0062 as tb1_J0062"
        wsql = wsql & ",tb1.J0071 as tb1_J0071"
        wsql = wsql & ",tb1.J0072 as tb1_J0072"
        wsql = wsql & ",tb1.J0073 as tb1_J0073"
        wsql = wsql & ",tb1.J0075 as tb1_J0075"
        wsql = wsql & ",tb1.J0076 as tb1_J0076"
        wsql = wsql & ",tb1.J0078 as tb1_J0078"
        wsql = wsql & ",tb1.J0079 as tb1_J0079"
        wsql = wsql & ",tb1.J0081 as tb1_J0081"
        wsql = wsql & ",tb1.J0082 as tb1_J0082"
        wsql = wsql & ",tb1.J0083 as tb1_J0083"
        wsql = wsql & ",tb1.J0085 as tb1_J0085"
        wsql = wsql & ",tb1.J0086 as tb1_J0086"
        wsql = wsql & ",tb1.J0088 as tb1_J0088"
        wsql = wsql & ",tb1.J0089 as tb1_J0089"
        wsql = wsql & ",tb1.J0091 as tb1_J0091"
        wsql = wsql & ",tb1.J0092 as tb1_J0092"
        wsql = wsql & ",tb1.J0093 as tb1_J0093"
        wsql = wsql & ",tb1.J0095 as tb1_J0095"
        wsql = wsql & ",tb1.J0096 as tb1_J0096"
        wsql = wsql & ",tb1.J0098 as tb1_J0098"
        wsql = wsql & ",tb1.J0099 as tb1_J0099"
        wsql = wsql & ",tb1.J0101 as tb1_J0101"
        wsql = wsql & ",tb1.J0102 as tb1_J0102"
        wsql = wsql & ",tb1.J0103 as tb1_J0103"
        wsql = wsql & ",tb1.J0105 as tb1_J0105"
        wsql = wsql & ",tb1.J0106 as tb1_J0106"
        wsql = wsql & ",tb1.J0108 as tb1_J0108"
        wsql = wsql & ",tb1.J0109 as tb1_J0109"
        wsql = wsql & ",tb1.J0111 as tb1_J0111"
        wsql = wsql & ",tb1.J0112 as tb1_J0112"
        wsql = wsql & ",tb1.J0113 as tb1_J0113"
        wsql = wsql & ",tb1.J0115 as tb1_J0115"
        wsql = wsql & ",tb1.J0116 as tb1_J0116"
        wsql = wsql & ",tb1.J0118 as tb1_J0118"
        wsql = wsql & ",tb1.J0119 as tb1_J0119"
        wsql = wsql & ",tb1.J0121 as tb1_J0121"
        wsql = wsql & ",tb1.J0122 as tb1_J0122"
        wsql = wsql & ",tb1.J0131 as tb1_J0131"
        wsql = wsql & ",tb1.J0132 as tb1_J0132"
        wsql = wsql & ",tb1.J0133 as tb1_J0133"
        wsql = wsql & ",tb1.J0139 as tb1_J0139"
        wsql = wsql & ",tb1.J0135 as tb1_J0135"
        wsql = wsql & ",tb1.J0136 as tb1_J0136"
        wsql = wsql & ",tb1.J0137 as tb1_J0137"
        wsql = wsql & ",tb1.J0138 as tb1_J0138"
        wsql = wsql & ",tb1.J0141 as tb1_J0141"
        wsql = wsql & ",tb1.J0142 as tb1_J0142"
        wsql = wsql & ",tb1.J0143 as tb1_J0143"
        wsql = wsql & ",tb1.J0149 as tb1_J0149"
        wsql = wsql & ",tb1.J0145 as tb1_J0145"
        wsql = wsql & ",tb1.J0146 as tb1_J0146"
        wsql = wsql & ",tb1.J0147 as tb1_J0147"
        wsql = wsql & ",tb1.J0148 as tb1_J0148"
        wsql = wsql & ",tb1.J0151 as tb1_J0151"
        wsql = wsql & ",tb1.J0152 as tb1_J0152"
        wsql = wsql & ",tb1.J0161 as tb1_J0161"
        wsql = wsql & ",tb1.J0162 as tb1_J0162"
        wsql = wsql & ",tb1.J0163 as tb1_J0163"
        wsql = wsql & ",tb1.J0165 as tb1_J0165"
        wsql = wsql & ",tb1.J0166 as tb1_J0166"
        wsql = wsql & ",tb1.J0167 as tb1_J0167"
        wsql = wsql & ",tb1.J0168 as tb1_J0168"
        wsql = wsql & ",tb1.J0169 as tb1_J0169"
        wsql = wsql & ",tb1.J0171 as tb1_J0171"
        wsql = wsql & ",tb1.J0172 as tb1_J0172"
        wsql = wsql & ",tb1.J0173 as tb1_J0173"
        wsql = wsql & ",tb1.J0175 as tb1_J0175"
        wsql = wsql & ",tb1.J0176 as tb1_J0176"
        wsql = wsql & ",tb1.J0177 as tb1_J0177"
        wsql = wsql & ",tb1.J0178 as tb1_J0178"
        wsql = wsql & ",tb1.J0179 as tb1_J0179"
        wsql = wsql & ",tb1.J0181 as tb1_J0181"
        wsql = wsql & ",tb1.J0182 as tb1_J0182"
        wsql = wsql & ",tb1.J0191 as tb1_J0191"
        wsql = wsql & ",tb1.J0192 as tb1_J0192"
        wsql = wsql & ",tb1.J0193 as tb1_J0193"
        wsql = wsql & ",tb1.J0001 as tb1_J0001"

        'out A
        wsql = wsql + ",(select HNM from 保険者マスタ where " _
                    + " TCD=tb1.TCD " _
                    + " and " _
                    + " HCD=tb1.HCD" _
                + ") as HNAME"

        'out W
        wsql = wsql + ",'" + cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") + "' as Wareki"
        ' Each Wareki column is a literal computed in .NET, not in the database. GetWareki is
        ' applied to gﾈﾝﾄﾞ shifted by whole years, and spaces are removed. For example, if gﾈﾝﾄﾞ
        ' is 2020-04-01, Wareki3 comes from 2023-04-01 and Wareki02 from 2018-04-01. Suffixes 1 to
        ' 5 count forward and 01 to 05 count back.
        wsql = wsql + ",'" + cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki1"
        wsql = wsql + ",'" + cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki2"
        wsql = wsql + ",'" + cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki3"
        wsql = wsql + ",'" + cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki4"
        wsql = wsql + ",'" + cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki5"
        wsql = wsql + ",'" + cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki01"
        wsql = wsql + ",'" + cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki02"
        wsql = wsql + ",'" + cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki03"
        wsql = wsql + ",'" + cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki04"
        wsql = wsql + ",'" + cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki05"

        ' Because hm1 and tm1 are left joins, these names come out null for a tb1 row that has no
        ' matching master entry.
        wsql = wsql + ", hm1.TNM as hm1_TNM"
        wsql = wsql + ", hm1.HNM as hm1_HNM"
        wsql = wsql + ", tm1.TNM as tm1_TNM"
        ' oldhcd wins only when it is above zero, and either value is zero-padded to three digits.
        ' For example, hcd 5 with oldhcd 0 gives "005", and oldhcd 12 gives "012".
        wsql = wsql + ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        wsql = wsql + ", jm1.印刷F as jm1_印刷F"
        wsql = wsql + ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        wsql = wsql + ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' gm1, gm2 and gm3 are the GENGO rows whose SDATE to EDATE range contains gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ
        ' and Date3 respectively. The joins have no tb1 condition, so every tb1 row gets the same
        ' era columns, and they are null when no range matches.
        wsql = wsql + ", gm1.GENGO as gm1_GENGO"
        wsql = wsql + ", gm1.SDATE as gm1_SDATE"
        wsql = wsql + ", gm2.GENGO as gm2_GENGO"
        wsql = wsql + ", gm2.SDATE as gm2_SDATE"
        wsql = wsql + ", gm3.GENGO as gm3_GENGO"
        wsql = wsql + ", gm3.SDATE as gm3_SDATE"
        ' And binds tighter than Or, so the first branch covers codes 1 to 299, 0 and 999. For
        ' example, with gﾈﾝｹﾞﾂ 2020-06-01, code 150 gives 2020-03-01 and code 350 gives
        ' 2020-04-01. IIf evaluates both DateAdd calls whatever the condition is.
        Dim Date3 As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Concatenating a Date with strings converts it using the current culture's short date
        ' format, so the stuki text follows the server culture.
        wsql = wsql + ",'" + Date3 + "' as stuki"

        'from
        wsql = wsql + " from JISY0913 as tb1"
        ' A left join keeps every filtered tb1 row even when 保険者マスタ has no entry for it.
        wsql = wsql + " left join 保険者マスタ as hm1" _
                    + " on hm1.TCD = tb1.TCD and " _
                    + " hm1.HCD = tb1.HCD"
        wsql = wsql + " left join 都道府県ﾏｽﾀ as tm1" _
                    + " on tm1.TCD = tb1.TCD"
        ' The grouped subquery collapses identical status rows. DIV='J' sits in the ON clause, so
        ' tb1 rows with no status still appear with null jm1 columns. Distinct status rows for one
        ' key would repeat the tb1 row.
        wsql = wsql + " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1" _
                    + " on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' 抽出テーブルをGENGOテーブルに変更
        wsql = wsql + " left join GENGO as gm1 on gm1.SDATE <= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "' AND gm1.EDATE >= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "'"
        wsql = wsql + " left join GENGO as gm2 on gm2.SDATE <= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "' AND gm2.EDATE >= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "'"
        wsql = wsql + " left join GENGO as gm3 on gm3.SDATE <= '" + Date3.ToString("yyyyMMdd") + "' AND gm3.EDATE >= '" + Date3.ToString("yyyyMMdd") + "'"

        'where及びorder by
        wsql = wsql + "  where tb1.NENDO =  '" + gﾈﾝﾄﾞ + "' " _
                    + " and " _
                    + " tb1.TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                    + "  and " _
                    + " ((tb1.HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString + " " _
                    + " and   " _
                    + gikbn1.ToString + " = 0) or ( " _
                    + "(select SEL from 保険者マスタ where " _
                    + " TCD = tb1.TCD " _
                    + " and " _
                    + " HCD = tb1.HCD" _
                    + ") " _
                    + " = 1 " _
                    + " and   " _
                    + gikbn1.ToString _
                    + "= 1))" _
                    + "  and " _
                    + " tb1.HCD between 300 and 887" _
                    + " order by tb1.hcd"
        ' The where clause keeps rows for year gﾈﾝﾄﾞ, prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and HCD from 300
        ' to 887. With gikbn1 = 0, only HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ passes. With gikbn1 = 1, every insurer
        ' whose master SEL is 1 passes. Any other gikbn1 value matches nothing. Rows come back
        ' ordered by hcd.
        wsql = wsql & ";"

        Return wsql
    End Function
    ''' <summary>
    ''' JavaScriptStringEncode escapes quotes and line breaks in both parts, so each message stays
    ''' inside the alert's single-quoted literal. The "\n" between them is passed through as
    ''' JavaScript text, so the alert shows the two parts on separate lines.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        Dim wMsg As String = "<script language=javascript>"
        wMsg = wMsg + "alert('" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) + "\n" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) + "');"
        wMsg = wMsg + "</" + "script>"
        ' The script is written into the response output itself, so the alert appears only if the
        ' browser renders this page as HTML.
        Response.Write(wMsg)
    End Sub

End Class
