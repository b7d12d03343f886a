Partial Public Class JMENU2
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''様080100 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様080100 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様080210F control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様080210F As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様080210FZ control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様080210FZ As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様080210 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様080210 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様080220F control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様080220F As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様080220 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様080220 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様080310F control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様080310F As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様080310 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様080310 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様080320F control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様080320F As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様080320 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様080320 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様080400F control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様080400F As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様080400 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様080400 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様060010 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様060010 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様060010Z control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様060010Z As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様060020 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様060020 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様060030 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様060030 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様060040 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様060040 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様060050 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様060050 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様060060 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様060060 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様0600B0 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様0600B0 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様060110 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様060110 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様060110Z control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様060110Z As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様060111 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様060111 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様060111Z control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様060111Z As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様060112 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様060112 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様060112Z control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様060112Z As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様060113 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様060113 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様060113Z control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様060113Z As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様060114 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様060114 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様060114Z control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様060114Z As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様060120 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様060120 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様060121 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様060121 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様060122 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様060122 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様060123 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様060123 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様060124 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様060124 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様060210 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様060210 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様060210Z control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様060210Z As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様060220 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様060220 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様060310 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様060310 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様060310Z control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様060310Z As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様060320 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様060320 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様060400 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様060400 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様090010 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様090010 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様090020 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様090020 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様090030 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様090030 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様090040 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様090040 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様090050 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様090050 As Global.System.Web.UI.WebControls.Button
End Class
