' Deletes JISY092公 rows whose NENDO equals gﾈﾝﾄﾞ, returning True on success.
Imports System.Data.SqlClient

Partial Public Class ClsSumm

    Public Function J07013公集0() As Boolean
        J07013公集0 = False
        Dim 文字列 As String

        文字列 = "  Delete From JISY092公 as tb1 "
        文字列 = 文字列 & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "

        Try
            db.ExecuteSql(文字列)
            J07013公集0 = True
        Catch ex As Exception
            ' Failures rethrow with the method name prefixed, so False is never returned.
            Throw New Exception("J07013公集0 " & ex.Message, ex)
        End Try

    End Function

End Class
