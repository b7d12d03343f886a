Partial Public Class J060112画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Sized for nine entries; each starts as an empty string.
    ''' </summary>
    Private gupdchk() As String = {"", "", "", "", "", "", "", "", ""}

    Private cm As New ClsCommon

    '共通クラス構造体定義
    Private pm As ClsCommon.Param_Struct

    Public Sub New()
    End Sub

End Class
