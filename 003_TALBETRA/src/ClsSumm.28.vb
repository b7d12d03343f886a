' Deletes every JISY0933公 row whose NENDO equals gﾈﾝﾄﾞ and returns True once the delete runs.
Partial Public Class ClsSumm

    Public Function J07034公集0() As Boolean
        Dim ret As Boolean = False
        Dim sql As String
        sql = "  Delete From JISY0933公 as tb1 "
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        Try
            db.ExecuteSql(sql)
            ret = True
        Catch ex As Exception
            ' Failures rethrow with the method name prefixed, so False is never returned.
            Throw New Exception("J07034公集0 " & ex.Message, ex)
        End Try
        Return ret
    End Function

End Class
