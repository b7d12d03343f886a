Option Strict On
Option Explicit On


Partial Public Class GB0画91
    Inherits System.Web.UI.Page
    
End Class
