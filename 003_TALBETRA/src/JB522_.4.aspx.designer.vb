Partial Public Class JB522画
    Inherits Global.System.Web.UI.Page

End Class
