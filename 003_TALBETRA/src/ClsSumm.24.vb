' Deletes every JISY08A公 row whose NENDO matches gﾈﾝﾄﾞ, returning True once the delete succeeds.
Imports System.Data.SqlClient
Imports System.IO.File
Imports iTextSharp.text.pdf
Imports iTextSharp.text

Partial Public Class ClsSumm

    Function J07032公集0() As Boolean

        Dim sSQL As String

        J07032公集0 = False '2008.05.02

        sSQL = "  Delete From JISY08A公 as tb1 " : sSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        ' A failed delete is rethrown with the method name prefixed, so callers get an exception
        ' rather than a False result.
        Try
            db.ExecuteSql(sSQL)
            J07032公集0 = True '2008.05.02
        Catch Ex As Exception : Throw New Exception("J07032公集0 " & Ex.Message, Ex)
        End Try
    End Function

End Class
