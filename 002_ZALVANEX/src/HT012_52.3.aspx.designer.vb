Option Strict On
Option Explicit On


Partial Public Class HT012画52
    Inherits System.Web.UI.Page

End Class
