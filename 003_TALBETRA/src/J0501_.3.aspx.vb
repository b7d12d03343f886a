' Part of a web page class holding per-instance state: a nine-slot string array, a ClsCommon
' object and its parameter structure.
Imports Microsoft.Reporting.WebForms
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Partial Public Class J0501画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 画面項目をクラス変数に追加してください
    ''' </summary>
    ''' <model>PRGモデル</model>
    ''' <remarks></remarks>
    Private gupdchk(8) As String
    ''' <summary>
    ''' ASP.NET builds a new page object per request, so this object and pm start fresh each time.
    ''' </summary>
    Private cm As New ClsCommon
    Private pm As New ClsCommon.Param_Struct
End Class
