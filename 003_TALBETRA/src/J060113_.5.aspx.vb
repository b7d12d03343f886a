' Saves one screen of cost and quantity figures into JISY07012, then refreshes summary data, and
' routes the user back to the menu. The register button checks the screen first, then copies the
' gupdchk stamps. It opens a transaction, runs Data_Update, the two ClsKousin summary updates and
' Data_Set, and then commits. On failure it rolls back and restores the stamps. Sql_Update_Set_02
' builds a row update guarded by the UPDCHK stamps: gupdchk(0) is written and gupdchk(2) is
' matched. After a successful register, the back button's OnClientClick is cleared, and the back
' button reads that to choose between refreshing the association totals and deleting the rows.
Imports System.Data.Odbc


Partial Public Class J060113画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds one UPDATE string by concatenation and returns it without running it. Each numeric
    ''' box goes through Decimal.Parse, which throws FormatException on empty or non-numeric text
    ''' and uses the current culture, so every numeric box must already hold a valid number. The
    ''' free-text columns are wrapped in single quotes after cm.SanitizeSQL.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String

        Dim pSQL As String
        ' Only the first assignment, J3021, lacks a leading comma; every later one starts with a
        ' comma. If the first column is removed, the next one must lose its comma or the SET list
        ' breaks.
        pSQL = "UPDATE JISY07012 SET "

        ' 数量
        pSQL = pSQL & " J3021 =  " & Decimal.Parse(J3021.Text).ToString
        ' J3021/J3321/J3621 and J3031/J3331/J3631 share a pattern: the second digit 0, 3 or 6
        ' picks the column set, and the last two digits repeat across the three sets.
        pSQL = pSQL & ",J3321 =  " & Decimal.Parse(J3321.Text).ToString
        pSQL = pSQL & ",J3621 =  " & Decimal.Parse(J3621.Text).ToString
        pSQL = pSQL & ",J3031 =  " & Decimal.Parse(J3031.Text).ToString
        pSQL = pSQL & ",J3331 =  " & Decimal.Parse(J3331.Text).ToString
        pSQL = pSQL & ",J3631 =  " & Decimal.Parse(J3631.Text).ToString
        ' 第三世代を除くシステム、ルータ機器及び電話機（携帯電話等は含まない。）等の機器費（購入費）
        pSQL = pSQL & ",J304001 = '" & cm.SanitizeSQL(J304001.Text) & "'"
        ' Each category block has one quoted text column (J30400n), followed by seven numeric
        ' columns: J30440n, J30410n, J30450n, J33410n, J33450n, J36410n and J36450n. Here n runs
        ' from 1 to 7 across the seven blocks.
        pSQL = pSQL & ",J304401 =  " & Decimal.Parse(J304401.Text).ToString
        pSQL = pSQL & ",J304101 =  " & Decimal.Parse(J304101.Text).ToString
        pSQL = pSQL & ",J304501 =  " & Decimal.Parse(J304501.Text).ToString
        pSQL = pSQL & ",J334101 =  " & Decimal.Parse(J334101.Text).ToString
        pSQL = pSQL & ",J334501 =  " & Decimal.Parse(J334501.Text).ToString
        pSQL = pSQL & ",J364101 =  " & Decimal.Parse(J364101.Text).ToString
        pSQL = pSQL & ",J364501 =  " & Decimal.Parse(J364501.Text).ToString
        ' 電話回線・通信回線
        pSQL = pSQL & ",J304002 = '" & cm.SanitizeSQL(J304002.Text) & "'"
        pSQL = pSQL & ",J304402 =  " & Decimal.Parse(J304402.Text).ToString
        pSQL = pSQL & ",J304102 =  " & Decimal.Parse(J304102.Text).ToString
        pSQL = pSQL & ",J304502 =  " & Decimal.Parse(J304502.Text).ToString
        pSQL = pSQL & ",J334102 =  " & Decimal.Parse(J334102.Text).ToString
        pSQL = pSQL & ",J334502 =  " & Decimal.Parse(J334502.Text).ToString
        pSQL = pSQL & ",J364102 =  " & Decimal.Parse(J364102.Text).ToString
        pSQL = pSQL & ",J364502 =  " & Decimal.Parse(J364502.Text).ToString
        'プリンター
        pSQL = pSQL & ",J304003 = '" & cm.SanitizeSQL(J304003.Text) & "'"
        pSQL = pSQL & ",J304403 =  " & Decimal.Parse(J304403.Text).ToString
        pSQL = pSQL & ",J304103 =  " & Decimal.Parse(J304103.Text).ToString
        pSQL = pSQL & ",J304503 =  " & Decimal.Parse(J304503.Text).ToString
        pSQL = pSQL & ",J334103 =  " & Decimal.Parse(J334103.Text).ToString
        pSQL = pSQL & ",J334503 =  " & Decimal.Parse(J334503.Text).ToString
        pSQL = pSQL & ",J364103 =  " & Decimal.Parse(J364103.Text).ToString
        pSQL = pSQL & ",J364503 =  " & Decimal.Parse(J364503.Text).ToString
        'ハードウエア保守
        pSQL = pSQL & ",J304004 = '" & cm.SanitizeSQL(J304004.Text) & "'"
        pSQL = pSQL & ",J304404 =  " & Decimal.Parse(J304404.Text).ToString
        pSQL = pSQL & ",J304104 =  " & Decimal.Parse(J304104.Text).ToString
        pSQL = pSQL & ",J304504 =  " & Decimal.Parse(J304504.Text).ToString
        pSQL = pSQL & ",J334104 =  " & Decimal.Parse(J334104.Text).ToString
        pSQL = pSQL & ",J334504 =  " & Decimal.Parse(J334504.Text).ToString
        pSQL = pSQL & ",J364104 =  " & Decimal.Parse(J364104.Text).ToString
        pSQL = pSQL & ",J364504 =  " & Decimal.Parse(J364504.Text).ToString
        'システムプログラム賃借料
        pSQL = pSQL & ",J304005 = '" & cm.SanitizeSQL(J304005.Text) & "'"
        pSQL = pSQL & ",J304405 =  " & Decimal.Parse(J304405.Text).ToString
        pSQL = pSQL & ",J304105 =  " & Decimal.Parse(J304105.Text).ToString
        pSQL = pSQL & ",J304505 =  " & Decimal.Parse(J304505.Text).ToString
        pSQL = pSQL & ",J334105 =  " & Decimal.Parse(J334105.Text).ToString
        pSQL = pSQL & ",J334505 =  " & Decimal.Parse(J334505.Text).ToString
        pSQL = pSQL & ",J364105 =  " & Decimal.Parse(J364105.Text).ToString
        pSQL = pSQL & ",J364505 =  " & Decimal.Parse(J364505.Text).ToString
        'システム運用支援費
        pSQL = pSQL & ",J304006 = '" & cm.SanitizeSQL(J304006.Text) & "'"
        pSQL = pSQL & ",J304406 =  " & Decimal.Parse(J304406.Text).ToString
        pSQL = pSQL & ",J304106 =  " & Decimal.Parse(J304106.Text).ToString
        pSQL = pSQL & ",J304506 =  " & Decimal.Parse(J304506.Text).ToString
        pSQL = pSQL & ",J334106 =  " & Decimal.Parse(J334106.Text).ToString
        pSQL = pSQL & ",J334506 =  " & Decimal.Parse(J334506.Text).ToString
        pSQL = pSQL & ",J364106 =  " & Decimal.Parse(J364106.Text).ToString
        pSQL = pSQL & ",J364506 =  " & Decimal.Parse(J364506.Text).ToString
        'その他
        pSQL = pSQL & ",J304007 = '" & cm.SanitizeSQL(J304007.Text) & "'"
        pSQL = pSQL & ",J304407 =  " & Decimal.Parse(J304407.Text).ToString
        pSQL = pSQL & ",J304107 =  " & Decimal.Parse(J304107.Text).ToString
        pSQL = pSQL & ",J304507 =  " & Decimal.Parse(J304507.Text).ToString
        pSQL = pSQL & ",J334107 =  " & Decimal.Parse(J334107.Text).ToString
        pSQL = pSQL & ",J334507 =  " & Decimal.Parse(J334507.Text).ToString
        pSQL = pSQL & ",J364107 =  " & Decimal.Parse(J364107.Text).ToString
        pSQL = pSQL & ",J364507 =  " & Decimal.Parse(J364507.Text).ToString

        '適用回線数等
        pSQL = pSQL & ",J3201 =  " & Decimal.Parse(J3201.Text).ToString
        ' These six columns follow the same 3/5/8 pattern in the second digit, each with suffixes
        ' 01 and 05; the next six use suffixes 11 and 15.
        pSQL = pSQL & ",J3205 =  " & Decimal.Parse(J3205.Text).ToString
        pSQL = pSQL & ",J3501 =  " & Decimal.Parse(J3501.Text).ToString
        pSQL = pSQL & ",J3505 =  " & Decimal.Parse(J3505.Text).ToString
        pSQL = pSQL & ",J3801 =  " & Decimal.Parse(J3801.Text).ToString
        pSQL = pSQL & ",J3805 =  " & Decimal.Parse(J3805.Text).ToString

        pSQL = pSQL & ",J3211 =  " & Decimal.Parse(J3211.Text).ToString
        pSQL = pSQL & ",J3215 =  " & Decimal.Parse(J3215.Text).ToString
        pSQL = pSQL & ",J3511 =  " & Decimal.Parse(J3511.Text).ToString
        pSQL = pSQL & ",J3515 =  " & Decimal.Parse(J3515.Text).ToString
        pSQL = pSQL & ",J3811 =  " & Decimal.Parse(J3811.Text).ToString
        pSQL = pSQL & ",J3815 =  " & Decimal.Parse(J3815.Text).ToString

        ' From here the whole structure above is repeated with a leading 4 instead of 3. This
        ' covers quantities, the seven category blocks (J40400n…J46450n) and their line-count
        ' columns, so any change to one side usually needs the mirror change on the other.
        pSQL = pSQL & ",J4021 =  " & Decimal.Parse(J4021.Text).ToString
        pSQL = pSQL & ",J4321 =  " & Decimal.Parse(J4321.Text).ToString
        pSQL = pSQL & ",J4621 =  " & Decimal.Parse(J4621.Text).ToString
        pSQL = pSQL & ",J4031 =  " & Decimal.Parse(J4031.Text).ToString
        pSQL = pSQL & ",J4331 =  " & Decimal.Parse(J4331.Text).ToString
        pSQL = pSQL & ",J4631 =  " & Decimal.Parse(J4631.Text).ToString
        ' 第三世代を除くシステム、ルータ機器及び電話機（携帯電話等は含まない。）等の機器費（購入費）
        pSQL = pSQL & ",J404001 = '" & cm.SanitizeSQL(J404001.Text) & "'"
        pSQL = pSQL & ",J404401 =  " & Decimal.Parse(J404401.Text).ToString
        pSQL = pSQL & ",J404101 =  " & Decimal.Parse(J404101.Text).ToString
        pSQL = pSQL & ",J404501 =  " & Decimal.Parse(J404501.Text).ToString
        pSQL = pSQL & ",J434101 =  " & Decimal.Parse(J434101.Text).ToString
        pSQL = pSQL & ",J434501 =  " & Decimal.Parse(J434501.Text).ToString
        pSQL = pSQL & ",J464101 =  " & Decimal.Parse(J464101.Text).ToString
        pSQL = pSQL & ",J464501 =  " & Decimal.Parse(J464501.Text).ToString
        ' 電話回線・通信回線
        pSQL = pSQL & ",J404002 = '" & cm.SanitizeSQL(J404002.Text) & "'"
        pSQL = pSQL & ",J404402 =  " & Decimal.Parse(J404402.Text).ToString
        pSQL = pSQL & ",J404102 =  " & Decimal.Parse(J404102.Text).ToString
        pSQL = pSQL & ",J404502 =  " & Decimal.Parse(J404502.Text).ToString
        pSQL = pSQL & ",J434102 =  " & Decimal.Parse(J434102.Text).ToString
        pSQL = pSQL & ",J434502 =  " & Decimal.Parse(J434502.Text).ToString
        pSQL = pSQL & ",J464102 =  " & Decimal.Parse(J464102.Text).ToString
        pSQL = pSQL & ",J464502 =  " & Decimal.Parse(J464502.Text).ToString
        'プリンター
        pSQL = pSQL & ",J404003 = '" & cm.SanitizeSQL(J404003.Text) & "'"
        pSQL = pSQL & ",J404403 =  " & Decimal.Parse(J404403.Text).ToString
        pSQL = pSQL & ",J404103 =  " & Decimal.Parse(J404103.Text).ToString
        pSQL = pSQL & ",J404503 =  " & Decimal.Parse(J404503.Text).ToString
        pSQL = pSQL & ",J434103 =  " & Decimal.Parse(J434103.Text).ToString
        pSQL = pSQL & ",J434503 =  " & Decimal.Parse(J434503.Text).ToString
        pSQL = pSQL & ",J464103 =  " & Decimal.Parse(J464103.Text).ToString
        pSQL = pSQL & ",J464503 =  " & Decimal.Parse(J464503.Text).ToString
        'ハードウエア保守
        pSQL = pSQL & ",J404004 = '" & cm.SanitizeSQL(J404004.Text) & "'"
        pSQL = pSQL & ",J404404 =  " & Decimal.Parse(J404404.Text).ToString
        pSQL = pSQL & ",J404104 =  " & Decimal.Parse(J404104.Text).ToString
        pSQL = pSQL & ",J404504 =  " & Decimal.Parse(J404504.Text).ToString
        pSQL = pSQL & ",J434104 =  " & Decimal.Parse(J434104.Text).ToString
        pSQL = pSQL & ",J434504 =  " & Decimal.Parse(J434504.Text).ToString
        pSQL = pSQL & ",J464104 =  " & Decimal.Parse(J464104.Text).ToString
        pSQL = pSQL & ",J464504 =  " & Decimal.Parse(J464504.Text).ToString
        'システムプログラム賃借料
        pSQL = pSQL & ",J404005 = '" & cm.SanitizeSQL(J404005.Text) & "'"
        pSQL = pSQL & ",J404405 =  " & Decimal.Parse(J404405.Text).ToString
        pSQL = pSQL & ",J404105 =  " & Decimal.Parse(J404105.Text).ToString
        pSQL = pSQL & ",J404505 =  " & Decimal.Parse(J404505.Text).ToString
        pSQL = pSQL & ",J434105 =  " & Decimal.Parse(J434105.Text).ToString
        pSQL = pSQL & ",J434505 =  " & Decimal.Parse(J434505.Text).ToString
        pSQL = pSQL & ",J464105 =  " & Decimal.Parse(J464105.Text).ToString
        pSQL = pSQL & ",J464505 =  " & Decimal.Parse(J464505.Text).ToString
        'システム運用支援費
        pSQL = pSQL & ",J404006 = '" & cm.SanitizeSQL(J404006.Text) & "'"
        pSQL = pSQL & ",J404406 =  " & Decimal.Parse(J404406.Text).ToString
        pSQL = pSQL & ",J404106 =  " & Decimal.Parse(J404106.Text).ToString
        pSQL = pSQL & ",J404506 =  " & Decimal.Parse(J404506.Text).ToString
        pSQL = pSQL & ",J434106 =  " & Decimal.Parse(J434106.Text).ToString
        pSQL = pSQL & ",J434506 =  " & Decimal.Parse(J434506.Text).ToString
        pSQL = pSQL & ",J464106 =  " & Decimal.Parse(J464106.Text).ToString
        pSQL = pSQL & ",J464506 =  " & Decimal.Parse(J464506.Text).ToString
        'その他
        pSQL = pSQL & ",J404007 = '" & cm.SanitizeSQL(J404007.Text) & "'"
        pSQL = pSQL & ",J404407 =  " & Decimal.Parse(J404407.Text).ToString
        pSQL = pSQL & ",J404107 =  " & Decimal.Parse(J404107.Text).ToString
        pSQL = pSQL & ",J404507 =  " & Decimal.Parse(J404507.Text).ToString
        pSQL = pSQL & ",J434107 =  " & Decimal.Parse(J434107.Text).ToString
        pSQL = pSQL & ",J434507 =  " & Decimal.Parse(J434507.Text).ToString
        pSQL = pSQL & ",J464107 =  " & Decimal.Parse(J464107.Text).ToString
        pSQL = pSQL & ",J464507 =  " & Decimal.Parse(J464507.Text).ToString
        '適用回線数等
        pSQL = pSQL & ",J4201 =  " & Decimal.Parse(J4201.Text).ToString
        pSQL = pSQL & ",J4205 =  " & Decimal.Parse(J4205.Text).ToString
        pSQL = pSQL & ",J4501 =  " & Decimal.Parse(J4501.Text).ToString
        pSQL = pSQL & ",J4505 =  " & Decimal.Parse(J4505.Text).ToString
        pSQL = pSQL & ",J4801 =  " & Decimal.Parse(J4801.Text).ToString
        pSQL = pSQL & ",J4805 =  " & Decimal.Parse(J4805.Text).ToString

        pSQL = pSQL & ",J4211 =  " & Decimal.Parse(J4211.Text).ToString
        pSQL = pSQL & ",J4215 =  " & Decimal.Parse(J4215.Text).ToString
        pSQL = pSQL & ",J4511 =  " & Decimal.Parse(J4511.Text).ToString
        pSQL = pSQL & ",J4515 =  " & Decimal.Parse(J4515.Text).ToString
        pSQL = pSQL & ",J4811 =  " & Decimal.Parse(J4811.Text).ToString
        pSQL = pSQL & ",J4815 =  " & Decimal.Parse(J4815.Text).ToString

        ' A third group with prefix 5 exists only for the 11/15 line-count columns, with no
        ' category blocks.
        pSQL = pSQL & ",J5211 =  " & Decimal.Parse(J5211.Text).ToString
        pSQL = pSQL & ",J5215 =  " & Decimal.Parse(J5215.Text).ToString
        pSQL = pSQL & ",J5511 =  " & Decimal.Parse(J5511.Text).ToString
        pSQL = pSQL & ",J5515 =  " & Decimal.Parse(J5515.Text).ToString
        pSQL = pSQL & ",J5811 =  " & Decimal.Parse(J5811.Text).ToString
        pSQL = pSQL & ",J5815 =  " & Decimal.Parse(J5815.Text).ToString

        ' The x191, x491 and x791 series each run across prefixes 1 to 5, giving five columns per
        ' series.
        pSQL = pSQL & ",J1191 =  " & Decimal.Parse(J1191.Text).ToString
        pSQL = pSQL & ",J2191 =  " & Decimal.Parse(J2191.Text).ToString
        pSQL = pSQL & ",J3191 =  " & Decimal.Parse(J3191.Text).ToString
        pSQL = pSQL & ",J4191 =  " & Decimal.Parse(J4191.Text).ToString
        pSQL = pSQL & ",J5191 =  " & Decimal.Parse(J5191.Text).ToString

        pSQL = pSQL & ",J1491 =  " & Decimal.Parse(J1491.Text).ToString
        pSQL = pSQL & ",J2491 =  " & Decimal.Parse(J2491.Text).ToString
        pSQL = pSQL & ",J3491 =  " & Decimal.Parse(J3491.Text).ToString
        pSQL = pSQL & ",J4491 =  " & Decimal.Parse(J4491.Text).ToString
        pSQL = pSQL & ",J5491 =  " & Decimal.Parse(J5491.Text).ToString

        pSQL = pSQL & ",J1791 =  " & Decimal.Parse(J1791.Text).ToString
        pSQL = pSQL & ",J2791 =  " & Decimal.Parse(J2791.Text).ToString
        pSQL = pSQL & ",J3791 =  " & Decimal.Parse(J3791.Text).ToString
        pSQL = pSQL & ",J4791 =  " & Decimal.Parse(J4791.Text).ToString
        pSQL = pSQL & ",J5791 =  " & Decimal.Parse(J5791.Text).ToString

        ' UPDCHK is overwritten with the new stamp gupdchk(0), while the WHERE clause below still
        ' requires the old stamp gupdchk(2). If another session has changed the row since it was
        ' read, its stamp no longer matches and the statement updates zero rows instead of
        ' overwriting that change.
        pSQL = pSQL & ",UPDCHK = '" & gupdchk(0) & "'"
        ' Keys are year, prefecture number, insurer number and DIV 9. The HCD range 300–887 is an
        ' extra filter, so an insurer number outside that range matches no row even if the other
        ' keys match. For example, HCD 250 gives zero rows updated.
        pSQL = pSQL & "  where " _
                                & "NENDO =  '" & gﾈﾝﾄﾞ & "'  " _
                                & " and   " _
                                & "TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  " _
                                & " and   " _
                                & "HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
                                & " and   " _
                                & "HCD between 300 and 887  " _
                                & " and   " _
                                & "DIV = 09"

        ' 更新チェック
        pSQL = pSQL & " AND UPDCHK = '" & gupdchk(2) & "';"

        ' The string ends with a semicolon, so the caller receives a complete statement.
        Return pSQL
    End Function

    'チェックボタン
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' Runs only the screen validation in Data_Check; nothing is written to the database here.
        Data_Check()
    End Sub

    '登録ボタン
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 登録ボタン.Click
        ' db1 is created outside the Try so that the Finally block can always reach it. uc(8)
        ' holds nine elements, indexes 0 to 8, matching the length 9 used in both Array.Copy
        ' calls.
        Dim db1 As OdbcDbIf = New OdbcDbIf()
        Dim uc(8) As String
        Dim sProcNm As String

        ' The handler's own name is captured for the error log and the error message.
        sProcNm = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' Invalid input stops the handler before any connection or transaction is opened.
        If Gamen_Check() = False Then Exit Sub


        ' Snapshots all nine stamps before anything changes them, so the Catch block can put back
        ' exactly the values from before this attempt; gupdchk must have at least nine elements.
        Array.Copy(gupdchk, uc, 9)
        Try

            ' The connection opens inside the Try, so a connection failure is also logged and
            ' reported by the Catch block.
            db1.Connect("kokuho", "kokuho", "kokuho", -1)      ' SQL Server接続処理 

            ' Every write below, including the summary updates and the redisplay read, happens
            ' between BeginTransaction and CommitTransaction, so a failure at any step undoes them
            ' all.
            db1.BeginTransaction()

            '各テーブル更新処理
            Data_Update(db1)

            ' The summary updater is handed the same db1 connection, and it receives the year and
            ' both codes from the page before either summary method is called.
            Dim kc As New ClsKousin(db1)
            kc.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            kc.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            kc.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            '集約データの更新処理(保健事業Sumdata)
            kc.J060113更51(0)

            '集約データの更新処理(本協会)
            kc.J060113更52(0)

            ' 再表示
            Data_Set(db1)

            ' Commit runs only if every step above succeeded. Right after it, OnClientClick is
            ' emptied; the back button treats an empty OnClientClick as "data was registered".
            db1.CommitTransaction()
            戻るボタン.OnClientClick = ""
            ' JMsgBox only queues an alert script that runs after the page returns to the browser.
            JMsgBox("データ登録", "入力したデータを登録しました。")

            戻るボタン.Focus()

        Catch ex As Exception

            ' Restores the stamp snapshot, blanks gupdchk(0), and writes the array back to
            ' Session("UpdChk") so later requests see the restored stamps.
            Array.Copy(uc, gupdchk, 9)
            gupdchk(0) = String.Empty    ' 初めから更新チェック無し      
            Session("UpdChk") = gupdchk

            ' Undoes every write made since BeginTransaction, including those from the summary
            ' updates.
            db1.RollbackTransaction()
            ' The log line records the client address, browser name and version, user ID, page,
            ' method, and the exception's source and message.
            Dim hostaddr As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim useragent As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, hostaddr, useragent, guserid, "J060113画", sProcNm, ex.Source, ex.Message))
            ' The user sees the method name and the exception message.
            MsgBox(sProcNm, ex.Message)
        Finally
            ' Disconnect runs after both success and failure.
            db1.Disconnect()

        End Try

    End Sub

    ' 　計算式表示
    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 仕様ボタン.Click
        ' The file name carries the four-digit year from gﾈﾝﾄﾞ formatted with "yyyy", so each year
        ' needs its own PDF under the PDF folder.
        Window_Open("PDF/J0601013_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    ' 戻るボタン
    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 戻るボタン.Click

        ' dbDel is only created and connected on the cancel path.
        Dim dbDel As OdbcDbIf
        Dim s_ref As Decimal

        ' When pm.gLock is 1, the user is sent straight to the menu. Response.Redirect with a
        ' single argument ends the response, so neither the summary refresh nor the delete below
        ' runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)

            End If

        End If


        ' An empty OnClientClick means the register handler cleared it after a commit, so the
        ' summary totals are refreshed. Otherwise the exit counts as a cancel.
        If 戻るボタン.OnClientClick = "" Then

            '集約データ更新処理(A108:本協会)
            Dim ckc As New ClsJan

            'A108 集約データ更新処理(本協会))
            ckc.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)

            ' Records a normal completion log entry for this screen.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６－１（その１－３）", "")
        Else

            ' Nothing is connected yet; the connection opens only if the rows below turn out to be
            ' deletable.
            dbDel = New OdbcDbIf

            ' キャンセルの場合は閉じるときに空行を削除する。
            Dim sql As String
            ' The statements for JISY07011 and JISY07012 are joined with semicolons and sent as
            ' one batch. Neither has the HCD range filter that the update uses, so they remove
            ' every DIV 9 row for the year, prefecture and insurer.
            sql = "Delete From JISY07011 " _
                & "Where " _
                & "NENDO ='" & gﾈﾝﾄﾞ & "' " _
                & "And DIV = 09  " _
                & "And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " " _
                & "And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            sql = sql & "Delete From JISY07012 " _
                & "Where " _
                & "NENDO ='" & gﾈﾝﾄﾞ & "' " _
                & "And DIV = 09  " _
                & "And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " " _
                & "And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' Reads FLG354 from 実績有無表 for the same year, prefecture and insurer. The rows are
            ' deleted only when it returns 0; any other value keeps them.
            s_ref = cm.Refer2("実績有無表", "FLG354", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
            ' A non-zero flag skips the delete, but the cancel log entry and the redirect below
            ' still happen.
            If s_ref = 0 Then
                ' The Finally block disconnects and disposes even if the batch throws; the
                ' exception then leaves this handler, and the redirect below is skipped.
                dbDel.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    dbDel.ExecuteSql5(sql, -1)
                Finally
                    dbDel.Disconnect()
                    dbDel.Dispose()
                End Try
            End If

            ' The cancel path logs the same text as the normal path, with "（キャンセル）" appended.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６－１（その１－３）（キャンセル）", "")
        End If

        ' An empty gmenu falls back to JMENU1.aspx; otherwise the user returns to the stored menu
        ' page.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    ' 　印刷画面表示
    Private Sub Window_Open(ByVal pName As String, Optional pTitle As String = "印刷画面")
        ' RegisterStartupScript keeps only the first script for a given type and key in one
        ' request, so each call needs a fresh key.
        Dim pSubKey As String

        Dim r As New Random()
        ' Random.Next(99999) returns 0 to 99998, padded to five digits; for example 42 becomes
        ' "00042".
        pSubKey = r.Next(99999).ToString("00000")

        ' pTitle is passed as the window name, so opening with the same title again reuses that
        ' window rather than making a new one. The window opens at the top-left corner at 900×750
        ' with scrollbars and resizing.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & pSubKey, _
                                        "<script type='text/javascript'>" & _
                                        "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" & _
                                        "</script>")
    End Sub

    ' メッセージ表示
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        '改行コードCRまたはLFは削除する
        pMsg2 = pMsg2.Replace(vbCr, "")
        ' CR and LF are stripped one at a time, so a CRLF pair is fully removed.
        pMsg2 = pMsg2.Replace(vbLf, "")

        ' Both kinds of quote are removed from the body because it is placed inside a
        ' single-quoted JavaScript string.
        pMsg2 = pMsg2.Replace("'", "")
        pMsg2 = pMsg2.Replace("""", "")

        ' The fixed key "Mess1" means only the first alert registered in one request is sent. The
        ' "\n" in the VB string reaches the browser as a JavaScript escape, putting the title and
        ' the body on separate lines.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", _
                   "<script type='text/javascript'>" & _
                   "alert('" & pMsg1 & "\n" & pMsg2 & "'); " & _
                   "</script>")
    End Sub


End Class
