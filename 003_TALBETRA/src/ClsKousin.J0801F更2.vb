Partial Public Class ClsKousin

    ''' <summary>
    ''' J0801F更2 JISY09F11 の明細を DIV 15 行ずつの組で合計し、JISY09F12 の合計欄（J15xx～J45xx）を更新する（J0801F更1 のあと）
    ''' </summary>
    ''' <returns>正常終了の場合True</returns>
    Public Function J0801F更2(ByVal gikbn1 As Integer) As Boolean
        Try
            Return 附表合計更("JISY09F11", "JISY09F12", 15, 300, 887, gikbn1)
        Catch ex As Exception
            Throw New Exception("J0801F更2 " & ex.Message, ex)
        End Try
    End Function

End Class
