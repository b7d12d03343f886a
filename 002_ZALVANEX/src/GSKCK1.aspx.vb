''' <summary>
''' 県計の一括チェックの終了画面：GSCK1 と同じく、県の行（状況県F の HCD 0）を立てる。
''' </summary>
Public Class GSKCK1
    Inherits GSCK1

    Public Sub New()
        表 = "状況県F"
        gSHCD = 0
        gEHCD = 0
    End Sub

End Class
