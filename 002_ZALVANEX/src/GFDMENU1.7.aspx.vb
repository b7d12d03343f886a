' Handles two sides of a monthly report exchange. An upload handler checks a dg*.lzh report file
' name, confirms each month it covers has a check record, saves the file under the UpPath folder
' and logs each month. A loader takes the prefecture in the session, finds archive rows in
' ﾈｯﾄﾜｰｸＦ, extracts each with LHA32.EXE into WorkPath, joins their DATA files into one work file
' and passes it to FPDCLASSg for normalising and expansion. IN_TENKAI runs the expansion steps in
' a fixed order inside the loader's open transaction, so any failure there rolls the whole load
' back. Only after the commit do the GanClass follow-ups run and the processed archives move from
' UpPath to CompPath.
Option Explicit On

Imports AjaxControlToolkit
Imports System.Diagnostics
Imports System
Imports System.Data.Odbc
Imports System.Web
Imports System.Text
Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class GFDMENU1
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Loads report data for the session's prefecture over the chosen month range. It returns True
    ''' only when data was expanded and committed and the archives were moved. Each early exit sets
    ''' MSG_STR/MSG_KBN and returns False. A ThreadAbortException is swallowed without a message.
    ''' Finally closes the work writer and the connection on every path.
    ''' </summary>
    Private Function 県読込処理() As Boolean
        Dim MyDb As FPDCLASSg
        Dim Sql As String = ""

        Dim ws_TCD As String = ""
        Dim ws_HCD As String = ""
        Dim ws_TUKI As String = ""
        Dim ws_ETUKI As String = ""
        Dim Cm As New ClsCommon    'Public class
        Dim Gn As New GanClass

        ' MyDb holds the connection, the transaction and the SRTWK/DCNT work state that all later
        ' steps share.
        MyDb = New FPDCLASSg
        ' w_halt counts archives whose extraction failed. It decides between the plain failure
        ' message and the "completed with errors" message.
        Dim w_halt As Integer = 0

        ' W_TFLG1 is True only while a transaction is open and uncommitted, so Catch rolls back
        ' only then. w_TRAN is True while connected, so Finally disconnects only if the success
        ' path has not already done so.
        Dim W_TFLG1 As Boolean = False
        Dim W_EFLG As Boolean = False
        Dim w_TRAN As Boolean = False
        Dim sw As StreamWriter = Nothing


        県読込処理 = False


        Try
            Dim strPath As String
            Dim wx_path As String
            Dim w_path As String
            Dim w_file As String

            Dim fileEncoding As System.Text.Encoding

            Dim i As Integer
            Dim ub As Integer
            Dim wk_EOF As String
            Dim wk_R As String

            Dim drI As OdbcDataReader

            Dim w_TCD99 As String

            ' Codes come from the session Param, zero-padded: prefecture 7 becomes "07" and
            ' insurer 12 becomes "012". The month texts get "/01", so "2024/04" becomes
            ' "2024/04/01".
            ws_TCD = CType(Session("Param"), ClsCommon.Param_Struct).gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ws_HCD = CType(Session("Param"), ClsCommon.Param_Struct).gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ws_TUKI = 開始年月.Text & "/01"
            ws_ETUKI = 終了年月.Text & "/01"

            '存在チェック100表ワーク作成処理
            Call YOUSIKI_SU()

            strPath = System.Configuration.ConfigurationManager.AppSettings("UpPath")
            w_path = System.Configuration.ConfigurationManager.AppSettings("CompPath")
            wx_path = System.Configuration.ConfigurationManager.AppSettings("WorkPath")

            ' The work file name is unique down to the millisecond, e.g.
            ' "/DATA_07012_20240601_093015123", so separate runs write separate files.
            w_file = "/DATA_" & ws_TCD & ws_HCD & "_" & DateTime.Now.ToString("yyyyMMdd") & "_" & DateTime.Now.ToString("HHmmss") & DateTime.Now.Millisecond.ToString("000")
            Dim auryouF() As String = Nothing
            ' auryouF holds the names of archives already extracted in this run, and KF is its
            ' last used index. KF = -1 means none yet, so the empty slot 0 is never searched.
            Dim KF As Integer = -1
            ReDim auryouF(0)


            ' Code page 932 is used both to read each extracted DATA file and to write the
            ' combined work file. The work file is opened in append mode, so all archives' data
            ' ends up in one file.
            fileEncoding = System.Text.Encoding.GetEncoding(932)


            'データの集約
            sw = New StreamWriter(wx_path & w_file, True, fileEncoding)        '読込データ抽出用ワーク
            w_TCD99 = ""

            MyDb.db.Connect("kokuho", "kokuho", "kokuho", -1)
            w_TRAN = True
            ' Everything from here until the commit, IN_TENKAI included, runs inside this single
            ' transaction.
            MyDb.db.BeginTransaction()
            W_TFLG1 = True

            drI = Nothing

            Sql = ""

            ' Selects read-flagged rows for this prefecture with insurer codes 1 to 887 and DIV
            ' 'G' within the month range. Ordering by HCD, then TUKI, fixes the order in which
            ' data is appended.
            Sql = Sql & "SELECT * FROM ﾈｯﾄﾜｰｸＦ"
            Sql = Sql & " WHERE TCD = " & ws_TCD
            Sql = Sql & " AND HCD >= 1 AND HCD <= 887"
            Sql = Sql & " AND TUKI BETWEEN '" & ws_TUKI.Replace("'", "''") & "' AND '" & ws_ETUKI.Replace("'", "''") & "'"
            Sql = Sql & " AND DIV='G'"
            Sql = Sql & " AND 読込Ｆ = 1"
            Sql = Sql & " ORDER BY HCD ASC,TUKI ASC"

            drI = MyDb.db.ExecuteSql2(Sql, -1)

            If drI.HasRows Then
                While drI.Read

                    ' Several rows can name the same archive. A name already extracted is skipped,
                    ' so its data is appended only once.
                    If KF <> -1 Then
                        For i = 0 To UBound(auryouF)
                            If auryouF(i) = drI("圧縮ファイル") Then
                                GoTo L_0130
                            End If
                        Next i
                    End If

                    Dim com As String = """e"""
                    Dim opt As String = """-a1 -r2 -jp0 -c1 -m1 -n1"""
                    Dim lhaF As String = """" & strPath & "\" & drI("圧縮ファイル") & """"
                    Dim desti As String = """" & wx_path & """"
                    Dim processObj As Process = Nothing
                    ' Runs LHA32.EXE from the site's bin folder with the "e" command to extract
                    ' the archive into WorkPath, and blocks until it exits. A nonzero exit code
                    ' counts as failure.
                    processObj = Diagnostics.Process.Start(System.Web.HttpContext.Current.Server.MapPath("./") & _
                    "/bin/LHA32.EXE", com & " " & opt & " " & lhaF & " " & desti)
                    processObj.WaitForExit()
                    Dim processExitCode As Long = processObj.ExitCode
                    processObj.Dispose()

                    ' A failed archive is logged but not recorded. A later row naming it is tried
                    ' again, and the file is never moved out of UpPath.
                    If processExitCode <> 0 Then
                        w_halt += 1
                        Cm.Log_Put(userid.Value, ws_TUKI, ws_ETUKI, TNAME.Text, "事業月報", "データ入力：LHA解凍エラー:" & drI("圧縮ファイル"), "")
                        GoTo L_0130
                    End If

                    ' Recording the name here is what lets the final loop move this archive to
                    ' CompPath.
                    KF = KF + 1
                    ReDim Preserve auryouF(KF)
                    auryouF(KF) = drI("圧縮ファイル")

                    ' ファイルが存在しているか
                    If File.Exists(wx_path & "/DATA") Then
                        ' ファイルが存在している場合の処理を記述

                        Dim fi As New System.IO.StreamReader(wx_path & "/DATA", fileEncoding)
                        'ファイル全体を読み込む
                        Dim s As String = fi.ReadToEnd()
                        'ファイルを閉じる
                        fi.Close()

                        ' The fixed-name DATA file is deleted before its text is appended, so the
                        ' next extraction cannot pick up the same file. An archive that yields no
                        ' DATA file still counts as processed.
                        File.Delete(wx_path & "/DATA")
                        sw.Write(s)
                    End If

                    ' The CSV name reorders parts of the archive name. For "dg12345202406.lzh",
                    ' chars 7–12 give "202406" and chars 2–6 give "12345", so the result is
                    ' "/dgt20240612345.csv". A name shorter than 13 characters makes Substring
                    ' throw, which lands in Catch and rolls back.
                    wk_R = drI("圧縮ファイル")
                    wk_EOF = "/dgt" & wk_R.Substring(7, 6) & wk_R.Substring(2, 5) & ".csv"
                    If File.Exists(wx_path & wk_EOF) Then
                        File.Copy(wx_path & "\" & wk_EOF, w_path & "\" & wk_EOF, True)
                        File.Delete(wx_path & "\" & wk_EOF)
                    End If

L_0130:
                End While
                ' The writer is closed here so the work file is complete before DIWKTXT reads it.
                sw.Close()
            Else
                ' No matching rows means nothing is expanded or committed. Finally still closes
                ' the writer and disconnects.
                MSG_STR.Value = "保険者を選択して下さい。"
                MSG_KBN.Value = "1"
                Return False
            End If
            'チェック
            Dim ws_TCD9 As String
            ' Unlike ws_TCD, this value comes from the TCD text box, and it is used for all the
            ' remapping below.
            ws_TCD9 = Val(TCD.Text).ToString("00")
            ' DCNT is reset before the work file is loaded. After these calls, a DCNT above zero
            ' is the sole condition for expanding and committing.
            MyDb.DCNT = 0
            MyDb.WORK_SET()
            MyDb.DIWKTXT(wx_path & w_file, 1)
            MyDb.SRTWKYM()
            MyDb.SRTDPYM()

            ' If any row already carries insurer code "999", the rows stay as loaded. Otherwise
            ' each row is stamped with the prefecture and its insurer code is normalised.
            Dim WK_0 As Boolean = False
            For ub = 0 To MyDb.SRTWK.GetLength(0) - 1
                If MyDb.SRTWK(ub, 3) = "999" Then
                    WK_0 = True
                    Exit For
                End If
            Next ub

            If WK_0 = False Then
                For ub = 0 To MyDb.SRTWK.GetLength(0) - 1
                    MyDb.SRTWK(ub, 2) = Val(TCD.Text).ToString("00")

                    ' Code "000" becomes "9" plus the two-digit prefecture, so prefecture 13 gives
                    ' "913". Any other code is padded to three digits, so "7" becomes "007".
                    If MyDb.SRTWK(ub, 3) = "000" Then
                        MyDb.SRTWK(ub, 3) = "9" & Val(MyDb.SRTWK(ub, 2)).ToString("00")
                    Else
                        MyDb.SRTWK(ub, 3) = Val(MyDb.SRTWK(ub, 3)).ToString("000")
                    End If

                Next ub


            End If

            ' With 種別2 checked, a code found as an OLDHCD (OLDKBN=1) in 保険者マスタ for this prefecture
            ' is replaced by that row's HCD, padded to three digits.
            If 種別2.Checked = True Then
                For ub = 0 To MyDb.SRTWK.GetLength(0) - 1

                    If Cm.Exist(1, MyDb.SRTWK(ub, 3), "保険者マスタ", "OLDHCD", "OLDKBN=1 AND TCD=" & ws_TCD9) = True Then
                        MyDb.SRTWK(ub, 3) = Cm.Refer2("保険者マスタ", "HCD", "OLDKBN=1 AND OLDHCD=" & MyDb.SRTWK(ub, 3) & " AND TCD=" & ws_TCD9, "").ToString("000")
                    End If
                Next ub
            End If

            ' The work file is deleted only after IN_TENKAI returns. SRTWKDSP_CRT runs before the
            ' commit, so its work is part of the same transaction.
            If MyDb.DCNT > 0 Then
                'チェックただしい場合、データ展開・集約処理
                Call IN_TENKAI(MyDb, ws_TUKI, ws_ETUKI)
                File.Delete(wx_path & w_file)
                MyDb.SRTWKDSP_CRT()

                ' After the commit, W_TFLG1 is cleared so a later exception does not attempt a
                ' rollback. The committed data stays even if the GanClass steps below throw.
                MyDb.db.CommitTransaction()
                W_TFLG1 = False

                ' Disconnecting here and clearing w_TRAN stops Finally from disconnecting a second
                ' time.
                If w_TRAN = True Then
                    w_TRAN = False
                    MyDb.db.Disconnect()
                End If

                ' These follow-ups run after the commit. The format is 0 when neither option is
                ' checked, and 形式2 wins if both are checked. GSKCLF is skipped when 運用 holds "1".
                Call Gn.GANFD作(ws_TUKI)
                Dim wk_TYPE As Integer = 0
                If 形式1.Checked = True Then
                    wk_TYPE = 1
                End If
                If 形式2.Checked = True Then
                    wk_TYPE = 2
                End If
                Call Gn.GSF作(wk_TYPE)
                If 運用.Value <> "1" Then
                    Call Gn.GSKCLF(CInt(ws_TCD))
                End If
            Else
                ' With no data counted, the message tells a run that had extraction failures apart
                ' from one that found nothing usable. No commit happens on either branch.
                If w_halt > 0 Then
                    MSG_STR.Value = "読込に失敗しました。"
                    MSG_KBN.Value = "1"
                    Return False
                Else
                    MSG_STR.Value = "処理を中断しました。"
                    MSG_KBN.Value = "1"
                    Return False
                End If
            End If

            '圧縮ファイルの移動
            For i = 0 To KF
                ' auryouF lists only successfully extracted archives, so failed ones stay in
                ' UpPath. Each listed archive is copied to CompPath, overwriting any existing
                ' copy, and then removed.
                Dim WO As String = auryouF(i)
                File.Copy(strPath & "\" & WO, w_path & "\" & WO, True)
                File.Delete(strPath & "\" & WO)
            Next i

            ' Some archives failed and others loaded, so the run is reported and logged as
            ' complete with errors.
            If w_halt > 0 Then
                MSG_STR.Value = "読込に失敗した報告データがあります。" & vbCrLf & "「事業月報」データ入力処理が完了しました。"
                MSG_KBN.Value = "1"
                Cm.Log_Put(userid.Value, ws_TUKI, ws_ETUKI, TNAME.Text, "事業月報", "データ入力処理（エラー有）", "")
            Else
                Cm.Log_Put(userid.Value, ws_TUKI, ws_ETUKI, TNAME.Text, "事業月報", "データ入力処理（正常終了）", "")
                MSG_STR.Value = "「事業月報」データ入力処理が完了しました。"
                MSG_KBN.Value = "1"
            End If

            Return True

        Catch obj As System.Threading.ThreadAbortException
            ' Do nothing
        Catch ex As Exception
            ' The function value stays False here, so the caller sees failure.
            If W_TFLG1 = True Then
                W_TFLG1 = False
                MyDb.db.RollbackTransaction()
            End If

            If 入出1.Checked = True Then
            End If
            If 入出2.Checked = True Then
            End If

            MSG_STR.Value = "ERR:" & ex.Message
            MSG_KBN.Value = "1"

        Finally
            If sw IsNot Nothing Then
                sw.Close()
            End If
            If w_TRAN = True Then
                MyDb.db.Disconnect()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Runs FPDCLASSg's expansion steps for the period in a fixed group order: A, B, C, E, F.
    ''' Within each group, the steps that take the period run first, then the parameterless ones. It
    ''' is called with the loader's MyDb, so every step shares that open transaction.
    ''' </summary>
    Private Function IN_TENKAI(FD As FPDCLASSg, ByVal STUKI As String, ByVal ETUKI As String) As Boolean

        IN_TENKAI = False

        Try
            FD.DGAIS01(STUKI, ETUKI)
            FD.DGAIS02(STUKI, ETUKI)
            FD.DGAIS03(STUKI, ETUKI)
            FD.DGAIS04(STUKI, ETUKI)
            FD.DGAIS05(STUKI, ETUKI)
            FD.DGAIS06(STUKI, ETUKI)
            FD.DGAIS07(STUKI, ETUKI)
            FD.DGAIS08(STUKI, ETUKI)
            FD.DGAIS09(STUKI, ETUKI)
            FD.DGAIS10(STUKI, ETUKI)
            FD.DGAIS11(STUKI, ETUKI)
            FD.DGAIS12(STUKI, ETUKI)
            FD.DGAIS13(STUKI, ETUKI)
            FD.DGASIA0
            FD.DGBIS001(STUKI, ETUKI)
            FD.DGBIS002(STUKI, ETUKI)
            FD.DGBIS01(STUKI, ETUKI)
            FD.DGBIS02(STUKI, ETUKI)
            FD.DGBIS03(STUKI, ETUKI)
            FD.DGBIS04(STUKI, ETUKI)
            FD.DGBIS05(STUKI, ETUKI)
            FD.DGBIS06(STUKI, ETUKI)
            FD.DGBIS07(STUKI, ETUKI)
            FD.DGBIS08(STUKI, ETUKI)
            FD.DGBIS09(STUKI, ETUKI)
            FD.DGBIS10(STUKI, ETUKI)
            FD.DGBIS11(STUKI, ETUKI)
            FD.DGBIS12(STUKI, ETUKI)
            FD.DGBIS13(STUKI, ETUKI)
            FD.DGBIS14(STUKI, ETUKI)
            FD.DGBIS15(STUKI, ETUKI)
            FD.DGBIS16(STUKI, ETUKI)
            FD.DGBIS17(STUKI, ETUKI)
            FD.DGBIS18(STUKI, ETUKI)
            FD.DGBIS19(STUKI, ETUKI)
            FD.DGBIS20(STUKI, ETUKI)
            FD.DGBIS21(STUKI, ETUKI)
            FD.DGBIS22(STUKI, ETUKI)
            FD.DGBIS23(STUKI, ETUKI)
            FD.DGBIS32(STUKI, ETUKI)
            FD.DGBIS33(STUKI, ETUKI)
            FD.DGBIS34(STUKI, ETUKI)
            FD.DGBIS36(STUKI, ETUKI)
            FD.DGBSIB0
            FD.DGBSIB2
            'GCIS
            FD.DGCIS001(STUKI, ETUKI)
            FD.DGCIS002(STUKI, ETUKI)
            FD.DGCIS003(STUKI, ETUKI)
            FD.DGCIS004(STUKI, ETUKI)
            FD.DGCIS005(STUKI, ETUKI)
            FD.DGCIS01(STUKI, ETUKI)
            FD.DGCIS02(STUKI, ETUKI)
            FD.DGCIS03(STUKI, ETUKI)
            FD.DGCIS04(STUKI, ETUKI)
            FD.DGCIS05(STUKI, ETUKI)
            FD.DGCIS06(STUKI, ETUKI)
            FD.DGCIS07(STUKI, ETUKI)
            FD.DGCIS08(STUKI, ETUKI)
            FD.DGCIS09(STUKI, ETUKI)
            FD.DGCIS10(STUKI, ETUKI)
            FD.DGCIS11(STUKI, ETUKI)
            FD.DGCIS12(STUKI, ETUKI)
            FD.DGCIS13(STUKI, ETUKI)
            FD.DGCIS14(STUKI, ETUKI)
            FD.DGCIS15(STUKI, ETUKI)
            FD.DGCIS16(STUKI, ETUKI)
            FD.DGCIS17(STUKI, ETUKI)
            FD.DGCIS18(STUKI, ETUKI)
            FD.DGCIS19(STUKI, ETUKI)
            FD.DGCIS20(STUKI, ETUKI)
            FD.DGCIS21(STUKI, ETUKI)
            FD.DGCIS22(STUKI, ETUKI)
            FD.DGCIS23(STUKI, ETUKI)
            FD.DGCIS24(STUKI, ETUKI)
            FD.DGCIS25(STUKI, ETUKI)
            FD.DGCIS26(STUKI, ETUKI)
            FD.DGCIS27(STUKI, ETUKI)
            FD.DGCIS28(STUKI, ETUKI)
            FD.DGCIS29(STUKI, ETUKI)
            FD.DGCIS30(STUKI, ETUKI)
            FD.DGCIS31(STUKI, ETUKI)
            FD.DGCIS32(STUKI, ETUKI)
            FD.DGCIS33(STUKI, ETUKI)
            FD.DGCIS34(STUKI, ETUKI)
            FD.DGCIS35(STUKI, ETUKI)
            FD.DGCIS36(STUKI, ETUKI)
            FD.DGCIS37(STUKI, ETUKI)
            FD.DGCIS38(STUKI, ETUKI)
            FD.DGCIS39(STUKI, ETUKI)
            FD.DGCIS40(STUKI, ETUKI)
            FD.DGCIS41(STUKI, ETUKI)
            FD.DGCIS42(STUKI, ETUKI)
            FD.DGCIS43(STUKI, ETUKI)
            FD.DGCSIC0
            FD.DGCSIC2
            FD.DGCSIC3
            FD.DGCSIC4
            FD.DGCSIC5
            FD.DGEIS01(STUKI, ETUKI)
            FD.DGEIS02(STUKI, ETUKI)
            FD.DGEIS03(STUKI, ETUKI)
            FD.DGEIS04(STUKI, ETUKI)
            FD.DGEIS05(STUKI, ETUKI)
            FD.DGEIS06(STUKI, ETUKI)
            FD.DGEIS09(STUKI, ETUKI)
            FD.DGEIS10(STUKI, ETUKI)
            FD.DGEIS11(STUKI, ETUKI)
            FD.DGEIS12(STUKI, ETUKI)
            FD.DGEIS13(STUKI, ETUKI)
            FD.DGESIE0
            'GFIS系
            FD.DGFIS001(STUKI, ETUKI)
            FD.DGFIS002(STUKI, ETUKI)
            FD.DGFIS003(STUKI, ETUKI)
            FD.DGFIS004(STUKI, ETUKI)
            FD.DGFIS005(STUKI, ETUKI)
            FD.DGFIS01(STUKI, ETUKI)
            FD.DGFIS02(STUKI, ETUKI)
            FD.DGFIS03(STUKI, ETUKI)
            FD.DGFIS04(STUKI, ETUKI)
            FD.DGFIS05(STUKI, ETUKI)
            FD.DGFIS06(STUKI, ETUKI)
            FD.DGFIS07(STUKI, ETUKI)
            FD.DGFIS08(STUKI, ETUKI)
            FD.DGFIS09(STUKI, ETUKI)
            FD.DGFIS10(STUKI, ETUKI)
            FD.DGFIS11(STUKI, ETUKI)
            FD.DGFIS12(STUKI, ETUKI)
            FD.DGFIS13(STUKI, ETUKI)
            FD.DGFIS14(STUKI, ETUKI)
            FD.DGFIS15(STUKI, ETUKI)
            FD.DGFIS16(STUKI, ETUKI)
            FD.DGFIS17(STUKI, ETUKI)
            FD.DGFIS18(STUKI, ETUKI)
            FD.DGFIS19(STUKI, ETUKI)
            FD.DGFIS20(STUKI, ETUKI)
            FD.DGFIS21(STUKI, ETUKI)
            FD.DGFIS22(STUKI, ETUKI)
            FD.DGFIS23(STUKI, ETUKI)
            FD.DGFIS24(STUKI, ETUKI)
            FD.DGFIS25(STUKI, ETUKI)
            FD.DGFIS26(STUKI, ETUKI)
            FD.DGFIS27(STUKI, ETUKI)
            FD.DGFIS28(STUKI, ETUKI)
            FD.DGFIS29(STUKI, ETUKI)
            FD.DGFIS30(STUKI, ETUKI)
            FD.DGFIS31(STUKI, ETUKI)
            FD.DGFIS32(STUKI, ETUKI)
            FD.DGFIS33(STUKI, ETUKI)
            FD.DGFIS34(STUKI, ETUKI)
            FD.DGFIS35(STUKI, ETUKI)
            FD.DGFIS36(STUKI, ETUKI)
            FD.DGFIS37(STUKI, ETUKI)
            FD.DGFIS38(STUKI, ETUKI)
            FD.DGFIS39(STUKI, ETUKI)
            FD.DGFSIF0
            FD.DGFSIF2
            FD.DGFSIF3
            FD.DGFSIF4
            FD.DGFSIF5

            IN_TENKAI = True
        Catch ex As Exception
            ' A failure is rethrown with the method name prefixed to the message and the original
            ' kept as the inner exception. The caller's Catch then rolls back, and the caller
            ' never reads the Boolean result.
            Throw New System.Exception("IN_TENKAI" & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Checks the uploaded report archive's name and that each month it covers has a check record.
    ''' It then saves the file to UpPath, the folder the loader extracts from, records completion
    ''' and logs each month.
    ''' </summary>
    Protected Sub 報告ボタン_Click(sender As Object, e As EventArgs) Handles 報告ボタン.Click

        Dim si As Integer = 0
        Dim Cm As New ClsCommon    'Public class
        Dim Gn As New GanClass

        Dim ws_TCD As String
        Dim ws_HCD As String
        Dim ws_STUKI As String = ""
        Dim ws_ETUKI As String = ""
        Dim strPath As String = System.Configuration.ConfigurationManager.AppSettings("UpPath")
        Dim w_file As String = ""

        ' Codes come from the page's text boxes, padded as in the loader. The name checks below
        ' run in order: not empty, at least 4 characters so the extension Substring cannot throw,
        ' ".lzh" in any case, a "dg" prefix, and a total length of 17 or 23.
        ws_TCD = Val(TCD.Text).ToString("00")
        ws_HCD = Val(HCD.Text).ToString("000")

        'ファイルアップロードチェック
        If FileUp市.FileName.Length = 0 Then
            MSG_STR.Value = "報告ファイルを選択して下さい。"
            MSG_KBN.Value = "1"
            Exit Sub
        End If

        If FileUp市.FileName.Length < 4 Then
            MSG_STR.Value = "正しい入力ファイルを選択して下さい。"
            MSG_KBN.Value = "1"
            Exit Sub
        End If
        If FileUp市.FileName.Substring(FileUp市.FileName.Length - 4, 4).ToLower <> ".lzh" Then
            MSG_STR.Value = "報告ファイルを選択して下さい。"
            MSG_KBN.Value = "1"
            Exit Sub
        End If
        If FileUp市.FileName.Substring(0, 2).ToLower <> "dg" Then
            MSG_STR.Value = "報告ファイルを選択して下さい。"
            MSG_KBN.Value = "1"
            Exit Sub
        End If
        If FileUp市.FileName.Length <> 17 And FileUp市.FileName.Length <> 23 Then
            MSG_STR.Value = "正しいファイルを選択して下さい。"
            MSG_KBN.Value = "1"
            Exit Sub
        End If

        '17桁なら
        If FileUp市.FileName.Length = 17 Then
            ' For a single-month name such as "dg12345202406.lzh", chars 2–12 must be numeric.
            ' Chars 7–10 and 11–12 give "2024/06/01" as both start and end, and si stays 0.
            If IsNumeric(FileUp市.FileName.Substring(2, 11)) = False Then
                MSG_STR.Value = "正しいファイルを選択して下さい。"
                MSG_KBN.Value = "1"
                Exit Sub
            End If

            w_file = FileUp市.FileName
            ws_STUKI = w_file.Substring(7, 4) & "/" & w_file.Substring(11, 2) & "/01"
            ws_ETUKI = w_file.Substring(7, 4) & "/" & w_file.Substring(11, 2) & "/01"
            'チェックされていないなら
            Dim W_FLG As Boolean = False
            ' The upload is refused unless Cm.Exist finds a 状況F row for this prefecture, insurer
            ' and month with DIV 'G'.
            If Cm.Exist(1, 1, "状況F", "ﾌﾛｯﾋﾟｨf", "TCD=" & Decimal.Parse(ws_TCD) & " AND HCD=" & Decimal.Parse(ws_HCD) & " AND TUKI = '" & ws_STUKI & "' AND DIV='G'") = False Then
                W_FLG = True
            End If
            If W_FLG = True Then
                MSG_STR.Value = "「チェック処理」を行っていません。"
                MSG_KBN.Value = "1"
                Exit Sub
            End If

        End If

        '23桁なら
        If FileUp市.FileName.Length = 23 Then
            ' For a range name such as "dg12345202404202406.lzh", chars 2–18 must be numeric.
            ' Start "2024/04/01" comes from chars 7–12 and end "2024/06/01" from chars 13–18.
            If IsNumeric(FileUp市.FileName.Substring(2, 17)) = False Then
                MSG_STR.Value = "正しいファイルを選択して下さい。"
                MSG_KBN.Value = "1"
                Exit Sub
            End If

            w_file = FileUp市.FileName
            ws_STUKI = w_file.Substring(7, 4) & "/" & w_file.Substring(11, 2) & "/01"
            ws_ETUKI = w_file.Substring(13, 4) & "/" & w_file.Substring(17, 2) & "/01"
            '範囲内のすべての月について チェックされているか
            si = GetElapsedMonths(CDate(ws_STUKI), CDate(ws_ETUKI))

            ' si from GetElapsedMonths is the inclusive upper bound, so offsets 0 through si are
            ' checked. Any month without a record blocks the upload.
            Dim T_FLG As Boolean = False
            For i As Integer = 0 To si
                ' Each month is the start plus i months, turned into a string by implicit Date
                ' conversion before it goes into the filter.
                Dim KENTUKI As String = DateAdd("M", i, Date.Parse(ws_STUKI))
                'チェックされていないなら
                If Cm.Exist(1, 1, "状況F", "ﾌﾛｯﾋﾟｨf", "TCD=" & Decimal.Parse(ws_TCD) & " AND HCD=" & Decimal.Parse(ws_HCD) & " AND TUKI = '" & KENTUKI & "' AND DIV='G'") = False Then
                    T_FLG = True
                End If
            Next i

            If T_FLG = True Then
                MSG_STR.Value = "範囲内に「チェック処理」を行っていない年月が存在します。"
                MSG_KBN.Value = "1"
                Exit Sub
            End If

        End If

        Try
            w_file = FileUp市.FileName
            ' The file is saved under its own name in UpPath. Any exception here, in GS完 or in the
            ' logging below shows the failure message and exits.
            FileUp市.PostedFile.SaveAs(strPath & "/" & w_file)
            'ログ完了を記録
            Call Gn.GS完(ws_TCD, ws_HCD, CDate(ws_STUKI), CDate(ws_ETUKI))
            ' A single month gets one log entry, while a range gets one entry per month from the
            ' start through offset si. In both cases 終了 loses its client-side click script.
            If ws_STUKI = ws_ETUKI Then
                Call Cm.Log_Put(userid.Value, 年度_SV.Value, ws_STUKI, HNAME.Text, "事業月報", "都道府県への報告（成功）", "")
                終了.OnClientClick = ""
            Else
                For i As Integer = 0 To si
                    Dim KENTUKI As String = DateAdd("M", i, Date.Parse(ws_STUKI))
                    Call Cm.Log_Put(userid.Value, 年度_SV.Value, KENTUKI, HNAME.Text, "事業月報", "都道府県への報告（成功）", "")
                    終了.OnClientClick = ""
                Next i
            End If
        Catch ex As Exception
            'ファイル転送が失敗したとき
            MSG_STR.Value = "県への報告に失敗しました。"
            MSG_KBN.Value = "1"
            Exit Sub
        End Try

        MSG_STR.Value = "県への報告を行いました。"
        MSG_KBN.Value = "1"

    End Sub

End Class
