' Declares part of a web page class holding per-page state: a string array, a common-class
' instance with its parameter structure, and a flag starting false.
Imports System.Configuration.ConfigurationManager
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.Services
Imports System.Web.Script.Services
Imports System.Web.Services.Protocols
Imports AjaxControlToolkit
Imports System.IO.Compression

Partial Public Class 報告選択GF
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Upper bound 8 gives nine elements, indices 0 through 8.
    ''' </summary>
    Private gupdchk(8) As String
    Dim cm As New ClsCommon   '共通クラス
    Dim pm As New ClsCommon.Param_Struct

    '   ボタン実行時の処理用
    Private SKIP_FLG As Boolean = False            '条件保持フラグ 

    Public Sub New()
    End Sub

End Class
