Option Strict On
Option Explicit On


Partial Public Class JMENU2_K711
    Inherits Global.System.Web.UI.Page

End Class
