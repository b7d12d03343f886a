' Checks and totals a grid of amount text boxes on an ASP.NET page, arranged as 17 groups named
' JB101x through JB117x, each with entry boxes in positions 2, 3, 5, 6, 7 and 9. Gamen_Check
' narrows every entry to half-width characters, replaces any entry that is not a number with 0,
' and rewrites each valid one as a grouped whole number. It then recomputes the group totals in
' position 1 and the column totals JB1281 to JB1289 from that rewritten text. The checking pass
' must finish before the totals, because the totals read every entry box with Decimal.Parse and
' need each one to be parseable. The Boolean result reports whether every entry passed, and on
' failure focus moves to the first rejected box.
Imports System.Web.UI.WebControls

Partial Public Class JB525画
    Inherits System.Web.UI.Page

    '-----------------------------------------------------------------------------------------------------------------------
    Private Function Gamen_Check() As Boolean

        ' Becomes True at the first entry that fails the numeric test and stays True. It decides
        ' the return value and whether the message and focus change at the end run. It is never
        ' reset inside the method, so one bad box among the 102 checked is enough to make the
        ' result False.
        Dim KakuninFlg As Boolean = False
        ' Holds the first box, in check order, whose entry was rejected. It is assigned in the
        ' same statement that sets KakuninFlg, so whenever KakuninFlg is True this is not Nothing
        ' and the Focus call at the end has a target. With errors in JB1016 and JB1043, it keeps
        ' JB1016.
        Dim FirstItem As TextBox = Nothing

        '半角変換⇒数字チェック
        JB1012.Text = StrConv(JB1012.Text, VbStrConv.Narrow)
        ' Narrowing comes first, so Decimal.TryParse and Decimal.Parse see half-width text. For example,
        ' "１，２３４" typed in full-width form arrives as "1,234". A leading sign and thousands
        ' separators are accepted, so an earlier formatted value such as "1,234,568" passes again.
        If Decimal.TryParse(JB1012.Text, Nothing) = False Then
            ' Anything Decimal.TryParse rejects is replaced by 0, including an empty box. So a blank
            ' field counts as an error and shows 0 afterwards, and the text that was typed is not
            ' kept. The Integer 0 becomes the string "0" only by implicit conversion, which needs
            ' Option Strict Off.
            JB1012.Text = 0
            ' In a single-line If, everything after Then, including the part after the colon, runs
            ' only when the condition holds. So the flag and FirstItem change together, and only
            ' on the first failure. Later failures leave FirstItem pointing at the earliest bad
            ' box.
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1012
        Else
            ' Decimal.Parse reads the narrowed input. The pattern keeps no decimal places, so any
            ' fraction is rounded away in the text the user sees: 1234567.6 becomes "1,234,568".
            ' The group separator and group size come from the current culture. The number of #
            ' placeholders does not limit the length: 12345678901234567 still prints in full as
            ' "12,345,678,901,234,567". Decimal.TryParse and Decimal.Parse accept this output again. So
            ' running the check a second time on the same page leaves a formatted value unchanged,
            ' and the totals below can parse it.
            JB1012.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1012.Text))
        End If
        '半角変換⇒数字チェック
        JB1013.Text = StrConv(JB1013.Text, VbStrConv.Narrow)
        ' The same narrow, test and rewrite sequence as JB1012 is repeated for each entry box
        ' below. Passing Nothing as the result argument throws away the parsed value, and CDec
        ' reads the text again in the Else branch. A failing box does not stop the checks: every
        ' remaining box is still narrowed and reformatted.
        If Decimal.TryParse(JB1013.Text, Nothing) = False Then
            ' The 0 written here is what the group and column totals later read, so a rejected
            ' entry adds nothing to them. An entry of "12a" in JB1013 becomes "0", and JB1011 is
            ' summed as if the box held zero.
            JB1013.Text = 0
            ' Reached only for a rejected entry. When JB1012 already failed, the flag is already
            ' True, so FirstItem stays at JB1012.
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1013
        Else
            ' Negative amounts pass the test and keep their sign: "-2500" is rewritten as "-2,500"
            ' and lowers JB1011 and the position 3 column total JB1283 by 2,500.
            JB1013.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1013.Text))
        End If
        '半角変換⇒数字チェック
        JB1015.Text = StrConv(JB1015.Text, VbStrConv.Narrow)
        ' This method checks no box ending in 4 or 8. Position 5 follows position 3 directly, and
        ' the group total adds only positions 2, 3, 5, 6 and 7.
        If Decimal.TryParse(JB1015.Text, Nothing) = False Then
            JB1015.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1015
        Else
            JB1015.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1015.Text))
        End If
        '半角変換⇒数字チェック
        JB1016.Text = StrConv(JB1016.Text, VbStrConv.Narrow)
        ' Each box is narrowed and rewritten in place, so any code that reads JB1016.Text after
        ' this call sees the normalised form, not what the user typed. For example, full-width
        ' "５００" is left as "500".
        If Decimal.TryParse(JB1016.Text, Nothing) = False Then
            JB1016.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1016
        Else
            JB1016.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1016.Text))
        End If
        '半角変換⇒数字チェック
        JB1017.Text = StrConv(JB1017.Text, VbStrConv.Narrow)
        ' JB1017 is the last of the five addends of JB1011. The same five positions are used in
        ' every group, and the group total lines below rely on that layout.
        If Decimal.TryParse(JB1017.Text, Nothing) = False Then
            JB1017.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1017
        Else
            JB1017.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1017.Text))
        End If
        '半角変換⇒数字チェック
        JB1019.Text = StrConv(JB1019.Text, VbStrConv.Narrow)
        ' Position 9 is checked and formatted like the others but is not part of JB1011. It
        ' reaches only the column total JB1289, so 500 here leaves JB1011 unchanged and raises
        ' JB1289 by 500.
        If Decimal.TryParse(JB1019.Text, Nothing) = False Then
            JB1019.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1019
        Else
            JB1019.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1019.Text))
        End If
        '半角変換⇒数字チェック
        JB1022.Text = StrConv(JB1022.Text, VbStrConv.Narrow)
        ' The second group starts here. Its entries feed JB1021 and the matching column totals.
        ' Every group through JB117x repeats the same six checks in the order 2, 3, 5, 6, 7, 9,
        ' and this order decides which box gets focus.
        If Decimal.TryParse(JB1022.Text, Nothing) = False Then
            JB1022.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1022
        Else
            JB1022.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1022.Text))
        End If
        '半角変換⇒数字チェック
        JB1023.Text = StrConv(JB1023.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1023.Text, Nothing) = False Then
            JB1023.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1023
        Else
            JB1023.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1023.Text))
        End If
        '半角変換⇒数字チェック
        JB1025.Text = StrConv(JB1025.Text, VbStrConv.Narrow)
        ' Position 5 boxes are counted twice on the page: once in their group total JB1021 and
        ' once in the column total JB1285. Only the group total path leads into JB1281.
        If Decimal.TryParse(JB1025.Text, Nothing) = False Then
            JB1025.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1025
        Else
            JB1025.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1025.Text))
        End If
        '半角変換⇒数字チェック
        JB1026.Text = StrConv(JB1026.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1026.Text, Nothing) = False Then
            JB1026.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1026
        Else
            JB1026.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1026.Text))
        End If
        '半角変換⇒数字チェック
        JB1027.Text = StrConv(JB1027.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1027.Text, Nothing) = False Then
            JB1027.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1027
        Else
            JB1027.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1027.Text))
        End If
        '半角変換⇒数字チェック
        JB1029.Text = StrConv(JB1029.Text, VbStrConv.Narrow)
        ' Like JB1019, this position 9 box counts toward JB1289 only.
        If Decimal.TryParse(JB1029.Text, Nothing) = False Then
            JB1029.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1029
        Else
            JB1029.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1029.Text))
        End If
        '半角変換⇒数字チェック
        JB1032.Text = StrConv(JB1032.Text, VbStrConv.Narrow)
        ' Check order, not screen position, decides the focus target. If both JB1035 and JB1032
        ' are rejected, JB1032 gets focus because it is tested first, and JB1035 is still reset to
        ' 0.
        If Decimal.TryParse(JB1032.Text, Nothing) = False Then
            JB1032.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1032
        Else
            JB1032.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1032.Text))
        End If
        '半角変換⇒数字チェック
        JB1033.Text = StrConv(JB1033.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1033.Text, Nothing) = False Then
            JB1033.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1033
        Else
            JB1033.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1033.Text))
        End If
        '半角変換⇒数字チェック
        JB1035.Text = StrConv(JB1035.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1035.Text, Nothing) = False Then
            JB1035.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1035
        Else
            JB1035.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1035.Text))
        End If
        '半角変換⇒数字チェック
        JB1036.Text = StrConv(JB1036.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1036.Text, Nothing) = False Then
            JB1036.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1036
        Else
            JB1036.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1036.Text))
        End If
        '半角変換⇒数字チェック
        JB1037.Text = StrConv(JB1037.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1037.Text, Nothing) = False Then
            JB1037.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1037
        Else
            JB1037.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1037.Text))
        End If
        '半角変換⇒数字チェック
        JB1039.Text = StrConv(JB1039.Text, VbStrConv.Narrow)
        ' A rejected position 9 entry also sets KakuninFlg. So a bad value here fails the whole
        ' check even though it affects no group total.
        If Decimal.TryParse(JB1039.Text, Nothing) = False Then
            JB1039.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1039
        Else
            JB1039.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1039.Text))
        End If
        '半角変換⇒数字チェック
        JB1042.Text = StrConv(JB1042.Text, VbStrConv.Narrow)
        ' Each value is accepted only within the Decimal range. An entry of thirty digits exceeds
        ' Decimal.MaxValue, about 7.9 × 10^28, so TryParse returns False and the box becomes 0
        ' instead of throwing.
        If Decimal.TryParse(JB1042.Text, Nothing) = False Then
            JB1042.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1042
        Else
            JB1042.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1042.Text))
        End If
        '半角変換⇒数字チェック
        JB1043.Text = StrConv(JB1043.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1043.Text, Nothing) = False Then
            JB1043.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1043
        Else
            JB1043.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1043.Text))
        End If
        '半角変換⇒数字チェック
        JB1045.Text = StrConv(JB1045.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1045.Text, Nothing) = False Then
            JB1045.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1045
        Else
            JB1045.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1045.Text))
        End If
        '半角変換⇒数字チェック
        JB1046.Text = StrConv(JB1046.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1046.Text, Nothing) = False Then
            JB1046.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1046
        Else
            JB1046.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1046.Text))
        End If
        '半角変換⇒数字チェック
        JB1047.Text = StrConv(JB1047.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1047.Text, Nothing) = False Then
            JB1047.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1047
        Else
            JB1047.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1047.Text))
        End If
        '半角変換⇒数字チェック
        JB1049.Text = StrConv(JB1049.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1049.Text, Nothing) = False Then
            JB1049.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1049
        Else
            JB1049.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1049.Text))
        End If
        '半角変換⇒数字チェック
        JB1052.Text = StrConv(JB1052.Text, VbStrConv.Narrow)
        ' Rounding happens per box, before any addition. With JB1052 = 1.4 and JB1053 = 1.4, each
        ' displays as 1. Because the totals parse the displayed text, JB1051 gets 2 from them, not
        ' the 3 that rounding 2.8 would give.
        If Decimal.TryParse(JB1052.Text, Nothing) = False Then
            JB1052.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1052
        Else
            JB1052.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1052.Text))
        End If
        '半角変換⇒数字チェック
        JB1053.Text = StrConv(JB1053.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1053.Text, Nothing) = False Then
            JB1053.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1053
        Else
            JB1053.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1053.Text))
        End If
        '半角変換⇒数字チェック
        JB1055.Text = StrConv(JB1055.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1055.Text, Nothing) = False Then
            JB1055.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1055
        Else
            JB1055.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1055.Text))
        End If
        '半角変換⇒数字チェック
        JB1056.Text = StrConv(JB1056.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1056.Text, Nothing) = False Then
            JB1056.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1056
        Else
            JB1056.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1056.Text))
        End If
        '半角変換⇒数字チェック
        JB1057.Text = StrConv(JB1057.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1057.Text, Nothing) = False Then
            JB1057.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1057
        Else
            JB1057.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1057.Text))
        End If
        '半角変換⇒数字チェック
        JB1059.Text = StrConv(JB1059.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1059.Text, Nothing) = False Then
            JB1059.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1059
        Else
            JB1059.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1059.Text))
        End If
        '半角変換⇒数字チェック
        JB1062.Text = StrConv(JB1062.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1062.Text, Nothing) = False Then
            JB1062.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1062
        Else
            JB1062.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1062.Text))
        End If
        '半角変換⇒数字チェック
        JB1063.Text = StrConv(JB1063.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1063.Text, Nothing) = False Then
            JB1063.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1063
        Else
            JB1063.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1063.Text))
        End If
        '半角変換⇒数字チェック
        JB1065.Text = StrConv(JB1065.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1065.Text, Nothing) = False Then
            JB1065.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1065
        Else
            JB1065.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1065.Text))
        End If
        '半角変換⇒数字チェック
        JB1066.Text = StrConv(JB1066.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1066.Text, Nothing) = False Then
            JB1066.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1066
        Else
            JB1066.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1066.Text))
        End If
        '半角変換⇒数字チェック
        JB1067.Text = StrConv(JB1067.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1067.Text, Nothing) = False Then
            JB1067.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1067
        Else
            JB1067.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1067.Text))
        End If
        '半角変換⇒数字チェック
        JB1069.Text = StrConv(JB1069.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1069.Text, Nothing) = False Then
            JB1069.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1069
        Else
            JB1069.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1069.Text))
        End If
        '半角変換⇒数字チェック
        JB1072.Text = StrConv(JB1072.Text, VbStrConv.Narrow)
        ' Exponent notation is outside the default number style used by TryParse. So "1E3" fails
        ' and becomes 0 rather than 1,000.
        If Decimal.TryParse(JB1072.Text, Nothing) = False Then
            JB1072.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1072
        Else
            JB1072.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1072.Text))
        End If
        '半角変換⇒数字チェック
        JB1073.Text = StrConv(JB1073.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1073.Text, Nothing) = False Then
            JB1073.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1073
        Else
            JB1073.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1073.Text))
        End If
        '半角変換⇒数字チェック
        JB1075.Text = StrConv(JB1075.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1075.Text, Nothing) = False Then
            JB1075.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1075
        Else
            JB1075.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1075.Text))
        End If
        '半角変換⇒数字チェック
        JB1076.Text = StrConv(JB1076.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1076.Text, Nothing) = False Then
            JB1076.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1076
        Else
            JB1076.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1076.Text))
        End If
        '半角変換⇒数字チェック
        JB1077.Text = StrConv(JB1077.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1077.Text, Nothing) = False Then
            JB1077.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1077
        Else
            JB1077.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1077.Text))
        End If
        '半角変換⇒数字チェック
        JB1079.Text = StrConv(JB1079.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1079.Text, Nothing) = False Then
            JB1079.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1079
        Else
            JB1079.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1079.Text))
        End If
        '半角変換⇒数字チェック
        JB1082.Text = StrConv(JB1082.Text, VbStrConv.Narrow)
        ' The default number style does not allow a currency symbol. An amount typed with one is
        ' rejected and replaced by 0, and the method returns False.
        If Decimal.TryParse(JB1082.Text, Nothing) = False Then
            JB1082.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1082
        Else
            JB1082.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1082.Text))
        End If
        '半角変換⇒数字チェック
        JB1083.Text = StrConv(JB1083.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1083.Text, Nothing) = False Then
            JB1083.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1083
        Else
            JB1083.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1083.Text))
        End If
        '半角変換⇒数字チェック
        JB1085.Text = StrConv(JB1085.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1085.Text, Nothing) = False Then
            JB1085.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1085
        Else
            JB1085.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1085.Text))
        End If
        '半角変換⇒数字チェック
        JB1086.Text = StrConv(JB1086.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1086.Text, Nothing) = False Then
            JB1086.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1086
        Else
            JB1086.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1086.Text))
        End If
        '半角変換⇒数字チェック
        JB1087.Text = StrConv(JB1087.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1087.Text, Nothing) = False Then
            JB1087.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1087
        Else
            JB1087.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1087.Text))
        End If
        '半角変換⇒数字チェック
        JB1089.Text = StrConv(JB1089.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1089.Text, Nothing) = False Then
            JB1089.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1089
        Else
            JB1089.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1089.Text))
        End If
        '半角変換⇒数字チェック
        JB1092.Text = StrConv(JB1092.Text, VbStrConv.Narrow)
        ' Group separators are accepted loosely within the integer part, so an entry such as
        ' "1,2,3" passes and is rewritten as "123".
        If Decimal.TryParse(JB1092.Text, Nothing) = False Then
            JB1092.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1092
        Else
            JB1092.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1092.Text))
        End If
        '半角変換⇒数字チェック
        JB1093.Text = StrConv(JB1093.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1093.Text, Nothing) = False Then
            JB1093.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1093
        Else
            JB1093.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1093.Text))
        End If
        '半角変換⇒数字チェック
        JB1095.Text = StrConv(JB1095.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1095.Text, Nothing) = False Then
            JB1095.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1095
        Else
            JB1095.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1095.Text))
        End If
        '半角変換⇒数字チェック
        JB1096.Text = StrConv(JB1096.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1096.Text, Nothing) = False Then
            JB1096.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1096
        Else
            JB1096.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1096.Text))
        End If
        '半角変換⇒数字チェック
        JB1097.Text = StrConv(JB1097.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1097.Text, Nothing) = False Then
            JB1097.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1097
        Else
            JB1097.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1097.Text))
        End If
        '半角変換⇒数字チェック
        JB1099.Text = StrConv(JB1099.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1099.Text, Nothing) = False Then
            JB1099.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1099
        Else
            JB1099.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1099.Text))
        End If
        '半角変換⇒数字チェック
        JB1102.Text = StrConv(JB1102.Text, VbStrConv.Narrow)
        ' A leading plus sign is allowed and dropped, so "+500" becomes "500". A fraction such as
        ' "12.75" passes and is shown as "13".
        If Decimal.TryParse(JB1102.Text, Nothing) = False Then
            JB1102.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1102
        Else
            JB1102.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1102.Text))
        End If
        '半角変換⇒数字チェック
        JB1103.Text = StrConv(JB1103.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1103.Text, Nothing) = False Then
            JB1103.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1103
        Else
            JB1103.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1103.Text))
        End If
        '半角変換⇒数字チェック
        JB1105.Text = StrConv(JB1105.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1105.Text, Nothing) = False Then
            JB1105.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1105
        Else
            JB1105.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1105.Text))
        End If
        '半角変換⇒数字チェック
        JB1106.Text = StrConv(JB1106.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1106.Text, Nothing) = False Then
            JB1106.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1106
        Else
            JB1106.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1106.Text))
        End If
        '半角変換⇒数字チェック
        JB1107.Text = StrConv(JB1107.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1107.Text, Nothing) = False Then
            JB1107.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1107
        Else
            JB1107.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1107.Text))
        End If
        '半角変換⇒数字チェック
        JB1109.Text = StrConv(JB1109.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1109.Text, Nothing) = False Then
            JB1109.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1109
        Else
            JB1109.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1109.Text))
        End If
        '半角変換⇒数字チェック
        JB1112.Text = StrConv(JB1112.Text, VbStrConv.Narrow)
        ' Zero written as "0", "000" or "0.0" passes and shows "0", because the pattern ends in a
        ' 0 placeholder and always prints at least one digit. Only text that fails the test sets
        ' the flag.
        If Decimal.TryParse(JB1112.Text, Nothing) = False Then
            JB1112.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1112
        Else
            JB1112.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1112.Text))
        End If
        '半角変換⇒数字チェック
        JB1113.Text = StrConv(JB1113.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1113.Text, Nothing) = False Then
            JB1113.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1113
        Else
            JB1113.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1113.Text))
        End If
        '半角変換⇒数字チェック
        JB1115.Text = StrConv(JB1115.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1115.Text, Nothing) = False Then
            JB1115.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1115
        Else
            JB1115.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1115.Text))
        End If
        '半角変換⇒数字チェック
        JB1116.Text = StrConv(JB1116.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1116.Text, Nothing) = False Then
            JB1116.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1116
        Else
            JB1116.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1116.Text))
        End If
        '半角変換⇒数字チェック
        JB1117.Text = StrConv(JB1117.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1117.Text, Nothing) = False Then
            JB1117.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1117
        Else
            JB1117.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1117.Text))
        End If
        '半角変換⇒数字チェック
        JB1119.Text = StrConv(JB1119.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1119.Text, Nothing) = False Then
            JB1119.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1119
        Else
            JB1119.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1119.Text))
        End If
        '半角変換⇒数字チェック
        JB1122.Text = StrConv(JB1122.Text, VbStrConv.Narrow)
        ' Negative values are summed like any other. An entry of "-1,500" here subtracts 1,500
        ' from JB1121 and from the position 2 column total JB1282.
        If Decimal.TryParse(JB1122.Text, Nothing) = False Then
            JB1122.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1122
        Else
            JB1122.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1122.Text))
        End If
        '半角変換⇒数字チェック
        JB1123.Text = StrConv(JB1123.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1123.Text, Nothing) = False Then
            JB1123.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1123
        Else
            JB1123.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1123.Text))
        End If
        '半角変換⇒数字チェック
        JB1125.Text = StrConv(JB1125.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1125.Text, Nothing) = False Then
            JB1125.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1125
        Else
            JB1125.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1125.Text))
        End If
        '半角変換⇒数字チェック
        JB1126.Text = StrConv(JB1126.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1126.Text, Nothing) = False Then
            JB1126.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1126
        Else
            JB1126.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1126.Text))
        End If
        '半角変換⇒数字チェック
        JB1127.Text = StrConv(JB1127.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1127.Text, Nothing) = False Then
            JB1127.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1127
        Else
            JB1127.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1127.Text))
        End If
        '半角変換⇒数字チェック
        JB1129.Text = StrConv(JB1129.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1129.Text, Nothing) = False Then
            JB1129.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1129
        Else
            JB1129.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1129.Text))
        End If
        '半角変換⇒数字チェック
        JB1132.Text = StrConv(JB1132.Text, VbStrConv.Narrow)
        ' The default number style has no parentheses or hexadecimal forms. So "(500)" is rejected
        ' and set to 0 instead of being read as minus 500.
        If Decimal.TryParse(JB1132.Text, Nothing) = False Then
            JB1132.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1132
        Else
            JB1132.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1132.Text))
        End If
        '半角変換⇒数字チェック
        JB1133.Text = StrConv(JB1133.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1133.Text, Nothing) = False Then
            JB1133.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1133
        Else
            JB1133.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1133.Text))
        End If
        '半角変換⇒数字チェック
        JB1135.Text = StrConv(JB1135.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1135.Text, Nothing) = False Then
            JB1135.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1135
        Else
            JB1135.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1135.Text))
        End If
        '半角変換⇒数字チェック
        JB1136.Text = StrConv(JB1136.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1136.Text, Nothing) = False Then
            JB1136.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1136
        Else
            JB1136.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1136.Text))
        End If
        '半角変換⇒数字チェック
        JB1137.Text = StrConv(JB1137.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1137.Text, Nothing) = False Then
            JB1137.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1137
        Else
            JB1137.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1137.Text))
        End If
        '半角変換⇒数字チェック
        JB1139.Text = StrConv(JB1139.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1139.Text, Nothing) = False Then
            JB1139.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1139
        Else
            JB1139.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1139.Text))
        End If
        '半角変換⇒数字チェック
        JB1142.Text = StrConv(JB1142.Text, VbStrConv.Narrow)
        ' Narrowing changes only the width of characters. Text that is still not a number
        ' afterwards, such as kanji numerals, fails the test and is replaced by 0.
        If Decimal.TryParse(JB1142.Text, Nothing) = False Then
            JB1142.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1142
        Else
            JB1142.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1142.Text))
        End If
        '半角変換⇒数字チェック
        JB1143.Text = StrConv(JB1143.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1143.Text, Nothing) = False Then
            JB1143.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1143
        Else
            JB1143.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1143.Text))
        End If
        '半角変換⇒数字チェック
        JB1145.Text = StrConv(JB1145.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1145.Text, Nothing) = False Then
            JB1145.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1145
        Else
            JB1145.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1145.Text))
        End If
        '半角変換⇒数字チェック
        JB1146.Text = StrConv(JB1146.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1146.Text, Nothing) = False Then
            JB1146.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1146
        Else
            JB1146.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1146.Text))
        End If
        '半角変換⇒数字チェック
        JB1147.Text = StrConv(JB1147.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1147.Text, Nothing) = False Then
            JB1147.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1147
        Else
            JB1147.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1147.Text))
        End If
        '半角変換⇒数字チェック
        JB1149.Text = StrConv(JB1149.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1149.Text, Nothing) = False Then
            JB1149.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1149
        Else
            JB1149.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1149.Text))
        End If
        '半角変換⇒数字チェック
        JB1152.Text = StrConv(JB1152.Text, VbStrConv.Narrow)
        ' Separators are read in the current culture, which is the same for TryParse here and
        ' Decimal.Parse in the totals. In a culture where the comma groups digits, "12,5" is read
        ' as 125, not twelve and a half.
        If Decimal.TryParse(JB1152.Text, Nothing) = False Then
            JB1152.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1152
        Else
            JB1152.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1152.Text))
        End If
        '半角変換⇒数字チェック
        JB1153.Text = StrConv(JB1153.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1153.Text, Nothing) = False Then
            JB1153.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1153
        Else
            JB1153.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1153.Text))
        End If
        '半角変換⇒数字チェック
        JB1155.Text = StrConv(JB1155.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1155.Text, Nothing) = False Then
            JB1155.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1155
        Else
            JB1155.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1155.Text))
        End If
        '半角変換⇒数字チェック
        JB1156.Text = StrConv(JB1156.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1156.Text, Nothing) = False Then
            JB1156.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1156
        Else
            JB1156.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1156.Text))
        End If
        '半角変換⇒数字チェック
        JB1157.Text = StrConv(JB1157.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1157.Text, Nothing) = False Then
            JB1157.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1157
        Else
            JB1157.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1157.Text))
        End If
        '半角変換⇒数字チェック
        JB1159.Text = StrConv(JB1159.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1159.Text, Nothing) = False Then
            JB1159.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1159
        Else
            JB1159.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1159.Text))
        End If
        '半角変換⇒数字チェック
        JB1162.Text = StrConv(JB1162.Text, VbStrConv.Narrow)
        ' Every group is checked in full before any total is computed. JB1162 to JB1169 must all
        ' hold parseable text by the time JB1161 and the column totals read them.
        If Decimal.TryParse(JB1162.Text, Nothing) = False Then
            JB1162.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1162
        Else
            JB1162.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1162.Text))
        End If
        '半角変換⇒数字チェック
        JB1163.Text = StrConv(JB1163.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1163.Text, Nothing) = False Then
            JB1163.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1163
        Else
            JB1163.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1163.Text))
        End If
        '半角変換⇒数字チェック
        JB1165.Text = StrConv(JB1165.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1165.Text, Nothing) = False Then
            JB1165.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1165
        Else
            JB1165.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1165.Text))
        End If
        '半角変換⇒数字チェック
        JB1166.Text = StrConv(JB1166.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1166.Text, Nothing) = False Then
            JB1166.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1166
        Else
            JB1166.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1166.Text))
        End If
        '半角変換⇒数字チェック
        JB1167.Text = StrConv(JB1167.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1167.Text, Nothing) = False Then
            JB1167.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1167
        Else
            JB1167.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1167.Text))
        End If
        '半角変換⇒数字チェック
        JB1169.Text = StrConv(JB1169.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1169.Text, Nothing) = False Then
            JB1169.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1169
        Else
            JB1169.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1169.Text))
        End If
        '半角変換⇒数字チェック
        JB1172.Text = StrConv(JB1172.Text, VbStrConv.Narrow)
        ' This is the last group. Its boxes are the last ones that can become FirstItem, so an
        ' error here gets focus only when every earlier box passed.
        If Decimal.TryParse(JB1172.Text, Nothing) = False Then
            JB1172.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1172
        Else
            JB1172.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1172.Text))
        End If
        '半角変換⇒数字チェック
        JB1173.Text = StrConv(JB1173.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1173.Text, Nothing) = False Then
            JB1173.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1173
        Else
            JB1173.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1173.Text))
        End If
        '半角変換⇒数字チェック
        JB1175.Text = StrConv(JB1175.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1175.Text, Nothing) = False Then
            JB1175.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1175
        Else
            JB1175.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1175.Text))
        End If
        '半角変換⇒数字チェック
        JB1176.Text = StrConv(JB1176.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1176.Text, Nothing) = False Then
            JB1176.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1176
        Else
            JB1176.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1176.Text))
        End If
        '半角変換⇒数字チェック
        JB1177.Text = StrConv(JB1177.Text, VbStrConv.Narrow)
        If Decimal.TryParse(JB1177.Text, Nothing) = False Then
            JB1177.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1177
        Else
            JB1177.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1177.Text))
        End If
        '半角変換⇒数字チェック
        JB1179.Text = StrConv(JB1179.Text, VbStrConv.Narrow)
        ' This is the last box checked. After it KakuninFlg is final, because the total lines
        ' below only read the boxes and never touch the flag.
        If Decimal.TryParse(JB1179.Text, Nothing) = False Then
            JB1179.Text = 0
            If KakuninFlg = False Then KakuninFlg = True : FirstItem = JB1179
        Else
            JB1179.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1179.Text))
        End If

        ' Totals are built from the Text just rewritten above, not from the raw input, so each
        ' addend is the rounded, validated value or 0. Decimal.Parse uses the same default style
        ' and culture as TryParse, so the grouped text parses back. With JB1012 to JB1017 at
        ' 1,000, 2,000, 0, 500 and 250 and JB1019 at 99, JB1011 shows 3,750. A sum outside the
        ' Decimal range throws OverflowException, which is not caught in this method.
        JB1011.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1012.Text) + Decimal.Parse(JB1013.Text) + Decimal.Parse(JB1015.Text) + Decimal.Parse(JB1016.Text) + Decimal.Parse(JB1017.Text))
        ' Like every group total, this overwrites whatever JB1021 held. JB1021 itself is never
        ' checked here, so text typed directly into a total box is replaced.
        JB1021.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1022.Text) + Decimal.Parse(JB1023.Text) + Decimal.Parse(JB1025.Text) + Decimal.Parse(JB1026.Text) + Decimal.Parse(JB1027.Text))
        ' Each group total uses only its own group's boxes, so the order of these seventeen lines
        ' among themselves does not matter. What matters is that all seventeen run before the
        ' JB1281 line.
        JB1031.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1032.Text) + Decimal.Parse(JB1033.Text) + Decimal.Parse(JB1035.Text) + Decimal.Parse(JB1036.Text) + Decimal.Parse(JB1037.Text))
        JB1041.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1042.Text) + Decimal.Parse(JB1043.Text) + Decimal.Parse(JB1045.Text) + Decimal.Parse(JB1046.Text) + Decimal.Parse(JB1047.Text))
        JB1051.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1052.Text) + Decimal.Parse(JB1053.Text) + Decimal.Parse(JB1055.Text) + Decimal.Parse(JB1056.Text) + Decimal.Parse(JB1057.Text))
        JB1061.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1062.Text) + Decimal.Parse(JB1063.Text) + Decimal.Parse(JB1065.Text) + Decimal.Parse(JB1066.Text) + Decimal.Parse(JB1067.Text))
        ' Group totals are computed even when KakuninFlg is True. The page therefore shows updated
        ' totals alongside the error message, with rejected boxes counted as 0.
        JB1071.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1072.Text) + Decimal.Parse(JB1073.Text) + Decimal.Parse(JB1075.Text) + Decimal.Parse(JB1076.Text) + Decimal.Parse(JB1077.Text))
        JB1081.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1082.Text) + Decimal.Parse(JB1083.Text) + Decimal.Parse(JB1085.Text) + Decimal.Parse(JB1086.Text) + Decimal.Parse(JB1087.Text))
        JB1091.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1092.Text) + Decimal.Parse(JB1093.Text) + Decimal.Parse(JB1095.Text) + Decimal.Parse(JB1096.Text) + Decimal.Parse(JB1097.Text))
        JB1101.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1102.Text) + Decimal.Parse(JB1103.Text) + Decimal.Parse(JB1105.Text) + Decimal.Parse(JB1106.Text) + Decimal.Parse(JB1107.Text))
        JB1111.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1112.Text) + Decimal.Parse(JB1113.Text) + Decimal.Parse(JB1115.Text) + Decimal.Parse(JB1116.Text) + Decimal.Parse(JB1117.Text))
        ' Each group total is written with the same pattern as the entries. The grand total line
        ' below can therefore parse it back with Decimal.Parse.
        JB1121.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1122.Text) + Decimal.Parse(JB1123.Text) + Decimal.Parse(JB1125.Text) + Decimal.Parse(JB1126.Text) + Decimal.Parse(JB1127.Text))
        JB1131.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1132.Text) + Decimal.Parse(JB1133.Text) + Decimal.Parse(JB1135.Text) + Decimal.Parse(JB1136.Text) + Decimal.Parse(JB1137.Text))
        JB1141.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1142.Text) + Decimal.Parse(JB1143.Text) + Decimal.Parse(JB1145.Text) + Decimal.Parse(JB1146.Text) + Decimal.Parse(JB1147.Text))
        JB1151.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1152.Text) + Decimal.Parse(JB1153.Text) + Decimal.Parse(JB1155.Text) + Decimal.Parse(JB1156.Text) + Decimal.Parse(JB1157.Text))
        JB1161.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1162.Text) + Decimal.Parse(JB1163.Text) + Decimal.Parse(JB1165.Text) + Decimal.Parse(JB1166.Text) + Decimal.Parse(JB1167.Text))
        ' This is the last group total. JB1171 must be set before the JB1281 line, which reads all
        ' seventeen group totals from their Text.
        JB1171.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1172.Text) + Decimal.Parse(JB1173.Text) + Decimal.Parse(JB1175.Text) + Decimal.Parse(JB1176.Text) + Decimal.Parse(JB1177.Text))
        ' The grand total is summed from the seventeen group totals rather than from the 85 entry
        ' boxes, so it depends on the lines above running first. Placed above them, it would read
        ' whatever those boxes held before this call, and Decimal.Parse would throw on non-numeric
        ' text. Position 9 boxes never reach it.
        JB1281.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1011.Text) + Decimal.Parse(JB1021.Text) + Decimal.Parse(JB1031.Text) + Decimal.Parse(JB1041.Text) + Decimal.Parse(JB1051.Text) _
                                                         + Decimal.Parse(JB1061.Text) + Decimal.Parse(JB1071.Text) + Decimal.Parse(JB1081.Text) + Decimal.Parse(JB1091.Text) + Decimal.Parse(JB1101.Text) + Decimal.Parse(JB1111.Text) + Decimal.Parse(JB1121.Text) + Decimal.Parse(JB1131.Text) + Decimal.Parse(JB1141.Text) + Decimal.Parse(JB1151.Text) + Decimal.Parse(JB1161.Text) + Decimal.Parse(JB1171.Text))
        ' The position 2 column total is summed straight from the seventeen entry boxes. Both
        ' sides add the same 85 displayed values, so JB1282 + JB1283 + JB1285 + JB1286 + JB1287
        ' equals JB1281 whenever no sum overflows.
        JB1282.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1012.Text) + Decimal.Parse(JB1022.Text) + Decimal.Parse(JB1032.Text) + Decimal.Parse(JB1042.Text) + Decimal.Parse(JB1052.Text) _
                                                         + Decimal.Parse(JB1062.Text) + Decimal.Parse(JB1072.Text) + Decimal.Parse(JB1082.Text) + Decimal.Parse(JB1092.Text) + Decimal.Parse(JB1102.Text) + Decimal.Parse(JB1112.Text) + Decimal.Parse(JB1122.Text) + Decimal.Parse(JB1132.Text) + Decimal.Parse(JB1142.Text) + Decimal.Parse(JB1152.Text) + Decimal.Parse(JB1162.Text) + Decimal.Parse(JB1172.Text))
        ' The position 3 column total sums JB1013 through JB1173, one box from each group.
        JB1283.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1013.Text) + Decimal.Parse(JB1023.Text) + Decimal.Parse(JB1033.Text) + Decimal.Parse(JB1043.Text) + Decimal.Parse(JB1053.Text) _
                                                         + Decimal.Parse(JB1063.Text) + Decimal.Parse(JB1073.Text) + Decimal.Parse(JB1083.Text) + Decimal.Parse(JB1093.Text) + Decimal.Parse(JB1103.Text) + Decimal.Parse(JB1113.Text) + Decimal.Parse(JB1123.Text) + Decimal.Parse(JB1133.Text) + Decimal.Parse(JB1143.Text) + Decimal.Parse(JB1153.Text) + Decimal.Parse(JB1163.Text) + Decimal.Parse(JB1173.Text))
        ' The position 5 column total, built the same way from the seventeen position 5 boxes.
        JB1285.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1015.Text) + Decimal.Parse(JB1025.Text) + Decimal.Parse(JB1035.Text) + Decimal.Parse(JB1045.Text) + Decimal.Parse(JB1055.Text) _
                                                         + Decimal.Parse(JB1065.Text) + Decimal.Parse(JB1075.Text) + Decimal.Parse(JB1085.Text) + Decimal.Parse(JB1095.Text) + Decimal.Parse(JB1105.Text) + Decimal.Parse(JB1115.Text) + Decimal.Parse(JB1125.Text) + Decimal.Parse(JB1135.Text) + Decimal.Parse(JB1145.Text) + Decimal.Parse(JB1155.Text) + Decimal.Parse(JB1165.Text) + Decimal.Parse(JB1175.Text))
        ' The position 6 column total. Its values are also counted in the group totals, so they
        ' appear again inside JB1281.
        JB1286.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1016.Text) + Decimal.Parse(JB1026.Text) + Decimal.Parse(JB1036.Text) + Decimal.Parse(JB1046.Text) + Decimal.Parse(JB1056.Text) _
                                                         + Decimal.Parse(JB1066.Text) + Decimal.Parse(JB1076.Text) + Decimal.Parse(JB1086.Text) + Decimal.Parse(JB1096.Text) + Decimal.Parse(JB1106.Text) + Decimal.Parse(JB1116.Text) + Decimal.Parse(JB1126.Text) + Decimal.Parse(JB1136.Text) + Decimal.Parse(JB1146.Text) + Decimal.Parse(JB1156.Text) + Decimal.Parse(JB1166.Text) + Decimal.Parse(JB1176.Text))
        ' The position 7 column total, the last of the five columns that together equal JB1281.
        JB1287.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1017.Text) + Decimal.Parse(JB1027.Text) + Decimal.Parse(JB1037.Text) + Decimal.Parse(JB1047.Text) + Decimal.Parse(JB1057.Text) _
                                                         + Decimal.Parse(JB1067.Text) + Decimal.Parse(JB1077.Text) + Decimal.Parse(JB1087.Text) + Decimal.Parse(JB1097.Text) + Decimal.Parse(JB1107.Text) + Decimal.Parse(JB1117.Text) + Decimal.Parse(JB1127.Text) + Decimal.Parse(JB1137.Text) + Decimal.Parse(JB1147.Text) + Decimal.Parse(JB1157.Text) + Decimal.Parse(JB1167.Text) + Decimal.Parse(JB1177.Text))
        ' The position 9 column total is the only place these boxes are summed, and it is not part
        ' of JB1281. With 99 in JB1019, 1 in JB1029 and every other position 9 box at 0, it shows
        ' 100.
        JB1289.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1019.Text) + Decimal.Parse(JB1029.Text) + Decimal.Parse(JB1039.Text) + Decimal.Parse(JB1049.Text) + Decimal.Parse(JB1059.Text) _
                                                         + Decimal.Parse(JB1069.Text) + Decimal.Parse(JB1079.Text) + Decimal.Parse(JB1089.Text) + Decimal.Parse(JB1099.Text) + Decimal.Parse(JB1109.Text) + Decimal.Parse(JB1119.Text) + Decimal.Parse(JB1129.Text) + Decimal.Parse(JB1139.Text) + Decimal.Parse(JB1149.Text) + Decimal.Parse(JB1159.Text) + Decimal.Parse(JB1169.Text) + Decimal.Parse(JB1179.Text))

        ' The result is decided only after all totals are rewritten. So a failed check still
        ' leaves every box in its normalised form: rejected entries as 0, valid ones grouped.
        If KakuninFlg = True Then
            ' JMsgBox is given a caption and a message asking the user to check the input. It is
            ' called once per failing call, however many boxes were rejected.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' FirstItem is not Nothing here because it is always set together with KakuninFlg.
            ' Focus goes to the first rejected box in check order.
            FirstItem.Focus()
            ' False tells the caller that at least one entry was replaced by 0. The caller gets no
            ' list of which boxes failed.
            Return False
        Else
            ' True only when all 102 entries passed Decimal.TryParse after narrowing. Even then,
            ' fractional entries have been rounded in the displayed text.
            Return True
        End If

    End Function

End Class
