Option Strict On
Option Explicit On


Partial Public Class JB526画
    Inherits System.Web.UI.Page

End Class
