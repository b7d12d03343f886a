Partial Public Class JB522画
    Inherits System.Web.UI.Page

End Class
