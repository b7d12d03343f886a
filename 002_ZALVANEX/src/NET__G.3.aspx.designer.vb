Partial Public Class NET読選G
    Inherits System.Web.UI.Page

    '''<summary>
    '''SELNM212 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SELNM212 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''SELNM213 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SELNM213 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''SELNM214 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SELNM214 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''SELNM215 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SELNM215 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''SELNM216 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SELNM216 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''SELNM217 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SELNM217 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''SELNM218 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SELNM218 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''SELNM219 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SELNM219 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''SELNM220 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SELNM220 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD201 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD201 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD202 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD202 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD203 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD203 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD204 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD204 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD205 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD205 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD206 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD206 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD207 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD207 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD208 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD208 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD209 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD209 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD210 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD210 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD211 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD211 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD212 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD212 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD213 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD213 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD214 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD214 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD215 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD215 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD216 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD216 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD217 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD217 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD218 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD218 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD219 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD219 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD220 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD220 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME201 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME201 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME202 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME202 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME203 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME203 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME204 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME204 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME205 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME205 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME206 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME206 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME207 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME207 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME208 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME208 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME209 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME209 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME210 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME210 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME211 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME211 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME212 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME212 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME213 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME213 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME214 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME214 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME215 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME215 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME216 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME216 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME217 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME217 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME218 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME218 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME219 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME219 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME220 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME220 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI201 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI201 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI202 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI202 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI203 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI203 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI204 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI204 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI205 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI205 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI206 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI206 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI207 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI207 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI208 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI208 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI209 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI209 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI210 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI210 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI211 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI211 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI212 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI212 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI213 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI213 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI214 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI214 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI215 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI215 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI216 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI216 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI217 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI217 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI218 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI218 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI219 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI219 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI220 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI220 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''存在有無201 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 存在有無201 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''存在有無202 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 存在有無202 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''存在有無203 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 存在有無203 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''存在有無204 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 存在有無204 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''存在有無205 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 存在有無205 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''存在有無206 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 存在有無206 As Global.System.Web.UI.WebControls.TextBox

End Class
