' Validates and normalizes a grid of numeric text boxes on this ASP.NET page, then recomputes the
' grid's totals from them. Each input box in turn is converted to half-width characters and tested
' as a decimal. Unreadable text is replaced with "0", and readable text is rewritten as a whole
' number with thousands separators. After all 85 input boxes are handled, seventeen row totals and
' six grand totals are computed from the rewritten text, so the totals always reflect what the
' boxes now show. If any box failed, a message is shown, focus goes to the first failing box and
' the function returns False; otherwise it returns True.
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls
Partial Public Class JB523画
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' データ入力チェック
    ''' </summary>
    ''' <returns>戻り値</returns>
    Private Function Gamen_Check() As Boolean
        ' Assigning Nothing to a Boolean result gives False. The function therefore reports
        ' failure unless it reaches the success branch at the very end.
        Gamen_Check = Nothing
        '画面上のデータチェックを行う。
        Dim isError As Boolean = False
        ' isError and objControl work as a pair to remember only the earliest bad box in check
        ' order. objControl is set only in the same step that turns isError to True, so it is
        ' never Nothing when isError is True. That is what allows the Focus call near the end to
        ' run without a null check.
        Dim objControl As TextBox = Nothing
        ' StrConv with Narrow turns full-width characters, including full-width digits, into their
        ' half-width forms. This lets Decimal.TryParse and Decimal.Parse read input typed in full-width
        ' mode. First row: JB1012, JB1013, JB1015 and JB1016 feed row total JB1011, while JB1019
        ' feeds only the column 9 total.
        JB1012.Text = StrConv(JB1012.Text, VbStrConv.Narrow, 0)
        ' With its default number style, Decimal.TryParse accepts a sign, a decimal point,
        ' surrounding spaces and thousands separators. A value already rewritten as "1,234" by an
        ' earlier check therefore passes again on the next post. The parsed value is thrown away
        ' here, and the text is parsed again when it is reformatted or totalled.
        If Not Decimal.TryParse(JB1012.Text, Nothing) Then
            ' Unreadable text such as "abc", or an empty box, is replaced with 0, which VB turns
            ' into the text "0". This keeps every later Decimal.Parse in the totals from throwing,
            ' and it means a bad box counts as zero in every total it feeds.
            JB1012.Text = 0
            ' Once an earlier box has failed, this guard is skipped. A later bad box is still
            ' reset to "0", but it does not take over objControl, so focus stays on the first
            ' failure.
            If Not isError Then
                isError = True
                objControl = JB1012
            End If
        Else
            ' The custom format has no decimal places, so it rounds to a whole number and groups
            ' the digits in threes. For example, "1234567.89" becomes "1,234,568", "-1500" becomes
            ' "-1,500", and 0 stays "0" because of the final 0 placeholder. CDec reads the text
            ' that has already been narrowed, so a full-width entry ends up as half-width grouped
            ' digits in the box itself.
            JB1012.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1012.Text))
        End If
        JB1013.Text = StrConv(JB1013.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1013.Text, Nothing) Then
            JB1013.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1013
            End If
        Else
            JB1013.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1013.Text))
        End If
        JB1015.Text = StrConv(JB1015.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1015.Text, Nothing) Then
            JB1015.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1015
            End If
        Else
            JB1015.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1015.Text))
        End If
        JB1016.Text = StrConv(JB1016.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1016.Text, Nothing) Then
            JB1016.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1016
            End If
        Else
            JB1016.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1016.Text))
        End If
        JB1019.Text = StrConv(JB1019.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1019.Text, Nothing) Then
            JB1019.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1019
            End If
        Else
            JB1019.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1019.Text))
        End If
        ' Second row: JB1022, JB1023, JB1025 and JB1026 feed row total JB1021, and JB1029 feeds
        ' only JB1289. The checks run top to bottom, so a bad box here receives focus only when
        ' every first-row box was readable.
        JB1022.Text = StrConv(JB1022.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1022.Text, Nothing) Then
            JB1022.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1022
            End If
        Else
            JB1022.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1022.Text))
        End If
        JB1023.Text = StrConv(JB1023.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1023.Text, Nothing) Then
            JB1023.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1023
            End If
        Else
            JB1023.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1023.Text))
        End If
        JB1025.Text = StrConv(JB1025.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1025.Text, Nothing) Then
            JB1025.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1025
            End If
        Else
            JB1025.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1025.Text))
        End If
        JB1026.Text = StrConv(JB1026.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1026.Text, Nothing) Then
            JB1026.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1026
            End If
        Else
            JB1026.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1026.Text))
        End If
        JB1029.Text = StrConv(JB1029.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1029.Text, Nothing) Then
            JB1029.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1029
            End If
        Else
            JB1029.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1029.Text))
        End If
        ' Third row: JB1032, JB1033, JB1035 and JB1036 add up to JB1031, and JB1039 goes to JB1289
        ' alone. A bad box here is reset to "0" even when an earlier row has already set isError,
        ' so every unreadable box is cleared in a single pass.
        JB1032.Text = StrConv(JB1032.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1032.Text, Nothing) Then
            JB1032.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1032
            End If
        Else
            JB1032.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1032.Text))
        End If
        JB1033.Text = StrConv(JB1033.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1033.Text, Nothing) Then
            JB1033.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1033
            End If
        Else
            JB1033.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1033.Text))
        End If
        JB1035.Text = StrConv(JB1035.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1035.Text, Nothing) Then
            JB1035.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1035
            End If
        Else
            JB1035.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1035.Text))
        End If
        JB1036.Text = StrConv(JB1036.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1036.Text, Nothing) Then
            JB1036.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1036
            End If
        Else
            JB1036.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1036.Text))
        End If
        JB1039.Text = StrConv(JB1039.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1039.Text, Nothing) Then
            JB1039.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1039
            End If
        Else
            JB1039.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1039.Text))
        End If
        ' Fourth row: JB1042, JB1043, JB1045 and JB1046 feed JB1041, and JB1049 feeds JB1289. Box
        ' numbers ending in 4, 7 or 8 appear in no row, so no such box is checked or summed
        ' anywhere in this method.
        JB1042.Text = StrConv(JB1042.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1042.Text, Nothing) Then
            JB1042.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1042
            End If
        Else
            JB1042.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1042.Text))
        End If
        JB1043.Text = StrConv(JB1043.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1043.Text, Nothing) Then
            JB1043.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1043
            End If
        Else
            JB1043.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1043.Text))
        End If
        JB1045.Text = StrConv(JB1045.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1045.Text, Nothing) Then
            JB1045.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1045
            End If
        Else
            JB1045.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1045.Text))
        End If
        JB1046.Text = StrConv(JB1046.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1046.Text, Nothing) Then
            JB1046.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1046
            End If
        Else
            JB1046.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1046.Text))
        End If
        JB1049.Text = StrConv(JB1049.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1049.Text, Nothing) Then
            JB1049.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1049
            End If
        Else
            JB1049.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1049.Text))
        End If
        ' Fifth row: JB1052, JB1053, JB1055 and JB1056 give JB1051, and JB1059 only reaches
        ' JB1289. Rounding happens here, before any total is taken, so the totals add rounded
        ' values. If two boxes each hold "0.4", both show "0" and their sum is 0, not 1.
        JB1052.Text = StrConv(JB1052.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1052.Text, Nothing) Then
            JB1052.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1052
            End If
        Else
            JB1052.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1052.Text))
        End If
        JB1053.Text = StrConv(JB1053.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1053.Text, Nothing) Then
            JB1053.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1053
            End If
        Else
            JB1053.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1053.Text))
        End If
        JB1055.Text = StrConv(JB1055.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1055.Text, Nothing) Then
            JB1055.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1055
            End If
        Else
            JB1055.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1055.Text))
        End If
        JB1056.Text = StrConv(JB1056.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1056.Text, Nothing) Then
            JB1056.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1056
            End If
        Else
            JB1056.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1056.Text))
        End If
        JB1059.Text = StrConv(JB1059.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1059.Text, Nothing) Then
            JB1059.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1059
            End If
        Else
            JB1059.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1059.Text))
        End If
        ' Sixth row: JB1062, JB1063, JB1065 and JB1066 feed JB1061, and JB1069 feeds JB1289. A
        ' decimal entry such as "12.5" passes the check and is not an error. It is only rounded
        ' when the box is rewritten, so fractional input quietly becomes a whole number.
        JB1062.Text = StrConv(JB1062.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1062.Text, Nothing) Then
            JB1062.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1062
            End If
        Else
            JB1062.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1062.Text))
        End If
        JB1063.Text = StrConv(JB1063.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1063.Text, Nothing) Then
            JB1063.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1063
            End If
        Else
            JB1063.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1063.Text))
        End If
        JB1065.Text = StrConv(JB1065.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1065.Text, Nothing) Then
            JB1065.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1065
            End If
        Else
            JB1065.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1065.Text))
        End If
        JB1066.Text = StrConv(JB1066.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1066.Text, Nothing) Then
            JB1066.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1066
            End If
        Else
            JB1066.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1066.Text))
        End If
        JB1069.Text = StrConv(JB1069.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1069.Text, Nothing) Then
            JB1069.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1069
            End If
        Else
            JB1069.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1069.Text))
        End If
        ' Seventh row: JB1072, JB1073, JB1075 and JB1076 sum into JB1071, and JB1079 goes to
        ' JB1289. Every box is written back before any total is computed, so the totals at the end
        ' always parse text that this method has just produced.
        JB1072.Text = StrConv(JB1072.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1072.Text, Nothing) Then
            JB1072.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1072
            End If
        Else
            JB1072.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1072.Text))
        End If
        JB1073.Text = StrConv(JB1073.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1073.Text, Nothing) Then
            JB1073.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1073
            End If
        Else
            JB1073.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1073.Text))
        End If
        JB1075.Text = StrConv(JB1075.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1075.Text, Nothing) Then
            JB1075.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1075
            End If
        Else
            JB1075.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1075.Text))
        End If
        JB1076.Text = StrConv(JB1076.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1076.Text, Nothing) Then
            JB1076.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1076
            End If
        Else
            JB1076.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1076.Text))
        End If
        JB1079.Text = StrConv(JB1079.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1079.Text, Nothing) Then
            JB1079.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1079
            End If
        Else
            JB1079.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1079.Text))
        End If
        ' Eighth row: JB1082, JB1083, JB1085 and JB1086 feed JB1081, and JB1089 feeds JB1289. A
        ' box that is left blank, or holds only spaces, has no digits and fails the check. It is
        ' set to "0" and becomes the focus target if it is the first failure.
        JB1082.Text = StrConv(JB1082.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1082.Text, Nothing) Then
            JB1082.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1082
            End If
        Else
            JB1082.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1082.Text))
        End If
        JB1083.Text = StrConv(JB1083.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1083.Text, Nothing) Then
            JB1083.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1083
            End If
        Else
            JB1083.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1083.Text))
        End If
        JB1085.Text = StrConv(JB1085.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1085.Text, Nothing) Then
            JB1085.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1085
            End If
        Else
            JB1085.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1085.Text))
        End If
        JB1086.Text = StrConv(JB1086.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1086.Text, Nothing) Then
            JB1086.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1086
            End If
        Else
            JB1086.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1086.Text))
        End If
        JB1089.Text = StrConv(JB1089.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1089.Text, Nothing) Then
            JB1089.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1089
            End If
        Else
            JB1089.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1089.Text))
        End If
        ' Ninth row: JB1092, JB1093, JB1095 and JB1096 feed JB1091, and JB1099 feeds JB1289. A
        ' leading minus sign is accepted, so negative amounts pass the check and lower every total
        ' they feed. For example, "-1500" in JB1092 shows as "-1,500" and takes 1,500 off both
        ' JB1091 and JB1282.
        JB1092.Text = StrConv(JB1092.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1092.Text, Nothing) Then
            JB1092.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1092
            End If
        Else
            JB1092.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1092.Text))
        End If
        JB1093.Text = StrConv(JB1093.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1093.Text, Nothing) Then
            JB1093.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1093
            End If
        Else
            JB1093.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1093.Text))
        End If
        JB1095.Text = StrConv(JB1095.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1095.Text, Nothing) Then
            JB1095.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1095
            End If
        Else
            JB1095.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1095.Text))
        End If
        JB1096.Text = StrConv(JB1096.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1096.Text, Nothing) Then
            JB1096.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1096
            End If
        Else
            JB1096.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1096.Text))
        End If
        JB1099.Text = StrConv(JB1099.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1099.Text, Nothing) Then
            JB1099.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1099
            End If
        Else
            JB1099.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1099.Text))
        End If
        ' Tenth row: JB1102, JB1103, JB1105 and JB1106 feed JB1101, and JB1109 feeds JB1289.
        ' Within the column totals, a box is grouped by the last digit of its number. Every box
        ' ending in 2 goes to JB1282, every box ending in 3 to JB1283, and so on.
        JB1102.Text = StrConv(JB1102.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1102.Text, Nothing) Then
            JB1102.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1102
            End If
        Else
            JB1102.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1102.Text))
        End If
        JB1103.Text = StrConv(JB1103.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1103.Text, Nothing) Then
            JB1103.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1103
            End If
        Else
            JB1103.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1103.Text))
        End If
        JB1105.Text = StrConv(JB1105.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1105.Text, Nothing) Then
            JB1105.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1105
            End If
        Else
            JB1105.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1105.Text))
        End If
        JB1106.Text = StrConv(JB1106.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1106.Text, Nothing) Then
            JB1106.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1106
            End If
        Else
            JB1106.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1106.Text))
        End If
        JB1109.Text = StrConv(JB1109.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1109.Text, Nothing) Then
            JB1109.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1109
            End If
        Else
            JB1109.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1109.Text))
        End If
        ' Eleventh row: JB1112, JB1113, JB1115 and JB1116 feed JB1111, and JB1119 feeds JB1289.
        ' Text holding a number beyond the Decimal range fails TryParse and is reset to "0". A
        ' long number within range is not cut off by the format pattern; its extra digits are kept
        ' and grouped as well.
        JB1112.Text = StrConv(JB1112.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1112.Text, Nothing) Then
            JB1112.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1112
            End If
        Else
            JB1112.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1112.Text))
        End If
        JB1113.Text = StrConv(JB1113.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1113.Text, Nothing) Then
            JB1113.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1113
            End If
        Else
            JB1113.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1113.Text))
        End If
        JB1115.Text = StrConv(JB1115.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1115.Text, Nothing) Then
            JB1115.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1115
            End If
        Else
            JB1115.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1115.Text))
        End If
        JB1116.Text = StrConv(JB1116.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1116.Text, Nothing) Then
            JB1116.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1116
            End If
        Else
            JB1116.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1116.Text))
        End If
        JB1119.Text = StrConv(JB1119.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1119.Text, Nothing) Then
            JB1119.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1119
            End If
        Else
            JB1119.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1119.Text))
        End If
        ' Twelfth row: JB1122, JB1123, JB1125 and JB1126 feed JB1121, and JB1129 feeds JB1289.
        ' Resetting a bad box to "0" replaces what the user typed. After the message, the focused
        ' box therefore shows "0" rather than the original entry.
        JB1122.Text = StrConv(JB1122.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1122.Text, Nothing) Then
            JB1122.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1122
            End If
        Else
            JB1122.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1122.Text))
        End If
        JB1123.Text = StrConv(JB1123.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1123.Text, Nothing) Then
            JB1123.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1123
            End If
        Else
            JB1123.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1123.Text))
        End If
        JB1125.Text = StrConv(JB1125.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1125.Text, Nothing) Then
            JB1125.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1125
            End If
        Else
            JB1125.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1125.Text))
        End If
        JB1126.Text = StrConv(JB1126.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1126.Text, Nothing) Then
            JB1126.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1126
            End If
        Else
            JB1126.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1126.Text))
        End If
        JB1129.Text = StrConv(JB1129.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1129.Text, Nothing) Then
            JB1129.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1129
            End If
        Else
            JB1129.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1129.Text))
        End If
        ' Thirteenth row: JB1132, JB1133, JB1135 and JB1136 feed JB1131, and JB1139 feeds JB1289.
        ' All of these boxes are accessed directly by their page field names, so renaming a box on
        ' the page breaks both its check block and every total that refers to it.
        JB1132.Text = StrConv(JB1132.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1132.Text, Nothing) Then
            JB1132.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1132
            End If
        Else
            JB1132.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1132.Text))
        End If
        JB1133.Text = StrConv(JB1133.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1133.Text, Nothing) Then
            JB1133.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1133
            End If
        Else
            JB1133.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1133.Text))
        End If
        JB1135.Text = StrConv(JB1135.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1135.Text, Nothing) Then
            JB1135.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1135
            End If
        Else
            JB1135.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1135.Text))
        End If
        JB1136.Text = StrConv(JB1136.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1136.Text, Nothing) Then
            JB1136.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1136
            End If
        Else
            JB1136.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1136.Text))
        End If
        JB1139.Text = StrConv(JB1139.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1139.Text, Nothing) Then
            JB1139.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1139
            End If
        Else
            JB1139.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1139.Text))
        End If
        ' Fourteenth row: JB1142, JB1143, JB1145 and JB1146 feed JB1141, and JB1149 feeds JB1289.
        ' Any new input box on the page needs its own block like these, plus a place in its row
        ' sum and its column sum. Without all three, it is neither checked nor counted.
        JB1142.Text = StrConv(JB1142.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1142.Text, Nothing) Then
            JB1142.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1142
            End If
        Else
            JB1142.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1142.Text))
        End If
        JB1143.Text = StrConv(JB1143.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1143.Text, Nothing) Then
            JB1143.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1143
            End If
        Else
            JB1143.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1143.Text))
        End If
        JB1145.Text = StrConv(JB1145.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1145.Text, Nothing) Then
            JB1145.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1145
            End If
        Else
            JB1145.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1145.Text))
        End If
        JB1146.Text = StrConv(JB1146.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1146.Text, Nothing) Then
            JB1146.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1146
            End If
        Else
            JB1146.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1146.Text))
        End If
        JB1149.Text = StrConv(JB1149.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1149.Text, Nothing) Then
            JB1149.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1149
            End If
        Else
            JB1149.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1149.Text))
        End If
        ' Fifteenth row: JB1152, JB1153, JB1155 and JB1156 feed JB1151, and JB1159 feeds JB1289.
        ' The order of these blocks alone decides which failing box gets focus. Reordering them
        ' changes the focus target but not the values or totals.
        JB1152.Text = StrConv(JB1152.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1152.Text, Nothing) Then
            JB1152.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1152
            End If
        Else
            JB1152.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1152.Text))
        End If
        JB1153.Text = StrConv(JB1153.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1153.Text, Nothing) Then
            JB1153.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1153
            End If
        Else
            JB1153.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1153.Text))
        End If
        JB1155.Text = StrConv(JB1155.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1155.Text, Nothing) Then
            JB1155.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1155
            End If
        Else
            JB1155.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1155.Text))
        End If
        JB1156.Text = StrConv(JB1156.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1156.Text, Nothing) Then
            JB1156.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1156
            End If
        Else
            JB1156.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1156.Text))
        End If
        JB1159.Text = StrConv(JB1159.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1159.Text, Nothing) Then
            JB1159.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1159
            End If
        Else
            JB1159.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1159.Text))
        End If
        ' Sixteenth row: JB1162, JB1163, JB1165 and JB1166 feed JB1161, and JB1169 feeds JB1289.
        ' The same narrow, test, then reset-or-rewrite steps apply here, with no per-box range
        ' limits; any readable decimal is accepted.
        JB1162.Text = StrConv(JB1162.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1162.Text, Nothing) Then
            JB1162.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1162
            End If
        Else
            JB1162.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1162.Text))
        End If
        JB1163.Text = StrConv(JB1163.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1163.Text, Nothing) Then
            JB1163.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1163
            End If
        Else
            JB1163.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1163.Text))
        End If
        JB1165.Text = StrConv(JB1165.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1165.Text, Nothing) Then
            JB1165.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1165
            End If
        Else
            JB1165.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1165.Text))
        End If
        JB1166.Text = StrConv(JB1166.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1166.Text, Nothing) Then
            JB1166.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1166
            End If
        Else
            JB1166.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1166.Text))
        End If
        JB1169.Text = StrConv(JB1169.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1169.Text, Nothing) Then
            JB1169.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1169
            End If
        Else
            JB1169.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1169.Text))
        End If
        ' Seventeenth and last row: JB1172, JB1173, JB1175 and JB1176 feed JB1171, and JB1179
        ' feeds JB1289. Once JB1179 is done, every input box holds either "0" or a grouped whole
        ' number, which is what the Decimal.Parse calls below rely on.
        JB1172.Text = StrConv(JB1172.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1172.Text, Nothing) Then
            JB1172.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1172
            End If
        Else
            JB1172.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1172.Text))
        End If
        JB1173.Text = StrConv(JB1173.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1173.Text, Nothing) Then
            JB1173.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1173
            End If
        Else
            JB1173.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1173.Text))
        End If
        JB1175.Text = StrConv(JB1175.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1175.Text, Nothing) Then
            JB1175.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1175
            End If
        Else
            JB1175.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1175.Text))
        End If
        JB1176.Text = StrConv(JB1176.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1176.Text, Nothing) Then
            JB1176.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1176
            End If
        Else
            JB1176.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1176.Text))
        End If
        JB1179.Text = StrConv(JB1179.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(JB1179.Text, Nothing) Then
            JB1179.Text = 0
            If Not isError Then
                isError = True
                objControl = JB1179
            End If
        Else
            JB1179.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1179.Text))
        End If
        ' Each row total adds that row's boxes ending in 2, 3, 5 and 6, parsing the grouped text
        ' back with Decimal.Parse, which accepts thousands separators. For example, "1,200",
        ' "300", "0" and "50" give JB1011 = "1,550". The row's box ending in 9 is left out of this
        ' sum.
        JB1011.Text = String.Format("{0:###,###,###,###,##0}", (Decimal.Parse(JB1012.Text) + Decimal.Parse(JB1013.Text) + Decimal.Parse(JB1015.Text) + Decimal.Parse(JB1016.Text)))
        JB1021.Text = String.Format("{0:###,###,###,###,##0}", (Decimal.Parse(JB1022.Text) + Decimal.Parse(JB1023.Text) + Decimal.Parse(JB1025.Text) + Decimal.Parse(JB1026.Text)))
        JB1031.Text = String.Format("{0:###,###,###,###,##0}", (Decimal.Parse(JB1032.Text) + Decimal.Parse(JB1033.Text) + Decimal.Parse(JB1035.Text) + Decimal.Parse(JB1036.Text)))
        JB1041.Text = String.Format("{0:###,###,###,###,##0}", (Decimal.Parse(JB1042.Text) + Decimal.Parse(JB1043.Text) + Decimal.Parse(JB1045.Text) + Decimal.Parse(JB1046.Text)))
        JB1051.Text = String.Format("{0:###,###,###,###,##0}", (Decimal.Parse(JB1052.Text) + Decimal.Parse(JB1053.Text) + Decimal.Parse(JB1055.Text) + Decimal.Parse(JB1056.Text)))
        JB1061.Text = String.Format("{0:###,###,###,###,##0}", (Decimal.Parse(JB1062.Text) + Decimal.Parse(JB1063.Text) + Decimal.Parse(JB1065.Text) + Decimal.Parse(JB1066.Text)))
        JB1071.Text = String.Format("{0:###,###,###,###,##0}", (Decimal.Parse(JB1072.Text) + Decimal.Parse(JB1073.Text) + Decimal.Parse(JB1075.Text) + Decimal.Parse(JB1076.Text)))
        JB1081.Text = String.Format("{0:###,###,###,###,##0}", (Decimal.Parse(JB1082.Text) + Decimal.Parse(JB1083.Text) + Decimal.Parse(JB1085.Text) + Decimal.Parse(JB1086.Text)))
        JB1091.Text = String.Format("{0:###,###,###,###,##0}", (Decimal.Parse(JB1092.Text) + Decimal.Parse(JB1093.Text) + Decimal.Parse(JB1095.Text) + Decimal.Parse(JB1096.Text)))
        JB1101.Text = String.Format("{0:###,###,###,###,##0}", (Decimal.Parse(JB1102.Text) + Decimal.Parse(JB1103.Text) + Decimal.Parse(JB1105.Text) + Decimal.Parse(JB1106.Text)))
        JB1111.Text = String.Format("{0:###,###,###,###,##0}", (Decimal.Parse(JB1112.Text) + Decimal.Parse(JB1113.Text) + Decimal.Parse(JB1115.Text) + Decimal.Parse(JB1116.Text)))
        JB1121.Text = String.Format("{0:###,###,###,###,##0}", (Decimal.Parse(JB1122.Text) + Decimal.Parse(JB1123.Text) + Decimal.Parse(JB1125.Text) + Decimal.Parse(JB1126.Text)))
        JB1131.Text = String.Format("{0:###,###,###,###,##0}", (Decimal.Parse(JB1132.Text) + Decimal.Parse(JB1133.Text) + Decimal.Parse(JB1135.Text) + Decimal.Parse(JB1136.Text)))
        JB1141.Text = String.Format("{0:###,###,###,###,##0}", (Decimal.Parse(JB1142.Text) + Decimal.Parse(JB1143.Text) + Decimal.Parse(JB1145.Text) + Decimal.Parse(JB1146.Text)))
        JB1151.Text = String.Format("{0:###,###,###,###,##0}", (Decimal.Parse(JB1152.Text) + Decimal.Parse(JB1153.Text) + Decimal.Parse(JB1155.Text) + Decimal.Parse(JB1156.Text)))
        JB1161.Text = String.Format("{0:###,###,###,###,##0}", (Decimal.Parse(JB1162.Text) + Decimal.Parse(JB1163.Text) + Decimal.Parse(JB1165.Text) + Decimal.Parse(JB1166.Text)))
        ' All seventeen row totals must be written before the next line runs, because JB1281
        ' parses these total boxes rather than the input boxes.
        JB1171.Text = String.Format("{0:###,###,###,###,##0}", (Decimal.Parse(JB1172.Text) + Decimal.Parse(JB1173.Text) + Decimal.Parse(JB1175.Text) + Decimal.Parse(JB1176.Text)))
        ' JB1281 adds the seventeen row totals, so it always equals JB1282 + JB1283 + JB1285 +
        ' JB1286. All of these are whole numbers taken from the same rounded box values, and
        ' column 9 is not included in JB1281.
        JB1281.Text = String.Format("{0:###,###,###,###,##0}", (Decimal.Parse(JB1011.Text) + Decimal.Parse(JB1021.Text) + Decimal.Parse(JB1031.Text) + Decimal.Parse(JB1041.Text) + Decimal.Parse(JB1051.Text) + Decimal.Parse(JB1061.Text) + Decimal.Parse(JB1071.Text) + Decimal.Parse(JB1081.Text) + Decimal.Parse(JB1091.Text) + Decimal.Parse(JB1101.Text) + Decimal.Parse(JB1111.Text) + Decimal.Parse(JB1121.Text) + Decimal.Parse(JB1131.Text) + Decimal.Parse(JB1141.Text) + Decimal.Parse(JB1151.Text) + Decimal.Parse(JB1161.Text) + Decimal.Parse(JB1171.Text)))
        ' This line and the next three each add one column across all seventeen rows, matching
        ' boxes by their last digit. For example, if only JB1012 = "100" and JB1172 = "25" are
        ' non-zero in column 2, JB1282 shows "125".
        JB1282.Text = String.Format("{0:###,###,###,###,##0}", (Decimal.Parse(JB1012.Text) + Decimal.Parse(JB1022.Text) + Decimal.Parse(JB1032.Text) + Decimal.Parse(JB1042.Text) + Decimal.Parse(JB1052.Text) + Decimal.Parse(JB1062.Text) + Decimal.Parse(JB1072.Text) + Decimal.Parse(JB1082.Text) + Decimal.Parse(JB1092.Text) + Decimal.Parse(JB1102.Text) + Decimal.Parse(JB1112.Text) + Decimal.Parse(JB1122.Text) + Decimal.Parse(JB1132.Text) + Decimal.Parse(JB1142.Text) + Decimal.Parse(JB1152.Text) + Decimal.Parse(JB1162.Text) + Decimal.Parse(JB1172.Text)))
        JB1283.Text = String.Format("{0:###,###,###,###,##0}", (Decimal.Parse(JB1013.Text) + Decimal.Parse(JB1023.Text) + Decimal.Parse(JB1033.Text) + Decimal.Parse(JB1043.Text) + Decimal.Parse(JB1053.Text) + Decimal.Parse(JB1063.Text) + Decimal.Parse(JB1073.Text) + Decimal.Parse(JB1083.Text) + Decimal.Parse(JB1093.Text) + Decimal.Parse(JB1103.Text) + Decimal.Parse(JB1113.Text) + Decimal.Parse(JB1123.Text) + Decimal.Parse(JB1133.Text) + Decimal.Parse(JB1143.Text) + Decimal.Parse(JB1153.Text) + Decimal.Parse(JB1163.Text) + Decimal.Parse(JB1173.Text)))
        JB1285.Text = String.Format("{0:###,###,###,###,##0}", (Decimal.Parse(JB1015.Text) + Decimal.Parse(JB1025.Text) + Decimal.Parse(JB1035.Text) + Decimal.Parse(JB1045.Text) + Decimal.Parse(JB1055.Text) + Decimal.Parse(JB1065.Text) + Decimal.Parse(JB1075.Text) + Decimal.Parse(JB1085.Text) + Decimal.Parse(JB1095.Text) + Decimal.Parse(JB1105.Text) + Decimal.Parse(JB1115.Text) + Decimal.Parse(JB1125.Text) + Decimal.Parse(JB1135.Text) + Decimal.Parse(JB1145.Text) + Decimal.Parse(JB1155.Text) + Decimal.Parse(JB1165.Text) + Decimal.Parse(JB1175.Text)))
        JB1286.Text = String.Format("{0:###,###,###,###,##0}", (Decimal.Parse(JB1016.Text) + Decimal.Parse(JB1026.Text) + Decimal.Parse(JB1036.Text) + Decimal.Parse(JB1046.Text) + Decimal.Parse(JB1056.Text) + Decimal.Parse(JB1066.Text) + Decimal.Parse(JB1076.Text) + Decimal.Parse(JB1086.Text) + Decimal.Parse(JB1096.Text) + Decimal.Parse(JB1106.Text) + Decimal.Parse(JB1116.Text) + Decimal.Parse(JB1126.Text) + Decimal.Parse(JB1136.Text) + Decimal.Parse(JB1146.Text) + Decimal.Parse(JB1156.Text) + Decimal.Parse(JB1166.Text) + Decimal.Parse(JB1176.Text)))
        ' Only here are the column 9 boxes summed. They have no row total and play no part in
        ' JB1281, so a value entered there changes JB1289 alone.
        JB1289.Text = String.Format("{0:###,###,###,###,##0}", (Decimal.Parse(JB1019.Text) + Decimal.Parse(JB1029.Text) + Decimal.Parse(JB1039.Text) + Decimal.Parse(JB1049.Text) + Decimal.Parse(JB1059.Text) + Decimal.Parse(JB1069.Text) + Decimal.Parse(JB1079.Text) + Decimal.Parse(JB1089.Text) + Decimal.Parse(JB1099.Text) + Decimal.Parse(JB1109.Text) + Decimal.Parse(JB1119.Text) + Decimal.Parse(JB1129.Text) + Decimal.Parse(JB1139.Text) + Decimal.Parse(JB1149.Text) + Decimal.Parse(JB1159.Text) + Decimal.Parse(JB1169.Text) + Decimal.Parse(JB1179.Text)))
        ' The totals are refreshed before this branch runs, so the screen shows updated sums, with
        ' unreadable boxes counted as 0, even when the check fails.
        If isError = True Then
            ' JMsgBox receives a title and a message asking the user to check the input.
            ' objControl is the first failing box, and it cannot be Nothing here, because isError
            ' becomes True only in the same step that assigns it.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            objControl.Focus()
            ' False tells the caller the input was not accepted, and Exit Function skips the
            ' success branch below.
            Gamen_Check = False
            Exit Function
        Else
            ' True is reached only when all 85 input boxes parsed as decimals. The rewritten box
            ' texts and refreshed totals are left on the page for whatever the caller does next.
            Gamen_Check = True
        End If
    End Function
End Class
