Option Strict On
Option Explicit On


Partial Public Class J07013F画
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''Label994 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label994 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label995 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label995 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label996 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label996 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001032 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001032 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001132 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001132 As Global.System.Web.UI.WebControls.TextBox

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
    '''J3031MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3031MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1008 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1008 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1009 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1009 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1010 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1010 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1011 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1011 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1012 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1012 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1013 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1013 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1014 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1014 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1015 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1015 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1016 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1016 As Global.System.Web.UI.WebControls.Label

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
    '''J3041MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3041MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1028 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1028 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1029 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1029 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1030 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1030 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1031 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1031 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1032 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1032 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1033 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1033 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1034 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1034 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1035 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1035 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1036 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1036 As Global.System.Web.UI.WebControls.Label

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
    '''J3051MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3051MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1048 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1048 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1049 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1049 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1050 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1050 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1051 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1051 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1052 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1052 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1053 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1053 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1054 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1054 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1055 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1055 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1056 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1056 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001631 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001631 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000131 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000131 As Global.System.Web.UI.WebControls.TextBox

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

    '''<summary>
    '''J3061MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3061MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1071 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1071 As Global.System.Web.UI.WebControls.Label
End Class
