Option Strict On
Option Explicit On


Partial Public Class H_訂正報一覧

    '''<summary>
    '''form1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言を Designer ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''ButtonDefault コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言を Designer ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Label5 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言を Designer ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label74 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言を Designer ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label75 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言を Designer ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label75 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label73 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言を Designer ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label73 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''TCD1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言を Designer ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents TCD1 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TNAME1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言を Designer ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents TNAME1 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言を Designer ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents HNAME1 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言を Designer ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD1 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''年月1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言を Designer ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 年月1 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Panel1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言を Designer ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Panel1 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''tblData コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言を Designer ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents tblData As Global.System.Web.UI.WebControls.Table

    '''<summary>
    '''tblData1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言を Designer ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents tblData1 As Global.System.Web.UI.WebControls.Table

    '''<summary>
    '''終了 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言を Designer ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 終了 As Global.System.Web.UI.WebControls.Button
End Class
