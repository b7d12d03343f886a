' Declares page-level fields for this web page class: a nine-element string array and a ClsCommon
' instance.
Imports System.Data.SqlClient

Partial Public Class J07016画
    Inherits System.Web.UI.Page

    '更新前チェック用
    Dim gupdchk(8) As String
    ''' <summary>
    ''' Each page object gets its own instance when it is constructed.
    ''' </summary>
    Dim cm As New ClsCommon

    Public Sub New()
    End Sub
End Class
