' Code-behind for an input page that writes numeric text box values into table JISY08KF712 and
' handles the check, register, spec, back and checkbox events. The fields guserid, gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gmenu are shared by all handlers and feed every WHERE clause,
' log call and redirect. Registering runs Gamen_Check, then Data_Update, two ClsKousin updates and
' Data_Set inside one ODBC transaction, and on success clears the back button's OnClientClick. The
' back handler reads that property to choose between a status update through ClsJan and deleting
' the rows in JISY08KF711 and JISY08KF712.
Imports System.Data.Odbc
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J070111F画
Inherits System.Web.UI.Page
    Dim guserid As String
    ''' <summary>
    ''' Together with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gﾈﾝﾄﾞ, this value keys the rows that the SQL below updates,
    ''' deletes and checks, and it is also handed to ClsKousin and ClsJan.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' Return target of the back button; an empty string sends the user to JMENU1.aspx instead.
    ''' </summary>
    Dim gmenu As String

    ''' <summary>
    ''' Builds one UPDATE statement for the current row as a string and returns it without running
    ''' it.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String
        '-------------------------------
        'SQL文生成
        'テーブル更新
        '-------------------------------
        Dim Sql_Update As String = ""


        '◆ 更新処理
        Sql_Update = Sql_Update & "UPDATE JISY08KF712 SET "
        ' Each value goes through Decimal.Parse and back to text, so only a number reaches the
        ' SQL; empty or non-numeric text throws FormatException, and group separators are dropped,
        ' e.g. "1,200" becomes 1200.
        Sql_Update = Sql_Update & " J0151 =  " & Decimal.Parse(J0151.Text).ToString()
        Sql_Update = Sql_Update & ",J1501 =  " & Decimal.Parse(J1501.Text).ToString()
        Sql_Update = Sql_Update & ",J1502 =  " & Decimal.Parse(J1502.Text).ToString()
        Sql_Update = Sql_Update & ",J1503 =  " & Decimal.Parse(J1503.Text).ToString()
        Sql_Update = Sql_Update & ",J1311 =  " & Decimal.Parse(J1311.Text).ToString()
        Sql_Update = Sql_Update & ",J1504 =  " & Decimal.Parse(J1504.Text).ToString()
        Sql_Update = Sql_Update & ",J1505 =  " & Decimal.Parse(J1505.Text).ToString()
        Sql_Update = Sql_Update & ",J1506 =  " & Decimal.Parse(J1506.Text).ToString()
        Sql_Update = Sql_Update & ",J1508 =  " & Decimal.Parse(J1508.Text).ToString()
        Sql_Update = Sql_Update & ",J1509 =  " & Decimal.Parse(J1509.Text).ToString()
        Sql_Update = Sql_Update & ",J2501 =  " & Decimal.Parse(J2501.Text).ToString()
        Sql_Update = Sql_Update & ",J2502 =  " & Decimal.Parse(J2502.Text).ToString()
        Sql_Update = Sql_Update & ",J2503 =  " & Decimal.Parse(J2503.Text).ToString()
        Sql_Update = Sql_Update & ",J2311 =  " & Decimal.Parse(J2311.Text).ToString()
        Sql_Update = Sql_Update & ",J2504 =  " & Decimal.Parse(J2504.Text).ToString()
        Sql_Update = Sql_Update & ",J2505 =  " & Decimal.Parse(J2505.Text).ToString()
        Sql_Update = Sql_Update & ",J2506 =  " & Decimal.Parse(J2506.Text).ToString()
        Sql_Update = Sql_Update & ",J2508 =  " & Decimal.Parse(J2508.Text).ToString()
        Sql_Update = Sql_Update & ",J2509 =  " & Decimal.Parse(J2509.Text).ToString()
        Sql_Update = Sql_Update & ",J3501 =  " & Decimal.Parse(J3501.Text).ToString()
        Sql_Update = Sql_Update & ",J3502 =  " & Decimal.Parse(J3502.Text).ToString()
        Sql_Update = Sql_Update & ",J3503 =  " & Decimal.Parse(J3503.Text).ToString()
        Sql_Update = Sql_Update & ",J3504 =  " & Decimal.Parse(J3504.Text).ToString()
        Sql_Update = Sql_Update & ",J3505 =  " & Decimal.Parse(J3505.Text).ToString()
        Sql_Update = Sql_Update & ",J3508 =  " & Decimal.Parse(J3508.Text).ToString()
        Sql_Update = Sql_Update & ",J3509 =  " & Decimal.Parse(J3509.Text).ToString()
        Sql_Update = Sql_Update & ",J4501 =  " & Decimal.Parse(J4501.Text).ToString()
        Sql_Update = Sql_Update & ",J4502 =  " & Decimal.Parse(J4502.Text).ToString()
        Sql_Update = Sql_Update & ",J4503 =  " & Decimal.Parse(J4503.Text).ToString()
        Sql_Update = Sql_Update & ",J4504 =  " & Decimal.Parse(J4504.Text).ToString()
        Sql_Update = Sql_Update & ",J4505 =  " & Decimal.Parse(J4505.Text).ToString()
        Sql_Update = Sql_Update & ",J4508 =  " & Decimal.Parse(J4508.Text).ToString()
        Sql_Update = Sql_Update & ",J4509 =  " & Decimal.Parse(J4509.Text).ToString()
        ' UPDCHK takes gupdchk(0) with single quotes doubled, so the value stays one SQL literal.
        Sql_Update = Sql_Update & ",UPDCHK = '" & Replace(gupdchk(0), "'", "''") & "'"
        ' gﾈﾝﾄﾞ is a Date turned into text by default conversion; HCD must also lie in 300..887,
        ' so a key of 250 matches no row and the update changes nothing.
        Sql_Update = Sql_Update & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887 " & "  and   KBN = '7111'"
        ' The row is only changed while its UPDCHK still equals gupdchk(2); if another save has
        ' already replaced it, no row matches.
        Sql_Update = Sql_Update & " AND UPDCHK = '" & Replace(gupdchk(2), "'", "''") & "'"
        Sql_Update = Sql_Update & " AND DIV = 0;"


        Return Sql_Update

    End Function

    ''------------------------------
    ''入力チェックボタンクリックイベント
    ''------------------------------

    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' Delegates to Data_Check; this handler opens no connection itself.
        Data_Check()
    End Sub

    ''------------------------------
    ''登録ボタンクリックイベント
    ''　※画面テーブルのみ更新
    ''------------------------------

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        Dim dbAccess As New OdbcDbIf
        ' Copies of the three gupdchk entries taken before any update, so the catch block can
        ' restore them after a failure.
        Dim lsUpdChk() As String = {String.Empty, String.Empty, String.Empty}
        Dim ls_ErrSrc As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' When Gamen_Check returns False, nothing is saved and no connection is opened.
        If Gamen_Check() Then

            lsUpdChk(0) = gupdchk(0)
            lsUpdChk(1) = gupdchk(1)
            lsUpdChk(2) = gupdchk(2)

            Try

                'DB接続
                dbAccess.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)
                ' Data_Update, both ClsKousin calls and Data_Set share this one transaction, so a
                ' failure in any of them rolls back all their writes.
                dbAccess.BeginTransaction()

                '実績報告テーブル更新
                Data_Update(dbAccess)

                ' ClsKousin gets the same open connection and the page's key fields before
                ' J070111F更1 and J070111F更2 run, both with 0 and "7111".
                Dim KSec As New ClsKousin(dbAccess)
                KSec.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                KSec.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                KSec.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

                KSec.J070111F更1(0, "7111")
                KSec.J070111F更2(0, "7111")

                Data_Set(dbAccess)

                ' After the commit, the back button's OnClientClick is cleared; 戻るボタン_Click then
                ' takes the status-update branch instead of deleting the rows.
                dbAccess.CommitTransaction()

                戻るボタン.OnClientClick = ""

                JMsgBox("データ登録", "入力したデータを登録しました。")
                戻るボタン.Focus()

            Catch ex As Exception

                ' gupdchk(0) is emptied while entries 1 and 2 get their values from before the
                ' attempt, and the array is stored back in Session("UpdChk").
                gupdchk(0) = String.Empty
                gupdchk(1) = lsUpdChk(1)
                gupdchk(2) = lsUpdChk(2)

                Session("UpdChk") = gupdchk

                dbAccess.RollbackTransaction()

                'ログ書き込み
                Dim ls_ErrorIP As String = Web.HttpContext.Current.Request.UserHostAddress
                Dim ls_ErrorBRS As String = Request.Browser.Browser + Request.Browser.Version
                ' The log line records the client address, browser name plus version, user, page,
                ' method, and the exception source and message.
                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ls_ErrorIP, ls_ErrorBRS, guserid, "J070111F画", ls_ErrSrc, ex.Source, ex.Message))
                JMsgBox(ls_ErrSrc, ex.Message)

                ' Exit Sub still runs the Finally block, so the connection is closed on both
                ' success and failure.
                Exit Sub

            Finally
                dbAccess.Disconnect()
            End Try

        End If

    End Sub

    ''------------------------------
    ''仕様ボタンクリックイベント
    ''------------------------------

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The PDF path uses gﾈﾝﾄﾞ formatted as a four-digit year, giving PDF/J0701011F_ followed
        ' by that year and .pdf.
        Window_Open("PDF/J0701011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    ''------------------------------
    ''戻るボタンクリックイベント
    ''------------------------------

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' When pm.gLock is 1, Response.Redirect ends the response by default, so neither the
        ' status update nor the delete below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        '確認メッセージを出すか
        If 戻るボタン.OnClientClick = "" Then

            'ステータス込み更新
            Dim Sc As New ClsJan
            ' An empty OnClientClick means the last register succeeded; the status is then updated
            ' through ClsJan with 0, 0, 300 and 887 after the three key fields.
            Sc.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－１（１－１）附表", "")

        Else
            Dim dbAccess As New OdbcDbIf
            ' Two DELETE statements, one per table, are joined by semicolons and sent in one
            ' ExecuteSql5 call, without a transaction.
            Dim ls_Delete As String = "Delete From JISY08KF711 Where NENDO ='" & gﾈﾝﾄﾞ & "' " & "And KBN ='7111' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ls_Delete += "Delete From JISY08KF712 Where NENDO ='" & gﾈﾝﾄﾞ & "' " & "And KBN ='7111' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' The rows are only deleted when cm.Refer2 returns 0 for FLG219 of the same key in
            ' 実績有無表; otherwise they stay.
            If cm.Refer2("実績有無表", "FLG219", "NENDO ='" & gﾈﾝﾄﾞ & "' " & "And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                Try
                    dbAccess.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)
                    dbAccess.ExecuteSql5(ls_Delete, -1)
                Finally
                    dbAccess.Disconnect()
                    dbAccess.Dispose()
                End Try
            End If

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－１（１－１）附表（キャンセル）", "")

        End If

        ' Both branches end here; an empty gmenu falls back to JMENU1.aspx.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    Private Sub 入力_CheckedChanged(sender As Object, e As EventArgs) Handles 入力07.CheckedChanged, 入力08.CheckedChanged, 入力09.CheckedChanged, 入力22.CheckedChanged, 入力23.CheckedChanged, 入力24.CheckedChanged, 入力37.CheckedChanged, 入力38.CheckedChanged, 入力39.CheckedChanged, 入力52.CheckedChanged, 入力53.CheckedChanged, 入力54.CheckedChanged
        ' The last two characters of the sender's ID give the row number, e.g. 入力22 yields 22, and
        ' 入力07 yields 7, which ToString("00") pads back to "07" to find J001807 and J001907.
        Dim ctr_No As Integer = CInt(Right(CStr(sender.id), 2))
        Dim ctrl As Control = Page.FindControl("入力" & ctr_No.ToString("00"))
        ' Checked makes both text boxes editable with a white background; unchecked makes them
        ' read-only with #FFFFC0.
        If (CType(ctrl, CheckBox).Checked = True) Then
            CType(Page.FindControl("J0018" & ctr_No.ToString("00")), TextBox).ReadOnly = False
            CType(Page.FindControl("J0018" & ctr_No.ToString("00")), TextBox).Style.Add("background-color", "#FFFFFF")
            CType(Page.FindControl("J0019" & ctr_No.ToString("00")), TextBox).ReadOnly = False
            CType(Page.FindControl("J0019" & ctr_No.ToString("00")), TextBox).Style.Add("background-color", "#FFFFFF")
        Else
            CType(Page.FindControl("J0018" & ctr_No.ToString("00")), TextBox).ReadOnly = True
            CType(Page.FindControl("J0018" & ctr_No.ToString("00")), TextBox).Style.Add("background-color", "#FFFFC0")
            CType(Page.FindControl("J0019" & ctr_No.ToString("00")), TextBox).ReadOnly = True
            CType(Page.FindControl("J0019" & ctr_No.ToString("00")), TextBox).Style.Add("background-color", "#FFFFC0")
        End If
        ' Focus goes to the J0018 box in both cases.
        CType(Page.FindControl("J0018" & ctr_No.ToString("00")), TextBox).Focus()
    End Sub

    ''------------------------
    ''<別タグ制御>
    ''------------------------

    ''印刷画面表示
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")

        Dim strScript As String
        Dim key As Integer

        With New Random
            ' Random key from 0 to 99998, formatted as five digits (42 gives "Key00042"), so
            ' several windows opened in one request get separate startup-script keys.
            key = .Next(99999)
        End With

        strScript = "<script type='text/javascript'>"
        ' pName and pTitle are placed inside single-quoted JavaScript literals as they are.
        strScript += "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')"

        strScript += "</script>"
        ClientScript.RegisterStartupScript(Me.[GetType](), "Key" & key.ToString("00000"), strScript)

    End Sub

    'メッセージボックス表示
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' CR, LF, single and double quotes are removed from pMsg2 so it cannot end the
        ' single-quoted alert string.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "")
        ' The VB string "\n" reaches the browser as a JavaScript escape, putting pMsg2 on a new
        ' line; the fixed key "Mess1" means a second call in the same request is not registered
        ' again.
        ClientScript.RegisterClientScriptBlock(Me.[GetType](), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "')" & "; </script>")
    End Sub

End Class
