''' <summary>
''' 別添１の一括チェックの終了画面（BCHECK の結果 gmenu3）：GSCK1 と同じく、組合の状況F（DIV 'B'）を立てる。
''' </summary>
Public Class HTCK1
    Inherits GSCK1

    Public Sub New()
        区分 = "B"
        gSHCD = 300
    End Sub

End Class
