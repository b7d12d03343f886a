' Declares instance fields for this partial web page class.
Option Strict On
Option Explicit On

Partial Public Class J06021画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Holds nine strings, indices 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon

    Dim pm As New ClsCommon.Param_Struct

End Class
