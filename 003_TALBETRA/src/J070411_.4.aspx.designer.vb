Partial Public Class J070411画
    Inherits System.Web.UI.Page

End Class
