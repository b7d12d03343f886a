Partial Public Class ClsKousin

    ''' <summary>
    ''' J08021F更2 JISY09F21 の明細を DIV 15 行ずつの組で合計し、JISY09F22 の合計欄（J15xx～J45xx）を更新する（J08021F更1 のあと）
    ''' </summary>
    ''' <returns>正常終了の場合True</returns>
    Public Function J08021F更2(ByVal gikbn1 As Integer) As Boolean
        Try
            Return 附表合計更("JISY09F21", "JISY09F22", 15, 300, 887, gikbn1)
        Catch ex As Exception
            Throw New Exception("J08021F更2 " & ex.Message, ex)
        End Try
    End Function

End Class
