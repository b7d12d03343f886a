''' <summary>
''' 別添２－２（１）（変更申請）の入力画面。開く・登録・仕様・戻る・ﾁｪｯｸは HT022画 が行い、ここは計算項目を決める。
''' </summary>
Partial Public Class HT022画21
    Inherits HT022画

    ''' <summary>
    ''' The implicit base constructor runs before this body, so code in HT022画's constructor still
    ''' sees the base values of these two fields; they take the values below only once this body
    ''' finishes.
    ''' </summary>
    Public Sub New()
        ' The sibling pages HT022画22 and HT022画23 set 2 and 3, so this value tells apart the three
        ' forms that share HT022画.
        g様式 = 1
        ' These are the 60 controls that Gamen_Keisan writes, in the same order as its
        ' assignments. Adding or removing a computed line there means changing this list as well.
        ' Any Hnnn control read below that is not listed here is never written by this page.
        g計算項目 = {"H014", "H304", "H024", "H034", "H1264", "H1274", "H1284", "H1294", "H044", "H051", "H052", "H053", _
                     "H054", "H057", "H074", "H081", "H082", "H083", "H084", "H087", "H1004", "H1014", "H1024", _
                     "H1034", "H1044", "H1051", "H1052", "H1053", "H1054", "H1057", "H314", "H324", "H334", "H364", _
                     "H384", "H391", "H392", "H393", "H394", "H397", "H404", "H414", "H424", "H454", "H474", "H481", _
                     "H482", "H483", "H484", "H487", "H494", "H504", "H514", "H544", "H564", "H571", "H572", "H573", _
                     "H574", "H577"}
    End Sub

    ''' <summary>
    ''' Handles binds this to the Click of the control declared as ﾁｪｯｸボタン. All the work happens in
    ''' the inherited Data_Check.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()
    End Sub

    ''' <summary>
    ''' 計算項目を入力項目から出す（ZALVANEX の 別添１－２ HT012画51 と同じ式）
    ''' </summary>
    Protected Overrides Sub Gamen_Keisan()
        ' Every operand goes through Decimal.Parse, so each input must hold a number: empty or
        ' non-numeric text throws FormatException, and the lines after it are not run. Grouping
        ' commas are accepted, which lets later lines re-read text this method has just written;
        ' for example, H084 reads H014 and H054. The lines therefore stay in dependency order.
        ' Results are shown as whole numbers with commas, so 1234567.6 becomes "1,234,568", and
        ' later totals add that rounded text.
        H014.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H012.Text) - Decimal.Parse(H013.Text) - Decimal.Parse(H017.Text)))
        ' Each …4 field is column 2 of its row less columns 3 and 7. With H302 = 1,000, H303 = 300
        ' and H307 = 200, H304 becomes "500". A negative result keeps its minus sign.
        H304.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H302.Text) - Decimal.Parse(H303.Text) - Decimal.Parse(H307.Text)))
        ' Row 02 has no column 2 here because the first operand is fixed at zero, so H024 is
        ' -(H023 + H027). With H023 = 500 and H027 = 200 it shows "-700". Row 02 is also left out
        ' of H082.
        H024.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(0) - Decimal.Parse(H023.Text) - Decimal.Parse(H027.Text)))
        H034.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H032.Text) - Decimal.Parse(H033.Text) - Decimal.Parse(H037.Text)))
        H1264.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H1262.Text) - Decimal.Parse(H1263.Text) - Decimal.Parse(H1267.Text)))
        H1274.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H1272.Text) - Decimal.Parse(H1273.Text) - Decimal.Parse(H1277.Text)))
        H1284.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H1282.Text) - Decimal.Parse(H1283.Text) - Decimal.Parse(H1287.Text)))
        H1294.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H1292.Text) - Decimal.Parse(H1293.Text) - Decimal.Parse(H1297.Text)))
        H044.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H042.Text) - Decimal.Parse(H043.Text) - Decimal.Parse(H047.Text)))
        ' H051–H057 add column n of rows 03, 126, 127, 128, 129 and 04. H054 takes the …4 results
        ' that were computed just above.
        H051.Text = String.Format("{0:###,###,##0}", (Decimal.Parse(H031.Text) + Decimal.Parse(H1261.Text) + Decimal.Parse(H1271.Text) + Decimal.Parse(H1281.Text) + Decimal.Parse(H1291.Text) + Decimal.Parse(H041.Text)))
        H052.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H032.Text) + Decimal.Parse(H1262.Text) + Decimal.Parse(H1272.Text) + Decimal.Parse(H1282.Text) + Decimal.Parse(H1292.Text) + Decimal.Parse(H042.Text)))
        H053.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H033.Text) + Decimal.Parse(H1263.Text) + Decimal.Parse(H1273.Text) + Decimal.Parse(H1283.Text) + Decimal.Parse(H1293.Text) + Decimal.Parse(H043.Text)))
        H054.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H034.Text) + Decimal.Parse(H1264.Text) + Decimal.Parse(H1274.Text) + Decimal.Parse(H1284.Text) + Decimal.Parse(H1294.Text) + Decimal.Parse(H044.Text)))
        H057.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H037.Text) + Decimal.Parse(H1267.Text) + Decimal.Parse(H1277.Text) + Decimal.Parse(H1287.Text) + Decimal.Parse(H1297.Text) + Decimal.Parse(H047.Text)))
        H074.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H072.Text) - Decimal.Parse(H073.Text) - Decimal.Parse(H077.Text)))
        ' The grand totals add column n of rows 01, 02, 05 and 07. Row 05 is itself the subtotal
        ' above, so the six rows it covers are counted once, through H051–H057.
        H081.Text = String.Format("{0:###,###,##0}", (Decimal.Parse(H011.Text) + Decimal.Parse(H021.Text) + Decimal.Parse(H051.Text) + Decimal.Parse(H071.Text)))
        H082.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H012.Text) + Decimal.Parse(H052.Text) + Decimal.Parse(H072.Text)))
        H083.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H013.Text) + Decimal.Parse(H023.Text) + Decimal.Parse(H053.Text) + Decimal.Parse(H073.Text)))
        ' Each …4 is column 2 less columns 3 and 7, so before rounding H084 equals H082 − H083 −
        ' H087. With fractional inputs the two can differ by the rounding of the parts.
        H084.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H014.Text) + Decimal.Parse(H024.Text) + Decimal.Parse(H054.Text) + Decimal.Parse(H074.Text)))
        H087.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H017.Text) + Decimal.Parse(H027.Text) + Decimal.Parse(H057.Text) + Decimal.Parse(H077.Text)))
        ' The 100x block repeats this shape, except that H1051–H1057 add rows 100, 102, 103 and
        ' 104 directly. H1024 starts from zero, and row 102 is absent from H1052.
        H1004.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H1002.Text) - Decimal.Parse(H1003.Text) - Decimal.Parse(H1007.Text)))
        H1014.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H1012.Text) - Decimal.Parse(H1013.Text) - Decimal.Parse(H1017.Text)))
        H1024.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(0) - Decimal.Parse(H1023.Text) - Decimal.Parse(H1027.Text)))
        H1034.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H1032.Text) - Decimal.Parse(H1033.Text) - Decimal.Parse(H1037.Text)))
        H1044.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H1042.Text) - Decimal.Parse(H1043.Text) - Decimal.Parse(H1047.Text)))
        H1051.Text = String.Format("{0:###,###,##0}", (Decimal.Parse(H1001.Text) + Decimal.Parse(H1021.Text) + Decimal.Parse(H1031.Text) + Decimal.Parse(H1041.Text)))
        H1052.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H1002.Text) + Decimal.Parse(H1032.Text) + Decimal.Parse(H1042.Text)))
        H1053.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H1003.Text) + Decimal.Parse(H1023.Text) + Decimal.Parse(H1033.Text) + Decimal.Parse(H1043.Text)))
        H1054.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H1004.Text) + Decimal.Parse(H1024.Text) + Decimal.Parse(H1034.Text) + Decimal.Parse(H1044.Text)))
        H1057.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H1007.Text) + Decimal.Parse(H1027.Text) + Decimal.Parse(H1037.Text) + Decimal.Parse(H1047.Text)))
        ' In the 31x–39x block, H391–H397 total rows 31, 33, 36 and 38. Row 33 starts from zero in
        ' H334 and is absent from H392.
        H314.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H312.Text) - Decimal.Parse(H313.Text) - Decimal.Parse(H317.Text)))
        H324.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H322.Text) - Decimal.Parse(H323.Text) - Decimal.Parse(H327.Text)))
        H334.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(0) - Decimal.Parse(H333.Text) - Decimal.Parse(H337.Text)))
        H364.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H362.Text) - Decimal.Parse(H363.Text) - Decimal.Parse(H367.Text)))
        H384.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H382.Text) - Decimal.Parse(H383.Text) - Decimal.Parse(H387.Text)))
        H391.Text = String.Format("{0:###,###,##0}", (Decimal.Parse(H311.Text) + Decimal.Parse(H331.Text) + Decimal.Parse(H361.Text) + Decimal.Parse(H381.Text)))
        H392.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H312.Text) + Decimal.Parse(H362.Text) + Decimal.Parse(H382.Text)))
        H393.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H313.Text) + Decimal.Parse(H333.Text) + Decimal.Parse(H363.Text) + Decimal.Parse(H383.Text)))
        H394.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H314.Text) + Decimal.Parse(H334.Text) + Decimal.Parse(H364.Text) + Decimal.Parse(H384.Text)))
        H397.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H317.Text) + Decimal.Parse(H337.Text) + Decimal.Parse(H367.Text) + Decimal.Parse(H387.Text)))
        ' The 40x–48x block has the same shape: H481–H487 total rows 40, 42, 45 and 47, and row 42
        ' starts from zero.
        H404.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H402.Text) - Decimal.Parse(H403.Text) - Decimal.Parse(H407.Text)))
        H414.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H412.Text) - Decimal.Parse(H413.Text) - Decimal.Parse(H417.Text)))
        H424.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(0) - Decimal.Parse(H423.Text) - Decimal.Parse(H427.Text)))
        H454.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H452.Text) - Decimal.Parse(H453.Text) - Decimal.Parse(H457.Text)))
        H474.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H472.Text) - Decimal.Parse(H473.Text) - Decimal.Parse(H477.Text)))
        H481.Text = String.Format("{0:###,###,##0}", (Decimal.Parse(H401.Text) + Decimal.Parse(H421.Text) + Decimal.Parse(H451.Text) + Decimal.Parse(H471.Text)))
        H482.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H402.Text) + Decimal.Parse(H452.Text) + Decimal.Parse(H472.Text)))
        H483.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H403.Text) + Decimal.Parse(H423.Text) + Decimal.Parse(H453.Text) + Decimal.Parse(H473.Text)))
        H484.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H404.Text) + Decimal.Parse(H424.Text) + Decimal.Parse(H454.Text) + Decimal.Parse(H474.Text)))
        H487.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H407.Text) + Decimal.Parse(H427.Text) + Decimal.Parse(H457.Text) + Decimal.Parse(H477.Text)))
        ' In the 49x–57x block, H571–H577 total rows 49, 51, 54 and 56. Row 51 starts from zero in
        ' H514 and is absent from H572.
        H494.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H492.Text) - Decimal.Parse(H493.Text) - Decimal.Parse(H497.Text)))
        H504.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H502.Text) - Decimal.Parse(H503.Text) - Decimal.Parse(H507.Text)))
        H514.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(0) - Decimal.Parse(H513.Text) - Decimal.Parse(H517.Text)))
        H544.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H542.Text) - Decimal.Parse(H543.Text) - Decimal.Parse(H547.Text)))
        H564.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H562.Text) - Decimal.Parse(H563.Text) - Decimal.Parse(H567.Text)))
        H571.Text = String.Format("{0:###,###,##0}", (Decimal.Parse(H491.Text) + Decimal.Parse(H511.Text) + Decimal.Parse(H541.Text) + Decimal.Parse(H561.Text)))
        H572.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H492.Text) + Decimal.Parse(H542.Text) + Decimal.Parse(H562.Text)))
        H573.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H493.Text) + Decimal.Parse(H513.Text) + Decimal.Parse(H543.Text) + Decimal.Parse(H563.Text)))
        H574.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H494.Text) + Decimal.Parse(H514.Text) + Decimal.Parse(H544.Text) + Decimal.Parse(H564.Text)))
        H577.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H497.Text) + Decimal.Parse(H517.Text) + Decimal.Parse(H547.Text) + Decimal.Parse(H567.Text)))
    End Sub

End Class
