' Clears the JISY0832公 rows whose NENDO matches gﾈﾝﾄﾞ by running one DELETE statement through db.
Imports System.Data.SqlClient

Partial Public Class ClsSumm

    Public Function J07026公集0() As Boolean

        Dim rtn As Boolean = False
        Dim sql As String
        sql = "  Delete From JISY0832公 as tb1 "
        sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "

        Try
            db.ExecuteSql(sql)
            rtn = True

        Catch ex As Exception
            ' Failures are rethrown with the method name prefixed, so callers get True or an
            ' exception, never False.
            Throw New Exception("J07026公集0 " & ex.Message, ex)
        End Try

        Return rtn

    End Function

End Class
