Option Strict On
Option Explicit On


Partial Public Class J070111印

    '''<summary>
    '''Form1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言を Designer ファイルから
    '''コード ファイルの背後にある宣言ファイルに移動します。
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''ScriptManager1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言を Designer ファイルから
    '''コード ファイルの背後にある宣言ファイルに移動します。
    '''</remarks>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager

    '''<summary>
    '''ReportViewer1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言を Designer ファイルから
    '''コード ファイルの背後にある宣言ファイルに移動します。
    '''</remarks>
    Protected WithEvents ReportViewer1 As Global.Microsoft.Reporting.WebForms.ReportViewer

    '''<summary>
    '''ObjectDataSource1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言を Designer ファイルから
    '''コード ファイルの背後にある宣言ファイルに移動します。
    '''</remarks>
    Protected WithEvents ObjectDataSource1 As Global.System.Web.UI.WebControls.ObjectDataSource
End Class
