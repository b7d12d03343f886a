Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class 報告選択JF
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' VB gives the upper bound here, so this holds 9 entries, indexes 0 to 8. A new page instance
    ''' is built for every request, so its contents start empty on each postback unless they are
    ''' stored elsewhere.
    ''' </summary>
    Dim gupdchk(8) As String

    ''' <summary>
    ''' Created anew with each page instance, so one request never shares it with another.
    ''' </summary>
    Dim cm As New ClsCommon

    Dim pm As New ClsCommon.Param_Struct

    ''' <summary>
    ''' Starts False on every request, including partial postbacks from the panel, since fields do
    ''' not survive between requests.
    ''' </summary>
    Dim SKIP_FLG As Boolean = False

    ''' <summary>
    ''' Runs before the control tree is built, so the control fields above are still Nothing here.
    ''' </summary>
    Public Sub New()
    End Sub

End Class
