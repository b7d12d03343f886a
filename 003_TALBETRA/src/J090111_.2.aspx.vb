' Partial ASP.NET page class whose fields are created anew with each page instance.
Imports System.Data.SqlClient
Imports TALBETRA.ClsCommon
Imports TALBETRA.ClsCommon.MakeTable
Imports TALBETRA.ClsCommon.BindPull
Imports TALBETRA.ClsCommon.NumericCheck
Imports System.Web.UI.WebControls
Partial Public Class J090111画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Nine elements, all starting as empty strings.
    ''' </summary>
    Dim gupdchk() As String = {"", "", "", "", "", "", "", "", ""}

    Dim cm As New ClsCommon
    Dim pm As New Param_Struct

    Public Sub New()
    End Sub
End Class
