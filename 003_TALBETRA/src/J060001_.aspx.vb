' Code-behind for an input page whose register and return buttons share one record key: the year
' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. Registering runs Data_Update, a ClsKousin update and
' Data_Set inside one ODBC transaction, then clears the return button's OnClientClick. The return
' button reads that cleared value to choose between calling ClsJan.JS画 or deleting the JISY07001
' rows for the key. Either way it logs and then redirects to gmenu, or to JMENU1.aspx when gmenu
' is empty. Window_Open and JMsgBox emit browser script.
Imports System.Data.Odbc

Partial Public Class J06001Z画
    Inherits System.Web.UI.Page

    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝﾄﾞ As Date
    Private gmenu As String
    Private pm As ClsCommon.Param_Struct

    '''<summary>
    '''NENDO コントロール。
    '''</summary>
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''戻るボタン コントロール。
    '''</summary>
    Protected WithEvents 戻るボタン As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''TCD コントロール。
    '''</summary>
    Protected WithEvents TCD As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''HCD コントロール。
    '''</summary>
    Protected WithEvents HCD As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''HNM コントロール。
    '''</summary>
    Protected WithEvents HNM As Global.System.Web.UI.WebControls.Label

    Protected Sub 登録ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 登録ボタン.Click

        Dim new_cn As New OdbcDbIf
        ' Receives a snapshot of gupdchk's nine entries, taken before the transaction starts, so
        ' the catch block can put them back.
        Dim gupdchk_wk(8) As String '★★2015/12/08　グレースケール化作業
        Dim bn As String = Reflection.MethodBase.GetCurrentMethod().Name

        If Gamen_Check() = True Then
            '★★2015/12/08　グレースケール化作業　START================================================================
            Array.Copy(gupdchk, gupdchk_wk, 9)
            Try
                ' Data_Update, the ClsKousin call and Data_Set all use this one connection and
                ' transaction, so an exception in any of them rolls all of them back.
                new_cn.Connect("kokuho", "kokuho", "<password>", -1)
                new_cn.BeginTransaction()
                'データ更新
                Data_Update(new_cn)
                Dim k As New ClsKousin(new_cn)
                k.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                k.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                k.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                k.J06001Z更51(0)

                'データセット
                Data_Set(new_cn)
                ' After the commit, the return button's client script is cleared; 戻るボタン_Click
                ' treats the empty value as "registered" and skips the delete branch.
                new_cn.CommitTransaction()
                戻るボタン.OnClientClick = ""
                JMsgBox("データ登録", "入力したデータを登録しました。")
                'フォーカス
                戻るボタン.Focus()

            Catch ex As Exception
                'グレースケール化作業　更新キーに値をセットします。
                Array.Copy(gupdchk_wk, gupdchk, 9)
                ' After the snapshot is restored, entry 0 is blanked and the array goes back into
                ' Session("UpdChk").
                gupdchk(0) = String.Empty
                Session("UpdChk") = gupdchk

                new_cn.RollbackTransaction()

                Dim host_name As String = System.Web.HttpContext.Current.Request.UserHostAddress
                Dim browser_info As String = Request.Browser.Browser + Request.Browser.Version
                ' The error log records the client address, browser name and version, user id,
                ' page and method name.
                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, host_name, browser_info, guserid, "J06001Z画", bn, ex.Source, ex.Message))
                JMsgBox(bn, ex.Message)
            Finally
                ' Runs on both success and failure, so the connection is always closed.
                new_cn.Disconnect()
            End Try
            '★★2015/12/08　グレースケール化作業　END====================================================================
        End If
    End Sub

    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 仕様ボタン.Click
        ' The PDF name carries the four-digit year, e.g. a gﾈﾝﾄﾞ in 2015 opens
        ' "PDF/J060001Z_2015.pdf".
        Window_Open("PDF/J060001Z_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub


    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 戻るボタン.Click
        ' When pm.gLock is 1, this redirect ends the response, so neither the update nor the
        ' cancel branch runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick is the value 登録ボタン_Click sets after a successful commit.
        If 戻るボタン.OnClientClick = "" Then '更新しない
            Dim cJ As New ClsJan
            Call cJ.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 887)
            'ログ
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６（１）（続紙）", "")

        Else
            Dim new_cn As New OdbcDbIf
            Dim SQL As String
            ' Targets only rows with DIV 04 for the current year and both codes.
            SQL = "Delete From JISY07001 Where NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = 04 " & _
                " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' The delete runs only when Refer2 on 実績有無表.FLG215 returns 0 for the same key.
            If cm.Refer2("実績有無表", "FLG215", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                new_cn.Connect("kokuho", "kokuho", "<password>", -1)
                Try
                    new_cn.ExecuteSql5(SQL, -1)
                Finally
                    new_cn.Disconnect()
                    new_cn.Dispose()
                End Try
            End If
            'ログ
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６（１）（続紙）（キャンセル）", "")
        End If

        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    ''' <summary>
    ''' 該当画面のウィンドウオープン
    ''' </summary>
    ''' <param name="pName"></param>
    ''' <param name="pTitle"></param>
    ''' <remarks></remarks>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")

        Dim rn As New Random
        ' Next(99999) yields 0–99998, padded to five digits (e.g. "Key00042"), so repeated calls
        ' in one request usually register under distinct keys.
        Dim No As Integer = rn.Next(99999)

        Me.ClientScript.RegisterStartupScript(Me.GetType(), "Key" & No.ToString("00000"),
        "<script type='text/javascript'>" &
        "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" &
        "</script>")
    End Sub

    '<summary>
    'メッセージ表示
    '</summary>
    '<param name="pMsg1">表示するメッセージ1</param>
    '<param name="pMsg2">表示するメッセージ2</param>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' CR, LF and both quote kinds are removed so pMsg2 cannot end the JavaScript string
        ' literal.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The fixed key "Mess1" means only the first message in a request is registered.
        Me.ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", _
        "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
    Private Function 割合区分表示(ByVal pStr As String) As String
        Dim wK As Integer = "0"
        '画面コードから割合区分を取得する
        If pStr.Length < 6 Then
            割合区分表示 = ""
        Else
            ' Characters 5–6 pick the group, e.g. "ABCD31XX" gives 31 and returns "２". Non-numeric
            ' text gives 0 and returns "".
            wK = Val(pStr.Substring(4, 2))
            Select Case wK
                Case 16, 17, 18
                    割合区分表示 = "１"
                Case 30, 31, 32, 33, 34
                    割合区分表示 = "２"
                Case Else
                    割合区分表示 = ""
            End Select
        End If
    End Function
End Class
