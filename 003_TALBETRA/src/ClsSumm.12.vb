' Deletes all JISY0812A公 rows whose NENDO matches gﾈﾝﾄﾞ and returns True once the delete runs.
Option Strict Off

Partial Public Class ClsSumm

#Region "【事業外収益の動向分析】【公民】"
    ''' <summary>
    ''' 公民除外　削除
    ''' </summary>
    ''' <returns>成功の場合は true</returns>
    Public Function J07022公集0() As Boolean
        J07022公集0 = False
        Dim SQL As String
        SQL = "  Delete From JISY0812A公 as tb1 "
        SQL = SQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        Try
            Call db.ExecuteSql(SQL)

            J07022公集0 = True
        Catch ex As Exception
            ' Failures are rethrown with the method name prefixed, so the caller never receives
            ' False.
            Throw New Exception("J07022公集0 " & ex.Message, ex)
        End Try
    End Function

#End Region

End Class
