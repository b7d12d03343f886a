' Declares part of an ASP.NET page class with a nine-entry string array and two helper objects,
' all created anew with each page instance.
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.HttpContext
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J060123画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Holds nine slots, each starting as an empty string.
    ''' </summary>
    Dim gupdchk() As String = {"", "", "", "", "", "", "", "", ""}

    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    Public Sub New()
    End Sub
End Class
