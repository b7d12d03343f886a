' Part of a web page class that exports a chosen report form to CSV, keeps track of checkbox
' selections, and checks whether the working year is locked. CSV出力処理 reads the year and two codes
' from hidden fields and picks an export routine from the form code in 様式. It writes into a new
' timestamped folder under the WorkPath setting. On success it places the file path in hidden
' fields and Session for a later download. SelStatus and PriSelSet scan controls named SEL_ plus a
' three-digit number from 1 to 選択数, and PriSelSet saves its result in Session("PriSel").
' SysLock_Get reads KLSYSLOCK and records the lock state in pm.gLock and Session("Param").
Imports System.Configuration
Imports System.Data.Odbc
Imports System.Web.UI
Imports System.Web.UI.WebControls
Partial Public Class JMENU2_K711
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Returns True only when the chosen routine left FPD.JISCNT above zero. An empty result or an
    ''' exception returns False with a message in MSG_STR and MSG_KBN set to 1. 複数保険者 goes only to
    ''' the non-F1 routines, and 様式名 appears only in the log text.
    ''' </summary>
    Private Function CSV出力処理(複数保険者 As Integer, 様式名 As String) As Boolean
        Dim Nendo As String = ""
        Dim TCD As String = ""
        Dim HCD As String = ""
        Dim FPD As New FPDCLASSjcsv
        Dim ReadCON As Boolean = False
        Dim TrnCON As Boolean = False
        CSV出力処理 = False
        Nendo = 年度_SV.Value
        ' Val turns the hidden field into a number that is then stored back as a string, so
        ' leading zeros and non-numeric text are lost: "013" becomes "13" and "abc" becomes "0".
        TCD = Val(TCD_SV.Value)
        HCD = Val(HCD_SV.Value)
        Dim KOSHIDIR As String = ConfigurationManager.AppSettings("WorkPath")
        ' The folder name joins both codes with the date and the time down to milliseconds, for
        ' example OUT_135_yyyyMMdd_140509042 for TCD 13 and HCD 5 at 14:05:09.042. The millisecond
        ' suffix separates exports made within the same second.
        Dim OUTDIR As String = "OUT_" & TCD & HCD & "_" & Date.Now.ToString("yyyyMMdd") & "_" & Date.Now.ToString("HHmmss") & Date.Now.Millisecond.ToString("000")
        Dim CSVNAME As String = ""
        Try
            ' GetFileName keeps only the last segment of the posted name, so any directory part
            ' sent with it is dropped and the file is written inside OUTDIR.
            CSVNAME = System.IO.Path.GetFileName(CSV.Value)
            Call FPD.DBJ.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
            ' ReadCON is set only after Connect returns, so the Finally block disconnects only a
            ' connection that was actually opened.
            ReadCON = True
            System.IO.Directory.CreateDirectory(KOSHIDIR & "\" & OUTDIR)
            ' Reset here so the zero check below reflects only what the export call just left in
            ' JISCNT.
            FPD.JISCNT = 0
            ' Codes 7112 through 711A share the JY070112 routines and differ only in the code
            ' passed last. For example, JY070115F1 calls JY070112F1CV with "7115". The F1 variants
            ' take no 複数保険者 argument.
            Select Case 様式.Value
                Case "JY070111F1"
                    Call FPD.JY070111F1CV(KOSHIDIR & "\" & OUTDIR & "\" & CSVNAME, Nendo, TCD, HCD, "7111")
                Case "JY070111"
                    FPD.JY070111CV(複数保険者, KOSHIDIR & "\" & OUTDIR & "\" & CSVNAME, Nendo, TCD, HCD, "7111")
                Case "JY070112F1"
                    FPD.JY070112F1CV(KOSHIDIR & "\" & OUTDIR & "\" & CSVNAME, Nendo, TCD, HCD, "7112")
                Case "JY070112"
                    FPD.JY070112CV(複数保険者, KOSHIDIR & "\" & OUTDIR & "\" & CSVNAME, Nendo, TCD, HCD, "7112")
                Case "JY070113F1"
                    FPD.JY070112F1CV(KOSHIDIR & "\" & OUTDIR & "\" & CSVNAME, Nendo, TCD, HCD, "7113")
                Case "JY070113"
                    FPD.JY070112CV(複数保険者, KOSHIDIR & "\" & OUTDIR & "\" & CSVNAME, Nendo, TCD, HCD, "7113")
                Case "JY070114F1"
                    FPD.JY070112F1CV(KOSHIDIR & "\" & OUTDIR & "\" & CSVNAME, Nendo, TCD, HCD, "7114")
                Case "JY070114"
                    FPD.JY070112CV(複数保険者, KOSHIDIR & "\" & OUTDIR & "\" & CSVNAME, Nendo, TCD, HCD, "7114")
                Case "JY070115F1"
                    FPD.JY070112F1CV(KOSHIDIR & "\" & OUTDIR & "\" & CSVNAME, Nendo, TCD, HCD, "7115")
                Case "JY070115"
                    FPD.JY070112CV(複数保険者, KOSHIDIR & "\" & OUTDIR & "\" & CSVNAME, Nendo, TCD, HCD, "7115")
                Case "JY070116F1"
                    FPD.JY070112F1CV(KOSHIDIR & "\" & OUTDIR & "\" & CSVNAME, Nendo, TCD, HCD, "7116")
                Case "JY070116"
                    FPD.JY070112CV(複数保険者, KOSHIDIR & "\" & OUTDIR & "\" & CSVNAME, Nendo, TCD, HCD, "7116")
                Case "JY070117F1"
                    FPD.JY070112F1CV(KOSHIDIR & "\" & OUTDIR & "\" & CSVNAME, Nendo, TCD, HCD, "7117")
                Case "JY070117"
                    FPD.JY070112CV(複数保険者, KOSHIDIR & "\" & OUTDIR & "\" & CSVNAME, Nendo, TCD, HCD, "7117")
                Case "JY070118F1"
                    FPD.JY070112F1CV(KOSHIDIR & "\" & OUTDIR & "\" & CSVNAME, Nendo, TCD, HCD, "7118")
                Case "JY070118"
                    FPD.JY070112CV(複数保険者, KOSHIDIR & "\" & OUTDIR & "\" & CSVNAME, Nendo, TCD, HCD, "7118")
                Case "JY070119F1"
                    FPD.JY070112F1CV(KOSHIDIR & "\" & OUTDIR & "\" & CSVNAME, Nendo, TCD, HCD, "7119")
                Case "JY070119"
                    FPD.JY070112CV(複数保険者, KOSHIDIR & "\" & OUTDIR & "\" & CSVNAME, Nendo, TCD, HCD, "7119")
                Case "JY07011AF1"
                    FPD.JY070112F1CV(KOSHIDIR & "\" & OUTDIR & "\" & CSVNAME, Nendo, TCD, HCD, "711A")
                Case "JY07011A"
                    FPD.JY070112CV(複数保険者, KOSHIDIR & "\" & OUTDIR & "\" & CSVNAME, Nendo, TCD, HCD, "711A")
            End Select
            ' A form code that matches no Case also ends up here, because JISCNT stays at zero.
            If FPD.JISCNT = 0 Then
                MSG_STR.Value = "出力対象のデータが有りませんでした。"
                MSG_KBN.Value = "1"
                CSV出力処理 = False
            Else
                DWNAME.Value = CSVNAME
                DWPATH.Value = KOSHIDIR & "\" & OUTDIR & "\" & CSVNAME
                ' The full server path is also kept in Session under a key for this page, and 処理
                ' is switched to ダウンロード for the next step.
                Session.Item("JMENU2_K711_DWPATH") = DWPATH.Value
                処理.Value = "ダウンロード"
                Call cm.Log_Put(userid.Value, Nendo, Nendo, HNM.Text, "実績報告", "ＣＳＶ出力処理　" & 様式名 & "（正常終了）", "")
                CSV出力処理 = True
            End If
        Catch ex As Exception
            ' The failure is logged first, and the exception text then becomes the user-visible
            ' message.
            Call cm.Log_Put(userid.Value, Nendo, Nendo, HNM.Text, "実績報告", "ＣＳＶ出力処理　" & 様式名 & "（失敗）", "")
            If TrnCON = True Then
                TrnCON = False
                Call FPD.DBJ.RollbackTransaction()
            End If
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
            CSV出力処理 = False
        Finally
            If ReadCON = True Then
                Call FPD.DBJ.Disconnect()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Relabels the bulk button to 選択処理 when any numbered box is checked and to 一括処理 otherwise.
    ''' Only the boxes listed here raise this event, but SelStatus checks every number up to 選択数.
    ''' </summary>
    Private Sub SEL_CheckedChanged(sender As Object, e As EventArgs) Handles _
        SEL_017.CheckedChanged, SEL_018.CheckedChanged, SEL_019.CheckedChanged, SEL_020.CheckedChanged,
        SEL_021.CheckedChanged, SEL_022.CheckedChanged, SEL_023.CheckedChanged, SEL_024.CheckedChanged, SEL_025.CheckedChanged,
        SEL_026.CheckedChanged, SEL_027.CheckedChanged, SEL_028.CheckedChanged, SEL_193.CheckedChanged, SEL_194.CheckedChanged,
        SEL_195.CheckedChanged, SEL_196.CheckedChanged, SEL_197.CheckedChanged, SEL_198.CheckedChanged, SEL_238.CheckedChanged,
        SEL_239.CheckedChanged
        If SelStatus() = True Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If
    End Sub


    ''' <summary>
    ''' Scans from SEL_001 upward and stops at the first checked box. Numbers with no matching
    ''' control are skipped, and a 選択数 of zero or less yields False.
    ''' </summary>
    Private Function SelStatus() As Boolean
        SelStatus = False
        For K As Integer = 1 To 選択数
            If IsNothing(Page.FindControl("SEL_" & K.ToString("000"))) = False Then
                If CType(Page.FindControl("SEL_" & K.ToString("000")), CheckBox).Checked = True Then
                    SelStatus = True
                    Exit For
                End If
            End If
        Next
    End Function

    '-----------------------------------------------------------------------------------------------
    '　機能：選択肢の選択状態を元にチェックボックスの状況を復元
    '　引数：wSel：選択状態を戻す項目番号
    '　戻値：なし
    '-----------------------------------------------------------------------------------------------
    Private Sub PriSelSet(ByVal wSel As Integer)
        ' Psel.Sel grows by one slot per pass through ReDim Preserve and ends with indexes 0 to
        ' 選択数. Slot K mirrors SEL_K, and index 0 is not set here.
        Dim wIX As Integer


        ' A wSel of 0 marks every item as selected, 999 copies the current checkbox states, and
        ' any other value selects just that item. For example, wSel 3 with 選択数 5 gives 0,0,1,0,0
        ' in slots 1 to 5, and a value above 選択数 leaves every slot at 0.
        If wSel = 0 Then
            For wIX = 1 To 選択数
                ReDim Preserve Psel.Sel(wIX)
                Psel.Sel(wIX) = 1
            Next
        ElseIf wSel = 999 Then
            For wIX = 1 To 選択数
                ReDim Preserve Psel.Sel(wIX)
                ' A number with no matching control counts as unselected.
                If IsNothing(Page.FindControl("SEL_" & wIX.ToString("000"))) = False Then
                    If CType(Page.FindControl("SEL_" & wIX.ToString("000")), CheckBox).Checked = True Then
                        Psel.Sel(wIX) = 1
                    Else
                        Psel.Sel(wIX) = 0
                    End If
                Else
                    Psel.Sel(wIX) = 0
                End If
            Next

        Else
            For wIX = 1 To 選択数
                ReDim Preserve Psel.Sel(wIX)
                If wIX = wSel Then
                    Psel.Sel(wIX) = 1
                Else
                    Psel.Sel(wIX) = 0
                End If
            Next
        End If
        ' The whole structure goes into Session so that a later request can restore the checkboxes
        ' from it.
        Session("PriSel") = Psel
    End Sub


    '-----------------------------------------------------------------------------------------------
    '　機能：メニューのボタン制御フラグを定義
    '　引数：なし
    '　戻値：なし
    '-----------------------------------------------------------------------------------------------
    Private Structure MenuF
        Public 処理F As Integer
        Public 県計F As Integer
        Public 複保F As Integer
        Public 継続F As String
        Public 再設F As Integer
        ''' <summary>
        ''' Because 選択F is a dynamic array, it holds Nothing in a new MenuF until it is sized.
        ''' </summary>
        Public 選択F() As Integer
    End Structure

    '-----------------------------------------------------------------------------------------------
    '　機能：作業中使用するシステムがロックされているか検査する
    '　引数：なし
    '　戻値：ロック状態
    '-----------------------------------------------------------------------------------------------
    Protected Function SysLock_Get() As Integer
        ' Returns 1 for locked and 0 for unlocked and copies the same value into pm.gLock. A
        ' failure to connect, run the query or read the row gives the locked result.
        Dim db_access As New OdbcDbIf
        Dim db_reader As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim W_DATE As String = ""
        SysLock_Get = 0
        pm.gLock = 0

        Try

            db_access.ConnectKyo("klkyo", "kokuho", "DB_PASSWORD", -1)

            sql = ""
            sql &= " select"
            sql &= " TALBETRA_YM"
            sql &= " from KLSYSLOCK"
            sql &= " where TALBETRA = 1"
            ' The prefecture code is inserted as is. The user id is quoted with each single quote
            ' doubled, so an id containing ' is sent as ''.
            sql &= "   and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            sql &= "   and HCD = (select HCD from KLUSER where ID = '" & Replace(guserid, "'", "''") & "')"
            sql &= ";"

            db_reader = db_access.ExecuteSql2(sql, -1)

            ' Only the first returned row is examined, and no row at all leaves the year unlocked.
            If db_reader.Read() = True Then
                If IsDBNull(db_reader("TALBETRA_YM")) = False Then
                    ' TALBETRA_YM is read as a year. A value Y becomes Y/01/01, and the year counts
                    ' as locked when that date is on or after gﾈﾝﾄﾞ.
                    W_DATE = db_reader("TALBETRA_YM") & "/01/01"
                Else
                    W_DATE = ""
                End If
                ' A null or unparsable TALBETRA_YM, like a missing row, leaves the year unlocked.
                If IsDate(W_DATE) = False Then
                    SysLock_Get = 0
                    pm.gLock = 0
                Else
                    If Date.Parse(W_DATE) >= gﾈﾝﾄﾞ Then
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
            ' On any exception this line is skipped; the Catch block then stores the year as
            ' locked in Session("Param") and the function returns 1.
            Session("Param") = pm

        Catch ex As Exception
            SysLock_Get = 1
            pm.gLock = 1
            Session("Param") = pm
        Finally
            ' The reader is still Nothing if the query was never reached, so it is disposed only
            ' when set. db_access is created before Try, so it exists when cleanup runs.
            If db_reader IsNot Nothing Then
                db_reader.Dispose()
            End If
            db_access.Dispose()
            db_access.Disconnect()
        End Try

    End Function
End Class
