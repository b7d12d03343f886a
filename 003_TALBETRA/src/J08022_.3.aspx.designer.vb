Option Strict On
Option Explicit On


Partial Public Class J08022画
    Inherits Global.System.Web.UI.Page

End Class
