Partial Public Class GB0画111
    Inherits Global.System.Web.UI.Page

End Class
