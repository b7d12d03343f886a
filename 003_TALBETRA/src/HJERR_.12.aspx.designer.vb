Option Strict On
Option Explicit On


Partial Public Class HJERR様
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''正誤261 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤261 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤262 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤262 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤263 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤263 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤264 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤264 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤265 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤265 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤266 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤266 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤267 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤267 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤268 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤268 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤269 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤269 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤270 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤270 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤271 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤271 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤272 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤272 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN001 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN001 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN002 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN002 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN003 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN003 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN004 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN004 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN005 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN005 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN006 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN006 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN007 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN007 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN008 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN008 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN009 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN009 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN010 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN010 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN011 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN011 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN012 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN012 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN013 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN013 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN014 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN014 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN015 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN015 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN016 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN016 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN017 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN017 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN018 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN018 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN019 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN019 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN020 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN020 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN021 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN021 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN022 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN022 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN023 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN023 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN024 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN024 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN025 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN025 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN026 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN026 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN027 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN027 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN028 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN028 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN029 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN029 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN030 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN030 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN031 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN031 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN032 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN032 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN033 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN033 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN034 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN034 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN035 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN035 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN036 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN036 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN037 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN037 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN038 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN038 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN039 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN039 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN040 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN040 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN041 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN041 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN042 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN042 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN043 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN043 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN044 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN044 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN045 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN045 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN046 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN046 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN047 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN047 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN048 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN048 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN049 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN049 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN050 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN050 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN051 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN051 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN052 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN052 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN053 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN053 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN054 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN054 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN055 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN055 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN056 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN056 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN057 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN057 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN058 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN058 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN059 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN059 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN060 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN060 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN061 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN061 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN062 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN062 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN063 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN063 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN064 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN064 As Global.System.Web.UI.WebControls.TextBox

End Class
