' Declares fields for a Web Forms page, which gets a new instance on every request.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Data.SqlClient

Partial Public Class J06001Z画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Starts as nine empty strings, and its values don't carry over between postbacks.
    ''' </summary>
    Dim gupdchk() As String = {"", "", "", "", "", "", "", "", ""}

    Dim cm As New ClsCommon

    Public Sub New()
    End Sub

End Class
