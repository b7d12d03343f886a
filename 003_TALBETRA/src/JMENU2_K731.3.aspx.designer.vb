Partial Public Class JMENU2_K731
    Inherits System.Web.UI.Page

End Class
