' ASP.NET page class whose instance fields are freshly created with each new page object.
Partial Public Class J060114画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Holds nine strings, all empty at start, so valid indexes run from 0 to 8.
    ''' </summary>
    Dim gupdchk() As String = {"", "", "", "", "", "", "", "", ""}
    Dim cm As New ClsCommon                             '共通クラス
    Dim pm As New ClsCommon.Param_Struct                'パラメータの受け渡し構造体

    Public Sub New()
    End Sub
End Class
