' Normalises, validates and totals a grid of money text boxes on a web page. Rows 01 to 17 each
' hold seven inputs and a row total in column 1, and row 28 holds a grand total and one total per
' input column. Gamen_Check first rewrites every input in row-by-row order, then builds the row
' totals from the rewritten text, then the grand total from the row totals, and last the column
' totals straight from the inputs. The boxes' own text is the only state these steps share, so
' each step must come after the rewriting of the boxes it reads. A failing input still lets all
' rewriting and totalling finish before the failure is reported.
Imports TALBETRA.KLCS
Imports TALBETRA.KLMS
Imports AjaxControlToolkit
Imports System.Web.UI.WebControls

Partial Public Class JB524画
    Inherits System.Web.UI.Page

#Region "【入力チェック】"
    ''' <summary>
    ''' Validates and normalises every money field in the grid, then rewrites all row totals, column
    ''' totals and the grand total. The input fields are JB1rrc, where rows rr run from 01 to 17 and
    ''' columns c are 2, 3 and 5 to 9. Each input goes through the same steps in turn. First,
    ''' full-width characters are narrowed. Then the text is tested with Decimal.TryParse. A failing field
    ''' is reset to "0"; a passing one is reformatted as a grouped whole number. Returns True only
    ''' when no input failed. On failure, every field is still rewritten and the totals are still
    ''' recalculated before False is returned, so the page always shows totals that match the values
    ''' now in the boxes.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        ' Set by the first invalid field and never cleared, so one bad entry anywhere makes the
        ' whole check fail.
        Dim blnErrFlg As Boolean = False
        ' Holds the first invalid field in check order, which is row by row from row 01 to row 17,
        ' and left to right within a row. It is assigned only in the same step that sets
        ' blnErrFlg. So whenever blnErrFlg is True, this is not Nothing.
        Dim objFoucs As TextBox = Nothing
        '画面チェック
        JB1012.text = StrConv(JB1012.text, VbStrConv.Narrow, 0)
        ' The text was narrowed just above, so full-width digits, commas, periods and signs typed
        ' through an IME become their ASCII forms before this test. An empty or blank box fails
        ' Decimal.TryParse, so leaving a cell empty counts as an error and the cell becomes 0.
        If Decimal.TryParse(JB1012.text, Nothing) = False Then
            ' The Integer 0 is converted to the text "0". The rejected text is discarded, so the
            ' user sees 0 in place of what was typed, and every total below counts this cell as
            ' zero.
            JB1012.text = 0
            ' Only the first failing field takes the focus. Later failures are still zeroed, but
            ' they leave objFoucs pointing at the earlier field.
            If blnErrFlg = False Then
                blnErrFlg = True
                ' objFoucs keeps a reference to the TextBox control, not to its text. The Focus
                ' call at the end therefore reaches the same box that was just reset to 0.
                objFoucs = JB1012
            End If
        Else
            ' Parsing and reformatting turns any accepted spelling into one fixed display form.
            ' The format has no decimal places, so any fraction is rounded away. For example,
            ' full-width "１，２３４．６" narrows to "1,234.6" and is shown as "1,235". A negative entry
            ' keeps its sign, so "-1500" becomes "-1,500". The number of # placeholders does not
            ' cap the digits; larger values print in full. Running the check again on text already
            ' in this form leaves it unchanged, because "1,235" parses back to 1235.
            JB1012.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1012.text))
        End If

        ' Same steps as the field above. Each remaining input repeats them unchanged, and only the
        ' first failure in this order decides the focus.
        JB1013.text = StrConv(JB1013.text, VbStrConv.Narrow, 0)
        ' Decimal.TryParse without a style argument reads the text with NumberStyles.Number in the
        ' current culture. That style allows white space at either end, a sign, group separators
        ' and one decimal point. It does not allow an exponent or parentheses, so "3e2" and
        ' "(300)" fail here and the box is set to 0, just like letters.
        If Decimal.TryParse(JB1013.text, Nothing) = False Then
            JB1013.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1013
            End If
        Else
            ' This branch runs only after Decimal.TryParse has accepted the same text, so CDec
            ' reads a number that is known to parse. For JB1013 typed as "2500", the box becomes
            ' "2,500", and that exact text is what Decimal.Parse reads back when JB1011 and JB1283
            ' are built.
            JB1013.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1013.text))
        End If

        ' This method reads no column 4 field in any row; after column 3 it goes straight to
        ' column 5.
        JB1015.text = StrConv(JB1015.text, VbStrConv.Narrow, 0)
        ' Column 5's total is JB1285. Each total box in row 28 ends in the same digit as the input
        ' column it sums, and the row 28 names skip 4 just as the inputs do.
        If Decimal.TryParse(JB1015.text, Nothing) = False Then
            JB1015.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1015
            End If
        Else
            ' Leading and trailing spaces are accepted by the parse and dropped by the format, so
            ' " 800 " becomes "800". Spaces inside the number are not accepted, so "8 000" fails
            ' and becomes 0.
            JB1015.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1015.text))
        End If

        ' Negative entries keep their sign through the whole method. If JB1016 is "-250" and
        ' JB1012 is "1,000", with the rest of row 01 at 0, then JB1011 becomes "750" and JB1286
        ' counts -250 from this row.
        JB1016.text = StrConv(JB1016.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1016.text, Nothing) = False Then
            JB1016.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1016
            End If
        Else
            ' The last placeholder in the format is 0, so a value of zero prints as "0" and not as
            ' an empty string. An entry of "0.4" rounds to "0", and every total then counts that
            ' cell as 0.
            JB1016.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1016.text))
        End If

        ' Column 7 feeds both the row 01 total JB1011 and the column total JB1287.
        JB1017.text = StrConv(JB1017.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1017.text, Nothing) = False Then
            JB1017.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1017
            End If
        Else
            ' .NET numeric formatting rounds a midpoint away from zero, so "2.5" becomes "3" and
            ' "-2.5" becomes "-3". The totals later add this rounded text, not the fraction that
            ' was typed.
            JB1017.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1017.text))
        End If

        ' Column 8 is the last column that the row total includes. Its column total is JB1288.
        JB1018.text = StrConv(JB1018.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1018.text, Nothing) = False Then
            JB1018.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1018
            End If
        Else
            ' Seven inputs per row over 17 rows gives 119 input boxes. Each one goes through this
            ' same narrow, test and rewrite sequence once per call.
            JB1018.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1018.text))
        End If

        ' Column 9 is checked and formatted like the other inputs. However, the row total in
        ' column 1 leaves it out, and it is summed only into its own column total, JB1289.
        JB1019.text = StrConv(JB1019.text, VbStrConv.Narrow, 0)
        ' A bad column 9 entry still sets blnErrFlg and can take the focus. This holds even though
        ' its value never reaches JB1011 or JB1281.
        If Decimal.TryParse(JB1019.text, Nothing) = False Then
            JB1019.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1019
            End If
        Else
            ' After formatting, JB1019 is read only by the JB1289 total near the end of the
            ' method.
            JB1019.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1019.text))
        End If

        ' Row 02 starts here. Every row repeats the same seven inputs in the same column order as
        ' row 01.
        JB1022.text = StrConv(JB1022.text, VbStrConv.Narrow, 0)
        ' Row 02's inputs feed the row total JB1021 (columns 2 to 8) and the seven column totals.
        ' blnErrFlg carries over from row 01, so a bad JB1022 takes the focus only if every row 01
        ' input passed.
        If Decimal.TryParse(JB1022.text, Nothing) = False Then
            JB1022.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1022
            End If
        Else
            JB1022.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1022.text))
        End If

        ' JB1023 is column 3 of row 02. Its value goes into JB1021 and JB1283.
        JB1023.text = StrConv(JB1023.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1023.text, Nothing) = False Then
            JB1023.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1023
            End If
        Else
            JB1023.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1023.text))
        End If

        JB1025.text = StrConv(JB1025.text, VbStrConv.Narrow, 0)
        ' A rejected value is not kept anywhere. After the reset, the only record of the failure
        ' is blnErrFlg, plus objFoucs if this is the first failure.
        If Decimal.TryParse(JB1025.text, Nothing) = False Then
            JB1025.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1025
            End If
        Else
            JB1025.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1025.text))
        End If

        ' JB1026 is column 6 of row 02 and is summed into JB1021 and JB1286.
        JB1026.text = StrConv(JB1026.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1026.text, Nothing) = False Then
            JB1026.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1026
            End If
        Else
            JB1026.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1026.text))
        End If

        JB1027.text = StrConv(JB1027.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1027.text, Nothing) = False Then
            JB1027.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1027
            End If
        Else
            JB1027.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1027.text))
        End If

        JB1028.text = StrConv(JB1028.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1028.text, Nothing) = False Then
            JB1028.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1028
            End If
        Else
            JB1028.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1028.text))
        End If

        ' Column 9 of row 02 is summed only into JB1289; it does not change JB1021.
        JB1029.text = StrConv(JB1029.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1029.text, Nothing) = False Then
            JB1029.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1029
            End If
        Else
            JB1029.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1029.text))
        End If

        ' Row 03 starts here and feeds JB1031. For example, full-width "１２３４５" typed here narrows
        ' to "12345", passes the parse and is shown as "12,345". JB1031 and JB1282 then each gain
        ' 12,345.
        JB1032.text = StrConv(JB1032.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1032.text, Nothing) = False Then
            JB1032.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1032
            End If
        Else
            JB1032.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1032.text))
        End If

        ' JB1033 feeds JB1031 and JB1283. An empty box here becomes "0", and if it is the first
        ' failure in check order, it takes the focus even though nothing was typed.
        JB1033.text = StrConv(JB1033.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1033.text, Nothing) = False Then
            JB1033.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1033
            End If
        Else
            JB1033.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1033.text))
        End If

        JB1035.text = StrConv(JB1035.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1035.text, Nothing) = False Then
            JB1035.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1035
            End If
        Else
            JB1035.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1035.text))
        End If

        JB1036.text = StrConv(JB1036.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1036.text, Nothing) = False Then
            JB1036.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1036
            End If
        Else
            JB1036.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1036.text))
        End If

        JB1037.text = StrConv(JB1037.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1037.text, Nothing) = False Then
            JB1037.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1037
            End If
        Else
            JB1037.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1037.text))
        End If

        JB1038.text = StrConv(JB1038.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1038.text, Nothing) = False Then
            JB1038.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1038
            End If
        Else
            JB1038.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1038.text))
        End If

        ' JB1039 is row 03's column 9 cell. It reaches only JB1289 and leaves JB1031 and JB1281
        ' unchanged.
        JB1039.text = StrConv(JB1039.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1039.text, Nothing) = False Then
            JB1039.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1039
            End If
        Else
            JB1039.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1039.text))
        End If

        ' Row 04 starts here and feeds JB1041. Text with letters, such as "12a", fails the parse
        ' even after narrowing, so the box becomes "0" and JB1041 counts nothing from it.
        JB1042.text = StrConv(JB1042.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1042.text, Nothing) = False Then
            JB1042.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1042
            End If
        Else
            JB1042.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1042.text))
        End If

        ' JB1043 is column 3 of row 04 and is added into JB1041 and JB1283.
        JB1043.text = StrConv(JB1043.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1043.text, Nothing) = False Then
            JB1043.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1043
            End If
        Else
            JB1043.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1043.text))
        End If

        JB1045.text = StrConv(JB1045.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1045.text, Nothing) = False Then
            JB1045.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1045
            End If
        Else
            JB1045.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1045.text))
        End If

        JB1046.text = StrConv(JB1046.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1046.text, Nothing) = False Then
            JB1046.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1046
            End If
        Else
            JB1046.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1046.text))
        End If

        JB1047.text = StrConv(JB1047.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1047.text, Nothing) = False Then
            JB1047.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1047
            End If
        Else
            JB1047.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1047.text))
        End If

        JB1048.text = StrConv(JB1048.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1048.text, Nothing) = False Then
            JB1048.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1048
            End If
        Else
            JB1048.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1048.text))
        End If

        ' JB1049 is the column 9 cell of row 04 and is counted only in JB1289.
        JB1049.text = StrConv(JB1049.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1049.text, Nothing) = False Then
            JB1049.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1049
            End If
        Else
            JB1049.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1049.text))
        End If

        ' Row 05 starts here and feeds JB1051. A number too large for Decimal also makes
        ' Decimal.TryParse return False. A very long string of digits is therefore treated the
        ' same as text: the box becomes 0 and blnErrFlg is set.
        JB1052.text = StrConv(JB1052.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1052.text, Nothing) = False Then
            JB1052.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1052
            End If
        Else
            JB1052.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1052.text))
        End If

        JB1053.text = StrConv(JB1053.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1053.text, Nothing) = False Then
            JB1053.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1053
            End If
        Else
            JB1053.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1053.text))
        End If

        JB1055.text = StrConv(JB1055.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1055.text, Nothing) = False Then
            JB1055.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1055
            End If
        Else
            JB1055.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1055.text))
        End If

        JB1056.text = StrConv(JB1056.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1056.text, Nothing) = False Then
            JB1056.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1056
            End If
        Else
            JB1056.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1056.text))
        End If

        JB1057.text = StrConv(JB1057.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1057.text, Nothing) = False Then
            JB1057.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1057
            End If
        Else
            JB1057.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1057.text))
        End If

        JB1058.text = StrConv(JB1058.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1058.text, Nothing) = False Then
            JB1058.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1058
            End If
        Else
            JB1058.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1058.text))
        End If

        ' JB1059 is column 9 of row 05; only JB1289 reads it.
        JB1059.text = StrConv(JB1059.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1059.text, Nothing) = False Then
            JB1059.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1059
            End If
        Else
            JB1059.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1059.text))
        End If

        ' Row 06 starts here and feeds JB1061. A box that still holds "0" from an earlier failed
        ' check passes now and stays "0". It does not set blnErrFlg again; only a fresh bad entry
        ' does.
        JB1062.text = StrConv(JB1062.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1062.text, Nothing) = False Then
            JB1062.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1062
            End If
        Else
            JB1062.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1062.text))
        End If

        JB1063.text = StrConv(JB1063.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1063.text, Nothing) = False Then
            JB1063.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1063
            End If
        Else
            JB1063.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1063.text))
        End If

        JB1065.text = StrConv(JB1065.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1065.text, Nothing) = False Then
            JB1065.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1065
            End If
        Else
            JB1065.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1065.text))
        End If

        JB1066.text = StrConv(JB1066.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1066.text, Nothing) = False Then
            JB1066.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1066
            End If
        Else
            JB1066.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1066.text))
        End If

        JB1067.text = StrConv(JB1067.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1067.text, Nothing) = False Then
            JB1067.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1067
            End If
        Else
            JB1067.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1067.text))
        End If

        JB1068.text = StrConv(JB1068.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1068.text, Nothing) = False Then
            JB1068.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1068
            End If
        Else
            JB1068.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1068.text))
        End If

        ' JB1069, column 9 of row 06, goes only into JB1289.
        JB1069.text = StrConv(JB1069.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1069.text, Nothing) = False Then
            JB1069.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1069
            End If
        Else
            JB1069.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1069.text))
        End If

        ' Row 07 starts here and feeds JB1071. Two decimal points, as in "1.2.3", fail the parse
        ' and the box is zeroed. A single decimal point is accepted, and the format then rounds
        ' the fraction away.
        JB1072.text = StrConv(JB1072.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1072.text, Nothing) = False Then
            JB1072.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1072
            End If
        Else
            JB1072.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1072.text))
        End If

        JB1073.text = StrConv(JB1073.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1073.text, Nothing) = False Then
            JB1073.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1073
            End If
        Else
            JB1073.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1073.text))
        End If

        JB1075.text = StrConv(JB1075.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1075.text, Nothing) = False Then
            JB1075.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1075
            End If
        Else
            JB1075.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1075.text))
        End If

        JB1076.text = StrConv(JB1076.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1076.text, Nothing) = False Then
            JB1076.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1076
            End If
        Else
            JB1076.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1076.text))
        End If

        JB1077.text = StrConv(JB1077.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1077.text, Nothing) = False Then
            JB1077.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1077
            End If
        Else
            JB1077.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1077.text))
        End If

        JB1078.text = StrConv(JB1078.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1078.text, Nothing) = False Then
            JB1078.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1078
            End If
        Else
            JB1078.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1078.text))
        End If

        ' JB1079 is the column 9 cell of row 07 and stays out of JB1071.
        JB1079.text = StrConv(JB1079.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1079.text, Nothing) = False Then
            JB1079.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1079
            End If
        Else
            JB1079.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1079.text))
        End If

        ' Row 08 starts here and feeds JB1081. Rounding happens before the totals: if JB1082 and
        ' JB1083 are each "0.5", each shows "1", so JB1081 shows 2 and not 1, because the row
        ' total adds the rounded text.
        JB1082.text = StrConv(JB1082.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1082.text, Nothing) = False Then
            JB1082.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1082
            End If
        Else
            JB1082.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1082.text))
        End If

        JB1083.text = StrConv(JB1083.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1083.text, Nothing) = False Then
            JB1083.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1083
            End If
        Else
            JB1083.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1083.text))
        End If

        JB1085.text = StrConv(JB1085.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1085.text, Nothing) = False Then
            JB1085.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1085
            End If
        Else
            JB1085.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1085.text))
        End If

        JB1086.text = StrConv(JB1086.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1086.text, Nothing) = False Then
            JB1086.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1086
            End If
        Else
            JB1086.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1086.text))
        End If

        JB1087.text = StrConv(JB1087.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1087.text, Nothing) = False Then
            JB1087.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1087
            End If
        Else
            JB1087.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1087.text))
        End If

        JB1088.text = StrConv(JB1088.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1088.text, Nothing) = False Then
            JB1088.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1088
            End If
        Else
            JB1088.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1088.text))
        End If

        ' JB1089, column 9 of row 08, is summed only by JB1289.
        JB1089.text = StrConv(JB1089.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1089.text, Nothing) = False Then
            JB1089.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1089
            End If
        Else
            JB1089.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1089.text))
        End If

        ' Row 09 starts here and feeds JB1091. A leading plus sign is accepted and dropped by the
        ' format, so "+700" is shown as "700".
        JB1092.text = StrConv(JB1092.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1092.text, Nothing) = False Then
            JB1092.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1092
            End If
        Else
            JB1092.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1092.text))
        End If

        JB1093.text = StrConv(JB1093.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1093.text, Nothing) = False Then
            JB1093.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1093
            End If
        Else
            JB1093.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1093.text))
        End If

        JB1095.text = StrConv(JB1095.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1095.text, Nothing) = False Then
            JB1095.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1095
            End If
        Else
            JB1095.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1095.text))
        End If

        JB1096.text = StrConv(JB1096.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1096.text, Nothing) = False Then
            JB1096.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1096
            End If
        Else
            JB1096.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1096.text))
        End If

        JB1097.text = StrConv(JB1097.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1097.text, Nothing) = False Then
            JB1097.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1097
            End If
        Else
            JB1097.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1097.text))
        End If

        JB1098.text = StrConv(JB1098.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1098.text, Nothing) = False Then
            JB1098.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1098
            End If
        Else
            JB1098.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1098.text))
        End If

        ' JB1099 is column 9 of row 09 and is read only for JB1289.
        JB1099.text = StrConv(JB1099.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1099.text, Nothing) = False Then
            JB1099.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1099
            End If
        Else
            JB1099.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1099.text))
        End If

        ' Row 10 starts here and feeds JB1101. The check is the same for every cell, so no column
        ' has its own limit: any value within the Decimal range is accepted, negatives included.
        JB1102.text = StrConv(JB1102.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1102.text, Nothing) = False Then
            JB1102.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1102
            End If
        Else
            JB1102.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1102.text))
        End If

        JB1103.text = StrConv(JB1103.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1103.text, Nothing) = False Then
            JB1103.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1103
            End If
        Else
            JB1103.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1103.text))
        End If

        JB1105.text = StrConv(JB1105.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1105.text, Nothing) = False Then
            JB1105.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1105
            End If
        Else
            JB1105.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1105.text))
        End If

        JB1106.text = StrConv(JB1106.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1106.text, Nothing) = False Then
            JB1106.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1106
            End If
        Else
            JB1106.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1106.text))
        End If

        JB1107.text = StrConv(JB1107.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1107.text, Nothing) = False Then
            JB1107.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1107
            End If
        Else
            JB1107.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1107.text))
        End If

        JB1108.text = StrConv(JB1108.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1108.text, Nothing) = False Then
            JB1108.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1108
            End If
        Else
            JB1108.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1108.text))
        End If

        ' JB1109, column 9 of row 10, reaches only JB1289.
        JB1109.text = StrConv(JB1109.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1109.text, Nothing) = False Then
            JB1109.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1109
            End If
        Else
            JB1109.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1109.text))
        End If

        ' Row 11 starts here and feeds JB1111. A full-width minus sign narrows to "-" before the
        ' parse, so "－300" is stored as "-300" and subtracts 300 from JB1111 and JB1282.
        JB1112.text = StrConv(JB1112.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1112.text, Nothing) = False Then
            JB1112.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1112
            End If
        Else
            JB1112.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1112.text))
        End If

        JB1113.text = StrConv(JB1113.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1113.text, Nothing) = False Then
            JB1113.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1113
            End If
        Else
            JB1113.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1113.text))
        End If

        JB1115.text = StrConv(JB1115.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1115.text, Nothing) = False Then
            JB1115.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1115
            End If
        Else
            JB1115.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1115.text))
        End If

        JB1116.text = StrConv(JB1116.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1116.text, Nothing) = False Then
            JB1116.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1116
            End If
        Else
            JB1116.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1116.text))
        End If

        JB1117.text = StrConv(JB1117.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1117.text, Nothing) = False Then
            JB1117.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1117
            End If
        Else
            JB1117.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1117.text))
        End If

        JB1118.text = StrConv(JB1118.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1118.text, Nothing) = False Then
            JB1118.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1118
            End If
        Else
            JB1118.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1118.text))
        End If

        ' JB1119 is row 11's column 9 cell and is left out of JB1111.
        JB1119.text = StrConv(JB1119.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1119.text, Nothing) = False Then
            JB1119.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1119
            End If
        Else
            JB1119.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1119.text))
        End If

        ' Row 12 starts here and feeds JB1121. With mixed signs, JB1122 "1,000" and JB1123 "-400",
        ' with row 12's other inputs at 0, give JB1121 = 600, and JB1281 gains 600 from this row.
        JB1122.text = StrConv(JB1122.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1122.text, Nothing) = False Then
            JB1122.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1122
            End If
        Else
            JB1122.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1122.text))
        End If

        JB1123.text = StrConv(JB1123.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1123.text, Nothing) = False Then
            JB1123.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1123
            End If
        Else
            JB1123.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1123.text))
        End If

        JB1125.text = StrConv(JB1125.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1125.text, Nothing) = False Then
            JB1125.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1125
            End If
        Else
            JB1125.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1125.text))
        End If

        JB1126.text = StrConv(JB1126.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1126.text, Nothing) = False Then
            JB1126.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1126
            End If
        Else
            JB1126.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1126.text))
        End If

        JB1127.text = StrConv(JB1127.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1127.text, Nothing) = False Then
            JB1127.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1127
            End If
        Else
            JB1127.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1127.text))
        End If

        JB1128.text = StrConv(JB1128.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1128.text, Nothing) = False Then
            JB1128.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1128
            End If
        Else
            JB1128.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1128.text))
        End If

        ' JB1129, column 9 of row 12, goes only into JB1289.
        JB1129.text = StrConv(JB1129.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1129.text, Nothing) = False Then
            JB1129.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1129
            End If
        Else
            JB1129.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1129.text))
        End If

        ' Row 13 starts here and feeds JB1131. If JB1133 and JB1172 are both bad, both are zeroed,
        ' but the focus goes to JB1133 because row 13 is checked before row 17.
        JB1132.text = StrConv(JB1132.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1132.text, Nothing) = False Then
            JB1132.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1132
            End If
        Else
            JB1132.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1132.text))
        End If

        JB1133.text = StrConv(JB1133.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1133.text, Nothing) = False Then
            JB1133.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1133
            End If
        Else
            JB1133.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1133.text))
        End If

        JB1135.text = StrConv(JB1135.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1135.text, Nothing) = False Then
            JB1135.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1135
            End If
        Else
            JB1135.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1135.text))
        End If

        JB1136.text = StrConv(JB1136.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1136.text, Nothing) = False Then
            JB1136.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1136
            End If
        Else
            JB1136.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1136.text))
        End If

        JB1137.text = StrConv(JB1137.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1137.text, Nothing) = False Then
            JB1137.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1137
            End If
        Else
            JB1137.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1137.text))
        End If

        JB1138.text = StrConv(JB1138.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1138.text, Nothing) = False Then
            JB1138.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1138
            End If
        Else
            JB1138.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1138.text))
        End If

        ' JB1139 is column 9 of row 13 and is counted only in JB1289.
        JB1139.text = StrConv(JB1139.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1139.text, Nothing) = False Then
            JB1139.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1139
            End If
        Else
            JB1139.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1139.text))
        End If

        ' Row 14 starts here and feeds JB1141. Every cell is narrowed first, so a mix of
        ' full-width and ASCII characters such as "１2,3４5" is read as "12,345".
        JB1142.text = StrConv(JB1142.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1142.text, Nothing) = False Then
            JB1142.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1142
            End If
        Else
            JB1142.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1142.text))
        End If

        JB1143.text = StrConv(JB1143.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1143.text, Nothing) = False Then
            JB1143.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1143
            End If
        Else
            JB1143.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1143.text))
        End If

        JB1145.text = StrConv(JB1145.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1145.text, Nothing) = False Then
            JB1145.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1145
            End If
        Else
            JB1145.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1145.text))
        End If

        JB1146.text = StrConv(JB1146.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1146.text, Nothing) = False Then
            JB1146.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1146
            End If
        Else
            JB1146.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1146.text))
        End If

        JB1147.text = StrConv(JB1147.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1147.text, Nothing) = False Then
            JB1147.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1147
            End If
        Else
            JB1147.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1147.text))
        End If

        JB1148.text = StrConv(JB1148.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1148.text, Nothing) = False Then
            JB1148.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1148
            End If
        Else
            JB1148.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1148.text))
        End If

        ' JB1149, column 9 of row 14, is summed only into JB1289.
        JB1149.text = StrConv(JB1149.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1149.text, Nothing) = False Then
            JB1149.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1149
            End If
        Else
            JB1149.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1149.text))
        End If

        ' Row 15 starts here and feeds JB1151. An entry with a fraction below one half, such as
        ' "99.4", shows "99". The 0.4 is then gone from the box and from every total.
        JB1152.text = StrConv(JB1152.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1152.text, Nothing) = False Then
            JB1152.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1152
            End If
        Else
            JB1152.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1152.text))
        End If

        JB1153.text = StrConv(JB1153.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1153.text, Nothing) = False Then
            JB1153.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1153
            End If
        Else
            JB1153.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1153.text))
        End If

        JB1155.text = StrConv(JB1155.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1155.text, Nothing) = False Then
            JB1155.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1155
            End If
        Else
            JB1155.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1155.text))
        End If

        JB1156.text = StrConv(JB1156.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1156.text, Nothing) = False Then
            JB1156.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1156
            End If
        Else
            JB1156.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1156.text))
        End If

        JB1157.text = StrConv(JB1157.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1157.text, Nothing) = False Then
            JB1157.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1157
            End If
        Else
            JB1157.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1157.text))
        End If

        JB1158.text = StrConv(JB1158.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1158.text, Nothing) = False Then
            JB1158.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1158
            End If
        Else
            JB1158.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1158.text))
        End If

        ' JB1159 is column 9 of row 15 and stays out of JB1151 and JB1281.
        JB1159.text = StrConv(JB1159.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1159.text, Nothing) = False Then
            JB1159.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1159
            End If
        Else
            JB1159.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1159.text))
        End If

        ' Row 16 starts here and feeds JB1161, following the same column order and steps as every
        ' earlier row.
        JB1162.text = StrConv(JB1162.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1162.text, Nothing) = False Then
            JB1162.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1162
            End If
        Else
            JB1162.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1162.text))
        End If

        JB1163.text = StrConv(JB1163.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1163.text, Nothing) = False Then
            JB1163.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1163
            End If
        Else
            JB1163.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1163.text))
        End If

        JB1165.text = StrConv(JB1165.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1165.text, Nothing) = False Then
            JB1165.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1165
            End If
        Else
            JB1165.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1165.text))
        End If

        JB1166.text = StrConv(JB1166.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1166.text, Nothing) = False Then
            JB1166.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1166
            End If
        Else
            JB1166.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1166.text))
        End If

        JB1167.text = StrConv(JB1167.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1167.text, Nothing) = False Then
            JB1167.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1167
            End If
        Else
            JB1167.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1167.text))
        End If

        JB1168.text = StrConv(JB1168.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1168.text, Nothing) = False Then
            JB1168.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1168
            End If
        Else
            JB1168.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1168.text))
        End If

        ' JB1169 is row 16's column 9 cell and, like the others in its column, reaches only
        ' JB1289.
        JB1169.text = StrConv(JB1169.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1169.text, Nothing) = False Then
            JB1169.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1169
            End If
        Else
            JB1169.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1169.text))
        End If

        ' Row 17 is the last checked row. Its row total is JB1171, and its values feed the column
        ' totals in row 28.
        JB1172.text = StrConv(JB1172.text, VbStrConv.Narrow, 0)
        ' Row 17, column 2 is the last addend of JB1282 and part of JB1171.
        If Decimal.TryParse(JB1172.text, Nothing) = False Then
            JB1172.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1172
            End If
        Else
            JB1172.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1172.text))
        End If

        ' JB1173 is the last addend of JB1283.
        JB1173.text = StrConv(JB1173.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1173.text, Nothing) = False Then
            JB1173.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1173
            End If
        Else
            JB1173.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1173.text))
        End If

        JB1175.text = StrConv(JB1175.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1175.text, Nothing) = False Then
            JB1175.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1175
            End If
        Else
            JB1175.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1175.text))
        End If

        JB1176.text = StrConv(JB1176.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1176.text, Nothing) = False Then
            JB1176.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1176
            End If
        Else
            JB1176.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1176.text))
        End If

        JB1177.text = StrConv(JB1177.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1177.text, Nothing) = False Then
            JB1177.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1177
            End If
        Else
            JB1177.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1177.text))
        End If

        ' JB1178 is the last cell included in any row total, through JB1171, and the last addend
        ' of JB1288.
        JB1178.text = StrConv(JB1178.text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(JB1178.text, Nothing) = False Then
            JB1178.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1178
            End If
        Else
            JB1178.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1178.text))
        End If

        ' Last input field. From here on, every input holds either "0" or a grouped whole number.
        ' The totals below depend on this, because they parse the text in the boxes, not the
        ' values as typed.
        JB1179.text = StrConv(JB1179.text, VbStrConv.Narrow, 0)
        ' JB1179 is the last cell that can set blnErrFlg. Nothing after this point changes the
        ' flag or objFoucs.
        If Decimal.TryParse(JB1179.text, Nothing) = False Then
            JB1179.text = 0
            If blnErrFlg = False Then
                blnErrFlg = True
                objFoucs = JB1179
            End If
        Else
            JB1179.text = String.Format("{0:###,###,###,###,##0}", CDec(JB1179.text))
        End If

        ' Row totals, one per row, each the sum of columns 2, 3 and 5 to 8; column 9 is not
        ' included. String.Format and Decimal.Parse both use the current culture, so the group
        ' separators written above are read back correctly. Because the text is parsed, the totals
        ' use the rounded values now on screen. For example, if JB1012 is 1,000, JB1016 is 250 and
        ' JB1019 is 700, with the rest 0, then JB1011 is 1,250.
        JB1011.text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1012.text) + Decimal.Parse(JB1013.text) + Decimal.Parse(JB1015.text) + Decimal.Parse(JB1016.text) + Decimal.Parse(JB1017.text) + Decimal.Parse(JB1018.text))
        ' The same six columns as row 01, for row 02. Each following line adds up one more row,
        ' through row 17.
        JB1021.text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1022.text) + Decimal.Parse(JB1023.text) + Decimal.Parse(JB1025.text) + Decimal.Parse(JB1026.text) + Decimal.Parse(JB1027.text) + Decimal.Parse(JB1028.text))
        ' Unlike Decimal.TryParse, Decimal.Parse throws FormatException on text it cannot read. It
        ' does not throw here because every addend box was just rewritten to a formatted number or
        ' "0". Moving a total line above the checks of its inputs would remove that guarantee.
        JB1031.text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1032.text) + Decimal.Parse(JB1033.text) + Decimal.Parse(JB1035.text) + Decimal.Parse(JB1036.text) + Decimal.Parse(JB1037.text) + Decimal.Parse(JB1038.text))
        ' This is the row 04 total. For example, JB1042 "3,000" and JB1048 "-1,000", with row 04's
        ' other inputs at 0, give JB1041 "2,000".
        JB1041.text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1042.text) + Decimal.Parse(JB1043.text) + Decimal.Parse(JB1045.text) + Decimal.Parse(JB1046.text) + Decimal.Parse(JB1047.text) + Decimal.Parse(JB1048.text))
        JB1051.text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1052.text) + Decimal.Parse(JB1053.text) + Decimal.Parse(JB1055.text) + Decimal.Parse(JB1056.text) + Decimal.Parse(JB1057.text) + Decimal.Parse(JB1058.text))
        JB1061.text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1062.text) + Decimal.Parse(JB1063.text) + Decimal.Parse(JB1065.text) + Decimal.Parse(JB1066.text) + Decimal.Parse(JB1067.text) + Decimal.Parse(JB1068.text))
        JB1071.text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1072.text) + Decimal.Parse(JB1073.text) + Decimal.Parse(JB1075.text) + Decimal.Parse(JB1076.text) + Decimal.Parse(JB1077.text) + Decimal.Parse(JB1078.text))
        JB1081.text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1082.text) + Decimal.Parse(JB1083.text) + Decimal.Parse(JB1085.text) + Decimal.Parse(JB1086.text) + Decimal.Parse(JB1087.text) + Decimal.Parse(JB1088.text))
        ' This is the row 09 total. The row totals do not read one another, so their order among
        ' themselves does not matter. Only JB1281 further down must follow all of them.
        JB1091.text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1092.text) + Decimal.Parse(JB1093.text) + Decimal.Parse(JB1095.text) + Decimal.Parse(JB1096.text) + Decimal.Parse(JB1097.text) + Decimal.Parse(JB1098.text))
        JB1101.text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1102.text) + Decimal.Parse(JB1103.text) + Decimal.Parse(JB1105.text) + Decimal.Parse(JB1106.text) + Decimal.Parse(JB1107.text) + Decimal.Parse(JB1108.text))
        JB1111.text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1112.text) + Decimal.Parse(JB1113.text) + Decimal.Parse(JB1115.text) + Decimal.Parse(JB1116.text) + Decimal.Parse(JB1117.text) + Decimal.Parse(JB1118.text))
        JB1121.text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1122.text) + Decimal.Parse(JB1123.text) + Decimal.Parse(JB1125.text) + Decimal.Parse(JB1126.text) + Decimal.Parse(JB1127.text) + Decimal.Parse(JB1128.text))
        ' This is the row 13 total. Decimal addition keeps whole numbers exact. A sum beyond the
        ' Decimal range would raise OverflowException and end the method before the boxes below it
        ' are written.
        JB1131.text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1132.text) + Decimal.Parse(JB1133.text) + Decimal.Parse(JB1135.text) + Decimal.Parse(JB1136.text) + Decimal.Parse(JB1137.text) + Decimal.Parse(JB1138.text))
        JB1141.text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1142.text) + Decimal.Parse(JB1143.text) + Decimal.Parse(JB1145.text) + Decimal.Parse(JB1146.text) + Decimal.Parse(JB1147.text) + Decimal.Parse(JB1148.text))
        JB1151.text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1152.text) + Decimal.Parse(JB1153.text) + Decimal.Parse(JB1155.text) + Decimal.Parse(JB1156.text) + Decimal.Parse(JB1157.text) + Decimal.Parse(JB1158.text))
        JB1161.text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1162.text) + Decimal.Parse(JB1163.text) + Decimal.Parse(JB1165.text) + Decimal.Parse(JB1166.text) + Decimal.Parse(JB1167.text) + Decimal.Parse(JB1168.text))
        ' This is the row 17 total, the last row total that JB1281 reads.
        JB1171.text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1172.text) + Decimal.Parse(JB1173.text) + Decimal.Parse(JB1175.text) + Decimal.Parse(JB1176.text) + Decimal.Parse(JB1177.text) + Decimal.Parse(JB1178.text))

        ' Grand total as the sum of the 17 row totals. It reads the JB1rr1 boxes written just
        ' above, so it must run after them. Moving this line earlier would add up the row totals
        ' left from the previous check. Because the row totals leave out column 9, this equals
        ' JB1282 + JB1283 + JB1285 + JB1286 + JB1287 + JB1288 and never includes JB1289.
        JB1281.text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1011.text) + Decimal.Parse(JB1021.text) + Decimal.Parse(JB1031.text) + Decimal.Parse(JB1041.text) + Decimal.Parse(JB1051.text) + Decimal.Parse(JB1061.text) + Decimal.Parse(JB1071.text) + Decimal.Parse(JB1081.text) + Decimal.Parse(JB1091.text) + Decimal.Parse(JB1101.text) + Decimal.Parse(JB1111.text) + Decimal.Parse(JB1121.text) + Decimal.Parse(JB1131.text) + Decimal.Parse(JB1141.text) + Decimal.Parse(JB1151.text) + Decimal.Parse(JB1161.text) + Decimal.Parse(JB1171.text))
        ' Column totals, one per input column, each summing that column over rows 01 to 17. For
        ' example, if only JB1012 is 1,000 and JB1022 is 2,500, then JB1282 is 3,500, JB1011 is
        ' 1,000, JB1021 is 2,500 and JB1281 is 3,500.
        JB1282.text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1012.text) + Decimal.Parse(JB1022.text) + Decimal.Parse(JB1032.text) + Decimal.Parse(JB1042.text) + Decimal.Parse(JB1052.text) + Decimal.Parse(JB1062.text) + Decimal.Parse(JB1072.text) + Decimal.Parse(JB1082.text) + Decimal.Parse(JB1092.text) + Decimal.Parse(JB1102.text) + Decimal.Parse(JB1112.text) + Decimal.Parse(JB1122.text) + Decimal.Parse(JB1132.text) + Decimal.Parse(JB1142.text) + Decimal.Parse(JB1152.text) + Decimal.Parse(JB1162.text) + Decimal.Parse(JB1172.text))
        ' Column totals read the input boxes directly, not the row totals. They therefore do not
        ' depend on the row total lines and could run in any order among themselves. This one sums
        ' column 3 over rows 01 to 17.
        JB1283.text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1013.text) + Decimal.Parse(JB1023.text) + Decimal.Parse(JB1033.text) + Decimal.Parse(JB1043.text) + Decimal.Parse(JB1053.text) + Decimal.Parse(JB1063.text) + Decimal.Parse(JB1073.text) + Decimal.Parse(JB1083.text) + Decimal.Parse(JB1093.text) + Decimal.Parse(JB1103.text) + Decimal.Parse(JB1113.text) + Decimal.Parse(JB1123.text) + Decimal.Parse(JB1133.text) + Decimal.Parse(JB1143.text) + Decimal.Parse(JB1153.text) + Decimal.Parse(JB1163.text) + Decimal.Parse(JB1173.text))
        ' This is the column 5 total, the first after the gap; no JB1284 is written anywhere in
        ' this method.
        JB1285.text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1015.text) + Decimal.Parse(JB1025.text) + Decimal.Parse(JB1035.text) + Decimal.Parse(JB1045.text) + Decimal.Parse(JB1055.text) + Decimal.Parse(JB1065.text) + Decimal.Parse(JB1075.text) + Decimal.Parse(JB1085.text) + Decimal.Parse(JB1095.text) + Decimal.Parse(JB1105.text) + Decimal.Parse(JB1115.text) + Decimal.Parse(JB1125.text) + Decimal.Parse(JB1135.text) + Decimal.Parse(JB1145.text) + Decimal.Parse(JB1155.text) + Decimal.Parse(JB1165.text) + Decimal.Parse(JB1175.text))
        ' This is the column 6 total. For example, JB1016 "-250" and JB1166 "1,250", with the rest
        ' of the column at 0, give JB1286 "1,000".
        JB1286.text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1016.text) + Decimal.Parse(JB1026.text) + Decimal.Parse(JB1036.text) + Decimal.Parse(JB1046.text) + Decimal.Parse(JB1056.text) + Decimal.Parse(JB1066.text) + Decimal.Parse(JB1076.text) + Decimal.Parse(JB1086.text) + Decimal.Parse(JB1096.text) + Decimal.Parse(JB1106.text) + Decimal.Parse(JB1116.text) + Decimal.Parse(JB1126.text) + Decimal.Parse(JB1136.text) + Decimal.Parse(JB1146.text) + Decimal.Parse(JB1156.text) + Decimal.Parse(JB1166.text) + Decimal.Parse(JB1176.text))
        ' This is the column 7 total, over JB1017 down to JB1177.
        JB1287.text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1017.text) + Decimal.Parse(JB1027.text) + Decimal.Parse(JB1037.text) + Decimal.Parse(JB1047.text) + Decimal.Parse(JB1057.text) + Decimal.Parse(JB1067.text) + Decimal.Parse(JB1077.text) + Decimal.Parse(JB1087.text) + Decimal.Parse(JB1097.text) + Decimal.Parse(JB1107.text) + Decimal.Parse(JB1117.text) + Decimal.Parse(JB1127.text) + Decimal.Parse(JB1137.text) + Decimal.Parse(JB1147.text) + Decimal.Parse(JB1157.text) + Decimal.Parse(JB1167.text) + Decimal.Parse(JB1177.text))
        ' This is the column 8 total, over JB1018 down to JB1178.
        JB1288.text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1018.text) + Decimal.Parse(JB1028.text) + Decimal.Parse(JB1038.text) + Decimal.Parse(JB1048.text) + Decimal.Parse(JB1058.text) + Decimal.Parse(JB1068.text) + Decimal.Parse(JB1078.text) + Decimal.Parse(JB1088.text) + Decimal.Parse(JB1098.text) + Decimal.Parse(JB1108.text) + Decimal.Parse(JB1118.text) + Decimal.Parse(JB1128.text) + Decimal.Parse(JB1138.text) + Decimal.Parse(JB1148.text) + Decimal.Parse(JB1158.text) + Decimal.Parse(JB1168.text) + Decimal.Parse(JB1178.text))
        ' Column 9 total. It is the only place column 9 is summed. If only JB1019 is 700, this
        ' shows 700 while JB1011 and JB1281 both stay 0.
        JB1289.text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB1019.text) + Decimal.Parse(JB1029.text) + Decimal.Parse(JB1039.text) + Decimal.Parse(JB1049.text) + Decimal.Parse(JB1059.text) + Decimal.Parse(JB1069.text) + Decimal.Parse(JB1079.text) + Decimal.Parse(JB1089.text) + Decimal.Parse(JB1099.text) + Decimal.Parse(JB1109.text) + Decimal.Parse(JB1119.text) + Decimal.Parse(JB1129.text) + Decimal.Parse(JB1139.text) + Decimal.Parse(JB1149.text) + Decimal.Parse(JB1159.text) + Decimal.Parse(JB1169.text) + Decimal.Parse(JB1179.text))

        ' By this point all fields and totals have already been rewritten, so returning False does
        ' not undo the zeroing of bad entries.
        If blnErrFlg = True Then
            ' This runs only when some input failed. JMsgBox receives two strings: "データチェック" (data
            ' check) and a message asking the user to check the input. It is called after every
            ' box has been rewritten, so the totals on the page already reflect the zeroed cells.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' objFoucs is never Nothing here, because it was set together with blnErrFlg. Focus
            ' marks the control to receive focus when the page is rendered, so the user lands on
            ' the first bad cell in check order.
            objFoucs.Focus()
            ' A False result tells the caller that at least one input was not numeric and has been
            ' replaced with 0.
            Return False
        End If

        ' Reached only when every input passed Decimal.TryParse. All inputs are then grouped whole
        ' numbers and all totals are up to date.
        Return True
    End Function
#End Region

End Class
