' Exports reporting CSV files and tracks checkbox selections on a page. CSV出力処理 opens the database
' and creates a uniquely named folder under the configured WorkPath. It then sends the chosen form
' to one of two export routines and, on success, publishes the file path through hidden fields and
' session for download. The SEL_ checkbox handlers relabel the batch button through SelStatus, and
' PriSelSet copies selection state into Psel and the session. SysLock_Get compares a stored lock
' year with gﾈﾝﾄﾞ and records the outcome in pm and Session("Param").
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class JMENU2_K731
    Inherits System.Web.UI.Page

#Region "グローバル変数"

    Structure MenuF
        Dim 処理F As Integer
        Dim 県計F As Integer
        Dim 複保F As Integer
        Dim 継続F As String
        Dim 再設F As Integer
        Dim 選択F() As Integer
    End Structure
#End Region

#Region "CSV出力処理"
    ''' <summary>
    ''' Returns True only when the export wrote at least one record; 様式名 is used only in log text,
    ''' while the form actually chosen comes from 様式.Value.
    ''' </summary>
    Private Function CSV出力処理(複数保険者 As Integer, 様式名 As String) As Boolean

        Dim FPD_JCSV As New FPDCLASSjcsv
        Dim 受領年度 As String = ""
        Dim 都道府県番号 As String = ""
        Dim 保険者番号 As String = ""

        Dim cn_jcsv As Boolean = False
        Dim BeginTrans As Boolean = False

        CSV出力処理 = False

        受領年度 = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
        都道府県番号 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        保険者番号 = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        ' Keeps only the file name part, so the output always lands directly inside the new work
        ' folder.
        CSV.Value = System.IO.Path.GetFileName(CSV.Value)

        Dim WorkPath As String = System.Configuration.ConfigurationManager.AppSettings("WorkPath")

        ' Date, time and milliseconds make the folder name unique per request, for example OUT_
        ' followed by prefecture and insurer numbers, then 20240105_093015042.
        Dim WorkDir As String = "OUT_" & 都道府県番号 & 保険者番号 & "_" & System.DateTime.Now.ToString("yyyyMMdd") & "_" & System.DateTime.Now.ToString("HHmmss") & System.DateTime.Now.Millisecond.ToString("000")

        Try


            'データベースのオープン
            FPD_JCSV.DBJ.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)

            ' Set only after Connect returns, so Finally disconnects only a connection that was
            ' actually opened.
            cn_jcsv = True
            '出力先フォルダ生成
            System.IO.Directory.CreateDirectory(WorkPath & "\" & WorkDir)

            ' The export routines are expected to raise JISCNT as they write, and the zero check
            ' below depends on this reset.
            FPD_JCSV.JISCNT = 0 'データ件数クリア

            ' Each form pair maps to the same two routines: the F1 variant calls JY070311F1CV
            ' without the multi-insurer flag, the other calls JY070311CV with it, and the trailing
            ' code changes, such as JY070312 passing 7312. An unmatched value writes nothing and
            ' ends in the no-data message.
            Select Case 様式.Value

                Case "JY070311F1"
                    FPD_JCSV.JY070311F1CV(WorkPath & "\" & WorkDir & "\" & CSV.Value, 受領年度, 都道府県番号, 保険者番号, "7311")
                Case "JY070311"
                    FPD_JCSV.JY070311CV(複数保険者, WorkPath & "\" & WorkDir & "\" & CSV.Value, 受領年度, 都道府県番号, 保険者番号, "7311")

                Case "JY070312F1"
                    FPD_JCSV.JY070311F1CV(WorkPath & "\" & WorkDir & "\" & CSV.Value, 受領年度, 都道府県番号, 保険者番号, "7312")
                Case "JY070312"
                    FPD_JCSV.JY070311CV(複数保険者, WorkPath & "\" & WorkDir & "\" & CSV.Value, 受領年度, 都道府県番号, 保険者番号, "7312")

                Case "JY070313F1"
                    FPD_JCSV.JY070311F1CV(WorkPath & "\" & WorkDir & "\" & CSV.Value, 受領年度, 都道府県番号, 保険者番号, "7313")
                Case "JY070313"
                    FPD_JCSV.JY070311CV(複数保険者, WorkPath & "\" & WorkDir & "\" & CSV.Value, 受領年度, 都道府県番号, 保険者番号, "7313")

                Case "JY070314F1"
                    FPD_JCSV.JY070311F1CV(WorkPath & "\" & WorkDir & "\" & CSV.Value, 受領年度, 都道府県番号, 保険者番号, "7314")
                Case "JY070314"
                    FPD_JCSV.JY070311CV(複数保険者, WorkPath & "\" & WorkDir & "\" & CSV.Value, 受領年度, 都道府県番号, 保険者番号, "7314")

                Case "JY070315F1"
                    FPD_JCSV.JY070311F1CV(WorkPath & "\" & WorkDir & "\" & CSV.Value, 受領年度, 都道府県番号, 保険者番号, "7315")
                Case "JY070315"
                    FPD_JCSV.JY070311CV(複数保険者, WorkPath & "\" & WorkDir & "\" & CSV.Value, 受領年度, 都道府県番号, 保険者番号, "7315")

                Case "JY070316F1"
                    FPD_JCSV.JY070311F1CV(WorkPath & "\" & WorkDir & "\" & CSV.Value, 受領年度, 都道府県番号, 保険者番号, "7316")
                Case "JY070316"
                    FPD_JCSV.JY070311CV(複数保険者, WorkPath & "\" & WorkDir & "\" & CSV.Value, 受領年度, 都道府県番号, 保険者番号, "7316")

                Case "JY070317F1"
                    FPD_JCSV.JY070311F1CV(WorkPath & "\" & WorkDir & "\" & CSV.Value, 受領年度, 都道府県番号, 保険者番号, "7317")
                Case "JY070317"
                    FPD_JCSV.JY070311CV(複数保険者, WorkPath & "\" & WorkDir & "\" & CSV.Value, 受領年度, 都道府県番号, 保険者番号, "7317")

                Case "JY070318F1"
                    FPD_JCSV.JY070311F1CV(WorkPath & "\" & WorkDir & "\" & CSV.Value, 受領年度, 都道府県番号, 保険者番号, "7318")
                Case "JY070318"
                    FPD_JCSV.JY070311CV(複数保険者, WorkPath & "\" & WorkDir & "\" & CSV.Value, 受領年度, 都道府県番号, 保険者番号, "7318")

                Case "JY070319F1"
                    FPD_JCSV.JY070311F1CV(WorkPath & "\" & WorkDir & "\" & CSV.Value, 受領年度, 都道府県番号, 保険者番号, "7319")
                Case "JY070319"
                    FPD_JCSV.JY070311CV(複数保険者, WorkPath & "\" & WorkDir & "\" & CSV.Value, 受領年度, 都道府県番号, 保険者番号, "7319")

                Case "JY07031AF1"
                    FPD_JCSV.JY070311F1CV(WorkPath & "\" & WorkDir & "\" & CSV.Value, 受領年度, 都道府県番号, 保険者番号, "731A")
                Case "JY07031A"
                    FPD_JCSV.JY070311CV(複数保険者, WorkPath & "\" & WorkDir & "\" & CSV.Value, 受領年度, 都道府県番号, 保険者番号, "731A")

            End Select


            ' A zero count leaves no download set up and returns False with a message flagged by
            ' MSG_KBN 1.
            If FPD_JCSV.JISCNT = 0 Then
                MSG_STR.Value = "出力対象のデータが有りませんでした。"
                MSG_KBN.Value = "1"
                CSV出力処理 = False
            Else
                'ダウンロード表記
                DWNAME.Value = CSV.Value
                DWPATH.Value = WorkPath & "\" & WorkDir & "\" & CSV.Value
                ' The path is also kept in session so a later request can serve the file.
                Session.Item("JMENU2_K731_DWPATH") = DWPATH.Value
                処理.Value = "ダウンロード"

                'ログ書き込み
                cm.Log_Put(userid.Value, 受領年度, 受領年度, HNM.Text, "実績報告", "ＣＳＶ出力処理　" & 様式名 & "（正常終了）", "")
                CSV出力処理 = True
            End If

        Catch ex As Exception
            'ログ書き込み
            cm.Log_Put(userid.Value, 受領年度, 受領年度, HNM.Text, "実績報告", "ＣＳＶ出力処理　" & 様式名 & "（失敗）", "")
            If BeginTrans = True Then
                BeginTrans = False
                FPD_JCSV.DBJ.RollbackTransaction()
            End If

            ' The exception text is shown to the user through the same message fields as the
            ' no-data case.
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
            CSV出力処理 = False

        Finally
            If cn_jcsv Then
                'データベースのクローズ
                FPD_JCSV.DBJ.Disconnect()
            End If

        End Try

    End Function
#End Region

#Region "イベント"
    ''' <summary>
    ''' Shared by all twenty SEL_ checkboxes, so any check change relabels the batch button.
    ''' </summary>
    Private Sub SEL_CheckedChanged(sender As Object, e As EventArgs) Handles SEL_080.CheckedChanged, SEL_081.CheckedChanged, SEL_082.CheckedChanged, SEL_083.CheckedChanged, SEL_084.CheckedChanged, SEL_085.CheckedChanged, SEL_086.CheckedChanged, SEL_087.CheckedChanged, SEL_088.CheckedChanged, SEL_089.CheckedChanged, SEL_090.CheckedChanged, SEL_091.CheckedChanged, SEL_214.CheckedChanged, SEL_215.CheckedChanged, SEL_216.CheckedChanged, SEL_217.CheckedChanged, SEL_218.CheckedChanged, SEL_219.CheckedChanged, SEL_245.CheckedChanged, SEL_246.CheckedChanged
        If SelStatus() = True Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If
    End Sub

    ''' <summary>
    ''' Scans SEL_001 up to the 選択数 count; the three-digit padding makes i = 80 look up SEL_080.
    ''' Numbers with no control are skipped, and the loop stops at the first checked box.
    ''' </summary>
    Private Function SelStatus() As Boolean
        Dim wCheck As CheckBox
        Dim i As Integer
        Dim wFlg As Boolean = False


        For i = 1 To 選択数
            wCheck = CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox)
            If Not wCheck Is Nothing Then
                If wCheck.Checked Then
                    wFlg = True
                    Exit For
                End If
            End If
        Next

        Return wFlg

    End Function

    'Sel選択ﾃｰﾌﾞﾙへの状態設定処理
    Private Sub PriSelSet(ByVal wSel As Integer)
        Dim wCheck As CheckBox
        Dim i As Integer

        ' wSel 0 marks every entry 1, 999 mirrors the checkboxes, and any other value marks only
        ' that index; for example, wSel 5 with 選択数 10 sets Sel(5) to 1 and the rest to 0.
        If wSel = 0 Then
            'クリア
            For i = 1 To 選択数
                ' ReDim Preserve grows the array one slot per pass so index i exists while earlier
                ' values are kept; index 0 is never assigned here.
                ReDim Preserve Psel.Sel(i)
                Psel.Sel(i) = 1
            Next
        ElseIf wSel = 999 Then
            'グリッドのCHECK状態設定
            For i = 1 To 選択数
                ReDim Preserve Psel.Sel(i)
                wCheck = CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox)
                If Not wCheck Is Nothing Then
                    If wCheck.Checked Then
                        Psel.Sel(i) = 1
                    Else
                        Psel.Sel(i) = 0
                    End If
                Else
                    ' A checkbox that cannot be found counts as unselected.
                    Psel.Sel(i) = 0
                End If
            Next
        Else
            '配列初期化
            For i = 1 To 選択数
                ReDim Preserve Psel.Sel(i)
                ' If wSel is larger than 選択数, no entry matches and all stay 0.
                If i = wSel Then
                    Psel.Sel(i) = 1
                Else
                    Psel.Sel(i) = 0
                End If
            Next
        End If

        ' The whole selection table is saved to session after any of the three modes.
        Session("PriSel") = Psel

    End Sub

    ''' <summary>
    ''' Returns 1 when the lock applies and 0 otherwise, and keeps pm.gLock equal to the return
    ''' value.
    ''' </summary>
    Protected Function SysLock_Get() As Integer

        Dim Odb As New OdbcDbIf
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim wLock As String = ""
        Dim wRet As Integer = 0

        SysLock_Get = 0
        pm.gLock = 0

        Try
            Odb.ConnectKyo("klkyo", "kokuho", "YOUR_DB_PASSWORD", -1)


            strSQL = ""
            strSQL += " select"
            strSQL += " TALBETRA_YM"
            strSQL += " from KLSYSLOCK"

            strSQL += " where TALBETRA = 1"
            strSQL += "   and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ' Single quotes in the user id are doubled so the value stays inside the SQL string
            ' literal.
            strSQL += "   and HCD = (select HCD from KLUSER where ID = '" & Replace(guserid, "'", "''") & "')"
            strSQL += ";"

            dr = Odb.ExecuteSql2(strSQL, -1)

            If dr.Read() Then
                If Not IsDBNull(dr("TALBETRA_YM")) Then
                    ' Appends a month and day so that a stored value such as 2023 becomes
                    ' 2023/01/01 and can be parsed as a date.
                    wLock = dr("TALBETRA_YM") & "/01/01"
                Else
                    wLock = ""
                End If

                ' A null column, or a value that does not parse once the suffix is added, is
                ' treated as unlocked.
                If Not IsDate(wLock) Then
                    wRet = 0
                    pm.gLock = 0
                ElseIf Date.Parse(wLock) >= gﾈﾝﾄﾞ Then
                    wRet = 1
                    pm.gLock = 1
                Else
                    wRet = 0
                    pm.gLock = 0
                End If
            Else
                ' With no matching row the user counts as unlocked.
                wRet = 0
                pm.gLock = 0
            End If

            Session("Param") = pm

        Catch ex As Exception
            ' Any error during the lookup is treated as locked and still saved to session.
            wRet = 1
            pm.gLock = 1
            Session("Param") = pm
        Finally
            ' The reader stays Nothing if the query failed, so it is disposed only when it was
            ' created.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If

            Odb.Dispose()
            Odb.Disconnect()

        End Try

        Return wRet
    End Function
#End Region

End Class
