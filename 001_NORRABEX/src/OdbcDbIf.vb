''' <summary>
''' ODBC 接続クラス：OdbcDbIf2 の機能に、ログインＤＢ(klkyo)への接続と Connect2 を加えたもの。
''' 呼び出し側は OdbcDbIf と OdbcDbIf2 を実行時に選ぶので、同じメンバで呼べる。
''' </summary>
Public Class OdbcDbIf
    Inherits OdbcDbIf2

    ''' <summary>
    ''' ログインＤＢ（既定 DSN klkyo）に接続する
    ''' </summary>
    Public Sub ConnectKyo(Optional ByVal dsn As String = "klkyo", _
                          Optional ByVal uid As String = "kokuho", _
                          Optional ByVal pas As String = "kokuho", _
                          Optional ByVal ctm As Integer = -1)
        Connect(dsn, uid, pas, ctm)
    End Sub

    ''' <summary>
    ''' Connect と同じ（印刷クラスが Session("DSN") の接続に使う）
    ''' </summary>
    Public Sub Connect2(ByVal dsn As String, ByVal uid As String, ByVal pas As String, ByVal ctm As Integer)
        Connect(dsn, uid, pas, ctm)
    End Sub

    ''' <summary>
    ''' New OdbcDbIf.OdbcDbIf と書く呼び出し元のための別名
    ''' </summary>
    Public Class OdbcDbIf
        Inherits OdbcDbIf2
    End Class

End Class
