Option Strict On
Option Explicit On


Partial Public Class J090121画
    Inherits System.Web.UI.Page

End Class
