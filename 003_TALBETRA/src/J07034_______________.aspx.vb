' Declares a partial ASP.NET page class with page-level fields.
Imports System.Data.SqlClient
Imports System.Web.UI

Partial Public Class J07034画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Holds nine strings, indexes 0 through 8, because Visual Basic array bounds are inclusive.
    ''' </summary>
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct


End Class
