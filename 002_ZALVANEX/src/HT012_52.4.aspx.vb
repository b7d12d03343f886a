' Fills the page's labels from one joined database row whose columns carry the prefixes tb1 to
' tb5, and records an update-check value for each of those five prefixes in session state. Each
' numeric column is shown with thousands separators, and a database null is shown as "0". The
' caller must open the reader and move it onto a row before calling Gamen_Set, because every field
' is read from the current row. Besides the numbers, the method fills a year label from gﾈﾝｹﾞﾂ and
' two name labels that are looked up by the codes in TCD and HCD.
Imports System.Data.Odbc

Partial Public Class HT012画52
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Rd must already sit on a row. A column name that is missing from the result set makes the
    ''' indexer throw, and the labels assigned before it stay changed. The only way out is Return
    ''' True, so the result never signals failure.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean
        ' The format "###,###,###,##0" groups digits by thousands, and its final 0 keeps a single
        ' digit for zero. So 1234567 shows as "1,234,567", 0 as "0", -4500 as "-4,500", and a
        ' fractional value is rounded to a whole number. IIf evaluates both branches, so
        ' String.Format also runs on a DBNull value, but that result is dropped and "0" is used.
        H091.Text = IIf(IsDBNull(Rd("tb1_H0091")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_H0091")), "0")
        H092.Text = IIf(IsDBNull(Rd("tb1_H0092")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_H0092")), "0")
        H094.Text = IIf(IsDBNull(Rd("tb1_H0094")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_H0094")), "0")
        H095.Text = IIf(IsDBNull(Rd("tb1_H0095")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_H0095")), "0")
        ' tb5 columns are mixed into the tb1 run in the order the labels appear. Every assignment
        ' reads its own column and writes its own label, so reordering these lines changes
        ' nothing.
        H1061.Text = IIf(IsDBNull(Rd("tb5_H1061")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1061")), "0")
        H096.Text = IIf(IsDBNull(Rd("tb1_H0096")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_H0096")), "0")
        H1062.Text = IIf(IsDBNull(Rd("tb5_H1062")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1062")), "0")
        H098.Text = IIf(IsDBNull(Rd("tb1_H0098")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_H0098")), "0")
        H1063.Text = IIf(IsDBNull(Rd("tb5_H1063")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1063")), "0")
        H111.Text = IIf(IsDBNull(Rd("tb1_H0111")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_H0111")), "0")
        H112.Text = IIf(IsDBNull(Rd("tb1_H0112")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_H0112")), "0")
        H114.Text = IIf(IsDBNull(Rd("tb1_H0114")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_H0114")), "0")
        H115.Text = IIf(IsDBNull(Rd("tb1_H0115")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_H0115")), "0")
        H1071.Text = IIf(IsDBNull(Rd("tb5_H1071")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1071")), "0")
        H116.Text = IIf(IsDBNull(Rd("tb1_H0116")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_H0116")), "0")
        H1072.Text = IIf(IsDBNull(Rd("tb5_H1072")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1072")), "0")
        H118.Text = IIf(IsDBNull(Rd("tb1_H0118")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_H0118")), "0")
        H1073.Text = IIf(IsDBNull(Rd("tb5_H1073")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1073")), "0")
        ' The tb5 H108x and H109x columns follow the same null-to-"0" and grouping rule as every
        ' other numeric label.
        H1081.Text = IIf(IsDBNull(Rd("tb5_H1081")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1081")), "0")
        H1082.Text = IIf(IsDBNull(Rd("tb5_H1082")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1082")), "0")
        H1083.Text = IIf(IsDBNull(Rd("tb5_H1083")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1083")), "0")
        H1084.Text = IIf(IsDBNull(Rd("tb5_H1084")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1084")), "0")
        H1085.Text = IIf(IsDBNull(Rd("tb5_H1085")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1085")), "0")
        H1086.Text = IIf(IsDBNull(Rd("tb5_H1086")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1086")), "0")
        H1087.Text = IIf(IsDBNull(Rd("tb5_H1087")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1087")), "0")
        H1088.Text = IIf(IsDBNull(Rd("tb5_H1088")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1088")), "0")
        H1091.Text = IIf(IsDBNull(Rd("tb5_H1091")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1091")), "0")
        H1092.Text = IIf(IsDBNull(Rd("tb5_H1092")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1092")), "0")
        H1093.Text = IIf(IsDBNull(Rd("tb5_H1093")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1093")), "0")
        H1094.Text = IIf(IsDBNull(Rd("tb5_H1094")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1094")), "0")
        H1095.Text = IIf(IsDBNull(Rd("tb5_H1095")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1095")), "0")
        H1096.Text = IIf(IsDBNull(Rd("tb5_H1096")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1096")), "0")
        H1097.Text = IIf(IsDBNull(Rd("tb5_H1097")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1097")), "0")
        H1098.Text = IIf(IsDBNull(Rd("tb5_H1098")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1098")), "0")
        ' From here on, each prefix fills a block of labels of the same shape: 067x or 069x (tb2),
        ' 070x or 072x (tb3), and 073x or 075x (tb4), each with its two 11xx columns placed
        ' between. A new label of this kind needs its column added to the query and a line here
        ' with the same prefix.
        H674.Text = IIf(IsDBNull(Rd("tb2_H0674")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_H0674")), "0")
        H675.Text = IIf(IsDBNull(Rd("tb2_H0675")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_H0675")), "0")
        H676.Text = IIf(IsDBNull(Rd("tb2_H0676")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_H0676")), "0")
        H677.Text = IIf(IsDBNull(Rd("tb2_H0677")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_H0677")), "0")
        H1101.Text = IIf(IsDBNull(Rd("tb2_H1101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_H1101")), "0")
        H678.Text = IIf(IsDBNull(Rd("tb2_H0678")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_H0678")), "0")
        H1102.Text = IIf(IsDBNull(Rd("tb2_H1102")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_H1102")), "0")
        H679.Text = IIf(IsDBNull(Rd("tb2_H0679")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_H0679")), "0")
        H694.Text = IIf(IsDBNull(Rd("tb2_H0694")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_H0694")), "0")
        H695.Text = IIf(IsDBNull(Rd("tb2_H0695")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_H0695")), "0")
        H696.Text = IIf(IsDBNull(Rd("tb2_H0696")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_H0696")), "0")
        H697.Text = IIf(IsDBNull(Rd("tb2_H0697")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_H0697")), "0")
        H1111.Text = IIf(IsDBNull(Rd("tb2_H1111")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_H1111")), "0")
        H698.Text = IIf(IsDBNull(Rd("tb2_H0698")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_H0698")), "0")
        H1112.Text = IIf(IsDBNull(Rd("tb2_H1112")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_H1112")), "0")
        H699.Text = IIf(IsDBNull(Rd("tb2_H0699")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_H0699")), "0")
        ' The tb3 block repeats the tb2 layout with its own column numbers.
        H704.Text = IIf(IsDBNull(Rd("tb3_H0704")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_H0704")), "0")
        H705.Text = IIf(IsDBNull(Rd("tb3_H0705")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_H0705")), "0")
        H706.Text = IIf(IsDBNull(Rd("tb3_H0706")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_H0706")), "0")
        H707.Text = IIf(IsDBNull(Rd("tb3_H0707")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_H0707")), "0")
        H1121.Text = IIf(IsDBNull(Rd("tb3_H1121")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_H1121")), "0")
        H708.Text = IIf(IsDBNull(Rd("tb3_H0708")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_H0708")), "0")
        H1122.Text = IIf(IsDBNull(Rd("tb3_H1122")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_H1122")), "0")
        H709.Text = IIf(IsDBNull(Rd("tb3_H0709")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_H0709")), "0")
        H724.Text = IIf(IsDBNull(Rd("tb3_H0724")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_H0724")), "0")
        H725.Text = IIf(IsDBNull(Rd("tb3_H0725")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_H0725")), "0")
        H726.Text = IIf(IsDBNull(Rd("tb3_H0726")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_H0726")), "0")
        H727.Text = IIf(IsDBNull(Rd("tb3_H0727")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_H0727")), "0")
        H1131.Text = IIf(IsDBNull(Rd("tb3_H1131")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_H1131")), "0")
        H728.Text = IIf(IsDBNull(Rd("tb3_H0728")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_H0728")), "0")
        H1132.Text = IIf(IsDBNull(Rd("tb3_H1132")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_H1132")), "0")
        H729.Text = IIf(IsDBNull(Rd("tb3_H0729")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_H0729")), "0")
        ' The tb4 block also repeats that layout, so matching labels across the three blocks
        ' differ only in the prefix and number range.
        H734.Text = IIf(IsDBNull(Rd("tb4_H0734")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_H0734")), "0")
        H735.Text = IIf(IsDBNull(Rd("tb4_H0735")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_H0735")), "0")
        H736.Text = IIf(IsDBNull(Rd("tb4_H0736")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_H0736")), "0")
        H737.Text = IIf(IsDBNull(Rd("tb4_H0737")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_H0737")), "0")
        H1141.Text = IIf(IsDBNull(Rd("tb4_H1141")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_H1141")), "0")
        H738.Text = IIf(IsDBNull(Rd("tb4_H0738")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_H0738")), "0")
        H1142.Text = IIf(IsDBNull(Rd("tb4_H1142")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_H1142")), "0")
        H739.Text = IIf(IsDBNull(Rd("tb4_H0739")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_H0739")), "0")
        H754.Text = IIf(IsDBNull(Rd("tb4_H0754")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_H0754")), "0")
        H755.Text = IIf(IsDBNull(Rd("tb4_H0755")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_H0755")), "0")
        H756.Text = IIf(IsDBNull(Rd("tb4_H0756")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_H0756")), "0")
        H757.Text = IIf(IsDBNull(Rd("tb4_H0757")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_H0757")), "0")
        H1151.Text = IIf(IsDBNull(Rd("tb4_H1151")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_H1151")), "0")
        H758.Text = IIf(IsDBNull(Rd("tb4_H0758")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_H0758")), "0")
        H1152.Text = IIf(IsDBNull(Rd("tb4_H1152")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_H1152")), "0")
        H759.Text = IIf(IsDBNull(Rd("tb4_H0759")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_H0759")), "0")
        ' The last two numeric labels come from tb5 again. They sit after the tb4 block, not with
        ' the earlier tb5 columns.
        H1161.Text = IIf(IsDBNull(Rd("tb5_H1161")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1161")), "0")
        H1171.Text = IIf(IsDBNull(Rd("tb5_H1171")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1171")), "0")
        ' gﾈﾝｹﾞﾂ is moved back one year with DateAdd and formatted as an eight-digit yyyyMMdd
        ' string before it is passed to cm.GetWareki. "年度" is then appended to the returned text.
        NENDO.Text = cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝｹﾞﾂ).ToString("yyyyMMdd")) & "年度"
        ' The condition is built by joining "TCD=" with the raw text of the TCD control, with no
        ' quotes. The text therefore has to be a form the condition accepts as it stands.
        TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD=" & TCD.Text, "")
        ' The condition uses both codes joined with And. TCD.Text and HCD.Text must already hold
        ' the keys for this row when Gamen_Set runs.
        HNM.Text = cm.Refer("保険者マスタ", "HNM", "TCD=" & TCD.Text & " And HCD=" & HCD.Text, "")

        ' Slot 0 is blanked so that slots 1 to 5 line up with the prefixes tb1 to tb5. gupdchk
        ' therefore needs at least six elements.
        gupdchk(0) = ""
        ' The UPDCHK values are copied as read, with no DBNull test, unlike the numeric labels
        ' above.
        gupdchk(1) = Rd("tb1_UPDCHK")
        gupdchk(2) = Rd("tb2_UPDCHK")
        gupdchk(3) = Rd("tb3_UPDCHK")
        gupdchk(4) = Rd("tb4_UPDCHK")
        gupdchk(5) = Rd("tb5_UPDCHK")

        ' The whole array goes into session state under "UpdChk", so the five values can still be
        ' read on a later request in the same session.
        Session("UpdChk") = gupdchk

        ' True is returned unconditionally once every assignment above has run.
        Return True
    End Function

End Class
