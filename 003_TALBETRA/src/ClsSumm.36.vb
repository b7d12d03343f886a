' Deletes every JISY093公 row whose NENDO equals gﾈﾝﾄﾞ and returns True once the delete runs.
Imports System.Data.Entity
Imports System.Data.Entity.Validation
Imports System.Web
Imports System.Drawing.Printing

Partial Public Class ClsSumm

    Public Function J07043公集0() As Boolean

        J07043公集0 = False
        Dim strSQL As String = ""

        strSQL = "  Delete From JISY093公 as tb1 "
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "

        Try
            db.ExecuteSql(strSQL)
            J07043公集0 = True
        Catch ex As Exception
            ' Failures are rethrown rather than returning False, with the function name prefixed
            ' and the original exception kept as inner.
            Throw New Exception("J07043公集0 " & ex.Message, ex)
        End Try

    End Function

End Class
