Option Strict On
Option Explicit On


Partial Public Class J07045画
    Inherits System.Web.UI.Page

End Class
