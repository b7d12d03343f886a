Option Strict On
Option Explicit On


Partial Public Class J07034画
    Inherits Global.System.Web.UI.Page

End Class
