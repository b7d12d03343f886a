Partial Public Class J05H画
    Inherits System.Web.UI.Page

End Class
