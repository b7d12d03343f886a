' Deletes every JISY0813公 row whose NENDO equals the global gﾈﾝﾄﾞ, returning True once the delete
' has run.
Imports System.Data.SqlClient
Partial Public Class ClsSumm
    '************************************************************************************************
    '機能：＜集計L＞処理済データ削除
    '戻値：TRUE:正常終了, FALSE:異常終了
    '************************************************************************************************
    Public Function J07031公集0() As Boolean
        Dim 戻り値 As Boolean = False
        Dim SQL As String

        SQL = "  Delete From JISY0813公 as tb1 "
        SQL = SQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "

        Try
            db.ExecuteSql(SQL)
            戻り値 = True
        Catch sqlExcept As Exception
            ' Failures reach the caller as a new exception that keeps the original as its inner
            ' exception, with the function name added to its message.
            Throw New Exception("J07031公集0 " & sqlExcept.Message, sqlExcept)
        End Try

        Return 戻り値
    End Function

End Class
