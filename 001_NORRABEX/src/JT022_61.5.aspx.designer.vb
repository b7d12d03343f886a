Partial Public Class JT022画61
    Inherits System.Web.UI.Page

End Class
