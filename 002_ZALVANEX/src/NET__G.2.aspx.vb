' Declares page-level fields only, with no methods or logic here.
Imports System.Data.SqlClient

Partial Public Class NET読選G
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Upper bound 8 gives nine elements, indexed 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon

    Dim pm As New ClsCommon.Param_Struct
    Dim SKIP_FLG As Boolean = False

End Class
