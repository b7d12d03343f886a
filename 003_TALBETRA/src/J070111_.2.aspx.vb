' Declares the page's four buttons and six labels as WithEvents fields, plus plain fields for
' user, number, date, division and key values.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms

Partial Public Class J070111画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' WithEvents lets the class handle these buttons' events through Handles clauses.
    ''' </summary>
    Protected WithEvents 登録ボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents ﾁｪｯｸボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 仕様ボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 戻るボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents TCD As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TNM As Global.System.Web.UI.WebControls.Label
    Protected WithEvents HCD As Global.System.Web.UI.WebControls.Label
    Protected WithEvents HNM As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label365 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label366 As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' ASP.NET creates a new page instance for each request, so these fields start at Nothing or
    ''' zero each time and keep nothing between postbacks by themselves.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date

    Dim gdiv As Integer
    Dim gmenu As String '呼元
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String

    Dim gchkkey As String

End Class
