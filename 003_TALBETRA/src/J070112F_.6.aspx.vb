' Backs a data-entry page whose buttons validate entered amounts, save them in one ODBC
' transaction, open a specification PDF, or leave the page. A save runs Data_Update, then
' ClsKousin's two update passes, then Data_Set, all on one connection, and only a successful
' commit clears the back button's client-side click script. The back handler treats that cleared
' script as proof of a save; otherwise it may delete the year's rows for the current codes and kbn
' from JISY08KF711 and JISY08KF712. Handlers share the g-prefixed fields and the gupdchk token
' array, which is written back to Session when a save fails.
Imports System.Data.Odbc
Imports iTextSharp.text
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.WebControls.WebControl

Partial Public Class J070112F画
    Inherits System.Web.UI.Page


    '-------------------
    '--- Scope Module ---
    '-------------------
    'グローバル領域
    Private guserid As String
    ''' <summary>
    ''' Year, the two numeric codes and gskbn1 together select the rows that every statement here
    ''' reads, updates or deletes; no handler in this class assigns them.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' An empty gmenu sends the user to JMENU1.aspx instead of a stored page.
    ''' </summary>
    Private gmenu As String
    Private gskbn1 As String
    '共通クラス

    Private Function Sql_Update_Set_02() As String
        ' Each text box goes through Decimal.Parse and back out as text, so "1,000" under a
        ' comma-grouping culture is written as 1000, and an empty or non-numeric box throws
        ' FormatException before any SQL is built.
        Dim strSQL As String = ""
        strSQL &= "UPDATE JISY08KF712 SET "
        strSQL &= " J0151 =  " & Decimal.Parse(J0151.Text).ToString
        strSQL &= ",J1501 =  " & Decimal.Parse(J1501.Text).ToString
        strSQL &= ",J1502 =  " & Decimal.Parse(J1502.Text).ToString
        strSQL &= ",J1503 =  " & Decimal.Parse(J1503.Text).ToString
        strSQL &= ",J1504 =  " & Decimal.Parse(J1504.Text).ToString
        strSQL &= ",J1505 =  " & Decimal.Parse(J1505.Text).ToString
        strSQL &= ",J1506 =  " & Decimal.Parse(J1506.Text).ToString
        strSQL &= ",J1508 =  " & Decimal.Parse(J1508.Text).ToString
        strSQL &= ",J1509 =  " & Decimal.Parse(J1509.Text).ToString
        strSQL &= ",J2501 =  " & Decimal.Parse(J2501.Text).ToString
        strSQL &= ",J2502 =  " & Decimal.Parse(J2502.Text).ToString
        strSQL &= ",J2503 =  " & Decimal.Parse(J2503.Text).ToString
        strSQL &= ",J2504 =  " & Decimal.Parse(J2504.Text).ToString
        strSQL &= ",J2505 =  " & Decimal.Parse(J2505.Text).ToString
        strSQL &= ",J2506 =  " & Decimal.Parse(J2506.Text).ToString
        strSQL &= ",J2508 =  " & Decimal.Parse(J2508.Text).ToString
        strSQL &= ",J2509 =  " & Decimal.Parse(J2509.Text).ToString
        strSQL &= ",J3501 =  " & Decimal.Parse(J3501.Text).ToString
        strSQL &= ",J3502 =  " & Decimal.Parse(J3502.Text).ToString
        strSQL &= ",J3503 =  " & Decimal.Parse(J3503.Text).ToString
        strSQL &= ",J3504 =  " & Decimal.Parse(J3504.Text).ToString
        strSQL &= ",J3505 =  " & Decimal.Parse(J3505.Text).ToString
        strSQL &= ",J3508 =  " & Decimal.Parse(J3508.Text).ToString
        strSQL &= ",J3509 =  " & Decimal.Parse(J3509.Text).ToString
        strSQL &= ",J4501 =  " & Decimal.Parse(J4501.Text).ToString
        strSQL &= ",J4502 =  " & Decimal.Parse(J4502.Text).ToString
        strSQL &= ",J4503 =  " & Decimal.Parse(J4503.Text).ToString
        strSQL &= ",J4504 =  " & Decimal.Parse(J4504.Text).ToString
        strSQL &= ",J4505 =  " & Decimal.Parse(J4505.Text).ToString
        strSQL &= ",J4508 =  " & Decimal.Parse(J4508.Text).ToString
        strSQL &= ",J4509 =  " & Decimal.Parse(J4509.Text).ToString
        ' UPDCHK receives the new token gupdchk(0), while the condition below requires the stored
        ' value to still equal gupdchk(2); a row saved by someone else since this page loaded
        ' matches nothing and is left as it is.
        strSQL &= ",UPDCHK = '" & gupdchk(0) & "'"
        ' HCD must also lie between 300 and 887, so a code outside that range updates no row even
        ' when every other key matches.
        strSQL &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                & "  and   HCD between 300 and 887" _
                & "   and   KBN = '" & gskbn1 & "'"
        strSQL &= " AND UPDCHK = '" & gupdchk(2) & "'"
        strSQL &= " AND DIV = 0;"

        Return strSQL

    End Function

    'チェックボタン
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click

        Data_Check()

    End Sub

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim odbcDB As New OdbcDbIf
        Dim updchk() As String = {String.Empty, String.Empty, String.Empty}
        Dim ProcName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' A failed screen check returns before the tokens are copied or a connection is opened.
        If Gamen_Check() = False Then
            Exit Sub
        End If

        ' Copy of the tokens so the catch block can restore entries 1 and 2 after any failure
        ' inside the transaction.
        updchk(0) = gupdchk(0)
        updchk(1) = gupdchk(1)
        updchk(2) = gupdchk(2)
        Try
            '*** トランザクション開始 ***
            odbcDB.Connect("kokuho", "kokuho", "kokuho", -1)
            odbcDB.BeginTransaction()
            'テーブル更新

            Data_Update(odbcDB)


            ' ClsKousin gets the same connection, so its two passes run inside this transaction
            ' and roll back with it.
            Dim o As New ClsKousin(odbcDB)
            o.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            o.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            o.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

            o.J070112F更1(0, gskbn1)
            o.J070112F更2(0, gskbn1)

            ' Data_Set runs last, after every update, and still before the commit.
            Data_Set(odbcDB)

            'トランザクション終了（コミット）
            odbcDB.CommitTransaction()
            戻るボタン.OnClientClick = ""


            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
        Catch ex As Exception
            ' After a failure the new token is cleared and the old ones restored in Session, so
            ' the next postback starts from the state before the save; the back button keeps its
            ' click script, so leaving still counts as a cancel.
            gupdchk(0) = String.Empty
            gupdchk(1) = updchk(1)
            gupdchk(2) = updchk(2)
            Session("UpdChk") = gupdchk
            '*** ロールバック***
            odbcDB.RollbackTransaction()
            Dim ipadr As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim brows As String = Request.Browser.Browser + Request.Browser.Version
            ' The error log line records the client address, the browser name and version, the
            ' user, the page and this handler's name.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ipadr, brows, guserid, "J070112F画", ProcName, ex.Source, ex.Message))
            JMsgBox(ProcName, ex.Message)

        Finally
            '切断
            odbcDB.Disconnect()
        End Try

    End Sub

    'PDF
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click

        ' The file name takes the year of gﾈﾝﾄﾞ as four digits, so each year opens its own PDF.
        Window_Open("PDF/J0701012F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    '戻るボタン
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' Response.Redirect ends the request here, so with gLock equal to 1 no log is written and
        ' nothing is deleted.
        If pm.gLock = 1 Then
            'メニューからノーロック状態
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        'ログ
        Dim StrLog As String = "入力処理"
        Dim Flg As String = ""
        ' Maps the kbn value to the text appended to the log and to the 実績有無表 column checked
        ' before deleting; an unknown value leaves both empty.
        Select Case gskbn1
            Case "7112"
                StrLog = StrLog & "　様式第７－１（その１－２）附表"
                Flg = "FLG221"
            Case "7113"
                StrLog = StrLog & "　様式第７－１（その１－３）附表"
                Flg = "FLG250"
            Case "7114"
                StrLog = StrLog & "　様式第７－１（その１－４）附表"
                Flg = "FLG266"
            Case "7115"
                StrLog = StrLog & "　様式第７－１（その１－５）附表"
                Flg = "FLG279"
            Case "7116"
                StrLog = StrLog & "　様式第７－１（その１－６）附表"
                Flg = "FLG301"
            Case "7117"
                StrLog = StrLog & "　様式第７－１（その１－７）附表"
                Flg = "FLG315"
            Case "7118"
                StrLog = StrLog & "　様式第７－１（その１－８）附表"
                Flg = "FLG317"
            Case "7119"
                StrLog = StrLog & "　様式第７－１（その１－９）附表"
                Flg = "FLG319"
            Case "711A"
                StrLog = StrLog & "　様式第７－１（その１－１０）附表"
                Flg = "FLG360"
            Case Else
                StrLog = StrLog & ""
                Flg = ""
        End Select

        ' An empty OnClientClick is set only after the commit in 登録ボタン_Click, so this branch
        ' means the data was saved and nothing is deleted.
        If 戻るボタン.OnClientClick = "" Then
            Dim jan As New ClsJan
            ' After a save, ClsJan.JS画 gets the year, both codes, two zeros and the same 300 to
            ' 887 HCD bounds used by the update.
            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", StrLog, "")
        Else
            Dim odbcDB As New OdbcDbIf
            Dim deleteStr As String
            ' Both deletes share one string and run in a single ExecuteSql5 call.
            deleteStr = "Delete From JISY08KF711 Where NENDO ='" & gﾈﾝﾄﾞ & "' And KBN ='" & gskbn1 & "' And TCD = " _
                    & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            deleteStr &= "Delete From JISY08KF712 Where NENDO ='" & gﾈﾝﾄﾞ & "' And KBN ='" & gskbn1 & "' And TCD = " _
                     & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' Rows are deleted only when Refer2 returns 0 for this year and these codes; any other
            ' value keeps the unsaved rows.
            Dim r As Decimal = cm.Refer2("実績有無表", Flg, "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " _
                & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
            If r = 0 Then
                odbcDB.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    odbcDB.ExecuteSql5(deleteStr, -1)
                Finally
                    ' The connection is closed even if the delete throws, but that exception still
                    ' propagates, so neither the cancel log nor the redirect runs.
                    odbcDB.Disconnect()
                    odbcDB.Dispose()
                End Try
            End If
            ' The cancel entry is logged whether or not any rows were deleted.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", StrLog & "（キャンセル）", "")
        End If
        '次メニューへ
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

        Exit Sub
    End Sub


    'ＰＤＦウインドー
    Private Sub Window_Open(pName As String,
                            Optional pTitle As String = "印刷画面")
        Const LWIDTH As Integer = 900 'デフォルトの横幅("JAVA_WINDOWW")
        Const LHEIGHT As Integer = 750 'デフォルトのH高さ("JAVA_WINDOWH")

        Dim rnd = New System.Random()
        ' Next(99999) yields 0 to 99998, formatted to five digits (42 becomes Key00042), so
        ' several windows registered in one request get different script keys.
        Dim vkey As Integer = rnd.Next(99999)

        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & vkey.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle &
                    "','scrollbars=yes,left=0,top=0,resizable=yes,width=" & LWIDTH & ",height=" & LHEIGHT & "')</script>")
    End Sub

    'JavaScript　メッセージボックス
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        ' Line breaks and both quote characters are stripped so the message cannot end the
        ' JavaScript string literal early.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key Mess1 never changes, so only the first alert registered in a request is emitted.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

    '***************************************
    '機能：入力ボタン変更イベント
    '***************************************
    Private Sub 入力_CheckedChanged(sender As Object, e As EventArgs) Handles _
     入力07.CheckedChanged, 入力08.CheckedChanged, 入力09.CheckedChanged,
     入力22.CheckedChanged, 入力23.CheckedChanged, 入力24.CheckedChanged,
     入力37.CheckedChanged, 入力38.CheckedChanged, 入力39.CheckedChanged,
       入力52.CheckedChanged, 入力53.CheckedChanged, 入力54.CheckedChanged

        ' The last two characters of the sender's ID pick the row: 入力22 gives 22, which addresses
        ' J001822 and J001922.
        Dim myCnt As Integer = Right(sender.id, 2)

        ' Checked makes both boxes editable on white; unchecked makes them read-only on pale
        ' yellow.
        If CType(Me.Page.FindControl("入力" & myCnt.ToString("00")), CheckBox).Checked = True Then
            CType(Me.Page.FindControl("J0018" & myCnt.ToString("00")), TextBox).ReadOnly = False
            CType(Me.Page.FindControl("J0018" & myCnt.ToString("00")), TextBox).Style.Add("background-color", "#FFFFFF")
            CType(Me.Page.FindControl("J0019" & myCnt.ToString("00")), TextBox).ReadOnly = False
            CType(Me.Page.FindControl("J0019" & myCnt.ToString("00")), TextBox).Style.Add("background-color", "#FFFFFF")
        Else
            CType(Me.Page.FindControl("J0018" & myCnt.ToString("00")), TextBox).ReadOnly = True
            CType(Me.Page.FindControl("J0018" & myCnt.ToString("00")), TextBox).Style.Add("background-color", "#FFFFC0")
            CType(Me.Page.FindControl("J0019" & myCnt.ToString("00")), TextBox).ReadOnly = True
            CType(Me.Page.FindControl("J0019" & myCnt.ToString("00")), TextBox).Style.Add("background-color", "#FFFFC0")
        End If
        ' Focus moves to the first box of the row in either case.
        CType(Me.Page.FindControl("J0018" & myCnt.ToString("00")), TextBox).Focus()
    End Sub
End Class
