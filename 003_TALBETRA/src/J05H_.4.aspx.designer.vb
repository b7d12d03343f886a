Partial Public Class J05H画
    Inherits Global.System.Web.UI.Page
    
End Class
