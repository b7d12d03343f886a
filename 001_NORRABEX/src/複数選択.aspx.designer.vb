Option Strict On
Option Explicit On

Partial Public Class 複数選択

    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents HCDLIST As Global.System.Web.UI.WebControls.CheckBoxList
    Protected WithEvents 設定 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 戻る As Global.System.Web.UI.WebControls.Button
End Class
