' Web page class that declares per-instance fields and an empty constructor.
Imports System.Data.SqlClient
Imports System.Math
Imports System.Web.UI.WebControls

Partial Public Class J070211画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Upper bound 8 gives nine strings, indexed 0 to 8.
    ''' </summary>
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    Public Sub New()
    End Sub

End Class
