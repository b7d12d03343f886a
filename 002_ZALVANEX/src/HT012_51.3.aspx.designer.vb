Option Strict On
Option Explicit On


Partial Public Class HT012画51
    Inherits Global.System.Web.UI.Page

End Class
