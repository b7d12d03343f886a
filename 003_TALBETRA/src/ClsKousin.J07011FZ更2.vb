Partial Public Class ClsKousin

    ''' <summary>
    ''' J07011FZ更2 JISY08F121Z の明細を DIV 15 行ずつの組で合計し、JISY08F122Z の合計欄（J15xx～J45xx・J1311・J2311）を更新する（J07011FZ更1 のあと）
    ''' </summary>
    ''' <returns>正常終了の場合True</returns>
    Public Function J07011FZ更2(ByVal gikbn1 As Integer) As Boolean
        Try
            Return 附表合計更("JISY08F121Z", "JISY08F122Z", 15, 1, 299, gikbn1, , True)
        Catch ex As Exception
            Throw New Exception("J07011FZ更2 " & ex.Message, ex)
        End Try
    End Function

End Class
