' Keeps caller-set selection fields and one private ODBC connection, opened by Open and released
' by Close, so Open must precede any database work and Close should follow it. Both methods either
' return True or throw.
Partial Public Class ClsSummGpig
    Public gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Public gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Public gﾈﾝｹﾞﾂ As Date
    Public gﾈﾝﾄﾞ As Date
    Public gdiv As Integer
    Public gmenu As String

    Public gikbn1 As Integer                                        '2021/10/01 記録条件1(未処理、、、）
    Public gikbn2 As Integer                                        '2021/10/01 記録条件2(登録日)
    Public gikbn3 As Integer                                        '2021/10/01 記録条件2(区分)
    Public gskbn1 As String                                         '2021/10/01 最終受信日指定
    Public gskbn2 As String                                         '2021/10/01 最終登録日指定
    Public gskbn3 As String                                         '2021/10/01 最終区分指定

    Private gchkkey As String
    Private cm As New ClsCommon
    Private db As New OdbcDbIf
    ''' <summary>
    ''' Set True only after Connect returns without error, and False only after Disconnect does.
    ''' </summary>
    Private ConFlg As Boolean = False
    Public Function Open() As Boolean
        Dim ret As Boolean = False
        Try
            db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            ConFlg = True
            ret = True
        Catch ex As Exception
            ' The "Open " prefix names the failing step, and the original exception stays as the
            ' inner exception.
            Throw New Exception("Open " & ex.Message, ex)
        End Try
        Return ret
    End Function
    Public Function Close() As Boolean
        Dim ret As Boolean = False
        Try
            db.Disconnect()
            ConFlg = False
            ret = True
        Catch ex As Exception
            ' Same wrapping as Open, so ConFlg stays True when Disconnect fails.
            Throw New Exception("Close " & ex.Message, ex)
        End Try
        Return ret
    End Function

End Class
