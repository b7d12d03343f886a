''' <summary>
''' HJERR様（TALBETRA の画面をリンク）を別添２で使うための部分：
''' エラー印刷は BPRINT、gskbn1 = "K"（変更申請）の見出し。
''' </summary>
Partial Public Class HJERR様

    Private Sub HJERR様_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Init
        ' The print page is set in Init so that it is in place before later events use it.
        gPrint = "BPRINT.aspx"
    End Sub

    Private Sub HJERR様_PreRender(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PreRender
        ' The heading is changed only on first display and only for 変更申請.
        If Not IsPostBack AndAlso gskbn1 = "K" Then
            見出し.Text = 見出し.Text.Replace("実績報告", "変更申請")
        End If
    End Sub

End Class
