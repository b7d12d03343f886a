' Holds page-level fields for one part of an ASP.NET page class.
Imports System.Data.SqlClient


Partial Public Class J07046画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Upper bound 8 gives nine elements, indices 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String   '更新チェック項目

    Private cm As New ClsCommon

End Class
