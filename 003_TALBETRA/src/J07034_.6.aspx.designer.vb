Partial Public Class J07034画
    Inherits System.Web.UI.Page
    
End Class
