Partial Public Class GB0画81
    Inherits Global.System.Web.UI.Page

End Class
