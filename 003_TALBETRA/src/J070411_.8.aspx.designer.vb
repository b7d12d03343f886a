Partial Public Class J070411画
    Inherits Global.System.Web.UI.Page

End Class
