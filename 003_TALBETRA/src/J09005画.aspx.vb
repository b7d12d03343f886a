''' <summary>
''' 様式第９（その５）の入力画面（JISY10A、市町村 HCD 1～299）。様式９（３）と同じ項目なので J09003画 の表・チェック・更新を替える。
''' </summary>
Public Class J09005画
    Inherits J09003画

    ''' <summary>
    ''' These assignments run after J09003画's constructor, so they replace whatever it set; Range(5,
    ''' 18) yields 5 through 22, giving the eighteen codes EJ09505 to EJ09522.
    ''' </summary>
    Public Sub New()
        表 = "JISY10A"
        区分 = -1
        様式 = "様式９（５）"
        帳票名 = "様式第９（その５）"
        PDF = "J090005"
        FLG = "FLG68"
        ｴﾗｰｺｰﾄﾞ = Enumerable.Range(5, 18).Select(Function(i) "EJ095" & i.ToString("00")).ToArray
    End Sub

    Protected Overrides Sub チェック(ByVal ck As ClsCheck)
        ck.J09005CHK(0)
    End Sub

    Protected Overrides Sub 更新(ByVal ku As ClsKousin)
        ku.J09005更(0)
    End Sub

End Class
