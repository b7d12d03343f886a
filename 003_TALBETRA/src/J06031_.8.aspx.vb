' Handles a button click on an input page for one fiscal year, prefecture code and insurer code
' held in page fields, and queues client script for popups and alerts. The handler takes one of
' three paths. It leaves at once when pm.gLock is 1. It calls JS画 and logs a normal exit when the
' button has no client script. Otherwise it deletes this insurer's DIV 00 rows from JISY07031 and
' JISY07032 and logs a cancellation. Each path ends in a redirect to gmenu, or to JMENU1.aspx when
' gmenu is empty.
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms

Partial Public Class J06031画
    Inherits System.Web.UI.Page

    '共通クラス
    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝﾄﾞ As Date
    Private gmenu As String
    Private gﾈﾝｹﾞﾂ As Date
    Private gdiv As Integer
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' Response.Redirect with one argument ends the response, so a locked session leaves
        ' without JS画, deletes or logging.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        '画面チェック
        If 戻るボタン.OnClientClick = "" Then
            Dim sv1 As New ClsJan
            sv1.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            'ログ出力******************************
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６－３（１）", "")
            'log出力(e)
        Else
            Dim da1 As New OdbcDbIf
            Dim s病院 As String
            s病院 = "Delete From JISY07031 Where NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = 00  " & _
                 "And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            s病院 = s病院 & "Delete From JISY07032 Where NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = 00  " & _
                 "And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' The deletes run only when Refer2 returns 0; otherwise the rows stay, but the
            ' cancellation is still logged.
            If cm.Refer2("実績有無表", "FLG27", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                da1.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
                Try
                    da1.ExecuteSql5(s病院, -1)
                Finally
                    da1.Disconnect()
                    da1.Dispose()
                End Try
            End If
            'ログ出力******************************
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６－３（１）（キャンセル）", "")
            'log出力(e)
        End If

        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        ''   WindowsOpen用
        Const C_WIN_ATTR As String = "scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750"
        Dim rnd As New Random
        ' Next(99999) gives 0 to 99998, padded to five digits (42 gives Key00042), so several
        ' popups in one request seldom share a key.
        Dim intBuff As Integer = rnd.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & intBuff.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','" & C_WIN_ATTR & "')</script>")
        '%% window.open support module 
    End Sub
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Removing line breaks and quotes keeps pMsg2 inside the single-quoted alert string; pMsg1
        ' is inserted unchanged.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
