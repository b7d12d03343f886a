' Provides the progress file of background work. The worker overwrites it with a single status
' line through TaskWrite while a polling page reads it with TaskRead. Both open the file with
' sharing, so a read during a write does not fail. A missing or locked file reads as "".
Imports System.IO

''' <summary>
''' 共通クラス２：バックグラウンド処理の進行ファイル（TaskWrite / TaskRead）と、ClsCommon の機能。
''' 進行ファイルは１行の状態文字列："M,処理数,全体数"（実行中）"9,メッセージ"（異常）"0,…"（終了）
''' </summary>
Public Class ClsCommon2
    Inherits ClsCommon

    ''' <summary>呼び出し側が開いた DSN（clsPrintJ が書く。ClsCommon の機能は読まず kokuho に接続する）</summary>
    Public gDsn As String = "kokuho"

    ''' <summary>進行ファイルを状態１行で書き換える</summary>
    Public Sub TaskWrite(ByVal status As String, ByVal path As String)
        ' FileMode.Create empties any existing file first, so the file only ever holds the latest
        ' status; the lock serializes writers in this process.
        SyncLock GetType(ClsCommon2)
            Using fs As New FileStream(path, FileMode.Create, FileAccess.Write, FileShare.ReadWrite)
                Using sw As New StreamWriter(fs, Encoding.UTF8)
                    sw.Write(status)
                End Using
            End Using
        End SyncLock
    End Sub

    ''' <summary>進行ファイルの状態。ファイルがない・読めないときは ""</summary>
    Public Function TaskRead(ByVal path As String) As String
        Try
            If path = "" OrElse Not File.Exists(path) Then Return ""
            ' Read access also allows delete, so the file can be removed while it is being read.
            Using fs As New FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite Or FileShare.Delete)
                Using sr As New StreamReader(fs, Encoding.UTF8)
                    Return sr.ReadToEnd()
                End Using
            End Using
        Catch ex As IOException
            ' Only an IOException becomes ""; any other exception still reaches the caller.
            Return ""
        End Try
    End Function

End Class
