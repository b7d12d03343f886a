''' <summary>
''' 別添２－２（２）（変更申請）の入力画面。開く・登録・仕様・戻るは HT022画 が行い、ここは計算項目を決める。
''' </summary>
Partial Public Class HT022画22
    Inherits HT022画

    Public Sub New()
        ' Form 2 of the three sibling pages.
        g様式 = 2
        ' These are the ten controls that Gamen_Keisan writes, in the order it writes them.
        g計算項目 = {"H098", "H118", "H1088", "H1098", "H679", "H699", "H709", "H729", "H739", "H759"}
    End Sub

    ''' <summary>
    ''' 計算項目を入力項目から出す（ZALVANEX の 別添１－２ HT012画52 と同じ式）
    ''' </summary>
    Protected Overrides Sub Gamen_Keisan()
        ' Each line adds seven inputs of one block and reads no other result, so these lines do
        ' not depend on one another's order. An empty or non-numeric operand makes Decimal.Parse
        ' throw, and the later results keep their previous text. Example: inputs 100, 200, 0, 50,
        ' 25, 0 and 5 give "380".
        H098.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H091.Text) + Decimal.Parse(H092.Text) + Decimal.Parse(H094.Text) + Decimal.Parse(H095.Text) + Decimal.Parse(H1061.Text) + Decimal.Parse(H096.Text) + Decimal.Parse(H1062.Text))
        H118.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H111.Text) + Decimal.Parse(H112.Text) + Decimal.Parse(H114.Text) + Decimal.Parse(H115.Text) + Decimal.Parse(H1071.Text) + Decimal.Parse(H116.Text) + Decimal.Parse(H1072.Text))
        ' The 108x and 109x rows add fields 1 to 7 in sequence. The other rows mix two 1xxx fields
        ' in among their own columns.
        H1088.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H1081.Text) + Decimal.Parse(H1082.Text) + Decimal.Parse(H1083.Text) + Decimal.Parse(H1084.Text) + Decimal.Parse(H1085.Text) + Decimal.Parse(H1086.Text) + Decimal.Parse(H1087.Text))
        H1098.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H1091.Text) + Decimal.Parse(H1092.Text) + Decimal.Parse(H1093.Text) + Decimal.Parse(H1094.Text) + Decimal.Parse(H1095.Text) + Decimal.Parse(H1096.Text) + Decimal.Parse(H1097.Text))
        H679.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H674.Text) + Decimal.Parse(H675.Text) + Decimal.Parse(H676.Text) + Decimal.Parse(H677.Text) + Decimal.Parse(H1101.Text) + Decimal.Parse(H678.Text) + Decimal.Parse(H1102.Text))
        H699.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H694.Text) + Decimal.Parse(H695.Text) + Decimal.Parse(H696.Text) + Decimal.Parse(H697.Text) + Decimal.Parse(H1111.Text) + Decimal.Parse(H698.Text) + Decimal.Parse(H1112.Text))
        H709.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H704.Text) + Decimal.Parse(H705.Text) + Decimal.Parse(H706.Text) + Decimal.Parse(H707.Text) + Decimal.Parse(H1121.Text) + Decimal.Parse(H708.Text) + Decimal.Parse(H1122.Text))
        H729.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H724.Text) + Decimal.Parse(H725.Text) + Decimal.Parse(H726.Text) + Decimal.Parse(H727.Text) + Decimal.Parse(H1131.Text) + Decimal.Parse(H728.Text) + Decimal.Parse(H1132.Text))
        H739.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H734.Text) + Decimal.Parse(H735.Text) + Decimal.Parse(H736.Text) + Decimal.Parse(H737.Text) + Decimal.Parse(H1141.Text) + Decimal.Parse(H738.Text) + Decimal.Parse(H1142.Text))
        H759.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H754.Text) + Decimal.Parse(H755.Text) + Decimal.Parse(H756.Text) + Decimal.Parse(H757.Text) + Decimal.Parse(H1151.Text) + Decimal.Parse(H758.Text) + Decimal.Parse(H1152.Text))
    End Sub

End Class
