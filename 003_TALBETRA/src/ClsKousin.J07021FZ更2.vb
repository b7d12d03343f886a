Partial Public Class ClsKousin

    ''' <summary>
    ''' J07021FZ更2 JISY08F21F の明細を DIV 15 行ずつの組で合計し、JISY08F22F の合計欄（J15xx～J45xx）を更新する（J07021FZ更1 のあと）
    ''' </summary>
    ''' <returns>正常終了の場合True</returns>
    Public Function J07021FZ更2(ByVal gikbn1 As Integer) As Boolean
        Try
            Return 附表合計更("JISY08F21F", "JISY08F22F", 15, 1, 887, gikbn1)
        Catch ex As Exception
            Throw New Exception("J07021FZ更2 " & ex.Message, ex)
        End Try
    End Function

End Class
