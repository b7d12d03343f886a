' Runs batch steps for one insurer from a single button, chosen by the checkboxes 処理1, 処理3 and
' 処理4, and adds helpers for browser alerts, a pop-up window, error logging, a lookup in 保険者マスタ and
' a file download driven by hidden fields. The click handler turns 複保 into the flag sv, which it
' passes to most of the steps. Alerts and pop-ups are registered as startup scripts, so they run
' only when the postback's response renders in the browser. The download in Button3_Click depends
' on hidden fields filled earlier and on the session value JMENU2_DWPATH.
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.UI

Partial Public Class JMENU2
    Inherits System.Web.UI.Page

    Protected Sub 一括処理_Click(sender As Object, e As EventArgs) Handles 一括処理.Click
        ' sv is 1 when 複保 is checked, otherwise 0.
        Dim sv As Integer = 0

        If (複保.Checked = True) Then
            sv = 1
        End If

        ' When 処理3 is checked, g状況f(2) is 0 and sv is 0, the handler shows an alert and exits
        ' before any step runs, even if 処理1 or 処理4 is also checked; with sv = 1 this check is
        ' skipped.
        If 処理3.Checked = True AndAlso g状況f(2) = 0 And sv = 0 Then
            ' The message depends on where gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ falls: 1 to EdHcd市, StHcd組 to 887, or
            ' neither, and within the first two ranges gJizen = 1 picks the first form name; a
            ' value outside both ranges gets the generic message.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 Then
                If gJizen = 1 Then
                    JMsgBox("入力処理が終了していません！", "「様式第７－４（その１）」の入力処理を行って下さい。")
                Else
                    JMsgBox("入力処理が終了していません！", "「様式第１」の入力処理を行って下さい。")
                End If
            ElseIf gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                If gJizen = 1 Then
                    JMsgBox("入力処理が終了していません！", "「様式第８－４」の入力処理を行って下さい。")
                Else
                    JMsgBox("入力処理が終了していません！", "「交付要綱様式第４－５別紙」の入力処理を行って下さい。")
                End If
            Else
                JMsgBox("入力処理が終了していません！", "入力処理を行って下さい。")
            End If
            Exit Sub
        End If

        ' Runs on every click that gets past the check above, whatever boxes are checked.
        Call Prs_処理Ctrl()
        '検診データ追加処理
        If 処理1.Checked = True Then
            ' The Finally closes mae even if a JIS前 call throws, but the exception still
            ' propagates, so the ten, kou and later steps are skipped.
            mae.Open()
            Try
            ' Every JIS前 call gets a table name, then the same year, TCD, HCD, 0 and sv, then a
            ' last pair that matches the bounds used in the check above: 1 to 887, 1 to EdHcd市, or
            ' StHcd組 to 887.
            mae.JIS前("JISNB", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, sv, 1, 887) 'データの引き継ぎ (JISNB)　満年齢
            mae.JIS前("JISNC11", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, sv, 1, 887) 'データの引き継ぎ (JISNC11)　満年齢
            mae.JIS前("JISNC11A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, sv, 1, 887) 'データの引き継ぎ (JISNC11A)　満年齢
            mae.JIS前("JISNC12", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, sv, 1, 887) 'データの引き継ぎ (JISNC12)　満年齢
            mae.JIS前("JISNC13", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, sv, 1, 887) 'データの引き継ぎ (JISNC13)　満年齢
            mae.JIS前("JISY07001C", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, sv, 1, EdHcd市) 'データの引き継ぎ (JISY07001C) 基本健診　受診上限
            mae.JIS前("JISY07041", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, sv, StHcd組, 887) 'データの引き継ぎ (JISY07041)　追加項目　受診上限
            mae.JIS前("JISY01", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, sv, StHcd組, 887) 'JISY01　健診受診ログデータ
            Finally
            mae.Close()
            End Try

            ten.Open()
            ' ten receives year, TCD and HCD as properties, not arguments, so they must be set
            ' before its methods are called.
            ten.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            ten.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ten.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ten.JNB0転1(sv) 'データの引き継ぎ (JISNB)　満年齢
            ten.JNB0転2(sv)
            ten.JNB0転3(sv)
            ten.JNB0転4(sv)
            ten.JNB0転5(sv)
            ten.JNB0転6(sv)
            ten.JNB0転7(sv)
            ten.TALRORA11転1(sv) 'データの引き継ぎ (JISNC11)　満年齢
            ten.TALRORA11転2(sv)
            ten.TALRORA11転3(sv)
            ten.TALRORA11転4(sv)
            ten.TALRORA11転5(sv)
            ten.TALRORA12転1(sv) 'データの引き継ぎ (JISNC12)　満年齢
            ten.TALRORA12転2(sv)
            ten.TALRORA12転3(sv)
            ten.TALRORA12転4(sv)
            ten.TALRORA12転5(sv)
            ten.TALRORA13転1(sv) 'データの引き継ぎ (JISNC13)　満年齢
            ten.TALRORA13転2(sv)
            ten.TALRORA13転3(sv)
            ten.TALRORA13転4(sv)
            ten.TALRORA13転5(sv)
            ten.J0600B転(sv)
            ten.J0604転1(sv) 'データの引き継ぎ (被保険者番号)
            ' J0604転2 to J0604転4 take no sv argument.
            ten.J0604転2() 'データの引き継ぎ (性別)
            ten.J0604転3() 'データの引き継ぎ(生年月日)
            ten.J0604転4() 'データの引き継ぎ(年齢)
            ten.J0604転5(sv) 'データの引き継ぎ (氏名)
            ten.J01転2(sv) '集計処理　基本健康診査　受診件数
            ten.Close()

            kou.Open()
            Try
            ' As with ten, the year, TCD and HCD are set on kou before its update methods run.
            kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            kou.JNB0更(sv)
            kou.TALRORA11更(sv)
            kou.TALRORA12更(sv)
            kou.TALRORA13更(sv)
            kou.J0600B更(sv)
            kou.J0604更(sv)
            kou.J01更2(sv)
            Finally
            kou.Close()
            End Try

            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, sv, 1, 887)
            ''''''''''''
            'ログの記録
            ''''''''''''
            Dim stactid As String
            Dim sSeigyo As String

            ' HNM.Text is logged as the actor, and the year is passed in two argument positions.
            stactid = HNM.Text '保険者名1
            sSeigyo = "一括データ集計処理"

            'ログ出力
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), stactid, "実績報告", sSeigyo, "")

            ' These refreshes and the completion alert run only after every 処理1 step has finished
            ' without an exception.
            Call Prs_有無Set()
            Call Prs_状況Set()
            JMsgBox("一括処理", "データ集計処理が終了しました。")
        End If

        Dim s As String

        If 処理3.Checked = True Then
            s = ""
            ' The target is the check page with sv appended after a comma, e.g. sv = 1 gives
            ' "JCHECK.aspx?P=J2,1".
            s = s + "JCHECK.aspx?P=J2"
            s = s & "," & sv.ToString
            ''''''''''''
            'ログの記録
            ''''''''''''
            Dim stactid As String
            Dim sSeigyo As String

            stactid = HNM.Text '保険者名1
            sSeigyo = "チェック処理（一括）"

            'ログ出力
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), stactid, "実績報告", sSeigyo, "")

            ' Response.Redirect with the default endResponse ends the request here, so the 処理4
            ' block never runs in the same click, and alerts registered earlier in this request
            ' are not rendered.
            Response.Redirect(s)

        End If

        If 処理4.Checked = True Then
            ''''''''''''
            'ログの記録
            ''''''''''''
            Dim stactid As String
            Dim sSeigyo As String

            ' SelStatus() decides between PriSelSet(999) with the 選択 log label and PriSelSet(0)
            ' with the 一括 log label.
            If SelStatus() = True Then
                Call PriSelSet(999) '印刷対象抽出条件
                sSeigyo = "印刷処理（選択）"
            Else
                Call PriSelSet(0) '印刷対象抽出条件
                sSeigyo = "印刷処理（一括）"
            End If

            stactid = HNM.Text '保険者名1

            'ログ出力
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), stactid, "実績報告", sSeigyo, "")

            ' The print page opens in a new browser window, and JS印 gets Mn.複保F rather than sv.
            Call Window_Open("JPRINT.aspx?P=J", "一括印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            Call Prs_状況Set()

        End If


    End Sub
    ''' <summary>
    ''' Stores gklpara in the klparam cookie for one day, then redirects with endResponse False so
    ''' the rest of the page lifecycle still runs.
    ''' </summary>
    Protected Sub 終了_Click(sender As Object, e As EventArgs) Handles 終了.Click

        Response.Cookies("klparam").Value = gklpara
        Response.Cookies("klparam").Expires = System.DateTime.Now.AddDays(1)
        Response.Redirect("JMENU3.aspx", False)

    End Sub
    ''' <summary>
    ''' Opens pName in a 900 by 750 window; since the script key is empty, only the first
    ''' Window_Open in a request is kept, because a second registration with the same type and key
    ''' is ignored.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")

        Dim myScript As String

        myScript = "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750');"

        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "", myScript, True)

    End Sub
    ''' <summary>
    ''' Only pMsg2 has CR, LF and quotes removed; pMsg1 is both the alert title and the script key,
    ''' so a second call with the same title in one request shows nothing.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), pMsg1, "alert('" + pMsg1 + "\n" + pMsg2 + "');", True)

    End Sub
    ''' <summary>
    ''' Uses RegisterClientScriptBlock with the fixed key Mess1, so the script is emitted near the
    ''' start of the form and only once per request.
    ''' </summary>
    Private Sub JMsgBox2(ByVal pMsg1 As String, ByVal pMsg2 As String)

        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")

        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub
    ''' <summary>
    ''' Returns the smallest HCD above 0 for the current TCD, e.g. HCDs 0, 3 and 5 give 3; it
    ''' returns -1 when no row matches or on any error, and both cases are logged and shown as an
    ''' alert.
    ''' </summary>
    Private Function GetTopHcd() As Integer
        Dim bRet As Boolean
        Dim r As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim cn As New OdbcDbIf
        Dim msgTitle As String = String.Empty
        Dim msg As String = String.Empty
        Dim code As Integer = -1

        strSQL = String.Format("Select HCD, HNM From 保険者マスタ Where TCD = {0} And HCD > 0 Order by HCD Offset 0 Limit 1;", gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        Try
            ' bRet is set only after Connect returns, so Disconnect runs only for an opened
            ' connection, while Dispose always runs.
            cn.Connect("kokuho", "kokuho", "PASSWORD_PLACEHOLDER", -1)
            bRet = True

            r = cn.ExecuteSql2(strSQL, -1)
            If (r.HasRows) Then
                r.Read()

                code = CInt(r.Item("HCD"))
            Else
                msgTitle = String.Format("{0}_{1}", "JMENU2", System.Reflection.MethodBase.GetCurrentMethod().Name)
                msg = String.Format("指定した条件で保険者マスタからレコードを取得できませんでした。 [都道府県番号:{0}]", gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                cm.LogWrite(String.Format("{0}  {1}", msgTitle, msg))
                JMsgBox(msgTitle, msg)
            End If
        Catch ex As Exception
            LogWrite("JMENU2", System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            msgTitle = String.Format("{0}_{1}", "JMENU2", System.Reflection.MethodBase.GetCurrentMethod().Name)
            JMsgBox(msgTitle, ex.Message)
        Finally
            If (bRet) Then
                cn.Disconnect()
            End If
            cn.Dispose()
            If (r IsNot Nothing) Then r.Dispose()
        End Try

        Return code
    End Function

    ''' <summary>
    ''' ログメッセージ出力
    ''' </summary>
    ''' <param name="ClassName"></param>
    ''' <param name="FunctionName"></param>
    ''' <param name="ex"></param>
    Private Sub LogWrite(ByVal ClassName As String, ByVal FunctionName As String, ByVal ex As Exception)
        ' Writes one line with client IP, browser name and version, session ID and user, e.g.
        ' "USERIP=... BROWSER=... SSID=... USER=... JMENU2_GetTopHcd  source: message"; when
        ' guserid is empty the user comes from Session("USERID").
        Dim uip As String = HttpContext.Current.Request.UserHostAddress
        Dim brow As String = Request.Browser.Browser & Request.Browser.Version
        Dim ssid As String = String.Empty
        Dim usr As String = Me.guserid
        Dim fmt As String = "USERIP={0} BROWSER={1} SSID={2} USER={3} {4}_{5}  {6}: {7}"

        If (String.Empty.Equals(usr)) Then
            If (Session("USERID") IsNot Nothing) Then usr = CStr(Session("USERID"))
        End If

        If Session IsNot Nothing Then
            ssid = Session.SessionID
        End If

        cm.LogWrite(String.Format(fmt, uip, brow, ssid, usr, ClassName, FunctionName, ex.Source, ex.Message))
    End Sub

    ''' <summary>
    ''' Fills the hidden fields for the extraction screen and sets 処理 to "出力処理", which Button3_Click
    ''' reads on the next postback to call CSV出力処理; it returns True unless an exception occurs
    ''' inside the Try.
    ''' </summary>
    Private Function CSVFILE_NAME_SET(ByVal 複数様式 As String, ByVal SET表識別 As String, ByVal 様式名 As String, _
                                      ByVal ファイル名 As String) As Boolean
        Dim myGetKihon As New OdbcDbIf
        Dim bRet As Boolean = False
        Dim sFname As String = ""
        Dim sFname2 As String = ""

        CSVFILE_NAME_SET = False

        ' 交付条件等対象抽出画面へ渡すパラメータの設定
        userid.Value = guserid
        menu.Value = gmenu
        年度_SV.Value = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
        TCD_SV.Value = CStr(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        HCD_SV.Value = CStr(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
        ' This lookup runs outside the Try, so an exception here propagates instead of setting
        ' MSG_STR.
        HNM_SV.Value = cm.Refer("保険者マスタ", "HNM", "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " AND HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

        Try
            bRet = True

            sFname2 = 様式名
            sFname = ファイル名
            様式.Value = SET表識別
            CSV.Value = sFname
            様式名称.Value = sFname2
            処理.Value = "出力処理"
            CSVFILE_NAME_SET = True

        Catch ex As Exception
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
            CSVFILE_NAME_SET = False
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Handles a two-phase request through the 処理 hidden field: "ダウンロード" sends a file prepared
    ''' earlier, and "出力処理" starts the CSV output.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If 処理.Value = "ダウンロード" Then

            '前処理に設定したHiddenFieldの値を取得する。
            処理.Value = ""
            Dim sFname As String = DWNAME.Value
            Dim sPath As String = DWPATH.Value
            Try
                ' The fields are cleared before sending, so repeating the postback does not send
                ' the file again.
                DWNAME.Value = ""
                DWPATH.Value = ""
                ' When DWPATH differs from the path stored in the session, the download is skipped
                ' without any message.
                If Not String.Equals(sPath, CType(Session.Item("JMENU2_DWPATH"), String)) Then Exit Try
                'ダウンロードファイルをレスポンスに書き込む
                With System.Web.HttpContext.Current.Response
                    .Clear()
                    .Buffer = True
                    .ContentType = "application/octet-stream"
                    ' The response is sent as Shift_JIS, and SuppressContent stops page markup
                    ' from being appended after the file.
                    .ContentEncoding = System.Text.Encoding.GetEncoding("shift_jis")
                    .AddHeader("content-disposition",
                               "attachment; filename=" + System.Web.HttpUtility.UrlEncode(sFname))

                    .TransmitFile(sPath)
                    .Flush()
                    .SuppressContent = True
                End With
            Catch ex As System.Exception
                ' On failure the headers are cleared and the encoding is set back to UTF-8, so the
                ' page renders normally with the alert.
                System.Web.HttpContext.Current.Response.ClearHeaders()
                System.Web.HttpContext.Current.Response.ContentEncoding = System.Text.Encoding.UTF8
                LogWrite("JMENU2", System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
                JMsgBox("ダウンロード", ex.Message)
            End Try
        End If

        ' Because a download clears 処理 first, a download postback always reaches the Else branch.
        If 処理.Value = "出力処理" Then
            処理.Value = ""
            CSV出力処理(Mn.複保F, 様式名称.Value)
            実行中.Hide()
        Else
            処理.Value = ""
        End If

    End Sub


End Class
