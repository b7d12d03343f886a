' Renders a local report to PDF and sends it as the whole HTTP response. Page_Load copies the
' selection parameters from the Param session entry into page fields. Sql_Select_Set builds one
' SELECT from those fields, joining the GETUB0 and GETUB02 monthly tables with several master
' tables. The first table of the query result is bound as data source DataSet1 of GB0印922.rdlc.
' Without a Param session entry the user is redirected to the login page, and other errors reach
' the browser as a JavaScript alert written by JMsgBox.
Imports Microsoft.Reporting.WebForms
Imports System.Data.SqlClient
Imports System.Threading

Public Class GB0印922
    Inherits System.Web.UI.Page
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Both dates are used as text in the WHERE clause and as yyyyMMdd strings in the era (GENGO)
    ''' lookups of Sql_Select_Set.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    ''' <summary>
    ''' Picks the selection mode in the WHERE clause: 0 selects the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and
    ''' 1 selects every HCD whose SEL flag in 保険者マスタ is 1.
    ''' </summary>
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    ''' <summary>
    ''' Runs the whole query-and-render flow on every load of the page, so each request returns a
    ''' freshly rendered PDF.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim Sql As String

        'セッションタイムアウトのチェック
        If Session("Param") Is Nothing Then
            ' Response.Redirect with one argument ends the response by aborting the thread, so
            ' none of the code below runs without a session.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If


        '変数初期設定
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
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Resolves the application root on disk, because the report definition file is loaded from
        ' that folder.
        Dim pPath = System.Web.HttpContext.Current.Server.MapPath(Me.Request.ApplicationPath & "/")
        Dim oBD As New OdbcDbIf
        Dim oDs As New DataSet("DataSet1")
        Dim Rd As ReportDataSource = New ReportDataSource

        Sql = Sql_Select_Set()
        Try
            oBD.Connect("kokuho", "kokuho", "<password>", -1)
            oDs = oBD.ExecuteSql3(Sql, -1)
            ' Reset clears any earlier report definition and data sources before the path and
            ' DataSet1 are set for this render.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = pPath + "GB0印922.rdlc"
            ' The name must match the dataset name the report definition refers to, or the local
            ' report cannot find its data when rendering.
            Rd.Name = "DataSet1"
            Rd.Value = oDs.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(Rd)
            ' Only the format is given; the device info and the output arguments (MIME type,
            ' encoding, extension, streams, warnings) are passed as Nothing.
            Dim bytes As Byte() = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(bytes)
            ' Cleanup happens before Response.End, because End aborts the thread and nothing after
            ' it in this block would run.
            oBD.Disconnect()
            oDs.Dispose()
            Rd = Nothing
            ' The ThreadAbortException raised here is caught by the empty handler below, so a
            ' finished PDF is not reported as an error.
            Response.End()
        Catch ex As Threading.ThreadAbortException
        Catch ex As Exception
            ' Any other failure closes the connection and shows the exception text in an alert,
            ' with the method name on the first line.
            oBD.Disconnect()
            JMsgBox("Page_Load", ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the SQL from the page fields set in Page_Load, so it must be called after those
    ''' assignments.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strsql As String = ""

        ' Each column is aliased with its table prefix, so same-named columns such as hm1.TNM and
        ' tm1.TNM come back as separate columns.
        strsql = "select "
        strsql = strsql & " tb1.TUKI as tb1_TUKI"
        strsql = strsql & ",tb1.NENDO as tb1_NENDO"
        strsql = strsql & ",tb1.TCD as tb1_TCD"
        strsql = strsql & ",tb1.HCD as tb1_HCD"
        strsql = strsql & ",tb1.G0B096 as tb1_G0B096"
        strsql = strsql & ",tb1.G0B097 as tb1_G0B097"
        strsql = strsql & ",tb1.G0B098 as tb1_G0B098"
        strsql = strsql & ",tb1.G0B099 as tb1_G0B099"
        strsql = strsql & ",tb1.G0B100 as tb1_G0B100"
        strsql = strsql & ",tb1.G0B101 as tb1_G0B101"
        strsql = strsql & ",tb1.G0B102 as tb1_G0B102"
        strsql = strsql & ",tb1.G0B103 as tb1_G0B103"
        strsql = strsql & ",tb1.G0B104 as tb1_G0B104"
        strsql = strsql & ",tb1.G0B105 as tb1_G0B105"
        strsql = strsql & ",tb1.G0B106 as tb1_G0B106"
        strsql = strsql & ",tb1.G0B107 as tb1_G0B107"
        strsql = strsql & ",tb1.G0B108 as tb1_G0B108"
        strsql = strsql & ",tb1.G0B109 as tb1_G0B109"
        strsql = strsql & ",tb1.G0B110 as tb1_G0B110"
        strsql = strsql & ",tb1.G0B111 as tb1_G0B111"
        strsql = strsql & ",tb1.G0B112 as tb1_G0B112"
        strsql = strsql & ",tb1.G0B113 as tb1_G0B113"
        strsql = strsql & ",tb1.G0B114 as tb1_G0B114"
        strsql = strsql & ",tb1.G0B115 as tb1_G0B115"
        strsql = strsql & ",tb1.G0B116 as tb1_G0B116"
        strsql = strsql & ",tb1.G0B117 as tb1_G0B117"
        strsql = strsql & ",tb1.G0B118 as tb1_G0B118"
        strsql = strsql & ",tb1.G0B119 as tb1_G0B119"
        strsql = strsql & ",tb1.G0B120 as tb1_G0B120"
        strsql = strsql & ",tb1.G0B121 as tb1_G0B121"
        strsql = strsql & ",tb1.G0B122 as tb1_G0B122"
        strsql = strsql & ",tb1.G0B123 as tb1_G0B123"
        strsql = strsql & ",tb1.G0B124 as tb1_G0B124"
        strsql = strsql & ",tb1.G0B125 as tb1_G0B125"
        strsql = strsql & ",tb1.G0B126 as tb1_G0B126"
        strsql = strsql & ",tb1.G0B127 as tb1_G0B127"
        strsql = strsql & ",tb1.G0B128 as tb1_G0B128"
        strsql = strsql & ",tb1.G0B129 as tb1_G0B129"
        strsql = strsql & ",tb1.G0B130 as tb1_G0B130"
        strsql = strsql & ",tb1.G0B131 as tb1_G0B131"
        strsql = strsql & ",tb1.G0B132 as tb1_G0B132"
        strsql = strsql & ",tb1.G0B133 as tb1_G0B133"
        strsql = strsql & ",tb1.G0B134 as tb1_G0B134"
        strsql = strsql & ",tb1.G0B135 as tb1_G0B135"
        strsql = strsql & ",tb1.G0B136 as tb1_G0B136"
        strsql = strsql & ",tb1.G0B137 as tb1_G0B137"
        strsql = strsql & ",tb1.G0B138 as tb1_G0B138"
        strsql = strsql & ",tb1.G0B159 as tb1_G0B159"
        strsql = strsql & ",tb1.G0B160 as tb1_G0B160"
        strsql = strsql & ",tb1.G0B161 as tb1_G0B161"
        strsql = strsql & ",tb1.G0B162 as tb1_G0B162"
        strsql = strsql & ",tb1.G0B163 as tb1_G0B163"
        strsql = strsql & ",tb1.G0B139 as tb1_G0B139"
        strsql = strsql & ",tb1.G0B140 as tb1_G0B140"
        strsql = strsql & ",tb1.G0B141 as tb1_G0B141"
        strsql = strsql & ",tb1.G0B142 as tb1_G0B142"
        strsql = strsql & ",tb1.G0B143 as tb1_G0B143"
        strsql = strsql & ",tb1.GYB7_1 as tb1_GYB7_1"
        strsql = strsql & ",tb1.GYB7_2 as tb1_GYB7_2"
        strsql = strsql & ",tb1.GYB8_1 as tb1_GYB8_1"
        strsql = strsql & ",tb1.GYB8_2 as tb1_GYB8_2"
        strsql = strsql & ",tb1.GYB9_1 as tb1_GYB9_1"
        strsql = strsql & ",tb1.G0B180 as tb1_G0B180"
        strsql = strsql & ",tb1.G0B181 as tb1_G0B181"
        strsql = strsql & ",tb1.G0B182 as tb1_G0B182"
        strsql = strsql & ",tb1.RITU01 as tb1_RITU01"
        strsql = strsql & ",tb1.RITU02 as tb1_RITU02"
        strsql = strsql & ",tb1.RITU03 as tb1_RITU03"
        strsql = strsql & ",tb1.MSG101 as tb1_MSG101"
        strsql = strsql & ",tb1.MSG102 as tb1_MSG102"
        strsql = strsql & ",tb1.MSG103 as tb1_MSG103"
        strsql = strsql & ",tb2.G0B278 as tb2_G0B278"
        strsql = strsql & ",tb2.G0B279 as tb2_G0B279"
        strsql = strsql & ",tb2.G0B280 as tb2_G0B280"
        strsql = strsql & ",tb2.G0B281 as tb2_G0B281"
        strsql = strsql & ",tb2.G0B282 as tb2_G0B282"
        strsql = strsql & ",tb2.G0B283 as tb2_G0B283"
        strsql = strsql & ",tb2.G0B284 as tb2_G0B284"
        strsql = strsql & ",tb2.G0B285 as tb2_G0B285"
        strsql = strsql & ",tb2.G0B286 as tb2_G0B286"
        strsql = strsql & ",tb2.G0B287 as tb2_G0B287"
        strsql = strsql & ",tb2.G0B288 as tb2_G0B288"
        strsql = strsql & ",tb2.G0B534 as tb2_G0B534"
        strsql = strsql & ",tb2.G0B535 as tb2_G0B535"
        strsql = strsql & ",tb2.G0B536 as tb2_G0B536"
        strsql = strsql & ",tb2.G0B537 as tb2_G0B537"
        strsql = strsql & ",tb2.G0B538 as tb2_G0B538"
        strsql = strsql & ",tb2.G0B539 as tb2_G0B539"

        strsql = strsql & ", hm1.TNM as hm1_TNM"
        strsql = strsql & ", hm1.HNM as hm1_HNM"
        strsql = strsql & ", tm1.TNM as tm1_TNM"
        ' Prints the old code when one is set and the current one otherwise, padded to three
        ' digits by 'FM000'. For example, oldhcd 0 and hcd 5 give "005", while oldhcd 12 gives
        ' "012".
        strsql = strsql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strsql = strsql & ", jm1.印刷F as jm1_印刷F"
        strsql = strsql & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strsql = strsql & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strsql = strsql & ", sm1.NAME as sm1_NAME"
        strsql = strsql & ", gm1.GENGO as gm1_GENGO"
        strsql = strsql & ", gm1.SDATE as gm1_SDATE"
        strsql = strsql & ", gm2.GENGO as gm2_GENGO"
        strsql = strsql & ", gm2.SDATE as gm2_SDATE"

        strsql = strsql & " from GETUB0 as tb1"
        ' Being an inner join, this drops any GETUB0 row that has no GETUB02 row with the same
        ' TCD, HCD, NENDO and TUKI.
        strsql = strsql & " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"
        strsql = strsql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strsql = strsql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column collapses identical 状況F rows, so repeated status rows
        ' do not duplicate report rows. Rows that differ in 印刷F or in the check date or time still
        ' each produce a row.
        strsql = strsql & " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        ' Only the creator entry with SCD 1 and DIV 'B' is joined; if it is absent, sm1_NAME is
        ' null.
        strsql = strsql & " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='B'"
        ' Finds the era whose SDATE–EDATE span contains the date. The comparison is on yyyyMMdd
        ' strings, which sort the same way as the dates, so 20190401 falls inside a span starting
        ' at 20190501 only if EDATE is not before it. If no era matches, the era columns are null.
        strsql = strsql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strsql = strsql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        ' HCD must lie between 300 and 887 inclusive. For example, with gikbn1 = 0 and
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 312, the text becomes "( 0 = 0 and tb1.HCD = 312) or ( 0= 1 and ...)", so
        ' only HCD 312 matches. Any gikbn1 other than 0 or 1 makes both branches false and returns
        ' no rows.
        strsql = strsql & " " & " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & " and " & " tb1.HCD between 300 and 887 " & " and " & " (( " & gikbn1.ToString() & " = 0 " & " and " & " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ")" & " or " & " ( " & gikbn1.ToString() & "= 1 " & " and  " & " (select SEL from 保険者マスタ where " & " TCD = tb1.TCD and HCD = tb1.HCD) " & " = 1))"
        ' Sets the order of rows handed to the report: by prefecture code, then by HCD.
        strsql = strsql & " order by tb1.tcd, tb1.hcd"

        strsql = strsql & ";"
        Return strsql
    End Function


#Region "Sub_JMsgBox 確認メッセージ画面"
    '機能      :確認メッセージを表示する
    '返り値    :なし
    '機能説明  :
    '引数      :pMsg1 メッセージ１行目(Void型　-> String型)
    '          :pMsg2 メッセージ２行目(Void型　-> String型)
    '備考      :
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim msg As String

        msg = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and backslashes, so each message stays inside the
        ' single-quoted literal. The literal \n is read by JavaScript as a line break between the
        ' two lines of the alert.
        msg = msg + "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) + "\n" + System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        msg = msg + "<" & "/script>"
        ' Written straight to the response stream during Page_Load, so the script appears before
        ' the page's rendered markup.
        Response.Write(msg)

    End Sub
#End Region

End Class
