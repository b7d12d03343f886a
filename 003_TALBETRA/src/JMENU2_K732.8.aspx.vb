' Builds a CSV export for one of several report forms and handles this page's checkbox selection
' and lock state. The export reads year, prefecture and insurer from hidden fields, opens the
' "kokuho" connection, and writes the file into a new timestamped folder under the WorkPath
' setting. It then stores the file name and path in hidden fields and in Session for download,
' setting 処理 to "ダウンロード". The checkbox helpers scan controls SEL_001 through SEL_ up to 選択数,
' either to relabel the bulk button or to build Psel.Sel, which is saved to Session("PriSel").
' SysLock_Get reads the lock year-month for the user's insurer and saves the resulting pm.gLock to
' Session("Param").
Imports System.Data.OleDb
Imports System.IO
Imports System.IO.Path
Imports System.Data.Odbc
Imports System.DBNull
Imports System.Web.UI.WebControls

Partial Public Class JMENU2_K732
    Inherits System.Web.UI.Page

    '選択数 1～253

    '選択フラグ構造体
    Private Structure MenuF
        Public 処理F As Integer
        Public 県計F As Integer
        Public 複保F As Integer
        Public 継続F As String
        Public 再設F As Integer
        Public 選択F() As Integer
    End Structure

    '******************************************
    '　ＣＳＶ出力処理
    '******************************************
    Private Function CSV出力処理(ByVal 複数保険者 As Integer, ByVal 様式名 As String) As Boolean
        Dim 年度s As String = ""
        Dim 都道府県s As String = ""
        Dim 保険者s As String = ""
        Dim FP As New FPDCLASSjcsv
        Dim blnDBOpen As Boolean = False
        Dim blnBegin As Boolean = False

        ' Starts as failure; True is assigned only after a file with at least one record has been
        ' written and logged.
        CSV出力処理 = False
        '年度
        年度s = 年度_SV.Value
        '都道府県
        都道府県s = Val(TCD_SV.Value)
        '保険者
        保険者s = Val(HCD_SV.Value)

        Dim strWorkPath As String = System.Configuration.ConfigurationManager.AppSettings("WorkPath")
        ' The folder name is "OUT_" plus the prefecture and insurer digits joined with no
        ' separator, then the date and the time to the millisecond, for example
        ' OUT_135_<yyyyMMdd>_<HHmmssfff> for prefecture 13 and insurer 5.
        Dim strWorkFold As String = "OUT_" & 都道府県s & 保険者s & "_" & DateTime.Now.ToString("yyyyMMdd") & "_" & DateTime.Now.ToString("HHmmss") & DateTime.Now.Millisecond.ToString("000")

        Try
            ' Connecting happens inside the Try, so the Finally disconnects even when the
            ' file-name check below throws.
            FP.DBJ.Connect("kokuho", "kokuho", "kokuho", -1)
            blnDBOpen = True

            '出力ファイルパス（WORKフォルダ直下に限定）
            Dim strCsvName As String = GetFileName(CSV.Value)
            ' GetFileName drops any directory part from the client-supplied CSV value.
            Dim strCsvPath As String = strWorkPath & "\" & strWorkFold & "\" & strCsvName
            ' The check requires a non-empty name and requires the resolved file to sit directly
            ' in the work folder. A name such as ".." resolves outside that folder and is
            ' rejected.
            If String.IsNullOrEmpty(strCsvName) OrElse _
               Not String.Equals(GetDirectoryName(GetFullPath(strCsvPath)), GetFullPath(strWorkPath & "\" & strWorkFold).TrimEnd("\"c), StringComparison.OrdinalIgnoreCase) Then
                Throw New ArgumentException("出力ファイル名が不正です。")
            End If

            'WORKパス作成
            Directory.CreateDirectory(strWorkPath & "\" & strWorkFold)
            ' The counter is zeroed here because it is read after the Select to decide whether
            ' anything was exported.
            FP.JISCNT = 0
            ' Each "F1" form goes to JY070321F1CV, which takes no multi-insurer flag. Each plain
            ' form goes to JY070321CV, and the last argument is the form's code, so "JY07032A"
            ' passes "732A". A value matching no case exports nothing, leaves JISCNT at 0 and
            ' shows the no-data message.
            Select Case 様式.Value
                Case "JY070321F1"
                    FP.JY070321F1CV(strCsvPath, 年度s, 都道府県s, 保険者s, "7321")
                Case "JY070321"
                    FP.JY070321CV(複数保険者, strCsvPath, 年度s, 都道府県s, 保険者s, "7321")
                Case "JY070322F1"
                    FP.JY070321F1CV(strCsvPath, 年度s, 都道府県s, 保険者s, "7322")
                Case "JY070322"
                    FP.JY070321CV(複数保険者, strCsvPath, 年度s, 都道府県s, 保険者s, "7322")
                Case "JY070323F1"
                    FP.JY070321F1CV(strCsvPath, 年度s, 都道府県s, 保険者s, "7323")
                Case "JY070323"
                    FP.JY070321CV(複数保険者, strCsvPath, 年度s, 都道府県s, 保険者s, "7323")
                Case "JY070324F1"
                    FP.JY070321F1CV(strCsvPath, 年度s, 都道府県s, 保険者s, "7324")
                Case "JY070324"
                    FP.JY070321CV(複数保険者, strCsvPath, 年度s, 都道府県s, 保険者s, "7324")
                Case "JY070325F1"
                    FP.JY070321F1CV(strCsvPath, 年度s, 都道府県s, 保険者s, "7325")
                Case "JY070325"
                    FP.JY070321CV(複数保険者, strCsvPath, 年度s, 都道府県s, 保険者s, "7325")
                Case "JY070326F1"
                    FP.JY070321F1CV(strCsvPath, 年度s, 都道府県s, 保険者s, "7326")
                Case "JY070326"
                    FP.JY070321CV(複数保険者, strCsvPath, 年度s, 都道府県s, 保険者s, "7326")
                Case "JY070327F1"
                    FP.JY070321F1CV(strCsvPath, 年度s, 都道府県s, 保険者s, "7327")
                Case "JY070327"
                    FP.JY070321CV(複数保険者, strCsvPath, 年度s, 都道府県s, 保険者s, "7327")
                Case "JY070328F1"
                    FP.JY070321F1CV(strCsvPath, 年度s, 都道府県s, 保険者s, "7328")
                Case "JY070328"
                    FP.JY070321CV(複数保険者, strCsvPath, 年度s, 都道府県s, 保険者s, "7328")
                Case "JY070329F1"
                    FP.JY070321F1CV(strCsvPath, 年度s, 都道府県s, 保険者s, "7329")
                Case "JY070329"
                    FP.JY070321CV(複数保険者, strCsvPath, 年度s, 都道府県s, 保険者s, "7329")
                Case "JY07032AF1"
                    FP.JY070321F1CV(strCsvPath, 年度s, 都道府県s, 保険者s, "732A")
                Case "JY07032A"
                    FP.JY070321CV(複数保険者, strCsvPath, 年度s, 都道府県s, 保険者s, "732A")
            End Select

            ' When no rows were written, the function returns False, but the work folder created
            ' above is left in place.
            If FP.JISCNT = 0 Then
                MSG_STR.Value = "出力対象のデータが有りませんでした。"
                MSG_KBN.Value = "1"
                CSV出力処理 = False
                Exit Function
            End If

            DWNAME.Value = strCsvName
            DWPATH.Value = strCsvPath
            ' The same path is also kept in Session under this page-specific key.
            Session.Item("JMENU2_K732_DWPATH") = DWPATH.Value
            処理.Value = "ダウンロード"

            cm.Log_Put(userid.Value, 年度s, 年度s, HNM.Text, "実績報告", "ＣＳＶ出力処理　" & 様式名 & "（正常終了）", "")

            CSV出力処理 = True

        Catch ex As Exception
            cm.Log_Put(userid.Value, 年度s, 年度s, HNM.Text, "実績報告", "ＣＳＶ出力処理　" & 様式名 & "（失敗）", "")
            '例外が発生した時の処理
            If blnBegin = True Then
                blnBegin = False
                FP.DBJ.RollbackTransaction()
            End If

            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"

            CSV出力処理 = False
        Finally
            ' Disconnect runs only when Connect succeeded, including after the early Exit
            ' Function.
            If blnDBOpen = True Then
                FP.DBJ.Disconnect()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Only the listed checkboxes raise this event, but SelStatus checks every SEL_ control, so the
    ''' caption reads "選択処理" whenever any of them is checked.
    ''' </summary>
    Private Sub SEL_CheckedChanged(sender As Object, e As EventArgs) Handles _
                SEL_094.CheckedChanged, SEL_095.CheckedChanged, SEL_096.CheckedChanged, SEL_097.CheckedChanged, SEL_098.CheckedChanged, SEL_099.CheckedChanged, SEL_100.CheckedChanged, _
                SEL_101.CheckedChanged, SEL_102.CheckedChanged, SEL_103.CheckedChanged, SEL_104.CheckedChanged, SEL_105.CheckedChanged, SEL_220.CheckedChanged, SEL_221.CheckedChanged, SEL_222.CheckedChanged, _
                SEL_223.CheckedChanged, SEL_224.CheckedChanged, SEL_225.CheckedChanged, SEL_247.CheckedChanged, SEL_248.CheckedChanged

        If SelStatus() Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If

    End Sub
    '*****************************************
    '　チェック有無判定処理(戻り値:True/False）
    '******************************************
    Private Function SelStatus() As Boolean
        Dim SW As Boolean = False
        For i As Integer = 1 To 選択数
            ' IDs are zero-padded to three digits, for example SEL_007. FindControl searches from
            ' the Page, and any ID that returns Nothing is skipped.
            Dim CB As CheckBox = CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox)
            If CB IsNot Nothing Then
                If CB.Checked = True Then
                    SW = True
                    ' Stops at the first checked box, since a single one decides the result.
                    Exit For
                End If
            End If
        Next

        Return SW
    End Function
    '**************************************************
    '　定期更新処理選択処理
    '　wSel = 0:未選択　999:チェック選択　それ以外:選択した利用者
    '**************************************************
    Private Sub PriSelSet(ByVal wSel As Integer)
        ' With wSel 0, every entry is 1. With 999, entries follow the checkbox states. Any other
        ' value marks only that index, so wSel 5 gives Sel(5)=1 and all others 0, and a value
        ' above 選択数 gives all zeros.
        If wSel = 0 Then
            For i As Integer = 1 To 選択数
                ' ReDim Preserve grows the array one slot at a time up to index i, keeping earlier
                ' values. Index 0 is never assigned.
                ReDim Preserve Psel.Sel(i)
                Psel.Sel(i) = 1
            Next
        Else
            If wSel = 999 Then
                For i As Integer = 1 To 選択数
                    ReDim Preserve Psel.Sel(i)
                    Dim CB As CheckBox = CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox)
                    If CB IsNot Nothing Then
                        If CB.Checked = True Then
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
        End If
        ' The whole selection structure is saved to Session("PriSel") in every mode.
        Session("PriSel") = Psel
    End Sub
    '*********************************************************************
    '　システムロック(事務処理中)のセット処理（戻り値：1=ロック中/0=ロック無し)  
    '　　KLSYSLOCK から対象保険者のロック年月を読み込む
    Protected Function SysLock_Get() As Integer
        Dim iRet As Integer
        Dim KLsql As String = ""
        Dim ODBC As New OdbcDbIf
        Dim obdr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim gLockYM As String = ""

        ' Defaults to unlocked; only a readable lock date at or after gﾈﾝﾄﾞ, or an error, sets 1.
        iRet = 0

        'システムロック取得（初期値）
        pm.gLock = 0

        Try
            ODBC.ConnectKyo("klkyo", "kokuho", "kokuho", -1)

            KLsql = ""
            KLsql = KLsql & " select"
            KLsql = KLsql & " TALBETRA_YM"
            KLsql = KLsql & " from KLSYSLOCK"
            KLsql = KLsql & " where TALBETRA = 1"
            ' The prefecture number is inserted without quotes. The user ID is quoted, with single
            ' quotes doubled, and a subquery resolves it to that user's HCD.
            KLsql = KLsql & "   and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            KLsql = KLsql & "   and HCD = (select HCD from KLUSER where ID = '" & Replace(guserid, "'", "''") & "')"
            KLsql = KLsql & ";"

            obdr = ODBC.ExecuteSql2(KLsql, -1)
            ' No matching lock row means unlocked.
            If obdr.Read() Then
                If obdr.Item("TALBETRA_YM") IsNot DBNull.Value Then
                    ' "/01/01" is appended to the stored value, so only values that still form a
                    ' valid date after this suffix can produce a lock.
                    gLockYM = obdr.Item("TALBETRA_YM") & "/01/01"
                Else
                    gLockYM = ""
                End If
                If IsDate(gLockYM) = True Then
                    ' Locked when the lock date is on or after gﾈﾝﾄﾞ.
                    If Date.Parse(gLockYM) >= gﾈﾝﾄﾞ Then
                        iRet = 1
                        pm.gLock = 1
                    Else
                        iRet = 0
                        pm.gLock = 0
                    End If
                Else
                    iRet = 0
                    pm.gLock = 0
                End If
            Else
                iRet = 0
                pm.gLock = 0
            End If
            ' On any exception the Catch stores the year as locked and the function returns 1.
            Session("Param") = pm

        Catch ex As Exception
            iRet = 1
            pm.gLock = 1
            Session("Param") = pm
        Finally
            If obdr IsNot Nothing Then obdr.Dispose()
            ' The reader, if one was opened, is disposed first, and then the ODBC wrapper is
            ' released whether or not the query succeeded.
            ODBC.Dispose()
            ODBC.Disconnect()
        End Try

        Return iRet
    End Function

End Class
