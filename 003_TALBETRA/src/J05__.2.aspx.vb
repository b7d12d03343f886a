' Part of an ASP.NET page class; each page instance gets its own copies of these fields.
Imports System.Data.SqlClient
Imports System.Net.NetworkInformation     '<---IPアドレス,MACｱﾄﾞﾚｽ用
Imports System.Windows.Controls.DataGrid
Imports System.Windows.Forms.DataGridView
Imports System.Windows.Controls
Imports System.Web.UI.WebControls
Imports Microsoft.Office.Interop


Partial Public Class J05画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Upper bound 8 gives nine elements, indexes 0 to 8, all Nothing until set.
    ''' </summary>
    Private gupdchk(8) As String
    Private cm As New ClsCommon
    Private pm As New ClsCommon.Param_Struct

    Public Sub New()
    End Sub
End Class
