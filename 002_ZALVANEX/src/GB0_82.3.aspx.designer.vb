Partial Public Class GB0画82
    Inherits System.Web.UI.Page

End Class
