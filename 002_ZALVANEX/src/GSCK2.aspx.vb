''' <summary>
''' 複数保険者の一括チェックの終了画面：GSCK1 と同じく、選択された保険者（SEL = 1）の状況F を立てる。
''' </summary>
Public Class GSCK2
    Inherits GSCK1

    Public Sub New()
        gSEL = 1
    End Sub

End Class
