''' <summary>
''' 複数保険者の一括チェックの終了画面（JCHECK の結果 gmenu3）：JSCK1 と同じく、チェック完了にすると
''' 選択された保険者（保険者マスタ.SEL = 1）の状況F（DIV 'J'）を立てて gmenu へ戻る。
''' </summary>
Public Class JSCK2
    Inherits JSCK1

    Protected Overrides ReadOnly Property gSEL As Integer
        Get
            Return 1
        End Get
    End Property

End Class
