' Deletes every JISY083公 row whose NENDO equals gﾈﾝﾄﾞ and returns True once the delete succeeds.
Imports Microsoft.VisualBasic.Logging
Imports System.Data.SqlClient
Imports System.Math


Partial Public Class ClsSumm

    Public Function J07016公集0() As Boolean
        J07016公集0 = False
        '-- JISY083公登録テーブル削除
        Dim s As String = "  Delete From JISY083公 as tb1 "
        s = s & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        Try
            db.ExecuteSql(s)
            J07016公集0 = True
        Catch ex As Exception
            ' A failure is rethrown with the method name prefixed, so callers never actually
            ' receive False.
            Throw New Exception("J07016公集0 " & ex.Message, ex)
        End Try
    End Function



End Class
