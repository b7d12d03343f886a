' Web page class declaring a string array and a ClsCommon instance.
Imports System.IO.Compression

Partial Public Class GB0画81
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Holds nine entries, indexes 0 through 8, because VB upper bounds are inclusive.
    ''' </summary>
    Dim gupdchk(8) As String
    ''' <summary>
    ''' A new instance is created for each page object.
    ''' </summary>
    Dim cm As New ClsCommon

End Class
