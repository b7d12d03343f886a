Option Strict On
Option Explicit On


Partial Public Class J08022画
    Inherits System.Web.UI.Page

End Class
