' Handles the buttons of a page that saves 60 numeric inputs to one JISY1011 row, keyed by year,
' prefecture number and insurer number. The register button stops when Gamen_Check returns False.
' Otherwise it runs Data_Update, the ClsKousin update log and Data_Set inside one ODBC
' transaction, then commits all of them or rolls all of them back. Sql_Update_Set_01 builds UPDATE
' text that matches only a row whose UPDCHK still equals gupdchk(1), and it stamps that row with
' gupdchk(0). The back button uses the OnClientClick value that the register button clears to
' choose between recording a finished entry and deleting the year's rows as a cancel, then returns
' to the calling menu.
Option Strict Off
Imports System.Data.Odbc
Imports System.Web.UI.Page
Imports System.Math
Imports Microsoft.VisualBasic.FileIO
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.Web.UI

Partial Public Class J090122画
    Inherits System.Web.UI.Page

#Region "更新データSQL設定"
    ''' <summary>
    ''' 更新データSQL設定
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Sql_Update_Set_01() As String
        '下INSERT文にUPDATEします。
        Dim Sql As String = "UPDATE JISY1011 SET "
        ' Every input goes through Decimal.Parse under the current culture, so a blank or
        ' non-numeric box throws FormatException and no SQL text is returned. Grouping is accepted
        ' and dropped: "1,234" becomes 1234. The 60 columns are J021x to J025x, J031x to J035x and
        ' J051x to J055x, with x from 1 to 4, and each takes its value from the text box of the
        ' same name.
        Sql &= " J0211 =  " & Decimal.Parse(J0211.Text).ToString
        Sql &= ",J0212 =  " & Decimal.Parse(J0212.Text).ToString
        Sql &= ",J0213 =  " & Decimal.Parse(J0213.Text).ToString
        Sql &= ",J0214 =  " & Decimal.Parse(J0214.Text).ToString
        Sql &= ",J0221 =  " & Decimal.Parse(J0221.Text).ToString
        Sql &= ",J0222 =  " & Decimal.Parse(J0222.Text).ToString
        Sql &= ",J0223 =  " & Decimal.Parse(J0223.Text).ToString
        Sql &= ",J0224 =  " & Decimal.Parse(J0224.Text).ToString
        Sql &= ",J0231 =  " & Decimal.Parse(J0231.Text).ToString
        Sql &= ",J0232 =  " & Decimal.Parse(J0232.Text).ToString
        Sql &= ",J0233 =  " & Decimal.Parse(J0233.Text).ToString
        Sql &= ",J0234 =  " & Decimal.Parse(J0234.Text).ToString
        Sql &= ",J0241 =  " & Decimal.Parse(J0241.Text).ToString
        Sql &= ",J0242 =  " & Decimal.Parse(J0242.Text).ToString
        Sql &= ",J0243 =  " & Decimal.Parse(J0243.Text).ToString
        Sql &= ",J0244 =  " & Decimal.Parse(J0244.Text).ToString
        Sql &= ",J0251 =  " & Decimal.Parse(J0251.Text).ToString
        Sql &= ",J0252 =  " & Decimal.Parse(J0252.Text).ToString
        Sql &= ",J0253 =  " & Decimal.Parse(J0253.Text).ToString
        Sql &= ",J0254 =  " & Decimal.Parse(J0254.Text).ToString
        Sql &= ",J0311 =  " & Decimal.Parse(J0311.Text).ToString
        Sql &= ",J0312 =  " & Decimal.Parse(J0312.Text).ToString
        Sql &= ",J0313 =  " & Decimal.Parse(J0313.Text).ToString
        Sql &= ",J0314 =  " & Decimal.Parse(J0314.Text).ToString
        Sql &= ",J0321 =  " & Decimal.Parse(J0321.Text).ToString
        Sql &= ",J0322 =  " & Decimal.Parse(J0322.Text).ToString
        Sql &= ",J0323 =  " & Decimal.Parse(J0323.Text).ToString
        Sql &= ",J0324 =  " & Decimal.Parse(J0324.Text).ToString
        Sql &= ",J0331 =  " & Decimal.Parse(J0331.Text).ToString
        Sql &= ",J0332 =  " & Decimal.Parse(J0332.Text).ToString
        Sql &= ",J0333 =  " & Decimal.Parse(J0333.Text).ToString
        Sql &= ",J0334 =  " & Decimal.Parse(J0334.Text).ToString
        Sql &= ",J0341 =  " & Decimal.Parse(J0341.Text).ToString
        Sql &= ",J0342 =  " & Decimal.Parse(J0342.Text).ToString
        Sql &= ",J0343 =  " & Decimal.Parse(J0343.Text).ToString
        Sql &= ",J0344 =  " & Decimal.Parse(J0344.Text).ToString
        Sql &= ",J0351 =  " & Decimal.Parse(J0351.Text).ToString
        Sql &= ",J0352 =  " & Decimal.Parse(J0352.Text).ToString
        Sql &= ",J0353 =  " & Decimal.Parse(J0353.Text).ToString
        Sql &= ",J0354 =  " & Decimal.Parse(J0354.Text).ToString
        Sql &= ",J0511 =  " & Decimal.Parse(J0511.Text).ToString
        Sql &= ",J0512 =  " & Decimal.Parse(J0512.Text).ToString
        Sql &= ",J0513 =  " & Decimal.Parse(J0513.Text).ToString
        Sql &= ",J0514 =  " & Decimal.Parse(J0514.Text).ToString
        Sql &= ",J0521 =  " & Decimal.Parse(J0521.Text).ToString
        Sql &= ",J0522 =  " & Decimal.Parse(J0522.Text).ToString
        Sql &= ",J0523 =  " & Decimal.Parse(J0523.Text).ToString
        Sql &= ",J0524 =  " & Decimal.Parse(J0524.Text).ToString
        Sql &= ",J0531 =  " & Decimal.Parse(J0531.Text).ToString
        Sql &= ",J0532 =  " & Decimal.Parse(J0532.Text).ToString
        Sql &= ",J0533 =  " & Decimal.Parse(J0533.Text).ToString
        Sql &= ",J0534 =  " & Decimal.Parse(J0534.Text).ToString
        Sql &= ",J0541 =  " & Decimal.Parse(J0541.Text).ToString
        Sql &= ",J0542 =  " & Decimal.Parse(J0542.Text).ToString
        Sql &= ",J0543 =  " & Decimal.Parse(J0543.Text).ToString
        Sql &= ",J0544 =  " & Decimal.Parse(J0544.Text).ToString
        Sql &= ",J0551 =  " & Decimal.Parse(J0551.Text).ToString
        Sql &= ",J0552 =  " & Decimal.Parse(J0552.Text).ToString
        Sql &= ",J0553 =  " & Decimal.Parse(J0553.Text).ToString
        Sql &= ",J0554 =  " & Decimal.Parse(J0554.Text).ToString
        ' The row is stamped with gupdchk(0) as its new UPDCHK value.
        Sql &= ",UPDCHK = '" & gupdchk(0) & "'"
        ' The year goes in as the Date's default string form. The HCD range 300 to 887 and DIV 03
        ' are fixed, so an insurer number outside that range matches no row.
        Sql &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " _
             & " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
             & " and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" _
             & " and  HCD between 300 and 887 " _
             & " and  DIV = 03"
        ' The row is updated only while its stored UPDCHK still equals gupdchk(1). If another save
        ' has changed it, the WHERE matches nothing and no column is written.
        Sql &= " AND UPDCHK = '" & gupdchk(1) & "';"
        Return Sql
    End Function
