' Code-behind for a data-entry page that saves one JISY07012 row, keyed by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and DIV 06, and then recalculates dependent data inside one ODBC transaction. The
' register handler validates with Gamen_Check and snapshots the gupdchk array. It then runs
' Data_Update, two ClsKousin steps and Data_Set, and commits; on any exception it rolls back and
' restores gupdchk. Sql_Update_Set_02 builds an UPDATE from the page's text boxes, using
' gupdchk(2) as the expected UPDCHK value and writing gupdchk(0) as the new one. The back handler
' either logs and leaves after a registration, or, while 戻るボタン.OnClientClick is still set, may
' delete the JISY07011 and JISY07012 rows before redirecting.
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Web
Partial Public Class J060112画
    Inherits System.Web.UI.Page

    ''********************************************************************
    ''     更新用ＳＱＬ文（ＵＰＤＡＴＥ文）
    ''
    ''     返り値     ：更新用ＳＱＬ文
    ''********************************************************************
    Private Function Sql_Update_Set_02() As String

        ' The statement is one string built by concatenation in a fixed column order, so the SET
        ' list and WHERE clause appear in exactly the sequence of these lines.
        Dim sql As String

        ' Every SET value is read from a text box whose ID equals the column name, so adding a
        ' column means adding both a page control and a line here.
        sql = "UPDATE JISY07012 SET "
        ' Decimal.Parse throws FormatException on blank or non-numeric text and OverflowException
        ' on out-of-range values, which aborts building the whole statement; thousands separators
        ' are accepted, so "1,250" is emitted as 1250.
        sql = sql & " J3021 =  " & Decimal.Parse(J3021.Text).ToString
        sql = sql & ",J3321 =  " & Decimal.Parse(J3321.Text).ToString
        sql = sql & ",J3621 =  " & Decimal.Parse(J3621.Text).ToString
        sql = sql & ",J3031 =  " & Decimal.Parse(J3031.Text).ToString
        sql = sql & ",J3331 =  " & Decimal.Parse(J3331.Text).ToString
        sql = sql & ",J3631 =  " & Decimal.Parse(J3631.Text).ToString
        ' In each group of eight, the J3040nn or J4040nn column (nn from 01 to 07) is text, quoted
        ' and passed through cm.SanitizeSQL instead of being parsed; the other seven columns of
        ' the group are numeric.
        sql = sql & ",J304001 = '" & cm.SanitizeSQL(J304001.Text) & "'"
        sql = sql & ",J304401 =  " & Decimal.Parse(J304401.Text).ToString
        sql = sql & ",J304101 =  " & Decimal.Parse(J304101.Text).ToString
        sql = sql & ",J304501 =  " & Decimal.Parse(J304501.Text).ToString
        sql = sql & ",J334101 =  " & Decimal.Parse(J334101.Text).ToString
        sql = sql & ",J334501 =  " & Decimal.Parse(J334501.Text).ToString
        sql = sql & ",J364101 =  " & Decimal.Parse(J364101.Text).ToString
        sql = sql & ",J364501 =  " & Decimal.Parse(J364501.Text).ToString
        sql = sql & ",J304002 = '" & cm.SanitizeSQL(J304002.Text) & "'"
        sql = sql & ",J304402 =  " & Decimal.Parse(J304402.Text).ToString
        sql = sql & ",J304102 =  " & Decimal.Parse(J304102.Text).ToString
        sql = sql & ",J304502 =  " & Decimal.Parse(J304502.Text).ToString
        sql = sql & ",J334102 =  " & Decimal.Parse(J334102.Text).ToString
        sql = sql & ",J334502 =  " & Decimal.Parse(J334502.Text).ToString
        sql = sql & ",J364102 =  " & Decimal.Parse(J364102.Text).ToString
        sql = sql & ",J364502 =  " & Decimal.Parse(J364502.Text).ToString
        sql = sql & ",J304003 = '" & cm.SanitizeSQL(J304003.Text) & "'"
        sql = sql & ",J304403 =  " & Decimal.Parse(J304403.Text).ToString
        sql = sql & ",J304103 =  " & Decimal.Parse(J304103.Text).ToString
        sql = sql & ",J304503 =  " & Decimal.Parse(J304503.Text).ToString
        sql = sql & ",J334103 =  " & Decimal.Parse(J334103.Text).ToString
        sql = sql & ",J334503 =  " & Decimal.Parse(J334503.Text).ToString
        sql = sql & ",J364103 =  " & Decimal.Parse(J364103.Text).ToString
        sql = sql & ",J364503 =  " & Decimal.Parse(J364503.Text).ToString
        sql = sql & ",J304004 = '" & cm.SanitizeSQL(J304004.Text) & "'"
        sql = sql & ",J304404 =  " & Decimal.Parse(J304404.Text).ToString
        sql = sql & ",J304104 =  " & Decimal.Parse(J304104.Text).ToString
        sql = sql & ",J304504 =  " & Decimal.Parse(J304504.Text).ToString
        sql = sql & ",J334104 =  " & Decimal.Parse(J334104.Text).ToString
        sql = sql & ",J334504 =  " & Decimal.Parse(J334504.Text).ToString
        sql = sql & ",J364104 =  " & Decimal.Parse(J364104.Text).ToString
        sql = sql & ",J364504 =  " & Decimal.Parse(J364504.Text).ToString
        sql = sql & ",J304005 = '" & cm.SanitizeSQL(J304005.Text) & "'"
        sql = sql & ",J304405 =  " & Decimal.Parse(J304405.Text).ToString
        sql = sql & ",J304105 =  " & Decimal.Parse(J304105.Text).ToString
        sql = sql & ",J304505 =  " & Decimal.Parse(J304505.Text).ToString
        sql = sql & ",J334105 =  " & Decimal.Parse(J334105.Text).ToString
        sql = sql & ",J334505 =  " & Decimal.Parse(J334505.Text).ToString
        sql = sql & ",J364105 =  " & Decimal.Parse(J364105.Text).ToString
        sql = sql & ",J364505 =  " & Decimal.Parse(J364505.Text).ToString
        sql = sql & ",J304006 = '" & cm.SanitizeSQL(J304006.Text) & "'"
        sql = sql & ",J304406 =  " & Decimal.Parse(J304406.Text).ToString
        sql = sql & ",J304106 =  " & Decimal.Parse(J304106.Text).ToString
        sql = sql & ",J304506 =  " & Decimal.Parse(J304506.Text).ToString
        sql = sql & ",J334106 =  " & Decimal.Parse(J334106.Text).ToString
        sql = sql & ",J334506 =  " & Decimal.Parse(J334506.Text).ToString
        sql = sql & ",J364106 =  " & Decimal.Parse(J364106.Text).ToString
        sql = sql & ",J364506 =  " & Decimal.Parse(J364506.Text).ToString
        sql = sql & ",J304007 = '" & cm.SanitizeSQL(J304007.Text) & "'"
        sql = sql & ",J304407 =  " & Decimal.Parse(J304407.Text).ToString
        sql = sql & ",J304107 =  " & Decimal.Parse(J304107.Text).ToString
        sql = sql & ",J304507 =  " & Decimal.Parse(J304507.Text).ToString
        sql = sql & ",J334107 =  " & Decimal.Parse(J334107.Text).ToString
        sql = sql & ",J334507 =  " & Decimal.Parse(J334507.Text).ToString
        sql = sql & ",J364107 =  " & Decimal.Parse(J364107.Text).ToString
        sql = sql & ",J364507 =  " & Decimal.Parse(J364507.Text).ToString
        ' After the seven groups, twelve numeric columns close the J3 block; the J4 block below
        ' repeats the same layout of 6 + 7×8 + 12, which is 74 columns.
        sql = sql & ",J3201 =  " & Decimal.Parse(J3201.Text).ToString
        sql = sql & ",J3205 =  " & Decimal.Parse(J3205.Text).ToString
        sql = sql & ",J3501 =  " & Decimal.Parse(J3501.Text).ToString
        sql = sql & ",J3505 =  " & Decimal.Parse(J3505.Text).ToString
        sql = sql & ",J3801 =  " & Decimal.Parse(J3801.Text).ToString
        sql = sql & ",J3805 =  " & Decimal.Parse(J3805.Text).ToString
        sql = sql & ",J3211 =  " & Decimal.Parse(J3211.Text).ToString
        sql = sql & ",J3215 =  " & Decimal.Parse(J3215.Text).ToString
        sql = sql & ",J3511 =  " & Decimal.Parse(J3511.Text).ToString
        sql = sql & ",J3515 =  " & Decimal.Parse(J3515.Text).ToString
        sql = sql & ",J3811 =  " & Decimal.Parse(J3811.Text).ToString
        sql = sql & ",J3815 =  " & Decimal.Parse(J3815.Text).ToString
        sql = sql & ",J4021 =  " & Decimal.Parse(J4021.Text).ToString
        sql = sql & ",J4321 =  " & Decimal.Parse(J4321.Text).ToString
        sql = sql & ",J4621 =  " & Decimal.Parse(J4621.Text).ToString
        sql = sql & ",J4031 =  " & Decimal.Parse(J4031.Text).ToString
        sql = sql & ",J4331 =  " & Decimal.Parse(J4331.Text).ToString
        sql = sql & ",J4631 =  " & Decimal.Parse(J4631.Text).ToString
        sql = sql & ",J404001 = '" & cm.SanitizeSQL(J404001.Text) & "'"
        sql = sql & ",J404401 =  " & Decimal.Parse(J404401.Text).ToString
        sql = sql & ",J404101 =  " & Decimal.Parse(J404101.Text).ToString
        sql = sql & ",J404501 =  " & Decimal.Parse(J404501.Text).ToString
        sql = sql & ",J434101 =  " & Decimal.Parse(J434101.Text).ToString
        sql = sql & ",J434501 =  " & Decimal.Parse(J434501.Text).ToString
        sql = sql & ",J464101 =  " & Decimal.Parse(J464101.Text).ToString
        sql = sql & ",J464501 =  " & Decimal.Parse(J464501.Text).ToString
        sql = sql & ",J404002 = '" & cm.SanitizeSQL(J404002.Text) & "'"
        sql = sql & ",J404402 =  " & Decimal.Parse(J404402.Text).ToString
        sql = sql & ",J404102 =  " & Decimal.Parse(J404102.Text).ToString
        sql = sql & ",J404502 =  " & Decimal.Parse(J404502.Text).ToString
        sql = sql & ",J434102 =  " & Decimal.Parse(J434102.Text).ToString
        sql = sql & ",J434502 =  " & Decimal.Parse(J434502.Text).ToString
        sql = sql & ",J464102 =  " & Decimal.Parse(J464102.Text).ToString
        sql = sql & ",J464502 =  " & Decimal.Parse(J464502.Text).ToString
        sql = sql & ",J404003 = '" & cm.SanitizeSQL(J404003.Text) & "'"
        sql = sql & ",J404403 =  " & Decimal.Parse(J404403.Text).ToString
        sql = sql & ",J404103 =  " & Decimal.Parse(J404103.Text).ToString
        sql = sql & ",J404503 =  " & Decimal.Parse(J404503.Text).ToString
        sql = sql & ",J434103 =  " & Decimal.Parse(J434103.Text).ToString
        sql = sql & ",J434503 =  " & Decimal.Parse(J434503.Text).ToString
        sql = sql & ",J464103 =  " & Decimal.Parse(J464103.Text).ToString
        sql = sql & ",J464503 =  " & Decimal.Parse(J464503.Text).ToString
        sql = sql & ",J404004 = '" & cm.SanitizeSQL(J404004.Text) & "'"
        sql = sql & ",J404404 =  " & Decimal.Parse(J404404.Text).ToString
        sql = sql & ",J404104 =  " & Decimal.Parse(J404104.Text).ToString
        sql = sql & ",J404504 =  " & Decimal.Parse(J404504.Text).ToString
        sql = sql & ",J434104 =  " & Decimal.Parse(J434104.Text).ToString
        sql = sql & ",J434504 =  " & Decimal.Parse(J434504.Text).ToString
        sql = sql & ",J464104 =  " & Decimal.Parse(J464104.Text).ToString
        sql = sql & ",J464504 =  " & Decimal.Parse(J464504.Text).ToString
        sql = sql & ",J404005 = '" & cm.SanitizeSQL(J404005.Text) & "'"
        sql = sql & ",J404405 =  " & Decimal.Parse(J404405.Text).ToString
        sql = sql & ",J404105 =  " & Decimal.Parse(J404105.Text).ToString
        sql = sql & ",J404505 =  " & Decimal.Parse(J404505.Text).ToString
        sql = sql & ",J434105 =  " & Decimal.Parse(J434105.Text).ToString
        sql = sql & ",J434505 =  " & Decimal.Parse(J434505.Text).ToString
        sql = sql & ",J464105 =  " & Decimal.Parse(J464105.Text).ToString
        sql = sql & ",J464505 =  " & Decimal.Parse(J464505.Text).ToString
        sql = sql & ",J404006 = '" & cm.SanitizeSQL(J404006.Text) & "'"
        sql = sql & ",J404406 =  " & Decimal.Parse(J404406.Text).ToString
        sql = sql & ",J404106 =  " & Decimal.Parse(J404106.Text).ToString
        sql = sql & ",J404506 =  " & Decimal.Parse(J404506.Text).ToString
        sql = sql & ",J434106 =  " & Decimal.Parse(J434106.Text).ToString
        sql = sql & ",J434506 =  " & Decimal.Parse(J434506.Text).ToString
        sql = sql & ",J464106 =  " & Decimal.Parse(J464106.Text).ToString
        sql = sql & ",J464506 =  " & Decimal.Parse(J464506.Text).ToString
        sql = sql & ",J404007 = '" & cm.SanitizeSQL(J404007.Text) & "'"
        sql = sql & ",J404407 =  " & Decimal.Parse(J404407.Text).ToString
        sql = sql & ",J404107 =  " & Decimal.Parse(J404107.Text).ToString
        sql = sql & ",J404507 =  " & Decimal.Parse(J404507.Text).ToString
        sql = sql & ",J434107 =  " & Decimal.Parse(J434107.Text).ToString
        sql = sql & ",J434507 =  " & Decimal.Parse(J434507.Text).ToString
        sql = sql & ",J464107 =  " & Decimal.Parse(J464107.Text).ToString
        sql = sql & ",J464507 =  " & Decimal.Parse(J464507.Text).ToString
        sql = sql & ",J4201 =  " & Decimal.Parse(J4201.Text).ToString
        sql = sql & ",J4205 =  " & Decimal.Parse(J4205.Text).ToString
        sql = sql & ",J4501 =  " & Decimal.Parse(J4501.Text).ToString
        sql = sql & ",J4505 =  " & Decimal.Parse(J4505.Text).ToString
        sql = sql & ",J4801 =  " & Decimal.Parse(J4801.Text).ToString
        sql = sql & ",J4805 =  " & Decimal.Parse(J4805.Text).ToString
        sql = sql & ",J4211 =  " & Decimal.Parse(J4211.Text).ToString
        sql = sql & ",J4215 =  " & Decimal.Parse(J4215.Text).ToString
        sql = sql & ",J4511 =  " & Decimal.Parse(J4511.Text).ToString
        sql = sql & ",J4515 =  " & Decimal.Parse(J4515.Text).ToString
        sql = sql & ",J4811 =  " & Decimal.Parse(J4811.Text).ToString
        sql = sql & ",J4815 =  " & Decimal.Parse(J4815.Text).ToString

        ' The J5 block has only six columns, the 11 and 15 pairs for J52, J55 and J58, with no
        ' grouped rows.
        sql = sql & ",J5211 =  " & Decimal.Parse(J5211.Text).ToString

        sql = sql & ",J5215 =  " & Decimal.Parse(J5215.Text).ToString
        sql = sql & ",J5511 =  " & Decimal.Parse(J5511.Text).ToString
        sql = sql & ",J5515 =  " & Decimal.Parse(J5515.Text).ToString
        sql = sql & ",J5811 =  " & Decimal.Parse(J5811.Text).ToString
        sql = sql & ",J5815 =  " & Decimal.Parse(J5815.Text).ToString

        ' The J_191, J_491 and J_791 series each run over blocks 1 to 5, giving fifteen columns in
        ' all.
        sql = sql & ",J1191 =  " & Decimal.Parse(J1191.Text).ToString
        sql = sql & ",J2191 =  " & Decimal.Parse(J2191.Text).ToString
        sql = sql & ",J3191 =  " & Decimal.Parse(J3191.Text).ToString
        sql = sql & ",J4191 =  " & Decimal.Parse(J4191.Text).ToString

        sql = sql & ",J5191 =  " & Decimal.Parse(J5191.Text).ToString

        sql = sql & ",J1491 =  " & Decimal.Parse(J1491.Text).ToString
        sql = sql & ",J2491 =  " & Decimal.Parse(J2491.Text).ToString
        sql = sql & ",J3491 =  " & Decimal.Parse(J3491.Text).ToString
        sql = sql & ",J4491 =  " & Decimal.Parse(J4491.Text).ToString

        sql = sql & ",J5491 =  " & Decimal.Parse(J5491.Text).ToString

        sql = sql & ",J1791 =  " & Decimal.Parse(J1791.Text).ToString
        sql = sql & ",J2791 =  " & Decimal.Parse(J2791.Text).ToString
        sql = sql & ",J3791 =  " & Decimal.Parse(J3791.Text).ToString
        sql = sql & ",J4791 =  " & Decimal.Parse(J4791.Text).ToString

        sql = sql & ",J5791 =  " & Decimal.Parse(J5791.Text).ToString


        ' UPDCHK receives gupdchk(0) as the row's new check value, while the WHERE clause requires
        ' the stored value to equal gupdchk(2); if UPDCHK changed since those values were taken,
        ' the statement matches no row.
        sql = sql & ",UPDCHK = '" & gupdchk(0) & "'"

        sql = sql & _
              "  where " & _
              "NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "' " & _
              "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
              "  and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & _
              "  and   HCD between 300 and 887 " & _
              "  and   DIV = 06"
        ' For example, with gupdchk(2) = "A" and gupdchk(0) = "B", the row changes only if its
        ' UPDCHK is still "A", and afterwards it holds "B"; an HCD outside 300 to 887 matches
        ' nothing even when the other keys match.
        sql = sql & " AND UPDCHK = '" & gupdchk(2) & "';"

        Return (sql)

    End Function

	'********************************************************************
	'     ﾁｪｯｸﾎﾞﾀﾝの処理                                                
	'                                                                  
	'       機能 : 対象者のデータのチェックを行う
	'       返値 : なし
	'********************************************************************
	Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ﾁｪｯｸボタン.Click
		' Delegates entirely to Data_Check; this handler keeps no state of its own.
		Call Data_Check()
	End Sub


	'********************************************************************
	'     登録ボタンの処理
	'
	'       機能 : 対象者のデータの登録を行う
	'       返値 : なし
	'********************************************************************
	Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 登録ボタン.Click
		' One connection object is handed to Data_Update, ClsKousin and Data_Set, so every step of
		' the save runs under the same BeginTransaction.
		Dim db_sakusei As New OdbcDbIf            'DB制御クラスのｲﾝｽﾀﾝｽ作成
		' Declared with upper bound 8, so it holds all nine gupdchk entries copied before any
		' database work; a failure can then put back the values the page had when the save began.
		Dim updchk_bak(8) As String              '更新ﾁｪｯｸ用ﾃﾞｨﾘｭｰと
		' fn holds this handler's own name, used both in the error log line and as the alert
		' title.
		Dim fn As String = System.Reflection.MethodBase.GetCurrentMethod.Name

		'入力情報のチェック
		If Gamen_Check() = False Then Exit Sub

		'ここから更新処理開始
		'更新ﾁｪｯｸﾃﾞｨﾘｭｰのバックアップを取る
		Array.Copy(gupdchk, updchk_bak, 9)

		Try
			'ここからトランザクション開始
			db_sakusei.Connect("kokuho", "kokuho", "kokuho", -1)
			'ﾄﾗﾝｻﾞｸｼｮﾝの開始
			db_sakusei.BeginTransaction()

			'入力画面のデータを更新
			Call Data_Update(db_sakusei)

			'更新が終わったらＪＩＳテーブルを作成し直す
			Dim ClsKousin As New ClsKousin(db_sakusei)
			' The three keys must be assigned before J060112更51 and J060112更52 are called, because
			' the ClsKousin instance is created with only the connection.
			ClsKousin.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
			ClsKousin.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
			ClsKousin.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

			' Both recalculation steps run after Data_Update and before Data_Set, inside the open
			' transaction, so they work on the rows just written and are rolled back with them on
			' failure.
			ClsKousin.J060112更51(0)
			ClsKousin.J060112更52(0)

			Call Data_Set(db_sakusei)

			' Clearing OnClientClick after the commit switches 戻るボタン_Click to its logging branch,
			' so leaving the page afterwards does not take the delete branch.
			db_sakusei.CommitTransaction()
			戻るボタン.OnClientClick = ""

			Call JMsgBox("データ登録", "入力したデータを登録しました。")
			戻るボタン.Focus()

		Catch ex As Exception
			'更新ﾁｪｯｸﾃﾞｨﾘｭｰをﾊﾞｯｸｱｯﾌﾟﾃﾞｨﾘｭｰから元に戻す
			Array.Copy(updchk_bak, gupdchk, 9)
			'呼び出し元の更新チェックデータもクリアする
			gupdchk(0) = String.Empty
			' The array written back to Session("UpdChk") has its first entry blanked, and its
			' other eight entries hold the pre-save values restored from updchk_bak.
			Session("UpdChk") = gupdchk

			' Rollback follows the gupdchk restore; if RollbackTransaction itself throws, the log
			' write and alert are skipped, but Finally still disconnects.
			db_sakusei.RollbackTransaction()

			' The client address, browser name plus version, user, page name, handler name,
			' exception source and message are passed to cm.ErrorLogMessageFormat in this order.
			Dim uri As String = HttpContext.Current.Request.UserHostAddress
			Dim br As String = Page.Request.Browser.Browser & Page.Request.Browser.Version
			cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, uri, br, guserid, "J060112画", fn, ex.Source, ex.Message))

			'エラーメッセージ
			Call JMsgBox(fn, ex.Message)
		Finally
			' Disconnect runs on both paths, after either the commit or the rollback.
			db_sakusei.Disconnect()
		End Try
	End Sub

	'********************************************************************
	'     仕様ボタンの処理
	'                                                                  
	'       機能 : 対象の仕様書を表示する
	'       返値 : なし
	'********************************************************************
	Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 仕様ボタン.Click
		' The PDF name uses the four-digit year of gﾈﾝﾄﾞ, so a year yyyy opens
		' PDF/J0601012_yyyy.pdf in a window titled 計算式表示.
		Call Window_Open("PDF/J0601012_" & CStr(gﾈﾝﾄﾞ.ToString("yyyy")) & ".pdf", "計算式表示")
	End Sub

	'********************************************************************
	'     戻るボタンの処理
	'                                                                  
	'       機能 : 呼び出し元画面へ戻る
	'       返値 : なし
	'********************************************************************
	Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 戻るボタン.Click

		' When pm.gLock is 1 the handler redirects at once; Response.Redirect(url) ends the
		' response, so neither the logging branch nor the delete branch below runs.
		If pm.gLock = 1 Then
			If gmenu = "" Then
				Response.Redirect("JMENU1.aspx")
			Else
				Response.Redirect(gmenu)
			End If
		End If

		'ログ
		If 戻るボタン.OnClientClick = "" Then
			' Reached once a successful registration has cleared OnClientClick. ClsJan.JS画 gets
			' the year, both keys, two zeros, and the same 300 and 887 that bound HCD in
			' Sql_Update_Set_02.
			Dim ClsJan As New ClsJan
			ClsJan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
			'ログ
			Call cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "入力処理　様式６－１（その１－２）", "")
		Else

			' In this branch no registration has cleared OnClientClick, and the rows for this key
			' may be removed from both tables.
			Dim db_sakusei As New OdbcDbIf            'DB制御クラスのｲﾝｽﾀﾝｽ作成

			Dim SqlString As String

			' Both DELETE statements use the same keys (NENDO, DIV 06, TCD, HCD) and end in
			' semicolons, so a single ExecuteSql5 call sends them together.
			SqlString = "Delete From JISY07011 "
			SqlString = SqlString & "Where NENDO ='" & gﾈﾝﾄﾞ & "' "
			SqlString = SqlString & "And DIV = 06  " 'JIS分類番号セット
			SqlString = SqlString & "And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " "
			SqlString = SqlString & "And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

			SqlString = SqlString & "Delete From JISY07012 "
			SqlString = SqlString & "Where NENDO ='" & gﾈﾝﾄﾞ & "' "
			SqlString = SqlString & "And DIV = 06  " 'JIS分類番号セット
			SqlString = SqlString & "And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " "
			SqlString = SqlString & "And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

			' Deletion happens only when cm.Refer2 on 実績有無表 column FLG263 for this year, TCD and
			' HCD gives 0; any other result leaves both tables untouched, and only the cancel log
			' is written.
			If cm.Refer2("実績有無表", "FLG263", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
				db_sakusei.Connect("kokuho", "kokuho", "kokuho", -1)
				Try
    				' There is no Catch here: a failing delete propagates out of the handler once
    				' Finally has disconnected and disposed, so the cancel log and the redirect
    				' are skipped.
    				db_sakusei.ExecuteSql5(SqlString, -1)
				Finally
    				db_sakusei.Disconnect()
    				db_sakusei.Dispose()
				End Try
			End If

			'ログ
			Call cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "入力処理　様式６－１（その１－２）（キャンセル）", "")
		End If

		' Both unlocked branches end in the same redirect, to gmenu when it is set and to
		' JMENU1.aspx otherwise.
		If gmenu = "" Then
			Response.Redirect("JMENU1.aspx")
		Else
			Response.Redirect(gmenu)
		End If
	End Sub


	'********************************************************************
	'     画面を別ウインドウで開く
	'                                                                  
	'       機能 : 画面を別ウインドウで開く
	'********************************************************************
	Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
		' Next(99999) yields 0 to 99998, padded to five digits, so 42 gives the key Key00042;
		' distinct keys let several windows be registered in one response, while a repeated key
		' makes RegisterStartupScript keep only the first script.
		Dim num As New Random
		Dim Key As Integer = num.Next(99999)
		' pName and pTitle are placed inside single-quoted JavaScript strings as they are, so a
		' quote in either would end the literal; the window opens at the top-left corner, 900 by
		' 750 pixels.
		ClientScript.RegisterStartupScript(Me.GetType(), "Key" & Key.ToString("00000"), _
		  "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
	End Sub

	'********************************************************************************
	'　処理概要　：メッセージボックス表示
	'********************************************************************************
	Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
		' Carriage returns, line feeds and both kinds of quote are removed from pMsg2 so that it
		' fits inside the single-quoted alert literal; for example, "It's" + CR + LF + "failed"
		' becomes "Itsfailed". pMsg1 is inserted unchanged.
		pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
		' The fixed key Mess1 means only the first JMsgBox call in a request registers an alert,
		' and later calls in the same response are ignored; the \n in the script puts pMsg1 and
		' pMsg2 on separate alert lines.
		ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
	End Sub

End Class
