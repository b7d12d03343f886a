' Normalizes the amount text boxes of this page's grid and reports whether each of them held a
' number. The single function walks 162 controls in a fixed order, rows 01 to 18 with five fields
' each and rows 19 to 36 with four. Each control gets the same treatment: full-width characters
' are narrowed, the text is tested as a decimal, and the control is rewritten either as a grouped
' whole number or as 0. Two locals, a failure flag and the first failing control, are shared by
' every step and are the only state carried from one field to the next. Only after the whole walk
' does the function show one message, move the focus and return False; otherwise it returns True.
Imports System.Data.SqlClient
Imports System.IO.Compression
Imports System.Web.UI.WebControls

Partial Public Class J070411F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Normalizes and checks every amount field of the grid in one pass. Each field is
    ''' rewritten in place, whether or not the whole check fails. The page therefore shows the
    ''' cleaned values together with the message.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        ' The function name holds the return value. A run with no invalid field falls through
        ' the final If and returns True, and the error branch at the end is the only place
        ' that returns False.
        Gamen_Check = True

        ' Set on the first invalid field and never reset afterwards, so it stays True once any
        ' field has failed.
        Dim erro As Boolean = False

        ' Stays Nothing until erro turns True, and both are assigned together in the same
        ' branch. That guarantees erroBox is not Nothing when the closing Focus call runs.
        Dim erroBox As TextBox = Nothing

        ' Full-width input is narrowed first so that the numeric test and Decimal.Parse both
        ' see ASCII digits; Decimal.Parse does not accept full-width digits, so this step has
        ' to stay ahead of the parse. For example, a full-width "１２３" becomes "123".
        J001101.Text = StrConv(J001101.Text, VbStrConv.Narrow, 0)
        ' A blank field is not numeric, so an empty entry counts as invalid and is reset to 0
        ' like any other bad input.
        If Decimal.TryParse(J001101.Text, Nothing) = True Then
            ' Formats with the current culture's group separator, no decimal places and at
            ' least one digit. For example, 1234567 becomes "1,234,567", -1500 becomes
            ' "-1,500", 0 stays "0", and 1234.6 shows as "1,235". Decimal.Parse accepts group
            ' separators, so a field already formatted by an earlier call passes again
            ' unchanged.
            J001101.Text = String.Format("{0:###,###,###,##0}", CDec(J001101.Text))
        Else
            ' The integer 0 becomes the text "0", which passes this same check on the next
            ' call, so a reset field does not keep failing.
            J001101.Text = 0
            ' Only the first invalid field in block order is remembered. Later invalid fields
            ' are still reset to 0, but they do not receive the focus.
            If erro = False Then
                ' Setting the flag inside this guard closes the guard for every later block. From
                ' here on, the Else branches only reset text and no longer touch erroBox.
                erro = True
                ' Block order decides which field gets the focus: rows 01 to 36, and within a
                ' row the 11, 12, 14, 15 and 16 fields. Inserting or moving a block changes
                ' which field is focused.
                erroBox = J001101
            End If
        End If

        ' Mixed input is narrowed character by character, so "1２3" becomes "123" before the test.
        ' Only the full-width characters change, and ASCII characters pass through as typed.
        J001201.Text = StrConv(J001201.Text, VbStrConv.Narrow, 0)
        ' Decimal.TryParse with no styles argument uses the number style and the current culture.
        ' Leading and trailing blanks and a sign at either end are therefore accepted. For
        ' example, " 42 " passes and is rewritten as "42".
        If Decimal.TryParse(J001201.Text, Nothing) = True Then
            ' Leading zeros drop out in the rewrite: "007" parses to 7 and is shown as "7".
            J001201.Text = String.Format("{0:###,###,###,##0}", CDec(J001201.Text))
        Else
            J001201.Text = 0
            If erro = False Then
                erro = True
                ' This is reached only if J001101 passed. With J001101 valid and J001201 as the
                ' first failure, the focus lands on this field.
                erroBox = J001201
            End If
        End If

        ' Full-width digits with a full-width comma, such as "１，２００", narrow to "1,200". The test
        ' below accepts that because the number style allows group separators.
        J001401.Text = StrConv(J001401.Text, VbStrConv.Narrow, 0)
        ' A trailing sign passes too. "250-" parses as -250, and the format step then writes it
        ' with a leading sign as "-250".
        If Decimal.TryParse(J001401.Text, Nothing) = True Then
            ' The format rounds fractions rather than cutting them off, with halves going away
            ' from zero. So 12.5 becomes "13", 0.4 becomes "0" and -0.5 becomes "-1".
            J001401.Text = String.Format("{0:###,###,###,##0}", CDec(J001401.Text))
        Else
            ' Any text the test rejected is overwritten here, so the typed value is gone from the
            ' page by the time the message appears. For example, "12a" turns into "0".
            J001401.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001401
            End If
        End If

        ' Parentheses and currency symbols are outside the default number style. "(300)" and
        ' "$500" therefore fail the test below, and the field is reset to 0.
        J001501.Text = StrConv(J001501.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001501.Text, Nothing) = True Then
            ' The grouping in the pattern repeats past the placeholders written in it. So
            ' 9876543210 becomes "9,876,543,210", and even longer values keep a separator every
            ' three digits.
            J001501.Text = String.Format("{0:###,###,###,##0}", CDec(J001501.Text))
        Else
            J001501.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001501
            End If
        End If

        ' This is the first 16-series field. That column is checked only in rows 01 to 18, where
        ' it is the last block of each row and so the last in that row to compete for the focus.
        J001601.Text = StrConv(J001601.Text, VbStrConv.Narrow, 0)
        ' Exponent notation is not part of the number style, so "1E3" fails here and becomes 0
        ' instead of 1000.
        If Decimal.TryParse(J001601.Text, Nothing) = True Then
            J001601.Text = String.Format("{0:###,###,###,##0}", CDec(J001601.Text))
        Else
            J001601.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001601
            End If
        End If

        ' The second row starts here and repeats the same column order as the first. Every
        ' block keeps the same sequence: narrow, test, then either format or reset to 0 and
        ' record the first failure.
        J001102.Text = StrConv(J001102.Text, VbStrConv.Narrow, 0)
        ' The number style does not check where group separators sit among the digits. "12,34"
        ' therefore passes as 1234 and is rewritten as "1,234".
        If Decimal.TryParse(J001102.Text, Nothing) = True Then
            ' Rounding changes the field's own text, not just how it looks. "1,234.9" is stored
            ' back as "1,235", so the fraction is gone from the control after this call.
            J001102.Text = String.Format("{0:###,###,###,##0}", CDec(J001102.Text))
        Else
            ' A lone sign or a lone decimal point, such as "-" or ".", carries no digits and fails
            ' the test, so it ends up as "0" here.
            J001102.Text = 0
            If erro = False Then
                erro = True
                ' If every field of the first row is valid, this is the first field in the second
                ' row that can claim the focus.
                erroBox = J001102
            End If
        End If

        J001202.Text = StrConv(J001202.Text, VbStrConv.Narrow, 0)
        ' Values beyond the Decimal range make the test fail instead of overflowing. A 30-digit
        ' entry is larger than Decimal.MaxValue, so TryParse returns False and the field is reset
        ' to 0.
        If Decimal.TryParse(J001202.Text, Nothing) = True Then
            ' A leading plus sign is accepted and then dropped by the format: "+15" becomes "15".
            J001202.Text = String.Format("{0:###,###,###,##0}", CDec(J001202.Text))
        Else
            J001202.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001202
            End If
        End If

        ' The test and the format both use the current culture, so the separators they accept and
        ' the separators they write agree. A field rewritten here passes again unchanged on the
        ' next call under the same culture.
        J001402.Text = StrConv(J001402.Text, VbStrConv.Narrow, 0)
        ' The number style rejects two signs, as in "--5", so the field is reset rather than read
        ' as 5.
        If Decimal.TryParse(J001402.Text, Nothing) = True Then
            J001402.Text = String.Format("{0:###,###,###,##0}", CDec(J001402.Text))
        Else
            J001402.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001402
            End If
        End If

        ' Each block reads and writes only its own control, and no total or cross-field rule is
        ' computed. Reordering blocks therefore leaves every rewritten text the same and changes
        ' only which failing field receives the focus.
        J001502.Text = StrConv(J001502.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001502.Text, Nothing) = True Then
            J001502.Text = String.Format("{0:###,###,###,##0}", CDec(J001502.Text))
        Else
            J001502.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001502
            End If
        End If

        ' Suppose every field before this one is valid and both J001602 and J001103 fail. J001602
        ' is checked first and therefore receives the focus.
        J001602.Text = StrConv(J001602.Text, VbStrConv.Narrow, 0)
        ' Very small fractions pass the test and round to nothing: "0.000001" is accepted and
        ' shown as "0", so it does not count as an error.
        If Decimal.TryParse(J001602.Text, Nothing) = True Then
            J001602.Text = String.Format("{0:###,###,###,##0}", CDec(J001602.Text))
        Else
            J001602.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001602
            End If
        End If

        ' The third row starts here with the same five-field order as the first two. Rows 03 to 18
        ' all repeat that order.
        J001103.Text = StrConv(J001103.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001103.Text, Nothing) = True Then
            ' Half fractions round away from zero, so "1,000,000.5" is rewritten as "1,000,001".
            J001103.Text = String.Format("{0:###,###,###,##0}", CDec(J001103.Text))
        Else
            ' A field containing only blanks, such as "   ", fails the test just as an empty one
            ' does and is reset here.
            J001103.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001103
            End If
        End If

        J001203.Text = StrConv(J001203.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001203.Text, Nothing) = True Then
            J001203.Text = String.Format("{0:###,###,###,##0}", CDec(J001203.Text))
        Else
            J001203.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001203
            End If
        End If

        ' No range is enforced. Negative values and zero pass like any other number, and only text
        ' that does not parse is treated as an error.
        J001403.Text = StrConv(J001403.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001403.Text, Nothing) = True Then
            J001403.Text = String.Format("{0:###,###,###,##0}", CDec(J001403.Text))
        Else
            J001403.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001403
            End If
        End If

        J001503.Text = StrConv(J001503.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001503.Text, Nothing) = True Then
            J001503.Text = String.Format("{0:###,###,###,##0}", CDec(J001503.Text))
        Else
            J001503.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001503
            End If
        End If

        ' A valid field is rewritten even when the call fails overall. A "1000" typed here comes
        ' back as "1,000" next to the message that some other field failed.
        J001603.Text = StrConv(J001603.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001603.Text, Nothing) = True Then
            J001603.Text = String.Format("{0:###,###,###,##0}", CDec(J001603.Text))
        Else
            J001603.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001603
            End If
        End If

        ' Row 04 starts here, after 15 fields. If J001104 and J001604 are the only failures,
        ' J001104 gets the focus because it comes earlier in the row.
        J001104.Text = StrConv(J001104.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001104.Text, Nothing) = True Then
            J001104.Text = String.Format("{0:###,###,###,##0}", CDec(J001104.Text))
        Else
            J001104.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001104
            End If
        End If

        J001204.Text = StrConv(J001204.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001204.Text, Nothing) = True Then
            J001204.Text = String.Format("{0:###,###,###,##0}", CDec(J001204.Text))
        Else
            J001204.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001204
            End If
        End If

        ' Each block repeats the same three calls on its own control. A new field has to copy the
        ' narrow, test, format and reset steps as well as the guarded assignment, or it will take
        ' part in normalizing but never receive the focus.
        J001404.Text = StrConv(J001404.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001404.Text, Nothing) = True Then
            J001404.Text = String.Format("{0:###,###,###,##0}", CDec(J001404.Text))
        Else
            J001404.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001404
            End If
        End If

        J001504.Text = StrConv(J001504.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001504.Text, Nothing) = True Then
            J001504.Text = String.Format("{0:###,###,###,##0}", CDec(J001504.Text))
        Else
            J001504.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001504
            End If
        End If

        J001604.Text = StrConv(J001604.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001604.Text, Nothing) = True Then
            J001604.Text = String.Format("{0:###,###,###,##0}", CDec(J001604.Text))
        Else
            J001604.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001604
            End If
        End If

        ' Row 05 starts here, after 20 fields. An invalid J001605 is still reset when an earlier
        ' field such as J001104 has already failed, but the focus stays with J001104.
        J001105.Text = StrConv(J001105.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001105.Text, Nothing) = True Then
            J001105.Text = String.Format("{0:###,###,###,##0}", CDec(J001105.Text))
        Else
            J001105.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001105
            End If
        End If

        J001205.Text = StrConv(J001205.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001205.Text, Nothing) = True Then
            J001205.Text = String.Format("{0:###,###,###,##0}", CDec(J001205.Text))
        Else
            J001205.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001205
            End If
        End If

        ' A value that is valid but badly grouped, such as "1,2,3,4", passes because separator
        ' positions are not checked. It is rewritten with standard grouping as "1,234".
        J001405.Text = StrConv(J001405.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001405.Text, Nothing) = True Then
            J001405.Text = String.Format("{0:###,###,###,##0}", CDec(J001405.Text))
        Else
            J001405.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001405
            End If
        End If

        J001505.Text = StrConv(J001505.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001505.Text, Nothing) = True Then
            J001505.Text = String.Format("{0:###,###,###,##0}", CDec(J001505.Text))
        Else
            J001505.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001505
            End If
        End If

        J001605.Text = StrConv(J001605.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001605.Text, Nothing) = True Then
            J001605.Text = String.Format("{0:###,###,###,##0}", CDec(J001605.Text))
        Else
            J001605.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001605
            End If
        End If

        ' Row 06 starts here, after 25 fields. With J001406 as the only invalid entry in the whole
        ' grid, it receives the focus and holds "0" when the page is shown.
        J001106.Text = StrConv(J001106.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001106.Text, Nothing) = True Then
            J001106.Text = String.Format("{0:###,###,###,##0}", CDec(J001106.Text))
        Else
            J001106.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001106
            End If
        End If

        J001206.Text = StrConv(J001206.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001206.Text, Nothing) = True Then
            J001206.Text = String.Format("{0:###,###,###,##0}", CDec(J001206.Text))
        Else
            J001206.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001206
            End If
        End If

        ' Leading zeros after a sign are also dropped: "-0012" is rewritten as "-12".
        J001406.Text = StrConv(J001406.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001406.Text, Nothing) = True Then
            J001406.Text = String.Format("{0:###,###,###,##0}", CDec(J001406.Text))
        Else
            J001406.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001406
            End If
        End If

        J001506.Text = StrConv(J001506.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001506.Text, Nothing) = True Then
            J001506.Text = String.Format("{0:###,###,###,##0}", CDec(J001506.Text))
        Else
            J001506.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001506
            End If
        End If

        J001606.Text = StrConv(J001606.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001606.Text, Nothing) = True Then
            J001606.Text = String.Format("{0:###,###,###,##0}", CDec(J001606.Text))
        Else
            J001606.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001606
            End If
        End If

        ' Row 07 starts here, after 30 fields. If J001207 and J001107 both fail, J001107 is tested
        ' first and takes the focus even though J001207 appears with the same row number.
        J001107.Text = StrConv(J001107.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001107.Text, Nothing) = True Then
            J001107.Text = String.Format("{0:###,###,###,##0}", CDec(J001107.Text))
        Else
            J001107.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001107
            End If
        End If

        J001207.Text = StrConv(J001207.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001207.Text, Nothing) = True Then
            J001207.Text = String.Format("{0:###,###,###,##0}", CDec(J001207.Text))
        Else
            J001207.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001207
            End If
        End If

        ' Digits narrowed from full width follow the same rules as typed ASCII. "１２．５" becomes
        ' "12.5" and is then rewritten as "13" by the rounding format.
        J001407.Text = StrConv(J001407.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001407.Text, Nothing) = True Then
            J001407.Text = String.Format("{0:###,###,###,##0}", CDec(J001407.Text))
        Else
            J001407.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001407
            End If
        End If

        J001507.Text = StrConv(J001507.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001507.Text, Nothing) = True Then
            J001507.Text = String.Format("{0:###,###,###,##0}", CDec(J001507.Text))
        Else
            J001507.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001507
            End If
        End If

        J001607.Text = StrConv(J001607.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001607.Text, Nothing) = True Then
            J001607.Text = String.Format("{0:###,###,###,##0}", CDec(J001607.Text))
        Else
            J001607.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001607
            End If
        End If

        ' Row 08 starts here, after 35 fields. A failure in J001508 takes the focus only if none
        ' of the 38 fields checked before it has failed.
        J001108.Text = StrConv(J001108.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001108.Text, Nothing) = True Then
            J001108.Text = String.Format("{0:###,###,###,##0}", CDec(J001108.Text))
        Else
            J001108.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001108
            End If
        End If

        J001208.Text = StrConv(J001208.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001208.Text, Nothing) = True Then
            J001208.Text = String.Format("{0:###,###,###,##0}", CDec(J001208.Text))
        Else
            J001208.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001208
            End If
        End If

        ' The test and the conversion read the same text, so a value accepted here converts
        ' without error in the format step. For example, " -3,000 " passes and becomes "-3,000".
        J001408.Text = StrConv(J001408.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001408.Text, Nothing) = True Then
            J001408.Text = String.Format("{0:###,###,###,##0}", CDec(J001408.Text))
        Else
            J001408.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001408
            End If
        End If

        J001508.Text = StrConv(J001508.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001508.Text, Nothing) = True Then
            J001508.Text = String.Format("{0:###,###,###,##0}", CDec(J001508.Text))
        Else
            J001508.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001508
            End If
        End If

        J001608.Text = StrConv(J001608.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001608.Text, Nothing) = True Then
            J001608.Text = String.Format("{0:###,###,###,##0}", CDec(J001608.Text))
        Else
            J001608.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001608
            End If
        End If

        ' Row 09 starts here, after 40 fields. If J001609 is invalid and J001110 is invalid as
        ' well, J001609 keeps the focus because it closes row 09 before row 10 begins.
        J001109.Text = StrConv(J001109.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001109.Text, Nothing) = True Then
            J001109.Text = String.Format("{0:###,###,###,##0}", CDec(J001109.Text))
        Else
            J001109.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001109
            End If
        End If

        J001209.Text = StrConv(J001209.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001209.Text, Nothing) = True Then
            J001209.Text = String.Format("{0:###,###,###,##0}", CDec(J001209.Text))
        Else
            J001209.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001209
            End If
        End If

        ' A text holding two decimal points, such as "1.2.3", is not a number under the style
        ' used. It fails the test and becomes "0".
        J001409.Text = StrConv(J001409.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001409.Text, Nothing) = True Then
            J001409.Text = String.Format("{0:###,###,###,##0}", CDec(J001409.Text))
        Else
            J001409.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001409
            End If
        End If

        J001509.Text = StrConv(J001509.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001509.Text, Nothing) = True Then
            J001509.Text = String.Format("{0:###,###,###,##0}", CDec(J001509.Text))
        Else
            J001509.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001509
            End If
        End If

        J001609.Text = StrConv(J001609.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001609.Text, Nothing) = True Then
            J001609.Text = String.Format("{0:###,###,###,##0}", CDec(J001609.Text))
        Else
            J001609.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001609
            End If
        End If

        ' Row 10 starts here, after 45 fields. Fields typed with a group separator in full width,
        ' such as "５，０００", narrow to "5,000" and pass unchanged.
        J001110.Text = StrConv(J001110.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001110.Text, Nothing) = True Then
            J001110.Text = String.Format("{0:###,###,###,##0}", CDec(J001110.Text))
        Else
            J001110.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001110
            End If
        End If

        J001210.Text = StrConv(J001210.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001210.Text, Nothing) = True Then
            J001210.Text = String.Format("{0:###,###,###,##0}", CDec(J001210.Text))
        Else
            J001210.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001210
            End If
        End If

        ' A number followed by letters, such as "100yen", fails as a whole rather than being read
        ' as 100. The field is reset to 0.
        J001410.Text = StrConv(J001410.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001410.Text, Nothing) = True Then
            J001410.Text = String.Format("{0:###,###,###,##0}", CDec(J001410.Text))
        Else
            J001410.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001410
            End If
        End If

        J001510.Text = StrConv(J001510.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001510.Text, Nothing) = True Then
            J001510.Text = String.Format("{0:###,###,###,##0}", CDec(J001510.Text))
        Else
            J001510.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001510
            End If
        End If

        J001610.Text = StrConv(J001610.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001610.Text, Nothing) = True Then
            J001610.Text = String.Format("{0:###,###,###,##0}", CDec(J001610.Text))
        Else
            J001610.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001610
            End If
        End If

        ' Row 11 starts here, after 50 fields. If the only invalid entries are J001511 and
        ' J001211, J001211 takes the focus because within a row the 12 field is checked before the
        ' 15 field.
        J001111.Text = StrConv(J001111.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001111.Text, Nothing) = True Then
            J001111.Text = String.Format("{0:###,###,###,##0}", CDec(J001111.Text))
        Else
            J001111.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001111
            End If
        End If

        J001211.Text = StrConv(J001211.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001211.Text, Nothing) = True Then
            J001211.Text = String.Format("{0:###,###,###,##0}", CDec(J001211.Text))
        Else
            J001211.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001211
            End If
        End If

        ' An entry like "3.14159" passes and is rounded to "3". Only whole amounts survive the
        ' rewrite, whatever precision was typed.
        J001411.Text = StrConv(J001411.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001411.Text, Nothing) = True Then
            J001411.Text = String.Format("{0:###,###,###,##0}", CDec(J001411.Text))
        Else
            J001411.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001411
            End If
        End If

        J001511.Text = StrConv(J001511.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001511.Text, Nothing) = True Then
            J001511.Text = String.Format("{0:###,###,###,##0}", CDec(J001511.Text))
        Else
            J001511.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001511
            End If
        End If

        J001611.Text = StrConv(J001611.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001611.Text, Nothing) = True Then
            J001611.Text = String.Format("{0:###,###,###,##0}", CDec(J001611.Text))
        Else
            J001611.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001611
            End If
        End If

        ' Row 12 starts here, after 55 fields. A failure in J001112 claims the focus only when all
        ' 11 fields of rows 01 and 02 and the rest before it passed.
        J001112.Text = StrConv(J001112.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001112.Text, Nothing) = True Then
            J001112.Text = String.Format("{0:###,###,###,##0}", CDec(J001112.Text))
        Else
            J001112.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001112
            End If
        End If

        J001212.Text = StrConv(J001212.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001212.Text, Nothing) = True Then
            J001212.Text = String.Format("{0:###,###,###,##0}", CDec(J001212.Text))
        Else
            J001212.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001212
            End If
        End If

        ' A blank between digits, as in "1 000", is not a blank at either end, so the test fails
        ' and the field is reset to "0" rather than read as 1000.
        J001412.Text = StrConv(J001412.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001412.Text, Nothing) = True Then
            J001412.Text = String.Format("{0:###,###,###,##0}", CDec(J001412.Text))
        Else
            J001412.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001412
            End If
        End If

        J001512.Text = StrConv(J001512.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001512.Text, Nothing) = True Then
            J001512.Text = String.Format("{0:###,###,###,##0}", CDec(J001512.Text))
        Else
            J001512.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001512
            End If
        End If

        J001612.Text = StrConv(J001612.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001612.Text, Nothing) = True Then
            J001612.Text = String.Format("{0:###,###,###,##0}", CDec(J001612.Text))
        Else
            J001612.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001612
            End If
        End If

        ' Row 13 starts here, after 60 fields. If J001613 and J001114 both fail, J001613 gets the
        ' focus, since row 13 is finished before row 14 starts.
        J001113.Text = StrConv(J001113.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001113.Text, Nothing) = True Then
            J001113.Text = String.Format("{0:###,###,###,##0}", CDec(J001113.Text))
        Else
            J001113.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001113
            End If
        End If

        J001213.Text = StrConv(J001213.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001213.Text, Nothing) = True Then
            J001213.Text = String.Format("{0:###,###,###,##0}", CDec(J001213.Text))
        Else
            J001213.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001213
            End If
        End If

        ' Signs placed at both ends, as in "-5-", are rejected by the number style. The field is
        ' reset to 0.
        J001413.Text = StrConv(J001413.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001413.Text, Nothing) = True Then
            J001413.Text = String.Format("{0:###,###,###,##0}", CDec(J001413.Text))
        Else
            J001413.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001413
            End If
        End If

        J001513.Text = StrConv(J001513.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001513.Text, Nothing) = True Then
            J001513.Text = String.Format("{0:###,###,###,##0}", CDec(J001513.Text))
        Else
            J001513.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001513
            End If
        End If

        J001613.Text = StrConv(J001613.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001613.Text, Nothing) = True Then
            J001613.Text = String.Format("{0:###,###,###,##0}", CDec(J001613.Text))
        Else
            J001613.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001613
            End If
        End If

        ' Row 14 starts here, after 65 fields. If every earlier field is valid and only J001214
        ' fails, J001214 becomes erroBox and receives the focus at the end.
        J001114.Text = StrConv(J001114.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001114.Text, Nothing) = True Then
            J001114.Text = String.Format("{0:###,###,###,##0}", CDec(J001114.Text))
        Else
            J001114.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001114
            End If
        End If

        J001214.Text = StrConv(J001214.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001214.Text, Nothing) = True Then
            J001214.Text = String.Format("{0:###,###,###,##0}", CDec(J001214.Text))
        Else
            J001214.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001214
            End If
        End If

        ' The format writes a minus sign in front for every negative value. "5-" and "-5" both end
        ' up as "-5", so the trailing form does not survive the call.
        J001414.Text = StrConv(J001414.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001414.Text, Nothing) = True Then
            J001414.Text = String.Format("{0:###,###,###,##0}", CDec(J001414.Text))
        Else
            J001414.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001414
            End If
        End If

        J001514.Text = StrConv(J001514.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001514.Text, Nothing) = True Then
            J001514.Text = String.Format("{0:###,###,###,##0}", CDec(J001514.Text))
        Else
            J001514.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001514
            End If
        End If

        J001614.Text = StrConv(J001614.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001614.Text, Nothing) = True Then
            J001614.Text = String.Format("{0:###,###,###,##0}", CDec(J001614.Text))
        Else
            J001614.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001614
            End If
        End If

        ' Row 15 starts here, after 70 fields. A full-width minus followed by full-width digits,
        ' such as "－２０", narrows to "-20" and passes.
        J001115.Text = StrConv(J001115.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001115.Text, Nothing) = True Then
            J001115.Text = String.Format("{0:###,###,###,##0}", CDec(J001115.Text))
        Else
            J001115.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001115
            End If
        End If

        J001215.Text = StrConv(J001215.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001215.Text, Nothing) = True Then
            J001215.Text = String.Format("{0:###,###,###,##0}", CDec(J001215.Text))
        Else
            J001215.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001215
            End If
        End If

        ' An amount such as 999999999999 exceeds the nine-digit span of placeholders written in
        ' the pattern, yet it is still grouped fully as "999,999,999,999".
        J001415.Text = StrConv(J001415.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001415.Text, Nothing) = True Then
            J001415.Text = String.Format("{0:###,###,###,##0}", CDec(J001415.Text))
        Else
            J001415.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001415
            End If
        End If

        J001515.Text = StrConv(J001515.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001515.Text, Nothing) = True Then
            J001515.Text = String.Format("{0:###,###,###,##0}", CDec(J001515.Text))
        Else
            J001515.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001515
            End If
        End If

        J001615.Text = StrConv(J001615.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001615.Text, Nothing) = True Then
            J001615.Text = String.Format("{0:###,###,###,##0}", CDec(J001615.Text))
        Else
            J001615.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001615
            End If
        End If

        ' Row 16 starts here, after 75 fields. When J001116 and J001616 are both invalid, J001116
        ' takes the focus and J001616 is only reset.
        J001116.Text = StrConv(J001116.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001116.Text, Nothing) = True Then
            J001116.Text = String.Format("{0:###,###,###,##0}", CDec(J001116.Text))
        Else
            J001116.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001116
            End If
        End If

        J001216.Text = StrConv(J001216.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001216.Text, Nothing) = True Then
            J001216.Text = String.Format("{0:###,###,###,##0}", CDec(J001216.Text))
        Else
            J001216.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001216
            End If
        End If

        ' A failure here sets erro only if no earlier field failed. The message and focus at the
        ' end are the same whether one field failed or many.
        J001416.Text = StrConv(J001416.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001416.Text, Nothing) = True Then
            J001416.Text = String.Format("{0:###,###,###,##0}", CDec(J001416.Text))
        Else
            J001416.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001416
            End If
        End If

        J001516.Text = StrConv(J001516.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001516.Text, Nothing) = True Then
            J001516.Text = String.Format("{0:###,###,###,##0}", CDec(J001516.Text))
        Else
            J001516.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001516
            End If
        End If

        J001616.Text = StrConv(J001616.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001616.Text, Nothing) = True Then
            J001616.Text = String.Format("{0:###,###,###,##0}", CDec(J001616.Text))
        Else
            J001616.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001616
            End If
        End If

        ' Row 17 starts here, after 80 fields. A field already showing "12,345" from an earlier
        ' call parses as 12345 and is written back as the same "12,345".
        J001117.Text = StrConv(J001117.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001117.Text, Nothing) = True Then
            J001117.Text = String.Format("{0:###,###,###,##0}", CDec(J001117.Text))
        Else
            J001117.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001117
            End If
        End If

        J001217.Text = StrConv(J001217.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001217.Text, Nothing) = True Then
            J001217.Text = String.Format("{0:###,###,###,##0}", CDec(J001217.Text))
        Else
            J001217.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001217
            End If
        End If

        ' A value like "0.5" is accepted and shown as "1", so a fraction below one can turn into a
        ' nonzero amount after the rewrite.
        J001417.Text = StrConv(J001417.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001417.Text, Nothing) = True Then
            J001417.Text = String.Format("{0:###,###,###,##0}", CDec(J001417.Text))
        Else
            J001417.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001417
            End If
        End If

        J001517.Text = StrConv(J001517.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001517.Text, Nothing) = True Then
            J001517.Text = String.Format("{0:###,###,###,##0}", CDec(J001517.Text))
        Else
            J001517.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001517
            End If
        End If

        J001617.Text = StrConv(J001617.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001617.Text, Nothing) = True Then
            J001617.Text = String.Format("{0:###,###,###,##0}", CDec(J001617.Text))
        Else
            J001617.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001617
            End If
        End If

        ' Row 18 starts here, after 85 fields. It is the last row with a 16-series field, so its
        ' five blocks end with J001618.
        J001118.Text = StrConv(J001118.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001118.Text, Nothing) = True Then
            J001118.Text = String.Format("{0:###,###,###,##0}", CDec(J001118.Text))
        Else
            J001118.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001118
            End If
        End If

        J001218.Text = StrConv(J001218.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001218.Text, Nothing) = True Then
            J001218.Text = String.Format("{0:###,###,###,##0}", CDec(J001218.Text))
        Else
            J001218.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001218
            End If
        End If

        ' Fields are never compared with one another. A row whose 14 field is larger than its 11
        ' field, for example, passes as long as both parse.
        J001418.Text = StrConv(J001418.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001418.Text, Nothing) = True Then
            J001418.Text = String.Format("{0:###,###,###,##0}", CDec(J001418.Text))
        Else
            J001418.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001418
            End If
        End If

        J001518.Text = StrConv(J001518.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001518.Text, Nothing) = True Then
            J001518.Text = String.Format("{0:###,###,###,##0}", CDec(J001518.Text))
        Else
            J001518.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001518
            End If
        End If

        ' J001618 closes the five-field rows. If it is the first failure, no later block can take
        ' the focus away from it.
        J001618.Text = StrConv(J001618.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001618.Text, Nothing) = True Then
            J001618.Text = String.Format("{0:###,###,###,##0}", CDec(J001618.Text))
        Else
            J001618.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001618
            End If
        End If

        ' From row 19 on, each row has only the 11, 12, 14 and 15 fields. No 16-series field
        ' is checked after J001618.
        J001119.Text = StrConv(J001119.Text, VbStrConv.Narrow, 0)
        ' Rows 19 to 36 keep the order 11, 12, 14 and 15. So within row 19 the 11 field wins the
        ' focus over the other three if several of them fail.
        If Decimal.TryParse(J001119.Text, Nothing) = True Then
            J001119.Text = String.Format("{0:###,###,###,##0}", CDec(J001119.Text))
        Else
            J001119.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001119
            End If
        End If

        J001219.Text = StrConv(J001219.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001219.Text, Nothing) = True Then
            J001219.Text = String.Format("{0:###,###,###,##0}", CDec(J001219.Text))
        Else
            J001219.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001219
            End If
        End If

        J001419.Text = StrConv(J001419.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001419.Text, Nothing) = True Then
            J001419.Text = String.Format("{0:###,###,###,##0}", CDec(J001419.Text))
        Else
            J001419.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001419
            End If
        End If

        J001519.Text = StrConv(J001519.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001519.Text, Nothing) = True Then
            J001519.Text = String.Format("{0:###,###,###,##0}", CDec(J001519.Text))
        Else
            J001519.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001519
            End If
        End If

        ' Row 20 starts here, after 94 fields. If J001519 and J001120 are the only failures,
        ' J001519 gets the focus because row 19 is checked first.
        J001120.Text = StrConv(J001120.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001120.Text, Nothing) = True Then
            J001120.Text = String.Format("{0:###,###,###,##0}", CDec(J001120.Text))
        Else
            J001120.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001120
            End If
        End If

        J001220.Text = StrConv(J001220.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001220.Text, Nothing) = True Then
            J001220.Text = String.Format("{0:###,###,###,##0}", CDec(J001220.Text))
        Else
            J001220.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001220
            End If
        End If

        J001420.Text = StrConv(J001420.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001420.Text, Nothing) = True Then
            J001420.Text = String.Format("{0:###,###,###,##0}", CDec(J001420.Text))
        Else
            J001420.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001420
            End If
        End If

        J001520.Text = StrConv(J001520.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001520.Text, Nothing) = True Then
            J001520.Text = String.Format("{0:###,###,###,##0}", CDec(J001520.Text))
        Else
            J001520.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001520
            End If
        End If

        ' Row 21 starts here, after 98 fields. A text of only full-width blanks narrows to ASCII
        ' blanks, fails the test and is reset to "0".
        J001121.Text = StrConv(J001121.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001121.Text, Nothing) = True Then
            J001121.Text = String.Format("{0:###,###,###,##0}", CDec(J001121.Text))
        Else
            J001121.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001121
            End If
        End If

        J001221.Text = StrConv(J001221.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001221.Text, Nothing) = True Then
            J001221.Text = String.Format("{0:###,###,###,##0}", CDec(J001221.Text))
        Else
            J001221.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001221
            End If
        End If

        J001421.Text = StrConv(J001421.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001421.Text, Nothing) = True Then
            J001421.Text = String.Format("{0:###,###,###,##0}", CDec(J001421.Text))
        Else
            J001421.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001421
            End If
        End If

        J001521.Text = StrConv(J001521.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001521.Text, Nothing) = True Then
            J001521.Text = String.Format("{0:###,###,###,##0}", CDec(J001521.Text))
        Else
            J001521.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001521
            End If
        End If

        ' Row 22 starts here, after 102 fields. With J001422 as the only invalid field, it is the
        ' one that erroBox points to when the message is shown.
        J001122.Text = StrConv(J001122.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001122.Text, Nothing) = True Then
            J001122.Text = String.Format("{0:###,###,###,##0}", CDec(J001122.Text))
        Else
            J001122.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001122
            End If
        End If

        J001222.Text = StrConv(J001222.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001222.Text, Nothing) = True Then
            J001222.Text = String.Format("{0:###,###,###,##0}", CDec(J001222.Text))
        Else
            J001222.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001222
            End If
        End If

        J001422.Text = StrConv(J001422.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001422.Text, Nothing) = True Then
            J001422.Text = String.Format("{0:###,###,###,##0}", CDec(J001422.Text))
        Else
            J001422.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001422
            End If
        End If

        J001522.Text = StrConv(J001522.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001522.Text, Nothing) = True Then
            J001522.Text = String.Format("{0:###,###,###,##0}", CDec(J001522.Text))
        Else
            J001522.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001522
            End If
        End If

        ' Row 23 starts here, after 106 fields. An entry of "-0" parses as zero and is written as
        ' "0".
        J001123.Text = StrConv(J001123.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001123.Text, Nothing) = True Then
            J001123.Text = String.Format("{0:###,###,###,##0}", CDec(J001123.Text))
        Else
            J001123.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001123
            End If
        End If

        J001223.Text = StrConv(J001223.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001223.Text, Nothing) = True Then
            J001223.Text = String.Format("{0:###,###,###,##0}", CDec(J001223.Text))
        Else
            J001223.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001223
            End If
        End If

        J001423.Text = StrConv(J001423.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001423.Text, Nothing) = True Then
            J001423.Text = String.Format("{0:###,###,###,##0}", CDec(J001423.Text))
        Else
            J001423.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001423
            End If
        End If

        J001523.Text = StrConv(J001523.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001523.Text, Nothing) = True Then
            J001523.Text = String.Format("{0:###,###,###,##0}", CDec(J001523.Text))
        Else
            J001523.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001523
            End If
        End If

        ' Row 24 starts here, after 110 fields. If J001224 and J001524 both fail, J001224 takes
        ' the focus, since the 12 field precedes the 15 field.
        J001124.Text = StrConv(J001124.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001124.Text, Nothing) = True Then
            J001124.Text = String.Format("{0:###,###,###,##0}", CDec(J001124.Text))
        Else
            J001124.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001124
            End If
        End If

        J001224.Text = StrConv(J001224.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001224.Text, Nothing) = True Then
            J001224.Text = String.Format("{0:###,###,###,##0}", CDec(J001224.Text))
        Else
            J001224.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001224
            End If
        End If

        J001424.Text = StrConv(J001424.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001424.Text, Nothing) = True Then
            J001424.Text = String.Format("{0:###,###,###,##0}", CDec(J001424.Text))
        Else
            J001424.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001424
            End If
        End If

        J001524.Text = StrConv(J001524.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001524.Text, Nothing) = True Then
            J001524.Text = String.Format("{0:###,###,###,##0}", CDec(J001524.Text))
        Else
            J001524.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001524
            End If
        End If

        ' Row 25 starts here, after 114 fields. A full-width "８，８８８．８" narrows to "8,888.8" and is
        ' rewritten as "8,889".
        J001125.Text = StrConv(J001125.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001125.Text, Nothing) = True Then
            J001125.Text = String.Format("{0:###,###,###,##0}", CDec(J001125.Text))
        Else
            J001125.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001125
            End If
        End If

        J001225.Text = StrConv(J001225.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001225.Text, Nothing) = True Then
            J001225.Text = String.Format("{0:###,###,###,##0}", CDec(J001225.Text))
        Else
            J001225.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001225
            End If
        End If

        J001425.Text = StrConv(J001425.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001425.Text, Nothing) = True Then
            J001425.Text = String.Format("{0:###,###,###,##0}", CDec(J001425.Text))
        Else
            J001425.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001425
            End If
        End If

        J001525.Text = StrConv(J001525.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001525.Text, Nothing) = True Then
            J001525.Text = String.Format("{0:###,###,###,##0}", CDec(J001525.Text))
        Else
            J001525.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001525
            End If
        End If

        ' Row 26 starts here, after 118 fields. If J001126 and an earlier field such as J001525
        ' both fail, J001525 keeps the focus.
        J001126.Text = StrConv(J001126.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001126.Text, Nothing) = True Then
            J001126.Text = String.Format("{0:###,###,###,##0}", CDec(J001126.Text))
        Else
            J001126.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001126
            End If
        End If

        J001226.Text = StrConv(J001226.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001226.Text, Nothing) = True Then
            J001226.Text = String.Format("{0:###,###,###,##0}", CDec(J001226.Text))
        Else
            J001226.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001226
            End If
        End If

        J001426.Text = StrConv(J001426.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001426.Text, Nothing) = True Then
            J001426.Text = String.Format("{0:###,###,###,##0}", CDec(J001426.Text))
        Else
            J001426.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001426
            End If
        End If

        J001526.Text = StrConv(J001526.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001526.Text, Nothing) = True Then
            J001526.Text = String.Format("{0:###,###,###,##0}", CDec(J001526.Text))
        Else
            J001526.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001526
            End If
        End If

        ' Row 27 starts here, after 122 fields. A field left as "0" by a previous failing call
        ' passes now and stays "0".
        J001127.Text = StrConv(J001127.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001127.Text, Nothing) = True Then
            J001127.Text = String.Format("{0:###,###,###,##0}", CDec(J001127.Text))
        Else
            J001127.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001127
            End If
        End If

        J001227.Text = StrConv(J001227.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001227.Text, Nothing) = True Then
            J001227.Text = String.Format("{0:###,###,###,##0}", CDec(J001227.Text))
        Else
            J001227.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001227
            End If
        End If

        J001427.Text = StrConv(J001427.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001427.Text, Nothing) = True Then
            J001427.Text = String.Format("{0:###,###,###,##0}", CDec(J001427.Text))
        Else
            J001427.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001427
            End If
        End If

        J001527.Text = StrConv(J001527.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001527.Text, Nothing) = True Then
            J001527.Text = String.Format("{0:###,###,###,##0}", CDec(J001527.Text))
        Else
            J001527.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001527
            End If
        End If

        ' Row 28 starts here, after 126 fields. A failure in J001428 claims the focus only when
        ' the 127 earlier fields, down to J001228, all passed.
        J001128.Text = StrConv(J001128.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001128.Text, Nothing) = True Then
            J001128.Text = String.Format("{0:###,###,###,##0}", CDec(J001128.Text))
        Else
            J001128.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001128
            End If
        End If

        J001228.Text = StrConv(J001228.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001228.Text, Nothing) = True Then
            J001228.Text = String.Format("{0:###,###,###,##0}", CDec(J001228.Text))
        Else
            J001228.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001228
            End If
        End If

        J001428.Text = StrConv(J001428.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001428.Text, Nothing) = True Then
            J001428.Text = String.Format("{0:###,###,###,##0}", CDec(J001428.Text))
        Else
            J001428.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001428
            End If
        End If

        J001528.Text = StrConv(J001528.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001528.Text, Nothing) = True Then
            J001528.Text = String.Format("{0:###,###,###,##0}", CDec(J001528.Text))
        Else
            J001528.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001528
            End If
        End If

        ' Row 29 starts here, after 130 fields. An entry of "1,000-" passes with its trailing sign
        ' and is rewritten as "-1,000".
        J001129.Text = StrConv(J001129.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001129.Text, Nothing) = True Then
            J001129.Text = String.Format("{0:###,###,###,##0}", CDec(J001129.Text))
        Else
            J001129.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001129
            End If
        End If

        J001229.Text = StrConv(J001229.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001229.Text, Nothing) = True Then
            J001229.Text = String.Format("{0:###,###,###,##0}", CDec(J001229.Text))
        Else
            J001229.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001229
            End If
        End If

        J001429.Text = StrConv(J001429.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001429.Text, Nothing) = True Then
            J001429.Text = String.Format("{0:###,###,###,##0}", CDec(J001429.Text))
        Else
            J001429.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001429
            End If
        End If

        J001529.Text = StrConv(J001529.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001529.Text, Nothing) = True Then
            J001529.Text = String.Format("{0:###,###,###,##0}", CDec(J001529.Text))
        Else
            J001529.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001529
            End If
        End If

        ' Row 30 starts here, after 134 fields. If J001530 and J001131 both fail, J001530 gets the
        ' focus, since row 30 is finished before row 31 begins.
        J001130.Text = StrConv(J001130.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001130.Text, Nothing) = True Then
            J001130.Text = String.Format("{0:###,###,###,##0}", CDec(J001130.Text))
        Else
            J001130.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001130
            End If
        End If

        J001230.Text = StrConv(J001230.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001230.Text, Nothing) = True Then
            J001230.Text = String.Format("{0:###,###,###,##0}", CDec(J001230.Text))
        Else
            J001230.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001230
            End If
        End If

        J001430.Text = StrConv(J001430.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001430.Text, Nothing) = True Then
            J001430.Text = String.Format("{0:###,###,###,##0}", CDec(J001430.Text))
        Else
            J001430.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001430
            End If
        End If

        J001530.Text = StrConv(J001530.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001530.Text, Nothing) = True Then
            J001530.Text = String.Format("{0:###,###,###,##0}", CDec(J001530.Text))
        Else
            J001530.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001530
            End If
        End If

        ' Row 31 starts here, after 138 fields. Text such as "N/A" is not numeric, so it is
        ' replaced by "0" and can take the focus if it is the first failure.
        J001131.Text = StrConv(J001131.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001131.Text, Nothing) = True Then
            J001131.Text = String.Format("{0:###,###,###,##0}", CDec(J001131.Text))
        Else
            J001131.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001131
            End If
        End If

        J001231.Text = StrConv(J001231.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001231.Text, Nothing) = True Then
            J001231.Text = String.Format("{0:###,###,###,##0}", CDec(J001231.Text))
        Else
            J001231.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001231
            End If
        End If

        J001431.Text = StrConv(J001431.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001431.Text, Nothing) = True Then
            J001431.Text = String.Format("{0:###,###,###,##0}", CDec(J001431.Text))
        Else
            J001431.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001431
            End If
        End If

        J001531.Text = StrConv(J001531.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001531.Text, Nothing) = True Then
            J001531.Text = String.Format("{0:###,###,###,##0}", CDec(J001531.Text))
        Else
            J001531.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001531
            End If
        End If

        ' Row 32 starts here, after 142 fields. If J001432 is invalid, it is reset to 0 and takes
        ' the focus unless an earlier field already failed.
        J001132.Text = StrConv(J001132.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001132.Text, Nothing) = True Then
            J001132.Text = String.Format("{0:###,###,###,##0}", CDec(J001132.Text))
        Else
            J001132.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001132
            End If
        End If

        J001232.Text = StrConv(J001232.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001232.Text, Nothing) = True Then
            J001232.Text = String.Format("{0:###,###,###,##0}", CDec(J001232.Text))
        Else
            J001232.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001232
            End If
        End If

        J001432.Text = StrConv(J001432.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001432.Text, Nothing) = True Then
            J001432.Text = String.Format("{0:###,###,###,##0}", CDec(J001432.Text))
        Else
            J001432.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001432
            End If
        End If

        J001532.Text = StrConv(J001532.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001532.Text, Nothing) = True Then
            J001532.Text = String.Format("{0:###,###,###,##0}", CDec(J001532.Text))
        Else
            J001532.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001532
            End If
        End If

        ' Row 33 starts here, after 146 fields. A value typed as "2.5" is rewritten as "3", while
        ' "-2.5" becomes "-3".
        J001133.Text = StrConv(J001133.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001133.Text, Nothing) = True Then
            J001133.Text = String.Format("{0:###,###,###,##0}", CDec(J001133.Text))
        Else
            J001133.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001133
            End If
        End If

        J001233.Text = StrConv(J001233.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001233.Text, Nothing) = True Then
            J001233.Text = String.Format("{0:###,###,###,##0}", CDec(J001233.Text))
        Else
            J001233.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001233
            End If
        End If

        J001433.Text = StrConv(J001433.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001433.Text, Nothing) = True Then
            J001433.Text = String.Format("{0:###,###,###,##0}", CDec(J001433.Text))
        Else
            J001433.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001433
            End If
        End If

        J001533.Text = StrConv(J001533.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001533.Text, Nothing) = True Then
            J001533.Text = String.Format("{0:###,###,###,##0}", CDec(J001533.Text))
        Else
            J001533.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001533
            End If
        End If

        ' Row 34 starts here, after 150 fields. If J001134 and J001534 are the only failures,
        ' J001134 is checked first and receives the focus.
        J001134.Text = StrConv(J001134.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001134.Text, Nothing) = True Then
            J001134.Text = String.Format("{0:###,###,###,##0}", CDec(J001134.Text))
        Else
            J001134.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001134
            End If
        End If

        J001234.Text = StrConv(J001234.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001234.Text, Nothing) = True Then
            J001234.Text = String.Format("{0:###,###,###,##0}", CDec(J001234.Text))
        Else
            J001234.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001234
            End If
        End If

        J001434.Text = StrConv(J001434.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001434.Text, Nothing) = True Then
            J001434.Text = String.Format("{0:###,###,###,##0}", CDec(J001434.Text))
        Else
            J001434.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001434
            End If
        End If

        J001534.Text = StrConv(J001534.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001534.Text, Nothing) = True Then
            J001534.Text = String.Format("{0:###,###,###,##0}", CDec(J001534.Text))
        Else
            J001534.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001534
            End If
        End If

        ' Row 35 starts here, after 154 fields. An amount typed with half-width and full-width
        ' digits mixed, such as "４5０", narrows to "450" and passes.
        J001135.Text = StrConv(J001135.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001135.Text, Nothing) = True Then
            J001135.Text = String.Format("{0:###,###,###,##0}", CDec(J001135.Text))
        Else
            J001135.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001135
            End If
        End If

        J001235.Text = StrConv(J001235.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001235.Text, Nothing) = True Then
            J001235.Text = String.Format("{0:###,###,###,##0}", CDec(J001235.Text))
        Else
            J001235.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001235
            End If
        End If

        J001435.Text = StrConv(J001435.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001435.Text, Nothing) = True Then
            J001435.Text = String.Format("{0:###,###,###,##0}", CDec(J001435.Text))
        Else
            J001435.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001435
            End If
        End If

        J001535.Text = StrConv(J001535.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001535.Text, Nothing) = True Then
            J001535.Text = String.Format("{0:###,###,###,##0}", CDec(J001535.Text))
        Else
            J001535.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001535
            End If
        End If

        ' Row 36 starts here, after 158 fields, and is the last row. Its four blocks end the walk,
        ' so a failure here takes the focus only if every earlier field passed.
        J001136.Text = StrConv(J001136.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001136.Text, Nothing) = True Then
            J001136.Text = String.Format("{0:###,###,###,##0}", CDec(J001136.Text))
        Else
            J001136.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001136
            End If
        End If

        J001236.Text = StrConv(J001236.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001236.Text, Nothing) = True Then
            J001236.Text = String.Format("{0:###,###,###,##0}", CDec(J001236.Text))
        Else
            J001236.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001236
            End If
        End If

        J001436.Text = StrConv(J001436.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001436.Text, Nothing) = True Then
            J001436.Text = String.Format("{0:###,###,###,##0}", CDec(J001436.Text))
        Else
            J001436.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001436
            End If
        End If

        ' J001536 is the 162nd and final field checked. If it is the only invalid one, erroBox
        ' points to it when the closing branch runs.
        J001536.Text = StrConv(J001536.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(J001536.Text, Nothing) = True Then
            J001536.Text = String.Format("{0:###,###,###,##0}", CDec(J001536.Text))
        Else
            J001536.Text = 0
            If erro = False Then
                erro = True
                erroBox = J001536
            End If
        End If

        ' Every field has already been rewritten by this point, so the message and focus
        ' follow the full pass rather than stopping at the first failure.
        If erro = True Then
            ' Shown once per call, however many fields failed.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Focus goes to the first invalid field in block order. That field now holds "0"
            ' rather than the text that was typed.
            erroBox.Focus()
            ' Failing fields already hold "0" and valid ones hold their grouped text. So a second
            ' call with no new input finds every field numeric and returns True.
            Return False
        End If

    End Function

End Class
