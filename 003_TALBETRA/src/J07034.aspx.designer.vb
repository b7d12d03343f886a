Partial Public Class J07034画
    Inherits System.Web.UI.Page

    Protected WithEvents Label304 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label305 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label306 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label307 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label308 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label309 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label310 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label311 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label312 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label313 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J0111 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J0112 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J0113 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J0115 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J0116 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J0118 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J0119 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents Label321 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label322 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label323 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label324 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label325 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label326 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J0121 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J0122 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents Label329 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label341 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label342 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label343 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label344 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label345 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label346 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label347 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label348 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label349 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label350 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label351 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label352 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J0131MK As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J0132MK As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J0133MK As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label355 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label356 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label357 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label358 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label359 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label360 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label361 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label362 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label363 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label364 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label365 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label366 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label367 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label368 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label369 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label370 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label371 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J0131 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J0132 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J0133 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J0135 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J0136 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J0137 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J0138 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J0139 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J0141MK As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J0142MK As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J0143MK As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label382 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label383 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label384 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label385 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label386 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label387 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label388 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label389 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label390 As Global.System.Web.UI.WebControls.Label

End Class
