' Builds a one-shot PDF as the whole HTTP reply. Page_Load copies the session parameter structure
' into page fields and then calls Sql_Select_Set, which builds its query from those fields, so the
' fields must be filled first. The query reads JBNB rows for gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ with HCD
' fixed at 999. OdbcDbIf runs it, the first result table feeds JBB0印1.rdlc, and the rendered bytes
' are written out. Other failures surface through JMsgBox.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms

Partial Public Class JBB0印1
    Inherits System.Web.UI.Page

    Private guserid As String                       'ユーザID
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer                         '20:請求・給付　22:住民異動　30:高齢受給　40:共同処理
    Private gmenu As String
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String
    Private gupdchk(8) As String
    Private cm As ClsCommon = New ClsCommon
    Private pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Without a session parameter the user goes to the login page with mode=timeout.
        ' Response.Redirect with its default arguments ends the request, so the copies below never
        ' read an empty structure.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        guserid = pm.guserid                       'ユーザID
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
        ' The key is the four-digit year of gﾈﾝﾄﾞ, then yyyyMM of gﾈﾝｹﾞﾂ, then gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv zero-padded to 2, 3 and 2 digits. For example, 5, 12 and 20 end
        ' the key with 0501220. Values above 99, 999 and 99 take more digits, so the width is
        ' fixed only inside those ranges.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Dim strpath As String = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        Dim con As OdbcDbIf = New OdbcDbIf
        Dim DS_Report As System.Data.DataSet = New System.Data.DataSet("DataSet1")
        Dim rptDataSouce As ReportDataSource = New ReportDataSource

        Dim sqlstr As String = Sql_Select_Set()                 'SQL文取得

        Try
            con.Connect("kokuho", "kokuho", "kokuho", -1)           'データベース接続

            DS_Report = con.ExecuteSql3(sqlstr, -1)                 'SQL実行

            ' Reset clears any earlier report definition and data sources, so the Add below leaves
            ' exactly one source.
            ReportViewer1.Reset()                                                           'リセット
            ReportViewer1.LocalReport.ReportPath = (strpath & "JBB0印1.rdlc")               'レポートロード
            ' This name must match the dataset name declared in the rdlc, or the report finds no
            ' data to render.
            rptDataSouce.Name = "DataSet1"
            rptDataSouce.Value = DS_Report.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(rptDataSouce)

            'PDFを作成してレスポンスに出力する
            Dim renderBytes As Byte() = ReportViewer1.LocalReport.Render( _
             "PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(renderBytes)
            ' Response.End raises ThreadAbortException; the empty Catch below absorbs it so a
            ' successful download is not reported as an error.
            Response.End()

            DS_Report.Dispose()
            rptDataSouce = Nothing

        Catch thEx As System.Threading.ThreadAbortException
        Catch ex As Exception
            JMsgBox("Page_Load", ex.Message)
        Finally
            ' Runs on success, on the end-of-response abort and on failure, so the ODBC connection
            ' is closed in each case.
            con.Disconnect()
        End Try

    End Sub

    '******************************************************************************
    'プロシージャ名　Sql_Select_Set
    '機能　　　　　　SQLセット
    '戻り値　　　　　SQL文
    '機能説明　　　　SQL文セット
    '******************************************************************************
    Private Function Sql_Select_Set() As String

        Dim strSQL As String = ""
        Dim w_stuki As System.DateTime

        strSQL = "select "
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.JB0011 as tb1_JB0011"
        strSQL += ",tb1.JB0012 as tb1_JB0012"
        strSQL += ",tb1.JB0013 as tb1_JB0013"
        strSQL += ",tb1.JB0014 as tb1_JB0014"
        strSQL += ",tb1.JB0015 as tb1_JB0015"
        strSQL += ",tb1.JB0021 as tb1_JB0021"
        strSQL += ",tb1.JB0022 as tb1_JB0022"
        strSQL += ",tb1.JB0023 as tb1_JB0023"
        strSQL += ",tb1.JB0024 as tb1_JB0024"
        strSQL += ",tb1.JB0025 as tb1_JB0025"
        strSQL += ",tb1.JB0031 as tb1_JB0031"
        strSQL += ",tb1.JB0032 as tb1_JB0032"
        strSQL += ",tb1.JB0033 as tb1_JB0033"
        strSQL += ",tb1.JB0034 as tb1_JB0034"
        strSQL += ",tb1.JB0035 as tb1_JB0035"
        strSQL += ",tb1.JB0041 as tb1_JB0041"
        strSQL += ",tb1.JB0042 as tb1_JB0042"
        strSQL += ",tb1.JB0043 as tb1_JB0043"
        strSQL += ",tb1.JB0044 as tb1_JB0044"
        strSQL += ",tb1.JB0045 as tb1_JB0045"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.DIV as tb1_DIV"
        strSQL += ",tb1.JB0095 as tb1_JB0095"           '処理事項
        strSQL += ",tb1.JB0094 as tb1_JB0094"           '処理結果
        strSQL += ",tb1.JB0093 as tb1_JB0093"           '作成者
        strSQL += ",tb1.JB0092 as tb1_JB0092"           '確認者
        strSQL += ",tb1.JB0091 as tb1_JB0091"           '報告決裁者

        ' The four constant columns hold cm.GetWareki of gﾈﾝﾄﾞ shifted by -2, -1, 0 and +1 years,
        ' with spaces removed and wrapped in quotes, so every result row carries the same four
        ' values.
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        strSQL += ", hm1.TNM as hm1_TNM"
        strSQL += ", hm1.HNM as hm1_HNM"
        strSQL += ", tm1.TNM as tm1_TNM"
        strSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        strSQL += ", jm1.印刷F as jm1_印刷F"
        strSQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSQL += ", gm1.GENGO as gm1_GENGO"
        strSQL += ", gm1.SDATE as gm1_SDATE"
        strSQL += ", gm2.GENGO as gm2_GENGO"
        strSQL += ", gm2.SDATE as gm2_SDATE"
        strSQL += ", gm3.GENGO as gm3_GENGO"
        strSQL += ", gm3.SDATE as gm3_SDATE"

        '作成月（請求・給付)
        '保険者指定なし・他県とも･広域->-3ヵ月（請求月）
        '保険者指定あり->-2ヵ月（請求月）
        w_stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 _
        Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, _
        DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' w_stuki is gﾈﾝｹﾞﾂ minus 3 months when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 0, 1 to 299, or 999, because And
        ' binds tighter than Or. Any other value, such as 300, gives minus 2 months. A June gﾈﾝｹﾞﾂ
        ' therefore yields March or April, and the same date drives the gm3 join.
        strSQL += ",'" & w_stuki & "' as stuki"

        strSQL += " from JBNB as tb1"
        strSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        strSQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        strSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & w_stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & w_stuki.ToString("yyyyMMdd") & "'"
        ' NENDO is compared with gﾈﾝﾄﾞ as rendered by the default Date-to-string conversion, and
        ' TCD with gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. HCD is fixed at 999, so this report never reads any other HCD.
        strSQL += " " & " where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'" & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and " & " tb1.HCD = 999"
        strSQL += " ORDER BY  tb1.DIV ASC"
        strSQL += ";"

        Return strSQL

    End Function

    '******************************************************************************
    'プロシージャ名　JMsgBox
    '機能　　　　　　メッセージBOX表示
    '戻り値　　　　　なし
    '機能説明　　　　MsgBoxを表示する
    '備考　　　　　　引数1：タイトル　引数2：メッセージ
    '******************************************************************************
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        Dim strMsg As String = "<script language=javascript>"
        ' JavaScriptStringEncode escapes quotes and control characters so each argument stays
        ' inside the single-quoted literal, and the \n between them puts the title and the message
        ' on separate lines.
        strMsg = strMsg & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        strMsg = strMsg & "<" & "/script>"
        Response.Write(strMsg)

    End Sub

End Class
