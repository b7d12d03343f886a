' Exports CSV files for a selected form, records which numbered checkboxes are selected, and reads
' a yearly lock flag. CSV出力処理 checks the requested file name and connects through FPDCLASSjcsv. It
' then makes a work folder unique to the run, sends 様式.Value to one of two writer methods along
' with a four-character code, and reads JISCNT to choose between a no-data message and download
' fields plus a session path. The checkbox handler and SelStatus relabel the batch button, and
' PriSelSet builds Psel.Sel and stores it in Session("PriSel"). SysLock_Get stores pm in
' Session("Param") after every lookup, whether it succeeds or fails.
Imports System.IO
Imports System.IO.Compression
Imports System.Data.Odbc
Imports System.Configuration

Partial Public Class JMENU2_K741
    Inherits System.Web.UI.Page

    Private Structure MenuF
        Dim 処理F As Integer        '(0:未処理 1:処理中)
        Dim 県計F As Integer        '(0:未処理 1:処理中)
        Dim 複保F As Integer        '(0:未処理 1:処理中)
        Dim 継続F As String         '(0:未処理)
        Dim 再設F As Integer        '(0:未処理 1:処理中)
        Dim 選択F() As Integer      '(0:未選択 1:選択)
    End Structure

    ''' <summary>
    ''' Returns True only when the chosen writer counted at least one record. 複数保険者 reaches only the
    ''' writers for forms without F1, and 様式名 appears only in log text.
    ''' </summary>
    Private Function CSV出力処理(ByVal 複数保険者 As Integer, _
                                 ByVal 様式名 As String) As Boolean
        Dim 年度 As String = ""
        Dim 都道府県 As String = ""
        Dim 保険者 As String = ""

        Dim db_jis As New FPDCLASSjcsv      'FPDCLASS

        Dim dbOpenF As Boolean = False
        Dim tranF As Boolean = False

        CSV出力処理 = False

        年度 = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
        都道府県 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        保険者 = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        Dim WW_WorkPath As String = ConfigurationManager.AppSettings("WorkPath") 'Work
        ' The folder name is "OUT_", the prefecture and insurer numbers, "_", yyyyMMdd, "_",
        ' HHmmss and a three-digit millisecond, so millisecond 7 becomes "007". Runs made even a
        ' millisecond apart therefore write to different folders.
        Dim IO_PATH As String = "OUT_" & 都道府県 & 保険者 & "_" & Date.Now.ToString("yyyyMMdd") & "_" & Date.Now.ToString("HHmmss") & Date.Now.Millisecond.ToString("000")

        Try
            ' Any directory part makes GetFileName differ from the input, so "sub\a.csv" yields
            ' "a.csv" and is rejected. With "." and "..", this keeps the output file directly
            ' inside the run folder.
            If CSV.Value <> Path.GetFileName(CSV.Value) OrElse CSV.Value = "." OrElse CSV.Value = ".." _
                OrElse CSV.Value.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 Then
                Throw New ArgumentException("出力ファイル名が不正です。")
            End If

            ' The flag is set only after Connect returns, so Finally disconnects only a connection
            ' that was actually opened. A bad file name throws before this point and skips the
            ' disconnect.
            db_jis.DBJ.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            dbOpenF = True

            ' CreateDirectory also creates any missing parent folders and does nothing if the
            ' folder already exists.
            Directory.CreateDirectory(WW_WorkPath & "\" & IO_PATH)

            ' The count is reset here so the check after the Select reflects only the writer
            ' called in this run.
            db_jis.JISCNT = 0

            ' F1 forms use JY070411F1CV and the others use JY070411CV, and the code is taken from
            ' the form ID, so "JY070415F1" passes "7415". An unmatched value runs no writer,
            ' JISCNT stays 0, and the no-data message follows.
            Select Case 様式.Value
                Case "JY070411F1"
                    db_jis.JY070411F1CV(WW_WorkPath & "\" & IO_PATH & "\" & CSV.Value, 年度, 都道府県, 保険者, "7411")
                Case "JY070411"
                    db_jis.JY070411CV(複数保険者, WW_WorkPath & "\" & IO_PATH & "\" & CSV.Value, 年度, 都道府県, 保険者, "7411")
                Case "JY070412F1"
                    db_jis.JY070411F1CV(WW_WorkPath & "\" & IO_PATH & "\" & CSV.Value, 年度, 都道府県, 保険者, "7412")
                Case "JY070412"
                    db_jis.JY070411CV(複数保険者, WW_WorkPath & "\" & IO_PATH & "\" & CSV.Value, 年度, 都道府県, 保険者, "7412")
                Case "JY070413F1"
                    db_jis.JY070411F1CV(WW_WorkPath & "\" & IO_PATH & "\" & CSV.Value, 年度, 都道府県, 保険者, "7413")
                Case "JY070413"
                    db_jis.JY070411CV(複数保険者, WW_WorkPath & "\" & IO_PATH & "\" & CSV.Value, 年度, 都道府県, 保険者, "7413")
                Case "JY070414F1"
                    db_jis.JY070411F1CV(WW_WorkPath & "\" & IO_PATH & "\" & CSV.Value, 年度, 都道府県, 保険者, "7414")
                Case "JY070414"
                    db_jis.JY070411CV(複数保険者, WW_WorkPath & "\" & IO_PATH & "\" & CSV.Value, 年度, 都道府県, 保険者, "7414")
                Case "JY070415F1"
                    db_jis.JY070411F1CV(WW_WorkPath & "\" & IO_PATH & "\" & CSV.Value, 年度, 都道府県, 保険者, "7415")
                Case "JY070415"
                    db_jis.JY070411CV(複数保険者, WW_WorkPath & "\" & IO_PATH & "\" & CSV.Value, 年度, 都道府県, 保険者, "7415")
                Case "JY070416F1"
                    db_jis.JY070411F1CV(WW_WorkPath & "\" & IO_PATH & "\" & CSV.Value, 年度, 都道府県, 保険者, "7416")
                Case "JY070416"
                    db_jis.JY070411CV(複数保険者, WW_WorkPath & "\" & IO_PATH & "\" & CSV.Value, 年度, 都道府県, 保険者, "7416")
                Case "JY070417F1"
                    db_jis.JY070411F1CV(WW_WorkPath & "\" & IO_PATH & "\" & CSV.Value, 年度, 都道府県, 保険者, "7417")
                Case "JY070417"
                    db_jis.JY070411CV(複数保険者, WW_WorkPath & "\" & IO_PATH & "\" & CSV.Value, 年度, 都道府県, 保険者, "7417")
                Case "JY070418F1"
                    db_jis.JY070411F1CV(WW_WorkPath & "\" & IO_PATH & "\" & CSV.Value, 年度, 都道府県, 保険者, "7418")
                Case "JY070418"
                    db_jis.JY070411CV(複数保険者, WW_WorkPath & "\" & IO_PATH & "\" & CSV.Value, 年度, 都道府県, 保険者, "7418")
                Case "JY070419F1"
                    db_jis.JY070411F1CV(WW_WorkPath & "\" & IO_PATH & "\" & CSV.Value, 年度, 都道府県, 保険者, "7419")
                Case "JY070419"
                    db_jis.JY070411CV(複数保険者, WW_WorkPath & "\" & IO_PATH & "\" & CSV.Value, 年度, 都道府県, 保険者, "7419")
                Case "JY07041AF1"
                    db_jis.JY070411F1CV(WW_WorkPath & "\" & IO_PATH & "\" & CSV.Value, 年度, 都道府県, 保険者, "741A")
                Case "JY07041A"
                    db_jis.JY070411CV(複数保険者, WW_WorkPath & "\" & IO_PATH & "\" & CSV.Value, 年度, 都道府県, 保険者, "741A")
            End Select

            ' Exit Function still runs Finally, so the connection closes, but the empty run folder
            ' is left in place.
            If db_jis.JISCNT = 0 Then
                MSG_STR.Value = "出力対象のデータが有りませんでした。"
                MSG_KBN.Value = "1"
                CSV出力処理 = False
                Exit Function
            End If

            'ダウンロードパラメータセット
            DWNAME.Value = CSV.Value
            ' The full path goes both into the hidden field and into the session under
            ' JMENU2_K741_DWPATH.
            DWPATH.Value = WW_WorkPath & "\" & IO_PATH & "\" & CSV.Value
            Session.Item("JMENU2_K741_DWPATH") = DWPATH.Value
            処理.Value = "ダウンロード"

            cm.Log_Put(userid.Value, 年度, 年度, HNM.Text, "実績報告", "ＣＳＶ出力処理　" & 様式名 & "（正常終了）", "")

            CSV出力処理 = True

        Catch ex As Exception
            ' Any exception, including the file-name check, ends here. Its message is shown
            ' through MSG_STR, and the function returns False.
            cm.Log_Put(userid.Value, 年度, 年度, HNM.Text, "実績報告", "ＣＳＶ出力処理　" & 様式名 & "（失敗）", "")

            If tranF Then
                tranF = False
                db_jis.DBJ.RollbackTransaction()
            End If
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
            CSV出力処理 = False
            Exit Function
        Finally
            If dbOpenF Then
                db_jis.DBJ.Disconnect()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Every listed SEL_ box shares this handler, so the button reads 選択処理 while any box is checked
    ''' and 一括処理 when none is.
    ''' </summary>
    Private Sub SEL_CheckedChanged(sender As Object, e As EventArgs) _
        Handles SEL_116.CheckedChanged, SEL_117.CheckedChanged, SEL_118.CheckedChanged,
        SEL_119.CheckedChanged, SEL_120.CheckedChanged, SEL_121.CheckedChanged, SEL_122.CheckedChanged,
        SEL_123.CheckedChanged, SEL_124.CheckedChanged, SEL_125.CheckedChanged, SEL_126.CheckedChanged,
        SEL_127.CheckedChanged, SEL_226.CheckedChanged, SEL_227.CheckedChanged, SEL_228.CheckedChanged,
        SEL_229.CheckedChanged, SEL_230.CheckedChanged, SEL_231.CheckedChanged,
        SEL_249.CheckedChanged, SEL_250.CheckedChanged

        If SelStatus() Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If

    End Sub

    Private Function SelStatus() As Boolean

        SelStatus = False

        ' Control IDs are built with three-digit padding, so i = 7 looks up "SEL_007". Missing IDs
        ' are skipped, and the loop stops at the first checked box.
        For i As Integer = 1 To 選択数
            If CType(Page.FindControl("SEL_" & i.ToString("000")), System.Web.UI.WebControls.CheckBox) IsNot Nothing Then
                If CType(Page.FindControl("SEL_" & i.ToString("000")), System.Web.UI.WebControls.CheckBox).Checked Then
                    SelStatus = True
                    Exit For
                End If
            End If
        Next

    End Function

    ''' <summary>
    ''' wSel 0 marks every index, 999 copies each checkbox's state, and any other value marks only
    ''' that index. With 選択数 = 5 and wSel = 3, Sel(1..5) becomes 0,0,1,0,0, and a wSel outside
    ''' 1..選択数 leaves all of them 0.
    ''' </summary>
    Private Sub PriSelSet(ByVal wSel As Integer)

        If wSel = 0 Then

            For i As Integer = 1 To 選択数
                ' The array grows one slot per pass up to upper bound 選択数 while keeping earlier
                ' values. Slot 0 is never assigned here.
                ReDim Preserve Psel.Sel(i)
                Psel.Sel(i) = 1

            Next

        ElseIf wSel = 999 Then

            For i As Integer = 1 To 選択数
                ReDim Preserve Psel.Sel(i)
                If CType(Page.FindControl("SEL_" & i.ToString("000")), System.Web.UI.WebControls.CheckBox) IsNot Nothing Then
                    If CType(Page.FindControl("SEL_" & i.ToString("000")), System.Web.UI.WebControls.CheckBox).Checked Then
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

        ' Psel is kept in the session so that later requests see this selection.
        Session("PriSel") = Psel

    End Sub

    ''' <summary>
    ''' Returns 1, and sets pm.gLock to 1, when KLSYSLOCK holds a year at or after gﾈﾝﾄﾞ for
    ''' this prefecture and this user's HCD, or when the lookup fails. A missing row, NULL, or a
    ''' value that isn't a date means 0.
    ''' </summary>
    Protected Function SysLock_Get() As Integer

        Dim odbcDb As New OdbcDbIf
        Dim drKyo As OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim wDATE As String = ""

        ' Both results are cleared before the lookup, so every later branch only has to set them.
        SysLock_Get = 0
        pm.gLock = 0

        Try

            odbcDb.ConnectKyo("klkyo", "kokuho", "YOUR_DB_PASSWORD", -1)


            sqlstr = ""
            sqlstr += " select"
            sqlstr += " TALBETRA_YM"
            sqlstr += " from KLSYSLOCK"
            sqlstr += " where TALBETRA = 1"
            sqlstr += "   and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ' Single quotes in the user id are doubled so the id stays inside the SQL string
            ' literal.
            sqlstr += "   and HCD = (select HCD from KLUSER where ID = '" & Replace(guserid, "'", "''") & "')"
            sqlstr += ";"

            drKyo = odbcDb.ExecuteSql2(sqlstr, -1)

            ' Only the first returned row is examined.
            If drKyo.HasRows AndAlso drKyo.Read() Then

                If Not IsDBNull(drKyo("TALBETRA_YM")) Then
                    ' The stored year is turned into January 1 of that year, so 2023 becomes
                    ' "2023/01/01". Against a gﾈﾝﾄﾞ of 2023/04/01 that is not locked, while 2024
                    ' would be.
                    wDATE = drKyo("TALBETRA_YM") & "/01/01"
                Else
                    wDATE = ""
                End If

                If Not IsDate(wDATE) Then

                    SysLock_Get = 0
                    pm.gLock = 0

                Else

                    If Date.Parse(wDATE) >= gﾈﾝﾄﾞ Then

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

            ' If anything above throws, the function returns 1 and pm.gLock is set to 1, so the
            ' year is treated as locked.
            Session("Param") = pm

        Catch ex As Exception

            SysLock_Get = 1
            pm.gLock = 1
            Session("Param") = pm

        Finally

            ' The reader and the connection object are released on the success path and the error
            ' path alike.
            If drKyo IsNot Nothing Then
                drKyo.Dispose()
            End If
            odbcDb.Dispose()
            odbcDb.Disconnect()

        End Try

    End Function

End Class
