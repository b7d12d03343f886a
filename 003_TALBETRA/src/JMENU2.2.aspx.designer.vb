Partial Public Class JMENU2
    Inherits System.Web.UI.Page

    '''<summary>
    '''様090060 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様090060 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様090110 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様090110 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様090111 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様090111 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様090112 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様090112 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様090120 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様090120 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様090121 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様090121 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様090122 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様090122 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様090210 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様090210 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様090220 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様090220 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様10 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様10 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様1101 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様1101 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様1102 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様1102 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様21 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様21 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様0100 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様0100 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様0102 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 様0102 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''交0404 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 交0404 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''交0404B control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 交0404B As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''交0405 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 交0405 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''交0405B control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 交0405B As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''有無Y03 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y03 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y04 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y04 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無NB control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無NB As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無NC1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無NC1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無NC2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無NC2 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無NC3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無NC3 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無NCB control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無NCB As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無NG control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無NG As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y0500 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y0500 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y0500H control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y0500H As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y0501 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y0501 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y0501H control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y0501H As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y0502 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y0502 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y0502H control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y0502H As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070110F control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070110F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070110FZ control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070110FZ As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070110 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070110 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y07011K control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y07011K As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070130F control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070130F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070130 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070130 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070150F control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070150F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070150 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070150 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070160F control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070160F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070160 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070160 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070210F control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070210F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070210FZ control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070210FZ As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070210 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070210 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y07021K control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y07021K As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070220F control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070220F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070220 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070220 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y07022K control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y07022K As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070230F control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070230F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070230 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070230 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070240F control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070240F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070240 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070240 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070250F control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070250F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070250 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070250 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070260F control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070260F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070260 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070260 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070310F control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070310F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070310 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070310 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y07031K control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y07031K As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070320F control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070320F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070320 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070320 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y07032K control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y07032K As Global.System.Web.UI.WebControls.Label
End Class
