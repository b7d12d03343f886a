' Cleans and checks a large set of numeric text boxes on the page in one pass, and reports whether
' every one of them held a number. Gamen_Check visits the boxes in a fixed order. For each box it
' converts full-width characters to half-width, tests the text with the class's own IsNumeric, a
' wrapper around Decimal.TryParse, and then writes back either a grouped whole number or 0. The
' only state carried from box to box is a local flag and the first box that failed, which the
' method uses at the end to show one message and move focus. IsNumeric and the later Decimal.Parse
' read the text with the same default number rules and the current culture, so a box that passes
' the test is also accepted by the parse.
Imports System.Web.UI.WebControls

Partial Public Class J07015F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs once over every target field, in a fixed order. Each field is narrowed, checked, and
    ''' then either reformatted or reset to 0. Returns True only if every field held a number.
    ''' Fields are rewritten whatever the outcome, so after a False return the page shows the
    ''' cleaned values, with zeros where the bad entries were.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        ' The result stays False unless the final Else is reached. Any early Return or Exit
        ' Function added above would therefore report failure.
        Gamen_Check = False
        ' ErrFlg and ErrTxt are always set together in the same branch. ErrTxt is never Nothing
        ' when ErrFlg is True, and the Focus call at the end relies on that.
        Dim ErrFlg As Boolean = False
        ' Holds the first field that failed. Later failures never replace it, so focus lands on
        ' the earliest failing field in this method's order, not on the last one.
        Dim ErrTxt As TextBox = Nothing
        ' Narrowing comes before the numeric test so that full-width input is checked in its
        ' half-width form, e.g. "１２３４" becomes "1234". The result is written back to the box, so
        ' the next steps read the narrowed text and the user sees it too.
        J001101.Text = StrConv(J001101.Text, VbStrConv.Narrow)
        ' An empty box fails this test, so a blank field counts as an error and is reset to 0.
        ' Text already formatted by an earlier pass, such as "1,234", still passes, so calling
        ' this again on unchanged input gives the same result.
        If Not IsNumeric(J001101.Text) Then
            ' The Integer 0 is converted implicitly to the string "0". Whatever the user typed is
            ' discarded here, so the box no longer shows the invalid entry once the page is
            ' rendered again.
            J001101.Text = 0
            ' Only the first failure sets the flag and records its box. Every later invalid field
            ' is still reset to 0, but focus stays on the first one.
            If Not ErrFlg Then
                ' ErrFlg is only ever set to True and never back to False, so once any box fails,
                ' the flag stays raised for the rest of the pass. This assignment and the one
                ' below it run at most once in a whole call, because every later guard of the same
                ' form finds ErrFlg already True.
                ErrFlg = True
                ' ErrTxt keeps a reference to the control itself, not a copy of its text. By the
                ' time focus is set at the end, this box's Text has already been replaced with
                ' "0", so focus lands on a box showing 0 rather than the entry the user typed.
                ErrTxt = J001101
            End If
        Else
            ' Decimal.Parse reads the text with the current culture and accepts group separators.
            ' Output uses that culture's separator with groups of three, e.g. 1234567 gives
            ' "1,234,567" and -1234 gives "-1,234". The final 0 placeholder makes zero show as "0"
            ' rather than an empty string. There are no decimal placeholders, so fractions are
            ' rounded to a whole number, e.g. 1234.4 gives "1,234". The leading # placeholders set
            ' no upper limit: 12345678901234 gives "12,345,678,901,234".
            J001101.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001101.Text))
        End If
        ' Within one suffix, the fields are checked in the order 11, 12, 14, 15, 16. That order
        ' decides which invalid field receives focus.
        J001201.Text = StrConv(J001201.Text, VbStrConv.Narrow)
        ' IsNumeric here resolves to the private function at the bottom of this class, not to the
        ' Visual Basic runtime function of the same name, because a member of the class is found
        ' before the imported module. The test is therefore Decimal.TryParse with its default
        ' number styles. These allow leading and trailing white space, a leading or trailing sign,
        ' one decimal point and group separators, but no exponent, currency symbol, percent sign
        ' or parentheses.
        If Not IsNumeric(J001201.Text) Then
            ' The reset writes "0" rather than a formatted value, but 0 would format to "0"
            ' anyway. A reset box and a box where the user typed 0 therefore end up with the same
            ' text. Code that reads the boxes after this method cannot tell them apart, and only
            ' the False result records that something failed.
            J001201.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ' Worked example of the first-failure rule: if this box and J001160 both fail,
                ' this box is recorded and J001160 is only reset. The J001160 block runs near the
                ' end of the method and finds ErrFlg already True.
                ErrTxt = J001201
            End If
        Else
            ' The parse does not check where the group separators sit. "12,34" is read as 1234 and
            ' written back as "1,234", so a misplaced separator changes how the value is read
            ' instead of making the box fail.
            J001201.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001201.Text))
        End If
        ' Full-width punctuation is narrowed along with the digits. For instance "１，２３４．６" becomes
        ' "1,234.6", which passes the test and is then written back as "1,235" once the fraction
        ' is rounded away.
        J001401.Text = StrConv(J001401.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001401.Text) Then
            ' A currency symbol is not part of the default number styles. Input such as "$100"
            ' therefore fails the test and the box becomes "0", even though its digits alone would
            ' have been valid.
            J001401.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001401
            End If
        Else
            ' A trailing sign is accepted, so "500-" is read as -500 and written back as "-500". A
            ' leading plus is also accepted and then dropped by the format, so "+7" becomes "7".
            J001401.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001401.Text))
        End If
        ' Narrowing turns full-width letters into half-width letters but never removes them. "１２ａ"
        ' becomes "12a", which still fails the test, so mixed input is not rescued by this step
        ' and the box is reset.
        J001501.Text = StrConv(J001501.Text, VbStrConv.Narrow)
        ' The default styles do not treat parentheses as a negative marker. "(500)" fails here and
        ' the box becomes "0" rather than "-500".
        If Not IsNumeric(J001501.Text) Then
            J001501.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001501
            End If
        Else
            ' Only the whole-number part survives the format. "0.4" and "0.0000001" both become
            ' "0", so a small fraction ends up looking the same as a reset box, yet it counts as
            ' valid and does not raise ErrFlg.
            J001501.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001501.Text))
        End If
        ' Each block reads and writes only its own box, and no block looks at another field's
        ' value. Moving a block changes which failing box receives focus, but it never changes any
        ' box's final text or the True or False result.
        J001601.Text = StrConv(J001601.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001601.Text) Then
            J001601.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001601
            End If
        Else
            ' The parse drops leading zeros, so "0005" is written back as "5" and "007,000" as
            ' "7,000".
            J001601.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001601.Text))
        End If
        ' The pattern repeats for suffix 02. Every field of suffix 01 is checked before any field
        ' here, so an invalid field in 01 takes focus ahead of any invalid field in 02 or later.
        J001102.Text = StrConv(J001102.Text, VbStrConv.Narrow)
        ' Exponent notation is outside the default styles. "1E3" fails here and the box is reset
        ' to "0" instead of being read as 1000.
        If Not IsNumeric(J001102.Text) Then
            ' Any text typed into this box is lost at this point. Of all the boxes reset in one
            ' call, only the first, through the focus set at the end, is pointed back to the user.
            J001102.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001102
            End If
        Else
            ' Decimal.Parse uses the same default styles and culture as the TryParse call inside
            ' IsNumeric, and it receives the same text, so text that reaches this branch is
            ' accepted here too. Each valid box is parsed twice, once to test it and once to
            ' format it.
            J001102.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001102.Text))
        End If
        ' Within each block the same box name appears in every statement that reads it, writes it
        ' or records it. A block whose statements named two different boxes would test one box and
        ' rewrite the other, so a copied block needs all of its names changed together.
        J001202.Text = StrConv(J001202.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001202.Text) Then
            J001202.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001202
            End If
        Else
            ' The "," in the format string stands for the current culture's group separator, not a
            ' literal comma. Under a culture whose group separator is ".", the value 1234 is
            ' written as "1.234", and the next call reads it back under that same culture.
            J001202.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001202.Text))
        End If
        ' The narrowed text is only an intermediate value. Both branches below assign Text again,
        ' so the box always ends this block holding either "0" or the formatted number.
        J001402.Text = StrConv(J001402.Text, VbStrConv.Narrow)
        ' Two decimal points, as in "1.5.5", or a doubled sign, as in "--5", fail the test, and
        ' the box is reset.
        If Not IsNumeric(J001402.Text) Then
            J001402.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001402
            End If
        Else
            ' A negative fraction is rounded to a whole number and keeps its sign. "-1234.6" is
            ' written back as "-1,235", and "-0.9" as "-1".
            J001402.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001402.Text))
        End If
        ' Full-width minus is narrowed to the ASCII hyphen-minus. "－５" becomes "-5", passes the
        ' test, and is written back as "-5".
        J001502.Text = StrConv(J001502.Text, VbStrConv.Narrow)
        ' A lone "." contains no digit and fails, so it is reset to "0" rather than read as zero.
        If Not IsNumeric(J001502.Text) Then
            J001502.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001502
            End If
        Else
            ' Digits after the decimal point leave no trace when they are zeros. "5.000" and
            ' "1,234.00" are written back as "5" and "1,234".
            J001502.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001502.Text))
        End If
        ' For every suffix from 01 to 30 the blocks keep the same five-box order. Within each such
        ' suffix, the 11-series box is checked first and the 16-series box last.
        J001602.Text = StrConv(J001602.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001602.Text) Then
            J001602.Text = 0
            If Not ErrFlg Then
                ' This guard can only pass when every box checked so far, from suffix 01 up to
                ' this one, held a number.
                ErrFlg = True
                ErrTxt = J001602
            End If
        Else
            ' Formatting keeps every whole digit a decimal can hold. The largest value that passes
            ' the test, 79228162514264337593543950335, is written as
            ' "79,228,162,514,264,337,593,543,950,335".
            J001602.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001602.Text))
        End If
        ' Suffix 03 follows the same five-field pattern and the same narrow, check, then
        ' reset-or-format steps. A new field added to a group must copy all three steps, or it
        ' will skip narrowing or formatting.
        J001103.Text = StrConv(J001103.Text, VbStrConv.Narrow)
        ' Narrowing leaves half-width text unchanged. A box that still holds its formatted value
        ' from an earlier call, such as "12,345", reaches the test exactly as it was.
        If Not IsNumeric(J001103.Text) Then
            ' A value one above the decimal maximum, such as 79228162514264337593543950336,
            ' overflows. TryParse reports this as a failure instead of throwing, so the box is
            ' reset to "0" like any other bad entry.
            J001103.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001103
            End If
        Else
            ' Rounding can add a group to the output: "999.6" becomes 1000 and is written back as
            ' "1,000".
            J001103.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001103.Text))
        End If
        J001203.Text = StrConv(J001203.Text, VbStrConv.Narrow)
        ' With a comma as the group separator, a space inside the digits, as in "1 000", is not
        ' accepted; only leading and trailing white space is. This input fails and the box becomes
        ' "0".
        If Not IsNumeric(J001203.Text) Then
            J001203.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001203
            End If
        Else
            ' The test accepts white space around the number and the format removes it. "  42 " is
            ' written back as "42".
            J001203.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001203.Text))
        End If
        ' After a box fails, it holds "0", and "0" passes this test on the next call. Running the
        ' check again without any edit therefore finds nothing wrong in that box, and if no other
        ' box is bad, that second call returns True.
        J001403.Text = StrConv(J001403.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001403.Text) Then
            J001403.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001403
            End If
        Else
            ' Numbers below a thousand get no separator: 999 stays "999". A separator only appears
            ' once a value has a fourth whole digit.
            J001403.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001403.Text))
        End If
        J001503.Text = StrConv(J001503.Text, VbStrConv.Narrow)
        ' A percent sign is not accepted by the default styles. "12%" fails and the box becomes
        ' "0".
        If Not IsNumeric(J001503.Text) Then
            J001503.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001503
            End If
        Else
            ' Separators appear on any value with more than three whole digits, whatever its sign.
            ' For instance "-98765432" is written back as "-98,765,432".
            J001503.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001503.Text))
        End If
        J001603.Text = StrConv(J001603.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001603.Text) Then
            J001603.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001603
            End If
        Else
            J001603.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001603.Text))
        End If
        ' Suffix 04 begins here with the same five boxes. Each box is visited once per call
        ' whether or not earlier boxes failed, so a bad entry early on never shortens the pass.
        J001104.Text = StrConv(J001104.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001104.Text) Then
            J001104.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001104
            End If
        Else
            ' Each box is judged and formatted on its own. This method applies no rule that
            ' compares boxes or adds them up, so any mix of values passes as long as each one is a
            ' number.
            J001104.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001104.Text))
        End If
        J001204.Text = StrConv(J001204.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001204.Text) Then
            J001204.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001204
            End If
        Else
            J001204.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001204.Text))
        End If
        J001404.Text = StrConv(J001404.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001404.Text) Then
            J001404.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001404
            End If
        Else
            J001404.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001404.Text))
        End If
        J001504.Text = StrConv(J001504.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001504.Text) Then
            J001504.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001504
            End If
        Else
            J001504.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001504.Text))
        End If
        J001604.Text = StrConv(J001604.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001604.Text) Then
            J001604.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001604
            End If
        Else
            J001604.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001604.Text))
        End If
        J001105.Text = StrConv(J001105.Text, VbStrConv.Narrow)
        ' Hexadecimal text such as "0x1F" is outside the default styles and fails here, so the box
        ' becomes "0".
        If Not IsNumeric(J001105.Text) Then
            J001105.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ' Worked example: if J001101 through J001604 all pass and this box holds "abc",
                ' this line records J001105, and any box that fails after it is only reset.
                ErrTxt = J001105
            End If
        Else
            ' A value with a fraction is rounded to the nearest whole number. "100.9" is written
            ' back as "101", and ".6", with no digit before the point, as "1".
            J001105.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001105.Text))
        End If
        J001205.Text = StrConv(J001205.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001205.Text) Then
            J001205.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001205
            End If
        Else
            J001205.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001205.Text))
        End If
        J001405.Text = StrConv(J001405.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001405.Text) Then
            J001405.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001405
            End If
        Else
            J001405.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001405.Text))
        End If
        J001505.Text = StrConv(J001505.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001505.Text) Then
            J001505.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001505
            End If
        Else
            J001505.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001505.Text))
        End If
        J001605.Text = StrConv(J001605.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001605.Text) Then
            J001605.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001605
            End If
        Else
            J001605.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001605.Text))
        End If
        J001106.Text = StrConv(J001106.Text, VbStrConv.Narrow)
        ' Thirty full-width digits narrow to thirty half-width digits. That is more than a decimal
        ' can hold, so the test fails and the box is reset to "0", even though every character was
        ' a digit.
        If Not IsNumeric(J001106.Text) Then
            J001106.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001106
            End If
        Else
            ' Separators placed anywhere in the input are all dropped before formatting. "1,2,3"
            ' is read as 123 and written back as "123".
            J001106.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001106.Text))
        End If
        J001206.Text = StrConv(J001206.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001206.Text) Then
            J001206.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001206
            End If
        Else
            J001206.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001206.Text))
        End If
        J001406.Text = StrConv(J001406.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001406.Text) Then
            J001406.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001406
            End If
        Else
            J001406.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001406.Text))
        End If
        J001506.Text = StrConv(J001506.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001506.Text) Then
            J001506.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001506
            End If
        Else
            J001506.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001506.Text))
        End If
        J001606.Text = StrConv(J001606.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001606.Text) Then
            J001606.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001606
            End If
        Else
            J001606.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001606.Text))
        End If
        J001107.Text = StrConv(J001107.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001107.Text) Then
            ' Slashes are not part of a number, so a fraction typed as "1/2" fails the test and
            ' the box becomes "0".
            J001107.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001107
            End If
        Else
            ' A trailing sign works together with group separators. "1,234-" is read as -1234 and
            ' written back as "-1,234".
            J001107.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001107.Text))
        End If
        J001207.Text = StrConv(J001207.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001207.Text) Then
            J001207.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001207
            End If
        Else
            J001207.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001207.Text))
        End If
        J001407.Text = StrConv(J001407.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001407.Text) Then
            J001407.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001407
            End If
        Else
            J001407.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001407.Text))
        End If
        J001507.Text = StrConv(J001507.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001507.Text) Then
            J001507.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001507
            End If
        Else
            J001507.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001507.Text))
        End If
        J001607.Text = StrConv(J001607.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001607.Text) Then
            J001607.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001607
            End If
        Else
            J001607.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001607.Text))
        End If
        J001108.Text = StrConv(J001108.Text, VbStrConv.Narrow)
        ' Suffix 08 follows the same order as every other suffix up to 30. None of the blocks
        ' depends on a value computed by an earlier block; the only thing they pass forward is the
        ' ErrFlg and ErrTxt pair.
        If Not IsNumeric(J001108.Text) Then
            J001108.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ' ErrTxt is written only in the same branch that raises ErrFlg. When no block
                ' reaches an assignment like this one, ErrTxt stays Nothing, and the final branch
                ' never calls Focus because ErrFlg is still False.
                ErrTxt = J001108
            End If
        Else
            ' Decimal keeps trailing zeros in its scale, but the format shows none of it. "7.50"
            ' and "7.5" both give 7.5, and both are written back as "8".
            J001108.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001108.Text))
        End If
        J001208.Text = StrConv(J001208.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001208.Text) Then
            J001208.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001208
            End If
        Else
            J001208.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001208.Text))
        End If
        J001408.Text = StrConv(J001408.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001408.Text) Then
            J001408.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001408
            End If
        Else
            J001408.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001408.Text))
        End If
        J001508.Text = StrConv(J001508.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001508.Text) Then
            J001508.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001508
            End If
        Else
            J001508.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001508.Text))
        End If
        J001608.Text = StrConv(J001608.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001608.Text) Then
            J001608.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001608
            End If
        Else
            J001608.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001608.Text))
        End If
        J001109.Text = StrConv(J001109.Text, VbStrConv.Narrow)
        ' Digits separated by a space, as in "3 4", fail the test. The space is not read as a
        ' group separator, so the box becomes "0" rather than 34.
        If Not IsNumeric(J001109.Text) Then
            J001109.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001109
            End If
        Else
            ' A sign and white space can both appear around the value. " -12 " is read as -12 and
            ' written back as "-12".
            J001109.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001109.Text))
        End If
        J001209.Text = StrConv(J001209.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001209.Text) Then
            J001209.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001209
            End If
        Else
            J001209.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001209.Text))
        End If
        J001409.Text = StrConv(J001409.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001409.Text) Then
            J001409.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001409
            End If
        Else
            J001409.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001409.Text))
        End If
        J001509.Text = StrConv(J001509.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001509.Text) Then
            J001509.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001509
            End If
        Else
            J001509.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001509.Text))
        End If
        J001609.Text = StrConv(J001609.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001609.Text) Then
            J001609.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001609
            End If
        Else
            J001609.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001609.Text))
        End If
        J001110.Text = StrConv(J001110.Text, VbStrConv.Narrow)
        ' This is the start of suffix 10. Checking still runs in suffix order, so a bad box here
        ' can only receive focus when every box of suffixes 01 to 09 passed.
        If Not IsNumeric(J001110.Text) Then
            J001110.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001110
            End If
        Else
            ' The formatted output for a ten-digit value such as 1000000000 is "1,000,000,000".
            ' The leading # placeholders write only the digits that exist, so no padding is added.
            J001110.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001110.Text))
        End If
        J001210.Text = StrConv(J001210.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001210.Text) Then
            J001210.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001210
            End If
        Else
            J001210.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001210.Text))
        End If
        J001410.Text = StrConv(J001410.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001410.Text) Then
            J001410.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001410
            End If
        Else
            J001410.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001410.Text))
        End If
        J001510.Text = StrConv(J001510.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001510.Text) Then
            J001510.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001510
            End If
        Else
            J001510.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001510.Text))
        End If
        J001610.Text = StrConv(J001610.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001610.Text) Then
            J001610.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001610
            End If
        Else
            J001610.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001610.Text))
        End If
        ' Suffix 11. These are the same steps again. The first-error rule still holds across the
        ' whole method, not just within each group.
        J001111.Text = StrConv(J001111.Text, VbStrConv.Narrow)
        ' Suffix 11 starts here. The flag set by an earlier failure is still in force, so every
        ' block from here on can reset its box but can no longer choose which box receives focus.
        If Not IsNumeric(J001111.Text) Then
            J001111.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ' As in every other block, a bad entry here is replaced by "0" even when an
                ' earlier box already failed.
                ErrTxt = J001111
            End If
        Else
            ' Leading zeros and a sign combine as expected: "-0005" is read as -5 and written back
            ' as "-5".
            J001111.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001111.Text))
        End If
        J001211.Text = StrConv(J001211.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001211.Text) Then
            J001211.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001211
            End If
        Else
            J001211.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001211.Text))
        End If
        J001411.Text = StrConv(J001411.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001411.Text) Then
            J001411.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001411
            End If
        Else
            J001411.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001411.Text))
        End If
        J001511.Text = StrConv(J001511.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001511.Text) Then
            J001511.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001511
            End If
        Else
            J001511.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001511.Text))
        End If
        J001611.Text = StrConv(J001611.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001611.Text) Then
            J001611.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001611
            End If
        Else
            J001611.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001611.Text))
        End If
        J001112.Text = StrConv(J001112.Text, VbStrConv.Narrow)
        ' Half-width input needs no conversion, so for a box typed with ordinary digits this
        ' narrowing step makes no difference to what follows.
        If Not IsNumeric(J001112.Text) Then
            J001112.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001112
            End If
        Else
            ' Only digits, the culture's separator and a leading minus sign can appear in what
            ' this branch writes. The box therefore holds text that the test accepts on any later
            ' call made under the same culture.
            J001112.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001112.Text))
        End If
        J001212.Text = StrConv(J001212.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001212.Text) Then
            J001212.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001212
            End If
        Else
            J001212.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001212.Text))
        End If
        J001412.Text = StrConv(J001412.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001412.Text) Then
            J001412.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001412
            End If
        Else
            J001412.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001412.Text))
        End If
        J001512.Text = StrConv(J001512.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001512.Text) Then
            J001512.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001512
            End If
        Else
            J001512.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001512.Text))
        End If
        J001612.Text = StrConv(J001612.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001612.Text) Then
            J001612.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001612
            End If
        Else
            J001612.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001612.Text))
        End If
        J001113.Text = StrConv(J001113.Text, VbStrConv.Narrow)
        ' Worked example of order inside one suffix: if J001213 and J001413 both fail and nothing
        ' before them did, J001213 takes focus, because the 12-series box is checked before the
        ' 14-series box.
        If Not IsNumeric(J001113.Text) Then
            J001113.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001113
            End If
        Else
            ' A value such as "10000" gains a separator it did not have before and is written back
            ' as "10,000".
            J001113.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001113.Text))
        End If
        J001213.Text = StrConv(J001213.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001213.Text) Then
            J001213.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001213
            End If
        Else
            J001213.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001213.Text))
        End If
        J001413.Text = StrConv(J001413.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001413.Text) Then
            J001413.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001413
            End If
        Else
            J001413.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001413.Text))
        End If
        J001513.Text = StrConv(J001513.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001513.Text) Then
            J001513.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001513
            End If
        Else
            J001513.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001513.Text))
        End If
        J001613.Text = StrConv(J001613.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001613.Text) Then
            J001613.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001613
            End If
        Else
            J001613.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001613.Text))
        End If
        J001114.Text = StrConv(J001114.Text, VbStrConv.Narrow)
        ' Suffix 14 follows the same five-box order. Any box of a lower suffix is checked earlier
        ' than every box here, whatever the series number.
        If Not IsNumeric(J001114.Text) Then
            J001114.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001114
            End If
        Else
            ' A decimal point with no digits after it is accepted, so "12." is read as 12 and
            ' written back as "12".
            J001114.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001114.Text))
        End If
        J001214.Text = StrConv(J001214.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001214.Text) Then
            J001214.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001214
            End If
        Else
            J001214.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001214.Text))
        End If
        J001414.Text = StrConv(J001414.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001414.Text) Then
            J001414.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001414
            End If
        Else
            J001414.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001414.Text))
        End If
        J001514.Text = StrConv(J001514.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001514.Text) Then
            J001514.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001514
            End If
        Else
            J001514.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001514.Text))
        End If
        J001614.Text = StrConv(J001614.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001614.Text) Then
            J001614.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001614
            End If
        Else
            J001614.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001614.Text))
        End If
        J001115.Text = StrConv(J001115.Text, VbStrConv.Narrow)
        ' Full-width digits followed by a full-width minus, such as "５００－", narrow to "500-" and
        ' so pass the test as a trailing-sign negative.
        If Not IsNumeric(J001115.Text) Then
            J001115.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001115
            End If
        Else
            ' The rounding is to whole units only. A value of 1234567.8 is written as "1,234,568",
            ' so the lowest written digit can differ from what was typed.
            J001115.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001115.Text))
        End If
        J001215.Text = StrConv(J001215.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001215.Text) Then
            J001215.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001215
            End If
        Else
            J001215.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001215.Text))
        End If
        J001415.Text = StrConv(J001415.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001415.Text) Then
            J001415.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001415
            End If
        Else
            J001415.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001415.Text))
        End If
        J001515.Text = StrConv(J001515.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001515.Text) Then
            J001515.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001515
            End If
        Else
            J001515.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001515.Text))
        End If
        J001615.Text = StrConv(J001615.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001615.Text) Then
            J001615.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001615
            End If
        Else
            J001615.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001615.Text))
        End If
        J001116.Text = StrConv(J001116.Text, VbStrConv.Narrow)
        ' The 16-series box of this suffix is visited last in its group, so a failure there only
        ' wins focus when the four boxes before it in this suffix passed as well.
        If Not IsNumeric(J001116.Text) Then
            J001116.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001116
            End If
        Else
            ' The formatted text is what any code sees that reads this box later in the request. A
            ' value typed as "3000.4" will read back as "3,000", not as the original fraction.
            J001116.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001116.Text))
        End If
        J001216.Text = StrConv(J001216.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001216.Text) Then
            J001216.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001216
            End If
        Else
            J001216.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001216.Text))
        End If
        J001416.Text = StrConv(J001416.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001416.Text) Then
            J001416.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001416
            End If
        Else
            J001416.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001416.Text))
        End If
        J001516.Text = StrConv(J001516.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001516.Text) Then
            J001516.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001516
            End If
        Else
            J001516.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001516.Text))
        End If
        J001616.Text = StrConv(J001616.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001616.Text) Then
            J001616.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001616
            End If
        Else
            J001616.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001616.Text))
        End If
        J001117.Text = StrConv(J001117.Text, VbStrConv.Narrow)
        ' Worked example: if the very first bad entry is in the 15-series box of suffix 17, the
        ' guard below is the first in the call to find ErrFlg False, and J001517 becomes the
        ' focused box.
        If Not IsNumeric(J001117.Text) Then
            J001117.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001117
            End If
        Else
            ' Input that already has the final layout, for example "45,000", is parsed to 45000
            ' and written back with the same text.
            J001117.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001117.Text))
        End If
        J001217.Text = StrConv(J001217.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001217.Text) Then
            J001217.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001217
            End If
        Else
            J001217.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001217.Text))
        End If
        J001417.Text = StrConv(J001417.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001417.Text) Then
            J001417.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001417
            End If
        Else
            J001417.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001417.Text))
        End If
        J001517.Text = StrConv(J001517.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001517.Text) Then
            J001517.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001517
            End If
        Else
            J001517.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001517.Text))
        End If
        J001617.Text = StrConv(J001617.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001617.Text) Then
            J001617.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001617
            End If
        Else
            J001617.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001617.Text))
        End If
        J001118.Text = StrConv(J001118.Text, VbStrConv.Narrow)
        ' Narrowing affects only characters that have a half-width form. Text that stays
        ' unreadable as a number after this step is handled by the same reset path as any other
        ' bad entry.
        If Not IsNumeric(J001118.Text) Then
            J001118.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001118
            End If
        Else
            ' A negative value that rounds to a whole number keeps its separators: "-2500000.2" is
            ' written as "-2,500,000".
            J001118.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001118.Text))
        End If
        J001218.Text = StrConv(J001218.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001218.Text) Then
            J001218.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001218
            End If
        Else
            J001218.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001218.Text))
        End If
        J001418.Text = StrConv(J001418.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001418.Text) Then
            J001418.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001418
            End If
        Else
            J001418.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001418.Text))
        End If
        J001518.Text = StrConv(J001518.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001518.Text) Then
            J001518.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001518
            End If
        Else
            J001518.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001518.Text))
        End If
        J001618.Text = StrConv(J001618.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001618.Text) Then
            J001618.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001618
            End If
        Else
            J001618.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001618.Text))
        End If
        J001119.Text = StrConv(J001119.Text, VbStrConv.Narrow)
        ' Suffix 19 has the same five-box order. Adding a box to this group means adding all of
        ' its statements between the existing blocks at the position where it should be checked,
        ' since that position decides its focus priority.
        If Not IsNumeric(J001119.Text) Then
            J001119.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001119
            End If
        Else
            ' The format writes at least one digit for every value that reaches this branch, so a
            ' valid box is never left empty.
            J001119.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001119.Text))
        End If
        J001219.Text = StrConv(J001219.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001219.Text) Then
            J001219.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001219
            End If
        Else
            J001219.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001219.Text))
        End If
        J001419.Text = StrConv(J001419.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001419.Text) Then
            J001419.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001419
            End If
        Else
            J001419.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001419.Text))
        End If
        J001519.Text = StrConv(J001519.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001519.Text) Then
            J001519.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001519
            End If
        Else
            J001519.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001519.Text))
        End If
        J001619.Text = StrConv(J001619.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001619.Text) Then
            J001619.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001619
            End If
        Else
            J001619.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001619.Text))
        End If
        J001120.Text = StrConv(J001120.Text, VbStrConv.Narrow)
        ' Suffix 20 starts here and is the last group before the comment that marks suffix 21. The
        ' pattern and the order inside the group are unchanged.
        If Not IsNumeric(J001120.Text) Then
            J001120.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001120
            End If
        Else
            ' Because the parse keeps 28 to 29 significant digits, a very long valid value keeps
            ' every one of its whole digits in the output. The format adds one separator for each
            ' complete group of three, counted from the right.
            J001120.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001120.Text))
        End If
        J001220.Text = StrConv(J001220.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001220.Text) Then
            J001220.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001220
            End If
        Else
            J001220.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001220.Text))
        End If
        J001420.Text = StrConv(J001420.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001420.Text) Then
            J001420.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001420
            End If
        Else
            J001420.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001420.Text))
        End If
        J001520.Text = StrConv(J001520.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001520.Text) Then
            J001520.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001520
            End If
        Else
            J001520.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001520.Text))
        End If
        J001620.Text = StrConv(J001620.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001620.Text) Then
            J001620.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001620
            End If
        Else
            J001620.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001620.Text))
        End If
        ' Suffix 21. This group still carries the 16-series field, which continues up to J001630.
        J001121.Text = StrConv(J001121.Text, VbStrConv.Narrow)
        ' A blank box holds an empty string, which fails like any other bad entry. Once reset, it
        ' holds "0", which passes on any later call.
        If Not IsNumeric(J001121.Text) Then
            J001121.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ' If this is the first failure, ErrTxt will hold J001121 for the rest of the call,
                ' and the boxes of suffixes 21 to 60 that fail after it are reset without being
                ' recorded.
                ErrTxt = J001121
            End If
        Else
            ' A value whose fraction is below one half in magnitude, such as "-0.4", rounds to
            ' zero, so the box is written back with a zero digit and no separator.
            J001121.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001121.Text))
        End If
        J001221.Text = StrConv(J001221.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001221.Text) Then
            J001221.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001221
            End If
        Else
            J001221.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001221.Text))
        End If
        J001421.Text = StrConv(J001421.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001421.Text) Then
            J001421.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001421
            End If
        Else
            J001421.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001421.Text))
        End If
        J001521.Text = StrConv(J001521.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001521.Text) Then
            J001521.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001521
            End If
        Else
            J001521.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001521.Text))
        End If
        J001621.Text = StrConv(J001621.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001621.Text) Then
            J001621.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001621
            End If
        Else
            J001621.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001621.Text))
        End If
        ' Suffix 22 follows the same five-box order and the same three steps as all groups up to
        ' suffix 30.
        J001122.Text = StrConv(J001122.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001122.Text) Then
            J001122.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001122
            End If
        Else
            ' Text that already has a decimal point and separators, such as "12,345.67", is read
            ' as 12345.67 and written back as "12,346".
            J001122.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001122.Text))
        End If
        J001222.Text = StrConv(J001222.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001222.Text) Then
            J001222.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001222
            End If
        Else
            J001222.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001222.Text))
        End If
        J001422.Text = StrConv(J001422.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001422.Text) Then
            J001422.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001422
            End If
        Else
            J001422.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001422.Text))
        End If
        J001522.Text = StrConv(J001522.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001522.Text) Then
            J001522.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001522
            End If
        Else
            J001522.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001522.Text))
        End If
        J001622.Text = StrConv(J001622.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001622.Text) Then
            J001622.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001622
            End If
        Else
            J001622.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001622.Text))
        End If
        J001123.Text = StrConv(J001123.Text, VbStrConv.Narrow)
        ' The test sees only what narrowing produced, so a full-width entry and the same entry
        ' typed in half-width give identical results for this box.
        If Not IsNumeric(J001123.Text) Then
            J001123.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001123
            End If
        Else
            ' This branch runs only for a box that passed. It rewrites the box even when the text
            ' is already in final form, which leaves such text unchanged.
            J001123.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001123.Text))
        End If
        J001223.Text = StrConv(J001223.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001223.Text) Then
            J001223.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001223
            End If
        Else
            J001223.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001223.Text))
        End If
        J001423.Text = StrConv(J001423.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001423.Text) Then
            J001423.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001423
            End If
        Else
            J001423.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001423.Text))
        End If
        J001523.Text = StrConv(J001523.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001523.Text) Then
            J001523.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001523
            End If
        Else
            J001523.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001523.Text))
        End If
        J001623.Text = StrConv(J001623.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001623.Text) Then
            J001623.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001623
            End If
        Else
            J001623.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001623.Text))
        End If
        ' Suffix 24 starts here. Each of its five boxes is processed whether or not boxes in
        ' earlier suffixes failed.
        J001124.Text = StrConv(J001124.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001124.Text) Then
            J001124.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001124
            End If
        Else
            ' Worked example: "8,000,000.49" is read as 8000000.49 and written back as
            ' "8,000,000".
            J001124.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001124.Text))
        End If
        J001224.Text = StrConv(J001224.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001224.Text) Then
            J001224.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001224
            End If
        Else
            J001224.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001224.Text))
        End If
        J001424.Text = StrConv(J001424.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001424.Text) Then
            J001424.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001424
            End If
        Else
            J001424.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001424.Text))
        End If
        J001524.Text = StrConv(J001524.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001524.Text) Then
            J001524.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001524
            End If
        Else
            J001524.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001524.Text))
        End If
        J001624.Text = StrConv(J001624.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001624.Text) Then
            J001624.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001624
            End If
        Else
            J001624.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001624.Text))
        End If
        J001125.Text = StrConv(J001125.Text, VbStrConv.Narrow)
        ' A box whose entry mixes digits with any word, such as "100 yen", fails the test, because
        ' letters are outside the default styles, and the box becomes "0".
        If Not IsNumeric(J001125.Text) Then
            J001125.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001125
            End If
        Else
            ' The output uses no currency symbol, percent sign or decimal part, so what this line
            ' writes is always a plain grouped integer in the current culture.
            J001125.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001125.Text))
        End If
        J001225.Text = StrConv(J001225.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001225.Text) Then
            J001225.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001225
            End If
        Else
            J001225.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001225.Text))
        End If
        J001425.Text = StrConv(J001425.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001425.Text) Then
            J001425.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001425
            End If
        Else
            J001425.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001425.Text))
        End If
        J001525.Text = StrConv(J001525.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001525.Text) Then
            J001525.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001525
            End If
        Else
            J001525.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001525.Text))
        End If
        J001625.Text = StrConv(J001625.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001625.Text) Then
            J001625.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001625
            End If
        Else
            J001625.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001625.Text))
        End If
        ' The pattern holds for suffix 26. Only the ErrFlg and ErrTxt pair links this group with
        ' the ones before and after it.
        J001126.Text = StrConv(J001126.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001126.Text) Then
            J001126.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001126
            End If
        Else
            ' An input of "0" or "-0" is read as zero and written back with a single zero digit,
            ' since the final 0 placeholder forces one digit.
            J001126.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001126.Text))
        End If
        J001226.Text = StrConv(J001226.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001226.Text) Then
            J001226.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001226
            End If
        Else
            J001226.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001226.Text))
        End If
        J001426.Text = StrConv(J001426.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001426.Text) Then
            J001426.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001426
            End If
        Else
            J001426.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001426.Text))
        End If
        J001526.Text = StrConv(J001526.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001526.Text) Then
            J001526.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001526
            End If
        Else
            J001526.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001526.Text))
        End If
        J001626.Text = StrConv(J001626.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001626.Text) Then
            J001626.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001626
            End If
        Else
            J001626.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001626.Text))
        End If
        ' In suffix 27, as in every suffix up to 30, the 16-series box is the fifth box checked.
        J001127.Text = StrConv(J001127.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001127.Text) Then
            J001127.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001127
            End If
        Else
            ' The format step keeps no record of the original text. "1234.49" and "1,234" both end
            ' up as "1,234", and later code cannot recover which one was typed.
            J001127.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001127.Text))
        End If
        J001227.Text = StrConv(J001227.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001227.Text) Then
            J001227.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001227
            End If
        Else
            J001227.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001227.Text))
        End If
        J001427.Text = StrConv(J001427.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001427.Text) Then
            J001427.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001427
            End If
        Else
            J001427.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001427.Text))
        End If
        J001527.Text = StrConv(J001527.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001527.Text) Then
            J001527.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001527
            End If
        Else
            J001527.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001527.Text))
        End If
        J001627.Text = StrConv(J001627.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001627.Text) Then
            J001627.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001627
            End If
        Else
            J001627.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001627.Text))
        End If
        J001128.Text = StrConv(J001128.Text, VbStrConv.Narrow)
        ' An entry that contains only white space fails: TryParse needs at least one digit, so the
        ' box is reset to "0".
        If Not IsNumeric(J001128.Text) Then
            J001128.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001128
            End If
        Else
            ' After this line the box holds the formatted value, and a second call reads it back
            ' through narrowing and the test unchanged.
            J001128.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001128.Text))
        End If
        J001228.Text = StrConv(J001228.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001228.Text) Then
            J001228.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001228
            End If
        Else
            J001228.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001228.Text))
        End If
        J001428.Text = StrConv(J001428.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001428.Text) Then
            J001428.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001428
            End If
        Else
            J001428.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001428.Text))
        End If
        J001528.Text = StrConv(J001528.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001528.Text) Then
            J001528.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001528
            End If
        Else
            J001528.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001528.Text))
        End If
        J001628.Text = StrConv(J001628.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001628.Text) Then
            J001628.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001628
            End If
        Else
            J001628.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001628.Text))
        End If
        ' Suffix 29 is the next to last group that still includes a 16-series box.
        J001129.Text = StrConv(J001129.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001129.Text) Then
            J001129.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001129
            End If
        Else
            ' The largest negative value that passes, -79228162514264337593543950335, is written
            ' with the same nine separators as the largest positive value, preceded by the minus
            ' sign.
            J001129.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001129.Text))
        End If
        J001229.Text = StrConv(J001229.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001229.Text) Then
            J001229.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001229
            End If
        Else
            J001229.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001229.Text))
        End If
        J001429.Text = StrConv(J001429.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001429.Text) Then
            J001429.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001429
            End If
        Else
            J001429.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001429.Text))
        End If
        J001529.Text = StrConv(J001529.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001529.Text) Then
            J001529.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001529
            End If
        Else
            J001529.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001529.Text))
        End If
        J001629.Text = StrConv(J001629.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001629.Text) Then
            J001629.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001629
            End If
        Else
            J001629.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001629.Text))
        End If
        ' Suffix 30 is the last group with five boxes. Its 16-series block, J001630, is the last
        ' 16-series box checked in the method.
        J001130.Text = StrConv(J001130.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001130.Text) Then
            J001130.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001130
            End If
        Else
            J001130.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001130.Text))
        End If
        J001230.Text = StrConv(J001230.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001230.Text) Then
            J001230.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001230
            End If
        Else
            J001230.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001230.Text))
        End If
        J001430.Text = StrConv(J001430.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001430.Text) Then
            J001430.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001430
            End If
        Else
            J001430.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001430.Text))
        End If
        J001530.Text = StrConv(J001530.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001530.Text) Then
            J001530.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001530
            End If
        Else
            J001530.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001530.Text))
        End If
        J001630.Text = StrConv(J001630.Text, VbStrConv.Narrow)
        ' J001630 is tested like every other box. Nothing after this block reads a 16-series box
        ' again.
        If Not IsNumeric(J001630.Text) Then
            J001630.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ' If J001630 is the first box to fail, it is recorded here, and every failure in
                ' suffixes 31 to 60 is only reset.
                ErrTxt = J001630
            End If
        Else
            ' This is the last line that writes a 16-series box, and it writes either a formatted
            ' number or nothing, since the reset branch already ran for a bad entry.
            J001630.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001630.Text))
        End If
        ' From suffix 31 through 60, each group checks four fields in the order 11, 12, 14, 15.
        ' The 16 series ends at J001630 in the group above.
        J001131.Text = StrConv(J001131.Text, VbStrConv.Narrow)
        ' The 30 groups from suffix 31 to the end add four boxes each, 120 in all, so the method
        ' checks 270 boxes in every call, 150 in suffixes 01 to 30 and 120 here.
        If Not IsNumeric(J001131.Text) Then
            J001131.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ' If every box from suffix 01 to 30 passed and this one fails, J001131 becomes the
                ' focused box, and the remaining 119 boxes are only reset if they fail.
                ErrTxt = J001131
            End If
        Else
            ' The four-box groups write values in exactly the same format as the five-box groups,
            ' so a box's format does not depend on the size of its group.
            J001131.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001131.Text))
        End If
        J001231.Text = StrConv(J001231.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001231.Text) Then
            J001231.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001231
            End If
        Else
            J001231.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001231.Text))
        End If
        J001431.Text = StrConv(J001431.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001431.Text) Then
            J001431.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001431
            End If
        Else
            J001431.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001431.Text))
        End If
        J001531.Text = StrConv(J001531.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001531.Text) Then
            J001531.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001531
            End If
        Else
            J001531.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001531.Text))
        End If
        ' Suffix 32, with four fields. Fields in this range are only chosen for focus when nothing
        ' in suffixes 01 to 31 failed.
        J001132.Text = StrConv(J001132.Text, VbStrConv.Narrow)
        ' The 15-series box is now the last box checked in each group, so within one suffix it
        ' only takes focus when the three boxes before it in that suffix passed.
        If Not IsNumeric(J001132.Text) Then
            J001132.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ' Worked example: if J001232 holds "x" and J001132 holds "y", with no other
                ' failures, J001132 is recorded here first and J001232 is only reset.
                ErrTxt = J001132
            End If
        Else
            ' A value written with separators and a decimal point in this group, such as
            ' "2,000.7", is written back as "2,001", exactly as in the earlier groups.
            J001132.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001132.Text))
        End If
        J001232.Text = StrConv(J001232.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001232.Text) Then
            J001232.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001232
            End If
        Else
            J001232.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001232.Text))
        End If
        J001432.Text = StrConv(J001432.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001432.Text) Then
            J001432.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001432
            End If
        Else
            J001432.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001432.Text))
        End If
        J001532.Text = StrConv(J001532.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001532.Text) Then
            J001532.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001532
            End If
        Else
            J001532.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001532.Text))
        End If
        ' Suffix 33 starts the same four-box pattern. All narrowing, testing and resetting works
        ' as in suffixes 01 to 30.
        J001133.Text = StrConv(J001133.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001133.Text) Then
            J001133.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001133
            End If
        Else
            ' If narrowing turned "３３" into "33", this line writes back "33", since two digits
            ' need no separator.
            J001133.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001133.Text))
        End If
        J001233.Text = StrConv(J001233.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001233.Text) Then
            J001233.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001233
            End If
        Else
            J001233.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001233.Text))
        End If
        J001433.Text = StrConv(J001433.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001433.Text) Then
            J001433.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001433
            End If
        Else
            J001433.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001433.Text))
        End If
        J001533.Text = StrConv(J001533.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001533.Text) Then
            J001533.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001533
            End If
        Else
            J001533.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001533.Text))
        End If
        ' Suffix 34 follows the same order. Removing a four-box group would remove its boxes from
        ' the check altogether, and they would then keep whatever text the user sent.
        J001134.Text = StrConv(J001134.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001134.Text) Then
            J001134.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001134
            End If
        Else
            ' "6,000,000" is read as 6000000 and written back in the same layout, so
            ' already-formatted input round-trips unchanged.
            J001134.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001134.Text))
        End If
        J001234.Text = StrConv(J001234.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001234.Text) Then
            J001234.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001234
            End If
        Else
            J001234.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001234.Text))
        End If
        J001434.Text = StrConv(J001434.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001434.Text) Then
            J001434.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001434
            End If
        Else
            J001434.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001434.Text))
        End If
        J001534.Text = StrConv(J001534.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001534.Text) Then
            J001534.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001534
            End If
        Else
            J001534.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001534.Text))
        End If
        ' A box in suffix 35 takes focus only when every box in suffixes 01 to 34 passed and no
        ' earlier box in this suffix failed.
        J001135.Text = StrConv(J001135.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001135.Text) Then
            J001135.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001135
            End If
        Else
            ' A fractional value above one half, such as "0.6", is written back as "1" rather than
            ' "0".
            J001135.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001135.Text))
        End If
        J001235.Text = StrConv(J001235.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001235.Text) Then
            J001235.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001235
            End If
        Else
            J001235.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001235.Text))
        End If
        J001435.Text = StrConv(J001435.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001435.Text) Then
            J001435.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001435
            End If
        Else
            J001435.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001435.Text))
        End If
        J001535.Text = StrConv(J001535.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001535.Text) Then
            J001535.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001535
            End If
        Else
            J001535.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001535.Text))
        End If
        ' Full-width spaces between digits are not turned into a valid number by narrowing. The
        ' digits stay separated, the test fails, and the box becomes "0".
        J001136.Text = StrConv(J001136.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001136.Text) Then
            J001136.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001136
            End If
        Else
            ' Because every valid box is rewritten, this box's text after the call depends only on
            ' the number it held, not on how that number was typed.
            J001136.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001136.Text))
        End If
        J001236.Text = StrConv(J001236.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001236.Text) Then
            J001236.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001236
            End If
        Else
            J001236.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001236.Text))
        End If
        J001436.Text = StrConv(J001436.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001436.Text) Then
            J001436.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001436
            End If
        Else
            J001436.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001436.Text))
        End If
        J001536.Text = StrConv(J001536.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001536.Text) Then
            J001536.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001536
            End If
        Else
            J001536.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001536.Text))
        End If
        ' Suffix 37 follows the same four-box order as the groups around it.
        J001137.Text = StrConv(J001137.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001137.Text) Then
            J001137.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001137
            End If
        Else
            ' A leading-sign value with a fraction, such as "+1500.2", is written back as "1,500".
            J001137.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001137.Text))
        End If
        J001237.Text = StrConv(J001237.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001237.Text) Then
            J001237.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001237
            End If
        Else
            J001237.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001237.Text))
        End If
        J001437.Text = StrConv(J001437.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001437.Text) Then
            J001437.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001437
            End If
        Else
            J001437.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001437.Text))
        End If
        J001537.Text = StrConv(J001537.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001537.Text) Then
            J001537.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001537
            End If
        Else
            J001537.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001537.Text))
        End If
        ' Each box is narrowed even when the user never touched it. A box still showing "0" from
        ' an earlier reset passes and is written back as "0".
        J001138.Text = StrConv(J001138.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001138.Text) Then
            J001138.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001138
            End If
        Else
            ' The output of a single-digit value has no separator and no leading zeros: "  9" is
            ' written back as "9".
            J001138.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001138.Text))
        End If
        J001238.Text = StrConv(J001238.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001238.Text) Then
            J001238.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001238
            End If
        Else
            J001238.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001238.Text))
        End If
        J001438.Text = StrConv(J001438.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001438.Text) Then
            J001438.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001438
            End If
        Else
            J001438.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001438.Text))
        End If
        J001538.Text = StrConv(J001538.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001538.Text) Then
            J001538.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001538
            End If
        Else
            J001538.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001538.Text))
        End If
        ' Suffix 39 follows the same four-box pattern, and each block still records at most the
        ' first failure in the call.
        J001139.Text = StrConv(J001139.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001139.Text) Then
            J001139.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001139
            End If
        Else
            ' A negative value below a thousand in magnitude, such as "-999", is written back as
            ' "-999" with no separator.
            J001139.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001139.Text))
        End If
        J001239.Text = StrConv(J001239.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001239.Text) Then
            J001239.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001239
            End If
        Else
            J001239.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001239.Text))
        End If
        J001439.Text = StrConv(J001439.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001439.Text) Then
            J001439.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001439
            End If
        Else
            J001439.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001439.Text))
        End If
        J001539.Text = StrConv(J001539.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001539.Text) Then
            J001539.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001539
            End If
        Else
            J001539.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001539.Text))
        End If
        ' Suffix 40 starts here. Focus priority keeps falling with each group, so boxes here are
        ' chosen only after every earlier box has passed.
        J001140.Text = StrConv(J001140.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001140.Text) Then
            J001140.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001140
            End If
        Else
            ' "40,000.5" is read with its decimal part and written back with no decimal point; the
            ' separator stays between the thousands and the hundreds.
            J001140.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001140.Text))
        End If
        J001240.Text = StrConv(J001240.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001240.Text) Then
            J001240.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001240
            End If
        Else
            J001240.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001240.Text))
        End If
        J001440.Text = StrConv(J001440.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001440.Text) Then
            J001440.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001440
            End If
        Else
            J001440.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001440.Text))
        End If
        J001540.Text = StrConv(J001540.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001540.Text) Then
            J001540.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001540
            End If
        Else
            J001540.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001540.Text))
        End If
        ' Narrowing a full-width period inside a value, as in "４１．２", gives "41.2", which passes
        ' and is written back as "41".
        J001141.Text = StrConv(J001141.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001141.Text) Then
            J001141.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001141
            End If
        Else
            ' A value with separators in odd places, such as "1,00,000", is read as 100000 and
            ' written back as "100,000".
            J001141.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001141.Text))
        End If
        J001241.Text = StrConv(J001241.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001241.Text) Then
            J001241.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001241
            End If
        Else
            J001241.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001241.Text))
        End If
        J001441.Text = StrConv(J001441.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001441.Text) Then
            J001441.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001441
            End If
        Else
            J001441.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001441.Text))
        End If
        J001541.Text = StrConv(J001541.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001541.Text) Then
            J001541.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001541
            End If
        Else
            J001541.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001541.Text))
        End If
        ' Suffix 42 has the same four boxes in the same order.
        J001142.Text = StrConv(J001142.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001142.Text) Then
            J001142.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001142
            End If
        Else
            ' Input of "42000000" is written back as "42,000,000".
            J001142.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001142.Text))
        End If
        J001242.Text = StrConv(J001242.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001242.Text) Then
            J001242.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001242
            End If
        Else
            J001242.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001242.Text))
        End If
        J001442.Text = StrConv(J001442.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001442.Text) Then
            J001442.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001442
            End If
        Else
            J001442.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001442.Text))
        End If
        J001542.Text = StrConv(J001542.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001542.Text) Then
            J001542.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001542
            End If
        Else
            J001542.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001542.Text))
        End If
        ' If only boxes in this group fail, the first of them in the order 11, 12, 14, 15 takes
        ' focus.
        J001143.Text = StrConv(J001143.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001143.Text) Then
            J001143.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001143
            End If
        Else
            ' Worked example: "-43,210.9" is read as -43210.9 and written back as "-43,211".
            J001143.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001143.Text))
        End If
        J001243.Text = StrConv(J001243.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001243.Text) Then
            J001243.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001243
            End If
        Else
            J001243.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001243.Text))
        End If
        J001443.Text = StrConv(J001443.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001443.Text) Then
            J001443.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001443
            End If
        Else
            J001443.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001443.Text))
        End If
        J001543.Text = StrConv(J001543.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001543.Text) Then
            J001543.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001543
            End If
        Else
            J001543.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001543.Text))
        End If
        ' Suffix 44 continues the four-box pattern. Boxes here still go through the narrowing step
        ' before their test.
        J001144.Text = StrConv(J001144.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001144.Text) Then
            J001144.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001144
            End If
        Else
            ' A value typed with a trailing minus after a fraction, such as "44.6-", is read as
            ' -44.6 and written back as "-45".
            J001144.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001144.Text))
        End If
        J001244.Text = StrConv(J001244.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001244.Text) Then
            J001244.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001244
            End If
        Else
            J001244.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001244.Text))
        End If
        J001444.Text = StrConv(J001444.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001444.Text) Then
            J001444.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001444
            End If
        Else
            J001444.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001444.Text))
        End If
        J001544.Text = StrConv(J001544.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001544.Text) Then
            J001544.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001544
            End If
        Else
            J001544.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001544.Text))
        End If
        ' Suffix 45 follows the same order. A failure here does not stop the later groups from
        ' being processed.
        J001145.Text = StrConv(J001145.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001145.Text) Then
            J001145.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001145
            End If
        Else
            ' "1234567890123" is written back as "1,234,567,890,123".
            J001145.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001145.Text))
        End If
        J001245.Text = StrConv(J001245.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001245.Text) Then
            J001245.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001245
            End If
        Else
            J001245.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001245.Text))
        End If
        J001445.Text = StrConv(J001445.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001445.Text) Then
            J001445.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001445
            End If
        Else
            J001445.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001445.Text))
        End If
        J001545.Text = StrConv(J001545.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001545.Text) Then
            J001545.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001545
            End If
        Else
            J001545.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001545.Text))
        End If
        ' Suffix 46 uses the same four boxes. Each block's box is narrowed, tested, and then
        ' either reset or formatted, in that order and only once.
        J001146.Text = StrConv(J001146.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001146.Text) Then
            J001146.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001146
            End If
        Else
            ' The formatted result of "-0.4" and "0.4" has a zero digit, just as a reset box does,
            ' yet neither raises ErrFlg.
            J001146.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001146.Text))
        End If
        J001246.Text = StrConv(J001246.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001246.Text) Then
            J001246.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001246
            End If
        Else
            J001246.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001246.Text))
        End If
        J001446.Text = StrConv(J001446.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001446.Text) Then
            J001446.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001446
            End If
        Else
            J001446.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001446.Text))
        End If
        J001546.Text = StrConv(J001546.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001546.Text) Then
            J001546.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001546
            End If
        Else
            J001546.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001546.Text))
        End If
        ' Suffix 47 follows the same four-box order.
        J001147.Text = StrConv(J001147.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001147.Text) Then
            J001147.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001147
            End If
        Else
            ' An input of "47.5" is a midpoint value; what matters for the result here is that the
            ' format writes a whole number with no decimal point.
            J001147.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001147.Text))
        End If
        J001247.Text = StrConv(J001247.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001247.Text) Then
            J001247.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001247
            End If
        Else
            J001247.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001247.Text))
        End If
        J001447.Text = StrConv(J001447.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001447.Text) Then
            J001447.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001447
            End If
        Else
            J001447.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001447.Text))
        End If
        J001547.Text = StrConv(J001547.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001547.Text) Then
            J001547.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001547
            End If
        Else
            J001547.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001547.Text))
        End If
        ' If a box in suffix 48 is the first failure, ErrTxt holds it, and the message at the end
        ' is shown once for the whole call.
        J001148.Text = StrConv(J001148.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001148.Text) Then
            J001148.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001148
            End If
        Else
            ' Text such as "0,000" is read as zero and written back with a single zero digit.
            J001148.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001148.Text))
        End If
        J001248.Text = StrConv(J001248.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001248.Text) Then
            J001248.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001248
            End If
        Else
            J001248.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001248.Text))
        End If
        J001448.Text = StrConv(J001448.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001448.Text) Then
            J001448.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001448
            End If
        Else
            J001448.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001448.Text))
        End If
        J001548.Text = StrConv(J001548.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001548.Text) Then
            J001548.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001548
            End If
        Else
            J001548.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001548.Text))
        End If
        ' Suffix 49 follows the same four-box order as the groups before it.
        J001149.Text = StrConv(J001149.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001149.Text) Then
            J001149.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001149
            End If
        Else
            ' A formatted value from an earlier call is parsed again here and written back
            ' unchanged, so repeated calls leave valid boxes as they were.
            J001149.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001149.Text))
        End If
        J001249.Text = StrConv(J001249.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001249.Text) Then
            J001249.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001249
            End If
        Else
            J001249.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001249.Text))
        End If
        J001449.Text = StrConv(J001449.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001449.Text) Then
            J001449.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001449
            End If
        Else
            J001449.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001449.Text))
        End If
        J001549.Text = StrConv(J001549.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001549.Text) Then
            J001549.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001549
            End If
        Else
            J001549.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001549.Text))
        End If
        ' Suffix 50 starts here. Full-width input in these boxes is handled the same way as in
        ' suffix 01.
        J001150.Text = StrConv(J001150.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001150.Text) Then
            J001150.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001150
            End If
        Else
            ' "5,000,000,000" is written back unchanged, since its separators already sit between
            ' groups of three.
            J001150.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001150.Text))
        End If
        J001250.Text = StrConv(J001250.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001250.Text) Then
            J001250.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001250
            End If
        Else
            J001250.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001250.Text))
        End If
        J001450.Text = StrConv(J001450.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001450.Text) Then
            J001450.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001450
            End If
        Else
            J001450.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001450.Text))
        End If
        J001550.Text = StrConv(J001550.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001550.Text) Then
            J001550.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001550
            End If
        Else
            J001550.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001550.Text))
        End If
        ' Suffix 51 uses the same four boxes.
        J001151.Text = StrConv(J001151.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001151.Text) Then
            J001151.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001151
            End If
        Else
            ' Values typed with many digits after the point, such as "51.000001", are written back
            ' as "51".
            J001151.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001151.Text))
        End If
        J001251.Text = StrConv(J001251.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001251.Text) Then
            J001251.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001251
            End If
        Else
            J001251.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001251.Text))
        End If
        J001451.Text = StrConv(J001451.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001451.Text) Then
            J001451.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001451
            End If
        Else
            J001451.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001451.Text))
        End If
        J001551.Text = StrConv(J001551.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001551.Text) Then
            J001551.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001551
            End If
        Else
            J001551.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001551.Text))
        End If
        ' Suffix 52 follows the same four-box order.
        J001152.Text = StrConv(J001152.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001152.Text) Then
            J001152.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001152
            End If
        Else
            ' A negative value in the millions, such as "-5200000", is written back as
            ' "-5,200,000".
            J001152.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001152.Text))
        End If
        J001252.Text = StrConv(J001252.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001252.Text) Then
            J001252.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001252
            End If
        Else
            J001252.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001252.Text))
        End If
        J001452.Text = StrConv(J001452.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001452.Text) Then
            J001452.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001452
            End If
        Else
            J001452.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001452.Text))
        End If
        J001552.Text = StrConv(J001552.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001552.Text) Then
            J001552.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001552
            End If
        Else
            J001552.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001552.Text))
        End If
        ' If every box in suffixes 01 to 52 passed and this one fails, J001153 becomes the focused
        ' box.
        J001153.Text = StrConv(J001153.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001153.Text) Then
            J001153.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001153
            End If
        Else
            ' The output does not depend on any other box; "530" is written back as "530".
            J001153.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001153.Text))
        End If
        J001253.Text = StrConv(J001253.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001253.Text) Then
            J001253.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001253
            End If
        Else
            J001253.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001253.Text))
        End If
        J001453.Text = StrConv(J001453.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001453.Text) Then
            J001453.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001453
            End If
        Else
            J001453.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001453.Text))
        End If
        J001553.Text = StrConv(J001553.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001553.Text) Then
            J001553.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001553
            End If
        Else
            J001553.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001553.Text))
        End If
        ' Suffix 54 follows the same four-box order.
        J001154.Text = StrConv(J001154.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001154.Text) Then
            J001154.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001154
            End If
        Else
            ' "54,321.09" is read as 54321.09 and written back as "54,321".
            J001154.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001154.Text))
        End If
        J001254.Text = StrConv(J001254.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001254.Text) Then
            J001254.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001254
            End If
        Else
            J001254.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001254.Text))
        End If
        J001454.Text = StrConv(J001454.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001454.Text) Then
            J001454.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001454
            End If
        Else
            J001454.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001454.Text))
        End If
        J001554.Text = StrConv(J001554.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001554.Text) Then
            J001554.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001554
            End If
        Else
            J001554.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001554.Text))
        End If
        ' Suffix 55 starts here. Its boxes are narrowed, tested, and then reset or formatted just
        ' as in suffix 01.
        J001155.Text = StrConv(J001155.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001155.Text) Then
            J001155.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001155
            End If
        Else
            ' A value of "55" with surrounding white space is written back as "55".
            J001155.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001155.Text))
        End If
        J001255.Text = StrConv(J001255.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001255.Text) Then
            J001255.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001255
            End If
        Else
            J001255.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001255.Text))
        End If
        J001455.Text = StrConv(J001455.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001455.Text) Then
            J001455.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001455
            End If
        Else
            J001455.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001455.Text))
        End If
        J001555.Text = StrConv(J001555.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001555.Text) Then
            J001555.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001555
            End If
        Else
            J001555.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001555.Text))
        End If
        ' Suffix 56 uses the same four boxes in the same order.
        J001156.Text = StrConv(J001156.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001156.Text) Then
            J001156.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001156
            End If
        Else
            ' "560000" is written back as "560,000".
            J001156.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001156.Text))
        End If
        J001256.Text = StrConv(J001256.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001256.Text) Then
            J001256.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001256
            End If
        Else
            J001256.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001256.Text))
        End If
        J001456.Text = StrConv(J001456.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001456.Text) Then
            J001456.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001456
            End If
        Else
            J001456.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001456.Text))
        End If
        J001556.Text = StrConv(J001556.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001556.Text) Then
            J001556.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001556
            End If
        Else
            J001556.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001556.Text))
        End If
        ' Suffix 57 follows the same four-box order.
        J001157.Text = StrConv(J001157.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001157.Text) Then
            J001157.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001157
            End If
        Else
            ' A value of "-57.2" is written back as "-57".
            J001157.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001157.Text))
        End If
        J001257.Text = StrConv(J001257.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001257.Text) Then
            J001257.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001257
            End If
        Else
            J001257.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001257.Text))
        End If
        J001457.Text = StrConv(J001457.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001457.Text) Then
            J001457.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001457
            End If
        Else
            J001457.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001457.Text))
        End If
        J001557.Text = StrConv(J001557.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001557.Text) Then
            J001557.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001557
            End If
        Else
            J001557.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001557.Text))
        End If
        ' If every box in suffixes 01 to 57 passed, a failure here is the one that takes focus.
        J001158.Text = StrConv(J001158.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001158.Text) Then
            J001158.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001158
            End If
        Else
            ' "5,8" is read as 58 and written back as "58", since separator positions are not
            ' checked.
            J001158.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001158.Text))
        End If
        J001258.Text = StrConv(J001258.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001258.Text) Then
            J001258.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001258
            End If
        Else
            J001258.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001258.Text))
        End If
        J001458.Text = StrConv(J001458.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001458.Text) Then
            J001458.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001458
            End If
        Else
            J001458.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001458.Text))
        End If
        J001558.Text = StrConv(J001558.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001558.Text) Then
            J001558.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001558
            End If
        Else
            J001558.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001558.Text))
        End If
        ' Suffix 59 is the next to last group, and it follows the same four-box order.
        J001159.Text = StrConv(J001159.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001159.Text) Then
            J001159.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001159
            End If
        Else
            ' "590000000" is written back as "590,000,000".
            J001159.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001159.Text))
        End If
        J001259.Text = StrConv(J001259.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001259.Text) Then
            J001259.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001259
            End If
        Else
            J001259.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001259.Text))
        End If
        J001459.Text = StrConv(J001459.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001459.Text) Then
            J001459.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001459
            End If
        Else
            J001459.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001459.Text))
        End If
        J001559.Text = StrConv(J001559.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001559.Text) Then
            J001559.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001559
            End If
        Else
            J001559.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001559.Text))
        End If
        ' Suffix 60 is the last group. Nothing after this point changes any field's text, so every
        ' box already holds its final value before the result is decided.
        J001160.Text = StrConv(J001160.Text, VbStrConv.Narrow)
        ' J001160 is the first box of the last group. It takes focus only when all 266 boxes
        ' checked before it passed.
        If Not IsNumeric(J001160.Text) Then
            J001160.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ' If J001160 is the first failure, it is recorded here, and only three boxes
                ' remain to be checked after it.
                ErrTxt = J001160
            End If
        Else
            ' A valid value here is written back in the same grouped whole-number form as in every
            ' other box.
            J001160.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001160.Text))
        End If
        J001260.Text = StrConv(J001260.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001260.Text) Then
            J001260.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001260
            End If
        Else
            J001260.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001260.Text))
        End If
        J001460.Text = StrConv(J001460.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001460.Text) Then
            J001460.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrTxt = J001460
            End If
        Else
            J001460.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001460.Text))
        End If
        ' J001560 is the last box checked in the method.
        J001560.Text = StrConv(J001560.Text, VbStrConv.Narrow)
        If Not IsNumeric(J001560.Text) Then
            ' If every box fails, all 270 are reset to "0" and focus goes to J001101, the first
            ' box checked.
            J001560.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ' This is the last place a failing box can be recorded. If J001560 is the only
                ' failure, it is recorded here and receives focus.
                ErrTxt = J001560
            End If
        Else
            ' After this line every box holds either "0" or a grouped whole number.
            J001560.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J001560.Text))
        End If
        ' This is reached only after every field has been processed. One pass reports all invalid
        ' fields at once, each shown as 0, rather than stopping at the first.
        If ErrFlg = True Then
            ' The message asks the user to review their input but does not name a field. The only
            ' thing that identifies the offending field is the focus move on the next line.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Focus goes to the first failing field in check order. Other fields that were reset
            ' to 0 are not pointed out in any other way.
            ErrTxt.Focus()
        Else
            ' This is the only place the result becomes True. That happens only when no field
            ' failed, and every field then holds a separator-formatted whole number.
            Gamen_Check = True
        End If
    End Function

    ''' <summary>
    ''' Numeric test used by Gamen_Check. Passes only text that Decimal.Parse accepts with the
    ''' current culture, so every field that passes can be formatted.
    ''' </summary>
    Private Function IsNumeric(ByVal value As String) As Boolean
        ' parsed only receives the value from TryParse and is discarded afterwards. Gamen_Check
        ' parses the text a second time when it formats a box.
        Dim parsed As Decimal
        ' TryParse uses the default number styles and the current culture. It returns False
        ' without throwing for Nothing, an empty string, text with no digits, and values that
        ' overflow a decimal.
        Return Decimal.TryParse(value, parsed)
    End Function
End Class
