''' <summary>
''' 共通モジュール：画面から修飾なしで（または TALBETRA.cm.～ で）呼ぶ共通機能。
''' 中身は ClsCommon の同名メンバに渡す（画面のフィールド cm As ClsCommon と同じ動き）。
''' </summary>
Public Module cm

    ''' <summary>
    ''' One ClsCommon instance is created for the module and shared by every caller and every
    ''' request, so any state it keeps is shared as well.
    ''' </summary>
    Private ReadOnly com As New ClsCommon

    ''' <summary>SQL の文字列定数に入れる値の ' を '' にする（ClsCommon.SanitizeSQL）</summary>
    Public Function SanitizeSQL(ByVal s As String) As String
        Return com.SanitizeSQL(s)
    End Function

    ''' <summary>アプリケーションログに１行追記する（ClsCommon.LogWrite）</summary>
    Public Sub LogWrite(ByVal msg As String)
        com.LogWrite(msg)
    End Sub

    ''' <summary>エラーログの書式（ClsCommon.ErrorLogMessageFormat）</summary>
    Public ReadOnly Property ErrorLogMessageFormat As String
        Get
            Return com.ErrorLogMessageFormat
        End Get
    End Property

    ''' <summary>log情報 に操作の記録を入れる（ClsCommon.Log_Put）</summary>
    Public Sub Log_Put(ByVal pId As String, ByVal pNendo As String, ByVal pTuki As String, ByVal pHnm As String, ByVal pGyomu As String, ByVal pExp As String, Optional ByVal pDel As String = "")
        ' When pDel is omitted it is passed on as "".
        com.Log_Put(pId, pNendo, pTuki, pHnm, pGyomu, pExp, pDel)
    End Sub

    ''' <summary>表の先頭行の値（数値）。行がなければ 0（ClsCommon.Refer2）</summary>
    Public Function Refer2(ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "", Optional ByVal pDsn As String = "") As Decimal
        Return com.Refer2(pTable, pItem, pCond, pDsn)
    End Function

End Module

''' <summary>
''' 共通モジュール２：バックグラウンド処理（JCHECK・実行中）が修飾なしで呼ぶ進行ファイルの書込み（ClsCommon2 に渡す）。
''' </summary>
Public Module cm2

    ''' <summary>
    ''' As with com, one ClsCommon2 instance serves every caller of TaskWrite.
    ''' </summary>
    Private ReadOnly com2 As New ClsCommon2

    ''' <summary>進行ファイルを状態１行で書き換える（ClsCommon2.TaskWrite）</summary>
    Public Sub TaskWrite(ByVal status As String, ByVal path As String)
        com2.TaskWrite(status, path)
    End Sub

End Module
