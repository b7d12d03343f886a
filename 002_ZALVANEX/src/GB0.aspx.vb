' Declares the page's labels and buttons as WithEvents fields, so Handles clauses can wire their
' events, and holds page-level fields that keep values during a single request.
Partial Public Class GB0画101
    Inherits System.Web.UI.Page

    Protected WithEvents Label627 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 登録ボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents ﾁｪｯｸボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 仕様ボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 戻るボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label178 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label179 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 転記ボタン As Global.System.Web.UI.WebControls.Button

    ''' <summary>
    ''' ASP.NET creates a new page instance for each request, so these fields lose their values on
    ''' postback unless they are set again.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    ''' <summary>
    ''' Integer fields that are never assigned start at 0, and the Date fields start at
    ''' Date.MinValue.
    ''' </summary>
    Dim gikbn1 As Integer     '移動情報
    Dim gikbn2 As Integer     '適正配置
    Dim gikbn3 As Integer     '基準達成状況
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String

End Class
