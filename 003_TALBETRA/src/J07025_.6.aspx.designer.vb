Partial Public Class J07025画
    Inherits System.Web.UI.Page

End Class
