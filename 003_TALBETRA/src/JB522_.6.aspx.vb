' Normalizes, validates and reformats a seventeen-row grid of numeric text boxes on an ASP.NET Web
' Forms page, then recomputes the grid's row, column and grand totals. Gamen_Check walks 136 entry
' cells in a fixed order. It narrows each cell's characters, resets non-numeric text to 0,
' rewrites valid text as a rounded, grouped whole number, and remembers only the first box that
' failed. Once every cell holds parseable text, it sums seven cells per row into the xx1 boxes,
' adds those row totals into JB1281, and sums each cell position down the rows into the JB128x and
' JB1290 boxes. Apart from its two local error variables, the page's text boxes are the only state
' it reads and writes. On failure it calls JMsgBox once, focuses the earliest bad box and returns
' False.
Partial Public Class JB522画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 画面内項目のチェック
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        ' Checks every entry cell of the grid, rewrites it in place, then recomputes all row and
        ' column totals from the rewritten text. It returns False if any entry cell was not
        ' numeric. The cells and totals are rewritten either way, so after a False result the bad
        ' cells show 0 and the totals count them as 0.
        Dim ErrWK_Flg As Boolean = False
        ' Holds only the first failing text box, because later failures are not recorded over it.
        ' The warning therefore always focuses the earliest bad cell in check order. It stays
        ' Nothing when every cell passes, which is why it is used only when the error flag is set.
        Dim ErrWK_TO As TextBox = Nothing

        ' The entry cells form seventeen rows, starting at 1012, 1022 and so on up to 1172. Each
        ' row is checked as xx2, xx3, xx5, xx6, xx7, xx8, then the next ten (xx+1)0, then xx9.
        ' Cells xx1 are totals written below, and no xx4 cell is checked here. Full-width
        ' characters are narrowed before the numeric test, so an entry such as "１２３" becomes "123"
        ' and passes instead of being reset.
        JB1012.Text = StrConv(JB1012.Text, VbStrConv.Narrow, 0)

        ' An empty cell fails this test too, because Decimal.TryParse of "" is False. A blank entry is
        ' reset to 0 and raises the warning like any other non-numeric text.
        If Decimal.TryParse(JB1012.Text, Nothing) = False Then
            ' Writing 0 back, instead of leaving the text, lets the totals below call
            ' Decimal.Parse on every cell without a guard. The integer becomes the text "0" by
            ' implicit conversion.
            JB1012.Text = 0
            ' Only the first failing cell sets the flag and the target. This guard is repeated for
            ' every cell and keeps the focus on the earliest error.
            If ErrWK_Flg = False Then
                ' The flag is set here and never cleared, so one bad cell anywhere makes the
                ' function return False, however many later cells pass.
                ErrWK_Flg = True
                ' The control reference itself is stored, not its text, so the later Focus call
                ' still lands on JB1012 even though its text has just been replaced with 0.
                ErrWK_TO = JB1012
            End If
        Else
            ' This rounds to a whole number and inserts group separators. The "##0" tail keeps a
            ' single 0 for zero instead of an empty string. Example: "1234567" becomes
            ' "1,234,567", and "1234.4" becomes "1,234". The totals re-parse this text, so a
            ' fractional part that was typed is lost from the totals as well. Decimal.Parse with
            ' its default style accepts the group separators written here, and both steps use the
            ' current culture, so the round trip holds.
            JB1012.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1012.Text))
        End If
        ' JB1013 feeds row total JB1011 and column total JB1283. Its block matches the one above
        ' except for the control name, so a change to the checking rule has to be made in all 136
        ' blocks.
        JB1013.Text = StrConv(JB1013.Text, VbStrConv.Narrow, 0)

        ' Visual Basic passes a throwaway temporary for the Nothing out argument, so the parsed
        ' value is discarded and the Else branch converts the text again with CDec.
        If Decimal.TryParse(JB1013.Text, Nothing) = False Then
            JB1013.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1013
            End If
        Else
            JB1013.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1013.Text))
        End If
        ' JB1015 is added into JB1011 and into column total JB1285. An entry such as "1E3" fails
        ' here, because Decimal.TryParse with its default style does not accept exponents, so it
        ' is reset to 0.
        JB1015.Text = StrConv(JB1015.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1015.Text, Nothing) = False Then
            JB1015.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1015
            End If
        Else
            JB1015.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1015.Text))
        End If
        ' JB1016 goes into JB1011 and column total JB1286. A negative entry such as "-1234" passes
        ' and is shown as "-1,234", and it lowers both totals by that amount.
        JB1016.Text = StrConv(JB1016.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1016.Text, Nothing) = False Then
            JB1016.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1016
            End If
        Else
            JB1016.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1016.Text))
        End If
        ' JB1017 contributes to JB1011 and to column total JB1287. Text in parentheses such as
        ' "(500)" is not accepted by the default parse style, so it becomes 0 and raises the
        ' warning.
        JB1017.Text = StrConv(JB1017.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1017.Text, Nothing) = False Then
            JB1017.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1017
            End If
        Else
            JB1017.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1017.Text))
        End If
        ' JB1018 is the sixth summed cell of row one and is counted in JB1011 and in column total
        ' JB1288.
        JB1018.Text = StrConv(JB1018.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1018.Text, Nothing) = False Then
            JB1018.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1018
            End If
        Else
            ' Rounding happens here, before any total is taken: "12.7" becomes "13", and JB1011
            ' and JB1288 then add 13, not 12.7.
            JB1018.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1018.Text))
        End If
        ' Within a row the (xx+1)0 cell, here 1020, is checked before the xx9 cell, here 1019. If
        ' both are invalid, 1020 gets the focus.
        JB1020.Text = StrConv(JB1020.Text, VbStrConv.Narrow, 0)

        ' JB1020 closes row one. It is the seventh and last term of JB1011, and it is also summed
        ' into column total JB1290.
        If Decimal.TryParse(JB1020.Text, Nothing) = False Then
            JB1020.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1020
            End If
        Else
            JB1020.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1020.Text))
        End If
        ' The xx9 cells (1019, 1029 up to 1179) are checked and formatted like the others, but
        ' they are left out of their row's total. They feed only the column total JB1289.
        JB1019.Text = StrConv(JB1019.Text, VbStrConv.Narrow, 0)

        ' JB1019 reaches only JB1289, so a bad value here still raises the warning but, once reset
        ' to 0, changes no row total.
        If Decimal.TryParse(JB1019.Text, Nothing) = False Then
            JB1019.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1019
            End If
        Else
            JB1019.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1019.Text))
        End If
        ' Second row. The same pattern repeats for every row through 1172, with (xx+1)0 checked
        ' before xx9 each time.
        JB1022.Text = StrConv(JB1022.Text, VbStrConv.Narrow, 0)

        ' JB1022 opens row two and feeds row total JB1021 and column total JB1282.
        If Decimal.TryParse(JB1022.Text, Nothing) = False Then
            JB1022.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1022
            End If
        Else
            JB1022.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1022.Text))
        End If
        ' JB1023 is counted in JB1021 and in column total JB1283.
        JB1023.Text = StrConv(JB1023.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1023.Text, Nothing) = False Then
            JB1023.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1023
            End If
        Else
            JB1023.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1023.Text))
        End If
        ' JB1025 goes into JB1021 and column total JB1285.
        JB1025.Text = StrConv(JB1025.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1025.Text, Nothing) = False Then
            JB1025.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1025
            End If
        Else
            JB1025.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1025.Text))
        End If
        ' JB1026 is summed into JB1021 and into column total JB1286.
        JB1026.Text = StrConv(JB1026.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1026.Text, Nothing) = False Then
            JB1026.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1026
            End If
        Else
            JB1026.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1026.Text))
        End If
        ' JB1027 feeds JB1021 and column total JB1287.
        JB1027.Text = StrConv(JB1027.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1027.Text, Nothing) = False Then
            JB1027.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1027
            End If
        Else
            JB1027.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1027.Text))
        End If
        ' JB1028 is added to JB1021 and to column total JB1288.
        JB1028.Text = StrConv(JB1028.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1028.Text, Nothing) = False Then
            JB1028.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1028
            End If
        Else
            JB1028.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1028.Text))
        End If
        ' JB1030 is the last term of row total JB1021, even though its number sits among the
        ' thirties, and it is also part of column total JB1290.
        JB1030.Text = StrConv(JB1030.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1030.Text, Nothing) = False Then
            JB1030.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1030
            End If
        Else
            JB1030.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1030.Text))
        End If
        ' JB1029 is the xx9 cell of row two and is summed only into JB1289.
        JB1029.Text = StrConv(JB1029.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1029.Text, Nothing) = False Then
            JB1029.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1029
            End If
        Else
            JB1029.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1029.Text))
        End If
        ' Row three starts here. JB1032 feeds row total JB1031 and column total JB1282.
        JB1032.Text = StrConv(JB1032.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1032.Text, Nothing) = False Then
            JB1032.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1032
            End If
        Else
            JB1032.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1032.Text))
        End If
        ' JB1033 goes into JB1031 and column total JB1283. If both JB1033 and JB1040 hold bad
        ' text, focus goes to JB1033, because it is checked first.
        JB1033.Text = StrConv(JB1033.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1033.Text, Nothing) = False Then
            JB1033.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1033
            End If
        Else
            JB1033.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1033.Text))
        End If
        ' JB1035 is summed into JB1031 and into column total JB1285.
        JB1035.Text = StrConv(JB1035.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1035.Text, Nothing) = False Then
            JB1035.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1035
            End If
        Else
            JB1035.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1035.Text))
        End If
        ' JB1036 counts toward JB1031 and column total JB1286. An entry with a leading currency
        ' symbol is not accepted by the default parse style and is reset to 0.
        JB1036.Text = StrConv(JB1036.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1036.Text, Nothing) = False Then
            JB1036.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1036
            End If
        Else
            JB1036.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1036.Text))
        End If
        ' JB1037 feeds JB1031 and column total JB1287.
        JB1037.Text = StrConv(JB1037.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1037.Text, Nothing) = False Then
            JB1037.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1037
            End If
        Else
            JB1037.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1037.Text))
        End If
        ' JB1038 is added into JB1031 and into column total JB1288.
        JB1038.Text = StrConv(JB1038.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1038.Text, Nothing) = False Then
            JB1038.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1038
            End If
        Else
            JB1038.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1038.Text))
        End If
        ' JB1040 is the seventh term of row total JB1031, not of JB1041, whose cells start at
        ' 1042. It is also part of JB1290.
        JB1040.Text = StrConv(JB1040.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1040.Text, Nothing) = False Then
            JB1040.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1040
            End If
        Else
            JB1040.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1040.Text))
        End If
        ' JB1039, the xx9 cell of row three, is summed only into JB1289.
        JB1039.Text = StrConv(JB1039.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1039.Text, Nothing) = False Then
            JB1039.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1039
            End If
        Else
            JB1039.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1039.Text))
        End If
        ' Row four begins with JB1042, which feeds row total JB1041 and column total JB1282.
        JB1042.Text = StrConv(JB1042.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1042.Text, Nothing) = False Then
            JB1042.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1042
            End If
        Else
            JB1042.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1042.Text))
        End If
        ' JB1043 goes into JB1041 and column total JB1283.
        JB1043.Text = StrConv(JB1043.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1043.Text, Nothing) = False Then
            JB1043.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1043
            End If
        Else
            JB1043.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1043.Text))
        End If
        ' JB1045 is counted in JB1041 and in column total JB1285.
        JB1045.Text = StrConv(JB1045.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1045.Text, Nothing) = False Then
            JB1045.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1045
            End If
        Else
            JB1045.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1045.Text))
        End If
        ' JB1046 contributes to JB1041 and to column total JB1286. Surrounding spaces are allowed
        ' by the parse, so " 75 " passes and is stored as "75".
        JB1046.Text = StrConv(JB1046.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1046.Text, Nothing) = False Then
            JB1046.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1046
            End If
        Else
            JB1046.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1046.Text))
        End If
        ' JB1047 feeds JB1041 and column total JB1287.
        JB1047.Text = StrConv(JB1047.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1047.Text, Nothing) = False Then
            JB1047.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1047
            End If
        Else
            JB1047.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1047.Text))
        End If
        ' JB1048 is summed into JB1041 and into column total JB1288.
        JB1048.Text = StrConv(JB1048.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1048.Text, Nothing) = False Then
            JB1048.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1048
            End If
        Else
            JB1048.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1048.Text))
        End If
        ' JB1050 completes row total JB1041 and is also a term of column total JB1290.
        JB1050.Text = StrConv(JB1050.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1050.Text, Nothing) = False Then
            JB1050.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1050
            End If
        Else
            JB1050.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1050.Text))
        End If
        ' JB1049 reaches only JB1289, so its value never appears in JB1041 or in the grand total
        ' JB1281.
        JB1049.Text = StrConv(JB1049.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1049.Text, Nothing) = False Then
            JB1049.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1049
            End If
        Else
            JB1049.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1049.Text))
        End If
        ' Row five starts with JB1052, which feeds row total JB1051 and column total JB1282.
        JB1052.Text = StrConv(JB1052.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1052.Text, Nothing) = False Then
            JB1052.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1052
            End If
        Else
            JB1052.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1052.Text))
        End If
        ' JB1053 goes into JB1051 and column total JB1283.
        JB1053.Text = StrConv(JB1053.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1053.Text, Nothing) = False Then
            JB1053.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1053
            End If
        Else
            JB1053.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1053.Text))
        End If
        ' JB1055 is added to JB1051 and to column total JB1285.
        JB1055.Text = StrConv(JB1055.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1055.Text, Nothing) = False Then
            JB1055.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1055
            End If
        Else
            JB1055.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1055.Text))
        End If
        ' JB1056 counts toward JB1051 and column total JB1286.
        JB1056.Text = StrConv(JB1056.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1056.Text, Nothing) = False Then
            JB1056.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1056
            End If
        Else
            JB1056.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1056.Text))
        End If
        ' JB1057 feeds JB1051 and column total JB1287.
        JB1057.Text = StrConv(JB1057.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1057.Text, Nothing) = False Then
            JB1057.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1057
            End If
        Else
            JB1057.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1057.Text))
        End If
        ' JB1058 is summed into JB1051 and into column total JB1288.
        JB1058.Text = StrConv(JB1058.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1058.Text, Nothing) = False Then
            JB1058.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1058
            End If
        Else
            JB1058.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1058.Text))
        End If
        ' JB1060 is the last term of row total JB1051, not of JB1061, and it is also counted in
        ' JB1290.
        JB1060.Text = StrConv(JB1060.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1060.Text, Nothing) = False Then
            JB1060.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1060
            End If
        Else
            JB1060.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1060.Text))
        End If
        ' JB1059, the xx9 cell of row five, feeds only JB1289.
        JB1059.Text = StrConv(JB1059.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1059.Text, Nothing) = False Then
            JB1059.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1059
            End If
        Else
            JB1059.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1059.Text))
        End If
        ' Row six begins here. JB1062 goes into row total JB1061 and column total JB1282.
        JB1062.Text = StrConv(JB1062.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1062.Text, Nothing) = False Then
            JB1062.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1062
            End If
        Else
            JB1062.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1062.Text))
        End If
        ' JB1063 is counted in JB1061 and in column total JB1283.
        JB1063.Text = StrConv(JB1063.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1063.Text, Nothing) = False Then
            JB1063.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1063
            End If
        Else
            JB1063.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1063.Text))
        End If
        ' JB1065 is added to JB1061 and to column total JB1285.
        JB1065.Text = StrConv(JB1065.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1065.Text, Nothing) = False Then
            JB1065.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1065
            End If
        Else
            JB1065.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1065.Text))
        End If
        ' JB1066 feeds JB1061 and column total JB1286.
        JB1066.Text = StrConv(JB1066.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1066.Text, Nothing) = False Then
            JB1066.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1066
            End If
        Else
            JB1066.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1066.Text))
        End If
        ' JB1067 contributes to JB1061 and to column total JB1287.
        JB1067.Text = StrConv(JB1067.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1067.Text, Nothing) = False Then
            JB1067.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1067
            End If
        Else
            JB1067.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1067.Text))
        End If
        ' JB1068 is summed into JB1061 and into column total JB1288.
        JB1068.Text = StrConv(JB1068.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1068.Text, Nothing) = False Then
            JB1068.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1068
            End If
        Else
            JB1068.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1068.Text))
        End If
        ' JB1070 closes row total JB1061 and is one of the seventeen terms of JB1290.
        JB1070.Text = StrConv(JB1070.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1070.Text, Nothing) = False Then
            JB1070.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1070
            End If
        Else
            JB1070.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1070.Text))
        End If
        ' JB1069 is the xx9 cell of row six and reaches only JB1289.
        JB1069.Text = StrConv(JB1069.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1069.Text, Nothing) = False Then
            JB1069.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1069
            End If
        Else
            JB1069.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1069.Text))
        End If
        ' Row seven starts with JB1072, which feeds row total JB1071 and column total JB1282.
        JB1072.Text = StrConv(JB1072.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1072.Text, Nothing) = False Then
            JB1072.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1072
            End If
        Else
            JB1072.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1072.Text))
        End If
        ' JB1073 goes into JB1071 and column total JB1283.
        JB1073.Text = StrConv(JB1073.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1073.Text, Nothing) = False Then
            JB1073.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1073
            End If
        Else
            JB1073.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1073.Text))
        End If
        ' JB1075 is added to JB1071 and to column total JB1285.
        JB1075.Text = StrConv(JB1075.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1075.Text, Nothing) = False Then
            JB1075.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1075
            End If
        Else
            JB1075.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1075.Text))
        End If
        ' JB1076 counts toward JB1071 and column total JB1286.
        JB1076.Text = StrConv(JB1076.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1076.Text, Nothing) = False Then
            JB1076.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1076
            End If
        Else
            JB1076.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1076.Text))
        End If
        ' JB1077 feeds JB1071 and column total JB1287.
        JB1077.Text = StrConv(JB1077.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1077.Text, Nothing) = False Then
            JB1077.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1077
            End If
        Else
            JB1077.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1077.Text))
        End If
        ' JB1078 is summed into JB1071 and into column total JB1288.
        JB1078.Text = StrConv(JB1078.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1078.Text, Nothing) = False Then
            JB1078.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1078
            End If
        Else
            JB1078.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1078.Text))
        End If
        ' JB1080 is the seventh term of row total JB1071 and also a term of JB1290.
        JB1080.Text = StrConv(JB1080.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1080.Text, Nothing) = False Then
            JB1080.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1080
            End If
        Else
            JB1080.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1080.Text))
        End If
        ' JB1079 feeds only JB1289 and is left out of JB1071.
        JB1079.Text = StrConv(JB1079.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1079.Text, Nothing) = False Then
            JB1079.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1079
            End If
        Else
            JB1079.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1079.Text))
        End If
        ' Row eight begins with JB1082, which feeds row total JB1081 and column total JB1282.
        JB1082.Text = StrConv(JB1082.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1082.Text, Nothing) = False Then
            JB1082.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1082
            End If
        Else
            JB1082.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1082.Text))
        End If
        ' JB1083 goes into JB1081 and column total JB1283.
        JB1083.Text = StrConv(JB1083.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1083.Text, Nothing) = False Then
            JB1083.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1083
            End If
        Else
            JB1083.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1083.Text))
        End If
        ' JB1085 is counted in JB1081 and in column total JB1285.
        JB1085.Text = StrConv(JB1085.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1085.Text, Nothing) = False Then
            JB1085.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1085
            End If
        Else
            JB1085.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1085.Text))
        End If
        ' JB1086 contributes to JB1081 and to column total JB1286.
        JB1086.Text = StrConv(JB1086.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1086.Text, Nothing) = False Then
            JB1086.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1086
            End If
        Else
            JB1086.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1086.Text))
        End If
        ' JB1087 feeds JB1081 and column total JB1287.
        JB1087.Text = StrConv(JB1087.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1087.Text, Nothing) = False Then
            JB1087.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1087
            End If
        Else
            JB1087.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1087.Text))
        End If
        ' JB1088 is added into JB1081 and into column total JB1288.
        JB1088.Text = StrConv(JB1088.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1088.Text, Nothing) = False Then
            JB1088.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1088
            End If
        Else
            JB1088.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1088.Text))
        End If
        ' JB1090 closes row total JB1081 and is also summed into JB1290.
        JB1090.Text = StrConv(JB1090.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1090.Text, Nothing) = False Then
            JB1090.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1090
            End If
        Else
            JB1090.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1090.Text))
        End If
        ' JB1089, the xx9 cell of row eight, reaches only JB1289.
        JB1089.Text = StrConv(JB1089.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1089.Text, Nothing) = False Then
            JB1089.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1089
            End If
        Else
            JB1089.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1089.Text))
        End If
        ' Row nine starts with JB1092, which feeds row total JB1091 and column total JB1282.
        JB1092.Text = StrConv(JB1092.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1092.Text, Nothing) = False Then
            JB1092.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1092
            End If
        Else
            JB1092.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1092.Text))
        End If
        ' JB1093 goes into JB1091 and column total JB1283.
        JB1093.Text = StrConv(JB1093.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1093.Text, Nothing) = False Then
            JB1093.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1093
            End If
        Else
            JB1093.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1093.Text))
        End If
        ' JB1095 is added to JB1091 and to column total JB1285.
        JB1095.Text = StrConv(JB1095.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1095.Text, Nothing) = False Then
            JB1095.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1095
            End If
        Else
            JB1095.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1095.Text))
        End If
        ' JB1096 counts toward JB1091 and column total JB1286.
        JB1096.Text = StrConv(JB1096.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1096.Text, Nothing) = False Then
            JB1096.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1096
            End If
        Else
            JB1096.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1096.Text))
        End If
        ' JB1097 feeds JB1091 and column total JB1287.
        JB1097.Text = StrConv(JB1097.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1097.Text, Nothing) = False Then
            JB1097.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1097
            End If
        Else
            JB1097.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1097.Text))
        End If
        ' JB1098 is summed into JB1091 and into column total JB1288.
        JB1098.Text = StrConv(JB1098.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1098.Text, Nothing) = False Then
            JB1098.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1098
            End If
        Else
            JB1098.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1098.Text))
        End If
        ' JB1100 is the seventh term of row total JB1091, even though its number begins a new
        ' hundred. It is also counted in JB1290.
        JB1100.Text = StrConv(JB1100.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1100.Text, Nothing) = False Then
            JB1100.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1100
            End If
        Else
            JB1100.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1100.Text))
        End If
        ' JB1099 is the xx9 cell of row nine and feeds only JB1289.
        JB1099.Text = StrConv(JB1099.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1099.Text, Nothing) = False Then
            JB1099.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1099
            End If
        Else
            JB1099.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1099.Text))
        End If
        ' Row ten begins here. JB1102 goes into row total JB1101 and column total JB1282.
        JB1102.Text = StrConv(JB1102.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1102.Text, Nothing) = False Then
            JB1102.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1102
            End If
        Else
            JB1102.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1102.Text))
        End If
        ' JB1103 is counted in JB1101 and in column total JB1283.
        JB1103.Text = StrConv(JB1103.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1103.Text, Nothing) = False Then
            JB1103.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1103
            End If
        Else
            JB1103.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1103.Text))
        End If
        ' JB1105 is added to JB1101 and to column total JB1285.
        JB1105.Text = StrConv(JB1105.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1105.Text, Nothing) = False Then
            JB1105.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1105
            End If
        Else
            JB1105.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1105.Text))
        End If
        ' JB1106 feeds JB1101 and column total JB1286.
        JB1106.Text = StrConv(JB1106.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1106.Text, Nothing) = False Then
            JB1106.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1106
            End If
        Else
            JB1106.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1106.Text))
        End If
        ' JB1107 contributes to JB1101 and to column total JB1287.
        JB1107.Text = StrConv(JB1107.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1107.Text, Nothing) = False Then
            JB1107.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1107
            End If
        Else
            JB1107.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1107.Text))
        End If
        ' JB1108 is summed into JB1101 and into column total JB1288.
        JB1108.Text = StrConv(JB1108.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1108.Text, Nothing) = False Then
            JB1108.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1108
            End If
        Else
            JB1108.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1108.Text))
        End If
        ' JB1110 closes row total JB1101 and is also a term of JB1290.
        JB1110.Text = StrConv(JB1110.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1110.Text, Nothing) = False Then
            JB1110.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1110
            End If
        Else
            JB1110.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1110.Text))
        End If
        ' JB1109 reaches only JB1289. Rows are checked top to bottom, so a bad cell here takes
        ' focus over any bad cell in rows eleven to seventeen.
        JB1109.Text = StrConv(JB1109.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1109.Text, Nothing) = False Then
            JB1109.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1109
            End If
        Else
            JB1109.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1109.Text))
        End If
        ' Row eleven starts with JB1112, which feeds row total JB1111 and column total JB1282.
        JB1112.Text = StrConv(JB1112.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1112.Text, Nothing) = False Then
            JB1112.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1112
            End If
        Else
            JB1112.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1112.Text))
        End If
        ' JB1113 goes into JB1111 and column total JB1283.
        JB1113.Text = StrConv(JB1113.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1113.Text, Nothing) = False Then
            JB1113.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1113
            End If
        Else
            JB1113.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1113.Text))
        End If
        ' JB1115 is counted in JB1111 and in column total JB1285.
        JB1115.Text = StrConv(JB1115.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1115.Text, Nothing) = False Then
            JB1115.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1115
            End If
        Else
            JB1115.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1115.Text))
        End If
        ' JB1116 counts toward JB1111 and column total JB1286.
        JB1116.Text = StrConv(JB1116.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1116.Text, Nothing) = False Then
            JB1116.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1116
            End If
        Else
            JB1116.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1116.Text))
        End If
        ' JB1117 feeds JB1111 and column total JB1287.
        JB1117.Text = StrConv(JB1117.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1117.Text, Nothing) = False Then
            JB1117.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1117
            End If
        Else
            JB1117.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1117.Text))
        End If
        ' JB1118 is added into JB1111 and into column total JB1288.
        JB1118.Text = StrConv(JB1118.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1118.Text, Nothing) = False Then
            JB1118.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1118
            End If
        Else
            JB1118.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1118.Text))
        End If
        ' JB1120 is the last term of row total JB1111 and is also summed into JB1290.
        JB1120.Text = StrConv(JB1120.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1120.Text, Nothing) = False Then
            JB1120.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1120
            End If
        Else
            JB1120.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1120.Text))
        End If
        ' JB1119, the xx9 cell of row eleven, feeds only JB1289.
        JB1119.Text = StrConv(JB1119.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1119.Text, Nothing) = False Then
            JB1119.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1119
            End If
        Else
            JB1119.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1119.Text))
        End If
        ' Row twelve begins with JB1122, which feeds row total JB1121 and column total JB1282.
        JB1122.Text = StrConv(JB1122.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1122.Text, Nothing) = False Then
            JB1122.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1122
            End If
        Else
            JB1122.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1122.Text))
        End If
        ' JB1123 goes into JB1121 and column total JB1283.
        JB1123.Text = StrConv(JB1123.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1123.Text, Nothing) = False Then
            JB1123.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1123
            End If
        Else
            JB1123.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1123.Text))
        End If
        ' JB1125 is added to JB1121 and to column total JB1285.
        JB1125.Text = StrConv(JB1125.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1125.Text, Nothing) = False Then
            JB1125.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1125
            End If
        Else
            JB1125.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1125.Text))
        End If
        ' JB1126 contributes to JB1121 and to column total JB1286.
        JB1126.Text = StrConv(JB1126.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1126.Text, Nothing) = False Then
            JB1126.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1126
            End If
        Else
            JB1126.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1126.Text))
        End If
        ' JB1127 feeds JB1121 and column total JB1287.
        JB1127.Text = StrConv(JB1127.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1127.Text, Nothing) = False Then
            JB1127.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1127
            End If
        Else
            JB1127.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1127.Text))
        End If
        ' JB1128 is summed into JB1121 and into column total JB1288.
        JB1128.Text = StrConv(JB1128.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1128.Text, Nothing) = False Then
            JB1128.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1128
            End If
        Else
            JB1128.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1128.Text))
        End If
        ' JB1130 closes row total JB1121 and is one of the terms of JB1290.
        JB1130.Text = StrConv(JB1130.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1130.Text, Nothing) = False Then
            JB1130.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1130
            End If
        Else
            JB1130.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1130.Text))
        End If
        ' JB1129 is the xx9 cell of row twelve and reaches only JB1289.
        JB1129.Text = StrConv(JB1129.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1129.Text, Nothing) = False Then
            JB1129.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1129
            End If
        Else
            JB1129.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1129.Text))
        End If
        ' Row thirteen starts here. JB1132 goes into row total JB1131 and column total JB1282.
        JB1132.Text = StrConv(JB1132.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1132.Text, Nothing) = False Then
            JB1132.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1132
            End If
        Else
            JB1132.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1132.Text))
        End If
        ' JB1133 is counted in JB1131 and in column total JB1283.
        JB1133.Text = StrConv(JB1133.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1133.Text, Nothing) = False Then
            JB1133.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1133
            End If
        Else
            JB1133.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1133.Text))
        End If
        ' JB1135 is added to JB1131 and to column total JB1285.
        JB1135.Text = StrConv(JB1135.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1135.Text, Nothing) = False Then
            JB1135.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1135
            End If
        Else
            JB1135.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1135.Text))
        End If
        ' JB1136 counts toward JB1131 and column total JB1286.
        JB1136.Text = StrConv(JB1136.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1136.Text, Nothing) = False Then
            JB1136.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1136
            End If
        Else
            JB1136.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1136.Text))
        End If
        ' JB1137 feeds JB1131 and column total JB1287.
        JB1137.Text = StrConv(JB1137.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1137.Text, Nothing) = False Then
            JB1137.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1137
            End If
        Else
            JB1137.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1137.Text))
        End If
        ' JB1138 is summed into JB1131 and into column total JB1288.
        JB1138.Text = StrConv(JB1138.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1138.Text, Nothing) = False Then
            JB1138.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1138
            End If
        Else
            JB1138.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1138.Text))
        End If
        ' JB1140 is the seventh term of row total JB1131 and also a term of JB1290.
        JB1140.Text = StrConv(JB1140.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1140.Text, Nothing) = False Then
            JB1140.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1140
            End If
        Else
            JB1140.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1140.Text))
        End If
        ' JB1139 feeds only JB1289 and is left out of JB1131.
        JB1139.Text = StrConv(JB1139.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1139.Text, Nothing) = False Then
            JB1139.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1139
            End If
        Else
            JB1139.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1139.Text))
        End If
        ' Row fourteen begins with JB1142, which feeds row total JB1141 and column total JB1282.
        JB1142.Text = StrConv(JB1142.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1142.Text, Nothing) = False Then
            JB1142.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1142
            End If
        Else
            JB1142.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1142.Text))
        End If
        ' JB1143 goes into JB1141 and column total JB1283.
        JB1143.Text = StrConv(JB1143.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1143.Text, Nothing) = False Then
            JB1143.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1143
            End If
        Else
            JB1143.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1143.Text))
        End If
        ' JB1145 is counted in JB1141 and in column total JB1285.
        JB1145.Text = StrConv(JB1145.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1145.Text, Nothing) = False Then
            JB1145.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1145
            End If
        Else
            JB1145.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1145.Text))
        End If
        ' JB1146 contributes to JB1141 and to column total JB1286.
        JB1146.Text = StrConv(JB1146.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1146.Text, Nothing) = False Then
            JB1146.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1146
            End If
        Else
            JB1146.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1146.Text))
        End If
        ' JB1147 feeds JB1141 and column total JB1287.
        JB1147.Text = StrConv(JB1147.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1147.Text, Nothing) = False Then
            JB1147.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1147
            End If
        Else
            JB1147.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1147.Text))
        End If
        ' JB1148 is added into JB1141 and into column total JB1288.
        JB1148.Text = StrConv(JB1148.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1148.Text, Nothing) = False Then
            JB1148.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1148
            End If
        Else
            JB1148.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1148.Text))
        End If
        ' JB1150 closes row total JB1141 and is also summed into JB1290.
        JB1150.Text = StrConv(JB1150.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1150.Text, Nothing) = False Then
            JB1150.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1150
            End If
        Else
            JB1150.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1150.Text))
        End If
        ' JB1149, the xx9 cell of row fourteen, reaches only JB1289.
        JB1149.Text = StrConv(JB1149.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1149.Text, Nothing) = False Then
            JB1149.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1149
            End If
        Else
            JB1149.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1149.Text))
        End If
        ' Row fifteen starts with JB1152, which feeds row total JB1151 and column total JB1282.
        JB1152.Text = StrConv(JB1152.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1152.Text, Nothing) = False Then
            JB1152.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1152
            End If
        Else
            JB1152.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1152.Text))
        End If
        ' JB1153 goes into JB1151 and column total JB1283.
        JB1153.Text = StrConv(JB1153.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1153.Text, Nothing) = False Then
            JB1153.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1153
            End If
        Else
            JB1153.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1153.Text))
        End If
        ' JB1155 is added to JB1151 and to column total JB1285.
        JB1155.Text = StrConv(JB1155.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1155.Text, Nothing) = False Then
            JB1155.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1155
            End If
        Else
            JB1155.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1155.Text))
        End If
        ' JB1156 counts toward JB1151 and column total JB1286.
        JB1156.Text = StrConv(JB1156.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1156.Text, Nothing) = False Then
            JB1156.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1156
            End If
        Else
            JB1156.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1156.Text))
        End If
        ' JB1157 feeds JB1151 and column total JB1287.
        JB1157.Text = StrConv(JB1157.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1157.Text, Nothing) = False Then
            JB1157.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1157
            End If
        Else
            JB1157.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1157.Text))
        End If
        ' JB1158 is summed into JB1151 and into column total JB1288.
        JB1158.Text = StrConv(JB1158.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1158.Text, Nothing) = False Then
            JB1158.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1158
            End If
        Else
            JB1158.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1158.Text))
        End If
        ' JB1160 is the last term of row total JB1151, not of JB1161, and it is also counted in
        ' JB1290.
        JB1160.Text = StrConv(JB1160.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1160.Text, Nothing) = False Then
            JB1160.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1160
            End If
        Else
            JB1160.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1160.Text))
        End If
        ' JB1159 is the xx9 cell of row fifteen and feeds only JB1289.
        JB1159.Text = StrConv(JB1159.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1159.Text, Nothing) = False Then
            JB1159.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1159
            End If
        Else
            JB1159.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1159.Text))
        End If
        ' Row sixteen begins here. JB1162 goes into row total JB1161 and column total JB1282.
        JB1162.Text = StrConv(JB1162.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1162.Text, Nothing) = False Then
            JB1162.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1162
            End If
        Else
            JB1162.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1162.Text))
        End If
        ' JB1163 is counted in JB1161 and in column total JB1283.
        JB1163.Text = StrConv(JB1163.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1163.Text, Nothing) = False Then
            JB1163.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1163
            End If
        Else
            JB1163.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1163.Text))
        End If
        ' JB1165 is added to JB1161 and to column total JB1285.
        JB1165.Text = StrConv(JB1165.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1165.Text, Nothing) = False Then
            JB1165.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1165
            End If
        Else
            JB1165.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1165.Text))
        End If
        ' JB1166 feeds JB1161 and column total JB1286.
        JB1166.Text = StrConv(JB1166.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1166.Text, Nothing) = False Then
            JB1166.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1166
            End If
        Else
            JB1166.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1166.Text))
        End If
        ' JB1167 contributes to JB1161 and to column total JB1287.
        JB1167.Text = StrConv(JB1167.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1167.Text, Nothing) = False Then
            JB1167.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1167
            End If
        Else
            JB1167.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1167.Text))
        End If
        ' JB1168 is summed into JB1161 and into column total JB1288.
        JB1168.Text = StrConv(JB1168.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1168.Text, Nothing) = False Then
            JB1168.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1168
            End If
        Else
            JB1168.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1168.Text))
        End If
        ' JB1170 closes row total JB1161 and is one of the terms of JB1290.
        JB1170.Text = StrConv(JB1170.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1170.Text, Nothing) = False Then
            JB1170.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1170
            End If
        Else
            JB1170.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1170.Text))
        End If
        ' JB1169 reaches only JB1289.
        JB1169.Text = StrConv(JB1169.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1169.Text, Nothing) = False Then
            JB1169.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1169
            End If
        Else
            JB1169.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1169.Text))
        End If
        ' Row seventeen, the last, starts with JB1172, which feeds row total JB1171 and column
        ' total JB1282.
        JB1172.Text = StrConv(JB1172.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1172.Text, Nothing) = False Then
            JB1172.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1172
            End If
        Else
            JB1172.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1172.Text))
        End If
        ' JB1173 goes into JB1171 and column total JB1283.
        JB1173.Text = StrConv(JB1173.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1173.Text, Nothing) = False Then
            JB1173.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1173
            End If
        Else
            JB1173.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1173.Text))
        End If
        ' JB1175 is added to JB1171 and to column total JB1285.
        JB1175.Text = StrConv(JB1175.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1175.Text, Nothing) = False Then
            JB1175.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1175
            End If
        Else
            JB1175.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1175.Text))
        End If
        ' JB1176 counts toward JB1171 and column total JB1286.
        JB1176.Text = StrConv(JB1176.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1176.Text, Nothing) = False Then
            JB1176.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1176
            End If
        Else
            JB1176.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1176.Text))
        End If
        ' JB1177 feeds JB1171 and column total JB1287.
        JB1177.Text = StrConv(JB1177.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1177.Text, Nothing) = False Then
            JB1177.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1177
            End If
        Else
            JB1177.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1177.Text))
        End If
        ' JB1178 is summed into JB1171 and into column total JB1288.
        JB1178.Text = StrConv(JB1178.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1178.Text, Nothing) = False Then
            JB1178.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1178
            End If
        Else
            JB1178.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1178.Text))
        End If
        ' JB1180 is the final term of JB1171 and of JB1290. It is checked before JB1179, so it
        ' takes the focus ahead of JB1179 when both fail.
        JB1180.Text = StrConv(JB1180.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1180.Text, Nothing) = False Then
            JB1180.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1180
            End If
        Else
            JB1180.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1180.Text))
        End If
        ' JB1179 is the last cell checked, so it can receive the focus only when every earlier
        ' cell passed. It feeds only JB1289.
        JB1179.Text = StrConv(JB1179.Text, VbStrConv.Narrow, 0)

        If Decimal.TryParse(JB1179.Text, Nothing) = False Then
            JB1179.Text = 0
            If ErrWK_Flg = False Then
                ErrWK_Flg = True
                ErrWK_TO = JB1179
            End If
        Else
            JB1179.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB1179.Text))
        End If
        ' Row totals. Each JBxx1 sums seven cells of its row: xx2, xx3, xx5, xx6, xx7, xx8 and
        ' (xx+1)0, without xx9. Example: if 1012 to 1018 and 1020 each hold "100" and 1019 holds
        ' "50", JB1011 becomes "700". These lines must run after every cell has been rewritten,
        ' because a cell still holding non-numeric text would make Decimal.Parse throw.
        JB1011.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1012.Text) + Decimal.Parse(JB1013.Text) + Decimal.Parse(JB1015.Text) + Decimal.Parse(JB1016.Text) + Decimal.Parse(JB1017.Text) + Decimal.Parse(JB1018.Text) + Decimal.Parse(JB1020.Text))
        ' Same seven-cell rule for the row starting at 1022. JB1030 belongs to this row and JB1029
        ' is left out.
        JB1021.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1022.Text) + Decimal.Parse(JB1023.Text) + Decimal.Parse(JB1025.Text) + Decimal.Parse(JB1026.Text) + Decimal.Parse(JB1027.Text) + Decimal.Parse(JB1028.Text) + Decimal.Parse(JB1030.Text))
        ' JB1031 adds 1032, 1033, 1035, 1036, 1037, 1038 and 1040 and leaves out 1039. Example:
        ' 1032 = "1,200" and 1040 = "300" with the rest 0 give "1,500".
        JB1031.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1032.Text) + Decimal.Parse(JB1033.Text) + Decimal.Parse(JB1035.Text) + Decimal.Parse(JB1036.Text) + Decimal.Parse(JB1037.Text) + Decimal.Parse(JB1038.Text) + Decimal.Parse(JB1040.Text))
        ' JB1041 sums 1042, 1043, 1045 through 1048, and 1050. Decimal addition throws
        ' OverflowException if a running sum passes Decimal.MaxValue, so very large entries stop
        ' the method here, before the later totals, the message or the return value.
        JB1041.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1042.Text) + Decimal.Parse(JB1043.Text) + Decimal.Parse(JB1045.Text) + Decimal.Parse(JB1046.Text) + Decimal.Parse(JB1047.Text) + Decimal.Parse(JB1048.Text) + Decimal.Parse(JB1050.Text))
        ' JB1051 sums 1052, 1053, 1055 through 1058, and 1060, without 1059. Negative entries
        ' subtract: 1052 = "500" and 1053 = "-200" with the rest 0 give "300".
        JB1051.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1052.Text) + Decimal.Parse(JB1053.Text) + Decimal.Parse(JB1055.Text) + Decimal.Parse(JB1056.Text) + Decimal.Parse(JB1057.Text) + Decimal.Parse(JB1058.Text) + Decimal.Parse(JB1060.Text))
        ' JB1061 sums 1062, 1063, 1065 through 1068, and 1070. JB1069 is not a term.
        JB1061.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1062.Text) + Decimal.Parse(JB1063.Text) + Decimal.Parse(JB1065.Text) + Decimal.Parse(JB1066.Text) + Decimal.Parse(JB1067.Text) + Decimal.Parse(JB1068.Text) + Decimal.Parse(JB1070.Text))
        ' JB1071 sums 1072, 1073, 1075 through 1078, and 1080, leaving JB1079 to JB1289 alone.
        JB1071.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1072.Text) + Decimal.Parse(JB1073.Text) + Decimal.Parse(JB1075.Text) + Decimal.Parse(JB1076.Text) + Decimal.Parse(JB1077.Text) + Decimal.Parse(JB1078.Text) + Decimal.Parse(JB1080.Text))
        ' JB1081 sums 1082, 1083, 1085 through 1088, and 1090. A cell that failed its check adds 0
        ' here, because its text was reset.
        JB1081.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1082.Text) + Decimal.Parse(JB1083.Text) + Decimal.Parse(JB1085.Text) + Decimal.Parse(JB1086.Text) + Decimal.Parse(JB1087.Text) + Decimal.Parse(JB1088.Text) + Decimal.Parse(JB1090.Text))
        ' JB1091 sums 1092, 1093, 1095 through 1098, and 1100. JB1100 belongs to this row even
        ' though its number starts a new hundred.
        JB1091.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1092.Text) + Decimal.Parse(JB1093.Text) + Decimal.Parse(JB1095.Text) + Decimal.Parse(JB1096.Text) + Decimal.Parse(JB1097.Text) + Decimal.Parse(JB1098.Text) + Decimal.Parse(JB1100.Text))
        ' JB1101 sums 1102, 1103, 1105 through 1108, and 1110, without 1109.
        JB1101.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1102.Text) + Decimal.Parse(JB1103.Text) + Decimal.Parse(JB1105.Text) + Decimal.Parse(JB1106.Text) + Decimal.Parse(JB1107.Text) + Decimal.Parse(JB1108.Text) + Decimal.Parse(JB1110.Text))
        ' JB1111 sums 1112, 1113, 1115 through 1118, and 1120. Example: each of the seven at "10"
        ' gives "70", whatever JB1119 holds.
        JB1111.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1112.Text) + Decimal.Parse(JB1113.Text) + Decimal.Parse(JB1115.Text) + Decimal.Parse(JB1116.Text) + Decimal.Parse(JB1117.Text) + Decimal.Parse(JB1118.Text) + Decimal.Parse(JB1120.Text))
        ' JB1121 sums 1122, 1123, 1125 through 1128, and 1130, without 1129.
        JB1121.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1122.Text) + Decimal.Parse(JB1123.Text) + Decimal.Parse(JB1125.Text) + Decimal.Parse(JB1126.Text) + Decimal.Parse(JB1127.Text) + Decimal.Parse(JB1128.Text) + Decimal.Parse(JB1130.Text))
        ' JB1131 sums 1132, 1133, 1135 through 1138, and 1140, leaving JB1139 out.
        JB1131.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1132.Text) + Decimal.Parse(JB1133.Text) + Decimal.Parse(JB1135.Text) + Decimal.Parse(JB1136.Text) + Decimal.Parse(JB1137.Text) + Decimal.Parse(JB1138.Text) + Decimal.Parse(JB1140.Text))
        ' JB1141 sums 1142, 1143, 1145 through 1148, and 1150, without 1149.
        JB1141.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1142.Text) + Decimal.Parse(JB1143.Text) + Decimal.Parse(JB1145.Text) + Decimal.Parse(JB1146.Text) + Decimal.Parse(JB1147.Text) + Decimal.Parse(JB1148.Text) + Decimal.Parse(JB1150.Text))
        ' JB1151 sums 1152, 1153, 1155 through 1158, and 1160, leaving JB1159 out.
        JB1151.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1152.Text) + Decimal.Parse(JB1153.Text) + Decimal.Parse(JB1155.Text) + Decimal.Parse(JB1156.Text) + Decimal.Parse(JB1157.Text) + Decimal.Parse(JB1158.Text) + Decimal.Parse(JB1160.Text))
        ' JB1161 sums 1162, 1163, 1165 through 1168, and 1170. Like every row total, it must be
        ' written before JB1281 reads it below.
        JB1161.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1162.Text) + Decimal.Parse(JB1163.Text) + Decimal.Parse(JB1165.Text) + Decimal.Parse(JB1166.Text) + Decimal.Parse(JB1167.Text) + Decimal.Parse(JB1168.Text) + Decimal.Parse(JB1170.Text))
        ' The last row total uses 1180 as its (xx+1)0 cell. The other cells of this row are 1172
        ' to 1178, with 1179 left out.
        JB1171.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1172.Text) + Decimal.Parse(JB1173.Text) + Decimal.Parse(JB1175.Text) + Decimal.Parse(JB1176.Text) + Decimal.Parse(JB1177.Text) + Decimal.Parse(JB1178.Text) + Decimal.Parse(JB1180.Text))
        ' The grand total is built from the formatted row totals above, so it must come after all
        ' seventeen of them. It therefore also leaves out the xx9 column. It equals the sum of
        ' JB1282, JB1283, JB1285, JB1286, JB1287, JB1288 and JB1290, but not JB1289. Example: row
        ' totals of 700 in every row give "11,900".
        JB1281.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1011.Text) + Decimal.Parse(JB1021.Text) + Decimal.Parse(JB1031.Text) + Decimal.Parse(JB1041.Text) + Decimal.Parse(JB1051.Text) + Decimal.Parse(JB1061.Text) + Decimal.Parse(JB1071.Text) + Decimal.Parse(JB1081.Text) + Decimal.Parse(JB1091.Text) + Decimal.Parse(JB1101.Text) + Decimal.Parse(JB1111.Text) + Decimal.Parse(JB1121.Text) + Decimal.Parse(JB1131.Text) + Decimal.Parse(JB1141.Text) + Decimal.Parse(JB1151.Text) + Decimal.Parse(JB1161.Text) + Decimal.Parse(JB1171.Text))
        ' Column totals each sum one cell position down the seventeen rows from 1012 to 1172. They
        ' parse the entry cells directly, not the row totals, so their order among themselves does
        ' not matter. Example: 1012 = "1,000", 1022 = "2,500" and all other xx2 cells 0 give
        ' "3,500". No total for an xx4 position is computed here.
        JB1282.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1012.Text) + Decimal.Parse(JB1022.Text) + Decimal.Parse(JB1032.Text) + Decimal.Parse(JB1042.Text) + Decimal.Parse(JB1052.Text) + Decimal.Parse(JB1062.Text) + Decimal.Parse(JB1072.Text) + Decimal.Parse(JB1082.Text) + Decimal.Parse(JB1092.Text) + Decimal.Parse(JB1102.Text) + Decimal.Parse(JB1112.Text) + Decimal.Parse(JB1122.Text) + Decimal.Parse(JB1132.Text) + Decimal.Parse(JB1142.Text) + Decimal.Parse(JB1152.Text) + Decimal.Parse(JB1162.Text) + Decimal.Parse(JB1172.Text))
        ' JB1283 sums the xx3 cells, JB1013 down to JB1173. Example: three of them at "250" and
        ' the rest 0 give "750".
        JB1283.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1013.Text) + Decimal.Parse(JB1023.Text) + Decimal.Parse(JB1033.Text) + Decimal.Parse(JB1043.Text) + Decimal.Parse(JB1053.Text) + Decimal.Parse(JB1063.Text) + Decimal.Parse(JB1073.Text) + Decimal.Parse(JB1083.Text) + Decimal.Parse(JB1093.Text) + Decimal.Parse(JB1103.Text) + Decimal.Parse(JB1113.Text) + Decimal.Parse(JB1123.Text) + Decimal.Parse(JB1133.Text) + Decimal.Parse(JB1143.Text) + Decimal.Parse(JB1153.Text) + Decimal.Parse(JB1163.Text) + Decimal.Parse(JB1173.Text))
        ' JB1285 sums the xx5 cells, JB1015 down to JB1175, each already rounded to a whole
        ' number.
        JB1285.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1015.Text) + Decimal.Parse(JB1025.Text) + Decimal.Parse(JB1035.Text) + Decimal.Parse(JB1045.Text) + Decimal.Parse(JB1055.Text) + Decimal.Parse(JB1065.Text) + Decimal.Parse(JB1075.Text) + Decimal.Parse(JB1085.Text) + Decimal.Parse(JB1095.Text) + Decimal.Parse(JB1105.Text) + Decimal.Parse(JB1115.Text) + Decimal.Parse(JB1125.Text) + Decimal.Parse(JB1135.Text) + Decimal.Parse(JB1145.Text) + Decimal.Parse(JB1155.Text) + Decimal.Parse(JB1165.Text) + Decimal.Parse(JB1175.Text))
        ' JB1286 sums the xx6 cells, JB1016 down to JB1176. Example: JB1016 = "-100" and JB1176 =
        ' "400" with the rest 0 give "300".
        JB1286.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1016.Text) + Decimal.Parse(JB1026.Text) + Decimal.Parse(JB1036.Text) + Decimal.Parse(JB1046.Text) + Decimal.Parse(JB1056.Text) + Decimal.Parse(JB1066.Text) + Decimal.Parse(JB1076.Text) + Decimal.Parse(JB1086.Text) + Decimal.Parse(JB1096.Text) + Decimal.Parse(JB1106.Text) + Decimal.Parse(JB1116.Text) + Decimal.Parse(JB1126.Text) + Decimal.Parse(JB1136.Text) + Decimal.Parse(JB1146.Text) + Decimal.Parse(JB1156.Text) + Decimal.Parse(JB1166.Text) + Decimal.Parse(JB1176.Text))
        ' JB1287 sums the xx7 cells, JB1017 down to JB1177.
        JB1287.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1017.Text) + Decimal.Parse(JB1027.Text) + Decimal.Parse(JB1037.Text) + Decimal.Parse(JB1047.Text) + Decimal.Parse(JB1057.Text) + Decimal.Parse(JB1067.Text) + Decimal.Parse(JB1077.Text) + Decimal.Parse(JB1087.Text) + Decimal.Parse(JB1097.Text) + Decimal.Parse(JB1107.Text) + Decimal.Parse(JB1117.Text) + Decimal.Parse(JB1127.Text) + Decimal.Parse(JB1137.Text) + Decimal.Parse(JB1147.Text) + Decimal.Parse(JB1157.Text) + Decimal.Parse(JB1167.Text) + Decimal.Parse(JB1177.Text))
        ' JB1288 sums the xx8 cells, JB1018 down to JB1178. Each term was rounded when its cell
        ' was rewritten, so this total matches the whole numbers shown in the column.
        JB1288.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1018.Text) + Decimal.Parse(JB1028.Text) + Decimal.Parse(JB1038.Text) + Decimal.Parse(JB1048.Text) + Decimal.Parse(JB1058.Text) + Decimal.Parse(JB1068.Text) + Decimal.Parse(JB1078.Text) + Decimal.Parse(JB1088.Text) + Decimal.Parse(JB1098.Text) + Decimal.Parse(JB1108.Text) + Decimal.Parse(JB1118.Text) + Decimal.Parse(JB1128.Text) + Decimal.Parse(JB1138.Text) + Decimal.Parse(JB1148.Text) + Decimal.Parse(JB1158.Text) + Decimal.Parse(JB1168.Text) + Decimal.Parse(JB1178.Text))
        ' JB1290 sums the (xx+1)0 cells from 1020 to 1180, the last cell of each row's total.
        ' These are not the row-total cells 1021, 1031 and so on, even though the IDs sit next to
        ' each other.
        JB1290.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1020.Text) + Decimal.Parse(JB1030.Text) + Decimal.Parse(JB1040.Text) + Decimal.Parse(JB1050.Text) + Decimal.Parse(JB1060.Text) + Decimal.Parse(JB1070.Text) + Decimal.Parse(JB1080.Text) + Decimal.Parse(JB1090.Text) + Decimal.Parse(JB1100.Text) + Decimal.Parse(JB1110.Text) + Decimal.Parse(JB1120.Text) + Decimal.Parse(JB1130.Text) + Decimal.Parse(JB1140.Text) + Decimal.Parse(JB1150.Text) + Decimal.Parse(JB1160.Text) + Decimal.Parse(JB1170.Text) + Decimal.Parse(JB1180.Text))
        ' JB1289 is the only total over the xx9 column. Values entered in 1019 to 1179 reach no
        ' other total on this screen.
        JB1289.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1019.Text) + Decimal.Parse(JB1029.Text) + Decimal.Parse(JB1039.Text) + Decimal.Parse(JB1049.Text) + Decimal.Parse(JB1059.Text) + Decimal.Parse(JB1069.Text) + Decimal.Parse(JB1079.Text) + Decimal.Parse(JB1089.Text) + Decimal.Parse(JB1099.Text) + Decimal.Parse(JB1109.Text) + Decimal.Parse(JB1119.Text) + Decimal.Parse(JB1129.Text) + Decimal.Parse(JB1139.Text) + Decimal.Parse(JB1149.Text) + Decimal.Parse(JB1159.Text) + Decimal.Parse(JB1169.Text) + Decimal.Parse(JB1179.Text))

        ' The warning and focus come only after all cells and totals have been refreshed. The user
        ' sees the reset zeros and the updated totals together with the message.
        If ErrWK_Flg = True Then
            ' Both arguments are fixed text and name no cell or value, so the focus set on the
            ' next step is what points the user to the failing box.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' ErrWK_TO is never Nothing here, because it is assigned in the same step that sets
            ' the flag. In ASP.NET Web Forms, Focus takes effect when the page is rendered, not
            ' immediately.
            ErrWK_TO.Focus()
            ' Assigning to the function name sets the return value without leaving. Execution then
            ' falls through to End Function, so the cells and totals rewritten above stay as they
            ' are.
            Gamen_Check = False
        Else
            ' True is reached only when all 136 cells parsed. Even then, every cell has been
            ' reformatted and every total recomputed, so a caller sees the grouped text on success
            ' as well.
            Gamen_Check = True
        End If
    End Function
End Class
