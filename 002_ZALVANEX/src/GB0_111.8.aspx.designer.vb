Partial Public Class GB0画111
    Inherits System.Web.UI.Page

End Class
