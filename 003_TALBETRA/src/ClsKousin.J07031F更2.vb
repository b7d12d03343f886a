Partial Public Class ClsKousin

    ''' <summary>
    ''' J07031F更2 JISY08F31 の明細を DIV 9 行ずつの組で合計し、JISY08F32 の合計欄（J15xx～J45xx）を更新する（J07031F更1 のあと）
    ''' </summary>
    ''' <returns>正常終了の場合True</returns>
    Public Function J07031F更2(ByVal gikbn1 As Integer) As Boolean
        Try
            Return 附表合計更("JISY08F31", "JISY08F32", 9, 1, 887, gikbn1)
        Catch ex As Exception
            Throw New Exception("J07031F更2 " & ex.Message, ex)
        End Try
    End Function

End Class
