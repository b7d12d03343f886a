Partial Public Class ClsKousin

    ''' <summary>
    ''' J070112F更2 JISY08KF711（KBN = g区分 の行） の明細を DIV 15 行ずつの組で合計し、JISY08KF712 の合計欄（J15xx～J45xx）を更新する（J070112F更1 のあと）
    ''' </summary>
    ''' <returns>正常終了の場合True</returns>
    Public Function J070112F更2(ByVal gikbn1 As Integer, ByVal g区分 As String) As Boolean
        Try
            Return 附表合計更("JISY08KF711", "JISY08KF712", 15, 300, 887, gikbn1, g区分)
        Catch ex As Exception
            Throw New Exception("J070112F更2 " & ex.Message, ex)
        End Try
    End Function

End Class
