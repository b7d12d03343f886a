''' <summary>
''' 計算用の区分。端数処理区分は ClsCommon.Round の区分（第３引数）に渡す。
''' </summary>
Public Class clsKeisan

    ''' <summary>端数処理区分</summary>
    Public Enum enumHasuu
        ''' <summary>切捨て（ClsCommon.RoundDown と同じ値）</summary>
        ROUNDDOWN = ClsCommon.RoundDown
    End Enum

End Class
