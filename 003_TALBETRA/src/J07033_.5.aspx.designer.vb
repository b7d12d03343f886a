Partial Public Class J07033画
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''Label391 control.
    '''</summary>
    Protected WithEvents Label391 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label392 control.
    '''</summary>
    Protected WithEvents Label392 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label393 control.
    '''</summary>
    Protected WithEvents Label393 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label394 control.
    '''</summary>
    Protected WithEvents Label394 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label395 control.
    '''</summary>
    Protected WithEvents Label395 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label396 control.
    '''</summary>
    Protected WithEvents Label396 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label397 control.
    '''</summary>
    Protected WithEvents Label397 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label398 control.
    '''</summary>
    Protected WithEvents Label398 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0141 control.
    '''</summary>
    Protected WithEvents J0141 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0142 control.
    '''</summary>
    Protected WithEvents J0142 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0143 control.
    '''</summary>
    Protected WithEvents J0143 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0145 control.
    '''</summary>
    Protected WithEvents J0145 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0146 control.
    '''</summary>
    Protected WithEvents J0146 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0147 control.
    '''</summary>
    Protected WithEvents J0147 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0148 control.
    '''</summary>
    Protected WithEvents J0148 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0149 control.
    '''</summary>
    Protected WithEvents J0149 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label407 control.
    '''</summary>
    Protected WithEvents Label407 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label408 control.
    '''</summary>
    Protected WithEvents Label408 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label409 control.
    '''</summary>
    Protected WithEvents Label409 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label410 control.
    '''</summary>
    Protected WithEvents Label410 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label411 control.
    '''</summary>
    Protected WithEvents Label411 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label412 control.
    '''</summary>
    Protected WithEvents Label412 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0151 control.
    '''</summary>
    Protected WithEvents J0151 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0152 control.
    '''</summary>
    Protected WithEvents J0152 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label415 control.
    '''</summary>
    Protected WithEvents Label415 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label416 control.
    '''</summary>
    Protected WithEvents Label416 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label417 control.
    '''</summary>
    Protected WithEvents Label417 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label418 control.
    '''</summary>
    Protected WithEvents Label418 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label419 control.
    '''</summary>
    Protected WithEvents Label419 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label420 control.
    '''</summary>
    Protected WithEvents Label420 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label421 control.
    '''</summary>
    Protected WithEvents Label421 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label422 control.
    '''</summary>
    Protected WithEvents Label422 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label423 control.
    '''</summary>
    Protected WithEvents Label423 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label424 control.
    '''</summary>
    Protected WithEvents Label424 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label425 control.
    '''</summary>
    Protected WithEvents Label425 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label426 control.
    '''</summary>
    Protected WithEvents Label426 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label427 control.
    '''</summary>
    Protected WithEvents Label427 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0161MK control.
    '''</summary>
    Protected WithEvents J0161MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0162MK control.
    '''</summary>
    Protected WithEvents J0162MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0163MK control.
    '''</summary>
    Protected WithEvents J0163MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label430 control.
    '''</summary>
    Protected WithEvents Label430 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label431 control.
    '''</summary>
    Protected WithEvents Label431 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label432 control.
    '''</summary>
    Protected WithEvents Label432 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label433 control.
    '''</summary>
    Protected WithEvents Label433 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label434 control.
    '''</summary>
    Protected WithEvents Label434 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label435 control.
    '''</summary>
    Protected WithEvents Label435 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label436 control.
    '''</summary>
    Protected WithEvents Label436 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label437 control.
    '''</summary>
    Protected WithEvents Label437 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label438 control.
    '''</summary>
    Protected WithEvents Label438 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label439 control.
    '''</summary>
    Protected WithEvents Label439 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label440 control.
    '''</summary>
    Protected WithEvents Label440 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label441 control.
    '''</summary>
    Protected WithEvents Label441 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label442 control.
    '''</summary>
    Protected WithEvents Label442 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label443 control.
    '''</summary>
    Protected WithEvents Label443 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label444 control.
    '''</summary>
    Protected WithEvents Label444 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label445 control.
    '''</summary>
    Protected WithEvents Label445 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label446 control.
    '''</summary>
    Protected WithEvents Label446 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0161 control.
    '''</summary>
    Protected WithEvents J0161 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0162 control.
    '''</summary>
    Protected WithEvents J0162 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0163 control.
    '''</summary>
    Protected WithEvents J0163 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0165 control.
    '''</summary>
    Protected WithEvents J0165 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0166 control.
    '''</summary>
    Protected WithEvents J0166 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0167 control.
    '''</summary>
    Protected WithEvents J0167 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0168 control.
    '''</summary>
    Protected WithEvents J0168 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0169 control.
    '''</summary>
    Protected WithEvents J0169 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0171MK control.
    '''</summary>
    Protected WithEvents J0171MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0172MK control.
    '''</summary>
    Protected WithEvents J0172MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0173MK control.
    '''</summary>
    Protected WithEvents J0173MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label457 control.
    '''</summary>
    Protected WithEvents Label457 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label458 control.
    '''</summary>
    Protected WithEvents Label458 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label459 control.
    '''</summary>
    Protected WithEvents Label459 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label460 control.
    '''</summary>
    Protected WithEvents Label460 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label461 control.
    '''</summary>
    Protected WithEvents Label461 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label462 control.
    '''</summary>
    Protected WithEvents Label462 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label463 control.
    '''</summary>
    Protected WithEvents Label463 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label464 control.
    '''</summary>
    Protected WithEvents Label464 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label465 control.
    '''</summary>
    Protected WithEvents Label465 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label466 control.
    '''</summary>
    Protected WithEvents Label466 As Global.System.Web.UI.WebControls.Label

End Class
