' Deletes all JISY082公 rows whose NENDO matches gﾈﾝﾄﾞ, returning True on success.
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Partial Public Class ClsSumm

    Public Function J07015公集0() As Boolean
        Dim m_Err As Boolean = False
        Dim strSQL As String = ""

        strSQL = "  Delete From JISY082公 as tb1 "
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "

        Try
            db.ExecuteSql(strSQL)
            m_Err = True
        Catch ex As System.Exception
            ' Rethrows with the method name prefixed, so the function either returns True or
            ' throws, never returning False.
            Throw New System.Exception("J07015公集0 " & ex.Message, ex)
        End Try

        Return m_Err
    End Function


End Class
