' Web page class whose fields are a nine-element string array, indexed 0 to 8, and a ClsCommon
' instance.
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms
Imports System.Web.UI.WebControls

Partial Public Class J070311画
    Inherits System.Web.UI.Page

    'グローバル領域
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon

    Public Sub New()
    End Sub

End Class
