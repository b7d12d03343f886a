' Deletes every JISY0923公 row whose NENDO equals gﾈﾝﾄﾞ, returning True once ExecuteSql finishes.
Partial Public Class ClsSumm

#Region "メンバー"
#End Region

#Region "DB処理(公集)"

    Public Function J07024公集0() As Boolean

        J07024公集0 = False

        Dim S As String

        S = "  Delete From JISY0923公 as tb1 "

        S = S + "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "

        Try
            db.ExecuteSql(S)
            J07024公集0 = True

        Catch ex As Exception
            ' Errors never return False; they are rethrown with the method name prefixed and the
            ' original exception as inner.
            Throw New Exception("J07024公集0 " + ex.Message, ex)
        End Try

    End Function
#End Region

End Class
