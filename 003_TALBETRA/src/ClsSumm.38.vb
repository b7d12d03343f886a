' Deletes all JISY0824公 rows whose NENDO equals gﾈﾝﾄﾞ, returning True on success.
Imports System.Linq
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Security.Cryptography
Imports Microsoft.Reporting.WebForms
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class ClsSumm

    Public Function J07045公集0() As Boolean
        J07045公集0 = False

        Dim sql As String = "  Delete From JISY0824公 as tb1 "
        ' gﾈﾝﾄﾞ is embedded as a quoted text literal.
        sql += "  where tb1.NENDO =  '" + CStr(Me.gﾈﾝﾄﾞ) + "' "

        Try
            db.ExecuteSql(sql)
            J07045公集0 = True

        Catch ex As Exception
            ' Failures propagate as exceptions, so False is never returned; the message is
            ' prefixed with the method name, and the original is kept as InnerException.
            Throw New Exception("J07045公集0 " + ex.Message(), ex)
        End Try

    End Function

End Class
