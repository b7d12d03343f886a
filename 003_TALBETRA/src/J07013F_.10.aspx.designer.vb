Partial Public Class J07013F画
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''J001139 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001139 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001239 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001239 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001339 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001339 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001439 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001439 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001539 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001539 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001739 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001739 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001839 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001839 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001939 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001939 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3090MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3090MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3101MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3101MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1163 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1163 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1164 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1164 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1165 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1165 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1166 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1166 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1167 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1167 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1168 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1168 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1169 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1169 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1170 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1170 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1171 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1171 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001636 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001636 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000136 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000136 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001040 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001040 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001140 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001140 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001240 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001240 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001340 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001340 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001440 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001440 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001540 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001540 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001740 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001740 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001840 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001840 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001940 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001940 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3100MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3100MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3111MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3111MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1186 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1186 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1187 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1187 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1188 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1188 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1189 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1189 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1190 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1190 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1191 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1191 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1192 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1192 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1193 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1193 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1194 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1194 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001637 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001637 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000137 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000137 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001041 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001041 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001141 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001141 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001241 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001241 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001341 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001341 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001441 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001441 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001541 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001541 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001741 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001741 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001841 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001841 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001941 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001941 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3110MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3110MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3121MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3121MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1209 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1209 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1210 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1210 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1211 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1211 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1212 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1212 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1213 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1213 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1214 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1214 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1215 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1215 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1216 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1216 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1217 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1217 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001638 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001638 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000138 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000138 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001042 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001042 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001142 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001142 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001242 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001242 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001342 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001342 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001442 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001442 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001542 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001542 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001742 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001742 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001842 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001842 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001942 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001942 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3120MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3120MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3131MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3131MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1232 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1232 As Global.System.Web.UI.WebControls.Label
End Class
