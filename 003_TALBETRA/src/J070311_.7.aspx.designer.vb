Option Strict On
Option Explicit On


Partial Public Class J070311画
    Inherits System.Web.UI.Page

End Class
