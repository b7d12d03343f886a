' Deletes the JISY0834公 rows whose NENDO matches gﾈﾝﾄﾞ and returns True once the delete has run.
Option Strict Off

Partial Public Class ClsSumm

    Public Function J07046公集0() As Boolean

        J07046公集0 = False

        '# 削除
        Dim SQL As String = "  Delete From JISY0834公 as tb1 "
        SQL = SQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "


        Try
            db.ExecuteSql(SQL)
            J07046公集0 = True

        Catch ex As Exception
            ' Any failure is rethrown with the method name prefixed, so callers never get False
            ' back.
            Throw New Exception("J07046公集0 " & ex.Message, ex)

        End Try

    End Function

End Class
