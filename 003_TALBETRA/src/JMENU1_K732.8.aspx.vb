' Lets the user pick a report form, export it as a CSV file and download it, and also shows the
' report status and the system lock state. The export takes two postbacks through Button3_Click,
' driven by the hidden 処理 field. CSVFILE_NAME_SET stores the form id, file name and title and sets
' 処理 to "出力処理". The first postback runs CSV出力処理, which writes the file under WorkPath, saves its
' path in hidden fields and in Session, and sets 処理 to "ダウンロード". The next postback streams that
' file back. 終了_Click saves the menu flags to Session("JMENU1") and redirects.
Imports System.IO
Imports System.Web
Imports System.Web.UI
Imports VB = Microsoft.VisualBasic
Imports System.Drawing

Partial Public Class JMENU1_K732
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Menu flags kept in Session("JMENU1"); 終了_Click sets 処理F, 複保F and 再設F before storing the
    ''' structure.
    ''' </summary>
    Private Structure MenuF
        Dim 処理F As Integer '0:次画面へ(Default)、1:処理選択画面へ
        Dim 県計F As Integer '0:保険者、1:県計
        Dim 複保F As Integer '0:単一保険者、1:複数保険者(Default)
        Dim 継続F As String '初期化時にユーザーIDを代入
        Dim 再設F As Integer '0:未、1:設定完了
        Dim 選択F() As Integer
    End Structure


    ''' <summary>
    ''' The 処理1 to 処理6 checks run in order, so if several are checked the highest number wins. If
    ''' none is checked, 処理F keeps whatever value Mn already had. 複保 always sets 複保F to 1 or 0.
    ''' </summary>
    Protected Sub 終了_Click(sender As Object, e As EventArgs) Handles 終了.Click
        Mn.再設F = 1 '再設定完了

        If 処理1.Checked = True Then
            Mn.処理F = 1
        End If
        If 処理2.Checked = True Then
            Mn.処理F = 2
        End If
        If 処理3.Checked = True Then
            Mn.処理F = 3
        End If
        If 処理4.Checked = True Then
            Mn.処理F = 4
        End If
        If 処理5.Checked = True Then
            Mn.処理F = 5
        End If
        If 処理6.Checked = True Then
            Mn.処理F = 6
        End If
        If 複保.Checked = True Then
            Mn.複保F = 1
        Else
            Mn.複保F = 0
        End If

        ' Must be stored before redirecting, because Response.Redirect ends the request and
        ' nothing after it runs.
        Session("JMENU1") = Mn

        ' An empty gmenu1 falls back to JMENU1.aspx; otherwise the user returns to the page named
        ' in gmenu1.
        If gmenu1 = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu1)
        End If

    End Sub

    ''' <summary>
    ''' Opens pName in a new browser window when the page loads. The script key is the empty string,
    ''' so a second call in the same request with the same type and key is ignored by ScriptManager.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim script As String = "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750');"
        ScriptManager.RegisterStartupScript(Me, Me.GetType, "", script, True)
    End Sub

    ''' <summary>
    ''' Removes CR, LF and both quote characters from pMsg2 so it cannot end the JavaScript string
    ''' early; for example "can't" becomes "cant". pMsg1 is inserted unchanged and also serves as
    ''' the script key, so repeating the same pMsg1 in one request shows only the first alert.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        Dim script As String = "alert('" & pMsg1 & "\n" & pMsg2 & "');"
        ScriptManager.RegisterStartupScript(Me, Me.GetType, pMsg1, script, True)
    End Sub

    ''' <summary>
    ''' Cleans pMsg2 the same way as JMsgBox, but registers a client script block with the fixed key
    ''' "Mess1". Only one such alert can appear per request, and it is emitted near the top of the
    ''' form instead of at load time.
    ''' </summary>
    Private Sub JMsgBox2(ByVal pMsg1 As String, ByVal pMsg2 As String)

        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub

    ''' <summary>
    ''' Prepares an export and does not write any file. It copies the session globals and the
    ''' insurer name into hidden fields, then stores the form id, file name and title. Setting 処理 to
    ''' "出力処理" is what makes the next Button3_Click run CSV出力処理.
    ''' </summary>
    Private Function CSVFILE_NAME_SET(ByVal 複数様式 As String, ByVal SET表識別 As String, ByVal 様式名 As String, ByVal ファイル名 As String) As Boolean
        ' CSVファイル名を取得

        Dim db As New OdbcDbIf
        Dim Connected As Boolean = False
        Dim 様式 As String = ""
        Dim 様式名称 As String = ""

        CSVFILE_NAME_SET = False

        userid.Value = guserid
        menu.Value = gmenu
        年度_SV.Value = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
        TCD_SV.Value = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        HCD_SV.Value = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' Looks up the insurer name in 保険者マスタ by the current prefecture and insurer numbers.
        HNM_SV.Value = cm.Refer("保険者マスタ", "HNM", "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " AND HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

        Try
            Connected = True
            様式名称 = 様式名
            様式 = ファイル名
            Me.様式.Value = SET表識別
            CSV.Value = 様式
            Me.様式名称.Value = 様式名称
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
    ''' Dispatches on the hidden 処理 value. "ダウンロード" sends the file built earlier and "出力処理" builds
    ''' it. Any other value is simply cleared.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If 処理.Value = "ダウンロード" Then
            処理.Value = ""
            Dim fn As String
            Dim ffn As String

            fn = DWNAME.Value
            ffn = DWPATH.Value
            Try
                ' The fields are cleared before the check so a repeated postback cannot resend the
                ' same file.
                DWNAME.Value = ""
                DWPATH.Value = ""
                ' The file is sent only if the posted path equals the one CSV出力処理 saved in Session
                ' and also resolves inside WorkPath. Otherwise the request finishes with no
                ' download and no message.
                If String.Equals(ffn, CType(Session.Item("JMENU1_K732_DWPATH"), String)) AndAlso IsInWorkPath(ffn) Then
                    With System.Web.HttpContext.Current.Response
                        .Clear()
                        .Buffer = True
                        .ContentType = "application/octet-stream"
                        .ContentEncoding = System.Text.Encoding.GetEncoding("shift_jis")
                        ' The name is URL-encoded so Japanese file names survive in the header.
                        .AddHeader("content-disposition", "attachment; filename=" + HttpUtility.UrlEncode(fn))
                        .TransmitFile(ffn)
                        .Flush()
                        ' Suppresses the rest of the output after the flush so the page markup is
                        ' not appended to the file body.
                        .SuppressContent = True
                    End With
                End If
            Catch ex As Exception
                ' On failure the headers and encoding are reset so the normal page renders with
                ' the error in MSG_STR/MSG_KBN.
                System.Web.HttpContext.Current.Response.ClearHeaders()
                System.Web.HttpContext.Current.Response.ContentEncoding = System.Text.Encoding.UTF8
                MSG_STR.Value = ex.Message
                MSG_KBN.Value = "1"
            End Try
        End If

        ' After the download branch this sees "" and only falls to the clearing branch. 実行中 is
        ' hidden once generation returns, whether it succeeded or failed.
        If 処理.Value = "出力処理" Then
            処理.Value = ""
            ' ファイル出力処理
            CSV出力処理(Mn.複保F, Me.様式名称.Value)
            実行中.Hide()
        Else
            処理.Value = ""
        End If

    End Sub

    ''' <summary>
    ''' Both paths go through GetFullPath so ".." segments are resolved before comparing. The
    ''' trailing "\" stops a sibling folder from matching. For example, with WorkPath C:\work, the
    ''' path C:\work\..\x.csv becomes C:\x.csv and fails, and C:\work2\a.csv fails as well. The
    ''' comparison ignores case.
    ''' </summary>
    Private Function IsInWorkPath(ByVal pPath As String) As Boolean
        Dim baseDir As String = Path.GetFullPath(System.Configuration.ConfigurationManager.AppSettings("WorkPath") & "\")
        Dim fullPath As String = Path.GetFullPath(pPath)
        Return fullPath.StartsWith(baseDir, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Connects, creates a fresh folder under WorkPath, and writes the CSV for the form id held in
    ''' 様式. On success it stores the download target and sets 処理 to "ダウンロード". Every outcome is
    ''' logged through cm.Log_Put, and the reason for a failure goes to MSG_STR/MSG_KBN.
    ''' </summary>
    Private Function CSV出力処理(ByVal 複数保険者 As Integer, ByVal 様式名 As String) As Boolean
        CSV出力処理 = False

        Dim 年度 As String = ""
        Dim 都道府県 As String = ""
        Dim 保険者 As String = ""

        Dim CSVDir As String
        Dim CSVFile As String

        Dim fs As New FPDCLASSjcsv
        Dim Connected As Boolean = False
        Dim TransactionFlg As Boolean = False

        '年度、都道府県、保険者設定
        年度 = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
        都道府県 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        保険者 = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()

        CSVDir = System.Configuration.ConfigurationManager.AppSettings("WorkPath")
        ' Folder name is OUT_ + prefecture + insurer + _yyyyMMdd_HHmmss + 3-digit milliseconds.
        ' For example, prefecture 1 and insurer 23 give OUT_123_ followed by the date and time.
        ' The milliseconds keep two exports in the same second apart.
        CSVFile = "OUT_" & 都道府県 & 保険者 & "_" & Date.Now.ToString("yyyyMMdd") & "_" & Date.Now.ToString("HHmmss") & Date.Now.Millisecond.ToString("000")

        Try

            fs.DBJ.Connect("kokuho", "kokuho", "kokuho", -1)
            Connected = True

            '作業フォルダ生成
            Directory.CreateDirectory(CSVDir & "\" & CSVFile)

            fs.JISCNT = 0
            ' Keeps only the file-name part of the posted value, so the output always lands inside
            ' the new folder.
            CSV.Value = Path.GetFileName(CSV.Value)

            ' Each form has a plain id and an F1 id. F1 ids call JY070321F1CV without the
            ' multi-insurer flag, and plain ids call JY070321CV with it. The code passed is the
            ' id's last four characters; for example JY07032AF1 and JY07032A both pass "732A". An
            ' unknown id writes nothing, so JISCNT stays 0.
            Select Case 様式.Value
                Case "JY070321F1"
                    fs.JY070321F1CV(CSVDir & "\" & CSVFile & "\" & CSV.Value, 年度, 都道府県, 保険者, "7321")
                Case "JY070321"
                    fs.JY070321CV(複数保険者, CSVDir & "\" & CSVFile & "\" & CSV.Value, 年度, 都道府県, 保険者, "7321")

                Case "JY070322F1"
                    fs.JY070321F1CV(CSVDir & "\" & CSVFile & "\" & CSV.Value, 年度, 都道府県, 保険者, "7322")
                Case "JY070322"
                    fs.JY070321CV(複数保険者, CSVDir & "\" & CSVFile & "\" & CSV.Value, 年度, 都道府県, 保険者, "7322")

                Case "JY070323F1"
                    fs.JY070321F1CV(CSVDir & "\" & CSVFile & "\" & CSV.Value, 年度, 都道府県, 保険者, "7323")
                Case "JY070323"
                    fs.JY070321CV(複数保険者, CSVDir & "\" & CSVFile & "\" & CSV.Value, 年度, 都道府県, 保険者, "7323")

                Case "JY070324F1"
                    fs.JY070321F1CV(CSVDir & "\" & CSVFile & "\" & CSV.Value, 年度, 都道府県, 保険者, "7324")
                Case "JY070324"
                    fs.JY070321CV(複数保険者, CSVDir & "\" & CSVFile & "\" & CSV.Value, 年度, 都道府県, 保険者, "7324")

                Case "JY070325F1"
                    fs.JY070321F1CV(CSVDir & "\" & CSVFile & "\" & CSV.Value, 年度, 都道府県, 保険者, "7325")
                Case "JY070325"
                    fs.JY070321CV(複数保険者, CSVDir & "\" & CSVFile & "\" & CSV.Value, 年度, 都道府県, 保険者, "7325")

                Case "JY070326F1"
                    fs.JY070321F1CV(CSVDir & "\" & CSVFile & "\" & CSV.Value, 年度, 都道府県, 保険者, "7326")
                Case "JY070326"
                    fs.JY070321CV(複数保険者, CSVDir & "\" & CSVFile & "\" & CSV.Value, 年度, 都道府県, 保険者, "7326")

                Case "JY070327F1"
                    fs.JY070321F1CV(CSVDir & "\" & CSVFile & "\" & CSV.Value, 年度, 都道府県, 保険者, "7327")
                Case "JY070327"
                    fs.JY070321CV(複数保険者, CSVDir & "\" & CSVFile & "\" & CSV.Value, 年度, 都道府県, 保険者, "7327")

                Case "JY070328F1"
                    fs.JY070321F1CV(CSVDir & "\" & CSVFile & "\" & CSV.Value, 年度, 都道府県, 保険者, "7328")
                Case "JY070328"
                    fs.JY070321CV(複数保険者, CSVDir & "\" & CSVFile & "\" & CSV.Value, 年度, 都道府県, 保険者, "7328")

                Case "JY070329F1"
                    fs.JY070321F1CV(CSVDir & "\" & CSVFile & "\" & CSV.Value, 年度, 都道府県, 保険者, "7329")
                Case "JY070329"
                    fs.JY070321CV(複数保険者, CSVDir & "\" & CSVFile & "\" & CSV.Value, 年度, 都道府県, 保険者, "7329")

                Case "JY07032AF1"
                    fs.JY070321F1CV(CSVDir & "\" & CSVFile & "\" & CSV.Value, 年度, 都道府県, 保険者, "732A")
                Case "JY07032A"
                    fs.JY070321CV(複数保険者, CSVDir & "\" & CSVFile & "\" & CSV.Value, 年度, 都道府県, 保険者, "732A")

            End Select

            ' JISCNT was reset to 0 before the writer ran, and zero here is reported as "no data
            ' to output". The empty work folder is left in place.
            If fs.JISCNT = 0 Then
                MSG_STR.Value = "出力対象のデータが有りませんでした。"
                MSG_KBN.Value = "1"
                Return False
            End If

            DWNAME.Value = CSV.Value
            DWPATH.Value = CSVDir & "\" & CSVFile & "\" & CSV.Value
            ' This Session copy is what Button3_Click compares the posted DWPATH against before
            ' sending the file.
            Session.Item("JMENU1_K732_DWPATH") = DWPATH.Value
            処理.Value = "ダウンロード"

            cm.Log_Put(userid.Value, 年度, 年度, HNM.Text, "実績報告", "ＣＳＶ出力処理　" & 様式名 & "（正常終了）", "")
            Return True
        Catch ex As Exception
            cm.Log_Put(userid.Value, 年度, 年度, HNM.Text, "実績報告", "ＣＳＶ出力処理　" & 様式名 & "（失敗）", "")
            If TransactionFlg = True Then
                TransactionFlg = False
                fs.DBJ.RollbackTransaction()
            End If
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
            Return False
        Finally
            ' Disconnects only if Connect succeeded, since Connected is set right after it.
            If Connected = True Then
                fs.DBJ.Disconnect()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Shows "未報告" in red by default. If log情報 holds a successful report to the prefecture for the
    ''' current year, it shows the newest date in black instead. The prefix is "事前提出" when gJizen is
    ''' 1 and "本提出" otherwise. Returns True only when the query completes; on error an alert is
    ''' shown and the red label stays.
    ''' </summary>
    Private Function 県報告状態() As Boolean

        Dim dbKokuho As New OdbcDbIf
        Dim Connected As Boolean = False
        Dim strSQL As String = ""
        Dim objRsKokuho As System.Data.Odbc.OdbcDataReader = Nothing
        Dim work_date As String = ""

        県報告状態 = False

        Try
            lbl報告.Text = "未報告"
            lbl報告.Style("color") = "#FF0000"

            '報告済であれば、日付をタイトルバーに表示
            dbKokuho.Connect("kokuho", "kokuho", "kokuho", -1)
            Connected = True

            strSQL = ""
            strSQL = strSQL + "SELECT 日付 FROM log情報"
            strSQL = strSQL + " WHERE 業務     = '実績報告'"
            strSQL = strSQL + "   AND NENDO    = '" & gﾈﾝﾄﾞ & "'"
            strSQL = strSQL + "   AND 動作内容 = '県への報告（成功）'"
            strSQL = strSQL + " ORDER BY 日付 DESC"

            objRsKokuho = dbKokuho.ExecuteSql2(strSQL, -1)

            ' Because of ORDER BY 日付 DESC, reading only the first row gives the latest report.
            If objRsKokuho.HasRows = True Then
                objRsKokuho.Read()
                work_date = objRsKokuho("日付")
            End If

            If work_date <> "" Then
                If gJizen = 1 Then
                    lbl報告.Text = "事前提出報告済 " & Date.Parse(work_date).ToString("yyyy/MM/dd")
                Else
                    lbl報告.Text = "本提出報告済 " & Date.Parse(work_date).ToString("yyyy/MM/dd")
                End If
                lbl報告.Style("color") = "#000000"
            End If
            objRsKokuho.Dispose()

            県報告状態 = True
        Catch ex As Exception
            JMsgBox("県報告状態 ", ex.Message)
        Finally
            If objRsKokuho IsNot Nothing Then
                objRsKokuho.Dispose()
            End If
            If Connected = True Then
                dbKokuho.Disconnect()
                dbKokuho.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Shared handler for the 20 SEL_ checkboxes. The batch button reads 選択処理 while any box is
    ''' checked and 一括処理 when none is.
    ''' </summary>
    Private Sub SEL_CheckedChanged(sender As Object, e As EventArgs) _
        Handles SEL_094.CheckedChanged, SEL_095.CheckedChanged, SEL_096.CheckedChanged, _
                SEL_097.CheckedChanged, SEL_098.CheckedChanged, SEL_099.CheckedChanged, _
                SEL_100.CheckedChanged, SEL_101.CheckedChanged, SEL_102.CheckedChanged, _
                SEL_103.CheckedChanged, SEL_104.CheckedChanged, SEL_105.CheckedChanged, _
                SEL_220.CheckedChanged, SEL_221.CheckedChanged, SEL_222.CheckedChanged, _
                SEL_223.CheckedChanged, SEL_224.CheckedChanged, SEL_225.CheckedChanged, _
                SEL_247.CheckedChanged, SEL_248.CheckedChanged
        If SelStatus() = True Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If
    End Sub

    ''' <summary>
    ''' Builds names from 1 to 選択数 padded to three digits, so i = 94 gives "SEL_094". Numbers with
    ''' no such control are skipped, and the loop returns True at the first checked box.
    ''' </summary>
    Private Function SelStatus() As Boolean
        SelStatus = False
        Dim i As Integer

        For i = 1 To 選択数
            If CType(Page.FindControl("SEL_" & i.ToString("000")), System.Web.UI.WebControls.CheckBox) IsNot Nothing Then
                If CType(Page.FindControl("SEL_" & i.ToString("000")), System.Web.UI.WebControls.CheckBox).Checked = True Then
                    SelStatus = True
                    Exit For
                End If
            End If
        Next

    End Function
    ''' <summary>
    ''' Fills Psel.Sel from index 1 to 選択数 and leaves index 0 unused; ReDim Preserve grows the array
    ''' one slot per pass. wSel 0 marks every item and 999 copies the checkboxes. Any other value
    ''' marks only that index: wSel 5 gives Sel(5) = 1 and zero elsewhere, and a value outside the
    ''' range gives all zeros. The result is stored in Session("PriSel").
    ''' </summary>
    Private Sub PriSelSet(ByVal wSel As Integer)
        Dim i As Integer
        If wSel = 0 Then            'すべて選択
            For i = 1 To 選択数
                ReDim Preserve Psel.Sel(i)
                Psel.Sel(i) = 1
            Next
        ElseIf wSel = 999 Then            '複数選択
            For i = 1 To 選択数
                ReDim Preserve Psel.Sel(i)
                If CType(Page.FindControl("SEL_" & i.ToString("000")), System.Web.UI.WebControls.CheckBox) IsNot Nothing Then
                    If CType(Page.FindControl("SEL_" & i.ToString("000")), System.Web.UI.WebControls.CheckBox).Checked = True Then
                        Psel.Sel(i) = 1
                    Else
                        Psel.Sel(i) = 0
                    End If
                Else
                    Psel.Sel(i) = 0
                End If
            Next
        Else
            For i = 1 To 選択数
                ReDim Preserve Psel.Sel(i)
                If i = wSel Then
                    Psel.Sel(i) = 1
                Else
                    Psel.Sel(i) = 0
                End If
            Next
        End If
        Session("PriSel") = Psel
    End Sub

    '運用ロック表示
    Protected Function SysLock_Get() As Integer
        Dim dbj As New OdbcDbIf
        Dim rs As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim wLock As String = ""

        ' Returns 1, and sets pm.gLock to 1, when the KLSYSLOCK row for this prefecture and user's
        ' insurer has a TALBETRA_YM that, with "/01/01" appended, parses to a date on or after
        ' gﾈﾝﾄﾞ. A missing row, a NULL value or an unparsable value gives 0.
        SysLock_Get = 0
        pm.gLock = 0

        Try
            dbj.ConnectKyo("klkyo", "kokuho", "kokuho", -1)
            strSQL = ""
            strSQL = strSQL & " select"
            strSQL = strSQL & " TALBETRA_YM"
            strSQL = strSQL & " from KLSYSLOCK"
            strSQL = strSQL & " where TALBETRA = 1"
            strSQL = strSQL & "   and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ' Single quotes in the user ID are doubled so the ID stays inside the SQL string
            ' literal.
            strSQL = strSQL & "   and HCD = (select HCD from KLUSER where ID = '" & Replace(guserid, "'", "''") & "')"
            strSQL = strSQL & ";"

            rs = dbj.ExecuteSql2(strSQL, -1)

            If rs.HasRows = True Then
                rs.Read()
                If Not IsDBNull(rs("TALBETRA_YM")) Then
                    wLock = rs("TALBETRA_YM") & "/01/01"
                Else
                    wLock = ""
                End If

                If IsDate(wLock) = False Then
                    SysLock_Get = 0
                    pm.gLock = 0
                Else
                    If Date.Parse(wLock) >= gﾈﾝﾄﾞ Then
                        SysLock_Get = 1   'ロック中は　１:ロック
                        pm.gLock = 1
                    Else
                        SysLock_Get = 0   'ロック中は　１:ロック
                        pm.gLock = 0
                    End If
                End If
            Else
                SysLock_Get = 0   'ロック中は　１:ロック
                pm.gLock = 0
            End If

            Session("Param") = pm

        Catch ex As Exception
            ' Any error counts as locked, and the locked state is still saved to Session("Param").
            SysLock_Get = 1
            pm.gLock = 1
            Session("Param") = pm
            JMsgBox("SysLock_Get ", ex.Message)
        Finally
            If rs IsNot Nothing Then rs.Dispose()
            dbj.Dispose()
            dbj.Disconnect()
        End Try
    End Function

End Class
