' Deletes the rows of JISY0822公 whose NENDO matches the shared gﾈﾝﾄﾞ value, returning True on
' success.
Option Explicit On

Imports Microsoft.AspNet.Identity
Imports Microsoft.AspNet.Identity.EntityFramework
Imports Microsoft.AspNet.Identity.Owin
Imports Microsoft.Owin
Imports Microsoft.Owin.Security
Imports System.Data.SqlClient
Imports System.Data.Entity
Imports Microsoft.Reporting.WebForms
Imports System.Web.UI.WebControls
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Drawing
Imports System.Drawing.Imaging

Partial Public Class ClsSumm

#Region "事業集計削除"
    Public Function J07025公集0() As Boolean
        Dim result As Boolean = False
        Dim sql As String
        sql = "  Delete From JISY0822公 as tb1 "


        ' NENDO is compared as a quoted string literal built from gﾈﾝﾄﾞ.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "

        Try
            db.ExecuteSql(sql)
            result = True
        Catch ex As Exception
            ' Prefixes the method name and keeps the cause as inner exception, so the function
            ' never returns False.
            Throw New Exception("J07025公集0 " & ex.Message, ex)
        End Try
        Return result
    End Function
#End Region


End Class
