' Validates and totals a grid of amount text boxes on a web page, laid out as 17 rows whose input
' fields end in 2, 3, 5, 6, 7 and 9. Gamen_Check converts each input to half-width and tests it
' with Decimal.TryParse. It then either resets the field to zero or rewrites it as a grouped whole
' number, remembering the first failure for focus. The totals are built by parsing the text just
' written back to the controls, so that text is the shared state between steps, and every check
' must come before every sum. Row totals feed the grand total, column totals read the inputs
' directly, and the Boolean result is decided only after focus has been moved on failure.
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms
Imports System.Web.UI

Partial Public Class JB526画

    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Checks and normalizes every amount field in the grid, then recomputes the row and column
    ''' totals from the normalized text. Returns True only when every field held a number. On False,
    ''' the invalid fields have already been set to "0", and the totals count them as zero. Every
    ''' field is processed even after the first failure, so all bad entries are reset in one pass.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        ' Both branches of the final If assign this, so the value returned always reflects
        ' blnError as it stands after every field and every total has been processed.
        Dim blnReturn As Boolean
        ' Set on the first invalid field and never cleared afterwards; later failures only zero
        ' their own field.
        Dim blnError As Boolean = False
        ' Stays Nothing when every field is valid. It is used only on the error branch, and by
        ' then the first failing field has always been assigned to it.
        Dim txtErrC As System.Web.UI.WebControls.TextBox = Nothing
        ' Full-width digits are converted to half-width before Decimal.TryParse, and the converted text
        ' is written back, so a valid full-width entry comes back half-width and formatted. The
        ' same sequence of convert, check, then reset or reformat repeats below for every input
        ' field. Fields are taken in row order and left to right within a row, and that order
        ' decides which field gets focus on error.
        JB1012.text = StrConv(JB1012.text , vbNarrow)
        ' An empty or blank field is not numeric, so it counts as an error and can take focus like
        ' any other bad entry. Text with group separators passes, so a value already formatted by
        ' an earlier check is accepted again and keeps its value.
        If Decimal.TryParse(JB1012.text, Nothing) = False Then
            ' Writing zero here keeps the Decimal.Parse calls in the totals below from throwing. A
            ' field left out of this check could leave text they cannot parse. The integer becomes
            ' the text "0" by implicit conversion, and the user's original entry is discarded.
            JB1012.Text = 0
            ' Only the first failure is recorded, so focus lands on the earliest bad field in
            ' check order, not the last one.
            If blnError = False Then
                ' Setting the flag here makes the guard false for every later field, so even if
                ' all 102 inputs fail, only the earliest one is remembered for focus.
                blnError = True
                ' The control itself is kept rather than its name, so the final branch can call
                ' Focus on it with no lookup; when JB1012 fails, focus lands on the very first
                ' cell checked, row 1's field ending in 2.
                txtErrC = JB1012
            End If
        Else
            ' The pattern has no decimal point, so any fraction is rounded off for display: 1234.6
            ' becomes "1,235" and 1234567 becomes "1,234,567". The trailing 0 placeholder makes
            ' zero show as "0" instead of an empty string. Group separators come from the current
            ' culture, and Decimal.Parse reads them back under the same culture, which lets the
            ' totals below re-parse this text.
            JB1012.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1012.Text))
        End If
        ' JB1013 is row 1's field ending in 3; it is summed into row total JB1011 and column total
        ' JB1283, and through JB1011 into JB1281.
        JB1013.Text = StrConv(JB1013.Text, vbNarrow)
        ' The result argument is not kept, so the Else branch parses the text a second time;
        ' TryParse here only answers yes or no, and a value outside the Decimal range returns
        ' False instead of throwing, so it is zeroed like any other bad text.
        If Decimal.TryParse(JB1013.Text, Nothing) = False Then
            JB1013.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1013
            End If
        Else
            JB1013.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1013.Text))
        End If
        ' JB1015 is row 1's field ending in 5; it is summed into JB1011 and column total JB1285.
        JB1015.Text = StrConv(JB1015.Text, vbNarrow)
        ' The default number style accepts a leading minus sign and surrounding spaces, so ' -40 '
        ' passes and is written back as '-40', which then lowers both totals it feeds.
        If Decimal.TryParse(JB1015.Text, Nothing) = False Then
            JB1015.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1015
            End If
        Else
            JB1015.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1015.Text))
        End If
        ' JB1016 feeds JB1011 and JB1286. The conversion also turns a full-width comma into a
        ' half-width one, so a full-width '１，２００' becomes '1,200' and passes as 1200.
        JB1016.Text = StrConv(JB1016.Text, vbNarrow)
        If Decimal.TryParse(JB1016.Text, Nothing) = False Then
            JB1016.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1016
            End If
        Else
            JB1016.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1016.Text))
        End If
        ' JB1017 is the last of row 1's summed fields and feeds JB1011 and JB1287. Worked row:
        ' JB1012 '1,000', JB1013 '250', JB1015 '0', JB1016 '50' and JB1017 '5' give JB1011
        ' '1,305', whatever JB1019 holds.
        JB1017.Text = StrConv(JB1017.Text, vbNarrow)
        If Decimal.TryParse(JB1017.Text, Nothing) = False Then
            JB1017.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1017
            End If
        Else
            JB1017.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1017.Text))
        End If
        ' JB1019 is checked and reformatted like the others but is summed only into JB1289, so a
        ' bad entry here still fails the whole check and may take focus, yet leaves JB1011 and
        ' JB1281 unchanged.
        JB1019.Text = StrConv(JB1019.Text, vbNarrow)
        ' An exponent form such as '1E3' is outside the default number style and fails here, so it
        ' is reset to zero rather than read as 1000.
        If Decimal.TryParse(JB1019.Text, Nothing) = False Then
            JB1019.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1019
            End If
        Else
            JB1019.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1019.Text))
        End If
        ' Row 2 starts here. JB1022, JB1023, JB1025, JB1026 and JB1027 are summed into JB1021, and
        ' each one also joins the column total that shares its last digit; JB1022 goes into
        ' JB1282.
        JB1022.Text = StrConv(JB1022.Text, vbNarrow)
        If Decimal.TryParse(JB1022.Text, Nothing) = False Then
            ' Zero is written even for a near miss such as '12a', so the user's partial value is
            ' not kept and has to be typed again in full.
            JB1022.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1022
            End If
        Else
            JB1022.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1022.Text))
        End If
        ' JB1023 is row 2's field ending in 3; it is summed into JB1021 and JB1283, and through
        ' JB1021 into JB1281.
        JB1023.Text = StrConv(JB1023.Text, vbNarrow)
        If Decimal.TryParse(JB1023.Text, Nothing) = False Then
            JB1023.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1023
            End If
        Else
            JB1023.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1023.Text))
        End If
        ' JB1025 is summed into row total JB1021 and column total JB1285.
        JB1025.Text = StrConv(JB1025.Text, vbNarrow)
        If Decimal.TryParse(JB1025.Text, Nothing) = False Then
            JB1025.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1025
            End If
        Else
            ' A fraction at the midpoint is rounded away from zero by the format, so '12.5' is
            ' written back as '13', and every total below then counts 13.
            JB1025.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1025.Text))
        End If
        ' JB1026 is summed into row total JB1021 and column total JB1286.
        JB1026.Text = StrConv(JB1026.Text, vbNarrow)
        If Decimal.TryParse(JB1026.Text, Nothing) = False Then
            JB1026.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1026
            End If
        Else
            JB1026.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1026.Text))
        End If
        ' JB1027 is summed into row total JB1021 and column total JB1287.
        JB1027.Text = StrConv(JB1027.Text, vbNarrow)
        If Decimal.TryParse(JB1027.Text, Nothing) = False Then
            JB1027.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1027
            End If
        Else
            JB1027.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1027.Text))
        End If
        ' JB1029 is row 2's field ending in 9 and counts only toward JB1289, never toward JB1021
        ' or JB1281.
        JB1029.Text = StrConv(JB1029.Text, vbNarrow)
        If Decimal.TryParse(JB1029.Text, Nothing) = False Then
            JB1029.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1029
            End If
        Else
            JB1029.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1029.Text))
        End If
        ' Row 3: JB1032, JB1033, JB1035, JB1036 and JB1037 are summed into JB1031, leaving out
        ' JB1039; JB1032 also feeds JB1282.
        JB1032.Text = StrConv(JB1032.Text, vbNarrow)
        If Decimal.TryParse(JB1032.Text, Nothing) = False Then
            JB1032.Text = 0
            ' When an earlier field has already failed, this test is false, so this field is still
            ' zeroed but focus stays on the earlier one.
            If blnError = False Then
                blnError = True
                txtErrC = JB1032
            End If
        Else
            JB1032.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1032.Text))
        End If
        ' JB1033 is summed into row total JB1031 and column total JB1283.
        JB1033.Text = StrConv(JB1033.Text, vbNarrow)
        If Decimal.TryParse(JB1033.Text, Nothing) = False Then
            JB1033.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1033
            End If
        Else
            JB1033.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1033.Text))
        End If
        ' JB1035 is summed into row total JB1031 and column total JB1285.
        JB1035.Text = StrConv(JB1035.Text, vbNarrow)
        If Decimal.TryParse(JB1035.Text, Nothing) = False Then
            JB1035.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1035
            End If
        Else
            JB1035.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1035.Text))
        End If
        ' JB1036 is summed into row total JB1031 and column total JB1286.
        JB1036.Text = StrConv(JB1036.Text, vbNarrow)
        If Decimal.TryParse(JB1036.Text, Nothing) = False Then
            JB1036.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1036
            End If
        Else
            JB1036.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1036.Text))
        End If
        ' JB1037 is summed into row total JB1031 and column total JB1287.
        JB1037.Text = StrConv(JB1037.Text, vbNarrow)
        If Decimal.TryParse(JB1037.Text, Nothing) = False Then
            JB1037.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1037
            End If
        Else
            JB1037.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1037.Text))
        End If
        ' JB1039 counts only toward JB1289.
        JB1039.Text = StrConv(JB1039.Text, vbNarrow)
        If Decimal.TryParse(JB1039.Text, Nothing) = False Then
            JB1039.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1039
            End If
        Else
            JB1039.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1039.Text))
        End If
        ' Row 4: JB1042, JB1043, JB1045, JB1046 and JB1047 are summed into JB1041; JB1042 also
        ' feeds JB1282.
        JB1042.Text = StrConv(JB1042.Text, vbNarrow)
        If Decimal.TryParse(JB1042.Text, Nothing) = False Then
            JB1042.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1042
            End If
        Else
            ' Reformatting a value that is already formatted, such as '5,000', gives '5,000'
            ' again, so running the check twice in a row changes nothing for valid fields.
            JB1042.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1042.Text))
        End If
        ' JB1043 is summed into row total JB1041 and column total JB1283.
        JB1043.Text = StrConv(JB1043.Text, vbNarrow)
        If Decimal.TryParse(JB1043.Text, Nothing) = False Then
            JB1043.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1043
            End If
        Else
            JB1043.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1043.Text))
        End If
        ' JB1045 is summed into row total JB1041 and column total JB1285.
        JB1045.Text = StrConv(JB1045.Text, vbNarrow)
        If Decimal.TryParse(JB1045.Text, Nothing) = False Then
            JB1045.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1045
            End If
        Else
            JB1045.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1045.Text))
        End If
        ' JB1046 is summed into row total JB1041 and column total JB1286.
        JB1046.Text = StrConv(JB1046.Text, vbNarrow)
        If Decimal.TryParse(JB1046.Text, Nothing) = False Then
            JB1046.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1046
            End If
        Else
            JB1046.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1046.Text))
        End If
        ' JB1047 is summed into row total JB1041 and column total JB1287.
        JB1047.Text = StrConv(JB1047.Text, vbNarrow)
        If Decimal.TryParse(JB1047.Text, Nothing) = False Then
            JB1047.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1047
            End If
        Else
            JB1047.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1047.Text))
        End If
        ' JB1049 counts only toward JB1289.
        JB1049.Text = StrConv(JB1049.Text, vbNarrow)
        If Decimal.TryParse(JB1049.Text, Nothing) = False Then
            JB1049.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1049
            End If
        Else
            JB1049.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1049.Text))
        End If
        ' Row 5: JB1052, JB1053, JB1055, JB1056 and JB1057 are summed into JB1051, leaving out
        ' JB1059; JB1052 also feeds JB1282.
        JB1052.Text = StrConv(JB1052.Text, vbNarrow)
        If Decimal.TryParse(JB1052.Text, Nothing) = False Then
            JB1052.Text = 0
            If blnError = False Then
                blnError = True
                ' This assignment runs only for the first failure, so if an earlier field already
                ' failed, txtErrC keeps pointing at it even when this field is bad too.
                txtErrC = JB1052
            End If
        Else
            JB1052.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1052.Text))
        End If
        ' JB1053 is summed into row total JB1051 and column total JB1283.
        JB1053.Text = StrConv(JB1053.Text, vbNarrow)
        If Decimal.TryParse(JB1053.Text, Nothing) = False Then
            JB1053.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1053
            End If
        Else
            JB1053.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1053.Text))
        End If
        ' JB1055 is summed into row total JB1051 and column total JB1285.
        JB1055.Text = StrConv(JB1055.Text, vbNarrow)
        If Decimal.TryParse(JB1055.Text, Nothing) = False Then
            JB1055.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1055
            End If
        Else
            JB1055.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1055.Text))
        End If
        ' JB1056 is summed into row total JB1051 and column total JB1286.
        JB1056.Text = StrConv(JB1056.Text, vbNarrow)
        If Decimal.TryParse(JB1056.Text, Nothing) = False Then
            JB1056.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1056
            End If
        Else
            JB1056.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1056.Text))
        End If
        ' JB1057 is summed into row total JB1051 and column total JB1287.
        JB1057.Text = StrConv(JB1057.Text, vbNarrow)
        If Decimal.TryParse(JB1057.Text, Nothing) = False Then
            JB1057.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1057
            End If
        Else
            JB1057.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1057.Text))
        End If
        ' JB1059 counts only toward JB1289.
        JB1059.Text = StrConv(JB1059.Text, vbNarrow)
        If Decimal.TryParse(JB1059.Text, Nothing) = False Then
            JB1059.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1059
            End If
        Else
            JB1059.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1059.Text))
        End If
        ' Row 6: JB1062, JB1063, JB1065, JB1066 and JB1067 are summed into JB1061; JB1062 also
        ' feeds JB1282.
        JB1062.Text = StrConv(JB1062.Text, vbNarrow)
        ' A currency symbol or a negative in parentheses such as '(100)' is outside the default
        ' number style, so it fails here and becomes zero.
        If Decimal.TryParse(JB1062.Text, Nothing) = False Then
            JB1062.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1062
            End If
        Else
            JB1062.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1062.Text))
        End If
        ' JB1063 is summed into row total JB1061 and column total JB1283.
        JB1063.Text = StrConv(JB1063.Text, vbNarrow)
        If Decimal.TryParse(JB1063.Text, Nothing) = False Then
            JB1063.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1063
            End If
        Else
            JB1063.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1063.Text))
        End If
        ' JB1065 is summed into row total JB1061 and column total JB1285.
        JB1065.Text = StrConv(JB1065.Text, vbNarrow)
        If Decimal.TryParse(JB1065.Text, Nothing) = False Then
            JB1065.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1065
            End If
        Else
            JB1065.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1065.Text))
        End If
        ' JB1066 is summed into row total JB1061 and column total JB1286.
        JB1066.Text = StrConv(JB1066.Text, vbNarrow)
        If Decimal.TryParse(JB1066.Text, Nothing) = False Then
            JB1066.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1066
            End If
        Else
            JB1066.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1066.Text))
        End If
        ' JB1067 is summed into row total JB1061 and column total JB1287.
        JB1067.Text = StrConv(JB1067.Text, vbNarrow)
        If Decimal.TryParse(JB1067.Text, Nothing) = False Then
            JB1067.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1067
            End If
        Else
            JB1067.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1067.Text))
        End If
        ' JB1069 counts only toward JB1289.
        JB1069.Text = StrConv(JB1069.Text, vbNarrow)
        If Decimal.TryParse(JB1069.Text, Nothing) = False Then
            JB1069.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1069
            End If
        Else
            JB1069.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1069.Text))
        End If
        ' Row 7: JB1072, JB1073, JB1075, JB1076 and JB1077 are summed into JB1071, leaving out
        ' JB1079; JB1072 also feeds JB1282.
        JB1072.Text = StrConv(JB1072.Text, vbNarrow)
        If Decimal.TryParse(JB1072.Text, Nothing) = False Then
            JB1072.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1072
            End If
        Else
            ' A number longer than the pattern's fifteen placeholders is still written out in
            ' full, because extra integer digits go in front of the leftmost placeholder, so no
            ' digits are dropped here.
            JB1072.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1072.Text))
        End If
        ' JB1073 is summed into row total JB1071 and column total JB1283.
        JB1073.Text = StrConv(JB1073.Text, vbNarrow)
        If Decimal.TryParse(JB1073.Text, Nothing) = False Then
            JB1073.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1073
            End If
        Else
            JB1073.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1073.Text))
        End If
        ' JB1075 is summed into row total JB1071 and column total JB1285.
        JB1075.Text = StrConv(JB1075.Text, vbNarrow)
        If Decimal.TryParse(JB1075.Text, Nothing) = False Then
            JB1075.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1075
            End If
        Else
            JB1075.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1075.Text))
        End If
        ' JB1076 is summed into row total JB1071 and column total JB1286.
        JB1076.Text = StrConv(JB1076.Text, vbNarrow)
        If Decimal.TryParse(JB1076.Text, Nothing) = False Then
            JB1076.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1076
            End If
        Else
            JB1076.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1076.Text))
        End If
        ' JB1077 is summed into row total JB1071 and column total JB1287.
        JB1077.Text = StrConv(JB1077.Text, vbNarrow)
        If Decimal.TryParse(JB1077.Text, Nothing) = False Then
            JB1077.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1077
            End If
        Else
            JB1077.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1077.Text))
        End If
        ' JB1079 counts only toward JB1289.
        JB1079.Text = StrConv(JB1079.Text, vbNarrow)
        If Decimal.TryParse(JB1079.Text, Nothing) = False Then
            JB1079.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1079
            End If
        Else
            JB1079.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1079.Text))
        End If
        ' Row 8: JB1082, JB1083, JB1085, JB1086 and JB1087 are summed into JB1081; JB1082 also
        ' feeds JB1282.
        JB1082.Text = StrConv(JB1082.Text, vbNarrow)
        If Decimal.TryParse(JB1082.Text, Nothing) = False Then
            ' After this reset the field is certain to parse, so the totals below need no second
            ' check for this field.
            JB1082.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1082
            End If
        Else
            JB1082.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1082.Text))
        End If
        ' JB1083 is summed into row total JB1081 and column total JB1283.
        JB1083.Text = StrConv(JB1083.Text, vbNarrow)
        If Decimal.TryParse(JB1083.Text, Nothing) = False Then
            JB1083.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1083
            End If
        Else
            JB1083.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1083.Text))
        End If
        ' JB1085 is summed into row total JB1081 and column total JB1285.
        JB1085.Text = StrConv(JB1085.Text, vbNarrow)
        If Decimal.TryParse(JB1085.Text, Nothing) = False Then
            JB1085.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1085
            End If
        Else
            JB1085.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1085.Text))
        End If
        ' JB1086 is summed into row total JB1081 and column total JB1286.
        JB1086.Text = StrConv(JB1086.Text, vbNarrow)
        If Decimal.TryParse(JB1086.Text, Nothing) = False Then
            JB1086.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1086
            End If
        Else
            JB1086.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1086.Text))
        End If
        ' JB1087 is summed into row total JB1081 and column total JB1287.
        JB1087.Text = StrConv(JB1087.Text, vbNarrow)
        If Decimal.TryParse(JB1087.Text, Nothing) = False Then
            JB1087.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1087
            End If
        Else
            JB1087.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1087.Text))
        End If
        ' JB1089 counts only toward JB1289.
        JB1089.Text = StrConv(JB1089.Text, vbNarrow)
        If Decimal.TryParse(JB1089.Text, Nothing) = False Then
            JB1089.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1089
            End If
        Else
            JB1089.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1089.Text))
        End If
        ' Row 9: JB1092, JB1093, JB1095, JB1096 and JB1097 are summed into JB1091, leaving out
        ' JB1099; JB1092 also feeds JB1282.
        JB1092.Text = StrConv(JB1092.Text, vbNarrow)
        ' Because a blank field fails, the first call on a partly filled grid returns False and
        ' fills every blank cell with '0'; a second call then passes if nothing else is wrong.
        If Decimal.TryParse(JB1092.Text, Nothing) = False Then
            JB1092.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1092
            End If
        Else
            JB1092.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1092.Text))
        End If
        ' JB1093 is summed into row total JB1091 and column total JB1283.
        JB1093.Text = StrConv(JB1093.Text, vbNarrow)
        If Decimal.TryParse(JB1093.Text, Nothing) = False Then
            JB1093.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1093
            End If
        Else
            JB1093.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1093.Text))
        End If
        ' JB1095 is summed into row total JB1091 and column total JB1285.
        JB1095.Text = StrConv(JB1095.Text, vbNarrow)
        If Decimal.TryParse(JB1095.Text, Nothing) = False Then
            JB1095.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1095
            End If
        Else
            JB1095.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1095.Text))
        End If
        ' JB1096 is summed into row total JB1091 and column total JB1286.
        JB1096.Text = StrConv(JB1096.Text, vbNarrow)
        If Decimal.TryParse(JB1096.Text, Nothing) = False Then
            JB1096.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1096
            End If
        Else
            JB1096.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1096.Text))
        End If
        ' JB1097 is summed into row total JB1091 and column total JB1287.
        JB1097.Text = StrConv(JB1097.Text, vbNarrow)
        If Decimal.TryParse(JB1097.Text, Nothing) = False Then
            JB1097.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1097
            End If
        Else
            JB1097.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1097.Text))
        End If
        ' JB1099 counts only toward JB1289.
        JB1099.Text = StrConv(JB1099.Text, vbNarrow)
        If Decimal.TryParse(JB1099.Text, Nothing) = False Then
            JB1099.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1099
            End If
        Else
            JB1099.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1099.Text))
        End If
        ' Row 10: JB1102, JB1103, JB1105, JB1106 and JB1107 are summed into JB1101; JB1102 also
        ' feeds JB1282.
        JB1102.Text = StrConv(JB1102.Text, vbNarrow)
        If Decimal.TryParse(JB1102.Text, Nothing) = False Then
            JB1102.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1102
            End If
        Else
            JB1102.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1102.Text))
        End If
        ' JB1103 is summed into row total JB1101 and column total JB1283.
        JB1103.Text = StrConv(JB1103.Text, vbNarrow)
        If Decimal.TryParse(JB1103.Text, Nothing) = False Then
            JB1103.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1103
            End If
        Else
            JB1103.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1103.Text))
        End If
        ' JB1105 is summed into row total JB1101 and column total JB1285.
        JB1105.Text = StrConv(JB1105.Text, vbNarrow)
        If Decimal.TryParse(JB1105.Text, Nothing) = False Then
            JB1105.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1105
            End If
        Else
            JB1105.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1105.Text))
        End If
        ' JB1106 is summed into row total JB1101 and column total JB1286.
        JB1106.Text = StrConv(JB1106.Text, vbNarrow)
        If Decimal.TryParse(JB1106.Text, Nothing) = False Then
            JB1106.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1106
            End If
        Else
            JB1106.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1106.Text))
        End If
        ' JB1107 is summed into row total JB1101 and column total JB1287.
        JB1107.Text = StrConv(JB1107.Text, vbNarrow)
        If Decimal.TryParse(JB1107.Text, Nothing) = False Then
            JB1107.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1107
            End If
        Else
            JB1107.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1107.Text))
        End If
        ' JB1109 counts only toward JB1289.
        JB1109.Text = StrConv(JB1109.Text, vbNarrow)
        If Decimal.TryParse(JB1109.Text, Nothing) = False Then
            JB1109.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1109
            End If
        Else
            JB1109.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1109.Text))
        End If
        ' Row 11: JB1112, JB1113, JB1115, JB1116 and JB1117 are summed into JB1111, leaving out
        ' JB1119; JB1112 also feeds JB1282.
        JB1112.Text = StrConv(JB1112.Text, vbNarrow)
        If Decimal.TryParse(JB1112.Text, Nothing) = False Then
            JB1112.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1112
            End If
        Else
            ' A valid zero is formatted as '0', the same text the error branch writes, so
            ' afterwards a real zero and a reset entry look the same; only the return value and
            ' the focus tell them apart.
            JB1112.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1112.Text))
        End If
        ' JB1113 is summed into row total JB1111 and column total JB1283.
        JB1113.Text = StrConv(JB1113.Text, vbNarrow)
        If Decimal.TryParse(JB1113.Text, Nothing) = False Then
            JB1113.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1113
            End If
        Else
            JB1113.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1113.Text))
        End If
        ' JB1115 is summed into row total JB1111 and column total JB1285.
        JB1115.Text = StrConv(JB1115.Text, vbNarrow)
        If Decimal.TryParse(JB1115.Text, Nothing) = False Then
            JB1115.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1115
            End If
        Else
            JB1115.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1115.Text))
        End If
        ' JB1116 is summed into row total JB1111 and column total JB1286.
        JB1116.Text = StrConv(JB1116.Text, vbNarrow)
        If Decimal.TryParse(JB1116.Text, Nothing) = False Then
            JB1116.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1116
            End If
        Else
            JB1116.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1116.Text))
        End If
        ' JB1117 is summed into row total JB1111 and column total JB1287.
        JB1117.Text = StrConv(JB1117.Text, vbNarrow)
        If Decimal.TryParse(JB1117.Text, Nothing) = False Then
            JB1117.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1117
            End If
        Else
            JB1117.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1117.Text))
        End If
        ' JB1119 counts only toward JB1289.
        JB1119.Text = StrConv(JB1119.Text, vbNarrow)
        If Decimal.TryParse(JB1119.Text, Nothing) = False Then
            JB1119.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1119
            End If
        Else
            JB1119.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1119.Text))
        End If
        ' Row 12: JB1122, JB1123, JB1125, JB1126 and JB1127 are summed into JB1121; JB1122 also
        ' feeds JB1282.
        JB1122.Text = StrConv(JB1122.Text, vbNarrow)
        If Decimal.TryParse(JB1122.Text, Nothing) = False Then
            JB1122.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1122
            End If
        Else
            JB1122.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1122.Text))
        End If
        ' JB1123 is summed into row total JB1121 and column total JB1283.
        JB1123.Text = StrConv(JB1123.Text, vbNarrow)
        If Decimal.TryParse(JB1123.Text, Nothing) = False Then
            JB1123.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1123
            End If
        Else
            JB1123.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1123.Text))
        End If
        ' JB1125 is summed into row total JB1121 and column total JB1285.
        JB1125.Text = StrConv(JB1125.Text, vbNarrow)
        If Decimal.TryParse(JB1125.Text, Nothing) = False Then
            JB1125.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1125
            End If
        Else
            JB1125.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1125.Text))
        End If
        ' JB1126 is summed into row total JB1121 and column total JB1286.
        JB1126.Text = StrConv(JB1126.Text, vbNarrow)
        If Decimal.TryParse(JB1126.Text, Nothing) = False Then
            JB1126.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1126
            End If
        Else
            JB1126.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1126.Text))
        End If
        ' JB1127 is summed into row total JB1121 and column total JB1287.
        JB1127.Text = StrConv(JB1127.Text, vbNarrow)
        If Decimal.TryParse(JB1127.Text, Nothing) = False Then
            JB1127.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1127
            End If
        Else
            JB1127.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1127.Text))
        End If
        ' JB1129 counts only toward JB1289.
        JB1129.Text = StrConv(JB1129.Text, vbNarrow)
        If Decimal.TryParse(JB1129.Text, Nothing) = False Then
            JB1129.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1129
            End If
        Else
            JB1129.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1129.Text))
        End If
        ' Row 13: JB1132, JB1133, JB1135, JB1136 and JB1137 are summed into JB1131, leaving out
        ' JB1139; JB1132 also feeds JB1282.
        JB1132.Text = StrConv(JB1132.Text, vbNarrow)
        If Decimal.TryParse(JB1132.Text, Nothing) = False Then
            JB1132.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1132
            End If
        Else
            JB1132.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1132.Text))
        End If
        ' JB1133 is summed into row total JB1131 and column total JB1283.
        JB1133.Text = StrConv(JB1133.Text, vbNarrow)
        If Decimal.TryParse(JB1133.Text, Nothing) = False Then
            JB1133.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1133
            End If
        Else
            JB1133.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1133.Text))
        End If
        ' JB1135 is summed into row total JB1131 and column total JB1285.
        JB1135.Text = StrConv(JB1135.Text, vbNarrow)
        If Decimal.TryParse(JB1135.Text, Nothing) = False Then
            JB1135.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1135
            End If
        Else
            JB1135.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1135.Text))
        End If
        ' JB1136 is summed into row total JB1131 and column total JB1286.
        JB1136.Text = StrConv(JB1136.Text, vbNarrow)
        If Decimal.TryParse(JB1136.Text, Nothing) = False Then
            JB1136.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1136
            End If
        Else
            JB1136.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1136.Text))
        End If
        ' JB1137 is summed into row total JB1131 and column total JB1287.
        JB1137.Text = StrConv(JB1137.Text, vbNarrow)
        If Decimal.TryParse(JB1137.Text, Nothing) = False Then
            JB1137.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1137
            End If
        Else
            JB1137.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1137.Text))
        End If
        ' JB1139 counts only toward JB1289.
        JB1139.Text = StrConv(JB1139.Text, vbNarrow)
        If Decimal.TryParse(JB1139.Text, Nothing) = False Then
            JB1139.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1139
            End If
        Else
            JB1139.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1139.Text))
        End If
        ' Row 14: JB1142, JB1143, JB1145, JB1146 and JB1147 are summed into JB1141; JB1142 also
        ' feeds JB1282.
        JB1142.Text = StrConv(JB1142.Text, vbNarrow)
        If Decimal.TryParse(JB1142.Text, Nothing) = False Then
            JB1142.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1142
            End If
        Else
            JB1142.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1142.Text))
        End If
        ' JB1143 is summed into row total JB1141 and column total JB1283.
        JB1143.Text = StrConv(JB1143.Text, vbNarrow)
        If Decimal.TryParse(JB1143.Text, Nothing) = False Then
            JB1143.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1143
            End If
        Else
            JB1143.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1143.Text))
        End If
        ' JB1145 is summed into row total JB1141 and column total JB1285.
        JB1145.Text = StrConv(JB1145.Text, vbNarrow)
        If Decimal.TryParse(JB1145.Text, Nothing) = False Then
            JB1145.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1145
            End If
        Else
            JB1145.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1145.Text))
        End If
        ' JB1146 is summed into row total JB1141 and column total JB1286.
        JB1146.Text = StrConv(JB1146.Text, vbNarrow)
        If Decimal.TryParse(JB1146.Text, Nothing) = False Then
            JB1146.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1146
            End If
        Else
            JB1146.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1146.Text))
        End If
        ' JB1147 is summed into row total JB1141 and column total JB1287.
        JB1147.Text = StrConv(JB1147.Text, vbNarrow)
        If Decimal.TryParse(JB1147.Text, Nothing) = False Then
            JB1147.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1147
            End If
        Else
            JB1147.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1147.Text))
        End If
        ' JB1149 counts only toward JB1289.
        JB1149.Text = StrConv(JB1149.Text, vbNarrow)
        If Decimal.TryParse(JB1149.Text, Nothing) = False Then
            JB1149.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1149
            End If
        Else
            JB1149.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1149.Text))
        End If
        ' Row 15: JB1152, JB1153, JB1155, JB1156 and JB1157 are summed into JB1151, leaving out
        ' JB1159; JB1152 also feeds JB1282.
        JB1152.Text = StrConv(JB1152.Text, vbNarrow)
        If Decimal.TryParse(JB1152.Text, Nothing) = False Then
            JB1152.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1152
            End If
        Else
            ' For example, '0.4' is written back as '0' and so adds nothing to JB1151 or JB1282,
            ' even though it passed the check.
            JB1152.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1152.Text))
        End If
        ' JB1153 is summed into row total JB1151 and column total JB1283.
        JB1153.Text = StrConv(JB1153.Text, vbNarrow)
        If Decimal.TryParse(JB1153.Text, Nothing) = False Then
            JB1153.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1153
            End If
        Else
            JB1153.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1153.Text))
        End If
        ' JB1155 is summed into row total JB1151 and column total JB1285.
        JB1155.Text = StrConv(JB1155.Text, vbNarrow)
        If Decimal.TryParse(JB1155.Text, Nothing) = False Then
            JB1155.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1155
            End If
        Else
            JB1155.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1155.Text))
        End If
        ' JB1156 is summed into row total JB1151 and column total JB1286.
        JB1156.Text = StrConv(JB1156.Text, vbNarrow)
        If Decimal.TryParse(JB1156.Text, Nothing) = False Then
            JB1156.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1156
            End If
        Else
            JB1156.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1156.Text))
        End If
        ' JB1157 is summed into row total JB1151 and column total JB1287.
        JB1157.Text = StrConv(JB1157.Text, vbNarrow)
        If Decimal.TryParse(JB1157.Text, Nothing) = False Then
            JB1157.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1157
            End If
        Else
            JB1157.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1157.Text))
        End If
        ' JB1159 counts only toward JB1289.
        JB1159.Text = StrConv(JB1159.Text, vbNarrow)
        If Decimal.TryParse(JB1159.Text, Nothing) = False Then
            JB1159.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1159
            End If
        Else
            JB1159.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1159.Text))
        End If
        ' Row 16: JB1162, JB1163, JB1165, JB1166 and JB1167 are summed into JB1161; JB1162 also
        ' feeds JB1282.
        JB1162.Text = StrConv(JB1162.Text, vbNarrow)
        If Decimal.TryParse(JB1162.Text, Nothing) = False Then
            JB1162.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1162
            End If
        Else
            JB1162.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1162.Text))
        End If
        ' JB1163 is summed into row total JB1161 and column total JB1283.
        JB1163.Text = StrConv(JB1163.Text, vbNarrow)
        If Decimal.TryParse(JB1163.Text, Nothing) = False Then
            JB1163.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1163
            End If
        Else
            JB1163.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1163.Text))
        End If
        ' JB1165 is summed into row total JB1161 and column total JB1285.
        JB1165.Text = StrConv(JB1165.Text, vbNarrow)
        If Decimal.TryParse(JB1165.Text, Nothing) = False Then
            JB1165.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1165
            End If
        Else
            JB1165.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1165.Text))
        End If
        ' JB1166 is summed into row total JB1161 and column total JB1286.
        JB1166.Text = StrConv(JB1166.Text, vbNarrow)
        If Decimal.TryParse(JB1166.Text, Nothing) = False Then
            JB1166.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1166
            End If
        Else
            JB1166.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1166.Text))
        End If
        ' JB1167 is summed into row total JB1161 and column total JB1287.
        JB1167.Text = StrConv(JB1167.Text, vbNarrow)
        If Decimal.TryParse(JB1167.Text, Nothing) = False Then
            JB1167.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1167
            End If
        Else
            JB1167.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1167.Text))
        End If
        ' JB1169 counts only toward JB1289.
        JB1169.Text = StrConv(JB1169.Text, vbNarrow)
        If Decimal.TryParse(JB1169.Text, Nothing) = False Then
            JB1169.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1169
            End If
        Else
            JB1169.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1169.Text))
        End If
        ' Row 17 is the last row: JB1172, JB1173, JB1175, JB1176 and JB1177 are summed into
        ' JB1171, leaving out JB1179; JB1172 also feeds JB1282.
        JB1172.Text = StrConv(JB1172.Text, vbNarrow)
        If Decimal.TryParse(JB1172.Text, Nothing) = False Then
            JB1172.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1172
            End If
        Else
            JB1172.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1172.Text))
        End If
        ' JB1173 is summed into row total JB1171 and column total JB1283.
        JB1173.Text = StrConv(JB1173.Text, vbNarrow)
        If Decimal.TryParse(JB1173.Text, Nothing) = False Then
            JB1173.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1173
            End If
        Else
            JB1173.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1173.Text))
        End If
        ' JB1175 is summed into row total JB1171 and column total JB1285.
        JB1175.Text = StrConv(JB1175.Text, vbNarrow)
        If Decimal.TryParse(JB1175.Text, Nothing) = False Then
            JB1175.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1175
            End If
        Else
            JB1175.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1175.Text))
        End If
        ' JB1176 is summed into row total JB1171 and column total JB1286.
        JB1176.Text = StrConv(JB1176.Text, vbNarrow)
        If Decimal.TryParse(JB1176.Text, Nothing) = False Then
            JB1176.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1176
            End If
        Else
            JB1176.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1176.Text))
        End If
        ' JB1177 is summed into row total JB1171 and column total JB1287.
        JB1177.Text = StrConv(JB1177.Text, vbNarrow)
        If Decimal.TryParse(JB1177.Text, Nothing) = False Then
            JB1177.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1177
            End If
        Else
            JB1177.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1177.Text))
        End If
        ' JB1179 is the last field checked, so it takes focus only when no other field failed; it
        ' counts only toward JB1289.
        JB1179.Text = StrConv(JB1179.Text, vbNarrow)
        If Decimal.TryParse(JB1179.Text, Nothing) = False Then
            JB1179.Text = 0
            If blnError = False Then
                blnError = True
                txtErrC = JB1179
            End If
        Else
            ' Once this line has run, each of the 102 inputs holds either '0' or a grouped whole
            ' number, which is what lets the Decimal.Parse calls below run without any failure
            ' check.
            JB1179.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1179.Text))
        End If

        ' Each row total, the field ending in 1, sums the same row's fields ending in 2, 3, 5, 6
        ' and 7. The field ending in 9 is validated above but is not part of any row total. These
        ' lines read back the formatted text, so they add the rounded display values. For example,
        ' two entries of 1.4 each show as "1" and total 2, where the unrounded 2.8 would have
        ' shown as 3. All field checks must run before this point, because an unchecked field
        ' could still hold text that Decimal.Parse rejects.
        JB1011.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1012.Text) + Decimal.Parse(JB1013.Text) + Decimal.Parse(JB1015.Text) + Decimal.Parse(JB1016.Text) + Decimal.Parse(JB1017.Text))
        ' Row 2's total follows the same rule as JB1011. Every input is a whole number by now, so
        ' the sum is whole and the format only adds group separators: 999, 1, 0, 0 and 0 give
        ' '1,000'.
        JB1021.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1022.Text) + Decimal.Parse(JB1023.Text) + Decimal.Parse(JB1025.Text) + Decimal.Parse(JB1026.Text) + Decimal.Parse(JB1027.Text))
        ' Row 3's total. Whatever text JB1031 held before is overwritten here, so a value typed
        ' into a total field never survives a check.
        JB1031.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1032.Text) + Decimal.Parse(JB1033.Text) + Decimal.Parse(JB1035.Text) + Decimal.Parse(JB1036.Text) + Decimal.Parse(JB1037.Text))
        ' Row 4's total; a negative entry lowers it, so '-40' and '100' in this row with the rest
        ' '0' give '60'.
        JB1041.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1042.Text) + Decimal.Parse(JB1043.Text) + Decimal.Parse(JB1045.Text) + Decimal.Parse(JB1046.Text) + Decimal.Parse(JB1047.Text))
        ' Row 5's total, from JB1052, JB1053, JB1055, JB1056 and JB1057 only.
        JB1051.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1052.Text) + Decimal.Parse(JB1053.Text) + Decimal.Parse(JB1055.Text) + Decimal.Parse(JB1056.Text) + Decimal.Parse(JB1057.Text))
        ' Row 6's total, from JB1062, JB1063, JB1065, JB1066 and JB1067 only.
        JB1061.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1062.Text) + Decimal.Parse(JB1063.Text) + Decimal.Parse(JB1065.Text) + Decimal.Parse(JB1066.Text) + Decimal.Parse(JB1067.Text))
        ' Row 7's total, from JB1072, JB1073, JB1075, JB1076 and JB1077 only.
        JB1071.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1072.Text) + Decimal.Parse(JB1073.Text) + Decimal.Parse(JB1075.Text) + Decimal.Parse(JB1076.Text) + Decimal.Parse(JB1077.Text))
        ' Row 8's total, from JB1082, JB1083, JB1085, JB1086 and JB1087 only.
        JB1081.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1082.Text) + Decimal.Parse(JB1083.Text) + Decimal.Parse(JB1085.Text) + Decimal.Parse(JB1086.Text) + Decimal.Parse(JB1087.Text))
        ' Row 9's total, from JB1092, JB1093, JB1095, JB1096 and JB1097 only.
        JB1091.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1092.Text) + Decimal.Parse(JB1093.Text) + Decimal.Parse(JB1095.Text) + Decimal.Parse(JB1096.Text) + Decimal.Parse(JB1097.Text))
        ' Row 10's total, from JB1102, JB1103, JB1105, JB1106 and JB1107 only.
        JB1101.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1102.Text) + Decimal.Parse(JB1103.Text) + Decimal.Parse(JB1105.Text) + Decimal.Parse(JB1106.Text) + Decimal.Parse(JB1107.Text))
        ' Row 11's total, from JB1112, JB1113, JB1115, JB1116 and JB1117 only.
        JB1111.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1112.Text) + Decimal.Parse(JB1113.Text) + Decimal.Parse(JB1115.Text) + Decimal.Parse(JB1116.Text) + Decimal.Parse(JB1117.Text))
        ' Row 12's total, from JB1122, JB1123, JB1125, JB1126 and JB1127 only.
        JB1121.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1122.Text) + Decimal.Parse(JB1123.Text) + Decimal.Parse(JB1125.Text) + Decimal.Parse(JB1126.Text) + Decimal.Parse(JB1127.Text))
        ' Row 13's total, from JB1132, JB1133, JB1135, JB1136 and JB1137 only.
        JB1131.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1132.Text) + Decimal.Parse(JB1133.Text) + Decimal.Parse(JB1135.Text) + Decimal.Parse(JB1136.Text) + Decimal.Parse(JB1137.Text))
        ' Row 14's total, from JB1142, JB1143, JB1145, JB1146 and JB1147 only.
        JB1141.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1142.Text) + Decimal.Parse(JB1143.Text) + Decimal.Parse(JB1145.Text) + Decimal.Parse(JB1146.Text) + Decimal.Parse(JB1147.Text))
        ' Row 15's total, from JB1152, JB1153, JB1155, JB1156 and JB1157 only.
        JB1151.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1152.Text) + Decimal.Parse(JB1153.Text) + Decimal.Parse(JB1155.Text) + Decimal.Parse(JB1156.Text) + Decimal.Parse(JB1157.Text))
        ' Row 16's total, from JB1162, JB1163, JB1165, JB1166 and JB1167 only.
        JB1161.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1162.Text) + Decimal.Parse(JB1163.Text) + Decimal.Parse(JB1165.Text) + Decimal.Parse(JB1166.Text) + Decimal.Parse(JB1167.Text))
        ' Row 17's total is the last row total. The grand total below parses JB1171, so it must
        ' stay after this line.
        JB1171.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1172.Text) + Decimal.Parse(JB1173.Text) + Decimal.Parse(JB1175.Text) + Decimal.Parse(JB1176.Text) + Decimal.Parse(JB1177.Text))

        ' The grand total adds up the 17 row totals. It therefore equals the sum of the column
        ' totals ending in 2, 3, 5, 6 and 7, and it leaves out JB1289. It has to run after the row
        ' totals, because it parses the text they have just written.
        JB1281.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1011.Text) + Decimal.Parse(JB1021.Text) + Decimal.Parse(JB1031.Text) + Decimal.Parse(JB1041.Text) + Decimal.Parse(JB1051.Text) + Decimal.Parse(JB1061.Text) + Decimal.Parse(JB1071.Text) + Decimal.Parse(JB1081.Text) + Decimal.Parse(JB1091.Text) + Decimal.Parse(JB1101.Text) + Decimal.Parse(JB1111.Text) + Decimal.Parse(JB1121.Text) + Decimal.Parse(JB1131.Text) + Decimal.Parse(JB1141.Text) + Decimal.Parse(JB1151.Text) + Decimal.Parse(JB1161.Text) + Decimal.Parse(JB1171.Text))
        ' Each column total is 128 followed by the column's last digit. It adds up that column
        ' over all 17 rows straight from the input fields rather than from the row totals.
        JB1282.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1012.Text) + Decimal.Parse(JB1022.Text) + Decimal.Parse(JB1032.Text) + Decimal.Parse(JB1042.Text) + Decimal.Parse(JB1052.Text) + Decimal.Parse(JB1062.Text) + Decimal.Parse(JB1072.Text) + Decimal.Parse(JB1082.Text) + Decimal.Parse(JB1092.Text) + Decimal.Parse(JB1102.Text) + Decimal.Parse(JB1112.Text) + Decimal.Parse(JB1122.Text) + Decimal.Parse(JB1132.Text) + Decimal.Parse(JB1142.Text) + Decimal.Parse(JB1152.Text) + Decimal.Parse(JB1162.Text) + Decimal.Parse(JB1172.Text))
        ' Column total for the fields ending in 3, rows 1 through 17. Like JB1282 it reads the
        ' inputs directly, so its position relative to the row totals does not change its value.
        JB1283.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1013.Text) + Decimal.Parse(JB1023.Text) + Decimal.Parse(JB1033.Text) + Decimal.Parse(JB1043.Text) + Decimal.Parse(JB1053.Text) + Decimal.Parse(JB1063.Text) + Decimal.Parse(JB1073.Text) + Decimal.Parse(JB1083.Text) + Decimal.Parse(JB1093.Text) + Decimal.Parse(JB1103.Text) + Decimal.Parse(JB1113.Text) + Decimal.Parse(JB1123.Text) + Decimal.Parse(JB1133.Text) + Decimal.Parse(JB1143.Text) + Decimal.Parse(JB1153.Text) + Decimal.Parse(JB1163.Text) + Decimal.Parse(JB1173.Text))
        ' Column total for the fields ending in 5, rows 1 through 17.
        JB1285.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1015.Text) + Decimal.Parse(JB1025.Text) + Decimal.Parse(JB1035.Text) + Decimal.Parse(JB1045.Text) + Decimal.Parse(JB1055.Text) + Decimal.Parse(JB1065.Text) + Decimal.Parse(JB1075.Text) + Decimal.Parse(JB1085.Text) + Decimal.Parse(JB1095.Text) + Decimal.Parse(JB1105.Text) + Decimal.Parse(JB1115.Text) + Decimal.Parse(JB1125.Text) + Decimal.Parse(JB1135.Text) + Decimal.Parse(JB1145.Text) + Decimal.Parse(JB1155.Text) + Decimal.Parse(JB1165.Text) + Decimal.Parse(JB1175.Text))
        ' Column total for the fields ending in 6, rows 1 through 17.
        JB1286.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1016.Text) + Decimal.Parse(JB1026.Text) + Decimal.Parse(JB1036.Text) + Decimal.Parse(JB1046.Text) + Decimal.Parse(JB1056.Text) + Decimal.Parse(JB1066.Text) + Decimal.Parse(JB1076.Text) + Decimal.Parse(JB1086.Text) + Decimal.Parse(JB1096.Text) + Decimal.Parse(JB1106.Text) + Decimal.Parse(JB1116.Text) + Decimal.Parse(JB1126.Text) + Decimal.Parse(JB1136.Text) + Decimal.Parse(JB1146.Text) + Decimal.Parse(JB1156.Text) + Decimal.Parse(JB1166.Text) + Decimal.Parse(JB1176.Text))
        ' Column total for the fields ending in 7. Worked check: if JB1017 is '5' and every other
        ' field ending in 7 is '0', JB1287 shows '5', and the same 5 is inside JB1011 and JB1281.
        JB1287.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1017.Text) + Decimal.Parse(JB1027.Text) + Decimal.Parse(JB1037.Text) + Decimal.Parse(JB1047.Text) + Decimal.Parse(JB1057.Text) + Decimal.Parse(JB1067.Text) + Decimal.Parse(JB1077.Text) + Decimal.Parse(JB1087.Text) + Decimal.Parse(JB1097.Text) + Decimal.Parse(JB1107.Text) + Decimal.Parse(JB1117.Text) + Decimal.Parse(JB1127.Text) + Decimal.Parse(JB1137.Text) + Decimal.Parse(JB1147.Text) + Decimal.Parse(JB1157.Text) + Decimal.Parse(JB1167.Text) + Decimal.Parse(JB1177.Text))
        ' The column ending in 9 gets its own total here, even though it is not part of any row
        ' total or of JB1281.
        JB1289.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1019.Text) + Decimal.Parse(JB1029.Text) + Decimal.Parse(JB1039.Text) + Decimal.Parse(JB1049.Text) + Decimal.Parse(JB1059.Text) + Decimal.Parse(JB1069.Text) + Decimal.Parse(JB1079.Text) + Decimal.Parse(JB1089.Text) + Decimal.Parse(JB1099.Text) + Decimal.Parse(JB1109.Text) + Decimal.Parse(JB1119.Text) + Decimal.Parse(JB1129.Text) + Decimal.Parse(JB1139.Text) + Decimal.Parse(JB1149.Text) + Decimal.Parse(JB1159.Text) + Decimal.Parse(JB1169.Text) + Decimal.Parse(JB1179.Text))

        ' The totals are refreshed before this branch, so on the error path the screen still shows
        ' sums that match the fields, with invalid entries counted as zero.
        If blnError = True Then
            'チェックNG時
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Focus goes to the first invalid field, which by now shows "0" instead of what was
            ' typed.
            txtErrC.Focus()
            ' Focus is requested in the same pass that reports failure, so the page comes back
            ' with the cursor on the first bad field.
            blnReturn = False
        Else
            ' True also means every input has been rewritten in grouped whole-number form, so the
            ' text now on screen may differ from what was typed, for example '1000' shown as
            ' '1,000'.
            blnReturn = True
        End If

        ' False means at least one field was replaced with zero, so the values on screen no longer
        ' match what was entered.
        Return blnReturn
    End Function

End Class
