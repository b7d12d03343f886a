' Exports a chosen report form to a CSV file in a fresh server work folder and readies it for
' download. It also shows whether a successful report to the prefecture has been logged for the
' current year, tracks which SEL_ checkboxes are ticked, and reads a system lock flag. Session
' values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ feed both the export and the queries. Results go
' back through hidden fields (MSG_STR/MSG_KBN for messages, DWNAME/DWPATH/処理 for the download) and
' through Session keys "JMENU1_K721_DWPATH", "PriSel" and "Param".
Imports System.Web.UI.WebControls

Partial Public Class JMENU1_K721
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Groups five scalar menu flags (one of them text) and an array of per-item selection flags.
    ''' </summary>
    Private Structure MenuF
        Dim 処理F As Integer
        Dim 県計F As Integer
        Dim 複保F As Integer
        Dim 継続F As String
        Dim 再設F As Integer
        Dim 選択F As Integer()
    End Structure

#Region "CSV"
    ''' <summary>
    ''' Returns True only when a writer ran and left JISCNT above zero and the download fields are
    ''' filled. It returns False when there is no data or on any exception, with the message in
    ''' MSG_STR and MSG_KBN set to "1". 複数保険者 is passed only to the JY070211CV writer, and 様式名
    ''' appears only in the log text.
    ''' </summary>
    Private Function CSV出力処理(ByVal 複数保険者 As Integer, ByVal 様式名 As String) As Boolean
        Dim wNEN As String = ""     '年度
        Dim wTCD As String = ""
        Dim wHCD As String = ""
        Dim wCsvName As String = ""
        Dim wF As New FPDCLASSjcsv

        Dim Connected As Boolean = False
        Dim TransactionStart As Boolean = False

        CSV出力処理 = False

        ' wNEN is a full yyyy/MM/dd string, not just a year, and is passed as both date arguments
        ' of every Log_Put call below.
        wNEN = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
        ' The session's numbers are stored as text without leading zeros: 7 becomes "7".
        wTCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        wHCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()

        Dim wDir As String = System.Configuration.ConfigurationManager.AppSettings("WorkPath")
        ' The prefecture and insurer numbers are joined with no separator, so "7" and "123" give
        ' the prefix "OUT_7123_". The date, time and three-digit milliseconds then keep separate
        ' requests in separate folders.
        Dim wWorkDirName As String = "OUT_" & wTCD & wHCD & "_" & Date.Now.ToString("yyyyMMdd") & "_" & Date.Now.ToString("HHmmss") & Date.Now.Millisecond.ToString("000")

        Try
            ' Connected is set only after Connect returns, so the Finally block disconnects only a
            ' connection that actually opened.
            wF.DBJ.Connect("kokuho", "kokuho", "kokuho", -1)
            Connected = True

            ' GetFileName drops any directory part of the client-supplied name, so "a\b\x.csv"
            ' becomes "x.csv". Names that reduce to empty, "." or ".." are rejected before any
            ' folder is created.
            wCsvName = IO.Path.GetFileName(Me.CSV.Value)
            If wCsvName = "" OrElse wCsvName = "." OrElse wCsvName = ".." Then
                Throw New ArgumentException("出力ファイル名が不正です。")
            End If

            ' CreateDirectory also creates missing parent folders and does nothing if the folder
            ' already exists.
            IO.Directory.CreateDirectory(wDir & "\" & wWorkDirName)

            ' JISCNT is reset before the writer runs because the zero check after the Select
            ' treats an unchanged 0 as "no data".
            wF.JISCNT = 0

            ' Codes ending in F1 or FZ1 go to JY070211F1CV with the four-character code, plus a
            ' "Z" for FZ1 (for example, "JY070213FZ1" gives "7213Z"). Plain codes go to JY070211CV
            ' together with 複数保険者. An unlisted value calls no writer, so JISCNT stays 0 and the
            ' user gets the no-data message.
            Select Case Me.様式.Value
                Case "JY070211F1"
                    wF.JY070211F1CV(wDir & "\" & wWorkDirName & "\" & wCsvName, wNEN, wTCD, wHCD, "7211")
                Case "JY070211FZ1"
                    wF.JY070211F1CV(wDir & "\" & wWorkDirName & "\" & wCsvName, wNEN, wTCD, wHCD, "7211Z")
                Case "JY070211"
                    wF.JY070211CV(複数保険者, wDir & "\" & wWorkDirName & "\" & wCsvName, wNEN, wTCD, wHCD, "7211")
                Case "JY070212F1"
                    wF.JY070211F1CV(wDir & "\" & wWorkDirName & "\" & wCsvName, wNEN, wTCD, wHCD, "7212")
                Case "JY070212FZ1"
                    wF.JY070211F1CV(wDir & "\" & wWorkDirName & "\" & wCsvName, wNEN, wTCD, wHCD, "7212Z")
                Case "JY070212"
                    wF.JY070211CV(複数保険者, wDir & "\" & wWorkDirName & "\" & wCsvName, wNEN, wTCD, wHCD, "7212")
                Case "JY070213F1"
                    wF.JY070211F1CV(wDir & "\" & wWorkDirName & "\" & wCsvName, wNEN, wTCD, wHCD, "7213")
                Case "JY070213FZ1"
                    wF.JY070211F1CV(wDir & "\" & wWorkDirName & "\" & wCsvName, wNEN, wTCD, wHCD, "7213Z")
                Case "JY070213"
                    wF.JY070211CV(複数保険者, wDir & "\" & wWorkDirName & "\" & wCsvName, wNEN, wTCD, wHCD, "7213")
                Case "JY070214F1"
                    wF.JY070211F1CV(wDir & "\" & wWorkDirName & "\" & wCsvName, wNEN, wTCD, wHCD, "7214")
                Case "JY070214FZ1"
                    wF.JY070211F1CV(wDir & "\" & wWorkDirName & "\" & wCsvName, wNEN, wTCD, wHCD, "7214Z")
                Case "JY070214"
                    wF.JY070211CV(複数保険者, wDir & "\" & wWorkDirName & "\" & wCsvName, wNEN, wTCD, wHCD, "7214")
                Case "JY070215F1"
                    wF.JY070211F1CV(wDir & "\" & wWorkDirName & "\" & wCsvName, wNEN, wTCD, wHCD, "7215")
                Case "JY070215FZ1"
                    wF.JY070211F1CV(wDir & "\" & wWorkDirName & "\" & wCsvName, wNEN, wTCD, wHCD, "7215Z")
                Case "JY070215"
                    wF.JY070211CV(複数保険者, wDir & "\" & wWorkDirName & "\" & wCsvName, wNEN, wTCD, wHCD, "7215")
                Case "JY070216F1"
                    wF.JY070211F1CV(wDir & "\" & wWorkDirName & "\" & wCsvName, wNEN, wTCD, wHCD, "7216")
                Case "JY070216FZ1"
                    wF.JY070211F1CV(wDir & "\" & wWorkDirName & "\" & wCsvName, wNEN, wTCD, wHCD, "7216Z")
                Case "JY070216"
                    wF.JY070211CV(複数保険者, wDir & "\" & wWorkDirName & "\" & wCsvName, wNEN, wTCD, wHCD, "7216")
                Case "JY070217F1"
                    wF.JY070211F1CV(wDir & "\" & wWorkDirName & "\" & wCsvName, wNEN, wTCD, wHCD, "7217")
                Case "JY070217FZ1"
                    wF.JY070211F1CV(wDir & "\" & wWorkDirName & "\" & wCsvName, wNEN, wTCD, wHCD, "7217Z")
                Case "JY070217"
                    wF.JY070211CV(複数保険者, wDir & "\" & wWorkDirName & "\" & wCsvName, wNEN, wTCD, wHCD, "7217")
                Case "JY070218F1"
                    wF.JY070211F1CV(wDir & "\" & wWorkDirName & "\" & wCsvName, wNEN, wTCD, wHCD, "7218")
                Case "JY070218FZ1"
                    wF.JY070211F1CV(wDir & "\" & wWorkDirName & "\" & wCsvName, wNEN, wTCD, wHCD, "7218Z")
                Case "JY070218"
                    wF.JY070211CV(複数保険者, wDir & "\" & wWorkDirName & "\" & wCsvName, wNEN, wTCD, wHCD, "7218")
                Case "JY070219F1"
                    wF.JY070211F1CV(wDir & "\" & wWorkDirName & "\" & wCsvName, wNEN, wTCD, wHCD, "7219")
                Case "JY070219FZ1"
                    wF.JY070211F1CV(wDir & "\" & wWorkDirName & "\" & wCsvName, wNEN, wTCD, wHCD, "7219Z")
                Case "JY070219"
                    wF.JY070211CV(複数保険者, wDir & "\" & wWorkDirName & "\" & wCsvName, wNEN, wTCD, wHCD, "7219")
                Case "JY07021AF1"
                    wF.JY070211F1CV(wDir & "\" & wWorkDirName & "\" & wCsvName, wNEN, wTCD, wHCD, "721A")
                Case "JY07021AFZ1"
                    wF.JY070211F1CV(wDir & "\" & wWorkDirName & "\" & wCsvName, wNEN, wTCD, wHCD, "721AZ")
                Case "JY07021A"
                    wF.JY070211CV(複数保険者, wDir & "\" & wWorkDirName & "\" & wCsvName, wNEN, wTCD, wHCD, "721A")
            End Select

            ' Exit Function inside the Try still runs the Finally block, so the connection is
            ' closed. No log entry is written for this outcome.
            If wF.JISCNT = 0 Then
                Me.MSG_STR.Value = "出力対象のデータが有りませんでした。"
                Me.MSG_KBN.Value = "1"
                CSV出力処理 = False
                Exit Function
            End If

            Me.DWNAME.Value = wCsvName
            ' DWPATH holds the full server path, and the same value is kept in Session so a later
            ' request can find the file without relying only on the posted field.
            Me.DWPATH.Value = wDir & "\" & wWorkDirName & "\" & wCsvName
            Session.Item("JMENU1_K721_DWPATH") = Me.DWPATH.Value
            Me.処理.Value = "ダウンロード"

            cm.Log_Put(Me.userid.Value, wNEN, wNEN, Me.HNM.Text, "実績報告", "ＣＳＶ出力処理　" & 様式名 & "（正常終了）", "")

            CSV出力処理 = True

        Catch ex As Exception
            ' The failure is logged before the message is shown, so the log entry is written even
            ' if the later steps in this handler throw.
            cm.Log_Put(Me.userid.Value, wNEN, wNEN, Me.HNM.Text, "実績報告", "ＣＳＶ出力処理　" & 様式名 & "（失敗）", "")
            If TransactionStart = True Then
                TransactionStart = False
                wF.DBJ.RollbackTransaction()
            End If
            Me.MSG_STR.Value = ex.Message
            Me.MSG_KBN.Value = "1"
            CSV出力処理 = False
        Finally
            If Connected = True Then
                wF.DBJ.Disconnect()
            End If
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Sets the label to red "未報告" before querying, so any failure or missing log row leaves that
    ''' state. It returns True only when the query and label update finish without an exception.
    ''' </summary>
    Private Function 県報告状態() As Boolean

        Dim DBCls As OdbcDbIf = New OdbcDbIf   ' OdbcDbIf.vb
        Dim dbConnected As Boolean = False
        Dim dbSql As String = ""
        Dim dbDR As Odbc.OdbcDataReader = Nothing
        Dim ken As String = ""

        県報告状態 = False

        Try
            Me.lbl報告.Text = "未報告"
            Me.lbl報告.Style("color") = "#FF0000"

            DBCls.Connect("kokuho", "kokuho", "kokuho", -1)
            dbConnected = True

            dbSql = ""
            dbSql += "SELECT 日付 FROM log情報"
            dbSql += " WHERE 業務     = '実績報告'"
            dbSql += "   AND NENDO    = '" & gﾈﾝﾄﾞ & "'"
            dbSql += "   AND 動作内容 = '県への報告（成功）'"
            ' Sorting by 日付 descending makes the single row read below the most recent successful
            ' report.
            dbSql += " ORDER BY 日付 DESC"

            dbDR = DBCls.ExecuteSql2(dbSql, -1)

            If dbDR.HasRows = True Then
                dbDR.Read()
                ken = dbDR("日付")
            End If

            If ken <> "" Then
                If gJizen = 1 Then
                    ' The label prefix follows gJizen: 1 means a pre-submission report and any
                    ' other value means a final one. The logged text is re-parsed and shown as
                    ' yyyy/MM/dd.
                    Me.lbl報告.Text = "事前提出報告済 " & Date.Parse(ken).ToString("yyyy/MM/dd")
                Else
                    Me.lbl報告.Text = "本提出報告済 " & Date.Parse(ken).ToString("yyyy/MM/dd")
                End If
                Me.lbl報告.Style("color") = "#000000"
            End If
            dbDR.Dispose()

            県報告状態 = True

        Catch ex As Exception
            Call JMsgBox("県報告状態 ", ex.Message)

        Finally
            ' Disconnect and Dispose run only when Connect succeeded, so a failed connection is
            ' not closed.
            If dbConnected = True Then
                DBCls.Disconnect()
                DBCls.Dispose()
            End If

        End Try

    End Function

    ''' <summary>
    ''' One handler serves every listed checkbox. The button text switches to "選択処理" while any box
    ''' is ticked and back to "一括処理" when none is.
    ''' </summary>
    Private Sub SEL_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SEL_199.CheckedChanged,
                                                         SEL_200.CheckedChanged, SEL_201.CheckedChanged, SEL_202.CheckedChanged, SEL_203.CheckedChanged, SEL_204.CheckedChanged, SEL_205.CheckedChanged,
                                                             SEL_206.CheckedChanged, SEL_207.CheckedChanged, SEL_240.CheckedChanged, SEL_241.CheckedChanged, SEL_242.CheckedChanged, SEL_038.CheckedChanged,
                                                                 SEL_039.CheckedChanged, SEL_040.CheckedChanged, SEL_041.CheckedChanged, SEL_042.CheckedChanged, SEL_043.CheckedChanged, SEL_044.CheckedChanged, SEL_045.CheckedChanged, SEL_046.CheckedChanged, SEL_047.CheckedChanged,
                                                                 SEL_048.CheckedChanged, SEL_049.CheckedChanged, SEL_050.CheckedChanged, SEL_051.CheckedChanged, SEL_052.CheckedChanged, SEL_053.CheckedChanged, SEL_054.CheckedChanged, SEL_055.CheckedChanged
        If SelStatus() = True Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If

    End Sub

    '************************************************************
    '　機能：選択状態を取得する
    '　戻値：True=選択あり　False=選択なし
    '************************************************************
    Private Function SelStatus() As Boolean
        ' Scans SEL_001 up to SEL_ plus 選択数 in three-digit form and stops at the first ticked box.
        ' Missing controls are skipped, and a 選択数 of 0 returns False. Page.FindControl searches
        ' only the page's own naming container, so a box inside a nested container counts as
        ' unticked.
        Dim Scnt As Integer
        SelStatus = False

        For Scnt = 1 To 選択数
            Dim objCtl As CheckBox
            objCtl = Page.FindControl("SEL_" & Scnt.ToString("000"))
            If objCtl IsNot Nothing Then
                If DirectCast(objCtl, CheckBox).Checked = True Then
                    SelStatus = True
                    Exit For
                End If
            End If
        Next

    End Function
    '************************************************************
    '　機能：Session("PriSel")にフォルダの選択状態を設定する
    '　引数：wSel　0=すべて選択　999=ユーザー操作によるもの
    '　戻値：なし
    '************************************************************
    Private Sub PriSelSet(ByVal wSel As Integer)
        ' Psel.Sel is grown one slot per pass with ReDim Preserve, ending with upper bound 選択数,
        ' and only indexes 1 to 選択数 are written. For wSel 3 and 選択数 5, Sel(1..5) becomes
        ' 0,0,1,0,0. A wSel other than 0 or 999 that lies outside 1 to 選択数 leaves every slot 0.
        Dim I As Integer
        If wSel = 0 Then              '0=すべて選択　999=ユーザー操作によるもの
            For I = 1 To 選択数
                ReDim Preserve Psel.Sel(I)
                Psel.Sel(I) = 1                  '選択
            Next
        ElseIf wSel = 999 Then
            For I = 1 To 選択数
                ReDim Preserve Psel.Sel(I)
                Dim objCtl As CheckBox
                ' In user mode, a missing checkbox is recorded as unselected, the same as an
                ' unticked one.
                objCtl = Page.FindControl("SEL_" & I.ToString("000"))
                If objCtl IsNot Nothing Then
                    If DirectCast(objCtl, CheckBox).Checked = True Then
                        Psel.Sel(I) = 1
                    Else
                        Psel.Sel(I) = 0
                    End If
                Else
                    Psel.Sel(I) = 0
                End If
            Next
        Else
            For I = 1 To 選択数
                ReDim Preserve Psel.Sel(I)
                If I = wSel Then
                    Psel.Sel(I) = 1                  '選択
                Else
                    Psel.Sel(I) = 0                  '選択なし
                End If
            Next
        End If
        ' Psel is written to Session after every branch, so "PriSel" always reflects the latest
        ' call.
        Session("PriSel") = Psel
    End Sub

    ''' <summary>
    ''' Returns 1 when the insurer of guserid has a lock date on or after gﾈﾝﾄﾞ or the lock table
    ''' cannot be read, otherwise 0, and stores the same value in pm.gLock.
    ''' </summary>
    Protected Function SysLock_Get() As Integer
        Dim DBCls As OdbcDbIf = New OdbcDbIf   ' OdbcDbIf.vb
        Dim DR As Odbc.OdbcDataReader = Nothing

        Dim dbSql As String = ""
        Dim Ret As String = ""
        SysLock_Get = 0
        ' The lock is cleared first, so every path leaves 0 unless a lock is found or the read fails.
        pm.gLock = 0

        Try
            ' Uses ConnectKyo with the "klkyo" source, which is a different connection from the
            ' "kokuho" one used by the other methods here.
            DBCls.ConnectKyo("klkyo", "kokuho", "kokuho", -1)

            dbSql = ""
            dbSql += " select"
            dbSql += " TALBETRA_YM"
            dbSql += " from KLSYSLOCK"
            dbSql += " where TALBETRA = 1"
            dbSql += "   and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ' Single quotes in the user ID are doubled so the ID stays a single SQL string
            ' literal. The insurer is found by subquery on KLUSER.
            dbSql += "   and HCD = (select HCD from KLUSER where ID = '" & Replace(guserid, "'", "''") & "')"
            dbSql += ";"

            DR = DBCls.ExecuteSql2(dbSql, -1)

            ' Only the first returned row is considered, even if several rows match.
            If DR.HasRows = True Then
                DR.Read()
                If IsDBNull(DR("TALBETRA_YM")) = False Then
                    ' If TALBETRA_YM holds 2023, Ret becomes "2023/01/01". A null or a value that
                    ' does not form a date counts as unlocked.
                    Ret = DR("TALBETRA_YM") & "/01/01"
                Else
                    Ret = ""
                End If

                ' A lock year later than gﾈﾝﾄﾞ's year always locks. The same year locks only when
                ' gﾈﾝﾄﾞ is not after January 1 of that year.
                If IsDate(Ret) = False Then
                    SysLock_Get = 0
                    pm.gLock = 0
                Else
                    '年度でロックしているか
                    If Date.Parse(Ret) >= gﾈﾝﾄﾞ Then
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
            ' pm is written back to Session on both the success and the failure path, so later
            ' requests read the same gLock value this call returned.
            Session("Param") = pm
        Catch ex As Exception
            Call JMsgBox("SysLock_Get ", ex.Message)
            SysLock_Get = 1
            pm.gLock = 1
            Session("Param") = pm
        Finally

            If DR IsNot Nothing Then DR.Dispose()
            DBCls.Dispose()
            DBCls.Disconnect()

        End Try

    End Function

End Class
