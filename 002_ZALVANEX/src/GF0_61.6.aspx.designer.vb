Partial Public Class GF0画61
    Inherits Global.System.Web.UI.Page


End Class
