' Runs a batch workflow for one year, prefecture number and insurer number held in page-level
' values, and which work it does depends on which option control is checked. For aggregation, the
' objects mae, ten and kou are each opened, called in a fixed order with those shared values plus
' the fup flag, and then closed, before the run is logged and the status display is refreshed.
' Messages and popup windows are sent to the browser as registered script. Button3_Click reads
' hidden fields set by CSVFILE_NAME_SET or by the client to choose between streaming a file and
' producing CSV output.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.IO
Imports System.Text
Imports System.Data.Odbc

Partial Public Class JMENU1
    Inherits System.Web.UI.Page

    Protected Sub 一括処理_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 一括処理.Click

        ' fup is 0 or 1, and it is passed to almost every stage call below.
        Dim fup As Integer = 0      ''複数保険者一括処理か
        If 複保.Checked = True Then fup = 1

        ' The check option is refused while g状況f(2) is 0, and the message names the form that
        ' still needs input. Exit Sub stops every other option as well.
        If 処理3.Checked = True Then

            If g状況f(2) = 0 Then
                ' Insurer numbers from 1 to EdHcd市 get the first message, and numbers from StHcd組
                ' to 887 get the second. For example, 887 selects the second message, while
                ' numbers outside both ranges get the generic text.
                If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 Then
                    If gJizen = 1 Then
                        JMsgBox("入力処理が終了していません！", "「様式第７－４（その１）」の入力処理を行って下さい。")
                    Else
                        JMsgBox("入力処理が終了していません！", "「様式第１」の入力処理を行って下さい。")
                    End If
                ElseIf gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then '17037 組合追加170418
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

        End If

        ' Runs for every option once the status check above has passed.
        Prs_処理Ctrl()

        If 処理1.Checked = True Then
            mae.Open()
            ' Finally closes mae even when a JIS前 call throws, but the exception still propagates,
            ' so the later stages do not run.
            Try

            ''    JIS前処理
            mae.JIS前("JISNB", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, fup, 1, 887)
            mae.JIS前("JISNC11", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, fup, 1, 887)
            mae.JIS前("JISNC11A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, fup, 1, 887)
            mae.JIS前("JISNC12", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, fup, 1, 887)
            mae.JIS前("JISNC13", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, fup, 1, 887)
            mae.JIS前("JISY07001C", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, fup, 1, EdHcd市)
            mae.JIS前("JISY07041", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, fup, StHcd組, 887)
            mae.JIS前("JISY01", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, fup, StHcd組, 887)
            Finally
            mae.Close()
            End Try

            ''    様式転記
            ten.Open()
            ' The ten methods take at most fup, so the key values must be set as fields before
            ' they are called.
            ten.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            ten.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ten.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

            ten.JNB0転1(fup)
            ten.JNB0転2(fup)
            ten.JNB0転3(fup)
            ten.JNB0転4(fup)
            ten.JNB0転5(fup)
            ten.JNB0転6(fup)
            ten.JNB0転7(fup)


            ten.TALRORA11転1(fup)
            ten.TALRORA11転2(fup)
            ten.TALRORA11転3(fup)
            ten.TALRORA11転4(fup)
            ten.TALRORA11転5(fup)

            ten.TALRORA12転1(fup)
            ten.TALRORA12転2(fup)
            ten.TALRORA12転3(fup)
            ten.TALRORA12転4(fup)
            ten.TALRORA12転5(fup)

            ten.TALRORA13転1(fup)
            ten.TALRORA13転2(fup)
            ten.TALRORA13転3(fup)
            ten.TALRORA13転4(fup)
            ten.TALRORA13転5(fup)

            ten.J0600B転(fup)

            ten.J0604転1(fup)
            ten.J0604転2()
            ten.J0604転3()
            ten.J0604転4()
            ten.J0604転5(fup)

            '01票-2	2016/3/16
            ten.J01転2(fup)


            ten.Close()

            ''    更新処理
            kou.Open()
            Try
            ' kou receives the same key values, and then one update call runs per group that was
            ' transcribed above, in the same order.
            kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            kou.JNB0更(fup)

            kou.TALRORA11更(fup)

            kou.TALRORA12更(fup)

            kou.TALRORA13更(fup)

            kou.J0600B更(fup)

            kou.J0604更(fup)

            kou.J01更2(fup)

            Finally
            kou.Close()
            End Try

            ''	JS画処理
            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, fup, 1, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "一括データ集計処理", "")
            ''	状況表示
            Prs_有無Set()
            Prs_状況Set()
            JMsgBox("一括処理", "データ集計処理が終了しました。")
        End If

        If 処理3.Checked = True Then
            Dim Buf As String = ""
            ' For example, with the multi-insurer box checked the target becomes
            ' JCHECK.aspx?P=J1,1. Response.Redirect ends the response, so the print block below
            ' does not run.
            Buf = "JCHECK.aspx?P=J1"
            Buf = Buf + "," + fup.ToString
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "チェック処理（一括）", "")
            Response.Redirect(Buf)
        End If


        If 処理4.Checked = True Then

            ' A selection status of true means individual form selection (999), and otherwise all
            ' forms are set (0).
            If SelStatus() = True Then              ''個別設定

                PriSelSet(999)
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理（選択）", "")
            Else                               ''一括設定

                PriSelSet(0)
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理（一括）", "")
            End If

            ' The popup is registered as startup script, so it opens only after this postback
            ' returns to the browser.
            Window_Open("JPRINT.aspx?P=J", "一括印刷")

            ''帳票保持
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)

            ''状況表示
            Prs_状況Set()
        End If

    End Sub

    Protected Sub 終了_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 終了.Click
        ' The klparam cookie carries gklpara back for one day. Passing False to Redirect lets the
        ' page finish instead of aborting the thread.
        Response.Cookies("klparam").Value = gklpara
        Response.Cookies("klparam").Expires = DateTime.Now.AddDays(1)
        Response.Redirect("../KLKYO/KLMENU.aspx", False)
    End Sub

    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' Both the URL and the window name are placed directly in quotes, and the window features
        ' are fixed at 900×750 at the top-left.
        Dim sWindowOpen As String = "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750');"
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "", sWindowOpen, True)
    End Sub

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' CR, LF and both quote characters are removed from the second text so it cannot break the
        ' JavaScript string. The first text is also the script key, so only the first alert with a
        ' given title is registered per request.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(Chr(10), "").Replace("'", "").Replace("""", "")
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), pMsg1, "alert('" & pMsg1 & "\n" & pMsg2 & "');", True)
    End Sub

    Private Sub JMsgBox2(ByVal pMsg1 As String, ByVal pMsg2 As String)
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(Chr(10), "").Replace("'", "").Replace("""", "")
        ' Uses a fixed key and its own script tags. Client script blocks are emitted near the
        ' start of the form, so the alert runs before the page's controls are rendered.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub


    ' CSVファイル出力名の設定
    Private Function CSVFILE_NAME_SET(ByVal 複数様式 As String, ByVal SET表識別 As String, ByVal 様式名 As String, ByVal ファイル名 As String) As Boolean

        Const c_ERR = False      '異常終了
        Const c_NOMAL = True     '正常終了
        Dim objDB As New OdbcDbIf

        Dim AP As Boolean = False
        Dim FileName As String = ""
        Dim wk様式名称 As String = ""


        ' The result is True unless the Try block throws, in which case the error text goes to
        ' MSG_STR and MSG_KBN is set to "1".
        CSVFILE_NAME_SET = c_NOMAL

        '取得値をhiddenのテキストボックスへ設定する

        userid.Value = guserid
        menu.Value = gmenu

        年度_SV.Value = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
        TCD_SV.Value = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        HCD_SV.Value = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' The insurer name is looked up by building the condition from the prefecture and insurer
        ' numbers.
        HNM_SV.Value = cm.Refer("保険者マスタ", "HNM", "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " AND HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

        Try

            AP = True

            wk様式名称 = 様式名
            FileName = ファイル名

            '対象のハードコピー項目をhiddenのテキストボックスへ設定する
            様式.Value = SET表識別
            ' Setting 処理 to "出力処理" here is what makes Button3_Click take the CSV output branch on
            ' the next postback.
            CSV.Value = FileName
            様式名称.Value = wk様式名称
            処理.Value = "出力処理"

        Catch ex As Exception
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"

            '異常終了のリターンで復帰
            CSVFILE_NAME_SET = c_ERR
            Exit Function
        Finally
        End Try

        '正常終了のリターンで復帰
    End Function

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click

        ' Either branch clears 処理, and a download leaves it empty, so the later check falls to the
        ' Else branch.
        If 処理.Value = "ダウンロード" Then
            処理.Value = ""

            Dim Fname As String = DWNAME.Value
            Dim Dwnload As String = DWPATH.Value


            Try
                DWNAME.Value = ""
                DWPATH.Value = ""
                ' The posted path must equal the one stored in the session, or nothing is sent.
                ' The hidden fields are cleared first, so a repeated post finds them empty.
                If Not String.Equals(Dwnload, CType(Session.Item("JMENU1_DWPATH"), String)) Then Exit Try

                'ダウンロードファイル名称とパスを設定
                With System.Web.HttpContext.Current.Response
                    .Clear()
                    .Buffer = True

                    'コンテンツタイプ
                    .ContentType = "application/octet-stream"
                    ' The response uses Shift_JIS encoding and a URL-encoded attachment name.
                    ' TransmitFile streams the file from disk, and SuppressContent stops the page
                    ' markup from being appended after it.
                    .ContentEncoding = System.Text.Encoding.GetEncoding("shift_jis")

                    'ファイル名を設定
                    .AddHeader("content-disposition", "attachment; filename=" & System.Web.HttpUtility.UrlEncode(Fname))

                    'ダウンロード実行
                    .TransmitFile(Dwnload)

                    'データの書き込み
                    .Flush()

                    'レスポンス終了
                    .SuppressContent = True
                End With

            Catch exp As Exception
                ' Headers are dropped and the encoding is reset to UTF-8 so that the error alert
                ' can render as a normal page.
                System.Web.HttpContext.Current.Response.ClearHeaders()
                System.Web.HttpContext.Current.Response.ContentEncoding = System.Text.Encoding.UTF8
                JMsgBox("ダウンロード", exp.Message)
            End Try

        End If

        If 処理.Value = "出力処理" Then

            処理.Value = ""
            ' CSV output uses the multi-insurer flag from Mn and the title saved in the hidden
            ' field.
            CSV出力処理(Mn.複保F, 様式名称.Value)
            実行中.Hide()

        Else

            処理.Value = ""

        End If

    End Sub

End Class
