' Runs a menu page that saves the chosen menu state before returning to the caller, and handles a
' CSV export that takes two postbacks. CSVFILE_NAME_SET puts the form code, file name and header
' values into hidden fields and sets 処理 to 出力処理. The next Button3 postback then calls CSV出力処理,
' which writes the file into a new folder under the WorkPath setting, records its path in
' DWNAME/DWPATH and the session, and sets 処理 to ダウンロード. A further Button3 postback streams that
' file, but only if its path lies under WorkPath and equals the session copy. Other members show
' the report status, track checkbox selection and read the year lock.
Imports System.Data.Odbc
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class JMENU1_K711
    Inherits System.Web.UI.Page

    Private Structure MenuF
        Dim 処理F As Integer                ' 選択メニュー番号
        Dim 県計F As Integer
        Dim 複保F As Integer
        Dim 継続F As String                 ' 継続の場合、前画面のファイル名が入る。
        Dim 再設F As Integer                ' メニューから開く場合、0に戻して次回起動時に再設計する
        Dim 選択F() As Integer              ' True : 処理対象  False : 処理対象外
    End Structure

    ''' <summary>
    ''' The 処理 tests run in order, so the highest checked number wins, and with none checked 処理F
    ''' keeps its previous value. The state goes into Session("JMENU1") before the redirect because
    ''' Response.Redirect ends the request.
    ''' </summary>
    Protected Sub 終了_Click(sender As Object, e As EventArgs) Handles 終了.Click

        ' 選択メニューの番号を保存
        Mn.再設F = 1    ' メニューから開く場合、0に戻して次回起動時に再設計
        If 処理1.Checked = True Then Mn.処理F = 1
        If 処理2.Checked = True Then Mn.処理F = 2
        If 処理3.Checked = True Then Mn.処理F = 3
        If 処理4.Checked = True Then Mn.処理F = 4
        If 処理5.Checked = True Then Mn.処理F = 5
        If 処理6.Checked = True Then Mn.処理F = 6
        If 複保.Checked = True Then
            Mn.複保F = 1
        Else
            Mn.複保F = 0
        End If

        Session("JMENU1") = Mn

        ' Menuに戻る
        If gmenu1 = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu1)
        End If
    End Sub

    ''' <summary>
    ''' The script key is always empty, so a second call in the same request is ignored by
    ''' ScriptManager and only the first window opens at 900×750.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "", "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750');", True)
    End Sub

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' Carriage returns, line feeds and both quote kinds are removed from the detail text so it
        ' stays inside the quoted alert argument. pMsg1 doubles as the script key, so a repeated
        ' title in one request alerts only once.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "")
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), pMsg1, "alert('" & pMsg1 & "\n" & pMsg2 & "');", True)

    End Sub

    ''' <summary>
    ''' Same alert as JMsgBox, but registered as a client script block under the fixed key Mess1, so
    ''' only one such alert is emitted per request.
    ''' </summary>
    Private Sub JMsgBox2(ByVal pMsg1 As String, ByVal pMsg2 As String)

        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "")
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub

    ''' <summary>
    ''' Prepares the export without running it: 様式 receives the form code, CSV the file name, 様式名称
    ''' the display name, and 処理 is set to 出力処理 so the next Button3 postback runs CSV出力処理. The
    ''' header assignments before Try are outside the handler, so an exception there reaches the
    ''' caller instead of MSG_STR.
    ''' </summary>
    Private Function CSVFILE_NAME_SET(ByVal 複数様式 As String, ByVal SET表識別 As String, ByVal 様式名 As String, ByVal ファイル名 As String) As Boolean

        CSVFILE_NAME_SET = False

        Dim dbsub As New OdbcDbIf
        Dim bRet As Boolean = False
        Dim wSt As String = ""
        Dim wFILE As String = ""

        ' The year goes out as yyyy/MM/dd, the same format CSV出力処理 uses for wﾈﾝﾄﾞ.
        userid.Value = guserid
        menu.Value = gmenu

        年度_SV.Value = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
        TCD_SV.Value = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        HCD_SV.Value = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        HNM_SV.Value = cm.Refer("保険者マスタ", "HNM", "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " AND HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

        Try
            bRet = True

            wSt = 様式名
            wFILE = ファイル名

            様式.Value = SET表識別
            CSV.Value = wFILE
            様式名称.Value = wSt


            処理.Value = "出力処理"     'Button3_Click
            Return True
        Catch ex As Exception
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"         'Web_MsgBox1
            Return False
        Finally

        End Try

    End Function

    ''' <summary>
    ''' 処理 chooses the stage and is cleared before work starts, so repeating the same postback does
    ''' not repeat the action.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        If 処理.Value = "ダウンロード" Then

            処理.Value = ""
            ' The values are copied and the hidden fields cleared before any check, so each
            ' prepared file can be tried only once, even if the attempt fails.
            Dim buff As String = DWNAME.Value
            Dim buff2 As String = DWPATH.Value
            Try
                DWNAME.Value = ""
                DWPATH.Value = ""
                ' The path must resolve inside WorkPath and exactly match the path CSV出力処理 stored
                ' in the session, or Exit Try skips the download. For example, with WorkPath
                ' C:\work, the path C:\work\..\x.csv resolves to C:\x.csv and fails the prefix
                ' test.
                If Not IsInsideFolder(System.Configuration.ConfigurationManager.AppSettings("WorkPath"), buff2) OrElse Not String.Equals(buff2, CType(Session.Item("JMENU1_K711_DWPATH"), String)) Then
                    Exit Try
                End If
                ' This local Response is the current request's response, the same object the Catch
                ' block reaches through the page property.
                Dim Response As System.Web.HttpResponse = System.Web.HttpContext.Current.Response
                Response.Clear()
                Response.Buffer = True
                Response.ContentType = "application/octet-stream"
                Response.ContentEncoding = System.Text.Encoding.GetEncoding("shift_jis")
                Response.AddHeader("content-disposition", "attachment; filename=" & System.Web.HttpUtility.UrlEncode(buff))
                Response.TransmitFile(buff2)
                Response.Flush()
                ' Suppressing content after the flush keeps the page markup from being appended to
                ' the transmitted file.
                Response.SuppressContent = True
            Catch ex As Exception
                ' On failure, headers and buffered output are dropped and the encoding returns to
                ' UTF-8, so the page renders normally with the message in MSG_STR.
                Response.ClearHeaders()
                Response.ContentEncoding = System.Text.Encoding.UTF8
                Response.ClearContent()
                MSG_STR.Value = ex.Message
                MSG_KBN.Value = "1"                                 'Utility.vb WEB_MsgBox1
            End Try
        End If
        ' The download branch has already cleared 処理, so this branch runs only on the postback
        ' after CSVFILE_NAME_SET set 出力処理. Any other value is simply cleared.
        If 処理.Value = "出力処理" Then
            処理.Value = ""
            CSV出力処理(Mn.複保F, 様式名称.Value)
            Me.実行中.Hide()
        Else

            処理.Value = ""
        End If

    End Sub

    ''' <summary>
    ''' Connects, creates a per-request folder, and picks a routine by the form code in 様式, passing
    ''' the target path, year, prefecture, insurer and a four-character report code. Codes 7113 to
    ''' 711A reuse the JY070112 routines and differ only in that code, and the F1 variants take no
    ''' 複数保険者. An unknown form code matches no Case, so JISCNT stays 0 and the no-data message
    ''' appears.
    ''' </summary>
    Private Function CSV出力処理(ByVal 複数保険者 As Integer, ByVal 様式名 As String) As Boolean

        CSV出力処理 = False

        Dim bRet As Boolean

        Dim wﾈﾝﾄﾞ As String = ""
        Dim wTCD As String = ""
        Dim wHCD As String = ""
        Dim fc As New FPDCLASSjcsv


        Dim wDB_OPEN As Boolean = False
        Dim wTRANSACTION As Boolean = False

        wﾈﾝﾄﾞ = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
        wTCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        wHCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        Dim wWorkPath As String = System.Configuration.ConfigurationManager.AppSettings("WorkPath")
        ' The folder name is OUT_, the prefecture and insurer codes joined with no separator, an
        ' underscore, the date as yyyyMMdd, another underscore, then HHmmss and three-digit
        ' milliseconds. For example, TCD 13 and HCD 1234 give a name starting OUT_131234_.
        Dim pUser As String = "OUT_" & wTCD & wHCD & "_" & DateTime.Now.ToString("yyyyMMdd") & "_" & DateTime.Now.ToString("HHmmss") & DateTime.Now.Millisecond.ToString("000")

        Try

            'DB接続
            fc.DBJ.Connect()
            wDB_OPEN = True

            ' CreateDirectory also creates any missing parent folders and does nothing if the
            ' folder already exists.
            System.IO.Directory.CreateDirectory(wWorkPath & "\" & pUser)     'Download用ユーザ毎フォルダの作成

            ' JISCNT is zeroed before the call so that the check after the Select reflects only
            ' this export.
            fc.JISCNT = 0

            ' A CSV.Value containing .. or a rooted path that would land outside the new folder
            ' returns False before any export, without setting a message.
            If Not IsInsideFolder(wWorkPath & "\" & pUser, wWorkPath & "\" & pUser & "\" & CSV.Value) Then
                Return False
            End If

            '県･保険者･事業所･請求年月の指定でCSVファイルを読み込み、印字位置クラスへセットする
            '県･保険者･事業所の存在チェック
            '事業所情報D
            Select Case 様式.Value
                Case "JY070111F1"
                    fc.JY070111F1CV(wWorkPath & "\" & pUser & "\" & CSV.Value, wﾈﾝﾄﾞ, wTCD, wHCD, "7111")

                Case "JY070111"
                    fc.JY070111CV(複数保険者, wWorkPath & "\" & pUser & "\" & CSV.Value, wﾈﾝﾄﾞ, wTCD, wHCD, "7111")

                Case "JY070112F1"
                    fc.JY070112F1CV(wWorkPath & "\" & pUser & "\" & CSV.Value, wﾈﾝﾄﾞ, wTCD, wHCD, "7112")

                Case "JY070112"
                    fc.JY070112CV(複数保険者, wWorkPath & "\" & pUser & "\" & CSV.Value, wﾈﾝﾄﾞ, wTCD, wHCD, "7112")

                Case "JY070113F1"
                    fc.JY070112F1CV(wWorkPath & "\" & pUser & "\" & CSV.Value, wﾈﾝﾄﾞ, wTCD, wHCD, "7113")

                Case "JY070113"
                    fc.JY070112CV(複数保険者, wWorkPath & "\" & pUser & "\" & CSV.Value, wﾈﾝﾄﾞ, wTCD, wHCD, "7113")

                Case "JY070114F1"
                    fc.JY070112F1CV(wWorkPath & "\" & pUser & "\" & CSV.Value, wﾈﾝﾄﾞ, wTCD, wHCD, "7114")

                Case "JY070114"
                    fc.JY070112CV(複数保険者, wWorkPath & "\" & pUser & "\" & CSV.Value, wﾈﾝﾄﾞ, wTCD, wHCD, "7114")


                Case "JY070115F1"
                    fc.JY070112F1CV(wWorkPath & "\" & pUser & "\" & CSV.Value, wﾈﾝﾄﾞ, wTCD, wHCD, "7115")

                Case "JY070115"
                    fc.JY070112CV(複数保険者, wWorkPath & "\" & pUser & "\" & CSV.Value, wﾈﾝﾄﾞ, wTCD, wHCD, "7115")

                Case "JY070116F1"
                    fc.JY070112F1CV(wWorkPath & "\" & pUser & "\" & CSV.Value, wﾈﾝﾄﾞ, wTCD, wHCD, "7116")

                Case "JY070116"
                    fc.JY070112CV(複数保険者, wWorkPath & "\" & pUser & "\" & CSV.Value, wﾈﾝﾄﾞ, wTCD, wHCD, "7116")

                Case "JY070117F1"
                    fc.JY070112F1CV(wWorkPath & "\" & pUser & "\" & CSV.Value, wﾈﾝﾄﾞ, wTCD, wHCD, "7117")

                Case "JY070117"
                    fc.JY070112CV(複数保険者, wWorkPath & "\" & pUser & "\" & CSV.Value, wﾈﾝﾄﾞ, wTCD, wHCD, "7117")

                Case "JY070118F1"
                    fc.JY070112F1CV(wWorkPath & "\" & pUser & "\" & CSV.Value, wﾈﾝﾄﾞ, wTCD, wHCD, "7118")

                Case "JY070118"
                    fc.JY070112CV(複数保険者, wWorkPath & "\" & pUser & "\" & CSV.Value, wﾈﾝﾄﾞ, wTCD, wHCD, "7118")

                Case "JY070119F1"
                    fc.JY070112F1CV(wWorkPath & "\" & pUser & "\" & CSV.Value, wﾈﾝﾄﾞ, wTCD, wHCD, "7119")

                Case "JY070119"
                    fc.JY070112CV(複数保険者, wWorkPath & "\" & pUser & "\" & CSV.Value, wﾈﾝﾄﾞ, wTCD, wHCD, "7119")

                Case "JY07011AF1"
                    fc.JY070112F1CV(wWorkPath & "\" & pUser & "\" & CSV.Value, wﾈﾝﾄﾞ, wTCD, wHCD, "711A")

                Case "JY07011A"
                    fc.JY070112CV(複数保険者, wWorkPath & "\" & pUser & "\" & CSV.Value, wﾈﾝﾄﾞ, wTCD, wHCD, "711A")

            End Select

            '指定されたデータがまったく存在しない場合
            If fc.JISCNT = 0 Then

                MSG_STR.Value = "出力対象のデータが有りませんでした。"     'ダウンロード対象
                MSG_KBN.Value = "1"                                 'Utility.vb WEB_MsgBox1
                Return False

            End If

            ' The download name is the bare file name, while the full path goes to DWPATH and to
            ' the session key that Button3_Click compares against.
            DWNAME.Value = CSV.Value
            DWPATH.Value = wWorkPath & "\" & pUser & "\" & CSV.Value
            Session.Item("JMENU1_K711_DWPATH") = DWPATH.Value
            処理.Value = "ダウンロード"

            cm.Log_Put(userid.Value, wﾈﾝﾄﾞ, wﾈﾝﾄﾞ, HNM.Text, "実績報告", "ＣＳＶ出力処理　" & 様式名 & "（正常終了）", "")

            Return True

        Catch ex As Exception

            cm.Log_Put(userid.Value, wﾈﾝﾄﾞ, wﾈﾝﾄﾞ, HNM.Text, "実績報告", "ＣＳＶ出力処理　" & 様式名 & "（失敗）", "")

            If wTRANSACTION = True Then                         'トランザクション中ならロールバック
                wTRANSACTION = False
                fc.DBJ.RollbackTransaction()
            End If

            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"                                 'Utility.vb WEB_MsgBox1
            Return False
        Finally
            ' The disconnect runs only if Connect succeeded, on every exit path including the
            ' early Returns.
            If wDB_OPEN = True Then
                fc.DBJ.Disconnect()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Both paths are resolved to absolute form, then a case-insensitive prefix test is applied.
    ''' The backslash added to the base keeps a sibling path such as C:\work2\a.csv from matching
    ''' the base C:\work. An empty or invalid path makes GetFullPath throw, which each caller's
    ''' Catch handles.
    ''' </summary>
    Private Function IsInsideFolder(ByVal pBase As String, ByVal pPath As String) As Boolean
        Dim wBase As String = System.IO.Path.GetFullPath(pBase & "\")
        Dim wFull As String = System.IO.Path.GetFullPath(pPath)
        Return wFull.StartsWith(wBase, System.StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Sets the label to red 未報告 first, then looks for the newest successful prefecture-report log
    ''' entry for the current year. If one exists, the label shows 事前提出 (when gJizen = 1) or 本提出
    ''' with that date as yyyy/MM/dd in black. On any error it alerts and returns False, leaving the
    ''' red default.
    ''' </summary>
    Private Function 県報告状態() As Boolean

        県報告状態 = False

        'データクラスのインスタンス作成（DB接続）
        Dim dbsub As New OdbcDbIf

        Dim bRet As Boolean = False
        Dim sql As String = ""
        Dim rd As OdbcDataReader = Nothing

        Dim sDate As String = ""

        Try

            lbl報告.Text = "未報告"
            lbl報告.Style("color") = "#FF0000"

            'ログ情報DBよりデータを取得
            dbsub.Connect()
            bRet = True

            'Sql文作成

            sql = ""
            sql += "SELECT 日付 FROM log情報"
            sql += " WHERE 業務     = '実績報告'"
            sql += "   AND NENDO    = '" & gﾈﾝﾄﾞ & "'"
            sql += "   AND 動作内容 = '県への報告（成功）'"
            ' Descending date order makes the single row read below the latest report.
            sql += " ORDER BY 日付 DESC"

            rd = dbsub.ExecuteSql2(sql, -1)

            If rd.HasRows Then
                rd.Read()
                sDate = rd("日付")
            End If

            If sDate <> "" Then

                If gJizen = 1 Then
                    lbl報告.Text = "事前提出報告済 " & Date.Parse(sDate).ToString("yyyy/MM/dd")
                Else
                    lbl報告.Text = "本提出報告済 " & Date.Parse(sDate).ToString("yyyy/MM/dd")
                End If
                lbl報告.Style("color") = "#000000"
            End If

            rd.Dispose()

            Return True

        Catch ex As Exception
            JMsgBox("県報告状態 ", ex.Message)
        Finally
            ' The connection is closed only when Connect succeeded.
            If bRet = True Then
                dbsub.Disconnect()
                dbsub.Dispose()
            End If
        End Try

    End Function

    ''' <summary>
    ''' A single handler serves every SEL box: any checked box makes the button caption 選択処理, and
    ''' none checked makes it 一括処理.
    ''' </summary>
    Private Sub SEL_CheckedChanged(sender As Object, e As EventArgs) Handles _
        SEL_017.CheckedChanged, SEL_018.CheckedChanged, SEL_019.CheckedChanged, SEL_020.CheckedChanged,
        SEL_021.CheckedChanged, SEL_022.CheckedChanged, SEL_023.CheckedChanged, SEL_024.CheckedChanged,
        SEL_025.CheckedChanged, SEL_026.CheckedChanged, SEL_027.CheckedChanged, SEL_028.CheckedChanged,
        SEL_193.CheckedChanged, SEL_194.CheckedChanged, SEL_195.CheckedChanged, SEL_196.CheckedChanged,
        SEL_197.CheckedChanged, SEL_198.CheckedChanged,
        SEL_238.CheckedChanged, SEL_239.CheckedChanged

        If SelStatus() = True Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If

    End Sub

    ''' <summary>
    ''' 選択処理の使用可否（True:選択処理、False:一括処理)
    ''' </summary>
    Private Function SelStatus() As Boolean

        ' Walks SEL_001 up to SEL_ numbered 選択数, skipping numbers that have no control, and
        ' returns True at the first checked box. For example, if only SEL_193 is checked, it
        ' returns at i = 193; if none is checked, the False default stands.
        SelStatus = False

        For i As Integer = 1 To 選択数

            If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing Then
                If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = True Then
                    Return True
                End If
            End If

        Next i

    End Function

    ''' <summary>
    ''' Fills Psel.Sel(1..選択数) with 1/0 flags and stores the result in Session("PriSel"); element 0
    ''' is never written. If wSel is 5, Sel(5) = 1 and every other flag is 0; a wSel above 選択数
    ''' leaves all flags 0, and a number with no checkbox counts as 0 in the 999 mode.
    ''' </summary>
    Private Sub PriSelSet(ByVal wSel As Integer)
        '
        ' Sel(999)          ' 0:全て選択   999:画面状態  それ以外:個別選択
        '
        If wSel = 0 Then
            For i As Integer = 1 To 選択数
                ' Growing the array to i on each pass leaves its upper bound at 選択数 once the loop
                ' ends, while Preserve keeps the flags already set.
                ReDim Preserve Psel.Sel(i)
                Psel.Sel(i) = 1
            Next i
        ElseIf wSel = 999 Then
            For i As Integer = 1 To 選択数
                ReDim Preserve Psel.Sel(i)
                If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing Then
                    If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = True Then
                        Psel.Sel(i) = 1
                    Else
                        Psel.Sel(i) = 0
                    End If
                Else
                    Psel.Sel(i) = 0
                End If
            Next i
        Else
            For i As Integer = 1 To 選択数
                ReDim Preserve Psel.Sel(i)
                If i = wSel Then
                    Psel.Sel(i) = 1
                Else
                    Psel.Sel(i) = 0
                End If
            Next i
        End If

        Session("PriSel") = Psel

    End Sub

    ''' <summary>
    ''' Reads TALBETRA_YM from KLSYSLOCK for this prefecture and the user's insurer, appends /01/01,
    ''' and locks (returns 1) when that date is on or after gﾈﾝﾄﾞ. A value Y therefore locks any
    ''' gﾈﾝﾄﾞ up to 1 January of Y. No row, a null or an unparsable value all give 0, and an
    ''' exception gives 1. Each outcome is mirrored in pm.gLock and saved to Session("Param").
    ''' </summary>
    Protected Function SysLock_Get() As Integer

        'データクラスのインスタンス作成（DB接続）
        Dim odbc As New OdbcDbIf

        Dim rd As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim wLok As String = ""

        SysLock_Get = 0         '0:処理OK 1:ロック
        pm.gLock = 0

        Try

            '県税のロック取得
            '完了日と比較
            odbc.ConnectKyo()

            sql = ""
            sql += " select"
            sql += " TALBETRA_YM"
            sql += " from KLSYSLOCK"
            sql += " where TALBETRA = 1"
            sql += "   and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ' Single quotes in the user id are doubled so the id stays one SQL string literal.
            sql += "   and HCD = (select HCD from KLUSER where ID = '" & Replace(guserid, "'", "''") & "')"
            sql += ";"

            rd = odbc.ExecuteSql2(sql, -1)

            If rd.HasRows Then
                rd.Read()

                If IsDBNull(rd("TALBETRA_YM")) = False Then
                    wLok = rd("TALBETRA_YM") & "/01/01"
                Else
                    wLok = ""
                End If

                ' IsDate rejects an empty or malformed value, which is then treated as unlocked.
                If IsDate(wLok) = False Then        '完了日が取得できない→処理OK

                    SysLock_Get = 0
                    pm.gLock = 0

                ElseIf Date.Parse(wLok) >= gﾈﾝﾄﾞ Then

                    SysLock_Get = 1
                    pm.gLock = 1

                Else                                '完了データ≠現在処理中年度→処理OK

                    SysLock_Get = 0
                    pm.gLock = 0

                End If

            Else                    'データ無し→0

                SysLock_Get = 0
                pm.gLock = 0

            End If

            Session("Param") = pm

            Return SysLock_Get

        Catch ex As Exception

            ' Errors count as locked, and the value is still saved to the session before the
            ' alert.
            SysLock_Get = 1
            pm.gLock = 1
            Session("Param") = pm
            JMsgBox("SysLock_Get ", ex.Message)
            Exit Function

        Finally

            If rd IsNot Nothing Then rd.Dispose()
            odbc.Dispose()
            odbc.Disconnect()

        End Try

    End Function

End Class
