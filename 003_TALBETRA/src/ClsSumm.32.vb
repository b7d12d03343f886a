' Deletes JISY0833公 rows whose NENDO matches gﾈﾝﾄﾞ, returning True when the delete completes and
' rethrowing failures prefixed with the method name.
Option Strict Off
Imports System.Data.SqlClient

Partial Public Class ClsSumm

    Public Function J07036公集0() As Boolean
        'J片付業務基礎 (JIS0836) 
        Dim RtnSts As Boolean = False '// 0(False):ﾃﾞｰﾀなし/ｴﾗｰ 1(True):ﾃﾞｰﾀあり 
        Dim sqlstr As String = ""

        '// 物件建物 
        sqlstr = "  Delete From JISY0833公 as tb1 "
        sqlstr = sqlstr & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "

        Try
            '// 物件建物 
            db.ExecuteSql(sqlstr)
            ' True even if no rows matched, since ExecuteSql's result is ignored.
            RtnSts = True

        Catch ex As Exception
            Throw New Exception("J07036公集0 " + ex.Message, ex)

        End Try
        Return RtnSts
    End Function

End Class
