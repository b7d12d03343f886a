' Deletes every JISY0812公 row whose NENDO matches gﾈﾝﾄﾞ and returns True once the delete succeeds.
Imports System
Imports System.Data.SqlClient
Imports System.String
Imports System.Web

Partial Public Class ClsSumm

#Region "削除処理"
    Public Function J07021公集0() As Boolean
        J07021公集0 = False

        Dim cmn As String

        '書類レコードの削除
        cmn = "  Delete From JISY0812公 as tb1 "
        cmn = cmn & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "

        Try
            db.ExecuteSql(cmn)
            J07021公集0 = True

        Catch ex As Exception
            ' The function never returns False, because any database failure is rethrown with the
            ' method name prefixed and the original error kept as the inner exception.
            Throw New Exception("J07021公集0 " & ex.Message, ex)

        End Try

    End Function

#End Region

End Class
