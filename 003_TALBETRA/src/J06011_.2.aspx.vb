' Web page class holding a string array and helper objects.
Imports System.Data.SqlClient
Imports Microsoft.Ajax.Utilities
Partial Public Class J06011画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Bound 8 means nine slots, 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct


End Class
