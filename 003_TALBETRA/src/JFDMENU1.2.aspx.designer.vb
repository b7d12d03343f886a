Partial Public Class JFDMENU1
    Inherits System.Web.UI.Page

End Class
