Partial Public Class GF0画61
    Inherits System.Web.UI.Page
    
End Class
