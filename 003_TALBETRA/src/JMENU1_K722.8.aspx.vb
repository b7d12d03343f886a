' Builds one of several CSV report forms for the selected fiscal year, prefecture and insurer, and
' hands the file to the browser over two Button3 postbacks. CSVFILE_NAME_SET fills hidden fields
' and sets 処理 to "出力処理". Button3_Click then runs CSV出力処理, which writes the file under WorkPath,
' stores its path in DWPATH and in Session("JMENU1_K722_DWPATH"), and sets 処理 to "ダウンロード". The
' next Button3 postback checks that path and streams the file. Other handlers show the prefecture
' report status, read the system lock state into session, track checkbox selection and save menu
' choices before leaving the page.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Configuration
Imports System.Data.Odbc

Partial Public Class JMENU1_K722
    Inherits System.Web.UI.Page

#Region " 変数宣言 "

	'ページ遷移クラス

	'ページ遷移クラス
	Private Structure MenuF
		Dim 処理F As Integer            '1:年間分処理
		Dim 県計F As Integer            '1:県計表示
		Dim 複保F As Integer            '1:複数保険者
		Dim 継続F As String             '1:継続
		Dim 再設F As Integer            '1:範囲再設定
		Dim 選択F() As Integer          '選択Index(可変)
	End Structure

#End Region

#Region " コントロール "

#End Region

#Region " 終了ボタン "
	''' <summary>
	''' Each 処理1..処理6 check overwrites 処理F in turn, so if several are checked the highest number
	''' wins. If none is checked, 処理F keeps whatever value Mn already held.
	''' </summary>
	Protected Sub 終了_Click(sender As Object, e As EventArgs) Handles 終了.Click

		Mn.再設F = 1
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

		' Saved before redirecting because Response.Redirect ends the request, and nothing after
		' it runs.
		Session("JMENU1") = Mn

		' An empty gmenu1 falls back to JMENU1.aspx; otherwise the stored return page is used.
		If gmenu1 = "" Then
			Response.Redirect("JMENU1.aspx")
		Else
			Response.Redirect(gmenu1)
		End If

	End Sub

#End Region


	''' <summary>
	''' pName and pTitle go unescaped into a single-quoted script string. The empty key means only
	''' the first call in a request registers, because a repeated type/key pair is ignored.
	''' </summary>
	Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")

        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "", "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750');", True)

    End Sub

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

		' Removes line breaks and quotes so the text cannot end the single-quoted JavaScript
		' literal. pMsg1 is inserted as given, so callers must pass it without quotes.
		pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")

		' pMsg1 is the script key, so a second alert with the same title in one request is
		' dropped.
		ScriptManager.RegisterStartupScript(Me, Me.GetType(), pMsg1, "alert('" & pMsg1 & "\n" & pMsg2 & "');", True)


	End Sub

	Private Sub JMsgBox2(ByVal pMsg1 As String, ByVal pMsg2 As String)

		pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")


		' Uses the fixed key "Mess1", so only the first JMsgBox2 alert per request is emitted. The
		' block renders near the top of the form rather than as a startup script.
		ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

	End Sub

