Partial Public Class GFDMENU1
    Inherits Global.System.Web.UI.Page

End Class
