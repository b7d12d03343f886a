' Validates and totals a screen of amount text boxes split into seven groups. Each group holds 18
' input boxes, whose names end in 01 to 03 or 05 to 07 followed by 1, 2 or 3, and six total boxes
' ending in 041 to 043 and 081 to 083. Gamen_Check makes two passes that must run in this order:
' the first narrows, tests and rewrites all 126 input boxes, and the second parses that rewritten
' Text to fill the 42 total boxes. Besides the boxes' Text, the passes share only a local error
' flag and the first failing TextBox, which decide the Boolean result, the message and where focus
' lands. The imported namespace supplies the TextBox type used for that focus variable.
Imports System.Web.UI.WebControls

Partial Public Class JBC13画
    Inherits System.Web.UI.Page

#Region "画面チェック"
    ''' <summary>
    ''' Checks and normalises every amount input on the screen, then rebuilds all the total cells.
    ''' Returns True only when every input cell held a number. On False the totals are still
    ''' rebuilt, with 0 in place of each rejected cell. The message is then shown and focus moves to
    ''' the first rejected cell. Every input cell's Text is rewritten either way, so a call also
    ''' reformats the whole screen.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        ' Set once and never reset. It ends up True if any cell in any group was rejected.
        Dim NfFlg As Boolean = False        ''//エラーフラグ
        ' Assigned only in the same step that sets NfFlg, so it is never Nothing when NfFlg is
        ' True. It keeps the first rejected cell, not the last.
        Dim NcCtl As TextBox = Nothing      ''//エラーフォーカス設定

        ' Each cell goes through the same steps: narrow the text, test it, then either replace it
        ' with 0 or reformat it with separators. Narrowing comes first so the test and the parse
        ' both see half-width text; full-width digits such as １２３ come back as 123. JB1041 to
        ' JB1043 and JB1081 to JB1083 are not in this list because they are outputs, overwritten
        ' in the totals section.
        JB1011.Text = StrConv(JB1011.Text, VbStrConv.Narrow)
        ' Decimal.TryParse returns False for an empty string, so a blank cell is rejected and raises the
        ' warning just as text does.
        If Not Decimal.TryParse(JB1011.Text, Nothing) Then
            ' The integer 0 becomes the text "0". Every cell must hold parseable text before the
            ' totals run, because each total reads the cells back through Decimal.Parse. What the
            ' user typed is discarded and not kept anywhere.
            JB1011.Text = 0
            ' Only the first rejected cell in this method's order is remembered. Later rejections
            ' still get 0 but do not move the focus target, so the order of the blocks (groups 1,
            ' 6, 2, 7, 3, 5, 4) is the focus order.
            If NfFlg = False Then
                ' Setting the flag here is what makes the method return False at its end, even
                ' though the cell now holds a valid "0" and every total below still computes
                ' without error.
                NfFlg = True
                ' NcCtl holds a reference to the box itself, so the Focus call at the end acts on
                ' this very control, whose Text was just replaced.
                NcCtl = JB1011
            End If
        Else
            ' Formats a whole number with group separators. 1234567 becomes "1,234,567", 0 becomes
            ' "0" because of the final 0 placeholder, and -1500 becomes "-1,500". Decimals are
            ' dropped by rounding, so 1234.6 is shown as "1,235". Longer values are still printed
            ' in full with the same grouping. Text already formatted, such as "1,234", passes the
            ' test and parses to the same value, so a second run leaves the cell unchanged.
            JB1011.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1011.Text))
        End If
        ' Same steps as JB1011. Because the cell is reformatted without decimals, two cells
        ' holding 0.4 each show "0", and the totals add those zeros rather than 0.8.
        JB1012.Text = StrConv(JB1012.Text, VbStrConv.Narrow)
        ' JB1042 is the only total that reads JB1012, so this cell reaches JB1082 only by way of
        ' JB1042.
        If Not Decimal.TryParse(JB1012.Text, Nothing) Then
            JB1012.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB1012
            End If
        Else
            ' Example: full-width "２５００" is narrowed to "2500", passes the test, and is written
            ' back as "2,500". Typing "2,500" directly ends in the same text.
            JB1012.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1012.Text))
        End If
        ' JB1013 is summed into JB1043, and JB1083 then adds JB1043 to JB1053, JB1063 and JB1073.
        JB1013.Text = StrConv(JB1013.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB1013.Text, Nothing) Then
            JB1013.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB1013
            End If
        Else
            ' Leading and trailing spaces pass the test, because Decimal.TryParse without a style
            ' argument uses NumberStyles.Number, which allows surrounding white space. A cell
            ' typed as " 75 " is therefore accepted rather than flagged.
            JB1013.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1013.Text))
        End If

        ' JB1021 is one of the three cells summed into JB1041, so its value also reaches JB1081.
        JB1021.Text = StrConv(JB1021.Text, VbStrConv.Narrow)
        ' A currency sign fails the test, since NumberStyles.Number does not allow currency
        ' symbols. A cell typed as "$500" is replaced with "0" and flagged, even though it
        ' contains a plain amount.
        If Not Decimal.TryParse(JB1021.Text, Nothing) Then
            JB1021.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB1021
            End If
        Else
            JB1021.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1021.Text))
        End If
        ' JB1022 feeds JB1042 and, through it, JB1082.
        JB1022.Text = StrConv(JB1022.Text, VbStrConv.Narrow)
        ' Exponent notation such as "1E3" is rejected as well, because NumberStyles.Number does
        ' not allow an exponent, even though the text names 1000.
        If Not Decimal.TryParse(JB1022.Text, Nothing) Then
            JB1022.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB1022
            End If
        Else
            JB1022.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1022.Text))
        End If
        ' JB1023 feeds JB1043 and, through it, JB1083.
        JB1023.Text = StrConv(JB1023.Text, VbStrConv.Narrow)
        ' A negative amount in parentheses, "(300)", fails here and becomes "0". A leading minus
        ' sign is allowed, so "-300" passes and keeps its sign in the totals.
        If Not Decimal.TryParse(JB1023.Text, Nothing) Then
            JB1023.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB1023
            End If
        Else
            JB1023.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1023.Text))
        End If

        ' JB1031 is the last of the three cells summed into JB1041.
        JB1031.Text = StrConv(JB1031.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB1031.Text, Nothing) Then
            JB1031.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB1031
            End If
        Else
            ' Example: "-1234.4" is written back as "-1,234", so JB1041 later adds -1234 and not
            ' the value as typed.
            JB1031.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1031.Text))
        End If
        ' JB1032 feeds JB1042. Together with JB1012 and JB1022 it fully decides JB1042, and after
        ' it JB1082.
        JB1032.Text = StrConv(JB1032.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB1032.Text, Nothing) Then
            JB1032.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB1032
            End If
        Else
            JB1032.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1032.Text))
        End If
        ' JB1033 completes the three terms of JB1043.
        JB1033.Text = StrConv(JB1033.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB1033.Text, Nothing) Then
            JB1033.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB1033
            End If
        Else
            JB1033.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1033.Text))
        End If

        ' JB1051 bypasses the 104x sums: JB1081 adds it directly, alongside JB1041 and JB1071.
        JB1051.Text = StrConv(JB1051.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB1051.Text, Nothing) Then
            JB1051.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB1051
            End If
        Else
            JB1051.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1051.Text))
        End If
        ' Focus example: if JB1052 and JB6011 are both rejected, JB1052 keeps the focus, because
        ' every group 1 block runs before any group 6 block.
        JB1052.Text = StrConv(JB1052.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB1052.Text, Nothing) Then
            JB1052.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB1052
            End If
        Else
            JB1052.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1052.Text))
        End If
        ' JB1053 is added straight into JB1083 as one of its four terms.
        JB1053.Text = StrConv(JB1053.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB1053.Text, Nothing) Then
            JB1053.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB1053
            End If
        Else
            JB1053.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1053.Text))
        End If

        ' Decimal.TryParse reads group separators leniently. In a culture whose group separator is
        ' a comma, "1,5" passes the test as 15 rather than being rejected or read as one and a
        ' half.
        JB1061.Text = StrConv(JB1061.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB1061.Text, Nothing) Then
            JB1061.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB1061
            End If
        Else
            JB1061.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1061.Text))
        End If
        ' A cell holding only spaces is rejected just like an empty one, because nothing but the
        ' allowed white space is left to parse.
        JB1062.Text = StrConv(JB1062.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB1062.Text, Nothing) Then
            JB1062.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB1062
            End If
        Else
            JB1062.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1062.Text))
        End If
        ' JB1063 goes directly into JB1083.
        JB1063.Text = StrConv(JB1063.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB1063.Text, Nothing) Then
            JB1063.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB1063
            End If
        Else
            JB1063.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1063.Text))
        End If

        ' JB1071 goes directly into JB1081 as the third of its terms.
        JB1071.Text = StrConv(JB1071.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB1071.Text, Nothing) Then
            JB1071.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB1071
            End If
        Else
            JB1071.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1071.Text))
        End If
        ' JB1072 goes directly into JB1082, which adds nothing besides JB1042 and this cell.
        JB1072.Text = StrConv(JB1072.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB1072.Text, Nothing) Then
            JB1072.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB1072
            End If
        Else
            JB1072.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1072.Text))
        End If
        ' JB1073 goes directly into JB1083 as its fourth term. If every group 1 cell has passed,
        ' NfFlg is still False after this block, so the first bad cell in group 6 becomes the
        ' focus target.
        JB1073.Text = StrConv(JB1073.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB1073.Text, Nothing) Then
            JB1073.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB1073
            End If
        Else
            JB1073.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1073.Text))
        End If

        ' Group 6 is checked right after group 1, so a bad cell here takes focus ahead of any bad
        ' cell in groups 2, 7, 3, 5 and 4, but not ahead of one in group 1.
        JB6011.Text = StrConv(JB6011.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB6011.Text, Nothing) Then
            JB6011.Text = 0
            ' Example: with JB1073 and JB6011 both rejected, NfFlg is already True when this test
            ' is reached. JB6011 still gets "0", but JB1073 keeps the focus.
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB6011
            End If
        Else
            ' Group 6 cells map onto group 6 totals the same way group 1 cells map onto theirs:
            ' JB6011 feeds JB6041 and, through it, JB6081.
            JB6011.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB6011.Text))
        End If
        ' JB6012 feeds JB6042 and, through it, JB6082.
        JB6012.Text = StrConv(JB6012.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB6012.Text, Nothing) Then
            JB6012.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB6012
            End If
        Else
            JB6012.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB6012.Text))
        End If
        ' JB6013 feeds JB6043 and, through it, JB6083.
        JB6013.Text = StrConv(JB6013.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB6013.Text, Nothing) Then
            JB6013.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB6013
            End If
        Else
            JB6013.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB6013.Text))
        End If

        ' JB6021 feeds JB6041.
        JB6021.Text = StrConv(JB6021.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB6021.Text, Nothing) Then
            JB6021.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB6021
            End If
        Else
            JB6021.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB6021.Text))
        End If
        ' JB6022 feeds JB6042.
        JB6022.Text = StrConv(JB6022.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB6022.Text, Nothing) Then
            JB6022.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB6022
            End If
        Else
            JB6022.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB6022.Text))
        End If
        ' JB6023 feeds JB6043.
        JB6023.Text = StrConv(JB6023.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB6023.Text, Nothing) Then
            JB6023.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB6023
            End If
        Else
            JB6023.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB6023.Text))
        End If

        ' JB6031 feeds JB6041, as the last of its three terms.
        JB6031.Text = StrConv(JB6031.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB6031.Text, Nothing) Then
            JB6031.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB6031
            End If
        Else
            ' Example: "999.7" is rounded while formatting and written back as "1,000", so the
            ' whole-number display can also gain a group separator the user never typed.
            JB6031.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB6031.Text))
        End If
        ' JB6032 feeds JB6042.
        JB6032.Text = StrConv(JB6032.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB6032.Text, Nothing) Then
            JB6032.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB6032
            End If
        Else
            JB6032.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB6032.Text))
        End If
        ' JB6033 feeds JB6043.
        JB6033.Text = StrConv(JB6033.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB6033.Text, Nothing) Then
            JB6033.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB6033
            End If
        Else
            JB6033.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB6033.Text))
        End If

        ' JB6051 is added directly into JB6081, without passing through a 604x sum.
        JB6051.Text = StrConv(JB6051.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB6051.Text, Nothing) Then
            JB6051.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB6051
            End If
        Else
            JB6051.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB6051.Text))
        End If
        JB6052.Text = StrConv(JB6052.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB6052.Text, Nothing) Then
            JB6052.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB6052
            End If
        Else
            JB6052.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB6052.Text))
        End If
        ' JB6053 is added directly into JB6083.
        JB6053.Text = StrConv(JB6053.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB6053.Text, Nothing) Then
            JB6053.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB6053
            End If
        Else
            JB6053.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB6053.Text))
        End If

        JB6061.Text = StrConv(JB6061.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB6061.Text, Nothing) Then
            JB6061.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB6061
            End If
        Else
            JB6061.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB6061.Text))
        End If
        JB6062.Text = StrConv(JB6062.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB6062.Text, Nothing) Then
            JB6062.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB6062
            End If
        Else
            JB6062.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB6062.Text))
        End If
        ' JB6063 is added directly into JB6083.
        JB6063.Text = StrConv(JB6063.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB6063.Text, Nothing) Then
            JB6063.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB6063
            End If
        Else
            JB6063.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB6063.Text))
        End If

        ' JB6071 is added directly into JB6081.
        JB6071.Text = StrConv(JB6071.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB6071.Text, Nothing) Then
            JB6071.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB6071
            End If
        Else
            JB6071.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB6071.Text))
        End If
        ' JB6072 is added directly into JB6082.
        JB6072.Text = StrConv(JB6072.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB6072.Text, Nothing) Then
            JB6072.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB6072
            End If
        Else
            JB6072.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB6072.Text))
        End If
        ' JB6073 is added directly into JB6083. With this block the group 6 checks end, and group
        ' 2 follows.
        JB6073.Text = StrConv(JB6073.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB6073.Text, Nothing) Then
            JB6073.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB6073
            End If
        Else
            JB6073.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB6073.Text))
        End If

        ' Group 2 comes third in the focus order. The groups share no state except NfFlg and
        ' NcCtl, so moving a block changes only which cell receives focus.
        JB2011.Text = StrConv(JB2011.Text, VbStrConv.Narrow)
        ' JB2011 feeds JB2041 and, through it, JB2081.
        If Not Decimal.TryParse(JB2011.Text, Nothing) Then
            JB2011.Text = 0
            ' If groups 1 and 6 had no rejected cell, this is the first rejection seen, so JB2011
            ' becomes the focus target.
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB2011
            End If
        Else
            JB2011.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB2011.Text))
        End If
        ' JB2012 feeds JB2042 and, through it, JB2082.
        JB2012.Text = StrConv(JB2012.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB2012.Text, Nothing) Then
            JB2012.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB2012
            End If
        Else
            JB2012.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB2012.Text))
        End If
        ' JB2013 feeds JB2043 and, through it, JB2083.
        JB2013.Text = StrConv(JB2013.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB2013.Text, Nothing) Then
            JB2013.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB2013
            End If
        Else
            JB2013.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB2013.Text))
        End If

        ' JB2021 feeds JB2041.
        JB2021.Text = StrConv(JB2021.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB2021.Text, Nothing) Then
            JB2021.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB2021
            End If
        Else
            ' Example: full-width "７０００" is narrowed, passes the test, and is shown as "7,000".
            JB2021.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB2021.Text))
        End If
        ' JB2022 feeds JB2042.
        JB2022.Text = StrConv(JB2022.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB2022.Text, Nothing) Then
            JB2022.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB2022
            End If
        Else
            JB2022.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB2022.Text))
        End If
        ' JB2023 feeds JB2043.
        JB2023.Text = StrConv(JB2023.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB2023.Text, Nothing) Then
            JB2023.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB2023
            End If
        Else
            JB2023.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB2023.Text))
        End If

        ' JB2031 feeds JB2041.
        JB2031.Text = StrConv(JB2031.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB2031.Text, Nothing) Then
            JB2031.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB2031
            End If
        Else
            JB2031.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB2031.Text))
        End If
        ' JB2032 feeds JB2042.
        JB2032.Text = StrConv(JB2032.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB2032.Text, Nothing) Then
            JB2032.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB2032
            End If
        Else
            JB2032.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB2032.Text))
        End If
        ' JB2033 feeds JB2043.
        JB2033.Text = StrConv(JB2033.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB2033.Text, Nothing) Then
            JB2033.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB2033
            End If
        Else
            JB2033.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB2033.Text))
        End If

        ' JB2051 is added directly into JB2081.
        JB2051.Text = StrConv(JB2051.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB2051.Text, Nothing) Then
            JB2051.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB2051
            End If
        Else
            JB2051.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB2051.Text))
        End If
        JB2052.Text = StrConv(JB2052.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB2052.Text, Nothing) Then
            JB2052.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB2052
            End If
        Else
            JB2052.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB2052.Text))
        End If
        ' JB2053 is added directly into JB2083.
        JB2053.Text = StrConv(JB2053.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB2053.Text, Nothing) Then
            JB2053.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB2053
            End If
        Else
            JB2053.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB2053.Text))
        End If

        JB2061.Text = StrConv(JB2061.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB2061.Text, Nothing) Then
            JB2061.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB2061
            End If
        Else
            JB2061.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB2061.Text))
        End If
        JB2062.Text = StrConv(JB2062.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB2062.Text, Nothing) Then
            JB2062.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB2062
            End If
        Else
            JB2062.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB2062.Text))
        End If
        ' JB2063 is added directly into JB2083.
        JB2063.Text = StrConv(JB2063.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB2063.Text, Nothing) Then
            JB2063.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB2063
            End If
        Else
            JB2063.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB2063.Text))
        End If

        ' JB2071 is added directly into JB2081.
        JB2071.Text = StrConv(JB2071.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB2071.Text, Nothing) Then
            JB2071.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB2071
            End If
        Else
            JB2071.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB2071.Text))
        End If
        ' JB2072 is added directly into JB2082.
        JB2072.Text = StrConv(JB2072.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB2072.Text, Nothing) Then
            JB2072.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB2072
            End If
        Else
            JB2072.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB2072.Text))
        End If
        ' JB2073 is added directly into JB2083, closing the group 2 checks.
        JB2073.Text = StrConv(JB2073.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB2073.Text, Nothing) Then
            JB2073.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB2073
            End If
        Else
            JB2073.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB2073.Text))
        End If

        ' Group 7 comes fourth in the focus order; its steps match group 1.
        JB7011.Text = StrConv(JB7011.Text, VbStrConv.Narrow)
        ' The cells map onto totals as in group 1. JB7011, JB7021 and JB7031 make up JB7041;
        ' JB7012, JB7022 and JB7032 make up JB7042; JB7013, JB7023 and JB7033 make up JB7043.
        ' JB7051 and JB7071 join JB7041 in JB7081, JB7072 joins JB7042 in JB7082, and JB7053,
        ' JB7063 and JB7073 join JB7043 in JB7083.
        If Not Decimal.TryParse(JB7011.Text, Nothing) Then
            JB7011.Text = 0
            ' Example: if only JB7011 and JB4073 are rejected, this test finds NfFlg False and
            ' makes JB7011 the target. JB4073 later gets "0" without taking the focus.
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB7011
            End If
        Else
            JB7011.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB7011.Text))
        End If
        JB7012.Text = StrConv(JB7012.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB7012.Text, Nothing) Then
            JB7012.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB7012
            End If
        Else
            JB7012.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB7012.Text))
        End If
        JB7013.Text = StrConv(JB7013.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB7013.Text, Nothing) Then
            JB7013.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB7013
            End If
        Else
            JB7013.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB7013.Text))
        End If

        JB7021.Text = StrConv(JB7021.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB7021.Text, Nothing) Then
            JB7021.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB7021
            End If
        Else
            ' Example: an entry of "0.6" is written back as "1", while "0.4" becomes "0". Either
            ' way the totals see only the whole number that is shown.
            JB7021.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB7021.Text))
        End If
        JB7022.Text = StrConv(JB7022.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB7022.Text, Nothing) Then
            JB7022.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB7022
            End If
        Else
            JB7022.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB7022.Text))
        End If
        JB7023.Text = StrConv(JB7023.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB7023.Text, Nothing) Then
            JB7023.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB7023
            End If
        Else
            JB7023.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB7023.Text))
        End If

        JB7031.Text = StrConv(JB7031.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB7031.Text, Nothing) Then
            JB7031.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB7031
            End If
        Else
            ' Example: a cell holding "-0" passes the test and is shown as "0", so it adds nothing
            ' to JB7041.
            JB7031.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB7031.Text))
        End If
        JB7032.Text = StrConv(JB7032.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB7032.Text, Nothing) Then
            JB7032.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB7032
            End If
        Else
            JB7032.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB7032.Text))
        End If
        JB7033.Text = StrConv(JB7033.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB7033.Text, Nothing) Then
            JB7033.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB7033
            End If
        Else
            JB7033.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB7033.Text))
        End If

        JB7051.Text = StrConv(JB7051.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB7051.Text, Nothing) Then
            JB7051.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB7051
            End If
        Else
            JB7051.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB7051.Text))
        End If
        JB7052.Text = StrConv(JB7052.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB7052.Text, Nothing) Then
            JB7052.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB7052
            End If
        Else
            JB7052.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB7052.Text))
        End If
        JB7053.Text = StrConv(JB7053.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB7053.Text, Nothing) Then
            JB7053.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB7053
            End If
        Else
            JB7053.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB7053.Text))
        End If

        JB7061.Text = StrConv(JB7061.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB7061.Text, Nothing) Then
            JB7061.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB7061
            End If
        Else
            ' A cell typed with full-width minus and digits is narrowed first, so the sign is seen
            ' by the test in the same way as a half-width "-".
            JB7061.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB7061.Text))
        End If
        JB7062.Text = StrConv(JB7062.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB7062.Text, Nothing) Then
            JB7062.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB7062
            End If
        Else
            JB7062.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB7062.Text))
        End If
        JB7063.Text = StrConv(JB7063.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB7063.Text, Nothing) Then
            JB7063.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB7063
            End If
        Else
            JB7063.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB7063.Text))
        End If

        JB7071.Text = StrConv(JB7071.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB7071.Text, Nothing) Then
            JB7071.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB7071
            End If
        Else
            JB7071.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB7071.Text))
        End If
        JB7072.Text = StrConv(JB7072.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB7072.Text, Nothing) Then
            JB7072.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB7072
            End If
        Else
            JB7072.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB7072.Text))
        End If
        JB7073.Text = StrConv(JB7073.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB7073.Text, Nothing) Then
            JB7073.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB7073
            End If
        Else
            JB7073.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB7073.Text))
        End If

        ' Group 3 comes fifth in the focus order; its steps match group 1.
        JB3011.Text = StrConv(JB3011.Text, VbStrConv.Narrow)
        ' The cells map onto totals as in group 1. JB3011, JB3021 and JB3031 make up JB3041;
        ' JB3012, JB3022 and JB3032 make up JB3042; JB3013, JB3023 and JB3033 make up JB3043.
        ' JB3051 and JB3071 join JB3041 in JB3081, JB3072 joins JB3042 in JB3082, and JB3053,
        ' JB3063 and JB3073 join JB3043 in JB3083.
        If Not Decimal.TryParse(JB3011.Text, Nothing) Then
            JB3011.Text = 0
            ' A bad JB3011 becomes the focus target only if none of the 72 cells in groups 1, 6, 2
            ' and 7 was rejected earlier in this call.
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB3011
            End If
        Else
            JB3011.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB3011.Text))
        End If
        JB3012.Text = StrConv(JB3012.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB3012.Text, Nothing) Then
            JB3012.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB3012
            End If
        Else
            JB3012.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB3012.Text))
        End If
        JB3013.Text = StrConv(JB3013.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB3013.Text, Nothing) Then
            JB3013.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB3013
            End If
        Else
            JB3013.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB3013.Text))
        End If

        JB3021.Text = StrConv(JB3021.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB3021.Text, Nothing) Then
            JB3021.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB3021
            End If
        Else
            JB3021.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB3021.Text))
        End If
        JB3022.Text = StrConv(JB3022.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB3022.Text, Nothing) Then
            JB3022.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB3022
            End If
        Else
            JB3022.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB3022.Text))
        End If
        JB3023.Text = StrConv(JB3023.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB3023.Text, Nothing) Then
            JB3023.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB3023
            End If
        Else
            JB3023.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB3023.Text))
        End If

        JB3031.Text = StrConv(JB3031.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB3031.Text, Nothing) Then
            JB3031.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB3031
            End If
        Else
            ' Example: "12345" is shown as "12,345", and a second call reads that text back as
            ' 12345 and writes the same "12,345" again.
            JB3031.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB3031.Text))
        End If
        JB3032.Text = StrConv(JB3032.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB3032.Text, Nothing) Then
            JB3032.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB3032
            End If
        Else
            JB3032.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB3032.Text))
        End If
        JB3033.Text = StrConv(JB3033.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB3033.Text, Nothing) Then
            JB3033.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB3033
            End If
        Else
            JB3033.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB3033.Text))
        End If

        JB3051.Text = StrConv(JB3051.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB3051.Text, Nothing) Then
            JB3051.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB3051
            End If
        Else
            JB3051.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB3051.Text))
        End If
        JB3052.Text = StrConv(JB3052.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB3052.Text, Nothing) Then
            JB3052.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB3052
            End If
        Else
            JB3052.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB3052.Text))
        End If
        JB3053.Text = StrConv(JB3053.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB3053.Text, Nothing) Then
            JB3053.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB3053
            End If
        Else
            JB3053.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB3053.Text))
        End If

        JB3061.Text = StrConv(JB3061.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB3061.Text, Nothing) Then
            JB3061.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB3061
            End If
        Else
            JB3061.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB3061.Text))
        End If
        JB3062.Text = StrConv(JB3062.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB3062.Text, Nothing) Then
            JB3062.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB3062
            End If
        Else
            JB3062.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB3062.Text))
        End If
        JB3063.Text = StrConv(JB3063.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB3063.Text, Nothing) Then
            JB3063.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB3063
            End If
        Else
            JB3063.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB3063.Text))
        End If

        JB3071.Text = StrConv(JB3071.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB3071.Text, Nothing) Then
            JB3071.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB3071
            End If
        Else
            ' Each block writes only its own box, so a rejection here changes no other cell. It
            ' affects others only through the shared flag and focus target.
            JB3071.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB3071.Text))
        End If
        JB3072.Text = StrConv(JB3072.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB3072.Text, Nothing) Then
            JB3072.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB3072
            End If
        Else
            JB3072.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB3072.Text))
        End If
        JB3073.Text = StrConv(JB3073.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB3073.Text, Nothing) Then
            JB3073.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB3073
            End If
        Else
            JB3073.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB3073.Text))
        End If

        ' Group 5 comes sixth in the focus order; its steps match group 1.
        JB5011.Text = StrConv(JB5011.Text, VbStrConv.Narrow)
        ' The cells map onto totals as in group 1. JB5011, JB5021 and JB5031 make up JB5041;
        ' JB5012, JB5022 and JB5032 make up JB5042; JB5013, JB5023 and JB5033 make up JB5043.
        ' JB5051 and JB5071 join JB5041 in JB5081, JB5072 joins JB5042 in JB5082, and JB5053,
        ' JB5063 and JB5073 join JB5043 in JB5083.
        If Not Decimal.TryParse(JB5011.Text, Nothing) Then
            JB5011.Text = 0
            ' By this point 90 cells of groups 1, 6, 2, 7 and 3 have been checked. JB5011 takes
            ' the focus only when all of them passed.
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB5011
            End If
        Else
            JB5011.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB5011.Text))
        End If
        JB5012.Text = StrConv(JB5012.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB5012.Text, Nothing) Then
            JB5012.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB5012
            End If
        Else
            JB5012.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB5012.Text))
        End If
        JB5013.Text = StrConv(JB5013.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB5013.Text, Nothing) Then
            JB5013.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB5013
            End If
        Else
            JB5013.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB5013.Text))
        End If

        JB5021.Text = StrConv(JB5021.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB5021.Text, Nothing) Then
            JB5021.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB5021
            End If
        Else
            JB5021.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB5021.Text))
        End If
        JB5022.Text = StrConv(JB5022.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB5022.Text, Nothing) Then
            JB5022.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB5022
            End If
        Else
            JB5022.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB5022.Text))
        End If
        JB5023.Text = StrConv(JB5023.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB5023.Text, Nothing) Then
            JB5023.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB5023
            End If
        Else
            JB5023.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB5023.Text))
        End If

        JB5031.Text = StrConv(JB5031.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB5031.Text, Nothing) Then
            JB5031.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB5031
            End If
        Else
            ' Example: "1,000,000" passes the test, keeps its value, and is rewritten unchanged.
            JB5031.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB5031.Text))
        End If
        JB5032.Text = StrConv(JB5032.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB5032.Text, Nothing) Then
            JB5032.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB5032
            End If
        Else
            JB5032.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB5032.Text))
        End If
        JB5033.Text = StrConv(JB5033.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB5033.Text, Nothing) Then
            JB5033.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB5033
            End If
        Else
            JB5033.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB5033.Text))
        End If

        JB5051.Text = StrConv(JB5051.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB5051.Text, Nothing) Then
            JB5051.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB5051
            End If
        Else
            JB5051.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB5051.Text))
        End If
        JB5052.Text = StrConv(JB5052.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB5052.Text, Nothing) Then
            JB5052.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB5052
            End If
        Else
            JB5052.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB5052.Text))
        End If
        JB5053.Text = StrConv(JB5053.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB5053.Text, Nothing) Then
            JB5053.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB5053
            End If
        Else
            JB5053.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB5053.Text))
        End If

        JB5061.Text = StrConv(JB5061.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB5061.Text, Nothing) Then
            JB5061.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB5061
            End If
        Else
            JB5061.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB5061.Text))
        End If
        JB5062.Text = StrConv(JB5062.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB5062.Text, Nothing) Then
            JB5062.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB5062
            End If
        Else
            JB5062.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB5062.Text))
        End If
        JB5063.Text = StrConv(JB5063.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB5063.Text, Nothing) Then
            JB5063.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB5063
            End If
        Else
            JB5063.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB5063.Text))
        End If

        JB5071.Text = StrConv(JB5071.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB5071.Text, Nothing) Then
            JB5071.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB5071
            End If
        Else
            ' The result of the test is used only to choose between "0" and the formatted value.
            ' The parsed value itself is discarded, and CDec reads the text again here.
            JB5071.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB5071.Text))
        End If
        JB5072.Text = StrConv(JB5072.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB5072.Text, Nothing) Then
            JB5072.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB5072
            End If
        Else
            JB5072.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB5072.Text))
        End If
        JB5073.Text = StrConv(JB5073.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB5073.Text, Nothing) Then
            JB5073.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB5073
            End If
        Else
            JB5073.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB5073.Text))
        End If

        ' Group 4 is checked last, so one of its cells gets focus only when every other group
        ' passed.
        JB4011.Text = StrConv(JB4011.Text, VbStrConv.Narrow)
        ' The cells map onto totals as in group 1. JB4011, JB4021 and JB4031 make up JB4041;
        ' JB4012, JB4022 and JB4032 make up JB4042; JB4013, JB4023 and JB4033 make up JB4043.
        ' JB4051 and JB4071 join JB4041 in JB4081, JB4072 joins JB4042 in JB4082, and JB4053,
        ' JB4063 and JB4073 join JB4043 in JB4083.
        If Not Decimal.TryParse(JB4011.Text, Nothing) Then
            JB4011.Text = 0
            ' Example: if JB4011 is the only rejected cell on the screen, this test is the first
            ' to find NfFlg False, so JB4011 receives the focus.
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB4011
            End If
        Else
            JB4011.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB4011.Text))
        End If
        JB4012.Text = StrConv(JB4012.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB4012.Text, Nothing) Then
            JB4012.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB4012
            End If
        Else
            JB4012.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB4012.Text))
        End If
        JB4013.Text = StrConv(JB4013.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB4013.Text, Nothing) Then
            JB4013.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB4013
            End If
        Else
            JB4013.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB4013.Text))
        End If

        JB4021.Text = StrConv(JB4021.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB4021.Text, Nothing) Then
            JB4021.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB4021
            End If
        Else
            JB4021.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB4021.Text))
        End If
        JB4022.Text = StrConv(JB4022.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB4022.Text, Nothing) Then
            JB4022.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB4022
            End If
        Else
            JB4022.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB4022.Text))
        End If
        JB4023.Text = StrConv(JB4023.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB4023.Text, Nothing) Then
            JB4023.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB4023
            End If
        Else
            JB4023.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB4023.Text))
        End If

        JB4031.Text = StrConv(JB4031.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB4031.Text, Nothing) Then
            JB4031.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB4031
            End If
        Else
            JB4031.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB4031.Text))
        End If
        JB4032.Text = StrConv(JB4032.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB4032.Text, Nothing) Then
            JB4032.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB4032
            End If
        Else
            JB4032.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB4032.Text))
        End If
        JB4033.Text = StrConv(JB4033.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB4033.Text, Nothing) Then
            JB4033.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB4033
            End If
        Else
            JB4033.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB4033.Text))
        End If

        JB4051.Text = StrConv(JB4051.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB4051.Text, Nothing) Then
            JB4051.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB4051
            End If
        Else
            JB4051.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB4051.Text))
        End If
        JB4052.Text = StrConv(JB4052.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB4052.Text, Nothing) Then
            JB4052.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB4052
            End If
        Else
            JB4052.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB4052.Text))
        End If
        JB4053.Text = StrConv(JB4053.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB4053.Text, Nothing) Then
            JB4053.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB4053
            End If
        Else
            JB4053.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB4053.Text))
        End If

        JB4061.Text = StrConv(JB4061.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB4061.Text, Nothing) Then
            JB4061.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB4061
            End If
        Else
            JB4061.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB4061.Text))
        End If
        JB4062.Text = StrConv(JB4062.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB4062.Text, Nothing) Then
            JB4062.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB4062
            End If
        Else
            JB4062.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB4062.Text))
        End If
        JB4063.Text = StrConv(JB4063.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB4063.Text, Nothing) Then
            JB4063.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB4063
            End If
        Else
            JB4063.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB4063.Text))
        End If

        JB4071.Text = StrConv(JB4071.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB4071.Text, Nothing) Then
            JB4071.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB4071
            End If
        Else
            JB4071.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB4071.Text))
        End If
        JB4072.Text = StrConv(JB4072.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(JB4072.Text, Nothing) Then
            JB4072.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB4072
            End If
        Else
            JB4072.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB4072.Text))
        End If
        JB4073.Text = StrConv(JB4073.Text, VbStrConv.Narrow)
        ' JB4073 is the last cell checked. NcCtl is set here only if the other 125 input cells all
        ' passed.
        If Not Decimal.TryParse(JB4073.Text, Nothing) Then
            JB4073.Text = 0
            If NfFlg = False Then
                NfFlg = True
                NcCtl = JB4073
            End If
        Else
            ' After this point every input cell holds either "0" or separator-formatted
            ' whole-number text, which the totals below rely on.
            JB4073.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB4073.Text))
        End If

        ''//行の合計計算
        JB1041.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1011.Text) + Decimal.Parse(JB1021.Text) + Decimal.Parse(JB1031.Text))
        ' Each total reads back the text written by the checks above. This section must stay after
        ' all of the checks; if it ran earlier it would parse the raw, possibly full-width user
        ' text. The separators are accepted because Decimal.Parse allows group separators by
        ' default, in the same culture that produced them. Example: JB1012 "1,000", JB1022 "2,500"
        ' and JB1032 "0" give "3,500".
        JB1042.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1012.Text) + Decimal.Parse(JB1022.Text) + Decimal.Parse(JB1032.Text))
        ' Example: JB1013 "100", JB1023 "0" and JB1033 "25" give "125".
        JB1043.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1013.Text) + Decimal.Parse(JB1023.Text) + Decimal.Parse(JB1033.Text))

        ' JB1081 reads JB1041 from the text written just above, so it must stay below that line.
        ' The same holds for JB1082 with JB1042 and JB1083 with JB1043 in every group. Example:
        ' JB1041 "3,500", JB1051 "200" and JB1071 "1,000" give "4,700".
        JB1081.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1041.Text) + Decimal.Parse(JB1051.Text) + Decimal.Parse(JB1071.Text))

        ' The three 108x totals each add a different set of cells. Every other group repeats the
        ' same sets under its own group digit, so a change to one group's set is not carried to
        ' the others.
        JB1082.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1042.Text) + Decimal.Parse(JB1072.Text))
        ' Because each input was rounded to a whole number when reformatted, a total can differ
        ' from the sum of the values as typed.
        JB1083.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1043.Text) + Decimal.Parse(JB1053.Text) + Decimal.Parse(JB1063.Text) + Decimal.Parse(JB1073.Text))

        ' Group 6 totals follow the group 1 pattern and read only group 6 cells.
        JB6041.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB6011.Text) + Decimal.Parse(JB6021.Text) + Decimal.Parse(JB6031.Text))
        ' Example: JB6012 "1,000", JB6022 "-200" and JB6032 "0" give "800". Negative entries lower
        ' a total rather than being rejected.
        JB6042.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB6012.Text) + Decimal.Parse(JB6022.Text) + Decimal.Parse(JB6032.Text))
        ' Example: three cells of "999,999" give "2,999,997", shown with the same grouping as the
        ' inputs.
        JB6043.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB6013.Text) + Decimal.Parse(JB6023.Text) + Decimal.Parse(JB6033.Text))

        ' Reads JB6041, so it must stay below the line that writes it.
        JB6081.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB6041.Text) + Decimal.Parse(JB6051.Text) + Decimal.Parse(JB6071.Text))

        ' JB6082 has only two terms, unlike JB6081 and JB6083. Example: JB6042 "5,000" and JB6072
        ' "1,200" give "6,200".
        JB6082.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB6042.Text) + Decimal.Parse(JB6072.Text))

        ' Example: JB6043 "300", JB6053 "40", JB6063 "0" and JB6073 "5" give "345".
        JB6083.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB6043.Text) + Decimal.Parse(JB6053.Text) + Decimal.Parse(JB6063.Text) + Decimal.Parse(JB6073.Text))

        ' Group 2 totals follow the group 1 pattern and read only group 2 cells.
        JB2041.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB2011.Text) + Decimal.Parse(JB2021.Text) + Decimal.Parse(JB2031.Text))
        ' Example: if JB2012 was rejected it now reads "0", so JB2042 comes to JB2022 plus JB2032
        ' alone.
        JB2042.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB2012.Text) + Decimal.Parse(JB2022.Text) + Decimal.Parse(JB2032.Text))
        ' Every total is rebuilt from the current cell texts on each call, and nothing from a
        ' previous result is added in. A stale total is therefore overwritten even when no input
        ' changed.
        JB2043.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB2013.Text) + Decimal.Parse(JB2023.Text) + Decimal.Parse(JB2033.Text))

        ' Reads JB2041, so it must stay below the line that writes it.
        JB2081.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB2041.Text) + Decimal.Parse(JB2051.Text) + Decimal.Parse(JB2071.Text))

        ' JB2082 depends on JB2042, written two lines above. If it ran above that line, it would
        ' add the JB2042 text left on the screen from before this call.
        JB2082.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB2042.Text) + Decimal.Parse(JB2072.Text))
        ' Example: JB2043 "10", JB2053 "20", JB2063 "30" and JB2073 "40" give "100".
        JB2083.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB2043.Text) + Decimal.Parse(JB2053.Text) + Decimal.Parse(JB2063.Text) + Decimal.Parse(JB2073.Text))

        ' Group 7 totals follow the group 1 pattern and read only group 7 cells.
        JB7041.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB7011.Text) + Decimal.Parse(JB7021.Text) + Decimal.Parse(JB7031.Text))
        ' Example: JB7012 "2,000", JB7022 "3,000" and JB7032 "5,000" give "10,000".
        JB7042.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB7012.Text) + Decimal.Parse(JB7022.Text) + Decimal.Parse(JB7032.Text))
        JB7043.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB7013.Text) + Decimal.Parse(JB7023.Text) + Decimal.Parse(JB7033.Text))

        ' Reads JB7041, so it must stay below the line that writes it.
        JB7081.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB7041.Text) + Decimal.Parse(JB7051.Text) + Decimal.Parse(JB7071.Text))

        ' Example: JB7042 "10,000" and JB7072 "-10,000" give "0".
        JB7082.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB7042.Text) + Decimal.Parse(JB7072.Text))
        ' JB7083 relies on JB7043 having been written two lines above, in the same way as the
        ' other 108x totals.
        JB7083.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB7043.Text) + Decimal.Parse(JB7053.Text) + Decimal.Parse(JB7063.Text) + Decimal.Parse(JB7073.Text))

        ' Group 3 totals follow the group 1 pattern and read only group 3 cells.
        JB3041.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB3011.Text) + Decimal.Parse(JB3021.Text) + Decimal.Parse(JB3031.Text))
        ' Example: JB3012 "12", JB3022 "34" and JB3032 "56" give "102".
        JB3042.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB3012.Text) + Decimal.Parse(JB3022.Text) + Decimal.Parse(JB3032.Text))
        JB3043.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB3013.Text) + Decimal.Parse(JB3023.Text) + Decimal.Parse(JB3033.Text))

        ' Reads JB3041, so it must stay below the line that writes it.
        JB3081.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB3041.Text) + Decimal.Parse(JB3051.Text) + Decimal.Parse(JB3071.Text))

        ' Continuing that example: JB3042 "102" and JB3072 "8" give "110".
        JB3082.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB3042.Text) + Decimal.Parse(JB3072.Text))
        ' Example: JB3043 "1", JB3053 "-1", JB3063 "1" and JB3073 "-1" give "0".
        JB3083.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB3043.Text) + Decimal.Parse(JB3053.Text) + Decimal.Parse(JB3063.Text) + Decimal.Parse(JB3073.Text))

        ' Group 5 totals follow the group 1 pattern and read only group 5 cells.
        JB5041.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB5011.Text) + Decimal.Parse(JB5021.Text) + Decimal.Parse(JB5031.Text))
        ' Example: when all three cells were rejected and set to "0", JB5042 is "0".
        JB5042.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB5012.Text) + Decimal.Parse(JB5022.Text) + Decimal.Parse(JB5032.Text))
        JB5043.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB5013.Text) + Decimal.Parse(JB5023.Text) + Decimal.Parse(JB5033.Text))

        ' Reads JB5041, so it must stay below the line that writes it.
        JB5081.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB5041.Text) + Decimal.Parse(JB5051.Text) + Decimal.Parse(JB5071.Text))

        ' Example: JB5042 "7" and JB5072 "3" give "10".
        JB5082.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB5042.Text) + Decimal.Parse(JB5072.Text))
        ' Example: JB5043 "500", JB5053 "0", JB5063 "250" and JB5073 "250" give "1,000", gaining a
        ' separator the inputs lacked.
        JB5083.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB5043.Text) + Decimal.Parse(JB5053.Text) + Decimal.Parse(JB5063.Text) + Decimal.Parse(JB5073.Text))

        ' Group 4 totals follow the group 1 pattern and read only group 4 cells.
        JB4041.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB4011.Text) + Decimal.Parse(JB4021.Text) + Decimal.Parse(JB4031.Text))
        ' Example: JB4012 "333", JB4022 "333" and JB4032 "334" give "1,000".
        JB4042.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB4012.Text) + Decimal.Parse(JB4022.Text) + Decimal.Parse(JB4032.Text))
        JB4043.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB4013.Text) + Decimal.Parse(JB4023.Text) + Decimal.Parse(JB4033.Text))

        ' Reads JB4041, so it must stay below the line that writes it.
        JB4081.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB4041.Text) + Decimal.Parse(JB4051.Text) + Decimal.Parse(JB4071.Text))

        ' JB4082 is the last two-term total. It reads JB4042, written just above.
        JB4082.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB4042.Text) + Decimal.Parse(JB4072.Text))
        ' Example: JB4043 "1,000", JB4053 "2,000", JB4063 "3,000" and JB4073 "4,000" give
        ' "10,000". This is the final total written before the result is decided.
        JB4083.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB4043.Text) + Decimal.Parse(JB4053.Text) + Decimal.Parse(JB4063.Text) + Decimal.Parse(JB4073.Text))

        ' The totals are already on screen here, so a rejected entry is reported alongside totals
        ' that counted it as 0.
        If NfFlg = True Then
            ' The message is the same for every cell and does not name the rejected one; only the
            ' focus shows which cell it was, and only the first of them.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' NcCtl is always set when NfFlg is True. The focus takes effect when the page is
            ' rendered back to the browser.
            NcCtl.Focus()
            ' False is returned only after the message and focus are set. A failed check therefore
            ' still leaves every input and total on the screen rewritten.
            Return False
        End If

        ' Reached only when no input cell was replaced with 0.
        Return True

    End Function
#End Region


End Class
