' Declares the server controls and the private fields of an ASP.NET Web Forms page, with no
' methods of its own.
Imports System.Data.Odbc
Imports System.Data.OleDb

Partial Public Class JB525画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Protected WithEvents lets ASP.NET bind each field to the markup control with the same ID,
    ''' and lets event handlers attach to it through Handles clauses.
    ''' </summary>
    Protected WithEvents Label169 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label177 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label178 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label179 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 登録ボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 仕様ボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 戻るボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents TNM As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label185 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label186 As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' Dim at class level makes these fields Private, and a new page instance is built for each
    ''' request, so their values do not carry across postbacks.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String

End Class
