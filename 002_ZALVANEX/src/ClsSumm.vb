' Manages one ODBC connection through the OdbcDbIf instance built in the constructor. Open
' connects it and Close disconnects and disposes it, with ConFlg tracking the state in between.
Imports System.Data.OleDb
Imports System.Data.Odbc

Partial Public Class ClsSumm

    Public gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Public gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Public gﾈﾝｹﾞﾂ As Date
    Public gﾈﾝﾄﾞ As Date
    Public gdiv As Integer

    Private gchkkey As String

    Private cm As New ClsCommon

    Private db As OdbcDbIf

    ''' <summary>
    ''' Becomes True only after Connect returns without error, and returns to False only after both
    ''' Disconnect and Dispose succeed.
    ''' </summary>
    Private ConFlg As Boolean = False

    Public Sub New()
        db = New OdbcDbIf
    End Sub

    ''' <summary>
    ''' DB接続
    ''' </summary>
    ''' <returns></returns>
    Public Function Open() As Boolean

        Const METHOD_NAME As String = "Open"
        Open = False

        Try
            db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            ConFlg = True

            Open = True

        Catch ex As Exception
            ' Errors are rethrown with the method name prefixed and the original kept as the inner
            ' exception, so Open never actually returns False.
            Throw New Exception(METHOD_NAME & " " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' DB切断
    ''' </summary>
    ''' <returns></returns>
    Public Function Close() As Boolean

        Const METHOD_NAME As String = "Close"
        Close = False

        Try

            db.Disconnect()
            ' If Disconnect throws, this Dispose call is skipped and ConFlg stays True.
            db.Dispose()

            ConFlg = False

            Close = True

        Catch ex As Exception
            Throw New Exception(METHOD_NAME & " " & ex.Message, ex)
        End Try

    End Function

End Class
