Option Strict On
Option Explicit On


Partial Public Class J05画
    Inherits Global.System.Web.UI.Page

End Class
