Option Strict On
Option Explicit On

Partial Public Class J070311画
    Inherits Global.System.Web.UI.Page
    

End Class
