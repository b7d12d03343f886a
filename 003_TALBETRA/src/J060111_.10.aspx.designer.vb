Partial Public Class J060111画
    Inherits System.Web.UI.Page

    '''<summary>
    '''J404107 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J404107 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404507 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J404507 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J434107 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J434107 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J434507 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J434507 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J464107 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J464107 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J464507 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J464507 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label796 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label796 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label797 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label797 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label798 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label798 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label799 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label799 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label800 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label800 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label801 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label801 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label802 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label802 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label803 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label803 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label804 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label804 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label805 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label805 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4201 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4201 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4205 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4205 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4501 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4501 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4505 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4505 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4801 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4801 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4805 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4805 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label812 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label812 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label813 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label813 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label814 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label814 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label815 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label815 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label816 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label816 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label817 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label817 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label818 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label818 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label819 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label819 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label820 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label820 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label821 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label821 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label822 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label822 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label823 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label823 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label824 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label824 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label825 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label825 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label826 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label826 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label827 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label827 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4211 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4211 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4215 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4215 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4511 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4511 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4515 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4515 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4811 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4811 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4815 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4815 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label834 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label834 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label835 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label835 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label836 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label836 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label837 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label837 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label838 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label838 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label839 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label839 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label840 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label840 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label841 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label841 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label842 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label842 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label843 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label843 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label844 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label844 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label845 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label845 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label846 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label846 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label847 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label847 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label848 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label848 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label849 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label849 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label850 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label850 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J5211 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J5211 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J5215 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J5215 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J5511 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J5511 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J5515 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J5515 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J5811 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J5811 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J5815 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J5815 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label857 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label857 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label858 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label858 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label859 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label859 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label860 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label860 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label861 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label861 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label862 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label862 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label863 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label863 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label864 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label864 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label865 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label865 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label866 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label866 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label867 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label867 As Global.System.Web.UI.WebControls.Label

End Class
