Option Strict On
Option Explicit On


Partial Public Class J07021F画
    Inherits System.Web.UI.Page

    '''<summary>
    '''J001232 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001232 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001332 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001332 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001432 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001432 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001532 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001532 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001732 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001732 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001832 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001832 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001932 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001932 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3020MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3020MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000155 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000155 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001655 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001655 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3031MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3031MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1102 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1102 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1103 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1103 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1104 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1104 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1105 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1105 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1106 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1106 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1107 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1107 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1108 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1108 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1109 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1109 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1110 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1110 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''割合区分33 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 割合区分33 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001033 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001033 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001133 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001133 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001233 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001233 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001333 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001333 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001433 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001433 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001533 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001533 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001733 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001733 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001833 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001833 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001933 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001933 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3030MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3030MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000156 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000156 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001656 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001656 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3041MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3041MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1125 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1125 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1126 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1126 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1127 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1127 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1128 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1128 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1129 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1129 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1130 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1130 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1131 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1131 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1132 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1132 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1133 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1133 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''割合区分34 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 割合区分34 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001034 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001034 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001134 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001134 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001234 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001234 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001334 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001334 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001434 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001434 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001534 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001534 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001734 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001734 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001834 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001834 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001934 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001934 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3040MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3040MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000157 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000157 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001657 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001657 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3051MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3051MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1148 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1148 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1149 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1149 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1150 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1150 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1151 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1151 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1152 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1152 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1153 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1153 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1154 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1154 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1155 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1155 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1156 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1156 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''割合区分35 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 割合区分35 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001035 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001035 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001135 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001135 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001235 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001235 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001335 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001335 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001435 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001435 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001535 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001535 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001735 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001735 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001835 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001835 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001935 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001935 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3050MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3050MK As Global.System.Web.UI.WebControls.Label
End Class
