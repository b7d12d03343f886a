Partial Public Class ClsSumm

    '1段目
    'JB052集A()    JISY07031（DIV = 00）の第２区分（J2021・J2031・J2004nn/J2041nn・J2215）を集計する
    '（JB52集B の DIV = 00 版。集計の組・書き込み先は JB52集B と同じ）

    Public Function JB52集A() As Boolean
        Return JB52集段("JB52集A", 2, 0)
    End Function

End Class
