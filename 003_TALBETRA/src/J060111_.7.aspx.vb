' Code-behind for an ASP.NET entry page that saves a year, prefecture and insurer keyed record in
' JISY07012 and its related data, then returns to a menu. Saving runs Gamen_Check first, then
' opens an ODBC connection and, inside one transaction, calls Data_Update, two ClsKousin steps and
' Data_Set before committing. The shared gupdchk array is the update token: entry 0 is the value
' written to UPDCHK and entry 2 is the value the row must still hold. After a successful commit,
' the back button's OnClientClick is cleared, and 戻るボタン_Click uses that to choose between keeping
' the rows and deleting them.
Option Strict Off
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J060111画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds the full UPDATE text by concatenation and returns it without running it. Numeric
    ''' boxes go through Decimal.Parse and back through ToString, so the current culture's format is
    ''' normalised (for example "1,200" becomes "1200"). A blank or non-numeric box makes
    ''' Decimal.Parse throw FormatException, so no statement is returned.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String
        Dim sUpdate As String

        ' Only this first assignment has no leading comma; every later column fragment starts with
        ' "," so the list joins correctly.
        sUpdate = "UPDATE JISY07012 SET "
        sUpdate = sUpdate & " J3021 =  " & Decimal.Parse(J3021.Text).ToString
        sUpdate = sUpdate & ",J3321 =  " & Decimal.Parse(J3321.Text).ToString
        sUpdate = sUpdate & ",J3621 =  " & Decimal.Parse(J3621.Text).ToString
        sUpdate = sUpdate & ",J3031 =  " & Decimal.Parse(J3031.Text).ToString
        sUpdate = sUpdate & ",J3331 =  " & Decimal.Parse(J3331.Text).ToString
        sUpdate = sUpdate & ",J3631 =  " & Decimal.Parse(J3631.Text).ToString
        ' Each of the seven numbered groups (suffixes 01 to 07) holds one quoted text column
        ' passed through cm.SanitizeSQL, followed by seven unquoted numeric columns.
        sUpdate = sUpdate & ",J304001 = '" & cm.SanitizeSQL(J304001.Text) & "'"
        sUpdate = sUpdate & ",J304401 =  " & Decimal.Parse(J304401.Text).ToString
        sUpdate = sUpdate & ",J304101 =  " & Decimal.Parse(J304101.Text).ToString
        sUpdate = sUpdate & ",J304501 =  " & Decimal.Parse(J304501.Text).ToString
        sUpdate = sUpdate & ",J334101 =  " & Decimal.Parse(J334101.Text).ToString
        sUpdate = sUpdate & ",J334501 =  " & Decimal.Parse(J334501.Text).ToString
        sUpdate = sUpdate & ",J364101 =  " & Decimal.Parse(J364101.Text).ToString
        sUpdate = sUpdate & ",J364501 =  " & Decimal.Parse(J364501.Text).ToString
        sUpdate = sUpdate & ",J304002 = '" & cm.SanitizeSQL(J304002.Text) & "'"
        sUpdate = sUpdate & ",J304402 =  " & Decimal.Parse(J304402.Text).ToString
        sUpdate = sUpdate & ",J304102 =  " & Decimal.Parse(J304102.Text).ToString
        sUpdate = sUpdate & ",J304502 =  " & Decimal.Parse(J304502.Text).ToString
        sUpdate = sUpdate & ",J334102 =  " & Decimal.Parse(J334102.Text).ToString
        sUpdate = sUpdate & ",J334502 =  " & Decimal.Parse(J334502.Text).ToString
        sUpdate = sUpdate & ",J364102 =  " & Decimal.Parse(J364102.Text).ToString
        sUpdate = sUpdate & ",J364502 =  " & Decimal.Parse(J364502.Text).ToString
        sUpdate = sUpdate & ",J304003 = '" & cm.SanitizeSQL(J304003.Text) & "'"
        sUpdate = sUpdate & ",J304403 =  " & Decimal.Parse(J304403.Text).ToString
        sUpdate = sUpdate & ",J304103 =  " & Decimal.Parse(J304103.Text).ToString
        sUpdate = sUpdate & ",J304503 =  " & Decimal.Parse(J304503.Text).ToString
        sUpdate = sUpdate & ",J334103 =  " & Decimal.Parse(J334103.Text).ToString
        sUpdate = sUpdate & ",J334503 =  " & Decimal.Parse(J334503.Text).ToString
        sUpdate = sUpdate & ",J364103 =  " & Decimal.Parse(J364103.Text).ToString
        sUpdate = sUpdate & ",J364503 =  " & Decimal.Parse(J364503.Text).ToString
        sUpdate = sUpdate & ",J304004 = '" & cm.SanitizeSQL(J304004.Text) & "'"
        sUpdate = sUpdate & ",J304404 =  " & Decimal.Parse(J304404.Text).ToString
        sUpdate = sUpdate & ",J304104 =  " & Decimal.Parse(J304104.Text).ToString
        sUpdate = sUpdate & ",J304504 =  " & Decimal.Parse(J304504.Text).ToString
        sUpdate = sUpdate & ",J334104 =  " & Decimal.Parse(J334104.Text).ToString
        sUpdate = sUpdate & ",J334504 =  " & Decimal.Parse(J334504.Text).ToString
        sUpdate = sUpdate & ",J364104 =  " & Decimal.Parse(J364104.Text).ToString
        sUpdate = sUpdate & ",J364504 =  " & Decimal.Parse(J364504.Text).ToString
        sUpdate = sUpdate & ",J304005 = '" & cm.SanitizeSQL(J304005.Text) & "'"
        sUpdate = sUpdate & ",J304405 =  " & Decimal.Parse(J304405.Text).ToString
        sUpdate = sUpdate & ",J304105 =  " & Decimal.Parse(J304105.Text).ToString
        sUpdate = sUpdate & ",J304505 =  " & Decimal.Parse(J304505.Text).ToString
        sUpdate = sUpdate & ",J334105 =  " & Decimal.Parse(J334105.Text).ToString
        sUpdate = sUpdate & ",J334505 =  " & Decimal.Parse(J334505.Text).ToString
        sUpdate = sUpdate & ",J364105 =  " & Decimal.Parse(J364105.Text).ToString
        sUpdate = sUpdate & ",J364505 =  " & Decimal.Parse(J364505.Text).ToString
        sUpdate = sUpdate & ",J304006 = '" & cm.SanitizeSQL(J304006.Text) & "'"
        sUpdate = sUpdate & ",J304406 =  " & Decimal.Parse(J304406.Text).ToString
        sUpdate = sUpdate & ",J304106 =  " & Decimal.Parse(J304106.Text).ToString
        sUpdate = sUpdate & ",J304506 =  " & Decimal.Parse(J304506.Text).ToString
        sUpdate = sUpdate & ",J334106 =  " & Decimal.Parse(J334106.Text).ToString
        sUpdate = sUpdate & ",J334506 =  " & Decimal.Parse(J334506.Text).ToString
        sUpdate = sUpdate & ",J364106 =  " & Decimal.Parse(J364106.Text).ToString
        sUpdate = sUpdate & ",J364506 =  " & Decimal.Parse(J364506.Text).ToString
        sUpdate = sUpdate & ",J304007 = '" & cm.SanitizeSQL(J304007.Text) & "'"
        sUpdate = sUpdate & ",J304407 =  " & Decimal.Parse(J304407.Text).ToString
        sUpdate = sUpdate & ",J304107 =  " & Decimal.Parse(J304107.Text).ToString
        sUpdate = sUpdate & ",J304507 =  " & Decimal.Parse(J304507.Text).ToString
        sUpdate = sUpdate & ",J334107 =  " & Decimal.Parse(J334107.Text).ToString
        sUpdate = sUpdate & ",J334507 =  " & Decimal.Parse(J334507.Text).ToString
        sUpdate = sUpdate & ",J364107 =  " & Decimal.Parse(J364107.Text).ToString
        sUpdate = sUpdate & ",J364507 =  " & Decimal.Parse(J364507.Text).ToString
        ' These twelve columns follow the seven groups for the 3 prefix; the same layout repeats
        ' for the 4 prefix from J4021 onward.
        sUpdate = sUpdate & ",J3201 =  " & Decimal.Parse(J3201.Text).ToString
        sUpdate = sUpdate & ",J3205 =  " & Decimal.Parse(J3205.Text).ToString
        sUpdate = sUpdate & ",J3501 =  " & Decimal.Parse(J3501.Text).ToString
        sUpdate = sUpdate & ",J3505 =  " & Decimal.Parse(J3505.Text).ToString
        sUpdate = sUpdate & ",J3801 =  " & Decimal.Parse(J3801.Text).ToString
        sUpdate = sUpdate & ",J3805 =  " & Decimal.Parse(J3805.Text).ToString
        sUpdate = sUpdate & ",J3211 =  " & Decimal.Parse(J3211.Text).ToString
        sUpdate = sUpdate & ",J3215 =  " & Decimal.Parse(J3215.Text).ToString
        sUpdate = sUpdate & ",J3511 =  " & Decimal.Parse(J3511.Text).ToString
        sUpdate = sUpdate & ",J3515 =  " & Decimal.Parse(J3515.Text).ToString
        sUpdate = sUpdate & ",J3811 =  " & Decimal.Parse(J3811.Text).ToString
        sUpdate = sUpdate & ",J3815 =  " & Decimal.Parse(J3815.Text).ToString
        ' Same sequence as the 3-prefix block above: six leading values, seven groups of eight,
        ' then twelve closing values.
        sUpdate = sUpdate & ",J4021 =  " & Decimal.Parse(J4021.Text).ToString
        sUpdate = sUpdate & ",J4321 =  " & Decimal.Parse(J4321.Text).ToString
        sUpdate = sUpdate & ",J4621 =  " & Decimal.Parse(J4621.Text).ToString
        sUpdate = sUpdate & ",J4031 =  " & Decimal.Parse(J4031.Text).ToString
        sUpdate = sUpdate & ",J4331 =  " & Decimal.Parse(J4331.Text).ToString
        sUpdate = sUpdate & ",J4631 =  " & Decimal.Parse(J4631.Text).ToString
        sUpdate = sUpdate & ",J404001 = '" & cm.SanitizeSQL(J404001.Text) & "'"
        sUpdate = sUpdate & ",J404401 =  " & Decimal.Parse(J404401.Text).ToString
        sUpdate = sUpdate & ",J404101 =  " & Decimal.Parse(J404101.Text).ToString
        sUpdate = sUpdate & ",J404501 =  " & Decimal.Parse(J404501.Text).ToString
        sUpdate = sUpdate & ",J434101 =  " & Decimal.Parse(J434101.Text).ToString
        sUpdate = sUpdate & ",J434501 =  " & Decimal.Parse(J434501.Text).ToString
        sUpdate = sUpdate & ",J464101 =  " & Decimal.Parse(J464101.Text).ToString
        sUpdate = sUpdate & ",J464501 =  " & Decimal.Parse(J464501.Text).ToString
        sUpdate = sUpdate & ",J404002 = '" & cm.SanitizeSQL(J404002.Text) & "'"
        sUpdate = sUpdate & ",J404402 =  " & Decimal.Parse(J404402.Text).ToString
        sUpdate = sUpdate & ",J404102 =  " & Decimal.Parse(J404102.Text).ToString
        sUpdate = sUpdate & ",J404502 =  " & Decimal.Parse(J404502.Text).ToString
        sUpdate = sUpdate & ",J434102 =  " & Decimal.Parse(J434102.Text).ToString
        sUpdate = sUpdate & ",J434502 =  " & Decimal.Parse(J434502.Text).ToString
        sUpdate = sUpdate & ",J464102 =  " & Decimal.Parse(J464102.Text).ToString
        sUpdate = sUpdate & ",J464502 =  " & Decimal.Parse(J464502.Text).ToString
        sUpdate = sUpdate & ",J404003 = '" & cm.SanitizeSQL(J404003.Text) & "'"
        sUpdate = sUpdate & ",J404403 =  " & Decimal.Parse(J404403.Text).ToString
        sUpdate = sUpdate & ",J404103 =  " & Decimal.Parse(J404103.Text).ToString
        sUpdate = sUpdate & ",J404503 =  " & Decimal.Parse(J404503.Text).ToString
        sUpdate = sUpdate & ",J434103 =  " & Decimal.Parse(J434103.Text).ToString
        sUpdate = sUpdate & ",J434503 =  " & Decimal.Parse(J434503.Text).ToString
        sUpdate = sUpdate & ",J464103 =  " & Decimal.Parse(J464103.Text).ToString
        sUpdate = sUpdate & ",J464503 =  " & Decimal.Parse(J464503.Text).ToString
        sUpdate = sUpdate & ",J404004 = '" & cm.SanitizeSQL(J404004.Text) & "'"
        sUpdate = sUpdate & ",J404404 =  " & Decimal.Parse(J404404.Text).ToString
        sUpdate = sUpdate & ",J404104 =  " & Decimal.Parse(J404104.Text).ToString
        sUpdate = sUpdate & ",J404504 =  " & Decimal.Parse(J404504.Text).ToString
        sUpdate = sUpdate & ",J434104 =  " & Decimal.Parse(J434104.Text).ToString
        sUpdate = sUpdate & ",J434504 =  " & Decimal.Parse(J434504.Text).ToString
        sUpdate = sUpdate & ",J464104 =  " & Decimal.Parse(J464104.Text).ToString
        sUpdate = sUpdate & ",J464504 =  " & Decimal.Parse(J464504.Text).ToString
        sUpdate = sUpdate & ",J404005 = '" & cm.SanitizeSQL(J404005.Text) & "'"
        sUpdate = sUpdate & ",J404405 =  " & Decimal.Parse(J404405.Text).ToString
        sUpdate = sUpdate & ",J404105 =  " & Decimal.Parse(J404105.Text).ToString
        sUpdate = sUpdate & ",J404505 =  " & Decimal.Parse(J404505.Text).ToString
        sUpdate = sUpdate & ",J434105 =  " & Decimal.Parse(J434105.Text).ToString
        sUpdate = sUpdate & ",J434505 =  " & Decimal.Parse(J434505.Text).ToString
        sUpdate = sUpdate & ",J464105 =  " & Decimal.Parse(J464105.Text).ToString
        sUpdate = sUpdate & ",J464505 =  " & Decimal.Parse(J464505.Text).ToString
        sUpdate = sUpdate & ",J404006 = '" & cm.SanitizeSQL(J404006.Text) & "'"
        sUpdate = sUpdate & ",J404406 =  " & Decimal.Parse(J404406.Text).ToString
        sUpdate = sUpdate & ",J404106 =  " & Decimal.Parse(J404106.Text).ToString
        sUpdate = sUpdate & ",J404506 =  " & Decimal.Parse(J404506.Text).ToString
        sUpdate = sUpdate & ",J434106 =  " & Decimal.Parse(J434106.Text).ToString
        sUpdate = sUpdate & ",J434506 =  " & Decimal.Parse(J434506.Text).ToString
        sUpdate = sUpdate & ",J464106 =  " & Decimal.Parse(J464106.Text).ToString
        sUpdate = sUpdate & ",J464506 =  " & Decimal.Parse(J464506.Text).ToString
        sUpdate = sUpdate & ",J404007 = '" & cm.SanitizeSQL(J404007.Text) & "'"
        sUpdate = sUpdate & ",J404407 =  " & Decimal.Parse(J404407.Text).ToString
        sUpdate = sUpdate & ",J404107 =  " & Decimal.Parse(J404107.Text).ToString
        sUpdate = sUpdate & ",J404507 =  " & Decimal.Parse(J404507.Text).ToString
        sUpdate = sUpdate & ",J434107 =  " & Decimal.Parse(J434107.Text).ToString
        sUpdate = sUpdate & ",J434507 =  " & Decimal.Parse(J434507.Text).ToString
        sUpdate = sUpdate & ",J464107 =  " & Decimal.Parse(J464107.Text).ToString
        sUpdate = sUpdate & ",J464507 =  " & Decimal.Parse(J464507.Text).ToString
        sUpdate = sUpdate & ",J4201 =  " & Decimal.Parse(J4201.Text).ToString
        sUpdate = sUpdate & ",J4205 =  " & Decimal.Parse(J4205.Text).ToString
        sUpdate = sUpdate & ",J4501 =  " & Decimal.Parse(J4501.Text).ToString
        sUpdate = sUpdate & ",J4505 =  " & Decimal.Parse(J4505.Text).ToString
        sUpdate = sUpdate & ",J4801 =  " & Decimal.Parse(J4801.Text).ToString
        sUpdate = sUpdate & ",J4805 =  " & Decimal.Parse(J4805.Text).ToString
        sUpdate = sUpdate & ",J4211 =  " & Decimal.Parse(J4211.Text).ToString
        sUpdate = sUpdate & ",J4215 =  " & Decimal.Parse(J4215.Text).ToString
        sUpdate = sUpdate & ",J4511 =  " & Decimal.Parse(J4511.Text).ToString
        sUpdate = sUpdate & ",J4515 =  " & Decimal.Parse(J4515.Text).ToString
        sUpdate = sUpdate & ",J4811 =  " & Decimal.Parse(J4811.Text).ToString
        sUpdate = sUpdate & ",J4815 =  " & Decimal.Parse(J4815.Text).ToString
        ' For the 5 prefix, only the six columns ending in 11 and 15 are written, not a full
        ' block.
        sUpdate = sUpdate & ",J5211 =  " & Decimal.Parse(J5211.Text).ToString
        sUpdate = sUpdate & ",J5215 =  " & Decimal.Parse(J5215.Text).ToString
        sUpdate = sUpdate & ",J5511 =  " & Decimal.Parse(J5511.Text).ToString
        sUpdate = sUpdate & ",J5515 =  " & Decimal.Parse(J5515.Text).ToString
        sUpdate = sUpdate & ",J5811 =  " & Decimal.Parse(J5811.Text).ToString
        sUpdate = sUpdate & ",J5815 =  " & Decimal.Parse(J5815.Text).ToString
        ' Fifteen columns ending in 91, covering prefixes 1 to 5 for each of the 1, 4 and 7 middle
        ' digits.
        sUpdate = sUpdate & ",J1191 =  " & Decimal.Parse(J1191.Text).ToString
        sUpdate = sUpdate & ",J2191 =  " & Decimal.Parse(J2191.Text).ToString
        sUpdate = sUpdate & ",J3191 =  " & Decimal.Parse(J3191.Text).ToString
        sUpdate = sUpdate & ",J4191 =  " & Decimal.Parse(J4191.Text).ToString
        sUpdate = sUpdate & ",J5191 =  " & Decimal.Parse(J5191.Text).ToString
        sUpdate = sUpdate & ",J1491 =  " & Decimal.Parse(J1491.Text).ToString
        sUpdate = sUpdate & ",J2491 =  " & Decimal.Parse(J2491.Text).ToString
        sUpdate = sUpdate & ",J3491 =  " & Decimal.Parse(J3491.Text).ToString
        sUpdate = sUpdate & ",J4491 =  " & Decimal.Parse(J4491.Text).ToString
        sUpdate = sUpdate & ",J5491 =  " & Decimal.Parse(J5491.Text).ToString
        sUpdate = sUpdate & ",J1791 =  " & Decimal.Parse(J1791.Text).ToString
        sUpdate = sUpdate & ",J2791 =  " & Decimal.Parse(J2791.Text).ToString
        sUpdate = sUpdate & ",J3791 =  " & Decimal.Parse(J3791.Text).ToString
        sUpdate = sUpdate & ",J4791 =  " & Decimal.Parse(J4791.Text).ToString
        sUpdate = sUpdate & ",J5791 =  " & Decimal.Parse(J5791.Text).ToString
        ' Stamps the row with the new token from gupdchk(0), so the next save must present this
        ' value in gupdchk(2).
        sUpdate = sUpdate & ",UPDCHK = '" & gupdchk(0) & "'"
        ' NENDO is quoted while TCD, HCD and DIV are compared as numbers. The extra range test
        ' means an insurer number outside 300 to 887 (for example 299) matches no row, even when
        ' the key exists.
        sUpdate = sUpdate & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
                   "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                   "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & _
                   "  and   HCD between 300 and 887" & _
                   "   and   DIV = 03"
        ' The row matches only when its UPDCHK still equals gupdchk(2). If the stored token has
        ' changed since the page read it, zero rows are updated.
        sUpdate = sUpdate & " AND UPDCHK = '" & gupdchk(2) & "';"

        ' The trailing semicolon is part of the returned text, so callers receive a complete
        ' statement.
        Sql_Update_Set_02 = sUpdate

    End Function

'----------------------------------------------------------------------------------------------------------------------
'　処理概要　《チェック》
'----------------------------------------------------------------------------------------------------------------------
    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ﾁｪｯｸボタン.Click

        ' Runs only the data check; nothing is written to the database from this button.
        Data_Check()

    End Sub

'---------------------------------------------------------------------------------------------------------------------- 
    '　処理概要　登録ボタン押下時の処理を行う
    '---------------------------------------------------------------------------------------------------------------------- 
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 登録ボタン.Click
        ' コンポーネント設定 
        Dim Odbc As OdbcDbIf = New OdbcDbIf
        ' Receives a copy of the shared gupdchk entries, so the Catch block can put entries 1 and
        ' 2 back to their values from before the save.
        Dim Updchk() As String = {String.Empty, String.Empty, String.Empty}
        ' The method name is used both as the log's procedure field and as the title line of the
        ' error alert.
        Dim vbErrPcedureName As String = System.Reflection.MethodBase.GetCurrentMethod().Name ' エラープロシージャー

        ' Validation runs before any connection is opened, so invalid input ends the click without
        ' touching the database.
        If Gamen_Check() = False Then
            Exit Sub
        End If

        Updchk(0) = gupdchk(0)
        Updchk(1) = gupdchk(1)
        Updchk(2) = gupdchk(2)

        ' データコンポーネント生成 
        Try
            ' Connecting inside the Try means a failed connection is also logged and reported by
            ' the Catch block, and Finally still calls Disconnect.
            Odbc.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)

            ' One transaction spans Data_Update, both ClsKousin steps and Data_Set, so an
            ' exception in any of them rolls all of them back together.
            Odbc.BeginTransaction()

            ' データ登録
            Data_Update(Odbc)

            ' ClsKousin receives the same Odbc object, so its work runs on this connection and
            ' transaction. The three key fields are copied in before its methods are called.
            Dim Kousin1 As New ClsKousin(Odbc)
            Kousin1.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            Kousin1.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            Kousin1.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ' These run after Data_Update and before Data_Set, all within the same open
            ' transaction.
            Kousin1.J060111更51(0)
            Kousin1.J060111更52(0)

            Data_Set(Odbc)
            ' After the commit, OnClientClick is cleared, which 戻るボタン_Click reads as "saved": it
            ' then keeps the rows instead of deleting them.
            Odbc.CommitTransaction()
            戻るボタン.OnClientClick = ""

            ' Shown only when every step and the commit succeeded.
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
        Catch ex As Exception
            ' On failure, the new token in entry 0 is dropped and entries 1 and 2 are restored
            ' from the snapshot. The array is then stored back under Session("UpdChk"), so the
            ' next attempt uses the pre-save tokens.
            gupdchk(0) = String.Empty
            gupdchk(1) = Updchk(1)
            gupdchk(2) = Updchk(2)
            Session("UpdChk") = gupdchk
            ' Rollback comes after the token reset; the restored session value and the database
            ' are then both back at their pre-save state.
            Odbc.RollbackTransaction()
            ' The caller's address, browser name with version, and user id are written to the log
            ' with the page and procedure names.
            Dim HostAdd As String = HttpContext.Current.Request.UserHostAddress
            Dim Browser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, HostAdd, Browser, guserid, "J060111画", vbErrPcedureName, ex.Source, ex.Message))
            ' The exception text is shown through JMsgBox, which removes line breaks and quotes
            ' before embedding it in script.
            JMsgBox(vbErrPcedureName, ex.Message)
        Finally
            ' Runs on both the success and the failure path, so the connection is closed after
            ' every save attempt.
            Odbc.Disconnect()
        End Try

    End Sub

'----------------------------------------------------------------------------------------------------------------------
'　処理概要　《仕様ボタンがクリック時》
'----------------------------------------------------------------------------------------------------------------------
    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 仕様ボタン.Click

        ' The year part of gﾈﾝﾄﾞ picks the PDF. For example, a date in 2019 opens
        ' "PDF/J0601011_2019.pdf" in a window titled 計算式表示.
        Window_Open("PDF/J0601011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub

    '----------------------------------------------------------------------------------------------------------------------
    '　処理概要　《戻るボタンがクリック時》
    '----------------------------------------------------------------------------------------------------------------------
    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 戻るボタン.Click

        ' Created only on the saved path below.
        Dim jan As ClsJan

        ' When pm.gLock is 1, the page leaves at once. Response.Redirect ends the response by
        ' default, so none of the keep or delete logic below runs.
        If pm.gLock = 1 Then
            ' An empty gmenu falls back to JMENU1.aspx; otherwise the stored menu address is used.
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")        ' メニュー画面へ
            Else
                Response.Redirect(gmenu)        ' メニュー画面へ
            End If
        End If

        ' An empty OnClientClick is set by a successful save in 登録ボタン_Click; any other value takes
        ' the cancel branch.
        If 戻るボタン.OnClientClick = "" Then
            'ワークテーブルの更新
            jan = New ClsJan
            ' The last two arguments, 300 and 887, match the HCD range used by the UPDATE in
            ' Sql_Update_Set_02.
            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)

            ' Logs a normal exit, using the insurer name from HNM.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６－１（１－１）", "")

        Else
            ' Cancel path: rows for this key are removed from both tables, unless the check below
            ' says otherwise.
            Dim Odbc1 As OdbcDbIf = New OdbcDbIf
            Dim DtClr As String

            ' Both DELETE statements are joined into a single semicolon-separated batch and sent
            ' in one ExecuteSql5 call. Unlike the UPDATE, they carry no HCD range condition.
            DtClr = "Delete From JISY07011 Where NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = 03 " & _
                " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            DtClr = DtClr & "Delete From JISY07012 Where NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = 03 " & _
                " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' Rows are deleted only when cm.Refer2 returns False for FLG245 in 実績有無表 for this
            ' year, prefecture and insurer. When it returns True, both tables are left as they
            ' are.
            If cm.Refer2("実績有無表", "FLG245", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = False Then
                ' No transaction is opened here, so the two DELETEs are not wrapped together by
                ' this code.
                Call Odbc1.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
                Try
                    ' The Finally block disconnects and disposes the connection even when the
                    ' batch throws; the exception still propagates afterwards.
                    Call Odbc1.ExecuteSql5(DtClr, -1)
                Finally
                    Odbc1.Disconnect()
                    Odbc1.Dispose()
                End Try
            End If

            ' Cancel is logged whether or not the deletion actually ran.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６－１（１－１）（キャンセル）", "")

        End If

        ' Both branches end here with the same menu redirect.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")        ' メニュー画面へ
        Else
            Response.Redirect(gmenu)        ' メニュー画面へ
        End If

    End Sub

    '----------------------------------------------------------------------------------------------------------------------
    '　処理概要　《画面_Open》
    '----------------------------------------------------------------------------------------------------------------------
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")

        ' A random key keeps repeated calls in one request from colliding, since a second
        ' registration with the same type and key is ignored. Next(99999) gives 0 to 99998,
        ' formatted to five digits, for example 42 becomes "Key00042".
        Dim rnd As Random = New Random
        Dim keys As Integer = rnd.Next(99999)

        ' pTitle is used as the window name, so a later open with the same title reuses that
        ' window. The window is 900 by 750 and scrollable.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & keys.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")

    End Sub

    '----------------------------------------------------------------------------------------------------------------------
    '　処理概要　《メッセージボックス　表示》
    '----------------------------------------------------------------------------------------------------------------------
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' Carriage returns, line feeds and both quote kinds are removed from the second line so it
        ' cannot end the JavaScript string early. For example, "It's" with a trailing CRLF becomes
        ' "Its". pMsg1 is embedded unchanged.
        pMsg2 = pMsg2.Replace(Chr(13), "") '改行削除
        pMsg2 = pMsg2.Replace(Chr(10), "")
        pMsg2 = pMsg2.Replace("'", "")
        pMsg2 = pMsg2.Replace("""", "")
        ' The VB text "\n" reaches the browser as a JavaScript escape, so the alert shows pMsg1
        ' and pMsg2 on separate lines. The fixed key "Mess1" means only the first message
        ' registered in a request is rendered.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub


End Class
