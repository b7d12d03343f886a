Option Strict On
Option Explicit On

Partial Public Class HCD選択

    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents HCDLIST As Global.System.Web.UI.WebControls.ListBox
    Protected WithEvents 表示 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 終了 As Global.System.Web.UI.WebControls.Button
End Class
