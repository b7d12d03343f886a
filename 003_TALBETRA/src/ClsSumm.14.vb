' Deletes the rows of JISY0922公 whose NENDO equals the shared gﾈﾝﾄﾞ value, returning True once the
' delete runs and wrapping any failure in an exception named after the function.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic

Partial Public Class ClsSumm
    'JIS2 集計
    '***************************** J07023公集0 ************************************************
    Public Function J07023公集0() As Boolean
        Dim gf_MainForm002 = False
        Dim strSQL As String = ""

        strSQL = "  Delete From JISY0922公 as tb1 "
        ' gﾈﾝﾄﾞ is concatenated inside single quotes, so NENDO is compared as a string literal.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        Try
            db.ExecuteSql(strSQL)

            ' This is set only after ExecuteSql returns, and the Catch always rethrows, so callers
            ' get True or an exception, never False.
            gf_MainForm002 = True

        Catch ex As System.Exception
            ' Prefixes the function name and keeps the original exception as inner.
            Throw New System.Exception("J07023公集0 " & ex.Message, ex)
        End Try

        Return gf_MainForm002
    End Function
    '***************************************************************************************************************

End Class
