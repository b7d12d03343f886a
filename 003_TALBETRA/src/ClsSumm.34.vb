' Deletes every JISY0814公 row whose NENDO matches gﾈﾝﾄﾞ, and returns True once the delete has run.
Partial Public Class ClsSumm

#Region "[ J07041公集0 ]"
    Public Function J07041公集0() As Boolean
        J07041公集0 = False

        Dim strSQL As String
        strSQL = ""
        strSQL = strSQL & "  Delete From JISY0814公 as tb1 "
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        Try

            db.ExecuteSql(strSQL)
            J07041公集0 = True
        Catch ex As Exception
            ' Any failure is rethrown with the method name prefixed, so the caller gets True or an
            ' exception, never False.
            Throw New Exception("J07041公集0 " & ex.Message, ex)
        End Try

    End Function
#End Region

End Class
