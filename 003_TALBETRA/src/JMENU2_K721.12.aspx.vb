' Builds a CSV report for the selected form into a fresh work folder and then serves it as a
' download on a later postback. Button3_Click sends the request to CSV出力処理 or to the download
' branch, based on the hidden field 処理. CSV出力処理 stores the output path in DWPATH and in Session,
' and sets 処理 to "ダウンロード". The download branch only transmits a file whose path matches that
' Session value and lies under the WorkPath folder. The page also handles selection checkboxes,
' records print selections in Session("PriSel"), and reads a yearly lock flag into
' Session("Param").
Imports System.IO
Imports System.Web
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html

Partial Public Class JMENU2_K721
    Inherits System.Web.UI.Page

    '******************************************************************************
    '印刷　クリック
    '******************************************************************************
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        'ダウンロード処理
        If 処理.Value = "ダウンロード" Then
            処理.Value = ""
            ' The name and path are copied before the hidden fields are cleared below, so a
            ' repeated post finds them empty and cannot download the same file again.
            Dim strFile As String
            Dim strPath As String
            strFile = DWNAME.Value
            strPath = DWPATH.Value

            Try
                DWNAME.Value = ""
                DWPATH.Value = ""
                ' The posted path must equal the one CSV出力処理 saved in Session. On a mismatch the
                ' branch exits quietly, sends nothing and shows no message.
                If Not String.Equals(strPath, CType(Session.Item("JMENU2_K721_DWPATH"), String)) Then Exit Try
                If Not IsUnderFolder(System.Configuration.ConfigurationManager.AppSettings("WorkPath"), strPath) Then
                    Exit Try
                End If
                ' Clear and Buffer drop any page output already queued, so the response body is
                ' the file alone.
                With HttpContext.Current.Response
                    .Clear()
                    .Buffer = True
                    .ContentType = "application/octet-stream"
                    .ContentEncoding = System.Text.Encoding.GetEncoding("shift_jis")

                    ' The file name is URL-encoded so non-ASCII characters survive inside the
                    ' header value.
                    .AddHeader("content-disposition", "attachment; filename=" + HttpUtility.UrlEncode(strFile))

                    .TransmitFile(strPath)
                    .Flush()
                    ' Setting SuppressContent after the flush stops the page's normal HTML from
                    ' being added to the end of the downloaded file.
                    .SuppressContent = True
                End With
            Catch ex As Exception
                ' Any failure, including a path that GetFullPath rejects, resets the headers and
                ' the encoding to UTF-8 so the page can render again and show the message.
                Response.ClearHeaders()
                Response.ContentEncoding = System.Text.Encoding.UTF8
                MSG_STR.Value = ex.Message
                MSG_KBN.Value = "1"

            End Try
        End If

        ' On success CSV出力処理 sets 処理 to "ダウンロード" and nothing here clears it, so the page comes
        ' back ready for the download branch on the next Button3 postback.
        If 処理.Value = "出力処理" Then
            処理.Value = ""
            CSV出力処理(Mn.複保F, 様式名称.Value)
            実行中.Hide()
        Else
            処理.Value = ""
        End If

    End Sub

    ''' <summary>
    ''' The separator is added to the base before comparing, so a sibling folder with a longer name
    ''' fails. With base C:\Work, C:\Work2\a.csv does not start with C:\Work\. GetFullPath resolves
    ''' ".." first, so C:\Work\x\..\..\a.csv becomes C:\a.csv and is rejected. An empty target
    ''' returns False, and invalid path characters throw to the caller.
    ''' </summary>
    Private Function IsUnderFolder(basePath As String, target As String) As Boolean
        If String.IsNullOrEmpty(target) Then
            Return False
        End If
        Dim root As String = Path.GetFullPath(basePath & "\")
        Dim full As String = Path.GetFullPath(target)
        Return full.StartsWith(root, StringComparison.OrdinalIgnoreCase)
    End Function

    '******************************************************************************
    '実行処理
    '******************************************************************************
    Private Function CSV出力処理(複数保険者 As Integer, 様式名 As String) As Boolean
        Dim wTUKI As String = ""
        Dim wTCD As String = ""
        Dim wHCD As String = ""
        Dim fcsv As New FPDCLASSjcsv
        Dim Trn As Boolean = False
        Dim Tranf As Boolean = False
        Dim rtn As Boolean

        rtn = False

        ' Val parses the leading number and drops leading zeros, so a TCD of "013" becomes "13" in
        ' wTCD. Both codes are later joined into the folder name with no separator.
        wTUKI = 年度_SV.Value
        wTCD = Val(TCD_SV.Value)
        wHCD = Val(HCD_SV.Value)

        Dim OutPath As String = System.Configuration.ConfigurationManager.AppSettings("WorkPath")
        ' The folder name is "OUT_" + TCD + HCD + "_" + date (yyyyMMdd) + "_" + time (HHmmss) +
        ' milliseconds as three digits, giving each run its own directory.
        Dim OutDir As String = "OUT_" & wTCD & wHCD & "_" & DateTime.Now.ToString("yyyyMMdd") & "_" & DateTime.Now.ToString("HHmmss") & DateTime.Now.Millisecond.ToString("000")

        '2)各請求書CSV作成処理
        Try
            fcsv.DBJ.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Trn is set only after Connect returns, so Finally disconnects only a connection that
            ' was actually opened.
            Trn = True
            ' The file name from CSV.Value is checked before the directory is created, so a name
            ' that escapes the folder (for example one containing "..\") throws before anything is
            ' written.
            If Not IsUnderFolder(OutPath & "\" & OutDir, OutPath & "\" & OutDir & "\" & CSV.Value) Then
                Throw New ArgumentException("出力ファイル名が不正です。")
            End If
            'ワークディレクトリ作成
            Directory.CreateDirectory(OutPath & "\" & OutDir)
            ' JISCNT is reset before the writer runs, because the check after the Select reads a
            ' zero here as "nothing written".
            fcsv.JISCNT = 0 'ファイル用カウント
            ' Each form code picks a writer and a type code. The F1 and FZ1 codes call
            ' JY070211F1CV with "72n" or "72nZ", and the plain codes call JY070211CV with the
            ' multi-insurer flag. A 様式 value matching no Case calls nothing, so JISCNT stays 0 and
            ' the no-data message appears.
            Select Case 様式.Value
                Case "JY070211F1"
                    fcsv.JY070211F1CV(OutPath & "\" & OutDir & "\" & CSV.Value, wTUKI, wTCD, wHCD, "7211")
                Case "JY070211FZ1"
                    fcsv.JY070211F1CV(OutPath & "\" & OutDir & "\" & CSV.Value, wTUKI, wTCD, wHCD, "7211Z")
                Case "JY070211"
                    fcsv.JY070211CV(複数保険者, OutPath & "\" & OutDir & "\" & CSV.Value, wTUKI, wTCD, wHCD, "7211")
                Case "JY070212F1"
                    fcsv.JY070211F1CV(OutPath & "\" & OutDir & "\" & CSV.Value, wTUKI, wTCD, wHCD, "7212")
                Case "JY070212FZ1"
                    fcsv.JY070211F1CV(OutPath & "\" & OutDir & "\" & CSV.Value, wTUKI, wTCD, wHCD, "7212Z")
                Case "JY070212"
                    fcsv.JY070211CV(複数保険者, OutPath & "\" & OutDir & "\" & CSV.Value, wTUKI, wTCD, wHCD, "7212")
                Case "JY070213F1"
                    fcsv.JY070211F1CV(OutPath & "\" & OutDir & "\" & CSV.Value, wTUKI, wTCD, wHCD, "7213")
                Case "JY070213FZ1"
                    fcsv.JY070211F1CV(OutPath & "\" & OutDir & "\" & CSV.Value, wTUKI, wTCD, wHCD, "7213Z")
                Case "JY070213"
                    fcsv.JY070211CV(複数保険者, OutPath & "\" & OutDir & "\" & CSV.Value, wTUKI, wTCD, wHCD, "7213")
                Case "JY070214F1"
                    fcsv.JY070211F1CV(OutPath & "\" & OutDir & "\" & CSV.Value, wTUKI, wTCD, wHCD, "7214")
                Case "JY070214FZ1"
                    fcsv.JY070211F1CV(OutPath & "\" & OutDir & "\" & CSV.Value, wTUKI, wTCD, wHCD, "7214Z")
                Case "JY070214"
                    fcsv.JY070211CV(複数保険者, OutPath & "\" & OutDir & "\" & CSV.Value, wTUKI, wTCD, wHCD, "7214")
                Case "JY070215F1"
                    fcsv.JY070211F1CV(OutPath & "\" & OutDir & "\" & CSV.Value, wTUKI, wTCD, wHCD, "7215")
                Case "JY070215FZ1"
                    fcsv.JY070211F1CV(OutPath & "\" & OutDir & "\" & CSV.Value, wTUKI, wTCD, wHCD, "7215Z")
                Case "JY070215"
                    fcsv.JY070211CV(複数保険者, OutPath & "\" & OutDir & "\" & CSV.Value, wTUKI, wTCD, wHCD, "7215")
                Case "JY070216F1"
                    fcsv.JY070211F1CV(OutPath & "\" & OutDir & "\" & CSV.Value, wTUKI, wTCD, wHCD, "7216")
                Case "JY070216FZ1"
                    fcsv.JY070211F1CV(OutPath & "\" & OutDir & "\" & CSV.Value, wTUKI, wTCD, wHCD, "7216Z")
                Case "JY070216"
                    fcsv.JY070211CV(複数保険者, OutPath & "\" & OutDir & "\" & CSV.Value, wTUKI, wTCD, wHCD, "7216")
                Case "JY070217F1"
                    fcsv.JY070211F1CV(OutPath & "\" & OutDir & "\" & CSV.Value, wTUKI, wTCD, wHCD, "7217")
                Case "JY070217FZ1"
                    fcsv.JY070211F1CV(OutPath & "\" & OutDir & "\" & CSV.Value, wTUKI, wTCD, wHCD, "7217Z")
                Case "JY070217"
                    fcsv.JY070211CV(複数保険者, OutPath & "\" & OutDir & "\" & CSV.Value, wTUKI, wTCD, wHCD, "7217")
                Case "JY070218F1"
                    fcsv.JY070211F1CV(OutPath & "\" & OutDir & "\" & CSV.Value, wTUKI, wTCD, wHCD, "7218")
                Case "JY070218FZ1"
                    fcsv.JY070211F1CV(OutPath & "\" & OutDir & "\" & CSV.Value, wTUKI, wTCD, wHCD, "7218Z")
                Case "JY070218"
                    fcsv.JY070211CV(複数保険者, OutPath & "\" & OutDir & "\" & CSV.Value, wTUKI, wTCD, wHCD, "7218")
                Case "JY070219F1"
                    fcsv.JY070211F1CV(OutPath & "\" & OutDir & "\" & CSV.Value, wTUKI, wTCD, wHCD, "7219")
                Case "JY070219FZ1"
                    fcsv.JY070211F1CV(OutPath & "\" & OutDir & "\" & CSV.Value, wTUKI, wTCD, wHCD, "7219Z")
                Case "JY070219"
                    fcsv.JY070211CV(複数保険者, OutPath & "\" & OutDir & "\" & CSV.Value, wTUKI, wTCD, wHCD, "7219")
                Case "JY07021AF1"
                    fcsv.JY070211F1CV(OutPath & "\" & OutDir & "\" & CSV.Value, wTUKI, wTCD, wHCD, "721A")
                Case "JY07021AFZ1"
                    fcsv.JY070211F1CV(OutPath & "\" & OutDir & "\" & CSV.Value, wTUKI, wTCD, wHCD, "721AZ")
                Case "JY07021A"
                    fcsv.JY070211CV(複数保険者, OutPath & "\" & OutDir & "\" & CSV.Value, wTUKI, wTCD, wHCD, "721A")
            End Select
            ' With no output, the method returns False without setting DWPATH or 処理, so no
            ' download follows.
            If (fcsv.JISCNT = 0) Then
                MSG_STR.Value = "出力対象のデータが有りませんでした。"
                MSG_KBN.Value = "1"
                rtn = False
                Exit Try
            End If
            DWNAME.Value = CSV.Value
            DWPATH.Value = OutPath & "\" & OutDir & "\" & CSV.Value
            ' This Session entry is what the download branch of Button3_Click compares the posted
            ' path against.
            Session.Item("JMENU2_K721_DWPATH") = DWPATH.Value
            処理.Value = "ダウンロード"

            ' A success entry is logged only after the file exists and the download state is set.
            ' The failure entry below is written for any exception in the block.
            cm.Log_Put(userid.Value, wTUKI, wTUKI, HNM.Text, "実績報告", "ＣＳＶ出力処理　" & 様式名 & "（正常終了）", "")

            rtn = True
        Catch ex As Exception
            cm.Log_Put(userid.Value, wTUKI, wTUKI, HNM.Text, "実績報告", "ＣＳＶ出力処理　" & 様式名 & "（失敗）", "")
            If Tranf Then
                Tranf = False
                fcsv.DBJ.RollbackTransaction()
            End If

            ' The exception text goes to MSG_STR and MSG_KBN "1" flags it for display, the same
            ' channel used for the no-data message.
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
            rtn = False
        Finally
            If Trn = True Then
                fcsv.DBJ.Disconnect()
            End If
        End Try

        Return rtn
    End Function

    '******************************************************************************
    '選択ボタン　時（CHECK　時）のイベント
    '******************************************************************************
    Private Sub SEL_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SEL_038.CheckedChanged, SEL_039.CheckedChanged, SEL_040.CheckedChanged, SEL_041.CheckedChanged, SEL_042.CheckedChanged, SEL_043.CheckedChanged, SEL_044.CheckedChanged, SEL_045.CheckedChanged, SEL_046.CheckedChanged, SEL_047.CheckedChanged, SEL_048.CheckedChanged, SEL_049.CheckedChanged, SEL_050.CheckedChanged, SEL_051.CheckedChanged, SEL_052.CheckedChanged, SEL_053.CheckedChanged, SEL_054.CheckedChanged, SEL_055.CheckedChanged,
        SEL_199.CheckedChanged, SEL_200.CheckedChanged, SEL_201.CheckedChanged, SEL_202.CheckedChanged, SEL_203.CheckedChanged, SEL_204.CheckedChanged, SEL_205.CheckedChanged, SEL_206.CheckedChanged, SEL_207.CheckedChanged, SEL_240.CheckedChanged, SEL_241.CheckedChanged, SEL_242.CheckedChanged
        'ボタン表示制御
        If (SelStatus() = True) Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If
    End Sub
    '******************************************************************************
    '選択状態チェック
    '******************************************************************************
    Private Function SelStatus() As Boolean
        ' The loop probes SEL_001 to SEL_n, where n is 選択数, skips numbers with no such checkbox,
        ' and stops at the first checked box. Checkboxes numbered above 選択数 are never examined.
        Dim rtn As Boolean = False
        For i As Integer = 1 To 選択数
            If (CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing) Then
                If (CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked) Then
                    rtn = True
                    Exit For
                End If
            End If
        Next
        Return rtn
    End Function

    ''' <summary>
    ''' Each loop grows Psel.Sel one slot at a time with ReDim Preserve, leaving index 0 unused.
    ''' wSel 0 marks every entry 1, and wSel 999 copies each checkbox state. Any other value marks
    ''' only that index. For example, 選択数 = 3 and wSel = 2 gives Sel(1..3) = 0, 1, 0. If 選択数 is
    ''' below 1, no loop runs and Sel is left unchanged.
    ''' </summary>
    Private Sub PriSelSet(wSel As Integer)
        Dim wCnt As Integer
        '取得件数設定
        If (wSel = 0) Then
            For wCnt = 1 To 選択数
                ReDim Preserve Psel.Sel(wCnt)
                Psel.Sel(wCnt) = 1
            Next
        ElseIf (wSel = 999) Then
            '全選択
            For wCnt = 1 To 選択数
                ReDim Preserve Psel.Sel(wCnt)
                If (CType(Me.Page.FindControl("SEL_" & wCnt.ToString("000")), CheckBox) IsNot Nothing) Then
                    If (CType(Me.Page.FindControl("SEL_" & wCnt.ToString("000")), CheckBox).Checked) Then
                        Psel.Sel(wCnt) = 1
                    Else
                        Psel.Sel(wCnt) = 0
                    End If
                Else
                    Psel.Sel(wCnt) = 0
                End If
            Next
        Else
            For wCnt = 1 To 選択数
                ReDim Preserve Psel.Sel(wCnt)
                If (wCnt = wSel) Then
                    Psel.Sel(wCnt) = 1
                Else
                    Psel.Sel(wCnt) = 0
                End If
            Next
        End If

        ' The whole structure is stored in Session, so later requests read this selection from
        ' there.
        Session("PriSel") = Psel
    End Sub

    ''' <summary>
    ''' The return value and pm.gLock are always set together, so callers can use either one.
    ''' </summary>
    Protected Function SysLock_Get() As Integer
        Dim cn As New OdbcDbIf
        Dim dbReader As OdbcDataReader = Nothing
        Dim dbstr As String = ""
        Dim wDatime2 As String = ""

        ' Starts at 0; an exception sets it to 1 ("locked"), stores that in Session("Param") and
        ' shows the error.
        SysLock_Get = 0
        pm.gLock = 0

        Try

            cn.ConnectKyo("klkyo", "kokuho", "kokuho", -1)

            dbstr = ""

            dbstr = dbstr & " select"

            dbstr = dbstr & " TALBETRA_YM"
            dbstr = dbstr & " from KLSYSLOCK"
            dbstr = dbstr & " where TALBETRA = 1"
            dbstr = dbstr & "   and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ' Single quotes in the user id are doubled before the id is placed in the SQL text.
            dbstr = dbstr & "   and HCD = (select HCD from KLUSER where ID = '" & Replace(guserid, "'", "''") & "')"

            dbstr = dbstr & ";"


            dbReader = cn.ExecuteSql2(dbstr, -1)

            ' Only the first returned row is read. No row, a null TALBETRA_YM or a value that does
            ' not form a date all mean "not locked".
            If dbReader.Read() Then
                If Not (IsDBNull(dbReader("TALBETRA_YM"))) Then
                    ' TALBETRA_YM is read as a year. For year Y the lock is on when Y/01/01 is on or
                    ' after gﾈﾝﾄﾞ.
                    wDatime2 = dbReader("TALBETRA_YM") & "/01/01"
                Else
                    wDatime2 = ""
                End If

                '値がない場合
                If IsDate(wDatime2) = False Then
                    SysLock_Get = 0
                    pm.gLock = 0
                Else
                    If Date.Parse(wDatime2) >= gﾈﾝﾄﾞ Then
                        SysLock_Get = 1
                        pm.gLock = 1
                    Else
                        SysLock_Get = 0
                        pm.gLock = 0
                    End If
                End If
            Else
                SysLock_Get = 0
                pm.gLock = 0
            End If

            ' Session("Param") is updated on success here and on failure in the Catch, so it
            ' always reflects the latest check.
            Session("Param") = pm

        Catch ex As Exception
            SysLock_Get = 1
            pm.gLock = 1
            Session("Param") = pm
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"

        Finally
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
            cn.Dispose()
            cn.Disconnect()

        End Try

    End Function

    ''' <summary>
    ''' All fields are integer flags except 継続F, which is a String, and 選択F, an unsized array that
    ''' stays Nothing until something ReDims it.
    ''' </summary>
    Private Structure MenuF
        Dim 処理F As Integer
        Dim 県計F As Integer
        Dim 複保F As Integer
        Dim 継続F As String
        Dim 再設F As Integer
        Dim 選択F() As Integer
    End Structure

End Class
