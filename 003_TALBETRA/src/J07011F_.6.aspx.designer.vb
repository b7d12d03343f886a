Partial Public Class J07011F画
    Inherits System.Web.UI.Page

    '''<summary>
    '''J2071MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J2071MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2079MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J2079MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label722 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label722 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label723 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label723 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label724 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label724 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label725 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label725 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label726 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label726 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label727 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label727 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label728 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label728 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label729 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label729 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label730 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label730 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label731 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label731 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label732 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label732 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001022 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001022 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001122 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001122 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001222 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001222 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001322 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001322 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J016122 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J016122 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001422 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001422 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001522 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001522 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001622 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001622 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001722 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001722 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''入力22 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 入力22 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J001822 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001822 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001922 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001922 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2070MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J2070MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000121 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000121 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2081MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J2081MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2089MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J2089MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label748 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label748 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label749 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label749 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label750 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label750 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label751 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label751 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label752 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label752 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label753 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label753 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label754 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label754 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label755 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label755 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label756 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label756 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label757 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label757 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label758 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label758 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001023 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001023 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001123 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001123 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001223 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001223 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001323 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001323 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J016123 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J016123 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001423 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001423 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001523 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001523 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001623 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001623 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001723 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001723 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''入力23 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 入力23 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J001823 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001823 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001923 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001923 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2080MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J2080MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000122 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000122 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2091MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J2091MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2099MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J2099MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label774 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label774 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label775 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label775 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label776 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label776 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label777 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label777 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label778 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label778 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label779 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label779 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label780 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label780 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label781 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label781 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label782 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label782 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label783 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label783 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label784 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label784 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001024 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001024 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001124 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001124 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001224 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001224 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001324 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001324 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J016124 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J016124 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001424 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001424 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001524 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001524 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001624 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001624 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001724 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001724 As Global.System.Web.UI.WebControls.TextBox

End Class
