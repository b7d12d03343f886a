''' <summary>
''' 進行状況確認（B2MENU71）：進行状況BH と同じ帳票を 別添２（実績報告）の状況F（DIV 'S'）で出す。
''' </summary>
Public Class 進行状況BJ
    Inherits 進行状況BH

    Public Sub New()
        gDIV = "S"
        gReport = "進行状況BJ"
    End Sub

End Class
