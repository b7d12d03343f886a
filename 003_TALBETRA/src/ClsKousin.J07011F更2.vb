Partial Public Class ClsKousin

    ''' <summary>
    ''' J07011F更2 JISY08F121 の明細を DIV 15 行ずつの組で合計し、JISY08F122 の合計欄（J15xx～J45xx・J1311・J2311）を更新する（J07011F更1 のあと）
    ''' </summary>
    ''' <returns>正常終了の場合True</returns>
    Public Function J07011F更2(ByVal gikbn1 As Integer) As Boolean
        Try
            Return 附表合計更("JISY08F121", "JISY08F122", 15, 1, 887, gikbn1, , True)
        Catch ex As Exception
            Throw New Exception("J07011F更2 " & ex.Message, ex)
        End Try
    End Function

End Class
