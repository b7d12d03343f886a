Option Strict On
Option Explicit On


Partial Public Class HJERR様
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''詳細177 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細177 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細178 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細178 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細179 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細179 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細180 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細180 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細181 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細181 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細182 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細182 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細183 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細183 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細184 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細184 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細185 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細185 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細186 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細186 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細187 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細187 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細188 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細188 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細189 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細189 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細190 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細190 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細191 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細191 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細192 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細192 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細193 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細193 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細194 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細194 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細195 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細195 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細196 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細196 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細197 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細197 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細198 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細198 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細199 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細199 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細200 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細200 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細201 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細201 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細202 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細202 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細203 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細203 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細204 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細204 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細205 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細205 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細206 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細206 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細207 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細207 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細208 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細208 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細209 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細209 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細210 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細210 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細211 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細211 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細212 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細212 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細213 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細213 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細214 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細214 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細215 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細215 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細216 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細216 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細217 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細217 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細218 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細218 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細219 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細219 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細220 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細220 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細221 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細221 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細222 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細222 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細223 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細223 As Global.System.Web.UI.WebControls.Button
End Class
