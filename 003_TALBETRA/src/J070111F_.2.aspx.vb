' ASP.NET page class that holds change-check strings, a common helper instance and a parameter
' structure.
Partial Public Class J070111F画
    Inherits System.Web.UI.Page

    '変更チェック
    Dim gupdchk(8) As String

    '共通クラス
    Dim cm As New ClsCommon

    Dim pm As ClsCommon.Param_Struct = Nothing 'パラメータークラス

    Public Sub New()
    End Sub

End Class
