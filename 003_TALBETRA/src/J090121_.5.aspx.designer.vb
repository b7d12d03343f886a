Partial Public Class J090121画
    Inherits Global.System.Web.UI.Page

End Class
