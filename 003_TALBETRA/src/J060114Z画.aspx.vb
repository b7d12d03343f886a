''' <summary>
''' 様式６－１（その１－４）続紙の入力（JMENU1/JMENU2 の様060114Z が JISY07011 の DIV 13 の行を作って開く）。
''' 同じ表・同じ項目の続紙（その１－３）J060113Z画 を継ぎ、区分 13・J060114Z更51・計算式 J0601014Z・実績有無表 FLG374 に替える。
''' </summary>
Public Class J060114Z画
    Inherits J060113Z画

    Public Sub New()
        g続紙DIV = 13
        g計算式 = "J0601014Z"
        g有無FLG = "FLG374"
        g様式名 = "様式６－１（その１－４）（続紙）"
    End Sub

    Protected Overrides Sub 続紙更新(ByVal clsKous As ClsKousin)
        clsKous.J060114Z更51(0)
    End Sub

End Class
