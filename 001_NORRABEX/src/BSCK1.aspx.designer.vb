Option Strict On
Option Explicit On

Partial Public Class BSCK1

    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents チェック完了 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents 終了 As Global.System.Web.UI.WebControls.Button
End Class
