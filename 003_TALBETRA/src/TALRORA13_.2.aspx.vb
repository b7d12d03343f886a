' Declares a partial web page class holding a string array, a ClsCommon instance and an empty
' constructor.
Imports System.Web.UI

Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms
Imports System.Data.SqlClient
Imports System.Web.UI.HtmlControls
Imports System.text.RegularExpressions

Partial Public Class TALRORA13画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The upper bound 8 gives nine string slots, indexed 0 through 8.
    ''' </summary>
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon

    Public Sub New()
    End Sub

End Class
