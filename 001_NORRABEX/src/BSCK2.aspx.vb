''' <summary>
''' 複数保険者の一括チェックの終了画面：BSCK1 と同じく、選択された保険者（SEL = 1）のﾁｪｯｸF を立てる。
''' </summary>
Public Class BSCK2
    Inherits BSCK1

    Protected Overrides ReadOnly Property gSEL As Integer
        Get
            Return 1
        End Get
    End Property

End Class
