Imports System.Data.SqlClient
Imports System.Data.DataTable

Partial Public Class J08022画
        Inherits System.Web.UI.Page

    End Class