#End Region
#Region "データのチェック処理"
    ''' <summary>
    ''' 入力したデータのチェック処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()
    End Sub
#End Region
#Region "更新処理"
    ''' <summary>
    ''' 登録ボタン押下時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim Db As New OdbcDbIf
        ' wUpdchk receives a copy of all nine gupdchk entries, indexes 0 to 8, taken before any
        ' database step, so the Catch can put back the values held before this attempt, whatever
        ' the Try changed.
        Dim wUpdchk(8) As String
        ' wSagyo holds this method's name; it is used as the action in the error log and as the
        ' title of the error message.
        Dim wSagyo As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' When Gamen_Check returns False, the click ends before the copy, the connection and the
        ' transaction, so nothing needs undoing.
        If Gamen_Check() = False Then
            Exit Sub
        End If

        Array.Copy(gupdchk, wUpdchk, 9)

        Try
            'トランザクション開始
            Db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            ' Data_Update, the update log and Data_Set all run on this one connection and
            ' transaction, so they are committed together or rolled back together.
            Db.BeginTransaction()

            Data_Update(Db)

            'ログ出力
            Dim ws As New ClsKousin(Db)
            ' The log writer is built on the open Db and receives the page's year, prefecture and
            ' insurer numbers before J090122更(0) is called.
            ws.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            ws.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ws.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ws.J090122更(0)
            Data_Set(Db)

            'トランザクション終了
            Db.CommitTransaction()
            '戻るボタンを有効に
            戻るボタン.OnClientClick = ""
            ' This message is reached only after the commit and after OnClientClick has been
            ' cleared.
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
        Catch ex As Exception
            'エラーの時はもとに戻す
            Array.Copy(wUpdchk, gupdchk, 9)
            ' After the restore, entry 0 (the value Sql_Update_Set_01 writes into UPDCHK) is
            ' blanked, and the array is stored back in Session("UpdChk").
            gupdchk(0) = String.Empty
            Session("UpdChk") = gupdchk

            'トランザクションエラーが発生した場合、ロールバックを行う
            Db.RollbackTransaction()
            ' The error log records the client address, browser name and version, user, page name,
            ' this method's name, and the exception's source and message.
            Dim wIpAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim wClient As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, wIpAddress, wClient, guserid, "J090122画", wSagyo, ex.Source, ex.Message))
            JMsgBox(wSagyo, ex.Message)
        Finally
            ' Disconnect runs on both success and failure.
            Db.Disconnect()
        End Try
    End Sub

