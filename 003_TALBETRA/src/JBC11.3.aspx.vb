' Checks and recalculates a grid of amount boxes on an ASP.NET Web Forms page, split into sections
' whose box names share one leading digit. Gamen_Check works in two phases over the same TextBox
' texts. First it narrows, tests and rewrites each typed box in a fixed section order, setting a
' failed box to "0" and remembering the first one. Then it fills the difference and total boxes by
' parsing those rewritten texts, so the second phase depends on the first having finished. The
' Boolean result and the focus on the first failed box tell the caller and the user whether every
' typed value was numeric.
Imports Microsoft.AspNet.Identity
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Partial Public Class JBC11画
    Inherits System.Web.UI.Page


    '-------------------------------------
    '画面チェック
    '-------------------------------------
    Private Function Gamen_Check() As Boolean

        ' Every amount box is normalised first, then the derived rows are recomputed. The method
        ' returns True only when every box held a number. Otherwise it returns False after the bad
        ' boxes were reset to 0, the totals recomputed with those zeros, a message shown and focus
        ' put on the first bad box. Boxes are rewritten in both cases, so the caller always gets
        ' the cleaned and recalculated page.
        Dim first As Boolean = False

        ' first and firstctrl are always set together, so firstctrl is never Nothing when first is
        ' True. The Focus call at the end relies on that.
        Dim firstctrl As TextBox = Nothing

        ' Full-width characters typed through an input method, such as "１２３４", are turned into
        ' half-width ones before the check, so they count as 1234. The narrowed text is written
        ' back into the box, not only tested.
        JB1011.Text = StrConv(JB1011.Text, VbStrConv.Narrow)
        ' Each box repeats the same steps: narrow, test, reset or reformat, remember the first
        ' failure. A new input box needs its own block here. If it feeds a total, it also needs a
        ' term in the calculations below, because those read every box with Decimal.Parse.
        If Decimal.TryParse(JB1011.Text, Nothing) = False Then
            ' An empty box also fails Decimal.TryParse, so a blank entry becomes "0" and is reported like
            ' any other bad value. The Integer 0 is converted implicitly to the text "0", which
            ' the Decimal.Parse calls further down can read.
            JB1011.Text = 0
            ' first starts False and only ever becomes True, so it also records whether any box
            ' failed. The loop does not return at the first failure. Every later box is still
            ' narrowed, reset or reformatted in the same pass, so a single postback cleans all of
            ' them.
            If first = False Then
                first = True
                ' Only the earliest failure in block order is kept; later bad boxes are still
                ' reset to 0 but do not move the focus. The order of these blocks, not the
                ' numbering of the boxes, decides which box gets focus. The 110x to 113x rows come
                ' after 104x and before 105x, and the sections run 1, 6, 2, 7, 3, 5, 4.
                firstctrl = JB1011
            End If
        Else
            ' The pattern keeps no decimals and puts group separators through the whole integer
            ' part, so 1234567 shows as "1,234,567" and a typed fraction is rounded in the shown
            ' text. The trailing 0 makes zero show as "0" instead of an empty box, and numbers
            ' longer than the pattern still show all their digits. The sums below parse this
            ' reformatted text, so they work on the shown whole amounts, not on what was typed. A
            ' box that already reads "1,234,567" on the next postback passes the check again
            ' unchanged. String.Format and Decimal.Parse both use the current culture, so the
            ' separator written here is the one read back below.
            JB1011.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1011.Text))

        End If
        ' JB1012 is column 2 of row 01. Its value reaches 1013 as a subtraction and 1092 as an
        ' addition. Full-width digits and a full-width comma, typed as "５０，０００", narrow to
        ' "50,000", which passes the test below wherever the comma is the current group separator.
        JB1012.Text = StrConv(JB1012.Text, VbStrConv.Narrow)
        ' The parsed value goes into a discarded temporary because Nothing is passed, so the
        ' number is read again by CDec in the Else branch. With the default number style, a
        ' leading minus, group separators, a decimal point and surrounding spaces pass. A currency
        ' sign, an exponent such as "1E3" or parentheses fail and give "0".
        If Decimal.TryParse(JB1012.Text, Nothing) = False Then
            ' A value outside the Decimal range also fails TryParse and lands here. That keeps
            ' every later Decimal.Parse of this box within range.
            JB1012.Text = 0
            If first = False Then
                first = True
                firstctrl = JB1012
            End If
        Else
            ' A negative entry keeps its sign, so "-50000" shows as "-50,000". A fractional entry
            ' such as "12.7" shows as "13", and 1013 and 1092 then use 13, not 12.7.
            JB1012.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1012.Text))

        End If
        ' JB1016 is column 6 of row 01. It is subtracted in 1013 and added into the column-6 total
        ' 1096, so a change here moves both boxes by the same amount in opposite directions within
        ' 1093.
        JB1016.Text = StrConv(JB1016.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1016.Text, Nothing) = False Then
            JB1016.Text = 0
            If first = False Then
                first = True
                firstctrl = JB1016
            End If
        Else
            JB1016.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1016.Text))

        End If
        ' Row 02 boxes are read only by 1023. A bad value here still sets first, returns False and
        ' can take focus, even though it never reaches a section total.
        JB1021.Text = StrConv(JB1021.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1021.Text, Nothing) = False Then
            JB1021.Text = 0
            If first = False Then
                first = True
                firstctrl = JB1021
            End If
        Else
            JB1021.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1021.Text))

        End If
        JB1022.Text = StrConv(JB1022.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1022.Text, Nothing) = False Then
            JB1022.Text = 0
            If first = False Then
                first = True
                firstctrl = JB1022
            End If
        Else
            JB1022.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1022.Text))

        End If
        ' JB1026 closes row 02 of section 1. Like 1021 and 1022, it affects only 1023.
        JB1026.Text = StrConv(JB1026.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1026.Text, Nothing) = False Then
            JB1026.Text = 0
            If first = False Then
                first = True
                firstctrl = JB1026
            End If
        Else
            JB1026.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1026.Text))

        End If
        ' Row 03 has no column-1 box. Only 1032 and 1036 are entered, and 1033 is derived from
        ' them alone.
        JB1032.Text = StrConv(JB1032.Text, VbStrConv.Narrow)
        ' JB1032 is column 2 of row 03. It is subtracted from zero in 1033 and added into 1092.
        ' For example, 1032 = 40,000 adds 40,000 to 1092 and takes 40,000 off 1033.
        If Decimal.TryParse(JB1032.Text, Nothing) = False Then
            JB1032.Text = 0
            If first = False Then
                first = True
                firstctrl = JB1032
            End If
        Else
            JB1032.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1032.Text))

        End If
        ' JB1036 is column 6 of row 03. It goes into 1033 with a minus sign and into 1096 with a
        ' plus sign.
        JB1036.Text = StrConv(JB1036.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1036.Text, Nothing) = False Then
            JB1036.Text = 0
            If first = False Then
                first = True
                firstctrl = JB1036
            End If
        Else
            JB1036.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1036.Text))

        End If
        ' JB1041 reaches the section total only through 1061. No total line reads it directly. Its
        ' other reader is the row difference 1043.
        JB1041.Text = StrConv(JB1041.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1041.Text, Nothing) = False Then
            JB1041.Text = 0
            If first = False Then
                first = True
                firstctrl = JB1041
            End If
        Else
            JB1041.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1041.Text))

        End If
        ' JB1042 feeds 1043 and the six-row sum 1062, which then goes into 1092. A value of 10,000
        ' here raises 1062 and 1092 by 10,000 each.
        JB1042.Text = StrConv(JB1042.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1042.Text, Nothing) = False Then
            JB1042.Text = 0
            If first = False Then
                first = True
                firstctrl = JB1042
            End If
        Else
            JB1042.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1042.Text))

        End If
        ' JB1046 feeds 1043 and the six-row column-6 sum 1066. It reaches 1096 only through 1066.
        JB1046.Text = StrConv(JB1046.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1046.Text, Nothing) = False Then
            JB1046.Text = 0
            If first = False Then
                first = True
                firstctrl = JB1046
            End If
        Else
            JB1046.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1046.Text))

        End If
        ' The 110x to 113x rows are checked between 104x and 105x. Together with those two rows
        ' they feed the 106x subtotals of section 1.
        JB1101.Text = StrConv(JB1101.Text, VbStrConv.Narrow)
        ' Row 110x has the same three columns as row 04. 1101 goes into 1103 and into 1061.
        If Decimal.TryParse(JB1101.Text, Nothing) = False Then
            JB1101.Text = 0
            If first = False Then
                first = True
                firstctrl = JB1101
            End If
        Else
            JB1101.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1101.Text))

        End If
        JB1102.Text = StrConv(JB1102.Text, VbStrConv.Narrow)
        ' JB1102 is subtracted in 1103 and added into 1062.
        If Decimal.TryParse(JB1102.Text, Nothing) = False Then
            JB1102.Text = 0
            If first = False Then
                first = True
                firstctrl = JB1102
            End If
        Else
            JB1102.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1102.Text))

        End If
        JB1106.Text = StrConv(JB1106.Text, VbStrConv.Narrow)
        ' JB1106 is subtracted in 1103 and added into 1066. Each column of 110x lines up with the
        ' matching term in the 106x sums.
        If Decimal.TryParse(JB1106.Text, Nothing) = False Then
            JB1106.Text = 0
            If first = False Then
                first = True
                firstctrl = JB1106
            End If
        Else
            JB1106.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1106.Text))

        End If
        ' Row 111x repeats the 110x pattern. 1111, 1112 and 1116 feed 1113 and the matching 106x
        ' sums 1061, 1062 and 1066.
        JB1111.Text = StrConv(JB1111.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1111.Text, Nothing) = False Then
            JB1111.Text = 0
            If first = False Then
                first = True
                firstctrl = JB1111
            End If
        Else
            JB1111.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1111.Text))

        End If
        ' JB1112 enters 1113 with a minus sign and 1062 with a plus sign.
        JB1112.Text = StrConv(JB1112.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1112.Text, Nothing) = False Then
            JB1112.Text = 0
            If first = False Then
                first = True
                firstctrl = JB1112
            End If
        Else
            JB1112.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1112.Text))

        End If
        ' JB1116 enters 1113 and 1066. A bad entry here can only take focus if every box from 1011
        ' through 1112 passed.
        JB1116.Text = StrConv(JB1116.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1116.Text, Nothing) = False Then
            JB1116.Text = 0
            If first = False Then
                first = True
                firstctrl = JB1116
            End If
        Else
            JB1116.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1116.Text))

        End If
        ' Row 112x is the third of the four middle rows. 1121 feeds 1123 and 1061.
        JB1121.Text = StrConv(JB1121.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1121.Text, Nothing) = False Then
            JB1121.Text = 0
            If first = False Then
                first = True
                firstctrl = JB1121
            End If
        Else
            JB1121.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1121.Text))

        End If
        ' JB1122 is subtracted in 1123 and added into 1062.
        JB1122.Text = StrConv(JB1122.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1122.Text, Nothing) = False Then
            JB1122.Text = 0
            If first = False Then
                first = True
                firstctrl = JB1122
            End If
        Else
            JB1122.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1122.Text))

        End If
        ' JB1126 is subtracted in 1123 and added into 1066.
        JB1126.Text = StrConv(JB1126.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1126.Text, Nothing) = False Then
            JB1126.Text = 0
            If first = False Then
                first = True
                firstctrl = JB1126
            End If
        Else
            JB1126.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1126.Text))

        End If
        ' Row 113x is the last middle row checked before 105x. 1131 feeds 1133 and 1061.
        JB1131.Text = StrConv(JB1131.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1131.Text, Nothing) = False Then
            JB1131.Text = 0
            If first = False Then
                first = True
                firstctrl = JB1131
            End If
        Else
            JB1131.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1131.Text))

        End If
        ' JB1132 is subtracted in 1133 and added into 1062.
        JB1132.Text = StrConv(JB1132.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1132.Text, Nothing) = False Then
            JB1132.Text = 0
            If first = False Then
                first = True
                firstctrl = JB1132
            End If
        Else
            JB1132.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1132.Text))

        End If
        ' JB1136 is subtracted in 1133 and added into 1066.
        JB1136.Text = StrConv(JB1136.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1136.Text, Nothing) = False Then
            JB1136.Text = 0
            If first = False Then
                first = True
                firstctrl = JB1136
            End If
        Else
            JB1136.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1136.Text))

        End If
        ' Row 105x is the last of the six rows summed into 106x. It is checked here, after 113x,
        ' so it is a later focus candidate than those rows.
        JB1051.Text = StrConv(JB1051.Text, VbStrConv.Narrow)
        ' JB1051 feeds 1053 and is the sixth term of 1061.
        If Decimal.TryParse(JB1051.Text, Nothing) = False Then
            JB1051.Text = 0
            If first = False Then
                first = True
                firstctrl = JB1051
            End If
        Else
            JB1051.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1051.Text))

        End If
        ' JB1052 is subtracted in 1053 and added into 1062.
        JB1052.Text = StrConv(JB1052.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1052.Text, Nothing) = False Then
            JB1052.Text = 0
            If first = False Then
                first = True
                firstctrl = JB1052
            End If
        Else
            JB1052.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1052.Text))

        End If
        ' JB1056 is subtracted in 1053 and added into 1066, the last term of that sum.
        JB1056.Text = StrConv(JB1056.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1056.Text, Nothing) = False Then
            JB1056.Text = 0
            If first = False Then
                first = True
                firstctrl = JB1056
            End If
        Else
            JB1056.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1056.Text))

        End If
        ' Row 108x is the last typed row of section 1. It has its own difference 1083 and goes
        ' straight into the 109x totals next to row 01 and row 06.
        JB1081.Text = StrConv(JB1081.Text, VbStrConv.Narrow)
        ' JB1081 feeds 1083 and the column-1 total 1091 directly, next to 1011 and the computed
        ' 1061.
        If Decimal.TryParse(JB1081.Text, Nothing) = False Then
            JB1081.Text = 0
            If first = False Then
                first = True
                firstctrl = JB1081
            End If
        Else
            JB1081.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1081.Text))

        End If
        ' JB1082 is subtracted in 1083 and added into 1092.
        JB1082.Text = StrConv(JB1082.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1082.Text, Nothing) = False Then
            JB1082.Text = 0
            If first = False Then
                first = True
                firstctrl = JB1082
            End If
        Else
            JB1082.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1082.Text))

        End If
        ' JB1086 is subtracted in 1083 and added into 1096. It is the last typed box of section 1,
        ' so the section-6 boxes are only focus candidates when all of section 1 passed.
        JB1086.Text = StrConv(JB1086.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1086.Text, Nothing) = False Then
            JB1086.Text = 0
            If first = False Then
                first = True
                firstctrl = JB1086
            End If
        Else
            JB1086.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1086.Text))

        End If
        ' Section 6 and every section after it have no 104x to 113x rows. Their row 06 is typed in
        ' directly, such as 6061, 6062 and 6066, where section 1 computes 106x. Sections 2, 7, 3,
        ' 5 and 4 repeat this layout with only the leading digit changed.
        JB6011.Text = StrConv(JB6011.Text, VbStrConv.Narrow)
        ' Section 6 is checked right after section 1, although its digit is higher. 6011 feeds
        ' 6013 and 6091. No derived line in any section reads a box from another section.
        If Decimal.TryParse(JB6011.Text, Nothing) = False Then
            JB6011.Text = 0
            If first = False Then
                first = True
                firstctrl = JB6011
            End If
        Else
            JB6011.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB6011.Text))

        End If
        ' JB6012 is subtracted in 6013 and added into 6092.
        JB6012.Text = StrConv(JB6012.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB6012.Text, Nothing) = False Then
            JB6012.Text = 0
            If first = False Then
                first = True
                firstctrl = JB6012
            End If
        Else
            JB6012.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB6012.Text))

        End If
        ' JB6016 is subtracted in 6013 and added into 6096.
        JB6016.Text = StrConv(JB6016.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB6016.Text, Nothing) = False Then
            JB6016.Text = 0
            If first = False Then
                first = True
                firstctrl = JB6016
            End If
        Else
            JB6016.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB6016.Text))

        End If
        ' As in section 1, the section-6 row 02 boxes affect only 6023.
        JB6021.Text = StrConv(JB6021.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB6021.Text, Nothing) = False Then
            JB6021.Text = 0
            If first = False Then
                first = True
                firstctrl = JB6021
            End If
        Else
            JB6021.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB6021.Text))

        End If
        JB6022.Text = StrConv(JB6022.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB6022.Text, Nothing) = False Then
            JB6022.Text = 0
            If first = False Then
                first = True
                firstctrl = JB6022
            End If
        Else
            JB6022.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB6022.Text))

        End If
        JB6026.Text = StrConv(JB6026.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB6026.Text, Nothing) = False Then
            JB6026.Text = 0
            If first = False Then
                first = True
                firstctrl = JB6026
            End If
        Else
            JB6026.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB6026.Text))

        End If
        ' Section 6 row 03 has no column-1 box either. 6032 feeds 6033 and 6092.
        JB6032.Text = StrConv(JB6032.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB6032.Text, Nothing) = False Then
            JB6032.Text = 0
            If first = False Then
                first = True
                firstctrl = JB6032
            End If
        Else
            JB6032.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB6032.Text))

        End If
        ' JB6036 feeds 6033 and 6096.
        JB6036.Text = StrConv(JB6036.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB6036.Text, Nothing) = False Then
            JB6036.Text = 0
            If first = False Then
                first = True
                firstctrl = JB6036
            End If
        Else
            JB6036.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB6036.Text))

        End If
        ' JB6061 is a typed box here, not a sum. It feeds 6063 and goes into 6091 directly.
        JB6061.Text = StrConv(JB6061.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB6061.Text, Nothing) = False Then
            JB6061.Text = 0
            If first = False Then
                first = True
                firstctrl = JB6061
            End If
        Else
            JB6061.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB6061.Text))

        End If
        ' JB6062 is subtracted in 6063 and added into 6092.
        JB6062.Text = StrConv(JB6062.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB6062.Text, Nothing) = False Then
            JB6062.Text = 0
            If first = False Then
                first = True
                firstctrl = JB6062
            End If
        Else
            JB6062.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB6062.Text))

        End If
        ' JB6066 is subtracted in 6063 and added into 6096.
        JB6066.Text = StrConv(JB6066.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB6066.Text, Nothing) = False Then
            JB6066.Text = 0
            If first = False Then
                first = True
                firstctrl = JB6066
            End If
        Else
            JB6066.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB6066.Text))

        End If
        ' JB6081 feeds 6083 and 6091, in the same place that 1081 takes in section 1.
        JB6081.Text = StrConv(JB6081.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB6081.Text, Nothing) = False Then
            JB6081.Text = 0
            If first = False Then
                first = True
                firstctrl = JB6081
            End If
        Else
            JB6081.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB6081.Text))

        End If
        ' JB6082 is subtracted in 6083 and added into 6092.
        JB6082.Text = StrConv(JB6082.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB6082.Text, Nothing) = False Then
            JB6082.Text = 0
            If first = False Then
                first = True
                firstctrl = JB6082
            End If
        Else
            JB6082.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB6082.Text))

        End If
        ' JB6086 is subtracted in 6083 and added into 6096. It ends section 6 in check order.
        JB6086.Text = StrConv(JB6086.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB6086.Text, Nothing) = False Then
            JB6086.Text = 0
            If first = False Then
                first = True
                firstctrl = JB6086
            End If
        Else
            JB6086.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB6086.Text))

        End If
        ' Section 2 comes third in check order, after sections 1 and 6. 2011 feeds 2013 and 2091.
        JB2011.Text = StrConv(JB2011.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB2011.Text, Nothing) = False Then
            JB2011.Text = 0
            If first = False Then
                first = True
                firstctrl = JB2011
            End If
        Else
            JB2011.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB2011.Text))

        End If
        ' JB2012 is subtracted in 2013 and added into 2092.
        JB2012.Text = StrConv(JB2012.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB2012.Text, Nothing) = False Then
            JB2012.Text = 0
            If first = False Then
                first = True
                firstctrl = JB2012
            End If
        Else
            JB2012.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB2012.Text))

        End If
        ' JB2016 is subtracted in 2013 and added into 2096.
        JB2016.Text = StrConv(JB2016.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB2016.Text, Nothing) = False Then
            JB2016.Text = 0
            If first = False Then
                first = True
                firstctrl = JB2016
            End If
        Else
            JB2016.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB2016.Text))

        End If
        ' Row 02 of section 2 is read only by 2023.
        JB2021.Text = StrConv(JB2021.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB2021.Text, Nothing) = False Then
            JB2021.Text = 0
            If first = False Then
                first = True
                firstctrl = JB2021
            End If
        Else
            JB2021.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB2021.Text))

        End If
        JB2022.Text = StrConv(JB2022.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB2022.Text, Nothing) = False Then
            JB2022.Text = 0
            If first = False Then
                first = True
                firstctrl = JB2022
            End If
        Else
            JB2022.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB2022.Text))

        End If
        JB2026.Text = StrConv(JB2026.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB2026.Text, Nothing) = False Then
            JB2026.Text = 0
            If first = False Then
                first = True
                firstctrl = JB2026
            End If
        Else
            JB2026.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB2026.Text))

        End If
        ' JB2032 feeds 2033, starting from zero, and 2092.
        JB2032.Text = StrConv(JB2032.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB2032.Text, Nothing) = False Then
            JB2032.Text = 0
            If first = False Then
                first = True
                firstctrl = JB2032
            End If
        Else
            JB2032.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB2032.Text))

        End If
        ' JB2036 feeds 2033 and 2096.
        JB2036.Text = StrConv(JB2036.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB2036.Text, Nothing) = False Then
            JB2036.Text = 0
            If first = False Then
                first = True
                firstctrl = JB2036
            End If
        Else
            JB2036.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB2036.Text))

        End If
        ' JB2061 is typed directly and feeds 2063 and 2091.
        JB2061.Text = StrConv(JB2061.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB2061.Text, Nothing) = False Then
            JB2061.Text = 0
            If first = False Then
                first = True
                firstctrl = JB2061
            End If
        Else
            JB2061.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB2061.Text))

        End If
        JB2062.Text = StrConv(JB2062.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB2062.Text, Nothing) = False Then
            JB2062.Text = 0
            If first = False Then
                first = True
                firstctrl = JB2062
            End If
        Else
            JB2062.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB2062.Text))

        End If
        JB2066.Text = StrConv(JB2066.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB2066.Text, Nothing) = False Then
            JB2066.Text = 0
            If first = False Then
                first = True
                firstctrl = JB2066
            End If
        Else
            JB2066.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB2066.Text))

        End If
        ' JB2081 feeds 2083 and 2091.
        JB2081.Text = StrConv(JB2081.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB2081.Text, Nothing) = False Then
            JB2081.Text = 0
            If first = False Then
                first = True
                firstctrl = JB2081
            End If
        Else
            JB2081.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB2081.Text))

        End If
        JB2082.Text = StrConv(JB2082.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB2082.Text, Nothing) = False Then
            JB2082.Text = 0
            If first = False Then
                first = True
                firstctrl = JB2082
            End If
        Else
            JB2082.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB2082.Text))

        End If
        ' JB2086 is the last typed box of section 2 and feeds 2083 and 2096.
        JB2086.Text = StrConv(JB2086.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB2086.Text, Nothing) = False Then
            JB2086.Text = 0
            If first = False Then
                first = True
                firstctrl = JB2086
            End If
        Else
            JB2086.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB2086.Text))

        End If
        ' Section 7 follows section 2 in check order. 7011 feeds 7013 and 7091.
        JB7011.Text = StrConv(JB7011.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB7011.Text, Nothing) = False Then
            JB7011.Text = 0
            If first = False Then
                first = True
                firstctrl = JB7011
            End If
        Else
            JB7011.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB7011.Text))

        End If
        JB7012.Text = StrConv(JB7012.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB7012.Text, Nothing) = False Then
            JB7012.Text = 0
            If first = False Then
                first = True
                firstctrl = JB7012
            End If
        Else
            JB7012.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB7012.Text))

        End If
        JB7016.Text = StrConv(JB7016.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB7016.Text, Nothing) = False Then
            JB7016.Text = 0
            If first = False Then
                first = True
                firstctrl = JB7016
            End If
        Else
            JB7016.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB7016.Text))

        End If
        ' Row 02 of section 7 is read only by 7023.
        JB7021.Text = StrConv(JB7021.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB7021.Text, Nothing) = False Then
            JB7021.Text = 0
            If first = False Then
                first = True
                firstctrl = JB7021
            End If
        Else
            JB7021.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB7021.Text))

        End If
        JB7022.Text = StrConv(JB7022.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB7022.Text, Nothing) = False Then
            JB7022.Text = 0
            If first = False Then
                first = True
                firstctrl = JB7022
            End If
        Else
            JB7022.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB7022.Text))

        End If
        JB7026.Text = StrConv(JB7026.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB7026.Text, Nothing) = False Then
            JB7026.Text = 0
            If first = False Then
                first = True
                firstctrl = JB7026
            End If
        Else
            JB7026.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB7026.Text))

        End If
        ' JB7032 feeds 7033 and 7092, with no column-1 partner in row 03.
        JB7032.Text = StrConv(JB7032.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB7032.Text, Nothing) = False Then
            JB7032.Text = 0
            If first = False Then
                first = True
                firstctrl = JB7032
            End If
        Else
            JB7032.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB7032.Text))

        End If
        JB7036.Text = StrConv(JB7036.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB7036.Text, Nothing) = False Then
            JB7036.Text = 0
            If first = False Then
                first = True
                firstctrl = JB7036
            End If
        Else
            JB7036.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB7036.Text))

        End If
        ' JB7061 is typed directly and feeds 7063 and 7091.
        JB7061.Text = StrConv(JB7061.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB7061.Text, Nothing) = False Then
            JB7061.Text = 0
            If first = False Then
                first = True
                firstctrl = JB7061
            End If
        Else
            JB7061.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB7061.Text))

        End If
        JB7062.Text = StrConv(JB7062.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB7062.Text, Nothing) = False Then
            JB7062.Text = 0
            If first = False Then
                first = True
                firstctrl = JB7062
            End If
        Else
            JB7062.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB7062.Text))

        End If
        JB7066.Text = StrConv(JB7066.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB7066.Text, Nothing) = False Then
            JB7066.Text = 0
            If first = False Then
                first = True
                firstctrl = JB7066
            End If
        Else
            JB7066.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB7066.Text))

        End If
        ' JB7081 feeds 7083 and 7091.
        JB7081.Text = StrConv(JB7081.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB7081.Text, Nothing) = False Then
            JB7081.Text = 0
            If first = False Then
                first = True
                firstctrl = JB7081
            End If
        Else
            JB7081.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB7081.Text))

        End If
        JB7082.Text = StrConv(JB7082.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB7082.Text, Nothing) = False Then
            JB7082.Text = 0
            If first = False Then
                first = True
                firstctrl = JB7082
            End If
        Else
            JB7082.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB7082.Text))

        End If
        JB7086.Text = StrConv(JB7086.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB7086.Text, Nothing) = False Then
            JB7086.Text = 0
            If first = False Then
                first = True
                firstctrl = JB7086
            End If
        Else
            JB7086.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB7086.Text))

        End If
        ' Section 3 is checked fifth, after section 7. 3011 feeds 3013 and 3091.
        JB3011.Text = StrConv(JB3011.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB3011.Text, Nothing) = False Then
            JB3011.Text = 0
            If first = False Then
                first = True
                firstctrl = JB3011
            End If
        Else
            JB3011.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB3011.Text))

        End If
        JB3012.Text = StrConv(JB3012.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB3012.Text, Nothing) = False Then
            JB3012.Text = 0
            If first = False Then
                first = True
                firstctrl = JB3012
            End If
        Else
            JB3012.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB3012.Text))

        End If
        JB3016.Text = StrConv(JB3016.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB3016.Text, Nothing) = False Then
            JB3016.Text = 0
            If first = False Then
                first = True
                firstctrl = JB3016
            End If
        Else
            JB3016.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB3016.Text))

        End If
        ' Row 02 of section 3 is read only by 3023.
        JB3021.Text = StrConv(JB3021.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB3021.Text, Nothing) = False Then
            JB3021.Text = 0
            If first = False Then
                first = True
                firstctrl = JB3021
            End If
        Else
            JB3021.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB3021.Text))

        End If
        JB3022.Text = StrConv(JB3022.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB3022.Text, Nothing) = False Then
            JB3022.Text = 0
            If first = False Then
                first = True
                firstctrl = JB3022
            End If
        Else
            JB3022.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB3022.Text))

        End If
        JB3026.Text = StrConv(JB3026.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB3026.Text, Nothing) = False Then
            JB3026.Text = 0
            If first = False Then
                first = True
                firstctrl = JB3026
            End If
        Else
            JB3026.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB3026.Text))

        End If
        ' JB3032 feeds 3033 and 3092.
        JB3032.Text = StrConv(JB3032.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB3032.Text, Nothing) = False Then
            JB3032.Text = 0
            If first = False Then
                first = True
                firstctrl = JB3032
            End If
        Else
            JB3032.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB3032.Text))

        End If
        JB3036.Text = StrConv(JB3036.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB3036.Text, Nothing) = False Then
            JB3036.Text = 0
            If first = False Then
                first = True
                firstctrl = JB3036
            End If
        Else
            JB3036.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB3036.Text))

        End If
        ' JB3061 is typed directly and feeds 3063 and 3091.
        JB3061.Text = StrConv(JB3061.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB3061.Text, Nothing) = False Then
            JB3061.Text = 0
            If first = False Then
                first = True
                firstctrl = JB3061
            End If
        Else
            JB3061.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB3061.Text))

        End If
        JB3062.Text = StrConv(JB3062.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB3062.Text, Nothing) = False Then
            JB3062.Text = 0
            If first = False Then
                first = True
                firstctrl = JB3062
            End If
        Else
            JB3062.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB3062.Text))

        End If
        JB3066.Text = StrConv(JB3066.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB3066.Text, Nothing) = False Then
            JB3066.Text = 0
            If first = False Then
                first = True
                firstctrl = JB3066
            End If
        Else
            JB3066.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB3066.Text))

        End If
        ' JB3081 feeds 3083 and 3091.
        JB3081.Text = StrConv(JB3081.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB3081.Text, Nothing) = False Then
            JB3081.Text = 0
            If first = False Then
                first = True
                firstctrl = JB3081
            End If
        Else
            JB3081.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB3081.Text))

        End If
        JB3082.Text = StrConv(JB3082.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB3082.Text, Nothing) = False Then
            JB3082.Text = 0
            If first = False Then
                first = True
                firstctrl = JB3082
            End If
        Else
            JB3082.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB3082.Text))

        End If
        JB3086.Text = StrConv(JB3086.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB3086.Text, Nothing) = False Then
            JB3086.Text = 0
            If first = False Then
                first = True
                firstctrl = JB3086
            End If
        Else
            JB3086.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB3086.Text))

        End If
        ' Section 5 is checked before section 4. A bad box here takes focus ahead of any bad box
        ' in section 4. 5011 feeds 5013 and 5091.
        JB5011.Text = StrConv(JB5011.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB5011.Text, Nothing) = False Then
            JB5011.Text = 0
            If first = False Then
                first = True
                firstctrl = JB5011
            End If
        Else
            JB5011.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB5011.Text))

        End If
        JB5012.Text = StrConv(JB5012.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB5012.Text, Nothing) = False Then
            JB5012.Text = 0
            If first = False Then
                first = True
                firstctrl = JB5012
            End If
        Else
            JB5012.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB5012.Text))

        End If
        JB5016.Text = StrConv(JB5016.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB5016.Text, Nothing) = False Then
            JB5016.Text = 0
            If first = False Then
                first = True
                firstctrl = JB5016
            End If
        Else
            JB5016.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB5016.Text))

        End If
        ' Row 02 of section 5 is read only by 5023.
        JB5021.Text = StrConv(JB5021.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB5021.Text, Nothing) = False Then
            JB5021.Text = 0
            If first = False Then
                first = True
                firstctrl = JB5021
            End If
        Else
            JB5021.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB5021.Text))

        End If
        JB5022.Text = StrConv(JB5022.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB5022.Text, Nothing) = False Then
            JB5022.Text = 0
            If first = False Then
                first = True
                firstctrl = JB5022
            End If
        Else
            JB5022.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB5022.Text))

        End If
        JB5026.Text = StrConv(JB5026.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB5026.Text, Nothing) = False Then
            JB5026.Text = 0
            If first = False Then
                first = True
                firstctrl = JB5026
            End If
        Else
            JB5026.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB5026.Text))

        End If
        ' JB5032 feeds 5033 and 5092.
        JB5032.Text = StrConv(JB5032.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB5032.Text, Nothing) = False Then
            JB5032.Text = 0
            If first = False Then
                first = True
                firstctrl = JB5032
            End If
        Else
            JB5032.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB5032.Text))

        End If
        JB5036.Text = StrConv(JB5036.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB5036.Text, Nothing) = False Then
            JB5036.Text = 0
            If first = False Then
                first = True
                firstctrl = JB5036
            End If
        Else
            JB5036.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB5036.Text))

        End If
        ' JB5061 is typed directly and feeds 5063 and 5091.
        JB5061.Text = StrConv(JB5061.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB5061.Text, Nothing) = False Then
            JB5061.Text = 0
            If first = False Then
                first = True
                firstctrl = JB5061
            End If
        Else
            JB5061.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB5061.Text))

        End If
        JB5062.Text = StrConv(JB5062.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB5062.Text, Nothing) = False Then
            JB5062.Text = 0
            If first = False Then
                first = True
                firstctrl = JB5062
            End If
        Else
            JB5062.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB5062.Text))

        End If
        JB5066.Text = StrConv(JB5066.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB5066.Text, Nothing) = False Then
            JB5066.Text = 0
            If first = False Then
                first = True
                firstctrl = JB5066
            End If
        Else
            JB5066.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB5066.Text))

        End If
        ' JB5081 feeds 5083 and 5091.
        JB5081.Text = StrConv(JB5081.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB5081.Text, Nothing) = False Then
            JB5081.Text = 0
            If first = False Then
                first = True
                firstctrl = JB5081
            End If
        Else
            JB5081.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB5081.Text))

        End If
        JB5082.Text = StrConv(JB5082.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB5082.Text, Nothing) = False Then
            JB5082.Text = 0
            If first = False Then
                first = True
                firstctrl = JB5082
            End If
        Else
            JB5082.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB5082.Text))

        End If
        JB5086.Text = StrConv(JB5086.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB5086.Text, Nothing) = False Then
            JB5086.Text = 0
            If first = False Then
                first = True
                firstctrl = JB5086
            End If
        Else
            JB5086.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB5086.Text))

        End If
        ' Section 4 is the last section checked. A failure here gets focus only when every earlier
        ' box passed. 4011 feeds 4013 and 4091.
        JB4011.Text = StrConv(JB4011.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB4011.Text, Nothing) = False Then
            JB4011.Text = 0
            If first = False Then
                first = True
                firstctrl = JB4011
            End If
        Else
            JB4011.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB4011.Text))

        End If
        JB4012.Text = StrConv(JB4012.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB4012.Text, Nothing) = False Then
            JB4012.Text = 0
            If first = False Then
                first = True
                firstctrl = JB4012
            End If
        Else
            JB4012.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB4012.Text))

        End If
        JB4016.Text = StrConv(JB4016.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB4016.Text, Nothing) = False Then
            JB4016.Text = 0
            If first = False Then
                first = True
                firstctrl = JB4016
            End If
        Else
            JB4016.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB4016.Text))

        End If
        ' Row 02 of section 4 is read only by 4023.
        JB4021.Text = StrConv(JB4021.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB4021.Text, Nothing) = False Then
            JB4021.Text = 0
            If first = False Then
                first = True
                firstctrl = JB4021
            End If
        Else
            JB4021.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB4021.Text))

        End If
        JB4022.Text = StrConv(JB4022.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB4022.Text, Nothing) = False Then
            JB4022.Text = 0
            If first = False Then
                first = True
                firstctrl = JB4022
            End If
        Else
            JB4022.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB4022.Text))

        End If
        JB4026.Text = StrConv(JB4026.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB4026.Text, Nothing) = False Then
            JB4026.Text = 0
            If first = False Then
                first = True
                firstctrl = JB4026
            End If
        Else
            JB4026.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB4026.Text))

        End If
        ' JB4032 feeds 4033 and 4092.
        JB4032.Text = StrConv(JB4032.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB4032.Text, Nothing) = False Then
            JB4032.Text = 0
            If first = False Then
                first = True
                firstctrl = JB4032
            End If
        Else
            JB4032.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB4032.Text))

        End If
        JB4036.Text = StrConv(JB4036.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB4036.Text, Nothing) = False Then
            JB4036.Text = 0
            If first = False Then
                first = True
                firstctrl = JB4036
            End If
        Else
            JB4036.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB4036.Text))

        End If
        ' JB4061 is typed directly and feeds 4063 and 4091.
        JB4061.Text = StrConv(JB4061.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB4061.Text, Nothing) = False Then
            JB4061.Text = 0
            If first = False Then
                first = True
                firstctrl = JB4061
            End If
        Else
            JB4061.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB4061.Text))

        End If
        JB4062.Text = StrConv(JB4062.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB4062.Text, Nothing) = False Then
            JB4062.Text = 0
            If first = False Then
                first = True
                firstctrl = JB4062
            End If
        Else
            JB4062.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB4062.Text))

        End If
        JB4066.Text = StrConv(JB4066.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB4066.Text, Nothing) = False Then
            JB4066.Text = 0
            If first = False Then
                first = True
                firstctrl = JB4066
            End If
        Else
            JB4066.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB4066.Text))

        End If
        ' JB4081 feeds 4083 and 4091.
        JB4081.Text = StrConv(JB4081.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB4081.Text, Nothing) = False Then
            JB4081.Text = 0
            If first = False Then
                first = True
                firstctrl = JB4081
            End If
        Else
            JB4081.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB4081.Text))

        End If
        JB4082.Text = StrConv(JB4082.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB4082.Text, Nothing) = False Then
            JB4082.Text = 0
            If first = False Then
                first = True
                firstctrl = JB4082
            End If
        Else
            JB4082.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB4082.Text))

        End If
        ' This is the last checked box. After its block, first and firstctrl hold their final
        ' values, and every typed box holds either "0" or a reformatted number. The derived boxes
        ' written below are never checked, so whatever text was posted back in them is overwritten
        ' before anything reads it.
        JB4086.Text = StrConv(JB4086.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB4086.Text, Nothing) = False Then
            JB4086.Text = 0
            If first = False Then
                first = True
                firstctrl = JB4086
            End If
        Else
            JB4086.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB4086.Text))

        End If
        ' Derived rows start here. They must run only after every input box above holds a number
        ' or "0", because each term is read back with Decimal.Parse, which throws on text that
        ' Decimal.TryParse rejected. Each ..x3 box is column 1 minus column 2 minus column 6 of its row.
        ' For example, 1,000,000 - 200,000 - 50,000 shows as "750,000", and a negative difference
        ' keeps its leading minus.
        JB1013.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1011.Text) - Decimal.Parse(JB1012.Text) - Decimal.Parse(JB1016.Text))
        ' Row 02 gets its own difference, but none of the section totals below read 1021, 1022,
        ' 1026 or 1023. The same holds for row 02 in every section.
        JB1023.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1021.Text) - Decimal.Parse(JB1022.Text) - Decimal.Parse(JB1026.Text))
        ' Row 03 has no column-1 box, so its difference starts from 0. With 1032 = 120,000 and
        ' 1036 = 30,000 the result is "-150,000".
        JB1033.Text = String.Format("{0:###,###,###,###,##0}", 0 - Decimal.Parse(JB1032.Text) - Decimal.Parse(JB1036.Text))
        ' The row-04 difference. With 1041 = 300,000, 1042 = 100,000 and 1046 = 20,000, it shows
        ' "180,000".
        JB1043.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1041.Text) - Decimal.Parse(JB1042.Text) - Decimal.Parse(JB1046.Text))
        ' The row-110x difference. For example, 1101 = 50,000, 1102 = 60,000 and 1106 = 0 give
        ' "-10,000", and that negative value then enters 1063 unchanged.
        JB1103.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1101.Text) - Decimal.Parse(JB1102.Text) - Decimal.Parse(JB1106.Text))
        JB1113.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1111.Text) - Decimal.Parse(JB1112.Text) - Decimal.Parse(JB1116.Text))
        JB1123.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1121.Text) - Decimal.Parse(JB1122.Text) - Decimal.Parse(JB1126.Text))
        JB1133.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1131.Text) - Decimal.Parse(JB1132.Text) - Decimal.Parse(JB1136.Text))
        ' The row-105x difference. It is the last of the six differences that 1063 adds, so it has
        ' to be set before 1063.
        JB1053.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1051.Text) - Decimal.Parse(JB1052.Text) - Decimal.Parse(JB1056.Text))
        ' The 106x row sums the six rows 104x, 110x, 111x, 112x, 113x and 105x, column by column.
        ' This happens only in section 1; the other sections have a typed 06 row instead.
        JB1061.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1041.Text) + Decimal.Parse(JB1101.Text) + Decimal.Parse(JB1111.Text) + Decimal.Parse(JB1121.Text) + Decimal.Parse(JB1131.Text) + Decimal.Parse(JB1051.Text))
        ' The column-2 sum of the six middle rows. With 1042 = 100, 1102 = 60, 1052 = 40 and the
        ' other three at 0, it shows "200", which then goes into 1092.
        JB1062.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1042.Text) + Decimal.Parse(JB1102.Text) + Decimal.Parse(JB1112.Text) + Decimal.Parse(JB1122.Text) + Decimal.Parse(JB1132.Text) + Decimal.Parse(JB1052.Text))
        ' This line reads the difference boxes 1043 to 1053 set in the lines above. Moved above
        ' them, it would sum whatever those boxes held before this call instead of the current
        ' differences.
        JB1063.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1043.Text) + Decimal.Parse(JB1103.Text) + Decimal.Parse(JB1113.Text) + Decimal.Parse(JB1123.Text) + Decimal.Parse(JB1133.Text) + Decimal.Parse(JB1053.Text))
        ' This sums column 6 of the same six rows. A row added to 1061 needs matching terms in
        ' 1062, 1063 and 1066, or 1063 stops equalling 1061 - 1062 - 1066.
        JB1066.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1046.Text) + Decimal.Parse(JB1106.Text) + Decimal.Parse(JB1116.Text) + Decimal.Parse(JB1126.Text) + Decimal.Parse(JB1136.Text) + Decimal.Parse(JB1056.Text))
        ' The row-08 difference. It must be set before 1093, which reads it.
        JB1083.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1081.Text) - Decimal.Parse(JB1082.Text) - Decimal.Parse(JB1086.Text))
        ' This is the column-1 total of section 1: rows 01, 06 and 08. Row 03 has no column 1 and
        ' row 02 is left out, as in every section total.
        JB1091.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1011.Text) + Decimal.Parse(JB1061.Text) + Decimal.Parse(JB1081.Text))
        ' The column-2 and column-6 totals add rows 01, 03, 06 and 08.
        JB1092.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1012.Text) + Decimal.Parse(JB1032.Text) + Decimal.Parse(JB1062.Text) + Decimal.Parse(JB1082.Text))
        ' This adds the row differences rather than subtracting the totals. Every term is a whole
        ' amount after the reformat, so the result always equals 1091 - 1092 - 1096. For example,
        ' 1091 = 500, 1092 = 300 and 1096 = 50 give 1093 = 150. It reads 1013, 1033, 1063 and
        ' 1083, so it has to stay below the lines that set them.
        JB1093.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1013.Text) + Decimal.Parse(JB1033.Text) + Decimal.Parse(JB1063.Text) + Decimal.Parse(JB1083.Text))
        ' Column 6 takes the same rows as column 2, so a row added to one of 1092 or 1096 needs
        ' the matching term in the other and in 1093.
        JB1096.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1016.Text) + Decimal.Parse(JB1036.Text) + Decimal.Parse(JB1066.Text) + Decimal.Parse(JB1086.Text))
        ' Sections 6, 2, 7, 3, 5 and 4 each follow this same block of nine lines: five row
        ' differences, then the four 09 totals.
        JB6013.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB6011.Text) - Decimal.Parse(JB6012.Text) - Decimal.Parse(JB6016.Text))
        ' The section-6 row-02 difference. No total in section 6 reads it.
        JB6023.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB6021.Text) - Decimal.Parse(JB6022.Text) - Decimal.Parse(JB6026.Text))
        ' The section-6 row-03 difference. With 6032 = 50 and 6036 = 10, it shows "-60".
        JB6033.Text = String.Format("{0:###,###,###,###,##0}", 0 - Decimal.Parse(JB6032.Text) - Decimal.Parse(JB6036.Text))
        ' Here row 06 is a typed row like 01 and 08, so 6063 is its own difference. In section 1,
        ' 1063 is built from six rows instead.
        JB6063.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB6061.Text) - Decimal.Parse(JB6062.Text) - Decimal.Parse(JB6066.Text))
        ' The section-6 row-08 difference. For example, 6081 = 100, 6082 = 40 and 6086 = 10 give
        ' "50".
        JB6083.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB6081.Text) - Decimal.Parse(JB6082.Text) - Decimal.Parse(JB6086.Text))
        ' The same total rules as 109x in section 1 apply: row 02 is left out, and row 03 adds
        ' only to columns 2 and 6 and to the difference total.
        JB6091.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB6011.Text) + Decimal.Parse(JB6061.Text) + Decimal.Parse(JB6081.Text))
        ' The section-6 column-2 total, including row 03. With 6012 = 300, 6032 = 50, 6062 = 50
        ' and 6082 = 40, it shows "440".
        JB6092.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB6012.Text) + Decimal.Parse(JB6032.Text) + Decimal.Parse(JB6062.Text) + Decimal.Parse(JB6082.Text))
        ' This always equals 6091 - 6092 - 6096 for the same reason as 1093. It reads 6013, 6033,
        ' 6063 and 6083, so it must stay after them.
        JB6093.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB6013.Text) + Decimal.Parse(JB6033.Text) + Decimal.Parse(JB6063.Text) + Decimal.Parse(JB6083.Text))
        ' The section-6 column-6 total. With 6016 = 100, 6036 = 10, 6066 = 20 and 6086 = 10, it
        ' shows "140". With 6091 = 1,100 from 800 + 200 + 100, the difference total is 1,100 - 440
        ' - 140 = 520, which matches 400 - 60 + 130 + 50 added in 6093.
        JB6096.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB6016.Text) + Decimal.Parse(JB6036.Text) + Decimal.Parse(JB6066.Text) + Decimal.Parse(JB6086.Text))
        ' Section 2 now repeats the nine-line pattern using only its own boxes. Because the
        ' sections share nothing, the order of the section blocks below does not change any
        ' result.
        JB2013.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB2011.Text) - Decimal.Parse(JB2012.Text) - Decimal.Parse(JB2016.Text))
        JB2023.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB2021.Text) - Decimal.Parse(JB2022.Text) - Decimal.Parse(JB2026.Text))
        JB2033.Text = String.Format("{0:###,###,###,###,##0}", 0 - Decimal.Parse(JB2032.Text) - Decimal.Parse(JB2036.Text))
        JB2063.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB2061.Text) - Decimal.Parse(JB2062.Text) - Decimal.Parse(JB2066.Text))
        JB2083.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB2081.Text) - Decimal.Parse(JB2082.Text) - Decimal.Parse(JB2086.Text))
        ' The column-1 total of section 2, from rows 01, 06 and 08 only.
        JB2091.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB2011.Text) + Decimal.Parse(JB2061.Text) + Decimal.Parse(JB2081.Text))
        JB2092.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB2012.Text) + Decimal.Parse(JB2032.Text) + Decimal.Parse(JB2062.Text) + Decimal.Parse(JB2082.Text))
        ' This reads 2013, 2033, 2063 and 2083 from the lines above, so it has to stay after them.
        JB2093.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB2013.Text) + Decimal.Parse(JB2033.Text) + Decimal.Parse(JB2063.Text) + Decimal.Parse(JB2083.Text))
        JB2096.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB2016.Text) + Decimal.Parse(JB2036.Text) + Decimal.Parse(JB2066.Text) + Decimal.Parse(JB2086.Text))
        ' Section 7 repeats the same nine lines over its own boxes.
        JB7013.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB7011.Text) - Decimal.Parse(JB7012.Text) - Decimal.Parse(JB7016.Text))
        JB7023.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB7021.Text) - Decimal.Parse(JB7022.Text) - Decimal.Parse(JB7026.Text))
        JB7033.Text = String.Format("{0:###,###,###,###,##0}", 0 - Decimal.Parse(JB7032.Text) - Decimal.Parse(JB7036.Text))
        JB7063.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB7061.Text) - Decimal.Parse(JB7062.Text) - Decimal.Parse(JB7066.Text))
        JB7083.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB7081.Text) - Decimal.Parse(JB7082.Text) - Decimal.Parse(JB7086.Text))
        JB7091.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB7011.Text) + Decimal.Parse(JB7061.Text) + Decimal.Parse(JB7081.Text))
        JB7092.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB7012.Text) + Decimal.Parse(JB7032.Text) + Decimal.Parse(JB7062.Text) + Decimal.Parse(JB7082.Text))
        ' This depends on 7013, 7033, 7063 and 7083 being set first. It equals 7091 - 7092 - 7096.
        JB7093.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB7013.Text) + Decimal.Parse(JB7033.Text) + Decimal.Parse(JB7063.Text) + Decimal.Parse(JB7083.Text))
        JB7096.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB7016.Text) + Decimal.Parse(JB7036.Text) + Decimal.Parse(JB7066.Text) + Decimal.Parse(JB7086.Text))
        ' Section 3 repeats the same nine lines over its own boxes.
        JB3013.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB3011.Text) - Decimal.Parse(JB3012.Text) - Decimal.Parse(JB3016.Text))
        JB3023.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB3021.Text) - Decimal.Parse(JB3022.Text) - Decimal.Parse(JB3026.Text))
        JB3033.Text = String.Format("{0:###,###,###,###,##0}", 0 - Decimal.Parse(JB3032.Text) - Decimal.Parse(JB3036.Text))
        JB3063.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB3061.Text) - Decimal.Parse(JB3062.Text) - Decimal.Parse(JB3066.Text))
        JB3083.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB3081.Text) - Decimal.Parse(JB3082.Text) - Decimal.Parse(JB3086.Text))
        JB3091.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB3011.Text) + Decimal.Parse(JB3061.Text) + Decimal.Parse(JB3081.Text))
        JB3092.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB3012.Text) + Decimal.Parse(JB3032.Text) + Decimal.Parse(JB3062.Text) + Decimal.Parse(JB3082.Text))
        ' This depends on the four section-3 differences above it and equals 3091 - 3092 - 3096.
        JB3093.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB3013.Text) + Decimal.Parse(JB3033.Text) + Decimal.Parse(JB3063.Text) + Decimal.Parse(JB3083.Text))
        JB3096.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB3016.Text) + Decimal.Parse(JB3036.Text) + Decimal.Parse(JB3066.Text) + Decimal.Parse(JB3086.Text))
        ' Section 5 repeats the same nine lines over its own boxes.
        JB5013.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB5011.Text) - Decimal.Parse(JB5012.Text) - Decimal.Parse(JB5016.Text))
        JB5023.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB5021.Text) - Decimal.Parse(JB5022.Text) - Decimal.Parse(JB5026.Text))
        JB5033.Text = String.Format("{0:###,###,###,###,##0}", 0 - Decimal.Parse(JB5032.Text) - Decimal.Parse(JB5036.Text))
        JB5063.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB5061.Text) - Decimal.Parse(JB5062.Text) - Decimal.Parse(JB5066.Text))
        JB5083.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB5081.Text) - Decimal.Parse(JB5082.Text) - Decimal.Parse(JB5086.Text))
        JB5091.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB5011.Text) + Decimal.Parse(JB5061.Text) + Decimal.Parse(JB5081.Text))
        JB5092.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB5012.Text) + Decimal.Parse(JB5032.Text) + Decimal.Parse(JB5062.Text) + Decimal.Parse(JB5082.Text))
        ' This depends on the four section-5 differences above it and equals 5091 - 5092 - 5096.
        JB5093.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB5013.Text) + Decimal.Parse(JB5033.Text) + Decimal.Parse(JB5063.Text) + Decimal.Parse(JB5083.Text))
        JB5096.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB5016.Text) + Decimal.Parse(JB5036.Text) + Decimal.Parse(JB5066.Text) + Decimal.Parse(JB5086.Text))
        ' Section 4 is computed last, matching its place in the check order.
        JB4013.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB4011.Text) - Decimal.Parse(JB4012.Text) - Decimal.Parse(JB4016.Text))
        JB4023.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB4021.Text) - Decimal.Parse(JB4022.Text) - Decimal.Parse(JB4026.Text))
        JB4033.Text = String.Format("{0:###,###,###,###,##0}", 0 - Decimal.Parse(JB4032.Text) - Decimal.Parse(JB4036.Text))
        JB4063.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB4061.Text) - Decimal.Parse(JB4062.Text) - Decimal.Parse(JB4066.Text))
        JB4083.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB4081.Text) - Decimal.Parse(JB4082.Text) - Decimal.Parse(JB4086.Text))
        JB4091.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB4011.Text) + Decimal.Parse(JB4061.Text) + Decimal.Parse(JB4081.Text))
        JB4092.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB4012.Text) + Decimal.Parse(JB4032.Text) + Decimal.Parse(JB4062.Text) + Decimal.Parse(JB4082.Text))
        ' This depends on the four section-4 differences above it and equals 4091 - 4092 - 4096.
        JB4093.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB4013.Text) + Decimal.Parse(JB4033.Text) + Decimal.Parse(JB4063.Text) + Decimal.Parse(JB4083.Text))
        ' This is the last derived box. From here on, the texts of every box on the grid are final
        ' for this call, whether the result is True or False.
        JB4096.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB4016.Text) + Decimal.Parse(JB4036.Text) + Decimal.Parse(JB4066.Text) + Decimal.Parse(JB4086.Text))

        ' This runs after all boxes and derived rows are rewritten, so the warning appears over a
        ' page that already shows the zeros and the recomputed totals.
        If first = True Then
            ' The title and text passed here are the data-check warning that asks the user to
            ' review the entries.
            Call JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Only the first failing box in check order gets focus. The other reset boxes show "0"
            ' with nothing else to mark them.
            firstctrl.Focus()
            ' Returning False does not undo any changes. The reset zeros, the reformatted values
            ' and the recalculated totals stay on the page that is sent back.
            Gamen_Check = False
        Else
            ' True is returned only when first was never set. At that point each typed box holds
            ' its reformatted value and each derived box holds the total recomputed from those
            ' values.
            Gamen_Check = True
        End If

    End Function
End Class
