' Page class part declaring shared fields and an empty constructor.
Option Explicit On
Option Strict On


Partial Public Class J08032画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Nine entries, indexes 0 to 8.
    ''' </summary>
    Dim gupdchk(8) As String                'エラーデータ有無
    Dim cm As New ClsCommon                 'カスタム関数集

    Public Sub New()
    End Sub

End Class
