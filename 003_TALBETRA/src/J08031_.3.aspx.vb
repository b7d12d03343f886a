' Holds instance fields shared across this partial web page class.
Imports System.Data.Odbc
Imports TALBETRA.ClsCommon

Partial Public Class J08031画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Bound 8 gives nine elements, indexed 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon
End Class
