' Web page class holding page-level fields; its constructor does no work.
Imports System.Data.SqlClient


Partial Public Class GE0画6
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Visual Basic array bounds are inclusive, so this holds nine slots, 0 through 8.
    ''' </summary>
    Private gupdchk(8) As String
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    Public Sub New()
    End Sub

End Class
