' Exports a chosen report form to a CSV file in a fresh work folder and passes its path on for
' download. It also relabels the batch button whenever a SEL_### checkbox changes, records the
' selected items in session state, and reads a per-user system lock from the database. The export
' connects, dispatches on the form code in 様式.Value, checks the record count, and disconnects in
' Finally once a connection was made. Failures and empty results come back through the hidden
' fields MSG_STR and MSG_KBN, with MSG_KBN set to "1". The selection helpers share the 選択数 bound
' with the control naming "SEL_" plus a three-digit number.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.IO
Imports System.Web

Partial Public Class JMENU2_K722
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Upper bound of the checkbox scan: controls are looked up as SEL_001 through SEL_253, so a
    ''' checkbox numbered above 253 is never read.
    ''' </summary>
    Private Const 選択数 As Integer = 253

    Private Structure MenuF
        Dim 処理F As Integer
        Dim 県計F As Integer
        Dim 複保F As Integer
        Dim 継続F As String
        Dim 再設F As Integer
        Dim 選択F() As Integer
    End Structure


    ''' <summary>
    ''' Returns True only when a file with at least one record was written. 様式名 is used only in the
    ''' log text, while the export itself is chosen by 様式.Value.
    ''' </summary>
    Private Function CSV出力処理(ByVal 複数保険者 As Integer, ByVal 様式名 As String) As Boolean


        Dim 年度 As String = ""
        Dim 処理年月 As String = ""
        Dim 保険者 As String = ""
        Dim JMENU As New FPDCLASSjcsv
        Dim wCheck As Boolean = False
        Dim wTran As Boolean = False

        CSV出力処理 = False

        年度 = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
        処理年月 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        保険者 = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()

        'ワークパス（CSV作成ワーク）
        Dim WorkPath As String = System.Configuration.ConfigurationManager.AppSettings("WorkPath")
        ' The numbers are integers, so insurer 12 contributes "12". The folder name becomes
        ' "OUT_" + period + insurer + "_yyyyMMdd_HHmmssfff", and the milliseconds keep repeated
        ' exports in separate folders.
        Dim WorkSubDir As String = "OUT_" & 処理年月 & 保険者 & "_" & _
                                    DateTime.Now.ToString("yyyyMMdd") & "_" & _
                                    DateTime.Now.ToString("HHmmss") & _
                                    DateTime.Now.Millisecond.ToString("000")
        Try

            ' Path.GetFileName strips any directory part, so a value such as "sub\a.csv" becomes
            ' "a.csv" and no longer equals the input. That input, or an empty, "." or ".." name,
            ' is rejected here, before any connection or folder exists.
            Dim CsvName As String = Path.GetFileName(CSV.Value)
            If CsvName <> CSV.Value OrElse CsvName = "" OrElse CsvName = "." OrElse CsvName = ".." Then
                Throw New ArgumentException("出力ファイル名が不正です。")
            End If

            ' wCheck turns True only after Connect returns, so Finally disconnects only a
            ' connection that was actually opened.
            JMENU.DBJ.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            wCheck = True

            'ワークフォルダ作成
            IO.Directory.CreateDirectory(WorkPath & "\" & WorkSubDir)

            ' JISCNT starts at 0 for this run. If the chosen export leaves it at 0, the no-data
            ' branch below ends the method.
            JMENU.JISCNT = 0

            Dim OutFile As String = WorkPath & "\" & WorkSubDir & "\" & CsvName

            ' Each pair of cases maps a form code to the code in its last characters. For example,
            ' "JY070225F1" gives "7225" and "JY07022A" gives "722A". Codes ending in F1 call the
            ' F1 variant without 複数保険者, and the others pass it. An unmatched code runs no export,
            ' so JISCNT stays 0 and the no-data message is shown.
            Select Case 様式.Value
                Case "JY070221F1"
                    JMENU.JY070221F1CV(OutFile, 年度.ToString, 処理年月.ToString, 保険者.ToString, "7221")
                Case "JY070221"
                    JMENU.JY070221CV(複数保険者, OutFile, 年度.ToString, 処理年月.ToString, 保険者.ToString, "7221")
                Case "JY070222F1"
                    JMENU.JY070221F1CV(OutFile, 年度.ToString, 処理年月.ToString, 保険者.ToString, "7222")
                Case "JY070222"
                    JMENU.JY070221CV(複数保険者, OutFile, 年度.ToString, 処理年月.ToString, 保険者.ToString, "7222")
                Case "JY070223F1"
                    JMENU.JY070221F1CV(OutFile, 年度.ToString, 処理年月.ToString, 保険者.ToString, "7223")
                Case "JY070223"
                    JMENU.JY070221CV(複数保険者, OutFile, 年度.ToString, 処理年月.ToString, 保険者.ToString, "7223")
                Case "JY070224F1"
                    JMENU.JY070221F1CV(OutFile, 年度.ToString, 処理年月.ToString, 保険者.ToString, "7224")
                Case "JY070224"
                    JMENU.JY070221CV(複数保険者, OutFile, 年度.ToString, 処理年月.ToString, 保険者.ToString, "7224")
                Case "JY070225F1"
                    JMENU.JY070221F1CV(OutFile, 年度.ToString, 処理年月.ToString, 保険者.ToString, "7225")
                Case "JY070225"
                    JMENU.JY070221CV(複数保険者, OutFile, 年度.ToString, 処理年月.ToString, 保険者.ToString, "7225")
                Case "JY070226F1"
                    JMENU.JY070221F1CV(OutFile, 年度.ToString, 処理年月.ToString, 保険者.ToString, "7226")
                Case "JY070226"
                    JMENU.JY070221CV(複数保険者, OutFile, 年度.ToString, 処理年月.ToString, 保険者.ToString, "7226")
                Case "JY070227F1"
                    JMENU.JY070221F1CV(OutFile, 年度.ToString, 処理年月.ToString, 保険者.ToString, "7227")
                Case "JY070227"
                    JMENU.JY070221CV(複数保険者, OutFile, 年度.ToString, 処理年月.ToString, 保険者.ToString, "7227")
                Case "JY070228F1"
                    JMENU.JY070221F1CV(OutFile, 年度.ToString, 処理年月.ToString, 保険者.ToString, "7228")
                Case "JY070228"
                    JMENU.JY070221CV(複数保険者, OutFile, 年度.ToString, 処理年月.ToString, 保険者.ToString, "7228")
                Case "JY070229F1"
                    JMENU.JY070221F1CV(OutFile, 年度.ToString, 処理年月.ToString, 保険者.ToString, "7229")
                Case "JY070229"
                    JMENU.JY070221CV(複数保険者, OutFile, 年度.ToString, 処理年月.ToString, 保険者.ToString, "7229")
                Case "JY07022AF1"
                    JMENU.JY070221F1CV(OutFile, 年度.ToString, 処理年月.ToString, 保険者.ToString, "722A")
                Case "JY07022A"
                    JMENU.JY070221CV(複数保険者, OutFile, 年度.ToString, 処理年月.ToString, 保険者.ToString, "722A")
            End Select

            ' This path returns False without writing a log entry, but Finally still disconnects.
            If JMENU.JISCNT = 0 Then
                ' 印刷対象が無かった場合(件数 = 0)
                MSG_STR.Value = "出力対象のデータが有りませんでした。"
                MSG_KBN.Value = "1"
                Return False
            End If
            ' ダウンロード処理
            DWNAME.Value = CsvName

            'ファイルダウンロード処理
            DWPATH.Value = OutFile
            ' The file path is kept both in the hidden field and in the session under this key, so
            ' a later request can locate the file.
            Session.Item("JMENU2_K722_DWPATH") = DWPATH.Value
            処理.Value = "ダウンロード"

            ' 年度 is passed in two argument positions of Log_Put.
            cm.Log_Put(userid.Value, 年度, 年度, HNM.Text, "実績報告", "ＣＳＶ出力処理　" & 様式名 & "（正常終了）", "")
            Return True

        Catch ex As Exception
            ' Any exception ends here, including the rejected file name. The failure is logged and
            ' its message is put into MSG_STR.
            cm.Log_Put(userid.Value, 年度, 年度, HNM.Text, "実績報告", "ＣＳＶ出力処理　" & 様式名 & "（失敗）", "")
            If wTran = True Then
                wTran = False
                JMENU.DBJ.RollbackTransaction()
            End If
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
            Return False
        Finally

            If wCheck = True Then
                JMENU.DBJ.Disconnect()
            End If

        End Try


    End Function

    ''' <summary>
    ''' Any of the listed checkboxes triggers a rescan of all SEL_ controls, not only the one that
    ''' changed. The button reads "選択処理" while at least one box is ticked and "一括処理" when none is.
    ''' </summary>
    Private Sub SEL_CheckedChanged(sender As Object, e As EventArgs) Handles SEL_058.CheckedChanged, _
                                                                                                            SEL_059.CheckedChanged, _
                                                                                                            SEL_060.CheckedChanged, _
                                                                                                            SEL_061.CheckedChanged, _
                                                                                                            SEL_062.CheckedChanged, _
                                                                                                            SEL_063.CheckedChanged, _
                                                                                                            SEL_064.CheckedChanged, _
                                                                                                            SEL_065.CheckedChanged, _
                                                                                                            SEL_066.CheckedChanged, _
                                                                                                            SEL_067.CheckedChanged, _
                                                                                                            SEL_068.CheckedChanged, _
                                                                                                            SEL_069.CheckedChanged, _
                                                                                                            SEL_208.CheckedChanged, _
                                                                                                            SEL_209.CheckedChanged, _
                                                                                                            SEL_210.CheckedChanged, _
                                                                                                            SEL_211.CheckedChanged, _
                                                                                                            SEL_212.CheckedChanged, _
                                                                                                            SEL_213.CheckedChanged, _
                                                                                                            SEL_243.CheckedChanged, _
                                                                                                            SEL_244.CheckedChanged

        If SelStatus() = True Then       '変更後の状態
            一括処理.Text = "選択処理" : Exit Sub
        End If
        '選択状態から解除状態になった場合
        一括処理.Text = "一括処理"

    End Sub


    ''' <summary>
    ''' Tries SEL_001 to SEL_253 in turn; for example, i = 58 gives "SEL_058". Missing controls are
    ''' skipped, and the loop stops at the first ticked box, so the result is True if any box is
    ''' checked.
    ''' </summary>
    Private Function SelStatus() As Boolean
        Dim i As Integer
        SelStatus = False
        For i = 1 To 選択数
            If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing Then
                If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = True Then
                    SelStatus = True : Exit For
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Rebuilds Psel.Sel for indices 1 to 選択数 and stores it in Session("PriSel"). Element 0 is
    ''' never set here.
    ''' </summary>
    Private Sub PriSelSet(ByVal wSel As Integer)

        Dim i As Integer

        ' wSel=0であれば全選択、wSel=999であれば通常処理

        If wSel = 0 Then                    ' 全て選択
            For i = 1 To 選択数
                ' ReDim Preserve grows the array by one slot per pass while keeping earlier
                ' values, so it ends with an upper bound of 253.
                ReDim Preserve Psel.Sel(i)
                Psel.Sel(i) = 1
            Next
        ElseIf wSel = 999 Then              ' 通常処理
            For i = 1 To 選択数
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
            Next
        Else                                ' Nの選択
            ' Selects one item only: wSel = 60 sets only Sel(60) to 1. A wSel outside 1 to 253,
            ' other than 0 and 999, leaves every entry at 0.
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

    ''' <summary>
    ''' Returns 1 for locked and 0 for unlocked, and mirrors the value into pm.gLock and
    ''' Session("Param").
    ''' </summary>
    Protected Function SysLock_Get() As Integer

        Dim dbKyo As New OdbcDbIf

        Dim wRec As System.Data.Odbc.OdbcDataReader = Nothing

        Dim wSql As String = ""
        Dim wYM As String = ""

        ' Both results start at 0; an exception sets them to 1 (locked) in Session("Param") too.
        SysLock_Get = 0
        pm.gLock = 0
        Try

            dbKyo.ConnectKyo("klkyo", "kokuho", "YOUR_DB_PASSWORD", -1)

            wSql = ""
            wSql &= " select"
            wSql &= " TALBETRA_YM"
            wSql &= " from KLSYSLOCK"
            wSql &= " where TALBETRA = 1"
            ' The prefecture number is inserted unquoted as a number. The user id is placed inside
            ' quotes, with embedded single quotes doubled so the literal stays intact.
            wSql &= "   and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            wSql &= "   and HCD = (select HCD from KLUSER where ID = '" & Replace(guserid, "'", "''") & "')"
            wSql &= ";"

            wRec = dbKyo.ExecuteSql2(wSql, -1)

            ' Only the first returned row is read; no row means unlocked.
            If wRec.Read() = True Then
                If Not IsDBNull(wRec.Item("TALBETRA_YM")) Then
                    wYM = wRec.Item("TALBETRA_YM") & "/01/01"
                Else
                    wYM = ""
                End If
                ' Only a bare year in TALBETRA_YM yields a parseable date once "/01/01" is appended.
                ' Any other form, or NULL, counts as unlocked.
                If Not IsDate(wYM) Then
                    SysLock_Get = 0 : pm.gLock = 0
                Else
                    ' The lock holds while January 1 of the stored year is on or after gﾈﾝﾄﾞ. For
                    ' example, with gﾈﾝﾄﾞ at 2023/04/01, a stored year of 2023 gives 2023/01/01,
                    ' which is earlier, so the result is unlocked; 2024 gives a locked result.
                    If Date.Parse(wYM) >= gﾈﾝﾄﾞ Then
                        SysLock_Get = 1 : pm.gLock = 1
                    Else
                        SysLock_Get = 0 : pm.gLock = 0
                    End If
                End If
            Else
                SysLock_Get = 0 : pm.gLock = 0
            End If
            Session("Param") = pm

        Catch ex As Exception
            ' On any database or parse error the result is locked, so an error never reports an
            ' unlocked state.
            SysLock_Get = 1 : pm.gLock = 1 : Session("Param") = pm
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
        Finally
            If wRec IsNot Nothing Then wRec.Dispose()
            dbKyo.Dispose() : dbKyo.Disconnect()
        End Try

    End Function

End Class
