Option Strict On
Option Explicit On


Partial Public Class J07045画
    Inherits Global.System.Web.UI.Page

End Class
