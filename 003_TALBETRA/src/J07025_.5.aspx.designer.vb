Partial Public Class J07025画
    Inherits Global.System.Web.UI.Page

End Class
