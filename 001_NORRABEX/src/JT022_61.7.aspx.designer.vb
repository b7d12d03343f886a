Option Strict On
Option Explicit On


Partial Public Class JT022画61
    Inherits Global.System.Web.UI.Page

End Class
