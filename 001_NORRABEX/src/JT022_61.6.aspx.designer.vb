Partial Public Class JT022画61
    Inherits Global.System.Web.UI.Page

End Class
