Partial Public Class J06002画
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''Label320 control.
    '''</summary>
    Protected WithEvents Label320 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label321 control.
    '''</summary>
    Protected WithEvents Label321 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J304001 control.
    '''</summary>
    Protected WithEvents J304001 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304101 control.
    '''</summary>
    Protected WithEvents J304101 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304201 control.
    '''</summary>
    Protected WithEvents J304201 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304701 control.
    '''</summary>
    Protected WithEvents J304701 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304801 control.
    '''</summary>
    Protected WithEvents J304801 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304401 control.
    '''</summary>
    Protected WithEvents J304401 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304501 control.
    '''</summary>
    Protected WithEvents J304501 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3052MK control.
    '''</summary>
    Protected WithEvents J3052MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3057MK control.
    '''</summary>
    Protected WithEvents J3057MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3058MK control.
    '''</summary>
    Protected WithEvents J3058MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label332 control.
    '''</summary>
    Protected WithEvents Label332 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label333 control.
    '''</summary>
    Protected WithEvents Label333 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label334 control.
    '''</summary>
    Protected WithEvents Label334 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label335 control.
    '''</summary>
    Protected WithEvents Label335 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label336 control.
    '''</summary>
    Protected WithEvents Label336 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label337 control.
    '''</summary>
    Protected WithEvents Label337 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label338 control.
    '''</summary>
    Protected WithEvents Label338 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J304002 control.
    '''</summary>
    Protected WithEvents J304002 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304102 control.
    '''</summary>
    Protected WithEvents J304102 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304202 control.
    '''</summary>
    Protected WithEvents J304202 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304702 control.
    '''</summary>
    Protected WithEvents J304702 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304802 control.
    '''</summary>
    Protected WithEvents J304802 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304402 control.
    '''</summary>
    Protected WithEvents J304402 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304502 control.
    '''</summary>
    Protected WithEvents J304502 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label346 control.
    '''</summary>
    Protected WithEvents Label346 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label347 control.
    '''</summary>
    Protected WithEvents Label347 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3062MK control.
    '''</summary>
    Protected WithEvents J3062MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3067MK control.
    '''</summary>
    Protected WithEvents J3067MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3068MK control.
    '''</summary>
    Protected WithEvents J3068MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label351 control.
    '''</summary>
    Protected WithEvents Label351 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label352 control.
    '''</summary>
    Protected WithEvents Label352 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label353 control.
    '''</summary>
    Protected WithEvents Label353 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label354 control.
    '''</summary>
    Protected WithEvents Label354 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label355 control.
    '''</summary>
    Protected WithEvents Label355 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label356 control.
    '''</summary>
    Protected WithEvents Label356 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label357 control.
    '''</summary>
    Protected WithEvents Label357 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J304003 control.
    '''</summary>
    Protected WithEvents J304003 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304103 control.
    '''</summary>
    Protected WithEvents J304103 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304203 control.
    '''</summary>
    Protected WithEvents J304203 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304703 control.
    '''</summary>
    Protected WithEvents J304703 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304803 control.
    '''</summary>
    Protected WithEvents J304803 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304403 control.
    '''</summary>
    Protected WithEvents J304403 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304503 control.
    '''</summary>
    Protected WithEvents J304503 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label365 control.
    '''</summary>
    Protected WithEvents Label365 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3072MK control.
    '''</summary>
    Protected WithEvents J3072MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3077MK control.
    '''</summary>
    Protected WithEvents J3077MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3078MK control.
    '''</summary>
    Protected WithEvents J3078MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label369 control.
    '''</summary>
    Protected WithEvents Label369 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label370 control.
    '''</summary>
    Protected WithEvents Label370 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label371 control.
    '''</summary>
    Protected WithEvents Label371 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label372 control.
    '''</summary>
    Protected WithEvents Label372 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label373 control.
    '''</summary>
    Protected WithEvents Label373 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label374 control.
    '''</summary>
    Protected WithEvents Label374 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label375 control.
    '''</summary>
    Protected WithEvents Label375 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J304004 control.
    '''</summary>
    Protected WithEvents J304004 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304104 control.
    '''</summary>
    Protected WithEvents J304104 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304204 control.
    '''</summary>
    Protected WithEvents J304204 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304704 control.
    '''</summary>
    Protected WithEvents J304704 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304804 control.
    '''</summary>
    Protected WithEvents J304804 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304404 control.
    '''</summary>
    Protected WithEvents J304404 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304504 control.
    '''</summary>
    Protected WithEvents J304504 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3082MK control.
    '''</summary>
    Protected WithEvents J3082MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3087MK control.
    '''</summary>
    Protected WithEvents J3087MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3088MK control.
    '''</summary>
    Protected WithEvents J3088MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label386 control.
    '''</summary>
    Protected WithEvents Label386 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label387 control.
    '''</summary>
    Protected WithEvents Label387 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label388 control.
    '''</summary>
    Protected WithEvents Label388 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label389 control.
    '''</summary>
    Protected WithEvents Label389 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label390 control.
    '''</summary>
    Protected WithEvents Label390 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label391 control.
    '''</summary>
    Protected WithEvents Label391 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label392 control.
    '''</summary>
    Protected WithEvents Label392 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J304005 control.
    '''</summary>
    Protected WithEvents J304005 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304105 control.
    '''</summary>
    Protected WithEvents J304105 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304205 control.
    '''</summary>
    Protected WithEvents J304205 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304705 control.
    '''</summary>
    Protected WithEvents J304705 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304805 control.
    '''</summary>
    Protected WithEvents J304805 As Global.System.Web.UI.WebControls.TextBox

End Class
