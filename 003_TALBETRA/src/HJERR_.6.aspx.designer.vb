Option Strict On
Option Explicit On


Partial Public Class HJERR様
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''詳細224 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細224 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細225 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細225 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細226 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細226 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細227 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細227 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細228 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細228 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細229 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細229 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細230 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細230 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細231 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細231 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細232 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細232 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細233 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細233 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細234 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細234 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細235 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細235 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細236 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細236 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細237 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細237 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細238 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細238 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細239 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細239 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細240 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細240 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細241 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細241 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細242 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細242 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細243 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細243 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細244 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細244 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細245 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細245 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細246 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細246 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細247 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細247 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細248 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細248 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細249 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細249 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細250 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細250 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細251 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細251 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細252 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細252 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細253 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細253 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細254 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細254 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細255 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細255 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細256 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細256 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細257 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細257 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細258 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細258 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細259 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細259 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細260 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細260 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細261 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細261 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細262 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細262 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細263 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細263 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細264 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細264 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細265 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細265 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細266 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細266 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細267 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細267 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細268 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細268 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細269 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細269 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細270 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細270 As Global.System.Web.UI.WebControls.Button
End Class
