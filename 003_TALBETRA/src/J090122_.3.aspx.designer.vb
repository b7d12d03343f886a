Partial Public Class J090122画
    Inherits System.Web.UI.Page

    '''<summary>J0321MK control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents J0321MK As Global.System.Web.UI.WebControls.Label

    '''<summary>J0322MK control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents J0322MK As Global.System.Web.UI.WebControls.Label

    '''<summary>J0323MK control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents J0323MK As Global.System.Web.UI.WebControls.Label

    '''<summary>J0324MK control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents J0324MK As Global.System.Web.UI.WebControls.Label

    '''<summary>Label198 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label198 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label199 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label199 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label200 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label200 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label202 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label202 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label205 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label205 As Global.System.Web.UI.WebControls.Label

    '''<summary>J0321 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents J0321 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>J0322 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents J0322 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>J0323 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents J0323 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>J0324 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents J0324 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>Label211 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label211 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label212 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label212 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label213 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label213 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label214 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label214 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label216 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label216 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label217 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label217 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label218 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label218 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label219 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label219 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label221 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label221 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label222 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label222 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label223 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label223 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label224 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label224 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label226 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label226 As Global.System.Web.UI.WebControls.Label

    '''<summary>J0331 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents J0331 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>J0332 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents J0332 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>J0333 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents J0333 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>J0334 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents J0334 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>Label232 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label232 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label233 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label233 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label234 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label234 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label235 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label235 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label237 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label237 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label238 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label238 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label239 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label239 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label240 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label240 As Global.System.Web.UI.WebControls.Label

    '''<summary>J0341MK control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents J0341MK As Global.System.Web.UI.WebControls.Label

    '''<summary>J0342MK control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents J0342MK As Global.System.Web.UI.WebControls.Label

    '''<summary>J0343MK control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents J0343MK As Global.System.Web.UI.WebControls.Label

    '''<summary>J0344MK control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents J0344MK As Global.System.Web.UI.WebControls.Label

    '''<summary>Label247 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label247 As Global.System.Web.UI.WebControls.Label

    '''<summary>J0341 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents J0341 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>J0342 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents J0342 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>J0343 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents J0343 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>J0344 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents J0344 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>Label253 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label253 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label254 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label254 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label255 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label255 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label256 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label256 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label258 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label258 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label259 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label259 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label260 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label260 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label261 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label261 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label262 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label262 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label264 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label264 As Global.System.Web.UI.WebControls.Label

    '''<summary>J0351MK control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents J0351MK As Global.System.Web.UI.WebControls.Label

    '''<summary>J0352MK control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents J0352MK As Global.System.Web.UI.WebControls.Label

    '''<summary>J0353MK control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents J0353MK As Global.System.Web.UI.WebControls.Label

    '''<summary>J0354MK control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents J0354MK As Global.System.Web.UI.WebControls.Label

    '''<summary>Label270 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label270 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label271 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label271 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label272 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label272 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label273 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label273 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label275 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label275 As Global.System.Web.UI.WebControls.Label

    '''<summary>J0351 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents J0351 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>J0352 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents J0352 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>J0353 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents J0353 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>J0354 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents J0354 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>Label281 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label281 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label282 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label282 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label283 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label283 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label284 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label284 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label286 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label286 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label287 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label287 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label288 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label288 As Global.System.Web.UI.WebControls.Label

    '''<summary>Label289 control.</summary>
    '''<remarks>Auto-generated field.</remarks>
    Protected WithEvents Label289 As Global.System.Web.UI.WebControls.Label

End Class
