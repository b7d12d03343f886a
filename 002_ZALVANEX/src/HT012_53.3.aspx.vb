' Holds per-page state in a nine-element string array plus ClsCommon and Param_Struct instances.
Imports System.Data.SqlClient

Partial Public Class HT012画53
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Upper bound 8 gives nine slots, indexes 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct
End Class
