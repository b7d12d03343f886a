' Backs two pages: an entry screen that saves one row of amounts, and a report page that streams a
' PDF. Saving runs Gamen_Check first, then one transaction: Data_Update, two ClsKousin
' recalculations and a Data_Set re-read, then commit. A failed save rolls back, logs the error and
' alerts it. gupdchk carries the update-check tokens: index 0 is the new value to store and index
' 2 the value the row must still hold. An empty 戻るボタン.OnClientClick marks a completed save, and
' the back handler uses it to choose between logging and deleting. The report page reads the
' session parameters, runs one query, renders J07046公印.rdlc to PDF and writes the bytes straight
' to the response.
Partial Public Class J07046F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Page to return to; the back handler falls back to JMENU1.aspx when this is empty, and in VB
    ''' an unassigned Nothing also compares equal to "".
    ''' </summary>
    Private gmenu As String             '戻り先

    '=======================================================================================================
    'データ更新用SQL文(JISY08F42B用）
    'made　2015/09/25
    '=======================================================================================================
    Private Function Sql_Update_Set_02() As String

        ' Builds a single UPDATE statement; it does not run it.
        Dim sSql As String = ""
        '---------------------------------------------------------------------------------------------------
        'SQL文組み立て
        '---------------------------------------------------------------------------------------------------
        '更新
        sSql &= "UPDATE JISY08F42B SET "
        ' Decimal.Parse throws on blank or non-numeric text, so every text box below must already
        ' hold a number. The parsed value is written back without leading blanks or zeros, e.g. "
        ' 007" becomes 7.
        sSql &= " J0151 =  " & Decimal.Parse(J0151.Text).ToString
        sSql &= ",J1501 =  " & Decimal.Parse(J1501.Text).ToString
        sSql &= ",J1502 =  " & Decimal.Parse(J1502.Text).ToString
        sSql &= ",J1503 =  " & Decimal.Parse(J1503.Text).ToString
        sSql &= ",J1504 =  " & Decimal.Parse(J1504.Text).ToString
        sSql &= ",J1505 =  " & Decimal.Parse(J1505.Text).ToString
        sSql &= ",J1506 =  " & Decimal.Parse(J1506.Text).ToString
        sSql &= ",J1508 =  " & Decimal.Parse(J1508.Text).ToString
        sSql &= ",J1509 =  " & Decimal.Parse(J1509.Text).ToString
        sSql &= ",J2501 =  " & Decimal.Parse(J2501.Text).ToString
        sSql &= ",J2502 =  " & Decimal.Parse(J2502.Text).ToString
        sSql &= ",J2503 =  " & Decimal.Parse(J2503.Text).ToString
        sSql &= ",J2504 =  " & Decimal.Parse(J2504.Text).ToString
        sSql &= ",J2505 =  " & Decimal.Parse(J2505.Text).ToString
        sSql &= ",J2506 =  " & Decimal.Parse(J2506.Text).ToString
        sSql &= ",J2508 =  " & Decimal.Parse(J2508.Text).ToString
        sSql &= ",J2509 =  " & Decimal.Parse(J2509.Text).ToString
        sSql &= ",J3501 =  " & Decimal.Parse(J3501.Text).ToString
        sSql &= ",J3502 =  " & Decimal.Parse(J3502.Text).ToString
        sSql &= ",J3503 =  " & Decimal.Parse(J3503.Text).ToString
        sSql &= ",J3504 =  " & Decimal.Parse(J3504.Text).ToString
        sSql &= ",J3505 =  " & Decimal.Parse(J3505.Text).ToString
        sSql &= ",J3508 =  " & Decimal.Parse(J3508.Text).ToString
        sSql &= ",J3509 =  " & Decimal.Parse(J3509.Text).ToString
        sSql &= ",J4501 =  " & Decimal.Parse(J4501.Text).ToString
        sSql &= ",J4502 =  " & Decimal.Parse(J4502.Text).ToString
        sSql &= ",J4503 =  " & Decimal.Parse(J4503.Text).ToString
        sSql &= ",J4504 =  " & Decimal.Parse(J4504.Text).ToString
        sSql &= ",J4505 =  " & Decimal.Parse(J4505.Text).ToString
        sSql &= ",J4508 =  " & Decimal.Parse(J4508.Text).ToString
        sSql &= ",J4509 =  " & Decimal.Parse(J4509.Text).ToString
        ' Stores the new update-check token in the same statement that writes the amounts.
        sSql &= ",UPDCHK = '" & gupdchk(0) & "'"        '更新チェック用

        ' NENDO is compared as text from VB's default date-to-string conversion, while TCD and HCD
        ' are numeric. The BETWEEN clause limits HCD to 1–299 (001 is just the number 1), so for
        ' insurer numbers such as 0 or 999 no row is updated.
        sSql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
                "  and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & _
                "  and   HCD between 001 and 299"
        ' Matches only while the row still carries the token read earlier; if another save has
        ' changed UPDCHK in the meantime, no row matches and nothing is changed.
        sSql &= " AND UPDCHK = '" & gupdchk(2) & "'"
        sSql &= " AND DIV = 0;"
        Return sSql

    End Function

    ''' <summary>
    ''' Registers the window.open call as a startup script, so it runs after the page reaches the
    ''' browser. pName and pTitle sit inside single-quoted JavaScript literals and must not contain
    ''' a quote. Because pTitle is the window name, repeated calls with the same title reuse one
    ''' browser window.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        '----------------------------------------------------------------------------------
        '機能：指定したページを別ウィンドウで開く
        'pName：開くページのパス
        'pTitle：ウィンドウ名
        '----------------------------------------------------------------------------------
        Dim WindowNo As New Random
        Dim JavaScript As String
        Dim Key As Integer

        ' Next(99999) yields 0–99998, formatted as five digits below, e.g. 42 gives "Key00042". A
        ' different key per call keeps ASP.NET from dropping a second script registered with the
        ' same type and key in the same request.
        Key = WindowNo.Next(99999)          '一意のキーにするために番号を付与する

        JavaScript = "<script type='text/javascript'>" &
        "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" &
        "</script>"

        '一意のキーにするために番号を付与する
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & Key.ToString("00000"), JavaScript)

    End Sub

    ''' <summary>
    ''' Shows an alert with a title line and a body line.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        '-------------------------------------------------------------------------------
        '　機能：入力エラーのメッセージボックスを表示する
        '　引数：pMsg1 メッセージのタイトル
        '　　　：pMsg2 エラーメッセージ本文
        '　戻値：なし
        '-------------------------------------------------------------------------------
        Dim Msg1 As String
        Dim Msg2 As String
        Dim JavaScript As String


        Msg1 = pMsg1                    'エラー名
        ' Line breaks and both quote kinds are stripped from the body so it cannot end the
        ' alert('...') literal; the "\n" added below is the only break left. The title is inserted
        ' unchanged, so it must not contain quotes or line breaks.
        Msg2 = pMsg2.Replace(vbCr, "")  '改行を取り除く
        Msg2 = Msg2.Replace(vbLf, "")   '改行を取り除く
        Msg2 = Msg2.Replace("'", "")    'シングルコート
        Msg2 = Msg2.Replace("""", "")    'ダブルコート

        JavaScript = "<script type='text/javascript'>" &
            "alert('" & Msg1 & "\n" & Msg2 & "'); </script>"

        ' The fixed key "Mess1" means only the first message registered in a request is emitted;
        ' later calls with the same type and key are ignored.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", JavaScript)

    End Sub

    '----------------------------------------------------------------------------------------------
    '***　チェックボタン
    '
    '----------------------------------------------------------------------------------------------
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()
    End Sub

    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 登録ボタン.Click
        '-------------------------------------------------------------------------------
        '　機能：登録ボタンを押した時
        '　引数：
        '　戻値：
        '-------------------------------------------------------------------------------
        Dim cn As New OdbcDbIf
        ' Snapshot of the update-check tokens, taken so they can be restored if the save fails.
        Dim wupd() As String = {String.Empty, String.Empty, String.Empty}
        ' Evaluates to "登録ボタン_Click"; it is used as the log entry's method name and as the alert
        ' title.
        Dim RName As String = System.Reflection.MethodInfo.GetCurrentMethod.Name

        'エラーチェック
        If Gamen_Check() = False Then
            Exit Sub
        End If

        wupd(0) = gupdchk(0)
        wupd(1) = gupdchk(1)
        wupd(2) = gupdchk(2)

        Try
            cn.Connect("kokuho", "kokuho", "kokuho", -1)

            ' Everything from here to the commit succeeds or is rolled back as one unit.
            cn.BeginTransaction()   'トランザクション開始

            Data_Update(cn)

            ' ClsKousin receives the same OdbcDbIf object, so its work runs inside the open
            ' transaction, keyed by the same year, prefecture and insurer values.
            Dim clsKousin As New ClsKousin(cn)
            clsKousin.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            clsKousin.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            clsKousin.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

            '更新処理
            clsKousin.J07046F更1(0)
            ' Runs after J07046F更1, keeping the order in which the two are called.
            clsKousin.J07046F更2(0)

            'データ読みなおし
            Data_Set(cn)

            cn.CommitTransaction()      'トランザクション終了
            戻るボタン.OnClientClick = ""

            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        Catch ex As Exception
            ' Index 0 is cleared rather than restored, and indices 1 and 2 return to their
            ' pre-save values. The array is written back to Session("UpdChk") so the next postback
            ' starts from the state before the failed attempt.
            gupdchk(0) = String.Empty
            gupdchk(1) = wupd(1)
            gupdchk(2) = wupd(2)
            Session("UpdChk") = gupdchk

            cn.RollbackTransaction()   'トランザクション終了

            Dim IP_Adr = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim Browser_Ver = Request.Browser.Browser & Request.Browser.Version
            ' Records client address, browser name and version, user, page name, method name,
            ' exception source and message.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, IP_Adr, Browser_Ver, guserid, "J07046F画", RName, ex.Source, ex.Message))

            JMsgBox(RName, ex.Message)

        Finally
            ' Runs on success and on failure; the early exit after a failed Gamen_Check happens
            ' before the Try and never reaches this point.
            cn.Disconnect()

        End Try

    End Sub

    '*********************************************************************************
    '* [機能]  計算式の表示
    '* [引数]  なし
    '* [戻値]  なし
    '*********************************************************************************
    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 仕様ボタン.Click
        Dim vpath As String
        ' The PDF path is relative to the page and depends only on the fiscal year, e.g. a year in
        ' 2016 gives "PDF/J070406F_2016.pdf".
        vpath = "PDF/J070406F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf"  '2016/03/22

        Window_Open(vpath, "計算式表示")

    End Sub

    '***ここまで***************************************************************************

    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 戻るボタン.Click
        '-------------------------------------------------------------------------------
        '　機能：戻るボタンを押した時
        '　引数：
        '　戻値：
        '-------------------------------------------------------------------------------

        '前画面がＭＥＮＵ？
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)        '前画面からの戻り
            End If
        End If

        ' Empty only after a successful save in 登録ボタン_Click; otherwise the visit counts as a
        ' cancel and the rows for these keys are deleted.
        If 戻るボタン.OnClientClick = "" Then
            Dim wCHK As New ClsJan
            'ｸﾞﾘｯﾄﾞﾗｰｸの色をもとに戻す
            wCHK.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 299)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－４（６）附表", "")

        Else
            Dim cn As New OdbcDbIf
            Dim sSql As String = ""

            'データ削除
            sSql = "Delete From JISY08F41B Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            sSql &= "Delete From JISY08F42B Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' The delete runs only when the Refer2 lookup of FLG75 in 実績有無表 for these keys returns
            ' 0.
            If cm.Refer2("実績有無表", "FLG75", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                cn.Connect("kokuho", "kokuho", "kokuho", -1)
                ' Try/Finally disconnects and disposes even if the delete throws, but the
                ' exception still propagates, so the cancel log and the redirect are skipped.
                Try
                    cn.ExecuteSql5(sSql, -1)
                Finally
                    cn.Disconnect()
                    cn.Dispose()
                End Try

            End If

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－４（６）附表（キャンセル）", "")
        End If

        ' Reached on both the saved and the cancel path.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)        '前画面からの戻り
        End If


    End Sub

End Class

Partial Public Class J07046公印

    Inherits System.Web.UI.Page

    Protected WithEvents form1 As System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ScriptManager1 As System.Web.UI.ScriptManager
    Protected WithEvents ReportViewer1 As Microsoft.Reporting.WebForms.ReportViewer
    Protected WithEvents ObjectDataSource1 As System.Web.UI.WebControls.ObjectDataSource


    Dim guserid As String           '医師国保ユーザＩＤ
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer     '都道府県番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer        '保険者番号
    Dim gﾈﾝｹﾞﾂ As Date                 '年月
    Dim gﾈﾝﾄﾞ As Date                   '年度
    Dim gdiv As Integer
    Dim gmenu As String             '戻り先

    Dim gikbn1 As Integer               '医科歯科区分
    Dim gikbn2 As Integer               '医科歯科区分
    Dim gikbn3 As Integer               '医科歯科区分
    Dim gskbn1 As String             '全更連送信済区分
    Dim gskbn2 As String             '全更連受信済区分
    Dim gskbn3 As String
    Dim gchkkey As String               '更新チェック用キー
    ''' <summary>
    ''' Upper bound 8, so nine elements, indices 0 to 8.
    ''' </summary>
    Dim gupdchk(8) As String         '更新チェック用

    Dim cm As New ClsCommon             'カスタムコードビハインド

    Dim pm As New ClsCommon.Param_Struct

    ''' <summary>
    ''' Runs the query and returns a PDF on every request, first load and postback alike.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Session("Param") Is Nothing Then
            ' Redirect ends the response here, so the parameter copies below run only when
            ' Session("Param") exists.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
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
        ' Fixed-width key, e.g. year 2016, month 2016-05, prefecture 13, insurer 5 and div 1 give
        ' "2016"+"201605"+"13"+"005"+"01" = "20162016051300501". d2 and d3 widen rather than
        ' truncate larger values.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Dim strPath As String = System.Web.HttpContext.Current.Server.MapPath(Request.ApplicationPath + "/")

        Dim w_cn As New OdbcDbIf
        Dim w_ds As New DataSet("DataSet1")
        Dim myRds As New Microsoft.Reporting.WebForms.ReportDataSource
        Dim strSql As String

        strSql = Sql_Select_Set()

        Try
            w_cn.Connect("kokuho", "kokuho", "kokuho", -1)
            w_ds = w_cn.ExecuteSql3(strSql, -1)
            ' Clears any earlier report definition and data sources before the path and data are
            ' set.
            ReportViewer1.Reset()

            ReportViewer1.LocalReport.ReportPath = strPath & "J07046公印.rdlc"

            ' Must match the dataset name the RDLC file expects, or rendering fails.
            myRds.Name = "DataSet1"

            ' Only the first table of the result is bound to the report.
            myRds.Value = w_ds.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(myRds)

            'PDF出力
            Dim DefaultReportExportPDF As Byte()
            DefaultReportExportPDF = ReportViewer1.LocalReport.Render("PDF")

            Response.ContentType = "Application/pdf"
            Response.BinaryWrite(DefaultReportExportPDF)
            Response.End()      'スレッドをアボートし、例外を投げます

            w_ds.Dispose()
            myRds = Nothing

        Catch p_e As System.Threading.ThreadAbortException
            ' ThreadAbortException is raised again automatically when this handler ends, but the
            ' Finally block still disconnects first.
            Exit Sub

        Catch ex As Exception
            ' Reached only when the query or rendering fails; the page then renders normally with
            ' the alert script written into it.
            JMsgBox("Page_Load", ex.Message)

        Finally
            w_cn.Disconnect()
        End Try
    End Sub

    Private Function Sql_Select_Set() As String
        '-------------------------------------------------------------------------------
        '　機能：データを取得するＳＱＬ文の作成
        '　引数：なし
        '　戻値：ＳＱＬ文字列
        '-------------------------------------------------------------------------------
        Dim sSql As String = ""

        '---------------------------------------------------------------------------------------------------
        '***注：Reportの　データセットのクエリーにも同一クエリーがあります
        '　　：修正する時は注意！！
        'SQL文組み立て
        '---------------------------------------------------------------------------------------------------
        sSql = "select "
        ' Each column is aliased with its table prefix (tb1_J0011 and so on); the report's field
        ' names depend on these aliases.
        sSql &= " tb1.NENDO as tb1_NENDO"
        sSql &= ",tb1.TCD as tb1_TCD"
        sSql &= ",tb1.J0011 as tb1_J0011"
        sSql &= ",tb1.J0012 as tb1_J0012"
        sSql &= ",tb1.J0013 as tb1_J0013"
        sSql &= ",tb1.J0015 as tb1_J0015"
        sSql &= ",tb1.J0016 as tb1_J0016"
        sSql &= ",tb1.J0017 as tb1_J0017"
        sSql &= ",tb1.J0018 as tb1_J0018"
        sSql &= ",tb1.J0019 as tb1_J0019"
        sSql &= ",tb1.J0021 as tb1_J0021"
        sSql &= ",tb1.J0022 as tb1_J0022"
        sSql &= ",tb1.J0023 as tb1_J0023"
        sSql &= ",tb1.J0025 as tb1_J0025"
        sSql &= ",tb1.J0026 as tb1_J0026"
        sSql &= ",tb1.J0027 as tb1_J0027"
        sSql &= ",tb1.J0028 as tb1_J0028"
        sSql &= ",tb1.J0029 as tb1_J0029"
        sSql &= ",tb1.J0031 as tb1_J0031"
        sSql &= ",tb1.J0032 as tb1_J0032"
        sSql &= ",tb1.J0033 as tb1_J0033"
        sSql &= ",tb1.J0035 as tb1_J0035"
        sSql &= ",tb1.J0036 as tb1_J0036"
        sSql &= ",tb1.J0037 as tb1_J0037"
        sSql &= ",tb1.J0038 as tb1_J0038"
        sSql &= ",tb1.J0039 as tb1_J0039"
        sSql &= ",tb1.J0041 as tb1_J0041"
        sSql &= ",tb1.J0042 as tb1_J0042"
        sSql &= ",tb1.J0043 as tb1_J0043"
        sSql &= ",tb1.J0045 as tb1_J0045"
        sSql &= ",tb1.J0046 as tb1_J0046"
        sSql &= ",tb1.J0047 as tb1_J0047"
        sSql &= ",tb1.J0048 as tb1_J0048"
        sSql &= ",tb1.J0049 as tb1_J0049"
        sSql &= ",tb1.J0051 as tb1_J0051"
        sSql &= ",tb1.J0052 as tb1_J0052"
        sSql &= ",tb1.J0053 as tb1_J0053"
        sSql &= ",tb1.J0055 as tb1_J0055"
        sSql &= ",tb1.J0056 as tb1_J0056"
        sSql &= ",tb1.J0057 as tb1_J0057"
        sSql &= ",tb1.J0058 as tb1_J0058"
        sSql &= ",tb1.J0059 as tb1_J0059"
        sSql &= ",tb1.J0061 as tb1_J0061"
        sSql &= ",tb1.J0062 as tb1_J0062"
        sSql &= ",tb1.J0071 as tb1_J0071"
        sSql &= ",tb1.J0072 as tb1_J0072"
        sSql &= ",tb1.J0073 as tb1_J0073"
        sSql &= ",tb1.J0075 as tb1_J0075"
        sSql &= ",tb1.J0076 as tb1_J0076"
        sSql &= ",tb1.J0078 as tb1_J0078"
        sSql &= ",tb1.J0079 as tb1_J0079"
        sSql &= ",tb1.J0081 as tb1_J0081"
        sSql &= ",tb1.J0082 as tb1_J0082"
        sSql &= ",tb1.J0083 as tb1_J0083"
        sSql &= ",tb1.J0085 as tb1_J0085"
        sSql &= ",tb1.J0086 as tb1_J0086"
        sSql &= ",tb1.J0088 as tb1_J0088"
        sSql &= ",tb1.J0089 as tb1_J0089"
        sSql &= ",tb1.J0091 as tb1_J0091"
        sSql &= ",tb1.J0092 as tb1_J0092"
        sSql &= ",tb1.J0093 as tb1_J0093"
        sSql &= ",tb1.J0095 as tb1_J0095"
        sSql &= ",tb1.J0096 as tb1_J0096"
        sSql &= ",tb1.J0098 as tb1_J0098"
        sSql &= ",tb1.J0099 as tb1_J0099"
        sSql &= ",tb1.J0101 as tb1_J0101"
        sSql &= ",tb1.J0102 as tb1_J0102"
        sSql &= ",tb1.J0103 as tb1_J0103"
        sSql &= ",tb1.J0105 as tb1_J0105"
        sSql &= ",tb1.J0106 as tb1_J0106"
        sSql &= ",tb1.J0108 as tb1_J0108"
        sSql &= ",tb1.J0109 as tb1_J0109"
        sSql &= ",tb1.J0111 as tb1_J0111"
        sSql &= ",tb1.J0112 as tb1_J0112"
        sSql &= ",tb1.J0113 as tb1_J0113"
        sSql &= ",tb1.J0115 as tb1_J0115"
        sSql &= ",tb1.J0116 as tb1_J0116"
        sSql &= ",tb1.J0118 as tb1_J0118"
        sSql &= ",tb1.J0119 as tb1_J0119"
        sSql &= ",tb1.J0121 as tb1_J0121"
        sSql &= ",tb1.J0122 as tb1_J0122"
        sSql &= ",tb1.J0131 as tb1_J0131"
        sSql &= ",tb1.J0132 as tb1_J0132"
        sSql &= ",tb1.J0133 as tb1_J0133"
        sSql &= ",tb1.J0135 as tb1_J0135"
        sSql &= ",tb1.J0136 as tb1_J0136"
        sSql &= ",tb1.J0137 as tb1_J0137"
        sSql &= ",tb1.J0138 as tb1_J0138"
        sSql &= ",tb1.J0139 as tb1_J0139"
        sSql &= ",tb1.J0141 as tb1_J0141"
        sSql &= ",tb1.J0142 as tb1_J0142"
        sSql &= ",tb1.J0143 as tb1_J0143"
        sSql &= ",tb1.J0145 as tb1_J0145"
        sSql &= ",tb1.J0146 as tb1_J0146"
        sSql &= ",tb1.J0147 as tb1_J0147"
        sSql &= ",tb1.J0148 as tb1_J0148"
        sSql &= ",tb1.J0149 as tb1_J0149"
        sSql &= ",tb1.J0151 as tb1_J0151"
        sSql &= ",tb1.J0152 as tb1_J0152"
        sSql &= ",tb1.J0161 as tb1_J0161"
        sSql &= ",tb1.J0162 as tb1_J0162"
        sSql &= ",tb1.J0163 as tb1_J0163"
        sSql &= ",tb1.J0165 as tb1_J0165"
        sSql &= ",tb1.J0166 as tb1_J0166"
        sSql &= ",tb1.J0167 as tb1_J0167"
        sSql &= ",tb1.J0168 as tb1_J0168"
        sSql &= ",tb1.J0169 as tb1_J0169"
        sSql &= ",tb1.J0171 as tb1_J0171"
        sSql &= ",tb1.J0172 as tb1_J0172"
        sSql &= ",tb1.J0173 as tb1_J0173"
        sSql &= ",tb1.J0175 as tb1_J0175"
        sSql &= ",tb1.J0176 as tb1_J0176"
        sSql &= ",tb1.J0177 as tb1_J0177"
        sSql &= ",tb1.J0178 as tb1_J0178"
        sSql &= ",tb1.J0179 as tb1_J0179"
        sSql &= ",tb1.J0181 as tb1_J0181"
        sSql &= ",tb1.J0182 as tb1_J0182"
        sSql &= ",tb1.J0191 as tb1_J0191"
        sSql &= ",tb1.J0192 as tb1_J0192"
        sSql &= ",tb1.J0193 as tb1_J0193"
        sSql &= ",tb1.J0001 as tb1_J0001"

        ' Eleven constant columns carry the GetWareki text, with spaces removed, for the fiscal
        ' year and for one to five years after it (Wareki1–5) and before it (Wareki01–05).
        sSql &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        sSql &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        sSql &= ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        sSql &= ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        sSql &= ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        sSql &= ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        sSql &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        sSql &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        sSql &= ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        sSql &= ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        sSql &= ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"


        sSql &= ", hm1.TNM as hm1_TNM"
        sSql &= ", hm1.HNM as hm1_HNM"
        sSql &= ", tm1.TNM as tm1_TNM"
        ' Prints the old insurer code when it is positive, otherwise the current one, padded to
        ' three digits, e.g. oldhcd 7 gives "007". A NULL oldhcd fails the test and falls back to
        ' hcd.
        sSql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        sSql &= ", gm1.GENGO as gm1_GENGO"                     '元号：NENDO
        sSql &= ", gm1.SDATE as gm1_SDATE"                     '開始年月日：NENDO
        sSql &= ", gm2.GENGO as gm2_GENGO"                     '元号：年月
        sSql &= ", gm2.SDATE as gm2_SDATE"                     '開始年月日：年月
        sSql &= ", gm3.GENGO as gm3_GENGO"                     '元号：stuki
        sSql &= ", gm3.SDATE as gm3_SDATE"                     '開始年月日：stuki

        ' And binds tighter than Or, so the test is (1–299) Or 0 Or 999. These insurers get the
        ' month minus 3, others minus 2, e.g. 2016-05 gives 2016-02 for 999. IIf evaluates both
        ' branches.
        Dim wStuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        sSql &= ",'" & wStuki & "' as stuki"

        ' Left joins keep each tb1 row even when no master or era row matches; those columns then
        ' come back NULL.
        sSql &= " from JISY0834公 as tb1"
        sSql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sSql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Each GENGO join picks the era row whose SDATE–EDATE range contains the date. The bounds
        ' are compared as fixed-width yyyyMMdd text (e.g. "20160401"), so text order matches date
        ' order.
        sSql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sSql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sSql &= " left join GENGO as gm3 on gm3.SDATE <= '" & wStuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wStuki.ToString("yyyyMMdd") & "'"


        '団体請求対応annex-E
        '2015/08/21
        'ORACLE対応
        sSql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
                "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                " and  tb1.HCD = 999"

        sSql &= " ORDER BY tb1.hcd "
        sSql &= ";"

        Return sSql
    End Function

    ''' <summary>
    ''' Unlike the entry screen's version, JavaScriptStringEncode escapes quotes and line breaks
    ''' instead of removing them. Response.Write puts the script straight into the output at the
    ''' point of the call, ahead of the page markup.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        '-------------------------------------------------------------------------------
        '　機能：入力エラーのメッセージボックスを表示する
        '　引数：pMsg1 メッセージのタイトル
        '　　　：pMsg2 エラーメッセージ本文
        '　戻値：なし
        '-------------------------------------------------------------------------------
        Dim JavaScript As String

        JavaScript = "<script language=javascript>"
        JavaScript = JavaScript & "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg1) & "\n" & System.Web.HttpUtility.JavaScriptStringEncode(pMsg2) & "');"
        JavaScript = JavaScript & "</script>"

        Response.Write(JavaScript)

    End Sub


End Class
