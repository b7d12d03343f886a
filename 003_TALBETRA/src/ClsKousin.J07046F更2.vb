Partial Public Class ClsKousin

    ''' <summary>
    ''' J07046F更2 JISY08F41B の明細を DIV 9 行ずつの組で合計し、JISY08F42B の合計欄（J15xx～J45xx）を更新する（J07046F更1 のあと）
    ''' </summary>
    ''' <returns>正常終了の場合True</returns>
    Public Function J07046F更2(ByVal gikbn1 As Integer) As Boolean
        Try
            Return 附表合計更("JISY08F41B", "JISY08F42B", 9, 1, 299, gikbn1)
        Catch ex As Exception
            Throw New Exception("J07046F更2 " & ex.Message, ex)
        End Try
    End Function

End Class
