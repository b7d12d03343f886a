' Fills the statistics registration input page from one database row and keeps that row's
' update-check value for later requests. Gamen_Set reads the tb1_ columns from a reader the caller
' has already advanced. It formats whole-number counts with digit grouping and rates with eight
' decimals, and puts "0" in any box whose column is NULL. After all the boxes are filled, it
' clears slot 0 of gupdchk, copies the update-check column into slot 1 and stores the array under
' the "UpdChk" session key. The session then holds the value that matches the figures just shown.
' Option Explicit On makes every variable used here need a declaration.
Option Explicit On

Imports System.Data.Odbc

Partial Public Class J090112画
    Inherits System.Web.UI.Page

    '********************************************************************************************************************************
    '*　関連処理名　　：統計資料登録処理
    '*
    '*　処理名　　　　：入力画面設定処理()
    '*
    '*　機能　　　　　：入力画面の項目に対しデータベースから取得したデータをセットする。
    '*
    '*　パラメータ説明：Rd:               データリーダー
    '*
    '*　戻り値　　　　：True=正常終了、False=異常終了
    '*
    '********************************************************************************************************************************
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean
        ' Precondition: Rd must already be positioned on a row by Read. Every name passed to
        ' Rd.Item must be among the selected columns, or OdbcDataReader throws and the remaining
        ' controls stay unfilled. Each control takes the column of the same name with the tb1_
        ' prefix added.
        J0111.Text = IIf(IsDBNull(Rd.Item("tb1_J0111")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0111")), "0")
        ' The count pattern groups digits in threes and shows no decimals, rounding halves away
        ' from zero. For example, 1234567 gives "1,234,567", 12.5 gives "13", -1500 gives "-1,500"
        ' and 0 gives "0". The group separator comes from the current culture, because no format
        ' provider is passed.
        J0112.Text = IIf(IsDBNull(Rd.Item("tb1_J0112")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0112")), "0")
        ' IIf is an ordinary function, so both of its arguments are evaluated before the test.
        ' String.Format therefore also runs for a NULL column. Formatting DBNull gives an empty
        ' string, which is then dropped in favour of "0".
        J0113.Text = IIf(IsDBNull(Rd.Item("tb1_J0113")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0113")), "0")
        ' Rd.Item is looked up by name twice on each line, once for the NULL test and once for the
        ' value. Renaming a column means changing both strings and the matching control name
        ' together.
        J0114.Text = IIf(IsDBNull(Rd.Item("tb1_J0114")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0114")), "0")

        ' For counts, a NULL column and a stored zero both display "0", so these boxes cannot show
        ' the difference that the rate boxes do.
        J0121.Text = IIf(IsDBNull(Rd.Item("tb1_J0121")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0121")), "0")
        ' IIf returns Object. Assigning it to Text relies on implicit conversion from Object to
        ' String, which Option Strict On would reject.
        J0122.Text = IIf(IsDBNull(Rd.Item("tb1_J0122")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0122")), "0")
        J0123.Text = IIf(IsDBNull(Rd.Item("tb1_J0123")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0123")), "0")
        J0124.Text = IIf(IsDBNull(Rd.Item("tb1_J0124")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0124")), "0")

        ' The custom pattern applies only when the driver returns a numeric value such as Decimal,
        ' Integer or Double. A column returned as a String ignores the pattern and is shown as
        ' stored.
        J0131.Text = IIf(IsDBNull(Rd.Item("tb1_J0131")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0131")), "0")
        J0132.Text = IIf(IsDBNull(Rd.Item("tb1_J0132")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0132")), "0")
        J0133.Text = IIf(IsDBNull(Rd.Item("tb1_J0133")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0133")), "0")
        ' Values longer than the grouping written in the pattern still print in full, because
        ' surplus integer digits are always emitted. For example, 12345678901 gives
        ' "12,345,678,901".
        J0134.Text = IIf(IsDBNull(Rd.Item("tb1_J0134")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0134")), "0")

        ' Codes whose third digit is 4 (J0141 to J0144 here) use the rate pattern. It has no
        ' grouping and exactly eight decimals, rounded. For example, 0.5 gives "0.50000000",
        ' 0.123456789 gives "0.12345679" and 1234.5 gives "1234.50000000". A NULL rate shows "0",
        ' but a stored zero shows "0.00000000", so the two look different on screen.
        J0141.Text = IIf(IsDBNull(Rd.Item("tb1_J0141")) = False, String.Format("{0:###0.00000000}", Rd.Item("tb1_J0141")), "0")
        ' The "###0" integer part forces at least one leading digit, so 0.25 prints "0.25000000"
        ' rather than ".25000000". A negative rate keeps its sign, so -0.25 gives "-0.25000000".
        J0142.Text = IIf(IsDBNull(Rd.Item("tb1_J0142")) = False, String.Format("{0:###0.00000000}", Rd.Item("tb1_J0142")), "0")
        J0143.Text = IIf(IsDBNull(Rd.Item("tb1_J0143")) = False, String.Format("{0:###0.00000000}", Rd.Item("tb1_J0143")), "0")
        ' The eight decimals come from the eight zeros in the pattern, so a whole value such as 1
        ' shows as "1.00000000". A rate returned as an integer type is padded the same way.
        J0144.Text = IIf(IsDBNull(Rd.Item("tb1_J0144")) = False, String.Format("{0:###0.00000000}", Rd.Item("tb1_J0144")), "0")

        ' Codes ending in the fifth group use the count pattern again, so J0151 to J0154 behave
        ' like J0111 to J0114, including the "0" shown for NULL.
        J0151.Text = IIf(IsDBNull(Rd.Item("tb1_J0151")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0151")), "0")
        J0152.Text = IIf(IsDBNull(Rd.Item("tb1_J0152")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0152")), "0")
        J0153.Text = IIf(IsDBNull(Rd.Item("tb1_J0153")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0153")), "0")
        ' If any Rd.Item call throws, the boxes already assigned keep their new text, later boxes
        ' keep whatever they held before, and the session value is not refreshed.
        J0154.Text = IIf(IsDBNull(Rd.Item("tb1_J0154")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0154")), "0")

        ' Blocks J01 to J05 repeat the same layout. Codes whose third digit is 1, 2, 3 or 5 are
        ' counts, and those whose third digit is 4 are rates. A field added to a block must use
        ' the pattern for its code, or a rate formatted as a count would be rounded to a whole
        ' number.
        J0211.Text = IIf(IsDBNull(Rd.Item("tb1_J0211")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0211")), "0")
        ' The J02 block reads the same per-code columns with only the block digit changed. A
        ' column that is absent for one block alone fails at the first line that names it.
        J0212.Text = IIf(IsDBNull(Rd.Item("tb1_J0212")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0212")), "0")
        J0213.Text = IIf(IsDBNull(Rd.Item("tb1_J0213")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0213")), "0")
        J0214.Text = IIf(IsDBNull(Rd.Item("tb1_J0214")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0214")), "0")

        J0221.Text = IIf(IsDBNull(Rd.Item("tb1_J0221")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0221")), "0")
        J0222.Text = IIf(IsDBNull(Rd.Item("tb1_J0222")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0222")), "0")
        J0223.Text = IIf(IsDBNull(Rd.Item("tb1_J0223")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0223")), "0")
        J0224.Text = IIf(IsDBNull(Rd.Item("tb1_J0224")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0224")), "0")

        J0231.Text = IIf(IsDBNull(Rd.Item("tb1_J0231")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0231")), "0")
        J0232.Text = IIf(IsDBNull(Rd.Item("tb1_J0232")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0232")), "0")
        J0233.Text = IIf(IsDBNull(Rd.Item("tb1_J0233")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0233")), "0")
        J0234.Text = IIf(IsDBNull(Rd.Item("tb1_J0234")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0234")), "0")

        ' The J02 rates use the eight-decimal pattern. For example, 0.0833333333 gives
        ' "0.08333333", and 2 gives "2.00000000".
        J0241.Text = IIf(IsDBNull(Rd.Item("tb1_J0241")) = False, String.Format("{0:###0.00000000}", Rd.Item("tb1_J0241")), "0")
        J0242.Text = IIf(IsDBNull(Rd.Item("tb1_J0242")) = False, String.Format("{0:###0.00000000}", Rd.Item("tb1_J0242")), "0")
        J0243.Text = IIf(IsDBNull(Rd.Item("tb1_J0243")) = False, String.Format("{0:###0.00000000}", Rd.Item("tb1_J0243")), "0")
        J0244.Text = IIf(IsDBNull(Rd.Item("tb1_J0244")) = False, String.Format("{0:###0.00000000}", Rd.Item("tb1_J0244")), "0")

        ' These are J02 counts, formatted exactly like J0151 to J0154.
        J0251.Text = IIf(IsDBNull(Rd.Item("tb1_J0251")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0251")), "0")
        J0252.Text = IIf(IsDBNull(Rd.Item("tb1_J0252")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0252")), "0")
        J0253.Text = IIf(IsDBNull(Rd.Item("tb1_J0253")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0253")), "0")
        J0254.Text = IIf(IsDBNull(Rd.Item("tb1_J0254")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0254")), "0")

        ' The J03 block starts here with the same count and rate split. Each block has five groups
        ' of four boxes, and only the fourth group takes the rate pattern.
        J0311.Text = IIf(IsDBNull(Rd.Item("tb1_J0311")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0311")), "0")
        J0312.Text = IIf(IsDBNull(Rd.Item("tb1_J0312")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0312")), "0")
        J0313.Text = IIf(IsDBNull(Rd.Item("tb1_J0313")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0313")), "0")
        J0314.Text = IIf(IsDBNull(Rd.Item("tb1_J0314")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0314")), "0")

        J0321.Text = IIf(IsDBNull(Rd.Item("tb1_J0321")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0321")), "0")
        J0322.Text = IIf(IsDBNull(Rd.Item("tb1_J0322")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0322")), "0")
        J0323.Text = IIf(IsDBNull(Rd.Item("tb1_J0323")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0323")), "0")
        J0324.Text = IIf(IsDBNull(Rd.Item("tb1_J0324")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0324")), "0")

        J0331.Text = IIf(IsDBNull(Rd.Item("tb1_J0331")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0331")), "0")
        J0332.Text = IIf(IsDBNull(Rd.Item("tb1_J0332")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0332")), "0")
        J0333.Text = IIf(IsDBNull(Rd.Item("tb1_J0333")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0333")), "0")
        J0334.Text = IIf(IsDBNull(Rd.Item("tb1_J0334")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0334")), "0")

        ' The J03 rates are rounded at the eighth decimal. For example, 3.14159265358 gives
        ' "3.14159265".
        J0341.Text = IIf(IsDBNull(Rd.Item("tb1_J0341")) = False, String.Format("{0:###0.00000000}", Rd.Item("tb1_J0341")), "0")
        J0342.Text = IIf(IsDBNull(Rd.Item("tb1_J0342")) = False, String.Format("{0:###0.00000000}", Rd.Item("tb1_J0342")), "0")
        J0343.Text = IIf(IsDBNull(Rd.Item("tb1_J0343")) = False, String.Format("{0:###0.00000000}", Rd.Item("tb1_J0343")), "0")
        J0344.Text = IIf(IsDBNull(Rd.Item("tb1_J0344")) = False, String.Format("{0:###0.00000000}", Rd.Item("tb1_J0344")), "0")

        J0351.Text = IIf(IsDBNull(Rd.Item("tb1_J0351")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0351")), "0")
        J0352.Text = IIf(IsDBNull(Rd.Item("tb1_J0352")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0352")), "0")
        J0353.Text = IIf(IsDBNull(Rd.Item("tb1_J0353")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0353")), "0")
        J0354.Text = IIf(IsDBNull(Rd.Item("tb1_J0354")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0354")), "0")

        ' The J04 block starts here. Its boxes read tb1_J04 columns in the same group order as the
        ' blocks above.
        J0411.Text = IIf(IsDBNull(Rd.Item("tb1_J0411")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0411")), "0")
        J0412.Text = IIf(IsDBNull(Rd.Item("tb1_J0412")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0412")), "0")
        J0413.Text = IIf(IsDBNull(Rd.Item("tb1_J0413")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0413")), "0")
        J0414.Text = IIf(IsDBNull(Rd.Item("tb1_J0414")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0414")), "0")

        J0421.Text = IIf(IsDBNull(Rd.Item("tb1_J0421")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0421")), "0")
        J0422.Text = IIf(IsDBNull(Rd.Item("tb1_J0422")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0422")), "0")
        J0423.Text = IIf(IsDBNull(Rd.Item("tb1_J0423")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0423")), "0")
        J0424.Text = IIf(IsDBNull(Rd.Item("tb1_J0424")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0424")), "0")

        J0431.Text = IIf(IsDBNull(Rd.Item("tb1_J0431")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0431")), "0")
        J0432.Text = IIf(IsDBNull(Rd.Item("tb1_J0432")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0432")), "0")
        J0433.Text = IIf(IsDBNull(Rd.Item("tb1_J0433")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0433")), "0")
        J0434.Text = IIf(IsDBNull(Rd.Item("tb1_J0434")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0434")), "0")

        ' Large J04 rates keep all their integer digits and stay ungrouped. For example, 100 gives
        ' "100.00000000" with no comma.
        J0441.Text = IIf(IsDBNull(Rd.Item("tb1_J0441")) = False, String.Format("{0:###0.00000000}", Rd.Item("tb1_J0441")), "0")
        J0442.Text = IIf(IsDBNull(Rd.Item("tb1_J0442")) = False, String.Format("{0:###0.00000000}", Rd.Item("tb1_J0442")), "0")
        J0443.Text = IIf(IsDBNull(Rd.Item("tb1_J0443")) = False, String.Format("{0:###0.00000000}", Rd.Item("tb1_J0443")), "0")
        J0444.Text = IIf(IsDBNull(Rd.Item("tb1_J0444")) = False, String.Format("{0:###0.00000000}", Rd.Item("tb1_J0444")), "0")

        J0451.Text = IIf(IsDBNull(Rd.Item("tb1_J0451")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0451")), "0")
        J0452.Text = IIf(IsDBNull(Rd.Item("tb1_J0452")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0452")), "0")
        J0453.Text = IIf(IsDBNull(Rd.Item("tb1_J0453")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0453")), "0")
        J0454.Text = IIf(IsDBNull(Rd.Item("tb1_J0454")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0454")), "0")

        ' J05 is the last block. Across the five blocks this method fills one hundred boxes:
        ' eighty counts and twenty rates.
        J0511.Text = IIf(IsDBNull(Rd.Item("tb1_J0511")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0511")), "0")
        J0512.Text = IIf(IsDBNull(Rd.Item("tb1_J0512")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0512")), "0")
        J0513.Text = IIf(IsDBNull(Rd.Item("tb1_J0513")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0513")), "0")
        J0514.Text = IIf(IsDBNull(Rd.Item("tb1_J0514")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0514")), "0")

        J0521.Text = IIf(IsDBNull(Rd.Item("tb1_J0521")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0521")), "0")
        J0522.Text = IIf(IsDBNull(Rd.Item("tb1_J0522")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0522")), "0")
        J0523.Text = IIf(IsDBNull(Rd.Item("tb1_J0523")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0523")), "0")
        J0524.Text = IIf(IsDBNull(Rd.Item("tb1_J0524")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0524")), "0")

        J0531.Text = IIf(IsDBNull(Rd.Item("tb1_J0531")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0531")), "0")
        J0532.Text = IIf(IsDBNull(Rd.Item("tb1_J0532")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0532")), "0")
        J0533.Text = IIf(IsDBNull(Rd.Item("tb1_J0533")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0533")), "0")
        J0534.Text = IIf(IsDBNull(Rd.Item("tb1_J0534")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0534")), "0")

        ' These are the last rate boxes. As in every rate group, a stored zero shows "0.00000000"
        ' while NULL shows "0".
        J0541.Text = IIf(IsDBNull(Rd.Item("tb1_J0541")) = False, String.Format("{0:###0.00000000}", Rd.Item("tb1_J0541")), "0")
        J0542.Text = IIf(IsDBNull(Rd.Item("tb1_J0542")) = False, String.Format("{0:###0.00000000}", Rd.Item("tb1_J0542")), "0")
        J0543.Text = IIf(IsDBNull(Rd.Item("tb1_J0543")) = False, String.Format("{0:###0.00000000}", Rd.Item("tb1_J0543")), "0")
        J0544.Text = IIf(IsDBNull(Rd.Item("tb1_J0544")) = False, String.Format("{0:###0.00000000}", Rd.Item("tb1_J0544")), "0")

        ' These are the last screen fields. The update-check column is read only after all hundred
        ' boxes succeed, so a failure in any box leaves the earlier session value in place.
        J0551.Text = IIf(IsDBNull(Rd.Item("tb1_J0551")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0551")), "0")
        J0552.Text = IIf(IsDBNull(Rd.Item("tb1_J0552")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0552")), "0")
        J0553.Text = IIf(IsDBNull(Rd.Item("tb1_J0553")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0553")), "0")
        J0554.Text = IIf(IsDBNull(Rd.Item("tb1_J0554")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0554")), "0")

        '更新日時退避
        gupdchk(0) = ""
        ' The update-check value is stored exactly as read, with no DBNull test, so a NULL column
        ' leaves DBNull in slot 1. gupdchk needs at least two slots, and slot 0 is cleared just
        ' above.
        gupdchk(1) = Rd.Item("tb1_UPDCHK")
        ' Keeping the array in the session lets a later request compare this value with the row's
        ' current one. A difference means the row changed after the screen was loaded. This must
        ' run after both slots are set.
        Session("UpdChk") = gupdchk

        ' Always returns True, since no path in this method returns False. An exception from
        ' Rd.Item propagates to the caller instead.
        Return True
    End Function

End Class