#Region " CSV用パラメータ設定処理 "
	''' <summary>
	''' Returns True once the fields are set. The next Button3 postback sees 処理 = "出力処理" and runs
	''' CSV出力処理 with 様式 and CSV.
	''' </summary>
	Private Function CSVFILE_NAME_SET(ByVal 複数様式 As String, ByVal SET表識別 As String,
									  ByVal 様式名 As String, ByVal ファイル名 As String) As Boolean
		Dim wDBA As New OdbcDbIf

		Dim wSetOK As Boolean = False
		Dim wFNAME As String = ""
		Dim w様式名 As String = ""
		CSVFILE_NAME_SET = False

		userid.Value = guserid
		menu.Value = gmenu
		年度_SV.Value = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
		TCD_SV.Value = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
		HCD_SV.Value = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
		' Looks up the insurer name in 保険者マスタ by prefecture and insurer numbers, with "" as the
		' fallback argument.
		HNM_SV.Value = cm.Refer("保険者マスタ", "HNM", "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " AND " & "HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

		Try
			wSetOK = True
			w様式名 = 様式名
			wFNAME = ファイル名

			Me.様式.Value = SET表識別
			Me.CSV.Value = wFNAME
			Me.様式名称.Value = w様式名
			Me.処理.Value = "出力処理"
			CSVFILE_NAME_SET = True
		Catch ex As Exception
			MSG_STR.Value = ex.Message
			MSG_KBN.Value = "1"
			CSVFILE_NAME_SET = False
		Finally
		End Try

	End Function

    ''' <summary>
    ''' 処理 selects the phase: "ダウンロード" streams a file already built, and "出力処理" builds one. Any
    ''' other value is simply cleared.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        If 処理.Value = "ダウンロード" Then
            ' Cleared first so a later postback does not resend the same file.
            Me.処理.Value = ""

            Dim fname As String = Me.DWNAME.Value
            Dim fpath As String = Me.DWPATH.Value

            Try
                ' Cleared before the checks so a failed download cannot be retried with the same
                ' path.
                DWNAME.Value = ""
                DWPATH.Value = ""

                '帳票出力用の展開先パス配下の、このセッションで作成したファイルのみ送信
                Dim wBase As String = System.IO.Path.GetFullPath(ConfigurationManager.AppSettings("WorkPath") & "\")
                Dim wFull As String = System.IO.Path.GetFullPath(fpath)
                ' The path must equal the one stored in session by CSV出力処理 and must resolve under
                ' WorkPath. For example, with WorkPath D:\work, D:\work\OUT_x\a.csv passes but
                ' D:\workx\a.csv fails, because wBase ends in a backslash. An empty fpath makes
                ' GetFullPath throw, which lands in the same Catch.
                If Not String.Equals(fpath, CType(Session.Item("JMENU1_K722_DWPATH"), String)) OrElse Not wFull.StartsWith(wBase, StringComparison.OrdinalIgnoreCase) Then
                    Throw New System.IO.FileNotFoundException()
                End If

                With HttpContext.Current.Response
                    .Clear()
                    .Buffer = True
                    .ContentType = "application/octet-stream"
                    ' The body is sent as Shift_JIS. The file name is URL-encoded for the header.
                    .ContentEncoding = System.Text.Encoding.GetEncoding("shift_jis")
                    ' ダウンロードファイル名を設定
                    .AddHeader("content-disposition", "attachment; filename=" & System.Web.HttpUtility.UrlEncode((fname)))
                    ' TransmitFile streams the file from disk without loading it into memory.
                    .TransmitFile(wFull)

                    .Flush()
                    ' Stops the page's own markup from being appended after the file bytes.
                    .SuppressContent = True
                End With
            Catch ex As Exception
                MSG_STR.Value = ex.Message
                ' On failure, the download headers are dropped and UTF-8 is restored so the page
                ' renders normally with MSG_STR.
                HttpContext.Current.Response.ClearHeaders()
                HttpContext.Current.Response.ContentEncoding = System.Text.Encoding.UTF8
                MSG_KBN.Value = "1"
            End Try
        End If
        If 処理.Value = "出力処理" Then
            'データ出力
            Me.処理.Value = ""
            CSV出力処理(Mn.複保F, Me.様式名称.Value)

            実行中.Hide()
            ' Exiting here keeps the "ダウンロード" value that CSV出力処理 set; falling through to the next
            ' line would clear it.
            Exit Sub
        End If

        Me.処理.Value = ""

    End Sub
#End Region

#Region " CSVファイル出力処理 "
    ''' <summary>
    ''' Returns True only when a file with at least one record was written. It then leaves DWNAME,
    ''' DWPATH, the session path and 処理 ready for the download postback.
    ''' </summary>
    Private Function CSV出力処理(ByVal 複数保険者 As Integer, ByVal 様式名 As String) As Boolean
        Dim wF1 As String = ""
        Dim wF2 As String = ""

        Dim w作表 As String = ""

        '厚労省　様式定義クラス
        Dim fcls As New FPDCLASSjcsv

        Dim wDBOK As Boolean = False        'DB昨士規の可否
        Dim wTran As Boolean = False        'トランザクション開始の可否
        CSV出力処理 = False

        wF1 = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
        wF2 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w作表 = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()

        '帳票出力用の展開先パス　取得
        Dim wPath As String = ConfigurationManager.AppSettings("WorkPath")
        ' Folder name is OUT_ + prefecture number + insurer number + _yyyyMMdd_HHmmss + 3-digit
        ' milliseconds. For example, prefecture 13 and insurer 101 give OUT_13101_ followed by the
        ' timestamp.
        Dim wDire As String = "OUT_" & wF2 & w作表 & "_" & (Date.Now).ToString("yyyyMMdd") & "_" & (Date.Now).ToString("HHmmss") & (Date.Now).Millisecond.ToString("000")

        Try
            Call fcls.DBJ.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            ' Set only after Connect succeeds, so Finally disconnects only an open connection.
            wDBOK = True
            Call System.IO.Directory.CreateDirectory(wPath & "\" & wDire)

            ' Reset so the zero check after the Select reflects this run only.
            fcls.JISCNT = 0
            ' Keeps only the file-name part of the client-supplied name, so "..\x.csv" becomes
            ' "x.csv" and the file stays inside wDire.
            CSV.Value = System.IO.Path.GetFileName(CSV.Value)
            ' "F1" ids call JY070221F1CV without the multi-insurer flag, and the others call
            ' JY070221CV. The last argument is taken from the id, e.g. "JY070225F1" gives "7225".
            ' An unknown id calls nothing, so JISCNT stays 0.
            Select Case 様式.Value
                Case "JY070221F1" : Call fcls.JY070221F1CV(wPath & "\" & wDire & "\" & CSV.Value, wF1, wF2, w作表, "7221")
                Case "JY070221" : Call fcls.JY070221CV(複数保険者, wPath & "\" & wDire & "\" & CSV.Value, wF1, wF2, w作表, "7221")

                Case "JY070222F1" : Call fcls.JY070221F1CV(wPath & "\" & wDire & "\" & CSV.Value, wF1, wF2, w作表, "7222")
                Case "JY070222" : Call fcls.JY070221CV(複数保険者, wPath & "\" & wDire & "\" & CSV.Value, wF1, wF2, w作表, "7222")

                Case "JY070223F1" : Call fcls.JY070221F1CV(wPath & "\" & wDire & "\" & CSV.Value, wF1, wF2, w作表, "7223")
                Case "JY070223" : Call fcls.JY070221CV(複数保険者, wPath & "\" & wDire & "\" & CSV.Value, wF1, wF2, w作表, "7223")

                Case "JY070224F1" : Call fcls.JY070221F1CV(wPath & "\" & wDire & "\" & CSV.Value, wF1, wF2, w作表, "7224")
                Case "JY070224" : Call fcls.JY070221CV(複数保険者, wPath & "\" & wDire & "\" & CSV.Value, wF1, wF2, w作表, "7224")

                Case "JY070225F1" : Call fcls.JY070221F1CV(wPath & "\" & wDire & "\" & CSV.Value, wF1, wF2, w作表, "7225")
                Case "JY070225" : Call fcls.JY070221CV(複数保険者, wPath & "\" & wDire & "\" & CSV.Value, wF1, wF2, w作表, "7225")

                Case "JY070226F1" : Call fcls.JY070221F1CV(wPath & "\" & wDire & "\" & CSV.Value, wF1, wF2, w作表, "7226")
                Case "JY070226" : Call fcls.JY070221CV(複数保険者, wPath & "\" & wDire & "\" & CSV.Value, wF1, wF2, w作表, "7226")

                Case "JY070227F1" : Call fcls.JY070221F1CV(wPath & "\" & wDire & "\" & CSV.Value, wF1, wF2, w作表, "7227")
                Case "JY070227" : Call fcls.JY070221CV(複数保険者, wPath & "\" & wDire & "\" & CSV.Value, wF1, wF2, w作表, "7227")

                Case "JY070228F1" : Call fcls.JY070221F1CV(wPath & "\" & wDire & "\" & CSV.Value, wF1, wF2, w作表, "7228")
                Case "JY070228" : Call fcls.JY070221CV(複数保険者, wPath & "\" & wDire & "\" & CSV.Value, wF1, wF2, w作表, "7228")

                Case "JY070229F1" : Call fcls.JY070221F1CV(wPath & "\" & wDire & "\" & CSV.Value, wF1, wF2, w作表, "7229")
                Case "JY070229" : Call fcls.JY070221CV(複数保険者, wPath & "\" & wDire & "\" & CSV.Value, wF1, wF2, w作表, "7229")

                Case "JY07022AF1" : Call fcls.JY070221F1CV(wPath & "\" & wDire & "\" & CSV.Value, wF1, wF2, w作表, "722A")
                Case "JY07022A" : Call fcls.JY070221CV(複数保険者, wPath & "\" & wDire & "\" & CSV.Value, wF1, wF2, w作表, "722A")


            End Select
            ' Zero records shows a message instead of a download. Finally still disconnects, and
            ' the created folder remains.
            If fcls.JISCNT = 0 Then
                MSG_STR.Value = "出力対象のデータが有りませんでした。"
                MSG_KBN.Value = "1"
                CSV出力処理 = False
                Exit Function
            End If
            Me.DWNAME.Value = CSV.Value
            Me.DWPATH.Value = wPath & "\" & wDire & "\" & CSV.Value
            ' This session copy is what Button3_Click compares the posted DWPATH against.
            Session.Item("JMENU1_K722_DWPATH") = Me.DWPATH.Value
            Me.処理.Value = "ダウンロード"

            cm.Log_Put(Me.userid.Value, wF1, wF1, Me.HNM.Text, "実績報告", "ＣＳＶ出力処理　" & 様式名 & "（正常終了）", "")
            CSV出力処理 = True
        Catch ex As Exception
            cm.Log_Put(Me.userid.Value, wF1, wF1, Me.HNM.Text, "実績報告", "ＣＳＶ出力処理　" & 様式名 & "（失敗）", "")
            If wTran = True Then
                wTran = False
                fcls.DBJ.RollbackTransaction()
            End If
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
            CSV出力処理 = False
        Finally
            If wDBOK = True Then
                Call fcls.DBJ.Disconnect()
            End If
        End Try


    End Function

#End Region

#Region " 県報告処理の状態 "
    ''' <summary>
    ''' Starts with a red 未報告 label and then looks for the newest successful prefecture report for
    ''' the year. If one is found, the label shows the pre-submission or main-submission text by
    ''' gJizen, with the date in black. On error the red label stays and an alert is queued.
    ''' </summary>
    Private Function 県報告状態() As Boolean
        Dim wDbCn As New OdbcDbIf
        Dim wDBOK As Boolean = False
        Dim wSQLstr As String = ""
        Dim wRd As OdbcDataReader = Nothing

        Dim w報告 As String = ""

        県報告状態 = False
        Try
            lbl報告.Text = "未報告"
            lbl報告.Style("color") = "#FF0000"  '赤文字に

            wDbCn.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            wDBOK = True

            wSQLstr = ""
            wSQLstr &= "SELECT 日付 FROM log情報"
            wSQLstr &= " WHERE 業務     = '実績報告'"
            wSQLstr &= "   AND NENDO    = '" & gﾈﾝﾄﾞ & "'"
            wSQLstr &= "   AND 動作内容 = '県への報告（成功）'"
            wSQLstr &= " ORDER BY 日付 DESC"

            wRd = wDbCn.ExecuteSql2(wSQLstr, -1)
            ' Only the first row is read; with ORDER BY 日付 DESC, that is the latest report.
            If wRd.HasRows = True Then
                wRd.Read()
                w報告 = wRd("日付")
            End If
            If w報告 <> "" Then
                If gJizen = 1 Then
                    lbl報告.Text = "事前提出報告済 " & DateTime.Parse(w報告).ToString("yyyy/MM/dd")
                Else
                    lbl報告.Text = "本提出報告済 " & DateTime.Parse(w報告).ToString("yyyy/MM/dd")
                End If

                lbl報告.Style("color") = "#000000"  '黒文字
            End If
            wRd.Dispose()


            県報告状態 = True
        Catch ex As Exception
            Call JMsgBox("県報告状態 ", ex.Message)
        Finally
            If wRd IsNot Nothing Then
                wRd.Dispose()
            End If
            If wDBOK = True Then
                wDbCn.Disconnect()
                wDbCn.Dispose()
            End If
        End Try


    End Function
#End Region

    ''' <summary>
    ''' The button reads 選択処理 while any SEL_ box is checked and 一括処理 otherwise.
    ''' </summary>
    Private Sub SEL_CheckedChanged(sender As Object, e As EventArgs) Handles SEL_058.CheckedChanged, SEL_059.CheckedChanged, SEL_060.CheckedChanged, SEL_061.CheckedChanged, SEL_062.CheckedChanged, SEL_063.CheckedChanged, SEL_064.CheckedChanged, SEL_065.CheckedChanged, SEL_066.CheckedChanged, SEL_067.CheckedChanged, SEL_068.CheckedChanged, SEL_069.CheckedChanged, SEL_209.CheckedChanged, SEL_210.CheckedChanged, SEL_211.CheckedChanged, SEL_212.CheckedChanged, SEL_213.CheckedChanged, SEL_244.CheckedChanged, SEL_243.CheckedChanged, SEL_208.CheckedChanged
        If SelStatus() = True Then
            Me.一括処理.Text = "選択処理"
        Else
            Me.一括処理.Text = "一括処理"
        End If
    End Sub

    Private Function SelStatus() As Boolean
        SelStatus = False
        Dim i As Integer

        ' Names are SEL_ plus a 3-digit index, e.g. i = 58 gives SEL_058. Missing controls are
        ' skipped, and the loop stops at the first checked box.
        For i = 1 To 選択数
            If Not (CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox)) Is Nothing Then
                If CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = True Then
                    SelStatus = True
                    Exit For
                End If
            End If
        Next
    End Function

	''' <summary>
	''' wSel = 0 marks every index 1..選択数 as 1, and wSel = 999 copies each SEL_ checkbox, with
	''' absent ones as 0. Any other value marks only that index. For example, with 選択数 = 3 and wSel
	''' = 2, Sel(1..3) = 0,1,0. Index 0 is never written.
	''' </summary>
	Private Sub PriSelSet(ByVal wSel As Integer)

		Dim i As Integer

		If wSel = 0 Then
			For i = 1 To 選択数
				ReDim Preserve Psel.Sel(i)
				Psel.Sel(i) = 1
			Next
		ElseIf wSel = 999 Then
			For i = 1 To 選択数
				ReDim Preserve Psel.Sel(i)
				If Not (CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox)) Is Nothing Then
					If CType(Me.Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = True Then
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


#Region " システムロックマスタより年月情報を取得 "

    ''' <summary>
    ''' 戻りが０の場合入力
    ''' 戻りが１の場合参照
    ''' </summary>
	Protected Function SysLock_Get() As Integer
        Dim wDbCn As New OdbcDbIf
        Dim wRD As OdbcDataReader = Nothing
        Dim wSQLstr As String = ""
        Dim w年月 As String = ""

        ' Starts from editable (0) and changes only if a lock row is found.
        SysLock_Get = 0
        pm.gLock = 0


        Try

			' Connects through ConnectKyo, which is a different connection call from the CSV and
			' status queries.
			wDbCn.ConnectKyo("klkyo", "kokuho", "YOUR_DB_PASSWORD", -1)

			wSQLstr = ""
			wSQLstr &= " select"
			wSQLstr &= " TALBETRA_YM"
			wSQLstr &= " from KLSYSLOCK"
			wSQLstr &= " where TALBETRA = 1"
			wSQLstr &= "   and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ' Doubles single quotes in the user id so it stays inside the SQL literal.
            wSQLstr &= "   and HCD = (select HCD from KLUSER where ID = '" & Replace(guserid, "'", "''") & "')"
            wSQLstr &= ";"
            wRD = wDbCn.ExecuteSql2(wSQLstr, -1)

            If wRD.HasRows = True Then
                wRD.Read()
                If IsDBNull(wRD("TALBETRA_YM")) = False Then
                    ' "/01/01" is appended, so the year value becomes 1 January of that year. A
                    ' value already holding a month would become an invalid date and leave the
                    ' page editable.
                    w年月 = wRD("TALBETRA_YM") & "/01/01"
                Else
                    w年月 = ""
                End If
                If IsDate(w年月) = False Then
                    SysLock_Get = 0     '入力可能
                    pm.gLock = 0
                Else
                    ' The page is read-only when 1 January of the lock year is on or after the
                    ' selected fiscal-year date.
                    If DateTime.Parse(w年月) >= gﾈﾝﾄﾞ Then
                        SysLock_Get = 1 '参照のみ
                        pm.gLock = 1
                    Else
                        SysLock_Get = 0 '入力可能
                        pm.gLock = 0
                    End If
                End If
            Else
                SysLock_Get = 0 '入力可能
                pm.gLock = 0
            End If

            ' pm is written back to session on every non-error path so other pages see the same
            ' gLock.
            Session("Param") = pm

        Catch ex As Exception
            ' Any error defaults to read-only, the opposite of the no-row default.
            SysLock_Get = 1 '参照のみ
            pm.gLock = 1
            Session("Param") = pm
            Call JMsgBox("SysLock_Get ", ex.Message)
        Finally
            If wRD IsNot Nothing Then
                wRD.Dispose()
            End If
            wDbCn.Dispose()
            wDbCn.Disconnect()

        End Try

    End Function
#End Region


End Class
