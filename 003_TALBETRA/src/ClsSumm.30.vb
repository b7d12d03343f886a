' Deletes every JISY0823公 row whose NENDO equals gﾈﾝﾄﾞ, returning True once the delete runs.
Imports Microsoft.Reporting.WebForms
Imports System.Web
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Partial Public Class ClsSumm

    Public Function J07035公集0() As Boolean

        Dim S As String
        J07035公集0 = False

        S = "  Delete From JISY0823公 as tb1 "
        S = S & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "

        Try

            db.ExecuteSql(S)
            J07035公集0 = True

        Catch ex As Exception
            ' Any failure is rethrown with the method name prefixed, so callers see an exception
            ' rather than False.
            Throw New Exception("J07035公集0 " & ex.Message, ex)
        End Try
    End Function

End Class
