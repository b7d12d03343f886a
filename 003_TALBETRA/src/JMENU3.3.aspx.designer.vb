Partial Public Class JMENU3
    Inherits System.Web.UI.Page

    '''<summary>
    '''SEL_023 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_023 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_024 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_024 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_025 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_025 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_026 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_026 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_027 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_027 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_028 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_028 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_029 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_029 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_088 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_088 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_089 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_089 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_090 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_090 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_030 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_030 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_031 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_031 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_032 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_032 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_033 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_033 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_034 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_034 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_035 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_035 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_036 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_036 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_037 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_037 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_038 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_038 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_039 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_039 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_040 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_040 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_041 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_041 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_042 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_042 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_043 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_043 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_044 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_044 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_045 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_045 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_046 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_046 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_047 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_047 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_048 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_048 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_049 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_049 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_050 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_050 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_051 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_051 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_052 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_052 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_053 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_053 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_054 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_054 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_055 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_055 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_056 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_056 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_057 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_057 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_058 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_058 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_059 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_059 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_060 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_060 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_061 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_061 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_062 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_062 As Global.System.Web.UI.WebControls.CheckBox

End Class
