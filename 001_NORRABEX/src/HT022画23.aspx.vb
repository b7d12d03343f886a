''' <summary>
''' 別添２－２（３）（変更申請）の入力画面。開く・登録・仕様・戻る・ﾁｪｯｸは HT022画 が行い、ここは計算項目を決める。
''' </summary>
Partial Public Class HT022画23
    Inherits HT022画

    Public Sub New()
        ' Form 3; the list names the 30 controls that Gamen_Keisan writes, in its order.
        g様式 = 3
        g計算項目 = {"H211", "H212", "H213", "H251", "H252", "H253", "H1211", "H1212", "H1213", "H1251", "H1252", _
                     "H1253", "H791", "H792", "H793", "H831", "H832", "H833", "H871", "H872", "H873", "H911", "H912", _
                     "H913", "H951", "H952", "H953", "H991", "H992", "H993"}
    End Sub

    ''' <summary>
    ''' Handles binds this to the Click of ﾁｪｯｸボタン, and the work is done by the inherited
    ''' Data_Check.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()
    End Sub

    ''' <summary>
    ''' 計算項目を入力項目から出す（ZALVANEX の 別添１－２ HT012画53 と同じ式）
    ''' </summary>
    Protected Overrides Sub Gamen_Keisan()
        ' Each group of six works in two steps. H211–H213 add columns 1–3 of rows 18, 19 and 20.
        ' H251–H253 then re-parse that freshly written subtotal and add further rows, so the
        ' subtotal lines must stay above the totals. Example: H182 = 1,000, H192 = 2,000 and H202
        ' = 500 give H212 = "3,500"; adding H242 = 100 gives H252 = "3,600". Empty or non-numeric
        ' input throws FormatException and stops the rest.
        H211.Text = String.Format("{0:###,###,##0}", Decimal.Parse(H181.Text) + Decimal.Parse(H191.Text) + Decimal.Parse(H201.Text))
        H212.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H182.Text) + Decimal.Parse(H192.Text) + Decimal.Parse(H202.Text))
        H213.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H183.Text) + Decimal.Parse(H193.Text) + Decimal.Parse(H203.Text))
        H251.Text = String.Format("{0:###,###,##0}", Decimal.Parse(H211.Text) + Decimal.Parse(H221.Text) + Decimal.Parse(H241.Text))
        ' Column 2 of the total takes only the subtotal and row 24. Column 1 also adds row 22, and
        ' column 3 adds rows 22 and 23, so rows 22 and 23 contribute nothing to column 2.
        H252.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H212.Text) + Decimal.Parse(H242.Text))
        H253.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H213.Text) + Decimal.Parse(H223.Text) + Decimal.Parse(H233.Text) + Decimal.Parse(H243.Text))
        ' The 118x–125x group repeats this shape with the same row offsets.
        H1211.Text = String.Format("{0:###,###,##0}", Decimal.Parse(H1181.Text) + Decimal.Parse(H1191.Text) + Decimal.Parse(H1201.Text))
        H1212.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H1182.Text) + Decimal.Parse(H1192.Text) + Decimal.Parse(H1202.Text))
        H1213.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H1183.Text) + Decimal.Parse(H1193.Text) + Decimal.Parse(H1203.Text))
        H1251.Text = String.Format("{0:###,###,##0}", Decimal.Parse(H1211.Text) + Decimal.Parse(H1221.Text) + Decimal.Parse(H1241.Text))
        H1252.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H1212.Text) + Decimal.Parse(H1242.Text))
        H1253.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H1213.Text) + Decimal.Parse(H1223.Text) + Decimal.Parse(H1233.Text) + Decimal.Parse(H1243.Text))
        ' The groups for rows 76–83, 84–91 and 92–99 follow the same two-step shape. Each pair of
        ' steps reads only its own group's subtotal.
        H791.Text = String.Format("{0:###,###,##0}", Decimal.Parse(H761.Text) + Decimal.Parse(H771.Text) + Decimal.Parse(H781.Text))
        H792.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H762.Text) + Decimal.Parse(H772.Text) + Decimal.Parse(H782.Text))
        H793.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H763.Text) + Decimal.Parse(H773.Text) + Decimal.Parse(H783.Text))
        H831.Text = String.Format("{0:###,###,##0}", Decimal.Parse(H791.Text) + Decimal.Parse(H801.Text) + Decimal.Parse(H821.Text))
        H832.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H792.Text) + Decimal.Parse(H822.Text))
        H833.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H793.Text) + Decimal.Parse(H803.Text) + Decimal.Parse(H813.Text) + Decimal.Parse(H823.Text))
        H871.Text = String.Format("{0:###,###,##0}", Decimal.Parse(H841.Text) + Decimal.Parse(H851.Text) + Decimal.Parse(H861.Text))
        H872.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H842.Text) + Decimal.Parse(H852.Text) + Decimal.Parse(H862.Text))
        H873.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H843.Text) + Decimal.Parse(H853.Text) + Decimal.Parse(H863.Text))
        H911.Text = String.Format("{0:###,###,##0}", Decimal.Parse(H871.Text) + Decimal.Parse(H881.Text) + Decimal.Parse(H901.Text))
        H912.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H872.Text) + Decimal.Parse(H902.Text))
        H913.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H873.Text) + Decimal.Parse(H883.Text) + Decimal.Parse(H893.Text) + Decimal.Parse(H903.Text))
        H951.Text = String.Format("{0:###,###,##0}", Decimal.Parse(H921.Text) + Decimal.Parse(H931.Text) + Decimal.Parse(H941.Text))
        H952.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H922.Text) + Decimal.Parse(H932.Text) + Decimal.Parse(H942.Text))
        H953.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H923.Text) + Decimal.Parse(H933.Text) + Decimal.Parse(H943.Text))
        H991.Text = String.Format("{0:###,###,##0}", Decimal.Parse(H951.Text) + Decimal.Parse(H961.Text) + Decimal.Parse(H981.Text))
        H992.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H952.Text) + Decimal.Parse(H982.Text))
        H993.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H953.Text) + Decimal.Parse(H963.Text) + Decimal.Parse(H973.Text) + Decimal.Parse(H983.Text))
    End Sub

End Class
