''' <summary>
''' 様式第９－２（その１）の入力画面（JISY102 の DIV 0、組合 HCD 300～887）。J09011画 にならい、様式９（３）と同じ形なので
''' J09003画 を継承する。J0611・J0621・J0633 は入力、ほかは J09021更 が計算する。
''' </summary>
Public Class J09021画
    Inherits J09003画

    ''' <summary>
    ''' Range(3, 18) gives EJ92103 through EJ92120. 項目 is extended, not replaced: five fields are
    ''' appended to the inherited list, and only three of them also appear in 入力項目.
    ''' </summary>
    Public Sub New()
        表 = "JISY102"
        区分 = 0
        下限 = 300
        上限 = 887
        様式 = "様式９－２（１）"
        帳票名 = "様式第９－２（その１）"
        PDF = "J090201"
        FLG = "FLG30"
        項目 = 項目.Concat({"J0611", "J0621", "J0631", "J0632", "J0633"}).ToArray
        入力項目 = {"J0611", "J0621", "J0633"}
        ｴﾗｰｺｰﾄﾞ = Enumerable.Range(3, 18).Select(Function(i) "EJ921" & i.ToString("00")).ToArray
        ﾁｪｯｸ件数 = 20
    End Sub

    Protected Overrides Sub チェック(ByVal ck As ClsCheck)
        ck.J09021CHK(0)
    End Sub

    Protected Overrides Sub 更新(ByVal ku As ClsKousin)
        ku.J09021更(0)
    End Sub

End Class
