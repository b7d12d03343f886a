' Part of a web page class holding update flags and a ClsCommon instance, under strict typing.
Option Strict On
Imports System.Web.UI
Partial Public Class J04画
    Inherits System.Web.UI.Page

    '---------------------------------------------------------------------------
    '   変数定義
    '---------------------------------------------------------------------------
#Region "変数定義"
    ''' <summary>
    ''' Upper bound 8 gives nine slots, 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String    '更新フラグ
    Dim cm As New ClsCommon
#End Region

    Public Sub New()
    End Sub

End Class
