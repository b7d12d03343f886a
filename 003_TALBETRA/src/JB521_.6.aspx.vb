' Cleans up and checks a grid of numeric text boxes on a web page, then recalculates the grid's
' totals from the cleaned text. Gamen_Check walks 17 rows, JB101x to JB117x, each with entry boxes
' in columns 2, 3, 5, 6, 7, 8 and 9, which makes 119 boxes. Each box is converted to half-width,
' checked as a Decimal, and then either reformatted or replaced with "0". It then writes a total
' into column 1 of each row, a total for each column into row JB128x, and a grand total into
' JB1281. The only state is the controls' Text, which the method both reads and overwrites, so the
' totals depend on the check pass having run first in the same call. On any failure it shows one
' message, moves focus to a failing box and returns False; otherwise it returns True.
Imports JBCkClass
Imports Microsoft.AspNet.Identity
Imports System.Data.SqlClient

Partial Public Class JB521画
    Inherits System.Web.UI.Page

    '*************************************************************************************************
    '**
    '**	機能：ゴム消費量月報入力チェック
    '**	名称：Gamen_Check
    '**  パラメタ説明: なし
    '**  戻り値: True-正常、False-異常
    '**	機能説明：画面データの入力チェックを行う
    '**	備考：画面⇒作業データに格納するデータの特殊整備を行う
    '**
    '*************************************************************************************************
    Private Function Gamen_Check() As Boolean

        ' Normalises every quantity box in place, then rewrites all row and column totals from the
        ' box text. Returns False when at least one box failed the numeric check. The totals are
        ' rewritten on both paths, with each failed box counted as zero.
        Dim EB_Error As Boolean = False
        ' Stays Nothing while EB_Error is False. The two are always set together, so the Focus
        ' call at the end never receives Nothing.
        Dim EB_ErrorOBJ As System.Web.UI.WebControls.TextBox = Nothing

        ' Row JB101x comes first; its boxes feed the row total JB1011 and the column totals in row
        ' JB128x. The half-width conversion must come before Decimal.TryParse, or full-width digits such
        ' as "１２３" would fail the check and be replaced by 0.
        JB1012.Text = StrConv(JB1012.Text, VbStrConv.Narrow)    '全角 →半角
        ' An empty box fails this check as well, so a blank entry is reset to "0" and can become
        ' the box that receives focus.
        If Decimal.TryParse(JB1012.Text, Nothing) = False Then
            ' Writing "0" back lets the totals at the end call Decimal.Parse on every box with no
            ' guard. Any box left holding non-numeric text would make those lines throw. The
            ' integer 0 reaches Text as the string "0" through implicit conversion, which needs
            ' Option Strict Off.
            JB1012.Text = 0         '項目
            ' Only the first failing box in this method's order is recorded. Later failures are
            ' still reset to "0" but do not move the focus target. The order is row by row, and
            ' within a row the boxes ending in 2, 3, 5, 6, 7, 8, 9.
            If EB_Error = False Then
                ' JB1012 is the first box checked, so when it fails it is always the box that
                ' takes the focus.
                EB_Error = True
                ' JB1012 is column 2 of row JB101x, so its value flows into JB1011 and JB1282, and
                ' through JB1011 into JB1281.
                EB_ErrorOBJ = JB1012
            End If
        Else
            ' The text is written back with group separators and no decimal places, and the value
            ' is rounded half away from zero. For example, "1234567" becomes "1,234,567", "12.5"
            ' becomes "13", "12.4" becomes "12" and "-5" stays "-5". The final "0" placeholder
            ' makes a zero show as "0" instead of an empty string.
            JB1012.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1012.Text))
        End If
        ' Every box from here on repeats the same steps: convert to half-width, check, reset to
        ' "0" or reformat, and record the first failure.
        JB1013.Text = StrConv(JB1013.Text, VbStrConv.Narrow)    '全角 →半角
        ' JB1013 is column 3 of row JB101x and feeds JB1011 and JB1283. A full-width entry such as
        ' "１，２３４" becomes "1,234" above and passes this check.
        If Decimal.TryParse(JB1013.Text, Nothing) = False Then
            JB1013.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1013
            End If
        Else
            ' CDec re-reads the half-width text that TryParse just accepted. String.Format uses
            ' the current culture, so the separator shown follows the server culture, not what the
            ' user typed.
            JB1013.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1013.Text))
        End If
        ' JB1015 is column 5 of row JB101x and feeds JB1011 and JB1285. Surrounding spaces are
        ' allowed, so " 15 " passes and is written back as "15".
        JB1015.Text = StrConv(JB1015.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1015.Text, Nothing) = False Then
            JB1015.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1015
            End If
        Else
            JB1015.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1015.Text))
        End If
        ' JB1016, column 6 of row JB101x, feeds JB1011 and JB1286. Scientific notation is
        ' rejected: "1e3" fails the check and the box is reset to "0".
        JB1016.Text = StrConv(JB1016.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1016.Text, Nothing) = False Then
            JB1016.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1016
            End If
        Else
            JB1016.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1016.Text))
        End If
        ' JB1017, column 7 of row JB101x, feeds JB1011 and JB1287. A trailing sign is accepted, so
        ' "5-" passes, is rewritten as "-5" and lowers both totals by 5.
        JB1017.Text = StrConv(JB1017.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1017.Text, Nothing) = False Then
            JB1017.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1017
            End If
        Else
            JB1017.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1017.Text))
        End If
        ' JB1018 is the last box that counts toward JB1011, and it also feeds JB1288. A leading
        ' plus, as in "+7", passes and is shown as "7".
        JB1018.Text = StrConv(JB1018.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1018.Text, Nothing) = False Then
            JB1018.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1018
            End If
        Else
            JB1018.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1018.Text))
        End If
        ' Like every box ending in 9, this box is checked and formatted, but it is left out of its
        ' row total and of the grand total JB1281. It counts only toward JB1289.
        JB1019.Text = StrConv(JB1019.Text, VbStrConv.Narrow)    '全角 →半角
        ' Focus order example: if JB1019 and JB1012 both fail, JB1012 was checked first and takes
        ' the focus, even though JB1019 is reset to "0" as well.
        If Decimal.TryParse(JB1019.Text, Nothing) = False Then
            JB1019.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1019
            End If
        Else
            JB1019.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1019.Text))
        End If
        ' Row JB102x, summed into JB1021. A failure here takes focus only when every box in row
        ' JB101x passed.
        JB1022.Text = StrConv(JB1022.Text, VbStrConv.Narrow)    '全角 →半角
        ' JB1022, column 2 of row JB102x, feeds JB1021 and JB1282. Parentheses are not read as a
        ' negative sign, so "(5)" fails and becomes "0".
        If Decimal.TryParse(JB1022.Text, Nothing) = False Then
            JB1022.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1022
            End If
        Else
            JB1022.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1022.Text))
        End If
        ' JB1023, column 3 of row JB102x, feeds JB1021 and JB1283. A currency sign, as in "$5",
        ' fails the check and resets the box to "0".
        JB1023.Text = StrConv(JB1023.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1023.Text, Nothing) = False Then
            JB1023.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1023
            End If
        Else
            JB1023.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1023.Text))
        End If
        ' JB1025, column 5 of row JB102x, feeds JB1021 and JB1285. A lone decimal point "." has no
        ' digits, so it fails and the box becomes "0".
        JB1025.Text = StrConv(JB1025.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1025.Text, Nothing) = False Then
            JB1025.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1025
            End If
        Else
            JB1025.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1025.Text))
        End If
        ' JB1026, column 6 of row JB102x, feeds JB1021 and JB1286. Fractions are rounded before
        ' the totals read them, so "2.5" here shows as "3" and adds 3, not 2.5.
        JB1026.Text = StrConv(JB1026.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1026.Text, Nothing) = False Then
            JB1026.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1026
            End If
        Else
            JB1026.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1026.Text))
        End If
        ' JB1027, column 7 of row JB102x, feeds JB1021 and JB1287. The totals sum the rounded
        ' text, so "2.5" here and "2.5" in JB1026 add 6 to the row, not 5.
        JB1027.Text = StrConv(JB1027.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1027.Text, Nothing) = False Then
            JB1027.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1027
            End If
        Else
            JB1027.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1027.Text))
        End If
        ' JB1028, column 8 of row JB102x, feeds JB1021 and JB1288. A value below one half, such as
        ' "0.4", passes the check but is written back as "0".
        JB1028.Text = StrConv(JB1028.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1028.Text, Nothing) = False Then
            JB1028.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1028
            End If
        Else
            JB1028.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1028.Text))
        End If
        ' Column 9 box for row JB103x. It counts toward JB1289 only, not toward JB1031.
        JB1029.Text = StrConv(JB1029.Text, VbStrConv.Narrow)    '全角 →半角
        ' An entry of 500 here raises JB1289 by 500 and leaves JB1021 and JB1281 unchanged, since
        ' neither formula reads JB1029.
        If Decimal.TryParse(JB1029.Text, Nothing) = False Then
            JB1029.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1029
            End If
        Else
            JB1029.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1029.Text))
        End If
        ' Row JB103x, summed into JB1031.
        JB1032.Text = StrConv(JB1032.Text, VbStrConv.Narrow)    '全角 →半角
        ' JB1032, column 2 of row JB103x, feeds JB1031 and JB1282. A value shown by an earlier
        ' call, such as "12,345", passes this check because group separators are allowed.
        If Decimal.TryParse(JB1032.Text, Nothing) = False Then
            JB1032.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1032
            End If
        Else
            JB1032.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1032.Text))
        End If
        ' JB1033, column 3 of row JB103x, feeds JB1031 and JB1283. An entry too long for Decimal
        ' to hold, such as a 30-digit number, fails and becomes "0".
        JB1033.Text = StrConv(JB1033.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1033.Text, Nothing) = False Then
            JB1033.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1033
            End If
        Else
            JB1033.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1033.Text))
        End If
        ' JB1035, column 5 of row JB103x, feeds JB1031 and JB1285. A box holding only a full-width
        ' space is narrowed to a half-width space, which still fails and is reset to "0".
        JB1035.Text = StrConv(JB1035.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1035.Text, Nothing) = False Then
            JB1035.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1035
            End If
        Else
            JB1035.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1035.Text))
        End If
        ' JB1036, column 6 of row JB103x, feeds JB1031 and JB1286. Letters mixed with digits, as
        ' in "12a", make the whole entry fail, and the digits are not kept.
        JB1036.Text = StrConv(JB1036.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1036.Text, Nothing) = False Then
            JB1036.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1036
            End If
        Else
            JB1036.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1036.Text))
        End If
        ' JB1037, column 7 of row JB103x, feeds JB1031 and JB1287. Negative entries are kept:
        ' "-40" here and 100 in JB1032, with the rest of the row at 0, make JB1031 show "60".
        JB1037.Text = StrConv(JB1037.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1037.Text, Nothing) = False Then
            JB1037.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1037
            End If
        Else
            JB1037.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1037.Text))
        End If
        ' JB1038, column 8 of row JB103x, feeds JB1031 and JB1288, and it is the last box added
        ' into JB1031.
        JB1038.Text = StrConv(JB1038.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1038.Text, Nothing) = False Then
            JB1038.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1038
            End If
        Else
            JB1038.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1038.Text))
        End If
        ' JB1039 adds only into JB1289. A failure here still sets the error flag, so a bad column
        ' 9 entry makes the method return False even though no row total uses that box.
        JB1039.Text = StrConv(JB1039.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1039.Text, Nothing) = False Then
            JB1039.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1039
            End If
        Else
            JB1039.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1039.Text))
        End If
        ' Row JB104x, summed into JB1041.
        JB1042.Text = StrConv(JB1042.Text, VbStrConv.Narrow)    '全角 →半角
        ' JB1042, column 2 of row JB104x, feeds JB1041 and JB1282. For example, 1,000 here and 250
        ' in JB1043, with the rest of the row at 0, give JB1041 "1,250".
        If Decimal.TryParse(JB1042.Text, Nothing) = False Then
            JB1042.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1042
            End If
        Else
            JB1042.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1042.Text))
        End If
        ' JB1043, column 3 of row JB104x, feeds JB1041 and JB1283. A failure here is recorded for
        ' focus only if every box of rows JB101x to JB103x, and JB1042, passed.
        JB1043.Text = StrConv(JB1043.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1043.Text, Nothing) = False Then
            JB1043.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1043
            End If
        Else
            JB1043.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1043.Text))
        End If
        ' JB1045, column 5 of row JB104x, feeds JB1041 and JB1285. Rounding is half away from
        ' zero, so "-2.5" is shown as "-3".
        JB1045.Text = StrConv(JB1045.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1045.Text, Nothing) = False Then
            JB1045.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1045
            End If
        Else
            JB1045.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1045.Text))
        End If
        ' JB1046, column 6 of row JB104x, feeds JB1041 and JB1286. Reformatting drops leading
        ' zeros, so "007" is shown as "7".
        JB1046.Text = StrConv(JB1046.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1046.Text, Nothing) = False Then
            JB1046.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1046
            End If
        Else
            JB1046.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1046.Text))
        End If
        ' JB1047, column 7 of row JB104x, feeds JB1041 and JB1287. Each valid box is rewritten on
        ' every call, so the user's spelling of a number is replaced by the formatted form.
        JB1047.Text = StrConv(JB1047.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1047.Text, Nothing) = False Then
            JB1047.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1047
            End If
        Else
            JB1047.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1047.Text))
        End If
        ' JB1048, column 8 of row JB104x, feeds JB1041 and JB1288. Trailing zeros after a decimal
        ' point vanish, so "15.00" becomes "15".
        JB1048.Text = StrConv(JB1048.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1048.Text, Nothing) = False Then
            JB1048.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1048
            End If
        Else
            JB1048.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1048.Text))
        End If
        ' JB1049 feeds JB1289 only. For example, 300 here and 200 in JB1039, with every other
        ' column 9 box at 0, give JB1289 "500".
        JB1049.Text = StrConv(JB1049.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1049.Text, Nothing) = False Then
            JB1049.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1049
            End If
        Else
            JB1049.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1049.Text))
        End If
        ' Row JB105x, summed into JB1051.
        JB1052.Text = StrConv(JB1052.Text, VbStrConv.Narrow)    '全角 →半角
        ' JB1052, column 2 of row JB105x, feeds JB1051 and JB1282. For example, 10 in the column 2
        ' box of each of the 17 rows makes JB1282 show "170".
        If Decimal.TryParse(JB1052.Text, Nothing) = False Then
            JB1052.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1052
            End If
        Else
            JB1052.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1052.Text))
        End If
        ' JB1053, column 3 of row JB105x, feeds JB1051 and JB1283. Full-width digits entered here,
        ' such as "５０", count as 50 in both totals.
        JB1053.Text = StrConv(JB1053.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1053.Text, Nothing) = False Then
            JB1053.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1053
            End If
        Else
            JB1053.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1053.Text))
        End If
        ' JB1055, column 5 of row JB105x, feeds JB1051 and JB1285. Two signs, as in "--5", fail
        ' the check and reset the box to "0".
        JB1055.Text = StrConv(JB1055.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1055.Text, Nothing) = False Then
            JB1055.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1055
            End If
        Else
            JB1055.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1055.Text))
        End If
        ' JB1056, column 6 of row JB105x, feeds JB1051 and JB1286. A failure here does not stop
        ' the later checks; every remaining box is still processed in the same call.
        JB1056.Text = StrConv(JB1056.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1056.Text, Nothing) = False Then
            JB1056.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1056
            End If
        Else
            JB1056.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1056.Text))
        End If
        ' JB1057, column 7 of row JB105x, feeds JB1051 and JB1287. For example, 1,234.6 is written
        ' back as "1,235", and that rounded 1,235 is what both totals add.
        JB1057.Text = StrConv(JB1057.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1057.Text, Nothing) = False Then
            JB1057.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1057
            End If
        Else
            JB1057.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1057.Text))
        End If
        ' JB1058, column 8 of row JB105x, feeds JB1051 and JB1288, and it is the last addend of
        ' JB1051.
        JB1058.Text = StrConv(JB1058.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1058.Text, Nothing) = False Then
            JB1058.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1058
            End If
        Else
            JB1058.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1058.Text))
        End If
        ' JB1059, column 9 of row JB105x, feeds only JB1289. It is still checked and rounded like
        ' the others, so "9.5" shows as "10".
        JB1059.Text = StrConv(JB1059.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1059.Text, Nothing) = False Then
            JB1059.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1059
            End If
        Else
            JB1059.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1059.Text))
        End If
        ' Row JB106x, summed into JB1061.
        JB1062.Text = StrConv(JB1062.Text, VbStrConv.Narrow)    '全角 →半角
        ' JB1062, column 2 of row JB106x, feeds JB1061 and JB1282. If only JB1062 and JB1172 fail,
        ' the focus goes to JB1062 and both boxes show "0".
        If Decimal.TryParse(JB1062.Text, Nothing) = False Then
            JB1062.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1062
            End If
        Else
            JB1062.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1062.Text))
        End If
        ' JB1063, column 3 of row JB106x, feeds JB1061 and JB1283. A percent sign, as in "5%",
        ' fails and resets the box to "0".
        JB1063.Text = StrConv(JB1063.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1063.Text, Nothing) = False Then
            JB1063.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1063
            End If
        Else
            JB1063.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1063.Text))
        End If
        ' JB1065, column 5 of row JB106x, feeds JB1061 and JB1285. The reset happens before the
        ' totals run, so a bad entry here adds nothing to JB1061, JB1285 or JB1281.
        JB1065.Text = StrConv(JB1065.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1065.Text, Nothing) = False Then
            JB1065.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1065
            End If
        Else
            JB1065.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1065.Text))
        End If
        ' JB1066, column 6 of row JB106x, feeds JB1061 and JB1286. For example, 400 here and 100
        ' in JB1062, with the rest of the row at 0, give JB1061 "500" and raise JB1281 by 500.
        JB1066.Text = StrConv(JB1066.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1066.Text, Nothing) = False Then
            JB1066.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1066
            End If
        Else
            JB1066.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1066.Text))
        End If
        ' JB1067, column 7 of row JB106x, feeds JB1061 and JB1287. Under a culture that groups
        ' with commas, 1234567890 is shown as "1,234,567,890".
        JB1067.Text = StrConv(JB1067.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1067.Text, Nothing) = False Then
            JB1067.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1067
            End If
        Else
            JB1067.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1067.Text))
        End If
        ' JB1068, column 8 of row JB106x, feeds JB1061 and JB1288. Text such as "N/A" fails and
        ' becomes "0", so the row total counts it as zero.
        JB1068.Text = StrConv(JB1068.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1068.Text, Nothing) = False Then
            JB1068.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1068
            End If
        Else
            JB1068.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1068.Text))
        End If
        ' JB1069 goes into JB1289 only, so changing it never alters JB1061 or JB1281.
        JB1069.Text = StrConv(JB1069.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1069.Text, Nothing) = False Then
            JB1069.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1069
            End If
        Else
            JB1069.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1069.Text))
        End If
        ' Row JB107x, summed into JB1071.
        JB1072.Text = StrConv(JB1072.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1072.Text, Nothing) = False Then
            JB1072.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1072
            End If
        Else
            JB1072.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1072.Text))
        End If
        ' JB1073, column 3 of row JB107x, feeds JB1071 and JB1283. A failure here keeps the result
        ' False even if every later box passes.
        JB1073.Text = StrConv(JB1073.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1073.Text, Nothing) = False Then
            JB1073.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1073
            End If
        Else
            JB1073.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1073.Text))
        End If
        ' JB1075, column 5 of row JB107x, feeds JB1071 and JB1285. For example, "3.49" is shown as
        ' "3", so only 3 reaches JB1071 and JB1285.
        JB1075.Text = StrConv(JB1075.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1075.Text, Nothing) = False Then
            JB1075.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1075
            End If
        Else
            JB1075.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1075.Text))
        End If
        ' JB1076, column 6 of row JB107x, feeds JB1071 and JB1286. A comma on its own has no
        ' digits, so it fails and the box becomes "0".
        JB1076.Text = StrConv(JB1076.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1076.Text, Nothing) = False Then
            JB1076.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1076
            End If
        Else
            JB1076.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1076.Text))
        End If
        ' JB1077, column 7 of row JB107x, feeds JB1071 and JB1287. This box becomes the focus
        ' target only when no box from JB1012 to JB1076 failed.
        JB1077.Text = StrConv(JB1077.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1077.Text, Nothing) = False Then
            JB1077.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1077
            End If
        Else
            JB1077.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1077.Text))
        End If
        ' JB1078, column 8 of row JB107x, feeds JB1071 and JB1288, and it is the last addend of
        ' JB1071.
        JB1078.Text = StrConv(JB1078.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1078.Text, Nothing) = False Then
            JB1078.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1078
            End If
        Else
            JB1078.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1078.Text))
        End If
        ' JB1079, column 9 of row JB107x, adds into JB1289 alone. For example, 50 here with every
        ' other column 9 box at 0 gives JB1289 "50" and leaves JB1071 unchanged.
        JB1079.Text = StrConv(JB1079.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1079.Text, Nothing) = False Then
            JB1079.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1079
            End If
        Else
            JB1079.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1079.Text))
        End If
        ' Row JB108x, summed into JB1081.
        JB1082.Text = StrConv(JB1082.Text, VbStrConv.Narrow)    '全角 →半角
        ' JB1082, column 2 of row JB108x, feeds JB1081 and JB1282. If this is the only nonzero
        ' box, holding 80, then JB1081, JB1282 and JB1281 all show "80".
        If Decimal.TryParse(JB1082.Text, Nothing) = False Then
            JB1082.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1082
            End If
        Else
            JB1082.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1082.Text))
        End If
        ' JB1083, column 3 of row JB108x, feeds JB1081 and JB1283. A trailing plus, as in "8+", is
        ' accepted and read as 8.
        JB1083.Text = StrConv(JB1083.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1083.Text, Nothing) = False Then
            JB1083.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1083
            End If
        Else
            JB1083.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1083.Text))
        End If
        ' JB1085, column 5 of row JB108x, feeds JB1081 and JB1285. The check runs on the narrowed
        ' text, so full-width or half-width digits never decide whether the box fails.
        JB1085.Text = StrConv(JB1085.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1085.Text, Nothing) = False Then
            JB1085.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1085
            End If
        Else
            JB1085.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1085.Text))
        End If
        ' JB1086, column 6 of row JB108x, feeds JB1081 and JB1286. A sign on its own, "-", has no
        ' digits and fails.
        JB1086.Text = StrConv(JB1086.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1086.Text, Nothing) = False Then
            JB1086.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1086
            End If
        Else
            JB1086.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1086.Text))
        End If
        ' JB1087, column 7 of row JB108x, feeds JB1081 and JB1287. For example, 20, 30 and 50 in
        ' JB1082, JB1083 and JB1087, with the rest of the row at 0, give JB1081 "100".
        JB1087.Text = StrConv(JB1087.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1087.Text, Nothing) = False Then
            JB1087.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1087
            End If
        Else
            JB1087.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1087.Text))
        End If
        ' JB1088, column 8 of row JB108x, feeds JB1081 and JB1288. Group separators typed by the
        ' user, as in "2,000", are accepted and shown again as "2,000".
        JB1088.Text = StrConv(JB1088.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1088.Text, Nothing) = False Then
            JB1088.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1088
            End If
        Else
            JB1088.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1088.Text))
        End If
        ' JB1089, column 9 of row JB108x, feeds JB1289 only, so a large entry here cannot raise
        ' JB1081 or JB1281.
        JB1089.Text = StrConv(JB1089.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1089.Text, Nothing) = False Then
            JB1089.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1089
            End If
        Else
            JB1089.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1089.Text))
        End If
        ' Row JB109x, summed into JB1091.
        JB1092.Text = StrConv(JB1092.Text, VbStrConv.Narrow)    '全角 →半角
        ' JB1092, column 2 of row JB109x, feeds JB1091 and JB1282. A mix of full-width and
        ' half-width digits, such as "1２3", narrows to "123" and passes.
        If Decimal.TryParse(JB1092.Text, Nothing) = False Then
            JB1092.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1092
            End If
        Else
            JB1092.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1092.Text))
        End If
        ' JB1093, column 3 of row JB109x, feeds JB1091 and JB1283. The fraction takes part in
        ' rounding, so "99.5" becomes "100".
        JB1093.Text = StrConv(JB1093.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1093.Text, Nothing) = False Then
            JB1093.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1093
            End If
        Else
            JB1093.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1093.Text))
        End If
        ' JB1095, column 5 of row JB109x, feeds JB1091 and JB1285. For example, 1,000 here and
        ' -1,000 in JB1096 cancel, leaving JB1091 at "0" when the rest of the row is 0.
        JB1095.Text = StrConv(JB1095.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1095.Text, Nothing) = False Then
            JB1095.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1095
            End If
        Else
            JB1095.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1095.Text))
        End If
        ' JB1096, column 6 of row JB109x, feeds JB1091 and JB1286. A hyphen between digits, as in
        ' "10-5", makes the entry fail; nothing is subtracted.
        JB1096.Text = StrConv(JB1096.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1096.Text, Nothing) = False Then
            JB1096.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1096
            End If
        Else
            JB1096.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1096.Text))
        End If
        ' JB1097, column 7 of row JB109x, feeds JB1091 and JB1287. Its value reaches the totals
        ' only through the Text written here.
        JB1097.Text = StrConv(JB1097.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1097.Text, Nothing) = False Then
            JB1097.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1097
            End If
        Else
            JB1097.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1097.Text))
        End If
        ' JB1098, column 8 of row JB109x, feeds JB1091 and JB1288, and it is the last addend of
        ' JB1091.
        JB1098.Text = StrConv(JB1098.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1098.Text, Nothing) = False Then
            JB1098.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1098
            End If
        Else
            JB1098.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1098.Text))
        End If
        ' JB1099, column 9 of row JB109x, feeds JB1289 only. A failure here still rules out a True
        ' result, as for any other box.
        JB1099.Text = StrConv(JB1099.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1099.Text, Nothing) = False Then
            JB1099.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1099
            End If
        Else
            JB1099.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1099.Text))
        End If
        ' Row JB110x, summed into JB1101.
        JB1102.Text = StrConv(JB1102.Text, VbStrConv.Narrow)    '全角 →半角
        ' JB1102, column 2 of row JB110x, feeds JB1101 and JB1282. For example, 1,500 here and
        ' 2,500 in JB1012, with the other column 2 boxes at 0, give JB1282 "4,000".
        If Decimal.TryParse(JB1102.Text, Nothing) = False Then
            JB1102.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1102
            End If
        Else
            JB1102.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1102.Text))
        End If
        ' JB1103, column 3 of row JB110x, feeds JB1101 and JB1283. A slash, as in "1/2", fails, so
        ' a fraction passes only when written with a decimal point.
        JB1103.Text = StrConv(JB1103.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1103.Text, Nothing) = False Then
            JB1103.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1103
            End If
        Else
            JB1103.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1103.Text))
        End If
        ' JB1105, column 5 of row JB110x, feeds JB1101 and JB1285. "0.5" rounds away from zero to
        ' "1", so it adds 1 to both totals.
        JB1105.Text = StrConv(JB1105.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1105.Text, Nothing) = False Then
            JB1105.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1105
            End If
        Else
            JB1105.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1105.Text))
        End If
        ' JB1106, column 6 of row JB110x, feeds JB1101 and JB1286. A full-width decimal point
        ' narrows too, so "１．５" becomes "1.5" and is then shown as "2".
        JB1106.Text = StrConv(JB1106.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1106.Text, Nothing) = False Then
            JB1106.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1106
            End If
        Else
            JB1106.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1106.Text))
        End If
        ' JB1107, column 7 of row JB110x, feeds JB1101 and JB1287. Focus lands here only if every
        ' box from JB1012 to JB1106 passed.
        JB1107.Text = StrConv(JB1107.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1107.Text, Nothing) = False Then
            JB1107.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1107
            End If
        Else
            JB1107.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1107.Text))
        End If
        ' JB1108, column 8 of row JB110x, feeds JB1101 and JB1288, and it is the last addend of
        ' JB1101.
        JB1108.Text = StrConv(JB1108.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1108.Text, Nothing) = False Then
            JB1108.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1108
            End If
        Else
            JB1108.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1108.Text))
        End If
        ' JB1109, column 9 of row JB110x, feeds only JB1289. For example, -20 here lowers JB1289
        ' by 20 and leaves JB1101 unchanged.
        JB1109.Text = StrConv(JB1109.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1109.Text, Nothing) = False Then
            JB1109.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1109
            End If
        Else
            JB1109.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1109.Text))
        End If
        ' Row JB111x, summed into JB1111.
        JB1112.Text = StrConv(JB1112.Text, VbStrConv.Narrow)    '全角 →半角
        ' JB1112, column 2 of row JB111x, feeds JB1111 and JB1282. If "abc" is typed here, the box
        ' shows "0" and JB1111 is the sum of the other five summed boxes.
        If Decimal.TryParse(JB1112.Text, Nothing) = False Then
            JB1112.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1112
            End If
        Else
            JB1112.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1112.Text))
        End If
        ' JB1113, column 3 of row JB111x, feeds JB1111 and JB1283. A value with many decimals,
        ' such as "3.14159", is shown and added as "3".
        JB1113.Text = StrConv(JB1113.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1113.Text, Nothing) = False Then
            JB1113.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1113
            End If
        Else
            JB1113.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1113.Text))
        End If
        ' JB1115, column 5 of row JB111x, feeds JB1111 and JB1285. Grouped full-width input,
        ' "１，０００", narrows to "1,000" and passes.
        JB1115.Text = StrConv(JB1115.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1115.Text, Nothing) = False Then
            JB1115.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1115
            End If
        Else
            JB1115.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1115.Text))
        End If
        ' JB1116, column 6 of row JB111x, feeds JB1111 and JB1286. The message and focus come only
        ' after all boxes and totals are done, not at the point of failure.
        JB1116.Text = StrConv(JB1116.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1116.Text, Nothing) = False Then
            JB1116.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1116
            End If
        Else
            JB1116.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1116.Text))
        End If
        ' JB1117, column 7 of row JB111x, feeds JB1111 and JB1287. For example, 7 here and 3 in
        ' JB1118, with the rest of the row at 0, give JB1111 "10".
        JB1117.Text = StrConv(JB1117.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1117.Text, Nothing) = False Then
            JB1117.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1117
            End If
        Else
            JB1117.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1117.Text))
        End If
        ' JB1118, column 8 of row JB111x, feeds JB1111 and JB1288, and it is the last addend of
        ' JB1111.
        JB1118.Text = StrConv(JB1118.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1118.Text, Nothing) = False Then
            JB1118.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1118
            End If
        Else
            JB1118.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1118.Text))
        End If
        ' JB1119, column 9 of row JB111x, feeds JB1289 and no other total this method writes.
        JB1119.Text = StrConv(JB1119.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1119.Text, Nothing) = False Then
            JB1119.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1119
            End If
        Else
            JB1119.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1119.Text))
        End If
        ' Row JB112x, summed into JB1121.
        JB1122.Text = StrConv(JB1122.Text, VbStrConv.Narrow)    '全角 →半角
        ' JB1122, column 2 of row JB112x, feeds JB1121 and JB1282. For example, 600 here and 400
        ' in JB1172 together raise JB1282 by 1,000.
        If Decimal.TryParse(JB1122.Text, Nothing) = False Then
            JB1122.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1122
            End If
        Else
            JB1122.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1122.Text))
        End If
        ' JB1123, column 3 of row JB112x, feeds JB1121 and JB1283. An entry of exactly 0 passes
        ' and stays "0".
        JB1123.Text = StrConv(JB1123.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1123.Text, Nothing) = False Then
            JB1123.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1123
            End If
        Else
            JB1123.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1123.Text))
        End If
        ' JB1125, column 5 of row JB112x, feeds JB1121 and JB1285. For example, "2,500.5" rounds
        ' to "2,501", and both totals add 2,501.
        JB1125.Text = StrConv(JB1125.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1125.Text, Nothing) = False Then
            JB1125.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1125
            End If
        Else
            JB1125.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1125.Text))
        End If
        ' JB1126, column 6 of row JB112x, feeds JB1121 and JB1286. "-1,000" passes and subtracts
        ' 1,000 from JB1121 and JB1286, and through JB1121 from JB1281.
        JB1126.Text = StrConv(JB1126.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1126.Text, Nothing) = False Then
            JB1126.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1126
            End If
        Else
            JB1126.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1126.Text))
        End If
        ' JB1127, column 7 of row JB112x, feeds JB1121 and JB1287. Focus lands here only if no
        ' earlier box failed, which covers all of rows JB101x to JB111x.
        JB1127.Text = StrConv(JB1127.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1127.Text, Nothing) = False Then
            JB1127.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1127
            End If
        Else
            JB1127.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1127.Text))
        End If
        ' JB1128, column 8 of row JB112x, feeds JB1121 and JB1288, and it is the last addend of
        ' JB1121.
        JB1128.Text = StrConv(JB1128.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1128.Text, Nothing) = False Then
            JB1128.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1128
            End If
        Else
            JB1128.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1128.Text))
        End If
        ' JB1129, column 9 of row JB112x, feeds only JB1289. "1e2" fails here as in any other box,
        ' and the box shows "0".
        JB1129.Text = StrConv(JB1129.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1129.Text, Nothing) = False Then
            JB1129.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1129
            End If
        Else
            JB1129.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1129.Text))
        End If
        ' Row JB113x, summed into JB1131.
        JB1132.Text = StrConv(JB1132.Text, VbStrConv.Narrow)    '全角 →半角
        ' JB1132, column 2 of row JB113x, feeds JB1131 and JB1282. For example, "１０００" narrows to
        ' "1000" and is shown as "1,000".
        If Decimal.TryParse(JB1132.Text, Nothing) = False Then
            JB1132.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1132
            End If
        Else
            JB1132.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1132.Text))
        End If
        ' JB1133, column 3 of row JB113x, feeds JB1131 and JB1283. Text with a unit, such as
        ' "50kg", fails as a whole and the box becomes "0".
        JB1133.Text = StrConv(JB1133.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1133.Text, Nothing) = False Then
            JB1133.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1133
            End If
        Else
            JB1133.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1133.Text))
        End If
        ' JB1135, column 5 of row JB113x, feeds JB1131 and JB1285. For example, 1.5 here and 1.5
        ' in JB1136 show as "2" and "2", so JB1131 gains 4.
        JB1135.Text = StrConv(JB1135.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1135.Text, Nothing) = False Then
            JB1135.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1135
            End If
        Else
            JB1135.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1135.Text))
        End If
        ' JB1136, column 6 of row JB113x, feeds JB1131 and JB1286. Valid boxes are rewritten too,
        ' so "0.0" typed here comes back as "0".
        JB1136.Text = StrConv(JB1136.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1136.Text, Nothing) = False Then
            JB1136.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1136
            End If
        Else
            JB1136.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1136.Text))
        End If
        ' JB1137, column 7 of row JB113x, feeds JB1131 and JB1287. A failure here cannot take the
        ' focus away from an earlier failing box.
        JB1137.Text = StrConv(JB1137.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1137.Text, Nothing) = False Then
            JB1137.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1137
            End If
        Else
            JB1137.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1137.Text))
        End If
        ' JB1138, column 8 of row JB113x, feeds JB1131 and JB1288, and it is the last addend of
        ' JB1131.
        JB1138.Text = StrConv(JB1138.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1138.Text, Nothing) = False Then
            JB1138.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1138
            End If
        Else
            JB1138.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1138.Text))
        End If
        ' JB1139, column 9 of row JB113x, feeds only JB1289. For example, 10 in each of the 17
        ' column 9 boxes makes JB1289 "170" and leaves JB1281 unaffected.
        JB1139.Text = StrConv(JB1139.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1139.Text, Nothing) = False Then
            JB1139.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1139
            End If
        Else
            JB1139.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1139.Text))
        End If
        ' Row JB114x, summed into JB1141.
        JB1142.Text = StrConv(JB1142.Text, VbStrConv.Narrow)    '全角 →半角
        ' JB1142, column 2 of row JB114x, feeds JB1141 and JB1282. For example, "7.5" here is
        ' shown as "8" and counted as 8.
        If Decimal.TryParse(JB1142.Text, Nothing) = False Then
            JB1142.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1142
            End If
        Else
            JB1142.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1142.Text))
        End If
        ' JB1143, column 3 of row JB114x, feeds JB1141 and JB1283. Separators with no digits, such
        ' as ",,,", fail the check.
        JB1143.Text = StrConv(JB1143.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1143.Text, Nothing) = False Then
            JB1143.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1143
            End If
        Else
            JB1143.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1143.Text))
        End If
        ' JB1145, column 5 of row JB114x, feeds JB1141 and JB1285. If every box in row JB114x
        ' holds 1, JB1141 shows "6", because JB1149 is not counted.
        JB1145.Text = StrConv(JB1145.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1145.Text, Nothing) = False Then
            JB1145.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1145
            End If
        Else
            JB1145.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1145.Text))
        End If
        ' JB1146, column 6 of row JB114x, feeds JB1141 and JB1286. For example, "  -12  " with
        ' spaces passes and is shown as "-12".
        JB1146.Text = StrConv(JB1146.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1146.Text, Nothing) = False Then
            JB1146.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1146
            End If
        Else
            JB1146.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1146.Text))
        End If
        ' JB1147, column 7 of row JB114x, feeds JB1141 and JB1287. For example, 250 here and 750
        ' in JB1148, with the rest of the row at 0, give JB1141 "1,000".
        JB1147.Text = StrConv(JB1147.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1147.Text, Nothing) = False Then
            JB1147.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1147
            End If
        Else
            JB1147.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1147.Text))
        End If
        ' JB1148, column 8 of row JB114x, feeds JB1141 and JB1288, and it is the last addend of
        ' JB1141.
        JB1148.Text = StrConv(JB1148.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1148.Text, Nothing) = False Then
            JB1148.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1148
            End If
        Else
            JB1148.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1148.Text))
        End If
        ' JB1149, column 9 of row JB114x, feeds JB1289 only, yet a bad entry here still brings up
        ' the message and a False result.
        JB1149.Text = StrConv(JB1149.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1149.Text, Nothing) = False Then
            JB1149.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1149
            End If
        Else
            JB1149.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1149.Text))
        End If
        ' Row JB115x, summed into JB1151.
        JB1152.Text = StrConv(JB1152.Text, VbStrConv.Narrow)    '全角 →半角
        ' JB1152, column 2 of row JB115x, feeds JB1151 and JB1282. For example, "0.49" is shown as
        ' "0" and adds nothing.
        If Decimal.TryParse(JB1152.Text, Nothing) = False Then
            JB1152.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1152
            End If
        Else
            JB1152.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1152.Text))
        End If
        ' JB1153, column 3 of row JB115x, feeds JB1151 and JB1283. A full-width plus, as in "＋５",
        ' narrows to "+5" and passes as 5.
        JB1153.Text = StrConv(JB1153.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1153.Text, Nothing) = False Then
            JB1153.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1153
            End If
        Else
            JB1153.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1153.Text))
        End If
        ' JB1155, column 5 of row JB115x, feeds JB1151 and JB1285. Focus lands here only when all
        ' of rows JB101x to JB114x, JB1152 and JB1153 passed.
        JB1155.Text = StrConv(JB1155.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1155.Text, Nothing) = False Then
            JB1155.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1155
            End If
        Else
            JB1155.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1155.Text))
        End If
        ' JB1156, column 6 of row JB115x, feeds JB1151 and JB1286. For example, 90 here raises
        ' JB1286 by 90 and, through JB1151, raises JB1281 by 90.
        JB1156.Text = StrConv(JB1156.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1156.Text, Nothing) = False Then
            JB1156.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1156
            End If
        Else
            JB1156.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1156.Text))
        End If
        ' JB1157, column 7 of row JB115x, feeds JB1151 and JB1287. Leading and trailing
        ' whitespace, tabs and line breaks included, is allowed, so a pasted "12" followed by a
        ' tab passes.
        JB1157.Text = StrConv(JB1157.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1157.Text, Nothing) = False Then
            JB1157.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1157
            End If
        Else
            JB1157.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1157.Text))
        End If
        ' JB1158, column 8 of row JB115x, feeds JB1151 and JB1288, and it is the last addend of
        ' JB1151.
        JB1158.Text = StrConv(JB1158.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1158.Text, Nothing) = False Then
            JB1158.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1158
            End If
        Else
            JB1158.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1158.Text))
        End If
        ' JB1159, column 9 of row JB115x, feeds only JB1289. For example, 5.5 here shows as "6"
        ' and adds 6 to JB1289.
        JB1159.Text = StrConv(JB1159.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1159.Text, Nothing) = False Then
            JB1159.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1159
            End If
        Else
            JB1159.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1159.Text))
        End If
        ' Row JB116x, summed into JB1161.
        JB1162.Text = StrConv(JB1162.Text, VbStrConv.Narrow)    '全角 →半角
        ' JB1162, column 2 of row JB116x, feeds JB1161 and JB1282. For example, "100" typed in
        ' half-width is written back unchanged as "100".
        If Decimal.TryParse(JB1162.Text, Nothing) = False Then
            JB1162.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1162
            End If
        Else
            JB1162.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1162.Text))
        End If
        ' JB1163, column 3 of row JB116x, feeds JB1161 and JB1283. An entry with two decimal
        ' points, such as "1.2.3", fails and becomes "0".
        JB1163.Text = StrConv(JB1163.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1163.Text, Nothing) = False Then
            JB1163.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1163
            End If
        Else
            JB1163.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1163.Text))
        End If
        ' JB1165, column 5 of row JB116x, feeds JB1161 and JB1285. For example, 3, 4 and 5 in
        ' JB1162, JB1163 and JB1165, with the rest of the row at 0, give JB1161 "12".
        JB1165.Text = StrConv(JB1165.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1165.Text, Nothing) = False Then
            JB1165.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1165
            End If
        Else
            JB1165.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1165.Text))
        End If
        ' JB1166, column 6 of row JB116x, feeds JB1161 and JB1286. A box left blank here shows "0"
        ' after the call, whether or not another box failed.
        JB1166.Text = StrConv(JB1166.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1166.Text, Nothing) = False Then
            JB1166.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1166
            End If
        Else
            JB1166.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1166.Text))
        End If
        ' JB1167, column 7 of row JB116x, feeds JB1161 and JB1287. Focus lands here only if no box
        ' from JB1012 through JB1166 failed.
        JB1167.Text = StrConv(JB1167.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1167.Text, Nothing) = False Then
            JB1167.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1167
            End If
        Else
            JB1167.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1167.Text))
        End If
        ' JB1168, column 8 of row JB116x, feeds JB1161 and JB1288, and it is the last addend of
        ' JB1161.
        JB1168.Text = StrConv(JB1168.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1168.Text, Nothing) = False Then
            JB1168.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1168
            End If
        Else
            JB1168.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1168.Text))
        End If
        ' JB1169, column 9 of row JB116x, feeds only JB1289. For example, "--3" fails and the box
        ' is reset to "0".
        JB1169.Text = StrConv(JB1169.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1169.Text, Nothing) = False Then
            JB1169.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1169
            End If
        Else
            JB1169.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1169.Text))
        End If
        ' Row JB117x is the last row, summed into JB1171. A failure here takes focus only when
        ' every earlier box passed.
        JB1172.Text = StrConv(JB1172.Text, VbStrConv.Narrow)    '全角 →半角
        ' JB1172, column 2 of row JB117x, feeds JB1171 and JB1282, and it is the last addend of
        ' JB1282.
        If Decimal.TryParse(JB1172.Text, Nothing) = False Then
            JB1172.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1172
            End If
        Else
            JB1172.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1172.Text))
        End If
        ' JB1173, column 3 of row JB117x, feeds JB1171 and JB1283, and it is the last addend of
        ' JB1283. For example, "8.5" shows as "9".
        JB1173.Text = StrConv(JB1173.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1173.Text, Nothing) = False Then
            JB1173.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1173
            End If
        Else
            JB1173.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1173.Text))
        End If
        ' JB1175, column 5 of row JB117x, feeds JB1171 and JB1285, and it is the last addend of
        ' JB1285.
        JB1175.Text = StrConv(JB1175.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1175.Text, Nothing) = False Then
            JB1175.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1175
            End If
        Else
            JB1175.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1175.Text))
        End If
        ' JB1176, column 6 of row JB117x, feeds JB1171 and JB1286, and it is the last addend of
        ' JB1286. A "0" left by a failed earlier call passes here.
        JB1176.Text = StrConv(JB1176.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1176.Text, Nothing) = False Then
            JB1176.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1176
            End If
        Else
            JB1176.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1176.Text))
        End If
        ' JB1177, column 7 of row JB117x, feeds JB1171 and JB1287, and it is the last addend of
        ' JB1287.
        JB1177.Text = StrConv(JB1177.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1177.Text, Nothing) = False Then
            JB1177.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1177
            End If
        Else
            JB1177.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1177.Text))
        End If
        ' JB1178, column 8 of row JB117x, feeds JB1171 and JB1288, and it is the final addend of
        ' both.
        JB1178.Text = StrConv(JB1178.Text, VbStrConv.Narrow)    '全角 →半角
        If Decimal.TryParse(JB1178.Text, Nothing) = False Then
            JB1178.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1178
            End If
        Else
            JB1178.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1178.Text))
        End If
        ' This is the last checked box. From here on, every entry box holds either "0" or a number
        ' formatted by this method, and the Decimal.Parse calls below depend on that.
        JB1179.Text = StrConv(JB1179.Text, VbStrConv.Narrow)    '全角 →半角
        ' JB1179 is the last addend of JB1289 and of no other total. If only this box fails, it
        ' alone is reset and it receives the focus.
        If Decimal.TryParse(JB1179.Text, Nothing) = False Then
            JB1179.Text = 0         '項目
            If EB_Error = False Then
                EB_Error = True
                EB_ErrorOBJ = JB1179
            End If
        Else
            JB1179.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1179.Text))
        End If
        ' Row total = boxes ending in 2, 3, 5, 6, 7 and 8 of the same row. The box ending in 9 is
        ' not included, and no box ends in 4. For example, 1,000 + 250 + 0 + 30 + 5 + 15 gives
        ' "1,300" whatever JB1019 holds. Decimal.Parse with default styles accepts the group
        ' separators that String.Format wrote above, since both use the current culture. Each of
        ' the 17 lines down to JB1171 applies the same rule to its own row.
        JB1011.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(JB1012.Text), Decimal.Parse(JB1013.Text)), Decimal.Parse(JB1015.Text)), Decimal.Parse(JB1016.Text)), Decimal.Parse(JB1017.Text)), Decimal.Parse(JB1018.Text)))
        ' Row JB102x total. For example, 100, 0, 50, 0, 0 and 25 in JB1022, JB1023, JB1025,
        ' JB1026, JB1027 and JB1028 give "175".
        JB1021.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(JB1022.Text), Decimal.Parse(JB1023.Text)), Decimal.Parse(JB1025.Text)), Decimal.Parse(JB1026.Text)), Decimal.Parse(JB1027.Text)), Decimal.Parse(JB1028.Text)))
        ' Row JB103x total. For example, JB1035 at 2,000 and the other five summed boxes at 0 give
        ' "2,000".
        JB1031.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(JB1032.Text), Decimal.Parse(JB1033.Text)), Decimal.Parse(JB1035.Text)), Decimal.Parse(JB1036.Text)), Decimal.Parse(JB1037.Text)), Decimal.Parse(JB1038.Text)))
        ' Row JB104x total. A negative box lowers it: 500 in JB1042 and -200 in JB1048, with the
        ' rest at 0, give "300".
        JB1041.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(JB1042.Text), Decimal.Parse(JB1043.Text)), Decimal.Parse(JB1045.Text)), Decimal.Parse(JB1046.Text)), Decimal.Parse(JB1047.Text)), Decimal.Parse(JB1048.Text)))
        ' Row JB105x total. Each addend is already a whole number after the reformatting above, so
        ' this sum has no fraction to round.
        JB1051.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(JB1052.Text), Decimal.Parse(JB1053.Text)), Decimal.Parse(JB1055.Text)), Decimal.Parse(JB1056.Text)), Decimal.Parse(JB1057.Text)), Decimal.Parse(JB1058.Text)))
        ' Row JB106x total. If JB1062 failed and was reset, it adds 0 here, so 0 + 10 + 10 + 10 +
        ' 10 + 10 gives "50".
        JB1061.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(JB1062.Text), Decimal.Parse(JB1063.Text)), Decimal.Parse(JB1065.Text)), Decimal.Parse(JB1066.Text)), Decimal.Parse(JB1067.Text)), Decimal.Parse(JB1068.Text)))
        ' Row JB107x total. For example, JB1079 at 999 and every other box of the row at 0 still
        ' give "0".
        JB1071.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(JB1072.Text), Decimal.Parse(JB1073.Text)), Decimal.Parse(JB1075.Text)), Decimal.Parse(JB1076.Text)), Decimal.Parse(JB1077.Text)), Decimal.Parse(JB1078.Text)))
        ' Row JB108x total. For example, 1 in each of the six summed boxes gives "6", whatever
        ' JB1089 holds.
        JB1081.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(JB1082.Text), Decimal.Parse(JB1083.Text)), Decimal.Parse(JB1085.Text)), Decimal.Parse(JB1086.Text)), Decimal.Parse(JB1087.Text)), Decimal.Parse(JB1088.Text)))
        ' Row JB109x total. For example, 1,234 in JB1092 and 766 in JB1093, with the rest at 0,
        ' give "2,000".
        JB1091.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(JB1092.Text), Decimal.Parse(JB1093.Text)), Decimal.Parse(JB1095.Text)), Decimal.Parse(JB1096.Text)), Decimal.Parse(JB1097.Text)), Decimal.Parse(JB1098.Text)))
        ' Row JB110x total. The row totals read only entry boxes, so their order among themselves
        ' does not matter, as long as all of them come before JB1281.
        JB1101.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(JB1102.Text), Decimal.Parse(JB1103.Text)), Decimal.Parse(JB1105.Text)), Decimal.Parse(JB1106.Text)), Decimal.Parse(JB1107.Text)), Decimal.Parse(JB1108.Text)))
        ' Row JB111x total. For example, -50 in JB1112 and 50 in JB1118, with the rest at 0, give
        ' "0".
        JB1111.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(JB1112.Text), Decimal.Parse(JB1113.Text)), Decimal.Parse(JB1115.Text)), Decimal.Parse(JB1116.Text)), Decimal.Parse(JB1117.Text)), Decimal.Parse(JB1118.Text)))
        ' Row JB112x total. For example, 10,000 in each of the six summed boxes gives "60,000".
        JB1121.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(JB1122.Text), Decimal.Parse(JB1123.Text)), Decimal.Parse(JB1125.Text)), Decimal.Parse(JB1126.Text)), Decimal.Parse(JB1127.Text)), Decimal.Parse(JB1128.Text)))
        ' Row JB113x total. A total below zero is shown with a leading minus, so -5 and 2 give
        ' "-3".
        JB1131.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(JB1132.Text), Decimal.Parse(JB1133.Text)), Decimal.Parse(JB1135.Text)), Decimal.Parse(JB1136.Text)), Decimal.Parse(JB1137.Text)), Decimal.Parse(JB1138.Text)))
        ' Row JB114x total. For example, 333, 333 and 334 in JB1142, JB1143 and JB1145, with the
        ' rest at 0, give "1,000".
        JB1141.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(JB1142.Text), Decimal.Parse(JB1143.Text)), Decimal.Parse(JB1145.Text)), Decimal.Parse(JB1146.Text)), Decimal.Parse(JB1147.Text)), Decimal.Parse(JB1148.Text)))
        ' Row JB115x total. This text is parsed again for JB1281, so any change to the format
        ' pattern here also changes what the grand total line has to parse.
        JB1151.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(JB1152.Text), Decimal.Parse(JB1153.Text)), Decimal.Parse(JB1155.Text)), Decimal.Parse(JB1156.Text)), Decimal.Parse(JB1157.Text)), Decimal.Parse(JB1158.Text)))
        ' Row JB116x total. For example, 1,000,000 in JB1162 alone gives "1,000,000".
        JB1161.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(JB1162.Text), Decimal.Parse(JB1163.Text)), Decimal.Parse(JB1165.Text)), Decimal.Parse(JB1166.Text)), Decimal.Parse(JB1167.Text)), Decimal.Parse(JB1168.Text)))
        ' Row JB117x total, the last row total. The JB1281 line reads it next, so it has to be
        ' written first.
        JB1171.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(JB1172.Text), Decimal.Parse(JB1173.Text)), Decimal.Parse(JB1175.Text)), Decimal.Parse(JB1176.Text)), Decimal.Parse(JB1177.Text)), Decimal.Parse(JB1178.Text)))
        ' Grand total = the 17 row totals, read back from the Text just written on the lines
        ' above. These lines must run before this one, or the grand total would use stale row
        ' totals. Because the row totals skip column 9, JB1281 equals JB1282 + JB1283 + JB1285 +
        ' JB1286 + JB1287 + JB1288, and it never includes JB1289. For example, row totals of 1,300
        ' and 700 with every other row at 0 give "2,000".
        JB1281.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(JB1011.Text), Decimal.Parse(JB1021.Text)), Decimal.Parse(JB1031.Text)), Decimal.Parse(JB1041.Text)), Decimal.Parse(JB1051.Text)), Decimal.Parse(JB1061.Text)), Decimal.Parse(JB1071.Text)), Decimal.Parse(JB1081.Text)), Decimal.Parse(JB1091.Text)), Decimal.Parse(JB1101.Text)), Decimal.Parse(JB1111.Text)), Decimal.Parse(JB1121.Text)), Decimal.Parse(JB1131.Text)), Decimal.Parse(JB1141.Text)), Decimal.Parse(JB1151.Text)), Decimal.Parse(JB1161.Text)), Decimal.Parse(JB1171.Text)))
        ' Column total for the boxes ending in 2 across all 17 rows, JB1012 to JB1172. It reads
        ' the boxes directly, not the row totals, so its order relative to the row-total lines
        ' does not matter. The lines down to JB1288 follow the same rule for columns 3, 5, 6, 7
        ' and 8.
        JB1282.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(JB1012.Text), Decimal.Parse(JB1022.Text)), Decimal.Parse(JB1032.Text)), Decimal.Parse(JB1042.Text)), Decimal.Parse(JB1052.Text)), Decimal.Parse(JB1062.Text)), Decimal.Parse(JB1072.Text)), Decimal.Parse(JB1082.Text)), Decimal.Parse(JB1092.Text)), Decimal.Parse(JB1102.Text)), Decimal.Parse(JB1112.Text)), Decimal.Parse(JB1122.Text)), Decimal.Parse(JB1132.Text)), Decimal.Parse(JB1142.Text)), Decimal.Parse(JB1152.Text)), Decimal.Parse(JB1162.Text)), Decimal.Parse(JB1172.Text)))
        ' Column 3 total over JB1013 to JB1173. For example, 5 in every column 3 box gives "85".
        JB1283.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(JB1013.Text), Decimal.Parse(JB1023.Text)), Decimal.Parse(JB1033.Text)), Decimal.Parse(JB1043.Text)), Decimal.Parse(JB1053.Text)), Decimal.Parse(JB1063.Text)), Decimal.Parse(JB1073.Text)), Decimal.Parse(JB1083.Text)), Decimal.Parse(JB1093.Text)), Decimal.Parse(JB1103.Text)), Decimal.Parse(JB1113.Text)), Decimal.Parse(JB1123.Text)), Decimal.Parse(JB1133.Text)), Decimal.Parse(JB1143.Text)), Decimal.Parse(JB1153.Text)), Decimal.Parse(JB1163.Text)), Decimal.Parse(JB1173.Text)))
        ' Column 5 total over JB1015 to JB1175. For example, 100 in JB1015 and 100 in JB1175, with
        ' the others at 0, give "200".
        JB1285.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(JB1015.Text), Decimal.Parse(JB1025.Text)), Decimal.Parse(JB1035.Text)), Decimal.Parse(JB1045.Text)), Decimal.Parse(JB1055.Text)), Decimal.Parse(JB1065.Text)), Decimal.Parse(JB1075.Text)), Decimal.Parse(JB1085.Text)), Decimal.Parse(JB1095.Text)), Decimal.Parse(JB1105.Text)), Decimal.Parse(JB1115.Text)), Decimal.Parse(JB1125.Text)), Decimal.Parse(JB1135.Text)), Decimal.Parse(JB1145.Text)), Decimal.Parse(JB1155.Text)), Decimal.Parse(JB1165.Text)), Decimal.Parse(JB1175.Text)))
        ' Column 6 total over JB1016 to JB1176. A reset box adds 0 here just as in its row total,
        ' so JB1281 stays equal to the sum of the totals for columns 2, 3, 5, 6, 7 and 8.
        JB1286.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(JB1016.Text), Decimal.Parse(JB1026.Text)), Decimal.Parse(JB1036.Text)), Decimal.Parse(JB1046.Text)), Decimal.Parse(JB1056.Text)), Decimal.Parse(JB1066.Text)), Decimal.Parse(JB1076.Text)), Decimal.Parse(JB1086.Text)), Decimal.Parse(JB1096.Text)), Decimal.Parse(JB1106.Text)), Decimal.Parse(JB1116.Text)), Decimal.Parse(JB1126.Text)), Decimal.Parse(JB1136.Text)), Decimal.Parse(JB1146.Text)), Decimal.Parse(JB1156.Text)), Decimal.Parse(JB1166.Text)), Decimal.Parse(JB1176.Text)))
        ' Column 7 total over JB1017 to JB1177. For example, -10 in JB1017 and 30 in JB1027, with
        ' the others at 0, give "20".
        JB1287.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(JB1017.Text), Decimal.Parse(JB1027.Text)), Decimal.Parse(JB1037.Text)), Decimal.Parse(JB1047.Text)), Decimal.Parse(JB1057.Text)), Decimal.Parse(JB1067.Text)), Decimal.Parse(JB1077.Text)), Decimal.Parse(JB1087.Text)), Decimal.Parse(JB1097.Text)), Decimal.Parse(JB1107.Text)), Decimal.Parse(JB1117.Text)), Decimal.Parse(JB1127.Text)), Decimal.Parse(JB1137.Text)), Decimal.Parse(JB1147.Text)), Decimal.Parse(JB1157.Text)), Decimal.Parse(JB1167.Text)), Decimal.Parse(JB1177.Text)))
        ' Column 8 total over JB1018 to JB1178, the last of the six columns that JB1281 also
        ' covers through the row totals.
        JB1288.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(JB1018.Text), Decimal.Parse(JB1028.Text)), Decimal.Parse(JB1038.Text)), Decimal.Parse(JB1048.Text)), Decimal.Parse(JB1058.Text)), Decimal.Parse(JB1068.Text)), Decimal.Parse(JB1078.Text)), Decimal.Parse(JB1088.Text)), Decimal.Parse(JB1098.Text)), Decimal.Parse(JB1108.Text)), Decimal.Parse(JB1118.Text)), Decimal.Parse(JB1128.Text)), Decimal.Parse(JB1138.Text)), Decimal.Parse(JB1148.Text)), Decimal.Parse(JB1158.Text)), Decimal.Parse(JB1168.Text)), Decimal.Parse(JB1178.Text)))
        ' JB1289 sums column 9. That column is in no row total, so this is the only place its
        ' values are added up.
        JB1289.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(JB1019.Text), Decimal.Parse(JB1029.Text)), Decimal.Parse(JB1039.Text)), Decimal.Parse(JB1049.Text)), Decimal.Parse(JB1059.Text)), Decimal.Parse(JB1069.Text)), Decimal.Parse(JB1079.Text)), Decimal.Parse(JB1089.Text)), Decimal.Parse(JB1099.Text)), Decimal.Parse(JB1109.Text)), Decimal.Parse(JB1119.Text)), Decimal.Parse(JB1129.Text)), Decimal.Parse(JB1139.Text)), Decimal.Parse(JB1149.Text)), Decimal.Parse(JB1159.Text)), Decimal.Parse(JB1169.Text)), Decimal.Parse(JB1179.Text)))
        ' By this point every failing box already shows "0", and all totals reflect those zeros.
        ' The user sees consistent figures next to the message.
        If (EB_Error = True) Then
            ' Shown once, however many boxes failed. The message does not name the box; the focus
            ' on the next line points the user to it.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Focus goes to the first failing box in check order. That box now holds "0", not the
            ' text the user typed, so the original entry is no longer on screen.
            EB_ErrorOBJ.Focus()
            ' Every failing box now holds "0", so a second call with no edits in between passes
            ' every check and returns True.
            Return False
        End If
        ' Reached only when every box passed Decimal.TryParse. Every entry box then holds a formatted
        ' number, and every total matches the boxes it sums.
        Return True
    End Function

End Class
