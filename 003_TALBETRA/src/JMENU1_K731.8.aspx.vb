' Code-behind for a web page that writes a selected report form to a CSV file and hands it to the
' browser in two postbacks. CSVFILE_NAME_SET stores the form id, file name and title in hidden
' fields and sets 処理 to "出力処理". Button3_Click then runs CSV出力処理. That call writes the file into a
' fresh folder under the WorkPath setting. It records the path in the hidden fields and in the
' session, and sets 処理 to "ダウンロード". The next Button3_Click streams the file only if the posted
' path matches the session copy and lies under WorkPath. Other members show the report status,
' track checkbox selections into the session and read a lock flag.
Imports System.IO
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports AjaxControlToolkit
Imports FpdClassjCSV
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html


Partial Public Class JMENU1_K731
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Flag set kept in the session. 選択F has no bounds until something assigns it with ReDim.
    ''' </summary>
    Private Structure MenuF
        Dim 処理F As Integer
        Dim 県計F As Integer
        Dim 複保F As Integer
        Dim 継続F As String
        Dim 再設F As Integer
        Dim 選択F() As Integer

    End Structure


    Protected Sub 終了_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 終了.Click
        Mn.再設F = 1
        ' Each If overwrites 処理F, so the last checked option of 1–6 wins. If none is checked, the
        ' field keeps its earlier value.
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

        ' The flags are saved under session key "JMENU1" before redirecting. The redirect goes to
        ' gmenu1 when it is non-empty, otherwise to JMENU1.aspx.
        Session("JMENU1") = Mn
        If gmenu1 = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu1)
        End If
    End Sub

    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' The script key is the empty string. A second call with the same type and key in one
        ' request is ignored by ScriptManager, so only the first window opens.
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "", "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750');", True)
    End Sub

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' CR, LF and both quote characters are removed from the detail text so it cannot end the
        ' single-quoted JavaScript string early. The title is used as the script key, so different
        ' titles give separate alerts.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), pMsg1, "alert('" & pMsg1 & "\n" & pMsg2 & "');", True)
    End Sub
    Private Sub JMsgBox2(ByVal pMsg1 As String, ByVal pMsg2 As String)
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' Uses the fixed key "Mess1", so only one such alert is registered per page request.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

    ''' <summary>
    ''' Copies session-level values and the chosen form details into hidden fields. Returns True
    ''' unless an assignment throws, in which case the message goes to MSG_STR with MSG_KBN "1".
    ''' </summary>
    Private Function CSVFILE_NAME_SET(ByVal 複数様式 As String, ByVal SET表識別 As String, ByVal 様式名 As String, ByVal ファイル名 As String) As Boolean
        Dim cn As New OdbcDbIf
        Dim hFLG As Boolean = False
        Dim hFILE As String = ""
        Dim hFNM As String = ""


        CSVFILE_NAME_SET = False

        userid.Value = guserid
        menu.Value = gmenu
        '年度・都道府県
        年度_SV.Value = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
        TCD_SV.Value = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        HCD_SV.Value = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        HNM_SV.Value = cm.Refer("保険者マスタ", "HNM", "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " AND HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

        Try
            hFLG = True

            hFNM = 様式名
            hFILE = ファイル名

            様式.Value = SET表識別
            CSV.Value = hFILE
            様式名称.Value = hFNM
            処理.Value = "出力処理"
            ' Setting 処理 to "出力処理" is what makes the next Button3_Click call CSV出力処理.
            CSVFILE_NAME_SET = True

        Catch ex As Exception
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
            CSVFILE_NAME_SET = False
        Finally

        End Try


    End Function

    Private Sub Button3_Click(sender As Object, e As System.EventArgs) Handles Button3.Click

        ' Handles two states held in 処理: "ダウンロード" sends a finished file, "出力処理" builds one. Any
        ' other value is just cleared.
        If 処理.Value = "ダウンロード" Then

            '出力処理ファイルダウンロード
            処理.Value = ""
            ' The path and name are copied and the hidden fields are cleared first. A repeated
            ' postback therefore finds nothing to send.
            Dim hDLNAME As String = DWNAME.Value
            Dim hDLPATH As String = DWPATH.Value

            Try
                DWNAME.Value = ""
                DWPATH.Value = ""

                ' The posted path must resolve inside WorkPath and equal the path CSV出力処理 put in
                ' the session. Otherwise the method returns without sending anything.
                If Not IsInFolder(System.Configuration.ConfigurationManager.AppSettings("WorkPath"), hDLPATH) OrElse Not String.Equals(hDLPATH, CType(Session.Item("JMENU1_K731_DWPATH"), String)) Then
                    Return
                End If

                With HttpContext.Current.Response
                    .Clear()
                    .Buffer = True
                    .ContentType = "application/octet-stream"
                    ' The file is sent as a binary attachment with Shift_JIS encoding. The name is
                    ' URL-encoded so Japanese file names survive the header. TransmitFile writes
                    ' the file without loading it into memory.
                    .ContentEncoding = System.Text.Encoding.GetEncoding("shift_jis")
                    .AddHeader("content-disposition", "attachment; filename=" + System.Web.HttpUtility.UrlEncode(hDLNAME))
                    .TransmitFile(hDLPATH)
                    .Flush()

                    ' Context.Response.End() で終了すると、元に戻す処理が正常に行われないため、
                    ' SuppressContent と EndRequest へ変更（2012/08/06）
                    .SuppressContent = True
                End With

            Catch ex As Exception
                ' On failure the pending headers are dropped and UTF-8 is restored, so the page
                ' can show the error through MSG_STR and MSG_KBN.
                HttpContext.Current.Response.ClearHeaders()
                HttpContext.Current.Response.ContentEncoding = System.Text.Encoding.UTF8
                MSG_STR.Value = ex.Message
                MSG_KBN.Value = "1"
            End Try

        End If

        If 処理.Value = "出力処理" Then
            処理.Value = ""

            ' Passes the 複保F flag set in 終了_Click and the title saved by CSVFILE_NAME_SET.
            CSV出力処理(Mn.複保F, 様式名称.Value)
            実行中.Hide()

            Return
        End If

        処理.Value = ""

    End Sub


    ''' <summary>
    ''' Writes one form to CSV and prepares the download state. Returns True only when at least one
    ''' row was output.
    ''' </summary>
    Private Function CSV出力処理(ByVal 複数保険者 As Integer, ByVal 様式名 As String) As Boolean

        Dim hNendo As String = ""
        Dim hTCode As String = ""
        Dim hHCode As String = ""
        Dim jCSV As New FPDCLASSjcsv
        Dim OpenFlg As Boolean = False
        Dim BeginFlg As Boolean = False

        CSV出力処理 = False

        hNendo = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
        hTCode = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        hHCode = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()

        Dim hWorkPath As String = System.Configuration.ConfigurationManager.AppSettings("WorkPath")
        ' Each run gets its own folder. For example, prefecture 13 and insurer 101 give
        ' "OUT_13101_" followed by the date, the HHmmss time and three-digit milliseconds.
        Dim hFOLDER As String = "OUT_" & hTCode & hHCode & "_" & Date.Now.ToString("yyyyMMdd") & "_" & Date.Now.ToString("HHmmss") & Date.Now.Millisecond.ToString("000")

        Try

            jCSV.DBJ.Connect("kokuho", "kokuho", "kokuho", -1)
            ' OpenFlg lets Finally disconnect only after Connect has succeeded.
            OpenFlg = True

            ' CSV.Value comes from a hidden field. A name such as "..\x.csv" resolves outside the
            ' new folder, so IsInFolder returns False and the ArgumentException is raised before
            ' any folder is created.
            If Not IsInFolder(hWorkPath & "\" & hFOLDER, hWorkPath & "\" & hFOLDER & "\" & CSV.Value) Then
                Throw New ArgumentException("ファイル名が正しくありません。")
            End If

            System.IO.Directory.CreateDirectory(hWorkPath & "\" & hFOLDER)

            ' JISCNT is reset so the check after the Select reflects only this call.
            jCSV.JISCNT = 0

            ' Form ids ending in F1 go to JY070311F1CV without the multi-insurer flag. The others
            ' go to JY070311CV with it. The last argument is the id's 4th to 7th characters, for
            ' example "JY07031A" gives "731A". An unlisted id calls nothing, so JISCNT stays 0 and
            ' the "no data" message is shown.
            Select Case 様式.Value
                Case "JY070311F1" '国保47
                    Call jCSV.JY070311F1CV(hWorkPath & "\" & hFOLDER & "\" & CSV.Value, hNendo, hTCode, hHCode, "7311")
                Case "JY070311" '国保47
                    Call jCSV.JY070311CV(複数保険者, hWorkPath & "\" & hFOLDER & "\" & CSV.Value, hNendo, hTCode, hHCode, "7311")
                Case "JY070312F1" '国保47
                    Call jCSV.JY070311F1CV(hWorkPath & "\" & hFOLDER & "\" & CSV.Value, hNendo, hTCode, hHCode, "7312")
                Case "JY070312" '国保47
                    Call jCSV.JY070311CV(複数保険者, hWorkPath & "\" & hFOLDER & "\" & CSV.Value, hNendo, hTCode, hHCode, "7312")
                Case "JY070313F1" '国保47
                    Call jCSV.JY070311F1CV(hWorkPath & "\" & hFOLDER & "\" & CSV.Value, hNendo, hTCode, hHCode, "7313")
                Case "JY070313" '国保47
                    Call jCSV.JY070311CV(複数保険者, hWorkPath & "\" & hFOLDER & "\" & CSV.Value, hNendo, hTCode, hHCode, "7313")
                Case "JY070314F1" '国保47
                    Call jCSV.JY070311F1CV(hWorkPath & "\" & hFOLDER & "\" & CSV.Value, hNendo, hTCode, hHCode, "7314")
                Case "JY070314" '国保47
                    Call jCSV.JY070311CV(複数保険者, hWorkPath & "\" & hFOLDER & "\" & CSV.Value, hNendo, hTCode, hHCode, "7314")
                Case "JY070315F1" '国保47
                    Call jCSV.JY070311F1CV(hWorkPath & "\" & hFOLDER & "\" & CSV.Value, hNendo, hTCode, hHCode, "7315")
                Case "JY070315" '国保47
                    Call jCSV.JY070311CV(複数保険者, hWorkPath & "\" & hFOLDER & "\" & CSV.Value, hNendo, hTCode, hHCode, "7315")
                Case "JY070316F1" '国保47
                    Call jCSV.JY070311F1CV(hWorkPath & "\" & hFOLDER & "\" & CSV.Value, hNendo, hTCode, hHCode, "7316")
                Case "JY070316" '国保47
                    Call jCSV.JY070311CV(複数保険者, hWorkPath & "\" & hFOLDER & "\" & CSV.Value, hNendo, hTCode, hHCode, "7316")
                Case "JY070317F1" '国保46
                    Call jCSV.JY070311F1CV(hWorkPath & "\" & hFOLDER & "\" & CSV.Value, hNendo, hTCode, hHCode, "7317")
                Case "JY070317" '国保46
                    Call jCSV.JY070311CV(複数保険者, hWorkPath & "\" & hFOLDER & "\" & CSV.Value, hNendo, hTCode, hHCode, "7317")
                Case "JY070318F1" '国保46
                    Call jCSV.JY070311F1CV(hWorkPath & "\" & hFOLDER & "\" & CSV.Value, hNendo, hTCode, hHCode, "7318")
                Case "JY070318" '国保46
                    Call jCSV.JY070311CV(複数保険者, hWorkPath & "\" & hFOLDER & "\" & CSV.Value, hNendo, hTCode, hHCode, "7318")
                Case "JY070319F1" '国保46
                    Call jCSV.JY070311F1CV(hWorkPath & "\" & hFOLDER & "\" & CSV.Value, hNendo, hTCode, hHCode, "7319")
                Case "JY070319" '国保46
                    Call jCSV.JY070311CV(複数保険者, hWorkPath & "\" & hFOLDER & "\" & CSV.Value, hNendo, hTCode, hHCode, "7319")
                Case "JY07031AF1" '国保46
                    Call jCSV.JY070311F1CV(hWorkPath & "\" & hFOLDER & "\" & CSV.Value, hNendo, hTCode, hHCode, "731A")
                Case "JY07031A" '国保46
                    Call jCSV.JY070311CV(複数保険者, hWorkPath & "\" & hFOLDER & "\" & CSV.Value, hNendo, hTCode, hHCode, "731A")
            End Select

            If jCSV.JISCNT = 0 Then
                MSG_STR.Value = "出力対象のデータが有りませんでした。"
                MSG_KBN.Value = "1"
                CSV出力処理 = False
            Else
                ' These values drive the next Button3_Click. The session copy of the path is what
                ' the download branch compares against.
                DWNAME.Value = CSV.Value
                DWPATH.Value = hWorkPath & "\" & hFOLDER & "\" & CSV.Value
                Session.Item("JMENU1_K731_DWPATH") = DWPATH.Value
                処理.Value = "ダウンロード"
                ' Success and failure are both written to the log, along with the form title.
                cm.Log_Put(userid.Value, hNendo, hNendo, HNM.Text, "実績報告", "ＣＳＶ出力処理　" & 様式名 & "（正常終了）", "")
                CSV出力処理 = True
            End If

        Catch ex As Exception
            cm.Log_Put(userid.Value, hNendo, hNendo, HNM.Text, "実績報告", "ＣＳＶ出力処理　" & 様式名 & "（失敗）", "")

            'トランザクション中ならば取り消し
            If BeginFlg Then
                BeginFlg = False
                jCSV.DBJ.RollbackTransaction()
            End If

            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
            CSV出力処理 = False
        Finally
            ' Disconnect runs on every path once the connection was opened.
            If OpenFlg = True Then
                jCSV.DBJ.Disconnect()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Appending "\" before GetFullPath makes the prefix end at a folder boundary. For example,
    ''' base C:\Work becomes "C:\Work\", which is not a prefix of "C:\Work2\a.csv", so that path is
    ''' rejected. GetFullPath also resolves ".." segments before the comparison, and the comparison
    ''' ignores case.
    ''' </summary>
    Private Function IsInFolder(ByVal pBase As String, ByVal pPath As String) As Boolean
        Dim wBase As String = System.IO.Path.GetFullPath(pBase & "\")
        Dim wPath As String = System.IO.Path.GetFullPath(pPath)
        Return wPath.StartsWith(wBase, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Sets lbl報告 from the log. It first assumes "未報告" in red, then shows the newest successful
    ''' report date in black.
    ''' </summary>
    Private Function 県報告状態() As Boolean
        Dim cn As New OdbcDbIf
        Dim OpenFlg As Boolean = False
        Dim strSQL As String = ""
        Dim drSQL As OdbcDataReader = Nothing
        Dim wDATE As String = ""

        県報告状態 = False
        Try

            lbl報告.Text = "未報告"
            lbl報告.Style("color") = "#FF0000"


            'DB接続"
            cn.Connect("kokuho", "kokuho", "kokuho", -1)
            OpenFlg = True

            strSQL = ""
            strSQL += "SELECT 日付 FROM log情報"
            strSQL += " WHERE 業務     = '実績報告'"
            strSQL += "   AND NENDO    = '" & gﾈﾝﾄﾞ & "'"
            strSQL += "   AND 動作内容 = '県への報告（成功）'"
            ' Sorting by 日付 descending means the single Read takes the latest entry.
            strSQL += " ORDER BY 日付 DESC"
            drSQL = cn.ExecuteSql2(strSQL, -1)

            If drSQL.HasRows Then
                drSQL.Read()
                wDATE = drSQL.Item("日付")
            End If

            If wDATE <> "" Then
                ' gJizen = 1 selects the "事前提出" wording. Any other value shows "本提出".
                If gJizen = 1 Then
                    lbl報告.Text = "事前提出報告済 " & Date.Parse(wDATE).ToString("yyyy/MM/dd")
                Else
                    lbl報告.Text = "本提出報告済 " & Date.Parse(wDATE).ToString("yyyy/MM/dd")
                End If
                lbl報告.Style("color") = "#000000"
            End If

            drSQL.Dispose()


            県報告状態 = True
        Catch ex As Exception
            ' Errors surface as an alert, and the method returns False. The label keeps whatever
            ' was set before the failure.
            JMsgBox("県報告状態 ", ex.Message)
        Finally
            If OpenFlg = True Then
                cn.Disconnect()
                cn.Dispose()
            End If
        End Try
    End Function

    Private Sub SEL_CheckedChanged(sender As Object, e As EventArgs) Handles SEL_080.CheckedChanged, SEL_081.CheckedChanged, SEL_082.CheckedChanged, SEL_083.CheckedChanged, SEL_084.CheckedChanged, SEL_085.CheckedChanged, SEL_086.CheckedChanged, SEL_087.CheckedChanged, SEL_088.CheckedChanged, SEL_089.CheckedChanged, SEL_090.CheckedChanged, SEL_091.CheckedChanged, SEL_214.CheckedChanged, SEL_215.CheckedChanged, SEL_216.CheckedChanged, SEL_217.CheckedChanged, SEL_218.CheckedChanged, SEL_219.CheckedChanged, SEL_245.CheckedChanged, SEL_246.CheckedChanged
        ' The button reads "選択処理" while any SEL_ checkbox is ticked, and "一括処理" otherwise.
        If SelStatus() Then
            Me.一括処理.Text = "選択処理"
        Else
            Me.一括処理.Text = "一括処理"
        End If
    End Sub
    Private Function SelStatus() As Boolean
        Dim wRtn As Boolean = False
        Dim i As Integer

        ' Looks up SEL_001 through SEL_ followed by 選択数 as three digits. Ids with no control on
        ' the page are skipped, and the loop stops at the first checked box.
        For i = 1 To 選択数
            If (CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing) Then
                If CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked Then
                    wRtn = True
                    Exit For
                End If
            End If
        Next
        Return wRtn
    End Function

    ''' <summary>
    ''' Fills Psel.Sel(1..選択数) with 1 or 0 and stores it as "PriSel" in the session. 0 selects all,
    ''' and 999 copies the checkboxes. Any other value selects only that index. For example, wSel 3
    ''' with 選択数 5 gives 0,0,1,0,0. ReDim Preserve grows the array each pass, so index 0 is never
    ''' set here.
    ''' </summary>
    Private Sub PriSelSet(ByVal wSel As Integer)

        If wSel = 0 Then
            For i As Integer = 1 To 選択数
                ReDim Preserve Psel.Sel(i)
                Psel.Sel(i) = 1
            Next
        ElseIf wSel = 999 Then
            For i As Integer = 1 To 選択数
                ReDim Preserve Psel.Sel(i)
                If CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing Then
                    If CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked Then
                        Psel.Sel(i) = 1
                    Else
                        Psel.Sel(i) = 0
                    End If
                Else
                    Psel.Sel(i) = 0
                End If
            Next
        Else
            For i As Integer = 1 To 選択数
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

    ''' <summary>
    ''' Returns 1 and sets pm.gLock to 1 when the TALBETRA_YM value for this prefecture and the
    ''' user's HCD, read as "value/01/01", is a valid date on or after gﾈﾝﾄﾞ. A missing row, a null
    ''' or an unparsable value gives 0.
    ''' </summary>
    Protected Function SysLock_Get() As Integer
        Dim cn As New OdbcDbIf
        Dim dr As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim wYear As String = ""
        SysLock_Get = 0
        pm.gLock = 0
        Try

            cn.ConnectKyo("klkyo", "kokuho", "kokuho", -1)

            sql = ""
            sql += " select"
            sql += " TALBETRA_YM"
            sql += " from KLSYSLOCK"
            sql += " where TALBETRA = 1"
            sql += "   and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ' Single quotes in the user id are doubled so they stay inside the SQL string literal.
            sql += "   and HCD = (select HCD from KLUSER where ID = '" & Replace(guserid, "'", "''") & "')"
            sql += ";"
            dr = cn.ExecuteSql2(sql, -1)
            If dr.HasRows Then
                dr.Read()
                If IsDBNull(dr.Item("TALBETRA_YM")) = False Then
                    wYear = dr.Item("TALBETRA_YM") & "/01/01"
                Else
                    wYear = ""
                End If
                If IsDate(wYear) = False Then
                    SysLock_Get = 0
                    pm.gLock = 0
                ElseIf Date.Parse(wYear) >= gﾈﾝﾄﾞ Then
                    SysLock_Get = 1
                    pm.gLock = 1
                Else
                    SysLock_Get = 0
                    pm.gLock = 0
                End If
            Else
                SysLock_Get = 0
                pm.gLock = 0
            End If
            ' pm is stored under "Param" on every path, including the error path below.
            Session("Param") = pm

        Catch ex As Exception
            ' Any exception is treated as locked, so the result is 1.
            SysLock_Get = 1
            pm.gLock = 1
            Session("Param") = pm
            JMsgBox("SysLock_Get ", ex.Message)
        Finally
            If dr IsNot Nothing Then dr.Dispose()
            cn.Dispose()
            cn.Disconnect()
        End Try
    End Function


End Class
