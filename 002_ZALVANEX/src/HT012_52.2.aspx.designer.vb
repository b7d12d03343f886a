Partial Public Class HT012画52
    Inherits Global.System.Web.UI.Page

End Class
