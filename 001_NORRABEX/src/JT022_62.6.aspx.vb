' Checks a page's grid of amount text boxes and recomputes its row totals in one pass. Gamen_Check
' runs 74 fields through the same steps in a fixed order. Each field's full-width characters are
' narrowed and the text is tested with Decimal.TryParse, then either reset to 0 or rewritten as a
' grouped whole number. Only after every field has been rewritten does it add seven fields at a
' time into ten total boxes, and it relies on every addend parsing by then. Two locals carry state
' across all the blocks, a failure flag and the first failing control, and the final branch uses
' them to show a message, move focus and return False.
Partial Public Class JT022画62
    Inherits System.Web.UI.Page

    '******************************************************************************
    '*  処理概要     :  登録前チェック処理
    '******************************************************************************
    Private Function Gamen_Check() As Boolean

        ' Normalizes and checks every amount field, then refreshes the row totals. The field text
        ' is rewritten whether or not the check passes, so the page shows the normalized values
        ' afterwards. Returns True only when every checked field held a number. Otherwise it shows
        ' one message, focuses the first bad field and returns False.
        Dim blnERR As Boolean = False
        ' Holds only the first field that failed, in the order the blocks below run. Moving a
        ' block changes which field receives focus.
        Dim strErrOBJ As TextBox = Nothing

        ' This must run before Decimal.TryParse. Full-width digits, signs and commas become half-width
        ' here, so full-width input passes both Decimal.TryParse and Decimal.Parse. J091 through J4062
        ' form the first row, which is summed into J098 below.
        J091.Text = StrConv(J091.Text, VbStrConv.Narrow)
        ' An empty field fails Decimal.TryParse, so a blank field counts as an error and is set to 0
        ' rather than left blank. Text that an earlier pass already formatted with group
        ' separators, such as 1,234, passes again.
        If Not Decimal.TryParse(J091.Text, Nothing) Then
            ' The reset to 0 is needed even though the field failed. The totals below run
            ' Decimal.Parse on every field and would throw on the original text. The Integer 0 is
            ' stored as the text "0".
            J091.Text = 0
            ' Only the first failure is recorded. Later failing fields are still reset to 0 but
            ' leave blnERR and strErrOBJ unchanged.
            If blnERR = False Then
                ' The flag is only ever raised and never cleared inside this method. Once any
                ' block sets it, the result is False however many later fields pass.
                blnERR = True
                ' The control itself is kept, not its text. By the time Focus is called this field
                ' already shows 0, so the user lands on a zeroed field rather than on the text
                ' they typed.
                strErrOBJ = J091
            End If
        Else
            ' Rewrites the value as a whole number with the current culture's group separator.
            ' Fractions are rounded, and the rounded text is what the totals add. For example,
            ' 1234.5 becomes 1,235, 1234567 becomes 1,234,567, and -1500 becomes -1,500. Zero
            ' shows as 0 because the last placeholder is 0. Values with more digits than the
            ' pattern still keep all their digits.
            J091.Text = String.Format("{0:###,###,###,##0}", CDec(J091.Text))
        End If


        ' Same steps as J091. J092 is the second of J098's seven addends. With J091 at 1,000, J092
        ' at 2,000 and the other five at 0, J098 shows 3,000.
        J092.Text = StrConv(J092.Text, VbStrConv.Narrow)
        ' Decimal.TryParse here uses the current culture and its default number style, which
        ' allows a sign, a decimal point, group separators and surrounding white space. Text with
        ' a currency symbol, such as ¥500, or with an exponent, such as 1E3, fails and is reset to
        ' 0.
        If Not Decimal.TryParse(J092.Text, Nothing) Then
            ' The typed text is lost at this point. The user sees 0 where the bad input was, and
            ' J098 is later computed with this addend as 0.
            J092.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J092
            End If
        Else
            ' Narrowing and then formatting means full-width input such as ３，０００ reaches this line
            ' as 3,000 and is stored back as 3,000. After the check the text box shows half-width
            ' digits.
            J092.Text = String.Format("{0:###,###,###,##0}", CDec(J092.Text))
        End If


        J094.Text = StrConv(J094.Text, VbStrConv.Narrow)
        ' Text too large for a Decimal also fails TryParse. An out-of-range amount is therefore
        ' treated like any other bad entry: reset to 0 and, if it is the first failure, chosen for
        ' focus.
        If Not Decimal.TryParse(J094.Text, Nothing) Then
            J094.Text = 0
            ' Trace with J091 blank and J094 holding abc. Both become 0, but this test is already
            ' False by the time J094 runs, so strErrOBJ stays J091 and focus goes to the earlier
            ' field.
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J094
            End If
        Else
            ' J094 is the third addend of J098. Because formatting happens before summing, the
            ' total adds rounded whole numbers. A value of 0.4 in J094 and 0.4 in J095 each become
            ' 0, so together they add nothing to J098.
            J094.Text = String.Format("{0:###,###,###,##0}", CDec(J094.Text))
        End If


        ' J095 is the fourth addend of J098. Its block runs after J094's, so if both fail, J094
        ' keeps the focus.
        J095.Text = StrConv(J095.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J095.Text, Nothing) Then
            J095.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J095
            End If
        Else
            J095.Text = String.Format("{0:###,###,###,##0}", CDec(J095.Text))
        End If


        ' J4061 sits between J095 and J096 as the fifth of J098's addends. In this row the order
        ' of the sum matches the order of the blocks.
        J4061.Text = StrConv(J4061.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4061.Text, Nothing) Then
            J4061.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J4061
            End If
        Else
            J4061.Text = String.Format("{0:###,###,###,##0}", CDec(J4061.Text))
        End If


        ' J096 is the sixth addend of J098.
        J096.Text = StrConv(J096.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J096.Text, Nothing) Then
            ' A failure still leaves the total meaningful. If J096 held abc and the other six
            ' addends summed to 4,000, J098 shows 4,000 while the method returns False.
            J096.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J096
            End If
        Else
            J096.Text = String.Format("{0:###,###,###,##0}", CDec(J096.Text))
        End If


        ' J4062 is the last addend of J098. Its block has to stay ahead of the totals, because
        ' Decimal.Parse on the raw text it held before this step, such as an empty string, would
        ' throw.
        J4062.Text = StrConv(J4062.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4062.Text, Nothing) Then
            J4062.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J4062
            End If
        Else
            J4062.Text = String.Format("{0:###,###,###,##0}", CDec(J4062.Text))
        End If


        ' J4063 follows the first row's fields but is not one of J098's addends, and no total
        ' below reads it. It still goes through the same check, so a bad value here can make the
        ' method return False.
        J4063.Text = StrConv(J4063.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4063.Text, Nothing) Then
            J4063.Text = 0
            If blnERR = False Then
                blnERR = True
                ' If J4063 is the first field to fail, focus goes here even when every J098 addend
                ' was valid.
                strErrOBJ = J4063
            End If
        Else
            J4063.Text = String.Format("{0:###,###,###,##0}", CDec(J4063.Text))
        End If


        ' J111 through J4072 form the second row, which is summed into J118 below. Every block
        ' repeats the same narrow, check, reset-or-format steps, so a change to one block's rules
        ' has to be made in all of them.
        J111.Text = StrConv(J111.Text, VbStrConv.Narrow)
        ' A failure here takes focus only when none of the eight fields checked above failed,
        ' because they all run earlier.
        If Not Decimal.TryParse(J111.Text, Nothing) Then
            J111.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J111
            End If
        Else
            ' Negative amounts are kept, not rejected. If J111 holds -1,500 and J112 holds 2,000
            ' with the rest at 0, J118 shows 500.
            J111.Text = String.Format("{0:###,###,###,##0}", CDec(J111.Text))
        End If


        J112.Text = StrConv(J112.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J112.Text, Nothing) Then
            J112.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J112
            End If
        Else
            J112.Text = String.Format("{0:###,###,###,##0}", CDec(J112.Text))
        End If


        J114.Text = StrConv(J114.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J114.Text, Nothing) Then
            J114.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J114
            End If
        Else
            J114.Text = String.Format("{0:###,###,###,##0}", CDec(J114.Text))
        End If


        J115.Text = StrConv(J115.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J115.Text, Nothing) Then
            J115.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J115
            End If
        Else
            J115.Text = String.Format("{0:###,###,###,##0}", CDec(J115.Text))
        End If


        ' J4071 is the fifth of J118's seven addends and sits between J115 and J116 in the sum.
        J4071.Text = StrConv(J4071.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4071.Text, Nothing) Then
            J4071.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J4071
            End If
        Else
            J4071.Text = String.Format("{0:###,###,###,##0}", CDec(J4071.Text))
        End If


        J116.Text = StrConv(J116.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J116.Text, Nothing) Then
            J116.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J116
            End If
        Else
            J116.Text = String.Format("{0:###,###,###,##0}", CDec(J116.Text))
        End If


        ' J4072 is the last addend of J118.
        J4072.Text = StrConv(J4072.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4072.Text, Nothing) Then
            J4072.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J4072
            End If
        Else
            J4072.Text = String.Format("{0:###,###,###,##0}", CDec(J4072.Text))
        End If


        ' J4073 is checked like the second row's fields but is not part of J118's sum or of any
        ' other total below.
        J4073.Text = StrConv(J4073.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4073.Text, Nothing) Then
            J4073.Text = 0
            If blnERR = False Then
                blnERR = True
                ' If J4073 fails first, focus lands here while J118 may still be a correct sum of
                ' its own seven fields.
                strErrOBJ = J4073
            End If
        Else
            J4073.Text = String.Format("{0:###,###,###,##0}", CDec(J4073.Text))
        End If


        ' J4081 through J4087 form the row summed into J4088. The total field itself is not
        ' checked here because it is overwritten below.
        J4081.Text = StrConv(J4081.Text, VbStrConv.Narrow)
        ' J4081 is the first addend of J4088. Each total below depends only on its own seven
        ' fields. No row reads another row's values or total.
        If Not Decimal.TryParse(J4081.Text, Nothing) Then
            J4081.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J4081
            End If
        Else
            ' Text already formatted by an earlier run, such as 12,345, comes through narrowing
            ' unchanged, passes TryParse and is formatted back to 12,345. Repeating the check
            ' leaves valid values as they are.
            J4081.Text = String.Format("{0:###,###,###,##0}", CDec(J4081.Text))
        End If


        J4082.Text = StrConv(J4082.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4082.Text, Nothing) Then
            J4082.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J4082
            End If
        Else
            J4082.Text = String.Format("{0:###,###,###,##0}", CDec(J4082.Text))
        End If


        J4083.Text = StrConv(J4083.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4083.Text, Nothing) Then
            J4083.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J4083
            End If
        Else
            J4083.Text = String.Format("{0:###,###,###,##0}", CDec(J4083.Text))
        End If


        ' J4084 is the fourth addend of J4088.
        J4084.Text = StrConv(J4084.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4084.Text, Nothing) Then
            J4084.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J4084
            End If
        Else
            J4084.Text = String.Format("{0:###,###,###,##0}", CDec(J4084.Text))
        End If


        J4085.Text = StrConv(J4085.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4085.Text, Nothing) Then
            J4085.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J4085
            End If
        Else
            J4085.Text = String.Format("{0:###,###,###,##0}", CDec(J4085.Text))
        End If


        J4086.Text = StrConv(J4086.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4086.Text, Nothing) Then
            J4086.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J4086
            End If
        Else
            J4086.Text = String.Format("{0:###,###,###,##0}", CDec(J4086.Text))
        End If


        ' J4087 is the last addend of J4088.
        J4087.Text = StrConv(J4087.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4087.Text, Nothing) Then
            J4087.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J4087
            End If
        Else
            J4087.Text = String.Format("{0:###,###,###,##0}", CDec(J4087.Text))
        End If


        ' J4091 through J4097 form the row summed into J4098.
        J4091.Text = StrConv(J4091.Text, VbStrConv.Narrow)
        ' J4091 is the first addend of J4098. That row follows the same seven-field pattern as
        ' J4081 to J4087.
        If Not Decimal.TryParse(J4091.Text, Nothing) Then
            J4091.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J4091
            End If
        Else
            ' Example: J4091 holding 999.6 is stored as 1,000, and J4098 then adds 1,000 for it,
            ' not 999.6.
            J4091.Text = String.Format("{0:###,###,###,##0}", CDec(J4091.Text))
        End If


        J4092.Text = StrConv(J4092.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4092.Text, Nothing) Then
            J4092.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J4092
            End If
        Else
            J4092.Text = String.Format("{0:###,###,###,##0}", CDec(J4092.Text))
        End If


        J4093.Text = StrConv(J4093.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4093.Text, Nothing) Then
            J4093.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J4093
            End If
        Else
            J4093.Text = String.Format("{0:###,###,###,##0}", CDec(J4093.Text))
        End If


        J4094.Text = StrConv(J4094.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4094.Text, Nothing) Then
            J4094.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J4094
            End If
        Else
            J4094.Text = String.Format("{0:###,###,###,##0}", CDec(J4094.Text))
        End If


        J4095.Text = StrConv(J4095.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4095.Text, Nothing) Then
            J4095.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J4095
            End If
        Else
            J4095.Text = String.Format("{0:###,###,###,##0}", CDec(J4095.Text))
        End If


        J4096.Text = StrConv(J4096.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4096.Text, Nothing) Then
            J4096.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J4096
            End If
        Else
            J4096.Text = String.Format("{0:###,###,###,##0}", CDec(J4096.Text))
        End If


        ' J4097 is the last addend of J4098.
        J4097.Text = StrConv(J4097.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4097.Text, Nothing) Then
            J4097.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J4097
            End If
        Else
            J4097.Text = String.Format("{0:###,###,###,##0}", CDec(J4097.Text))
        End If


        ' J674, J675, J676, J677, J4101, J678 and J4102 form the row summed into J679.
        J674.Text = StrConv(J674.Text, VbStrConv.Narrow)
        ' J674 is the first addend of J679. From this row on, the four-digit field in each row is
        ' the fifth addend and another four-digit field is the seventh.
        If Not Decimal.TryParse(J674.Text, Nothing) Then
            J674.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J674
            End If
        Else
            J674.Text = String.Format("{0:###,###,###,##0}", CDec(J674.Text))
        End If


        J675.Text = StrConv(J675.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J675.Text, Nothing) Then
            J675.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J675
            End If
        Else
            J675.Text = String.Format("{0:###,###,###,##0}", CDec(J675.Text))
        End If


        J676.Text = StrConv(J676.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J676.Text, Nothing) Then
            J676.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J676
            End If
        Else
            J676.Text = String.Format("{0:###,###,###,##0}", CDec(J676.Text))
        End If


        J677.Text = StrConv(J677.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J677.Text, Nothing) Then
            J677.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J677
            End If
        Else
            J677.Text = String.Format("{0:###,###,###,##0}", CDec(J677.Text))
        End If


        ' J4101 is the fifth addend of J679 and sits between J677 and J678 both here and in the
        ' sum.
        J4101.Text = StrConv(J4101.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4101.Text, Nothing) Then
            J4101.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J4101
            End If
        Else
            J4101.Text = String.Format("{0:###,###,###,##0}", CDec(J4101.Text))
        End If


        J678.Text = StrConv(J678.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J678.Text, Nothing) Then
            J678.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J678
            End If
        Else
            J678.Text = String.Format("{0:###,###,###,##0}", CDec(J678.Text))
        End If


        ' J4102 is the last addend of J679.
        J4102.Text = StrConv(J4102.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4102.Text, Nothing) Then
            J4102.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J4102
            End If
        Else
            J4102.Text = String.Format("{0:###,###,###,##0}", CDec(J4102.Text))
        End If


        ' J694, J695, J696, J697, J4111, J698 and J4112 form the row summed into J699.
        J694.Text = StrConv(J694.Text, VbStrConv.Narrow)
        ' J694 is the first addend of J699.
        If Not Decimal.TryParse(J694.Text, Nothing) Then
            J694.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J694
            End If
        Else
            J694.Text = String.Format("{0:###,###,###,##0}", CDec(J694.Text))
        End If


        J695.Text = StrConv(J695.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J695.Text, Nothing) Then
            J695.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J695
            End If
        Else
            J695.Text = String.Format("{0:###,###,###,##0}", CDec(J695.Text))
        End If


        J696.Text = StrConv(J696.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J696.Text, Nothing) Then
            J696.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J696
            End If
        Else
            J696.Text = String.Format("{0:###,###,###,##0}", CDec(J696.Text))
        End If


        J697.Text = StrConv(J697.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J697.Text, Nothing) Then
            J697.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J697
            End If
        Else
            J697.Text = String.Format("{0:###,###,###,##0}", CDec(J697.Text))
        End If


        ' J4111 is the fifth addend of J699.
        J4111.Text = StrConv(J4111.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4111.Text, Nothing) Then
            J4111.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J4111
            End If
        Else
            J4111.Text = String.Format("{0:###,###,###,##0}", CDec(J4111.Text))
        End If


        J698.Text = StrConv(J698.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J698.Text, Nothing) Then
            J698.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J698
            End If
        Else
            J698.Text = String.Format("{0:###,###,###,##0}", CDec(J698.Text))
        End If


        ' J4112 is the last addend of J699.
        J4112.Text = StrConv(J4112.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4112.Text, Nothing) Then
            J4112.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J4112
            End If
        Else
            J4112.Text = String.Format("{0:###,###,###,##0}", CDec(J4112.Text))
        End If


        ' J704, J705, J706, J707, J4121, J708 and J4122 form the row summed into J709.
        J704.Text = StrConv(J704.Text, VbStrConv.Narrow)
        ' J704 is the first addend of J709.
        If Not Decimal.TryParse(J704.Text, Nothing) Then
            J704.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J704
            End If
        Else
            J704.Text = String.Format("{0:###,###,###,##0}", CDec(J704.Text))
        End If


        J705.Text = StrConv(J705.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J705.Text, Nothing) Then
            J705.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J705
            End If
        Else
            J705.Text = String.Format("{0:###,###,###,##0}", CDec(J705.Text))
        End If


        J706.Text = StrConv(J706.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J706.Text, Nothing) Then
            J706.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J706
            End If
        Else
            J706.Text = String.Format("{0:###,###,###,##0}", CDec(J706.Text))
        End If


        J707.Text = StrConv(J707.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J707.Text, Nothing) Then
            J707.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J707
            End If
        Else
            J707.Text = String.Format("{0:###,###,###,##0}", CDec(J707.Text))
        End If


        ' J4121 is the fifth addend of J709.
        J4121.Text = StrConv(J4121.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4121.Text, Nothing) Then
            J4121.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J4121
            End If
        Else
            J4121.Text = String.Format("{0:###,###,###,##0}", CDec(J4121.Text))
        End If


        J708.Text = StrConv(J708.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J708.Text, Nothing) Then
            J708.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J708
            End If
        Else
            J708.Text = String.Format("{0:###,###,###,##0}", CDec(J708.Text))
        End If


        ' J4122 is the last addend of J709.
        J4122.Text = StrConv(J4122.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4122.Text, Nothing) Then
            J4122.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J4122
            End If
        Else
            J4122.Text = String.Format("{0:###,###,###,##0}", CDec(J4122.Text))
        End If


        ' J724, J725, J726, J727, J4131, J728 and J4132 form the row summed into J729.
        J724.Text = StrConv(J724.Text, VbStrConv.Narrow)
        ' J724 is the first addend of J729.
        If Not Decimal.TryParse(J724.Text, Nothing) Then
            J724.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J724
            End If
        Else
            J724.Text = String.Format("{0:###,###,###,##0}", CDec(J724.Text))
        End If


        J725.Text = StrConv(J725.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J725.Text, Nothing) Then
            J725.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J725
            End If
        Else
            J725.Text = String.Format("{0:###,###,###,##0}", CDec(J725.Text))
        End If


        J726.Text = StrConv(J726.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J726.Text, Nothing) Then
            J726.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J726
            End If
        Else
            J726.Text = String.Format("{0:###,###,###,##0}", CDec(J726.Text))
        End If


        J727.Text = StrConv(J727.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J727.Text, Nothing) Then
            J727.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J727
            End If
        Else
            J727.Text = String.Format("{0:###,###,###,##0}", CDec(J727.Text))
        End If


        ' J4131 is the fifth addend of J729.
        J4131.Text = StrConv(J4131.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4131.Text, Nothing) Then
            J4131.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J4131
            End If
        Else
            J4131.Text = String.Format("{0:###,###,###,##0}", CDec(J4131.Text))
        End If


        J728.Text = StrConv(J728.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J728.Text, Nothing) Then
            J728.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J728
            End If
        Else
            J728.Text = String.Format("{0:###,###,###,##0}", CDec(J728.Text))
        End If


        J4132.Text = StrConv(J4132.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4132.Text, Nothing) Then
            J4132.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J4132
            End If
        Else
            J4132.Text = String.Format("{0:###,###,###,##0}", CDec(J4132.Text))
        End If


        ' J734, J735, J736, J737, J4141, J738 and J4142 form the row summed into J739.
        J734.Text = StrConv(J734.Text, VbStrConv.Narrow)
        ' J734 is the first addend of J739.
        If Not Decimal.TryParse(J734.Text, Nothing) Then
            J734.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J734
            End If
        Else
            J734.Text = String.Format("{0:###,###,###,##0}", CDec(J734.Text))
        End If


        J735.Text = StrConv(J735.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J735.Text, Nothing) Then
            J735.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J735
            End If
        Else
            J735.Text = String.Format("{0:###,###,###,##0}", CDec(J735.Text))
        End If


        J736.Text = StrConv(J736.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J736.Text, Nothing) Then
            J736.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J736
            End If
        Else
            J736.Text = String.Format("{0:###,###,###,##0}", CDec(J736.Text))
        End If


        J737.Text = StrConv(J737.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J737.Text, Nothing) Then
            J737.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J737
            End If
        Else
            J737.Text = String.Format("{0:###,###,###,##0}", CDec(J737.Text))
        End If


        ' J4141 is the fifth addend of J739.
        J4141.Text = StrConv(J4141.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4141.Text, Nothing) Then
            J4141.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J4141
            End If
        Else
            J4141.Text = String.Format("{0:###,###,###,##0}", CDec(J4141.Text))
        End If


        J738.Text = StrConv(J738.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J738.Text, Nothing) Then
            J738.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J738
            End If
        Else
            J738.Text = String.Format("{0:###,###,###,##0}", CDec(J738.Text))
        End If


        J4142.Text = StrConv(J4142.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4142.Text, Nothing) Then
            J4142.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J4142
            End If
        Else
            J4142.Text = String.Format("{0:###,###,###,##0}", CDec(J4142.Text))
        End If


        ' J754, J755, J756, J757, J4151, J758 and J4152 form the row summed into J759.
        J754.Text = StrConv(J754.Text, VbStrConv.Narrow)
        ' J754 is the first addend of J759.
        If Not Decimal.TryParse(J754.Text, Nothing) Then
            J754.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J754
            End If
        Else
            J754.Text = String.Format("{0:###,###,###,##0}", CDec(J754.Text))
        End If


        J755.Text = StrConv(J755.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J755.Text, Nothing) Then
            J755.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J755
            End If
        Else
            J755.Text = String.Format("{0:###,###,###,##0}", CDec(J755.Text))
        End If


        J756.Text = StrConv(J756.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J756.Text, Nothing) Then
            J756.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J756
            End If
        Else
            J756.Text = String.Format("{0:###,###,###,##0}", CDec(J756.Text))
        End If


        J757.Text = StrConv(J757.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J757.Text, Nothing) Then
            J757.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J757
            End If
        Else
            J757.Text = String.Format("{0:###,###,###,##0}", CDec(J757.Text))
        End If


        ' J4151 is the fifth addend of J759.
        J4151.Text = StrConv(J4151.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4151.Text, Nothing) Then
            J4151.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J4151
            End If
        Else
            J4151.Text = String.Format("{0:###,###,###,##0}", CDec(J4151.Text))
        End If


        J758.Text = StrConv(J758.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J758.Text, Nothing) Then
            J758.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J758
            End If
        Else
            J758.Text = String.Format("{0:###,###,###,##0}", CDec(J758.Text))
        End If


        ' J4152 is the last field that any total reads. After this block only J4161 and J4171
        ' remain.
        J4152.Text = StrConv(J4152.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4152.Text, Nothing) Then
            J4152.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J4152
            End If
        Else
            J4152.Text = String.Format("{0:###,###,###,##0}", CDec(J4152.Text))
        End If


        ' J4161 and J4171 are checked and formatted like the others but feed none of the totals
        ' computed below. An error in either one can still block the result and take focus.
        J4161.Text = StrConv(J4161.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4161.Text, Nothing) Then
            ' Like every other reset, the Integer 0 becomes the text 0. Formatting does not run on
            ' this branch.
            J4161.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J4161
            End If
        Else
            J4161.Text = String.Format("{0:###,###,###,##0}", CDec(J4161.Text))
        End If


        ' J4171 is the last field checked. Its failure can take focus only when all 73 fields
        ' before it passed.
        J4171.Text = StrConv(J4171.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4171.Text, Nothing) Then
            J4171.Text = 0
            If blnERR = False Then
                blnERR = True
                strErrOBJ = J4171
            End If
        Else
            ' This is the last field rewritten before the totals. Formatting here and
            ' Decimal.Parse in the totals both use the current culture, so a group separator
            ' written by this pattern is read back as a separator rather than rejected.
            J4171.Text = String.Format("{0:###,###,###,##0}", CDec(J4171.Text))
        End If


        'J098
        J098.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J091.Text) + Decimal.Parse(J092.Text) + _
                                                         Decimal.Parse(J094.Text) + Decimal.Parse(J095.Text) + _
                                                         Decimal.Parse(J4061.Text) + Decimal.Parse(J096.Text) + Decimal.Parse(J4062.Text))

        'J118
        J118.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J111.Text) + Decimal.Parse(J112.Text) + _
                                                         Decimal.Parse(J114.Text) + Decimal.Parse(J115.Text) + _
                                                         Decimal.Parse(J4071.Text) + Decimal.Parse(J116.Text) + Decimal.Parse(J4072.Text))

        'J4088
        J4088.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J4081.Text) + Decimal.Parse(J4082.Text) + _
                                                         Decimal.Parse(J4083.Text) + Decimal.Parse(J4084.Text) + _
                                                         Decimal.Parse(J4085.Text) + Decimal.Parse(J4086.Text) + Decimal.Parse(J4087.Text))


        'J4098
        J4098.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J4091.Text) + Decimal.Parse(J4092.Text) + _
                                                         Decimal.Parse(J4093.Text) + Decimal.Parse(J4094.Text) + _
                                                         Decimal.Parse(J4095.Text) + Decimal.Parse(J4096.Text) + Decimal.Parse(J4097.Text))

        'J679
        J679.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J674.Text) + Decimal.Parse(J675.Text) + _
                                                         Decimal.Parse(J676.Text) + Decimal.Parse(J677.Text) + _
                                                         Decimal.Parse(J4101.Text) + Decimal.Parse(J678.Text) + Decimal.Parse(J4102.Text))

        'J699
        J699.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J694.Text) + Decimal.Parse(J695.Text) + _
                                                         Decimal.Parse(J696.Text) + Decimal.Parse(J697.Text) + _
                                                         Decimal.Parse(J4111.Text) + Decimal.Parse(J698.Text) + Decimal.Parse(J4112.Text))

        'J709
        J709.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J704.Text) + Decimal.Parse(J705.Text) + _
                                                         Decimal.Parse(J706.Text) + Decimal.Parse(J707.Text) + _
                                                         Decimal.Parse(J4121.Text) + Decimal.Parse(J708.Text) + Decimal.Parse(J4122.Text))

        'J729
        J729.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J724.Text) + Decimal.Parse(J725.Text) + _
                                                         Decimal.Parse(J726.Text) + Decimal.Parse(J727.Text) + _
                                                         Decimal.Parse(J4131.Text) + Decimal.Parse(J728.Text) + Decimal.Parse(J4132.Text))

        'J739
        J739.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J734.Text) + Decimal.Parse(J735.Text) + _
                                                         Decimal.Parse(J736.Text) + Decimal.Parse(J737.Text) + _
                                                         Decimal.Parse(J4141.Text) + Decimal.Parse(J738.Text) + Decimal.Parse(J4142.Text))

        'J759
        J759.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J754.Text) + Decimal.Parse(J755.Text) + _
                                                         Decimal.Parse(J756.Text) + Decimal.Parse(J757.Text) + _
                                                         Decimal.Parse(J4151.Text) + Decimal.Parse(J758.Text) + Decimal.Parse(J4152.Text))


        ' The totals above are refreshed even when a field failed, with each failed field counted
        ' as 0. The page therefore shows totals that match the reset values. Every field parses by
        ' then, because each holds either its formatted value or "0". Each total is formatted with
        ' the same pattern as its inputs, so a sum such as 1,000 + 2,500 shows as 3,500.
        If blnERR = True Then
            ' One message is shown however many fields failed. Only the first failing field is
            ' singled out, through focus.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' strErrOBJ is set in the same step that first sets blnERR, so it is never Nothing
            ' here.
            strErrOBJ.Focus()
            ' The result is returned by assigning to the function name. False means at least one
            ' field was reset to 0.
            Gamen_Check = False
        Else
            ' Every checked field held a number. The fields have still been reformatted and the
            ' totals refreshed, so the text now on the page is the normalized form.
            Gamen_Check = True
        End If

    End Function

End Class
