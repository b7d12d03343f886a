Option Strict On
Option Explicit On


Partial Public Class J07023画
    Inherits System.Web.UI.Page

End Class
