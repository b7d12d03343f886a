' Declares page-level fields for a partial ASP.NET page class.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports TALBETRA.Util.Word

Partial Public Class J07033画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Holds nine elements, indices 0 through 8, because VB array bounds are inclusive.
    ''' </summary>
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon

End Class