#End Region
#Region "計算式ボタン押下時の処理"
    ''' <summary>
    ''' 計算式ボタン押下時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The file name carries the four-digit year of gﾈﾝﾄﾞ, so each survey year opens its own
        ' PDF, in a window named 計算式表示.
        Window_Open("PDF/J0901022_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

#End Region
#Region "戻るボタン押下時の処理"
    ''' <summary>
    ''' 中止コマンドボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' When pm.gLock is 1 the page leaves at once. Response.Redirect ends the response, so
        ' neither the completion record nor the cancel delete below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' 登録ボタン_Click empties OnClientClick once the save has committed. An empty value therefore
        ' means this visit saved data. Otherwise the visit counts as a cancel, and its rows are
        ' deleted.
        If 戻るボタン.OnClientClick = "" Then
            Dim Jan As New ClsJan
            ' The bounds 300 and 887 match the insurer-number range used by Sql_Update_Set_01.
            Jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            ' ログ出力
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式９－１（その２－２）", "")

        Else

            Dim Db As New OdbcDbIf
            Dim Str As String
            ' The delete covers every DIV 03 row of this year, prefecture and insurer. Unlike the
            ' update, it has no 300 to 887 range.
            Str = "Delete From JISY1011 Where NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = 03 " & _
                  " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            '実績有無表のFLG358が0のとき削除
            If cm.Refer2("実績有無表", "FLG358", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                ' Rows are deleted only when Refer2 returns 0 for FLG358 of this year, prefecture
                ' and insurer in 実績有無表; otherwise they stay, even on a cancel.
                Db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
                Try
                    Db.ExecuteSql5(Str, -1)
                Finally
                    ' The connection is closed and disposed even when the delete fails.
                    Db.Disconnect()
                    Db.Dispose()
                End Try
            End If

            ' The cancel log line is written whether or not the delete ran.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式９－１（その２－２）（キャンセル）", "")

        End If

        ' Both branches end here: the page returns to gmenu, or to JMENU1.aspx when no menu was
        ' recorded.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub
#End Region
#Region "共通処理"
    ''' <summary>
    ''' Registers a startup script that opens pName in a new 900 by 750 window at the top-left
    ''' corner. pTitle becomes the window name, 印刷画面 when omitted.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim Random As New System.Random
        ' Random.Next(99999) gives 0 to 99998, formatted as keys such as Key00042. Scripts
        ' registered with the same type and key are dropped, so distinct keys let several windows
        ' open from one request.
        Dim rtn As Integer = Random.Next(99999)
        Dim Script As String = "<script type='text/javascript'>" &
                               "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" &
                               "</script>"
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & rtn.ToString("00000"), Script)
    End Sub

    ''' <summary>
    ''' メッセージ表示
    ''' </summary>
    ''' <param name="pMsg1">タイトルメッセージ</param>
    ''' <param name="pMsg2">表示メッセージ</param>
    ''' <remarks></remarks>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        '改行・シングルクオーテーション・ダブルクオーテーションをメッセージから削除
        pMsg2 = pMsg2.Replace(ChrW(13), "").Replace(ChrW(10), "").Replace("'", "").Replace("""", "")
        ' Only pMsg2 is cleaned. The "\n" is a literal backslash-n in the VB string, which
        ' JavaScript turns into a line break between title and text.
        Dim script As String = "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>"
        ' The key is always Mess1, and a second registration with the same type and key is
        ' ignored, so only the first JMsgBox call in a request is shown.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", script)
    End Sub
#End Region
End Class
