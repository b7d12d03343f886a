' Deletes the table's rows whose NENDO equals gﾈﾝﾄﾞ and returns True on success.
Imports System.Data.SqlClient
Imports TALBETRA.ClsCog

Partial Public Class ClsSumm

    ''' <summary>
    ''' 年度を指定して、地域分類２票の件数を削除する
    ''' </summary>
    Public Function J07033公集0() As Boolean
        Dim Result As Boolean = False
        Dim szSql As String

        szSql = "  Delete From JISY0932公 as tb1 "
        ' gﾈﾝﾄﾞ is inserted as a quoted literal, so NENDO is compared as text.
        szSql = szSql & "  where tb1.NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "' "

        Try
            'データの削除
            Call db.ExecuteSql(szSql)

            'フラグを設定
            Result = True

        Catch ex As Exception
            ' Failures surface as a new exception prefixed with the method name, with the original
            ' kept as its inner exception.
            Throw New Exception("J07033公集0 " & ex.Message, ex)
        End Try

        Return Result
    End Function

End Class
