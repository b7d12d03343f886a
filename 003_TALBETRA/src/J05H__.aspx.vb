' Renders a report as a PDF and writes it straight into the HTTP response when the page loads.
' Page_Load takes the login parameters from session and copies them into page fields. It then asks
' Sql_Select_Set to build one SELECT whose text embeds those values along with precomputed header
' strings. The query result is bound as data source DataSet1 of the local report J05H公印.rdlc,
' rendered to PDF bytes and written out before the response is ended. Sql_Select_Set reads the
' fields, so it must run only after Page_Load has filled them; any failure other than the response
' abort is reported to the browser through JMsgBox.
Option Explicit On
Imports Microsoft.Reporting.WebForms

Public Class J05H公印
    Inherits System.Web.UI.Page

    Dim guserid As String                                   'ログインユーザーＩＤ

    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String                         '起動元メニュー
    Dim gikbn1 As Integer        '1:コース有効　0:コース無効
    Dim gikbn2 As Integer        '1:パターン有効　0:パターン無効
    Dim gikbn3 As Integer        '1:回数有効　0:回数無効
    Dim gskbn1 As String                            '処理区分１
    Dim gskbn2 As String                            '処理区分２
    Dim gskbn3 As String                            '処理区分３
    Dim gchkkey As String                                  'チェックキー（更新時割り込みチェック用
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon         'よく使う関数集

    ''' <summary>
    ''' Starts as an empty instance; Page_Load replaces it with the session's Param object, and
    ''' every field below is copied from that.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'セッションタイムアウト検証
        If Session.Item("Param") Is Nothing Then
            ' Redirect ends the current response, so the code after this If runs only for a
            ' session that still holds Param.
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
        Else
            pm = Session.Item("Param")

        End If

        '変数設定(ログインユーザＩＤ）
        guserid = pm.guserid                            'ログインユーザＩＤ

        '画面より値を取得
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' This value does not filter rows in the query; Sql_Select_Set uses it only to choose how
        ' far back the stuki date lies.
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' The month drives the gm2 era join and is the base for st_date, while gﾈﾝﾄﾞ drives the
        ' NENDO filter, the Wareki headers and the gm1 join.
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

        'チェックキーセット    'チェックキー（更新時割り込みチェック用
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")


        ' The report definition is looked up in the application's root folder, so J05H公印.rdlc must
        ' be deployed there.
        Dim myPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        Dim MyOdbcDbIf As New OdbcDbIf
        Dim myDs As New DataSet("DataSet1")

        Dim MyRds As New ReportDataSource
        Dim mySqlString As String

        'Set Print Data
        mySqlString = Sql_Select_Set()

        'データベース処理
        Try
            '帳票印刷用SQL発行
            MyOdbcDbIf.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            ' Only the first table of the returned DataSet is handed to the report.
            myDs = MyOdbcDbIf.ExecuteSql3(mySqlString, -1)

            ' Reset clears any earlier report state, so the path and data source below start fresh
            ' on each load.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.ReportPath = myPath + "J05H公印.rdlc"

            ' This name must match the dataset name declared inside the rdlc, or the report finds
            ' no data.
            MyRds.Name = "DataSet1"
            MyRds.Value = myDs.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(MyRds)

            'Create Report
            Dim myBuffer() As Byte
            ' Passing Nothing for the device info and the output arguments returns the whole
            ' rendered PDF as one byte array.
            myBuffer = ReportViewer1.LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Response.ContentType = "Application/pdf"             'PDFファイルで出力
            Response.BinaryWrite(myBuffer)
            ' End stops the request by raising ThreadAbortException, which the empty Catch below
            ' absorbs so no alert follows the PDF; the Finally block still disconnects.
            Response.End()

            myDs.Dispose()
            MyRds = Nothing

        Catch ex As System.Threading.ThreadAbortException
        Catch ex As Exception
            'MsgBoxの表示
            JMsgBox("Page_Load", ex.Message)
            ' The alert script is written in place of a PDF, and the Finally block still closes
            ' the connection after Exit Sub.
            Exit Sub
        Finally
            'Close temp...
            MyOdbcDbIf.Disconnect()
        End Try

    End Sub
    ''' <summary>
    ''' Builds the report query as one string, reading the fields that Page_Load set; the values are
    ''' written into the SQL text directly, not passed as parameters.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim myStr As String = ""


        ' Every tb1 column is aliased with a tb1_ prefix, and the report fields refer to those
        ' aliases.
        myStr = "select "
        myStr = myStr & " tb1.NENDO as tb1_NENDO"
        myStr = myStr & ",tb1.TCD as tb1_TCD"
        myStr = myStr & ",tb1.HCD as tb1_HCD"
        myStr = myStr & ",tb1.J0011 as tb1_J0011"
        myStr = myStr & ",tb1.J0012 as tb1_J0012"
        myStr = myStr & ",tb1.J0013 as tb1_J0013"
        myStr = myStr & ",tb1.J0016 as tb1_J0016"
        myStr = myStr & ",tb1.J0021 as tb1_J0021"
        myStr = myStr & ",tb1.J0022 as tb1_J0022"
        myStr = myStr & ",tb1.J0023 as tb1_J0023"
        myStr = myStr & ",tb1.J0026 as tb1_J0026"
        myStr = myStr & ",tb1.J0032 as tb1_J0032"
        myStr = myStr & ",tb1.J0042 as tb1_J0042"
        myStr = myStr & ",tb1.J0051 as tb1_J0051"
        myStr = myStr & ",tb1.J0052 as tb1_J0052"
        myStr = myStr & ",tb1.J0053 as tb1_J0053"
        myStr = myStr & ",tb1.J0056 as tb1_J0056"
        myStr = myStr & ",tb1.J0061 as tb1_J0061"
        myStr = myStr & ",tb1.J0062 as tb1_J0062"
        myStr = myStr & ",tb1.J0063 as tb1_J0063"
        myStr = myStr & ",tb1.J0066 as tb1_J0066"
        myStr = myStr & ",tb1.J0071 as tb1_J0071"
        myStr = myStr & ",tb1.J0072 as tb1_J0072"
        myStr = myStr & ",tb1.J0073 as tb1_J0073"
        myStr = myStr & ",tb1.J0076 as tb1_J0076"
        myStr = myStr & ",tb1.J0081 as tb1_J0081"
        myStr = myStr & ",tb1.J0082 as tb1_J0082"
        myStr = myStr & ",tb1.J0083 as tb1_J0083"
        myStr = myStr & ",tb1.J0086 as tb1_J0086"
        myStr = myStr & ",tb1.J0091 as tb1_J0091"
        myStr = myStr & ",tb1.J0092 as tb1_J0092"
        myStr = myStr & ",tb1.J0093 as tb1_J0093"
        myStr = myStr & ",tb1.J0096 as tb1_J0096"
        myStr = myStr & ",tb1.J0101 as tb1_J0101"
        myStr = myStr & ",tb1.J0102 as tb1_J0102"
        myStr = myStr & ",tb1.J0103 as tb1_J0103"
        myStr = myStr & ",tb1.J0106 as tb1_J0106"
        myStr = myStr & ",tb1.J0111 as tb1_J0111"
        myStr = myStr & ",tb1.J0112 as tb1_J0112"
        myStr = myStr & ",tb1.J0113 as tb1_J0113"
        myStr = myStr & ",tb1.J0114 as tb1_J0114"
        myStr = myStr & ",tb1.J0115 as tb1_J0115"
        myStr = myStr & ",tb1.J0121 as tb1_J0121"
        myStr = myStr & ",tb1.J0122 as tb1_J0122"
        myStr = myStr & ",tb1.J0123 as tb1_J0123"
        myStr = myStr & ",tb1.J0124 as tb1_J0124"
        myStr = myStr & ",tb1.J0125 as tb1_J0125"
        myStr = myStr & ",tb1.J0132 as tb1_J0132"
        myStr = myStr & ",tb1.J0142 as tb1_J0142"
        myStr = myStr & ",tb1.J0151 as tb1_J0151"
        myStr = myStr & ",tb1.J0152 as tb1_J0152"
        myStr = myStr & ",tb1.J0153 as tb1_J0153"
        myStr = myStr & ",tb1.J0154 as tb1_J0154"
        myStr = myStr & ",tb1.J0155 as tb1_J0155"
        myStr = myStr & ",tb1.J0161 as tb1_J0161"
        myStr = myStr & ",tb1.J0162 as tb1_J0162"
        myStr = myStr & ",tb1.J0163 as tb1_J0163"
        myStr = myStr & ",tb1.J0164 as tb1_J0164"
        myStr = myStr & ",tb1.J0165 as tb1_J0165"
        myStr = myStr & ",tb1.J0171 as tb1_J0171"
        myStr = myStr & ",tb1.J0172 as tb1_J0172"
        myStr = myStr & ",tb1.J0173 as tb1_J0173"
        myStr = myStr & ",tb1.J0174 as tb1_J0174"
        myStr = myStr & ",tb1.J0175 as tb1_J0175"
        myStr = myStr & ",tb1.J0181 as tb1_J0181"
        myStr = myStr & ",tb1.J0182 as tb1_J0182"
        myStr = myStr & ",tb1.J0183 as tb1_J0183"
        myStr = myStr & ",tb1.J0184 as tb1_J0184"
        myStr = myStr & ",tb1.J0185 as tb1_J0185"
        myStr = myStr & ",tb1.J0191 as tb1_J0191"
        myStr = myStr & ",tb1.J0192 as tb1_J0192"
        myStr = myStr & ",tb1.J0193 as tb1_J0193"
        myStr = myStr & ",tb1.J0194 as tb1_J0194"
        myStr = myStr & ",tb1.J0195 as tb1_J0195"
        myStr = myStr & ",tb1.J0201 as tb1_J0201"
        myStr = myStr & ",tb1.J0202 as tb1_J0202"
        myStr = myStr & ",tb1.J0203 as tb1_J0203"
        myStr = myStr & ",tb1.J0204 as tb1_J0204"
        myStr = myStr & ",tb1.J0205 as tb1_J0205"

        'ヘッダー和暦
        myStr = myStr & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' Each header is a quoted literal, so every row carries the same text; for gﾈﾝﾄﾞ of
        ' 2020-04-01, Wareki3 is built from 2023-04-01, with spaces removed.
        myStr = myStr & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        myStr = myStr & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        myStr = myStr & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        myStr = myStr & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        myStr = myStr & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        '過去年度分
        myStr = myStr & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        myStr = myStr & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        myStr = myStr & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        myStr = myStr & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        myStr = myStr & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        myStr = myStr & ", hm1.TNM as hm1_TNM"
        myStr = myStr & ", hm1.HNM as hm1_HNM"
        myStr = myStr & ", tm1.TNM as tm1_TNM"
        ' Prefers oldhcd when it is positive and falls back to hcd, padded to three digits, so an
        ' hcd of 7 yields "007".
        myStr = myStr & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') "
        myStr = myStr & " else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        myStr = myStr & ", gm1.GENGO as gm1_GENGO"
        myStr = myStr & ", gm1.SDATE as gm1_SDATE"
        myStr = myStr & ", gm2.GENGO as gm2_GENGO"
        myStr = myStr & ", gm2.SDATE as gm2_SDATE"
        myStr = myStr & ", gm3.GENGO as gm3_GENGO"
        myStr = myStr & ", gm3.SDATE as gm3_SDATE"
        ' And binds tighter than Or, so the three-month offset applies to 1 through 299, 0 or 999
        ' and the two-month offset to everything else; with gﾈﾝｹﾞﾂ 2020-06-01, 999 gives
        ' 2020-03-01 and 300 gives 2020-04-01.
        Dim st_date As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' st_date becomes text through VB's default Date-to-String conversion, not the yyyyMMdd
        ' form used in the joins.
        myStr = myStr & ",'" & st_date & "' as stuki"

        myStr = myStr & " from JISY06公 as tb1"
        myStr = myStr & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        myStr = myStr & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The era joins compare fixed-width yyyyMMdd strings, so text order matches date order; a
        ' date that falls in no era range leaves the gm columns null.
        myStr = myStr & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        myStr = myStr & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        myStr = myStr & " left join GENGO as gm3 on gm3.SDATE <= '" & st_date.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & st_date.ToString("yyyyMMdd") & "'"


        myStr = myStr & "  where "
        ' gﾈﾝﾄﾞ is converted to text by the default Date-to-String conversion here as well.
        myStr = myStr & "tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        myStr = myStr & " and "
        myStr = myStr & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        myStr = myStr & " and "
        ' The HCD and DIV values are fixed, so the session's gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv do not narrow
        ' the rows.
        myStr = myStr & " tb1.HCD = 999 "
        myStr = myStr & " and "
        myStr = myStr & " tb1.DIV = 01"
        myStr = myStr & " ORDER BY tb1.hcd "
        myStr = myStr & ";"
        Return myStr

    End Function

    ''' <summary>
    ''' Shows a browser alert by writing an inline script into the response, with the caller's name
    ''' and the message on separate lines.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim vbs As String
        vbs = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and line breaks, so a message containing an
        ' apostrophe cannot end the alert's string early.
        vbs = vbs & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        vbs = vbs & "</script>"

        Response.Write(vbs)


    End Sub

End Class
