' Web page class holding per-item check states and a ClsCommon instance.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports Microsoft

Partial Public Class J0804画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Declared bound 8 gives nine slots, indices 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String ' サブ（すべて）のチェック状態を保持(Ｈ２７の項目数分)
    Private cm As New ClsCommon

    Public Sub New()
    End Sub

End Class
