' Partial ASP.NET page that gives each instance a nine-slot (indexes 0 to 8) string flag array and
' its own ClsCommon object.
Option Strict On
Option Explicit On

Imports System.Data.SqlClient
Imports TALBETRA.ClsCommon

Partial Public Class J070112画
    Inherits System.Web.UI.Page

    'ADD S 20180822
    'ADD E 20180822

    Dim gupdchk(8) As String '制御フラグ
    ''' <summary>
    ''' Each page object gets its own ClsCommon, created before the constructor body runs.
    ''' </summary>
    Dim cm As New ClsCommon

    Public Sub New()
    End Sub

End Class
