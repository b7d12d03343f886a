Partial Public Class J060113画
    Inherits System.Web.UI.Page

    '''<summary>
    '''J434502 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J434502 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J464102 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J464102 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J464502 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J464502 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label715 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label715 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label716 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label716 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label717 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label717 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label718 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label718 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label719 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label719 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label720 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label720 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label721 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label721 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label722 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label722 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J404003 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J404003 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404403 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J404403 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404103 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J404103 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404503 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J404503 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J434103 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J434103 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J434503 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J434503 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J464103 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J464103 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J464503 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J464503 As Global.System.Web.UI.WebControls.TextBox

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
    '''Label733 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label733 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label734 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label734 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label735 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label735 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label736 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label736 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label737 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label737 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label738 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label738 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label739 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label739 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J404004 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J404004 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404404 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J404404 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404104 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J404104 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404504 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J404504 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J434104 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J434104 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J434504 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J434504 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J464104 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J464104 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J464504 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J464504 As Global.System.Web.UI.WebControls.TextBox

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
    '''J404005 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J404005 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404405 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J404405 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404105 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J404105 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404505 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J404505 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J434105 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J434105 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J434505 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J434505 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J464105 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J464105 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J464505 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J464505 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label764 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label764 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label765 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label765 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label766 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label766 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label767 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label767 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label768 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label768 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label769 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label769 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label770 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label770 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label771 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label771 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J404006 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J404006 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404406 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J404406 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404106 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J404106 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404506 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J404506 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J434106 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J434106 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J434506 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J434506 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J464106 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J464106 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J464506 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J464506 As Global.System.Web.UI.WebControls.TextBox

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
    '''Label785 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label785 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label786 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label786 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label787 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label787 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J404007 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J404007 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404407 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J404407 As Global.System.Web.UI.WebControls.TextBox

End Class
