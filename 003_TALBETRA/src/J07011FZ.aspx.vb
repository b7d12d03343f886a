' Normalises and validates 300 amount TextBoxes of an ASP.NET Web Forms page in a single pass.
' Gamen_Check visits the fields in a fixed order, narrows each entry to half-width, tests it with
' the class's own IsNumeric, and writes back either a thousands-grouped whole number or 0. Two
' locals, hasError and NextCltrl, carry state across all 300 blocks: the first failing field is
' remembered, and after the last block a message is shown and focus moves to that field. IsNumeric
' wraps Decimal.TryParse, so every block accepts exactly what that call accepts.
Imports System.Data.SqlClient
Imports TALBETRA.BaseClass
Imports TALBETRA.J07011FA
Imports TALBETRA.CommonUtil

Partial Public Class J07011FZ画
    Inherits System.Web.UI.Page

#Region " 画面チェック処理 "
    ''' <summary>
    ''' 画面チェック処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Gamen_Check() As Boolean

        ' Normalises and checks every amount field on the page before saving. Each field is
        ' narrowed to half-width, tested with IsNumeric, then either reformatted with thousands
        ' separators or reset to 0. There is no early exit, so all 300 fields are rewritten even
        ' after the first error. Returns True only when every field was numeric.
        Dim hasError As Boolean = False
        ' Holds the first invalid field in check order and stays Nothing while hasError is False.
        ' Whenever hasError is True, this is set, because both are assigned together.
        Dim NextCltrl As TextBox = Nothing

        ' Narrowing must come before parsing because Decimal.Parse reads only ASCII digits. For
        ' example, full-width "１２３４５" becomes "12345" here and then "12,345" below. The narrowed
        ' text is written back to the field either way.
        J001101.Text = StrConv(J001101.Text, VbStrConv.Narrow)
        ' An empty or whitespace-only field fails IsNumeric. A blank cell is therefore reset to 0
        ' and blocks the save, just like non-numeric text.
        If IsNumeric(J001101.Text) = False Then
            ' The Integer 0 is implicitly converted to the string "0". This matches what the
            ' format below produces for a valid zero, so a reset field looks the same as an
            ' entered zero.
            J001101.Text = 0
            ' The colon keeps both assignments inside the single-line If. Only the first invalid
            ' field in check order is recorded, and later errors leave NextCltrl unchanged.
            If hasError = False Then hasError = True : NextCltrl = J001101
        Else
            ' The trailing 0 in the pattern makes zero print as "0" rather than an empty string.
            ' Examples: 1234567 gives "1,234,567", and -1234 gives "-1,234". A fraction is rounded
            ' to a whole number, so 1234.5 shows as "1,235". Digits beyond the twelve placeholders
            ' are still printed, with separators repeating, so 1234567890123 gives
            ' "1,234,567,890,123".
            J001101.Text = String.Format("{0:###,###,###,##0}", CDec(J001101.Text))
        End If

        ' Every block that follows repeats the same narrow, test, reset-or-format steps. Block
        ' order is the only thing that decides which invalid field gets focus.
        J001201.Text = StrConv(J001201.Text, VbStrConv.Narrow)
        ' IsNumeric here resolves to the private String function at the end of this class, not to
        ' the Visual Basic runtime function of the same name, because a member of the class hides
        ' the imported module function. Every block's acceptance rule is therefore
        ' Decimal.TryParse.
        If IsNumeric(J001201.Text) = False Then
            ' J001201 is field 2 of 300. If J001101 already failed, this reset still runs, but
            ' NextCltrl keeps pointing at J001101 because hasError is already True when the next
            ' line is reached.
            J001201.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001201
        Else
            ' Text that already carries separators, such as "12,345" left by an earlier run of
            ' this check, passes TryParse because group separators are allowed, and comes back as
            ' "12,345". A second run over the same page therefore leaves valid fields unchanged.
            J001201.Text = String.Format("{0:###,###,###,##0}", CDec(J001201.Text))
        End If

        ' Within each suffix, J0161xx is checked between J0012xx and J0014xx. If both J016101 and
        ' J001401 are invalid, J016101 gets focus.
        J016101.Text = StrConv(J016101.Text, VbStrConv.Narrow)
        ' J016101 is field 3. TryParse allows white space at either end, so " 500 " passes here,
        ' and the format below writes "500" without the spaces.
        If IsNumeric(J016101.Text) = False Then
            J016101.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J016101
        Else
            ' Leading zeros are lost in the conversion, so "000750" becomes the value 750 and is
            ' shown as "750".
            J016101.Text = String.Format("{0:###,###,###,##0}", CDec(J016101.Text))
        End If

        J001401.Text = StrConv(J001401.Text, VbStrConv.Narrow)
        ' J001401 is field 4. TryParse does not accept exponent notation, so "1E3" fails and the
        ' box is reset to 0 instead of being read as 1000.
        If IsNumeric(J001401.Text) = False Then
            J001401.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001401
        Else
            ' Three digits get no separator and four digits get one, so 999 is shown as "999" and
            ' 1000 as "1,000".
            J001401.Text = String.Format("{0:###,###,###,##0}", CDec(J001401.Text))
        End If

        J001501.Text = StrConv(J001501.Text, VbStrConv.Narrow)
        ' J001501 is field 5. Parentheses are not part of the number style TryParse uses, so an
        ' entry such as "(200)" fails and becomes 0 instead of -200.
        If IsNumeric(J001501.Text) = False Then
            J001501.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001501
        Else
            ' Midpoints round away from zero in this format, so 0.5 shows as "1" and 2.5 as "3",
            ' while 0.4 shows as "0". An entry of 9.99 is written back as "10", so the box no
            ' longer holds what was typed.
            J001501.Text = String.Format("{0:###,###,###,##0}", CDec(J001501.Text))
        End If

        ' J001601 closes suffix 01. Each of suffixes 01 to 30 has six fields in the order J0011,
        ' J0012, J0161, J0014, J0015, J0016.
        J001601.Text = StrConv(J001601.Text, VbStrConv.Narrow)
        ' J001601 is field 6 and closes suffix 01. A hexadecimal form such as "0x1F" fails
        ' TryParse, so it is reset to 0.
        If IsNumeric(J001601.Text) = False Then
            J001601.Text = 0
            ' Because hasError is tested before assigning, an invalid J001601 becomes the focus
            ' target only when fields 1 to 5 all passed.
            If hasError = False Then hasError = True : NextCltrl = J001601
        Else
            ' Negative fractions also round away from zero: -1234567.5 is written as "-1,234,568",
            ' with the sign before the first group.
            J001601.Text = String.Format("{0:###,###,###,##0}", CDec(J001601.Text))
        End If

        ' Suffix 02 starts here. Fields are checked by suffix first and column second. If J001201
        ' and J001102 are both invalid, J001201 gets focus because all of suffix 01 comes before
        ' this block.
        J001102.Text = StrConv(J001102.Text, VbStrConv.Narrow)
        ' J001102 is field 7. Full-width text such as "１，０００" was narrowed to "1,000" on the line
        ' above, so it passes here and is written back as "1,000".
        If IsNumeric(J001102.Text) = False Then
            ' Resetting this box touches no other field. Each block reads and writes only its own
            ' TextBox, so no relation between columns or suffixes, such as a total, is checked
            ' anywhere in this method.
            J001102.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001102
        Else
            ' Very small fractions disappear in the display: "0.0001" parses, formats as "0", and
            ' the box then reads "0".
            J001102.Text = String.Format("{0:###,###,###,##0}", CDec(J001102.Text))
        End If

        J001202.Text = StrConv(J001202.Text, VbStrConv.Narrow)
        ' J001202 is field 8. A currency symbol is not allowed by the number style TryParse uses,
        ' so "$500" fails and the box becomes 0 even though it contains digits.
        If IsNumeric(J001202.Text) = False Then
            J001202.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001202
        Else
            ' Only one decimal separator is accepted, so text such as "12.345.678" fails the test
            ' above and is reset; it never reaches this format.
            J001202.Text = String.Format("{0:###,###,###,##0}", CDec(J001202.Text))
        End If

        J016102.Text = StrConv(J016102.Text, VbStrConv.Narrow)
        ' J016102 is field 9. A full-width minus, as in "－５", narrows to "-5", passes TryParse and
        ' is shown as "-5".
        If IsNumeric(J016102.Text) = False Then
            J016102.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J016102
        Else
            ' The pattern has no decimal places, so "1,234.56" comes back as "1,235". Code that
            ' reads this box afterwards gets the rounded whole number, and the cents are gone from
            ' the page.
            J016102.Text = String.Format("{0:###,###,###,##0}", CDec(J016102.Text))
        End If

        J001402.Text = StrConv(J001402.Text, VbStrConv.Narrow)
        ' J001402 is field 10. White space is accepted only at the ends, so "1 000" with an inner
        ' space fails and the box is reset to 0.
        If IsNumeric(J001402.Text) = False Then
            J001402.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001402
        Else
            J001402.Text = String.Format("{0:###,###,###,##0}", CDec(J001402.Text))
        End If

        J001502.Text = StrConv(J001502.Text, VbStrConv.Narrow)
        ' J001502 is field 11. A value beyond the Decimal range, such as 1 followed by 29 zeros,
        ' makes TryParse return False, so an over-long entry is reset to 0 and does not reach
        ' CDec.
        If IsNumeric(J001502.Text) = False Then
            J001502.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001502
        Else
            ' CDec converts the same narrowed text that passed TryParse, and both read it with the
            ' current culture, so the group and decimal separators accepted by the test are the
            ' ones CDec expects.
            J001502.Text = String.Format("{0:###,###,###,##0}", CDec(J001502.Text))
        End If

        J001602.Text = StrConv(J001602.Text, VbStrConv.Narrow)
        If IsNumeric(J001602.Text) = False Then
            J001602.Text = 0
            ' J001602 is field 12, the last of suffix 02. It is recorded as the focus target only
            ' when fields 1 to 11 all passed.
            If hasError = False Then hasError = True : NextCltrl = J001602
        Else
            ' A leading plus sign is accepted, so "+75" passes and is shown as "75", because the
            ' format prints a sign only for negative values.
            J001602.Text = String.Format("{0:###,###,###,##0}", CDec(J001602.Text))
        End If

        J001103.Text = StrConv(J001103.Text, VbStrConv.Narrow)
        ' Suffix 03 begins at field 13 (2 × 6 + 1). A lone sign such as "-" fails here because
        ' TryParse needs at least one digit, so the box is reset and not taken as zero.
        If IsNumeric(J001103.Text) = False Then
            J001103.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001103
        Else
            J001103.Text = String.Format("{0:###,###,###,##0}", CDec(J001103.Text))
        End If

        J001203.Text = StrConv(J001203.Text, VbStrConv.Narrow)
        ' J001203 is field 14. Mixed text such as "12a" fails as a whole, because TryParse does
        ' not read a leading numeric part, so the box becomes "0" and not "12".
        If IsNumeric(J001203.Text) = False Then
            J001203.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001203
        Else
            J001203.Text = String.Format("{0:###,###,###,##0}", CDec(J001203.Text))
        End If

        J016103.Text = StrConv(J016103.Text, VbStrConv.Narrow)
        ' J016103 is field 15. Each J0161xx box follows the same rule and the same pattern as its
        ' neighbours, and no column is exempt from the numeric test.
        If IsNumeric(J016103.Text) = False Then
            J016103.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J016103
        Else
            J016103.Text = String.Format("{0:###,###,###,##0}", CDec(J016103.Text))
        End If

        J001403.Text = StrConv(J001403.Text, VbStrConv.Narrow)
        ' J001403 is field 16. No bound is applied to the value, so "-5" passes just like "5", and
        ' a negative amount is kept and shown with its sign.
        If IsNumeric(J001403.Text) = False Then
            J001403.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001403
        Else
            J001403.Text = String.Format("{0:###,###,###,##0}", CDec(J001403.Text))
        End If

        J001503.Text = StrConv(J001503.Text, VbStrConv.Narrow)
        ' J001503 is field 17. A negative four-digit value such as "-1000" becomes "-1,000", while
        ' "-999" stays "-999" with no separator.
        If IsNumeric(J001503.Text) = False Then
            J001503.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001503
        Else
            J001503.Text = String.Format("{0:###,###,###,##0}", CDec(J001503.Text))
        End If

        J001603.Text = StrConv(J001603.Text, VbStrConv.Narrow)
        If IsNumeric(J001603.Text) = False Then
            J001603.Text = 0
            ' If J001603 (field 18) and J001104 (field 19) both fail, this line runs first, so
            ' J001603 takes the focus.
            If hasError = False Then hasError = True : NextCltrl = J001603
        Else
            J001603.Text = String.Format("{0:###,###,###,##0}", CDec(J001603.Text))
        End If

        J001104.Text = StrConv(J001104.Text, VbStrConv.Narrow)
        ' Suffix 04 starts at field 19 (3 × 6 + 1). A mix of full-width and half-width digits such
        ' as "１2３" narrows to "123" and passes.
        If IsNumeric(J001104.Text) = False Then
            J001104.Text = 0
            ' hasError is only ever set to True in this method and never back to False, so one
            ' failure in any of the 300 blocks is enough for the method to return False.
            If hasError = False Then hasError = True : NextCltrl = J001104
        Else
            J001104.Text = String.Format("{0:###,###,###,##0}", CDec(J001104.Text))
        End If

        J001204.Text = StrConv(J001204.Text, VbStrConv.Narrow)
        If IsNumeric(J001204.Text) = False Then
            ' After a failed run this box reads "0", which passes the test. A second submit
            ' without editing no longer fails on this field, and the zero is kept as its value.
            J001204.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001204
        Else
            J001204.Text = String.Format("{0:###,###,###,##0}", CDec(J001204.Text))
        End If

        J016104.Text = StrConv(J016104.Text, VbStrConv.Narrow)
        ' J016104 is field 21. Kanji numerals are not changed by narrowing, so "百" fails here and
        ' the box becomes 0.
        If IsNumeric(J016104.Text) = False Then
            J016104.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J016104
        Else
            ' Twelve digits fill the pattern exactly, so 999999999999 is written as
            ' "999,999,999,999".
            J016104.Text = String.Format("{0:###,###,###,##0}", CDec(J016104.Text))
        End If

        J001404.Text = StrConv(J001404.Text, VbStrConv.Narrow)
        ' J001404 is field 22. Two signs, as in "--5", fail TryParse and reset the box.
        If IsNumeric(J001404.Text) = False Then
            J001404.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001404
        Else
            J001404.Text = String.Format("{0:###,###,###,##0}", CDec(J001404.Text))
        End If

        J001504.Text = StrConv(J001504.Text, VbStrConv.Narrow)
        ' J001504 is field 23. A blank ASP.NET TextBox returns an empty string from Text rather
        ' than Nothing, so a blank box reaches StrConv and TryParse as "".
        If IsNumeric(J001504.Text) = False Then
            J001504.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001504
        Else
            J001504.Text = String.Format("{0:###,###,###,##0}", CDec(J001504.Text))
        End If

        J001604.Text = StrConv(J001604.Text, VbStrConv.Narrow)
        ' J001604 is field 24 and closes suffix 04. If it is the only failure among fields 1 to
        ' 24, it takes the focus.
        If IsNumeric(J001604.Text) = False Then
            J001604.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001604
        Else
            J001604.Text = String.Format("{0:###,###,###,##0}", CDec(J001604.Text))
        End If

        J001105.Text = StrConv(J001105.Text, VbStrConv.Narrow)
        ' Suffix 05 starts at field 25 (4 × 6 + 1). A full-width decimal point is narrowed as
        ' well, so "１．５" becomes "1.5", passes, and is shown as "2".
        If IsNumeric(J001105.Text) = False Then
            J001105.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001105
        Else
            J001105.Text = String.Format("{0:###,###,###,##0}", CDec(J001105.Text))
        End If

        J001205.Text = StrConv(J001205.Text, VbStrConv.Narrow)
        ' J001205 is field 26. Several zeros, such as "000", parse as zero and are written back as
        ' the single "0" that the pattern's last placeholder forces.
        If IsNumeric(J001205.Text) = False Then
            J001205.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001205
        Else
            J001205.Text = String.Format("{0:###,###,###,##0}", CDec(J001205.Text))
        End If

        J016105.Text = StrConv(J016105.Text, VbStrConv.Narrow)
        ' J016105 is field 27. A leading point with no digit before it, as in ".5", is accepted
        ' and, after rounding, is shown as "1".
        If IsNumeric(J016105.Text) = False Then
            J016105.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J016105
        Else
            J016105.Text = String.Format("{0:###,###,###,##0}", CDec(J016105.Text))
        End If

        J001405.Text = StrConv(J001405.Text, VbStrConv.Narrow)
        ' J001405 is field 28. Each field is rounded on its own, so three boxes holding 0.4 are
        ' each written back as "0", and their displayed total becomes 0 rather than 1.2.
        If IsNumeric(J001405.Text) = False Then
            J001405.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001405
        Else
            J001405.Text = String.Format("{0:###,###,###,##0}", CDec(J001405.Text))
        End If

        J001505.Text = StrConv(J001505.Text, VbStrConv.Narrow)
        ' J001505 is field 29. Decimal.MaxValue itself, 79228162514264337593543950335, still
        ' passes and is written as "79,228,162,514,264,337,593,543,950,335", so the only length
        ' limit is the Decimal range.
        If IsNumeric(J001505.Text) = False Then
            J001505.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001505
        Else
            J001505.Text = String.Format("{0:###,###,###,##0}", CDec(J001505.Text))
        End If

        J001605.Text = StrConv(J001605.Text, VbStrConv.Narrow)
        ' J001605 is field 30 and ends suffix 05, so the first five suffixes together hold 30
        ' fields.
        If IsNumeric(J001605.Text) = False Then
            J001605.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001605
        Else
            J001605.Text = String.Format("{0:###,###,###,##0}", CDec(J001605.Text))
        End If

        J001106.Text = StrConv(J001106.Text, VbStrConv.Narrow)
        ' Suffix 06 starts at field 31 (5 × 6 + 1). If J001605 also failed, focus stays on J001605
        ' because its block ran first.
        If IsNumeric(J001106.Text) = False Then
            J001106.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001106
        Else
            J001106.Text = String.Format("{0:###,###,###,##0}", CDec(J001106.Text))
        End If

        J001206.Text = StrConv(J001206.Text, VbStrConv.Narrow)
        ' J001206 is field 32. Words such as "Infinity" fail, because Decimal has no infinite or
        ' not-a-number value for TryParse to produce.
        If IsNumeric(J001206.Text) = False Then
            J001206.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001206
        Else
            J001206.Text = String.Format("{0:###,###,###,##0}", CDec(J001206.Text))
        End If

        J016106.Text = StrConv(J016106.Text, VbStrConv.Narrow)
        ' J016106 is field 33. A value with separators and decimals, such as "1,000.00", passes
        ' and is shortened to "1,000".
        If IsNumeric(J016106.Text) = False Then
            J016106.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J016106
        Else
            J016106.Text = String.Format("{0:###,###,###,##0}", CDec(J016106.Text))
        End If

        J001406.Text = StrConv(J001406.Text, VbStrConv.Narrow)
        ' J001406 is field 34. A tab or line break at either end also counts as white space, so
        ' "42" followed by a newline passes and is stored as "42".
        If IsNumeric(J001406.Text) = False Then
            J001406.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001406
        Else
            J001406.Text = String.Format("{0:###,###,###,##0}", CDec(J001406.Text))
        End If

        J001506.Text = StrConv(J001506.Text, VbStrConv.Narrow)
        ' J001506 is field 35. NextCltrl is declared As TextBox, so every control assigned to it
        ' in these blocks must be a TextBox or derive from one.
        If IsNumeric(J001506.Text) = False Then
            J001506.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001506
        Else
            J001506.Text = String.Format("{0:###,###,###,##0}", CDec(J001506.Text))
        End If

        J001606.Text = StrConv(J001606.Text, VbStrConv.Narrow)
        ' J001606 is field 36 and ends suffix 06 (6 × 6). If J001606 and J001107 both fail,
        ' J001606 keeps the focus.
        If IsNumeric(J001606.Text) = False Then
            J001606.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001606
        Else
            J001606.Text = String.Format("{0:###,###,###,##0}", CDec(J001606.Text))
        End If

        J001107.Text = StrConv(J001107.Text, VbStrConv.Narrow)
        ' Suffix 07 starts at field 37 (6 × 6 + 1). The method has no early return, so a call runs
        ' all 300 tests and writes whether the first field fails or none do.
        If IsNumeric(J001107.Text) = False Then
            J001107.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001107
        Else
            J001107.Text = String.Format("{0:###,###,###,##0}", CDec(J001107.Text))
        End If

        J001207.Text = StrConv(J001207.Text, VbStrConv.Narrow)
        If IsNumeric(J001207.Text) = False Then
            J001207.Text = 0
            ' The message after the last block appears once per call however many fields were
            ' reset, and its text names no field. Only the focus marks J001207 (field 38), and
            ' only if it failed first.
            If hasError = False Then hasError = True : NextCltrl = J001207
        Else
            J001207.Text = String.Format("{0:###,###,###,##0}", CDec(J001207.Text))
        End If

        J016107.Text = StrConv(J016107.Text, VbStrConv.Narrow)
        If IsNumeric(J016107.Text) = False Then
            J016107.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J016107
        Else
            J016107.Text = String.Format("{0:###,###,###,##0}", CDec(J016107.Text))
        End If

        J001407.Text = StrConv(J001407.Text, VbStrConv.Narrow)
        ' Both branches assign Text, so after this block J001407, field 40, holds either "0" or a
        ' grouped whole number, never the raw entry.
        If IsNumeric(J001407.Text) = False Then
            J001407.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001407
        Else
            J001407.Text = String.Format("{0:###,###,###,##0}", CDec(J001407.Text))
        End If

        J001507.Text = StrConv(J001507.Text, VbStrConv.Narrow)
        If IsNumeric(J001507.Text) = False Then
            J001507.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001507
        Else
            J001507.Text = String.Format("{0:###,###,###,##0}", CDec(J001507.Text))
        End If

        J001607.Text = StrConv(J001607.Text, VbStrConv.Narrow)
        ' J001607 is field 42 and closes suffix 07 (7 × 6). If it and J001108 (field 43) both
        ' fail, J001607 keeps the focus.
        If IsNumeric(J001607.Text) = False Then
            J001607.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001607
        Else
            J001607.Text = String.Format("{0:###,###,###,##0}", CDec(J001607.Text))
        End If

        J001108.Text = StrConv(J001108.Text, VbStrConv.Narrow)
        ' Suffix 08 starts at field 43 (7 × 6 + 1). Its six boxes follow the column order of
        ' suffix 01, so J016108 is again the third of the six.
        If IsNumeric(J001108.Text) = False Then
            J001108.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001108
        Else
            J001108.Text = String.Format("{0:###,###,###,##0}", CDec(J001108.Text))
        End If

        J001208.Text = StrConv(J001208.Text, VbStrConv.Narrow)
        If IsNumeric(J001208.Text) = False Then
            J001208.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001208
        Else
            J001208.Text = String.Format("{0:###,###,###,##0}", CDec(J001208.Text))
        End If

        J016108.Text = StrConv(J016108.Text, VbStrConv.Narrow)
        ' J016108 is field 45. If J001208 (field 44) also failed, J001208 keeps the focus because
        ' it is tested one block earlier.
        If IsNumeric(J016108.Text) = False Then
            J016108.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J016108
        Else
            J016108.Text = String.Format("{0:###,###,###,##0}", CDec(J016108.Text))
        End If

        J001408.Text = StrConv(J001408.Text, VbStrConv.Narrow)
        If IsNumeric(J001408.Text) = False Then
            J001408.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001408
        Else
            J001408.Text = String.Format("{0:###,###,###,##0}", CDec(J001408.Text))
        End If

        J001508.Text = StrConv(J001508.Text, VbStrConv.Narrow)
        If IsNumeric(J001508.Text) = False Then
            J001508.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001508
        Else
            J001508.Text = String.Format("{0:###,###,###,##0}", CDec(J001508.Text))
        End If

        J001608.Text = StrConv(J001608.Text, VbStrConv.Narrow)
        ' J001608 is field 48 and ends suffix 08. An error here takes the focus only if fields 1
        ' to 47 all passed.
        If IsNumeric(J001608.Text) = False Then
            J001608.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001608
        Else
            J001608.Text = String.Format("{0:###,###,###,##0}", CDec(J001608.Text))
        End If

        J001109.Text = StrConv(J001109.Text, VbStrConv.Narrow)
        ' Suffix 09 starts at field 49 (8 × 6 + 1). A valid entry is reassigned even when it is
        ' already in final form, so "49" is written back as "49".
        If IsNumeric(J001109.Text) = False Then
            J001109.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001109
        Else
            J001109.Text = String.Format("{0:###,###,###,##0}", CDec(J001109.Text))
        End If

        J001209.Text = StrConv(J001209.Text, VbStrConv.Narrow)
        If IsNumeric(J001209.Text) = False Then
            J001209.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001209
        Else
            J001209.Text = String.Format("{0:###,###,###,##0}", CDec(J001209.Text))
        End If

        J016109.Text = StrConv(J016109.Text, VbStrConv.Narrow)
        If IsNumeric(J016109.Text) = False Then
            J016109.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J016109
        Else
            J016109.Text = String.Format("{0:###,###,###,##0}", CDec(J016109.Text))
        End If

        J001409.Text = StrConv(J001409.Text, VbStrConv.Narrow)
        ' J001409 is field 52. An invalid value here does not stop J001509 and J001609 below from
        ' being narrowed and formatted.
        If IsNumeric(J001409.Text) = False Then
            J001409.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001409
        Else
            J001409.Text = String.Format("{0:###,###,###,##0}", CDec(J001409.Text))
        End If

        J001509.Text = StrConv(J001509.Text, VbStrConv.Narrow)
        If IsNumeric(J001509.Text) = False Then
            J001509.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001509
        Else
            J001509.Text = String.Format("{0:###,###,###,##0}", CDec(J001509.Text))
        End If

        J001609.Text = StrConv(J001609.Text, VbStrConv.Narrow)
        ' J001609 is field 54, the last of the 54 fields that come before suffix 10.
        If IsNumeric(J001609.Text) = False Then
            J001609.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001609
        Else
            J001609.Text = String.Format("{0:###,###,###,##0}", CDec(J001609.Text))
        End If

        ' Suffix 10 starts here, at field 55 of 300 (9 suffixes × 6 = 54 fields before it). An
        ' error here takes focus only if all 54 earlier fields were numeric.
        J001110.Text = StrConv(J001110.Text, VbStrConv.Narrow)
        If IsNumeric(J001110.Text) = False Then
            J001110.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001110
        Else
            J001110.Text = String.Format("{0:###,###,###,##0}", CDec(J001110.Text))
        End If

        J001210.Text = StrConv(J001210.Text, VbStrConv.Narrow)
        ' J001210 is field 56. If J001110 (field 55) also failed, the hasError test leaves the
        ' focus on J001110.
        If IsNumeric(J001210.Text) = False Then
            J001210.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001210
        Else
            J001210.Text = String.Format("{0:###,###,###,##0}", CDec(J001210.Text))
        End If

        J016110.Text = StrConv(J016110.Text, VbStrConv.Narrow)
        If IsNumeric(J016110.Text) = False Then
            J016110.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J016110
        Else
            J016110.Text = String.Format("{0:###,###,###,##0}", CDec(J016110.Text))
        End If

        J001410.Text = StrConv(J001410.Text, VbStrConv.Narrow)
        ' J001410 is field 58. A fraction is never an error in itself: TryParse accepts the
        ' unrounded text, and rounding happens only in the format.
        If IsNumeric(J001410.Text) = False Then
            J001410.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001410
        Else
            J001410.Text = String.Format("{0:###,###,###,##0}", CDec(J001410.Text))
        End If

        J001510.Text = StrConv(J001510.Text, VbStrConv.Narrow)
        If IsNumeric(J001510.Text) = False Then
            J001510.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001510
        Else
            J001510.Text = String.Format("{0:###,###,###,##0}", CDec(J001510.Text))
        End If

        J001610.Text = StrConv(J001610.Text, VbStrConv.Narrow)
        ' J001610 is field 60 and closes suffix 10 (10 × 6).
        If IsNumeric(J001610.Text) = False Then
            J001610.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001610
        Else
            J001610.Text = String.Format("{0:###,###,###,##0}", CDec(J001610.Text))
        End If

        J001111.Text = StrConv(J001111.Text, VbStrConv.Narrow)
        ' Suffix 11 starts at field 61 (10 × 6 + 1). If J001610 (field 60) and J001111 both fail,
        ' J001610 keeps the focus.
        If IsNumeric(J001111.Text) = False Then
            J001111.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001111
        Else
            J001111.Text = String.Format("{0:###,###,###,##0}", CDec(J001111.Text))
        End If

        J001211.Text = StrConv(J001211.Text, VbStrConv.Narrow)
        If IsNumeric(J001211.Text) = False Then
            J001211.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001211
        Else
            J001211.Text = String.Format("{0:###,###,###,##0}", CDec(J001211.Text))
        End If

        J016111.Text = StrConv(J016111.Text, VbStrConv.Narrow)
        ' J016111 is field 63. The J0161 column is third in every six-field suffix, so its field
        ' number is 6 × suffix − 3, here 66 − 3.
        If IsNumeric(J016111.Text) = False Then
            J016111.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J016111
        Else
            J016111.Text = String.Format("{0:###,###,###,##0}", CDec(J016111.Text))
        End If

        J001411.Text = StrConv(J001411.Text, VbStrConv.Narrow)
        If IsNumeric(J001411.Text) = False Then
            J001411.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001411
        Else
            J001411.Text = String.Format("{0:###,###,###,##0}", CDec(J001411.Text))
        End If

        J001511.Text = StrConv(J001511.Text, VbStrConv.Narrow)
        If IsNumeric(J001511.Text) = False Then
            J001511.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001511
        Else
            J001511.Text = String.Format("{0:###,###,###,##0}", CDec(J001511.Text))
        End If

        J001611.Text = StrConv(J001611.Text, VbStrConv.Narrow)
        ' J001611 is field 66. A J0016 box always sits at 6 × suffix, here 6 × 11.
        If IsNumeric(J001611.Text) = False Then
            J001611.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001611
        Else
            J001611.Text = String.Format("{0:###,###,###,##0}", CDec(J001611.Text))
        End If

        J001112.Text = StrConv(J001112.Text, VbStrConv.Narrow)
        ' Suffix 12 starts at field 67. J0011 boxes in suffixes 01 to 30 sit at 6 × suffix − 5,
        ' here 72 − 5.
        If IsNumeric(J001112.Text) = False Then
            J001112.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001112
        Else
            J001112.Text = String.Format("{0:###,###,###,##0}", CDec(J001112.Text))
        End If

        J001212.Text = StrConv(J001212.Text, VbStrConv.Narrow)
        If IsNumeric(J001212.Text) = False Then
            J001212.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001212
        Else
            J001212.Text = String.Format("{0:###,###,###,##0}", CDec(J001212.Text))
        End If

        J016112.Text = StrConv(J016112.Text, VbStrConv.Narrow)
        If IsNumeric(J016112.Text) = False Then
            J016112.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J016112
        Else
            J016112.Text = String.Format("{0:###,###,###,##0}", CDec(J016112.Text))
        End If

        J001412.Text = StrConv(J001412.Text, VbStrConv.Narrow)
        ' J001412 is field 70, from 6 × suffix − 2 for the J0014 column.
        If IsNumeric(J001412.Text) = False Then
            J001412.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001412
        Else
            J001412.Text = String.Format("{0:###,###,###,##0}", CDec(J001412.Text))
        End If

        J001512.Text = StrConv(J001512.Text, VbStrConv.Narrow)
        ' J001512 is field 71, from 6 × suffix − 1 for the J0015 column.
        If IsNumeric(J001512.Text) = False Then
            J001512.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001512
        Else
            J001512.Text = String.Format("{0:###,###,###,##0}", CDec(J001512.Text))
        End If

        J001612.Text = StrConv(J001612.Text, VbStrConv.Narrow)
        If IsNumeric(J001612.Text) = False Then
            J001612.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001612
        Else
            J001612.Text = String.Format("{0:###,###,###,##0}", CDec(J001612.Text))
        End If

        J001113.Text = StrConv(J001113.Text, VbStrConv.Narrow)
        ' Suffix 13 starts at field 73. A valid full-width entry such as "７３" passes but is still
        ' stored narrowed, as "73".
        If IsNumeric(J001113.Text) = False Then
            J001113.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001113
        Else
            J001113.Text = String.Format("{0:###,###,###,##0}", CDec(J001113.Text))
        End If

        J001213.Text = StrConv(J001213.Text, VbStrConv.Narrow)
        If IsNumeric(J001213.Text) = False Then
            J001213.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001213
        Else
            J001213.Text = String.Format("{0:###,###,###,##0}", CDec(J001213.Text))
        End If

        J016113.Text = StrConv(J016113.Text, VbStrConv.Narrow)
        ' J016113 is field 75 (6 × 13 − 3). If J001213 (field 74) also failed, J001213 keeps the
        ' focus.
        If IsNumeric(J016113.Text) = False Then
            J016113.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J016113
        Else
            J016113.Text = String.Format("{0:###,###,###,##0}", CDec(J016113.Text))
        End If

        J001413.Text = StrConv(J001413.Text, VbStrConv.Narrow)
        If IsNumeric(J001413.Text) = False Then
            J001413.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001413
        Else
            J001413.Text = String.Format("{0:###,###,###,##0}", CDec(J001413.Text))
        End If

        J001513.Text = StrConv(J001513.Text, VbStrConv.Narrow)
        If IsNumeric(J001513.Text) = False Then
            J001513.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001513
        Else
            J001513.Text = String.Format("{0:###,###,###,##0}", CDec(J001513.Text))
        End If

        J001613.Text = StrConv(J001613.Text, VbStrConv.Narrow)
        ' J001613 is field 78 and ends suffix 13.
        If IsNumeric(J001613.Text) = False Then
            J001613.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001613
        Else
            J001613.Text = String.Format("{0:###,###,###,##0}", CDec(J001613.Text))
        End If

        J001114.Text = StrConv(J001114.Text, VbStrConv.Narrow)
        ' Suffix 14 starts at field 79 (13 × 6 + 1). If J001613 (field 78) also failed, the focus
        ' stays there.
        If IsNumeric(J001114.Text) = False Then
            J001114.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001114
        Else
            J001114.Text = String.Format("{0:###,###,###,##0}", CDec(J001114.Text))
        End If

        J001214.Text = StrConv(J001214.Text, VbStrConv.Narrow)
        If IsNumeric(J001214.Text) = False Then
            J001214.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001214
        Else
            J001214.Text = String.Format("{0:###,###,###,##0}", CDec(J001214.Text))
        End If

        J016114.Text = StrConv(J016114.Text, VbStrConv.Narrow)
        If IsNumeric(J016114.Text) = False Then
            J016114.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J016114
        Else
            J016114.Text = String.Format("{0:###,###,###,##0}", CDec(J016114.Text))
        End If

        J001414.Text = StrConv(J001414.Text, VbStrConv.Narrow)
        ' J001414 is field 82 (6 × 14 − 2). Text made only of separators, such as ",", has no
        ' digit and fails.
        If IsNumeric(J001414.Text) = False Then
            J001414.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001414
        Else
            J001414.Text = String.Format("{0:###,###,###,##0}", CDec(J001414.Text))
        End If

        J001514.Text = StrConv(J001514.Text, VbStrConv.Narrow)
        If IsNumeric(J001514.Text) = False Then
            J001514.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001514
        Else
            J001514.Text = String.Format("{0:###,###,###,##0}", CDec(J001514.Text))
        End If

        J001614.Text = StrConv(J001614.Text, VbStrConv.Narrow)
        ' J001614 is field 84 (14 × 6) and closes suffix 14.
        If IsNumeric(J001614.Text) = False Then
            J001614.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001614
        Else
            J001614.Text = String.Format("{0:###,###,###,##0}", CDec(J001614.Text))
        End If

        J001115.Text = StrConv(J001115.Text, VbStrConv.Narrow)
        ' Suffix 15 starts at field 85, halfway through the 30 six-field suffixes.
        If IsNumeric(J001115.Text) = False Then
            J001115.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001115
        Else
            J001115.Text = String.Format("{0:###,###,###,##0}", CDec(J001115.Text))
        End If

        J001215.Text = StrConv(J001215.Text, VbStrConv.Narrow)
        If IsNumeric(J001215.Text) = False Then
            J001215.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001215
        Else
            J001215.Text = String.Format("{0:###,###,###,##0}", CDec(J001215.Text))
        End If

        J016115.Text = StrConv(J016115.Text, VbStrConv.Narrow)
        If IsNumeric(J016115.Text) = False Then
            J016115.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J016115
        Else
            J016115.Text = String.Format("{0:###,###,###,##0}", CDec(J016115.Text))
        End If

        J001415.Text = StrConv(J001415.Text, VbStrConv.Narrow)
        If IsNumeric(J001415.Text) = False Then
            J001415.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001415
        Else
            J001415.Text = String.Format("{0:###,###,###,##0}", CDec(J001415.Text))
        End If

        J001515.Text = StrConv(J001515.Text, VbStrConv.Narrow)
        If IsNumeric(J001515.Text) = False Then
            J001515.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001515
        Else
            J001515.Text = String.Format("{0:###,###,###,##0}", CDec(J001515.Text))
        End If

        J001615.Text = StrConv(J001615.Text, VbStrConv.Narrow)
        ' J001615 is field 90 (15 × 6), the midpoint of the 180 fields that use six columns.
        If IsNumeric(J001615.Text) = False Then
            J001615.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001615
        Else
            J001615.Text = String.Format("{0:###,###,###,##0}", CDec(J001615.Text))
        End If

        J001116.Text = StrConv(J001116.Text, VbStrConv.Narrow)
        ' Suffix 16 starts at field 91 (15 × 6 + 1). If J001615 (field 90) also failed, J001615
        ' keeps the focus.
        If IsNumeric(J001116.Text) = False Then
            J001116.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001116
        Else
            J001116.Text = String.Format("{0:###,###,###,##0}", CDec(J001116.Text))
        End If

        J001216.Text = StrConv(J001216.Text, VbStrConv.Narrow)
        If IsNumeric(J001216.Text) = False Then
            J001216.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001216
        Else
            J001216.Text = String.Format("{0:###,###,###,##0}", CDec(J001216.Text))
        End If

        J016116.Text = StrConv(J016116.Text, VbStrConv.Narrow)
        If IsNumeric(J016116.Text) = False Then
            J016116.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J016116
        Else
            J016116.Text = String.Format("{0:###,###,###,##0}", CDec(J016116.Text))
        End If

        J001416.Text = StrConv(J001416.Text, VbStrConv.Narrow)
        ' J001416 is field 94 (6 × 16 − 2).
        If IsNumeric(J001416.Text) = False Then
            J001416.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001416
        Else
            J001416.Text = String.Format("{0:###,###,###,##0}", CDec(J001416.Text))
        End If

        J001516.Text = StrConv(J001516.Text, VbStrConv.Narrow)
        If IsNumeric(J001516.Text) = False Then
            J001516.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001516
        Else
            J001516.Text = String.Format("{0:###,###,###,##0}", CDec(J001516.Text))
        End If

        J001616.Text = StrConv(J001616.Text, VbStrConv.Narrow)
        If IsNumeric(J001616.Text) = False Then
            J001616.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001616
        Else
            J001616.Text = String.Format("{0:###,###,###,##0}", CDec(J001616.Text))
        End If

        J001117.Text = StrConv(J001117.Text, VbStrConv.Narrow)
        ' Suffix 17 starts at field 97 (16 × 6 + 1).
        If IsNumeric(J001117.Text) = False Then
            J001117.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001117
        Else
            J001117.Text = String.Format("{0:###,###,###,##0}", CDec(J001117.Text))
        End If

        J001217.Text = StrConv(J001217.Text, VbStrConv.Narrow)
        If IsNumeric(J001217.Text) = False Then
            J001217.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001217
        Else
            J001217.Text = String.Format("{0:###,###,###,##0}", CDec(J001217.Text))
        End If

        J016117.Text = StrConv(J016117.Text, VbStrConv.Narrow)
        If IsNumeric(J016117.Text) = False Then
            J016117.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J016117
        Else
            J016117.Text = String.Format("{0:###,###,###,##0}", CDec(J016117.Text))
        End If

        J001417.Text = StrConv(J001417.Text, VbStrConv.Narrow)
        ' J001417 is field 100 (6 × 17 − 2), one third of the way through the 300 fields.
        If IsNumeric(J001417.Text) = False Then
            J001417.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001417
        Else
            J001417.Text = String.Format("{0:###,###,###,##0}", CDec(J001417.Text))
        End If

        J001517.Text = StrConv(J001517.Text, VbStrConv.Narrow)
        If IsNumeric(J001517.Text) = False Then
            J001517.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001517
        Else
            J001517.Text = String.Format("{0:###,###,###,##0}", CDec(J001517.Text))
        End If

        J001617.Text = StrConv(J001617.Text, VbStrConv.Narrow)
        If IsNumeric(J001617.Text) = False Then
            J001617.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001617
        Else
            J001617.Text = String.Format("{0:###,###,###,##0}", CDec(J001617.Text))
        End If

        J001118.Text = StrConv(J001118.Text, VbStrConv.Narrow)
        ' Suffix 18 starts at field 103 (17 × 6 + 1).
        If IsNumeric(J001118.Text) = False Then
            J001118.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001118
        Else
            J001118.Text = String.Format("{0:###,###,###,##0}", CDec(J001118.Text))
        End If

        J001218.Text = StrConv(J001218.Text, VbStrConv.Narrow)
        If IsNumeric(J001218.Text) = False Then
            J001218.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001218
        Else
            J001218.Text = String.Format("{0:###,###,###,##0}", CDec(J001218.Text))
        End If

        J016118.Text = StrConv(J016118.Text, VbStrConv.Narrow)
        ' J016118 is field 105 (6 × 18 − 3). An error here wins the focus only over fields 106 to
        ' 300.
        If IsNumeric(J016118.Text) = False Then
            J016118.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J016118
        Else
            J016118.Text = String.Format("{0:###,###,###,##0}", CDec(J016118.Text))
        End If

        J001418.Text = StrConv(J001418.Text, VbStrConv.Narrow)
        If IsNumeric(J001418.Text) = False Then
            J001418.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001418
        Else
            J001418.Text = String.Format("{0:###,###,###,##0}", CDec(J001418.Text))
        End If

        J001518.Text = StrConv(J001518.Text, VbStrConv.Narrow)
        If IsNumeric(J001518.Text) = False Then
            J001518.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001518
        Else
            J001518.Text = String.Format("{0:###,###,###,##0}", CDec(J001518.Text))
        End If

        J001618.Text = StrConv(J001618.Text, VbStrConv.Narrow)
        ' J001618 is field 108 (18 × 6) and ends suffix 18.
        If IsNumeric(J001618.Text) = False Then
            J001618.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001618
        Else
            J001618.Text = String.Format("{0:###,###,###,##0}", CDec(J001618.Text))
        End If

        J001119.Text = StrConv(J001119.Text, VbStrConv.Narrow)
        ' Suffix 19 starts at field 109 (18 × 6 + 1).
        If IsNumeric(J001119.Text) = False Then
            J001119.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001119
        Else
            J001119.Text = String.Format("{0:###,###,###,##0}", CDec(J001119.Text))
        End If

        J001219.Text = StrConv(J001219.Text, VbStrConv.Narrow)
        If IsNumeric(J001219.Text) = False Then
            J001219.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001219
        Else
            J001219.Text = String.Format("{0:###,###,###,##0}", CDec(J001219.Text))
        End If

        J016119.Text = StrConv(J016119.Text, VbStrConv.Narrow)
        If IsNumeric(J016119.Text) = False Then
            J016119.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J016119
        Else
            J016119.Text = String.Format("{0:###,###,###,##0}", CDec(J016119.Text))
        End If

        J001419.Text = StrConv(J001419.Text, VbStrConv.Narrow)
        If IsNumeric(J001419.Text) = False Then
            J001419.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001419
        Else
            J001419.Text = String.Format("{0:###,###,###,##0}", CDec(J001419.Text))
        End If

        J001519.Text = StrConv(J001519.Text, VbStrConv.Narrow)
        If IsNumeric(J001519.Text) = False Then
            J001519.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001519
        Else
            J001519.Text = String.Format("{0:###,###,###,##0}", CDec(J001519.Text))
        End If

        J001619.Text = StrConv(J001619.Text, VbStrConv.Narrow)
        ' J001619 is field 114 (19 × 6), the last field before suffix 20 at field 115.
        If IsNumeric(J001619.Text) = False Then
            J001619.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001619
        Else
            J001619.Text = String.Format("{0:###,###,###,##0}", CDec(J001619.Text))
        End If

        ' Suffix 20 starts here, at field 115 of 300, after 19 × 6 = 114 fields.
        J001120.Text = StrConv(J001120.Text, VbStrConv.Narrow)
        If IsNumeric(J001120.Text) = False Then
            J001120.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001120
        Else
            J001120.Text = String.Format("{0:###,###,###,##0}", CDec(J001120.Text))
        End If

        J001220.Text = StrConv(J001220.Text, VbStrConv.Narrow)
        ' J001220 is field 116. If J001120 (field 115) also failed, J001120 keeps the focus.
        If IsNumeric(J001220.Text) = False Then
            J001220.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001220
        Else
            J001220.Text = String.Format("{0:###,###,###,##0}", CDec(J001220.Text))
        End If

        J016120.Text = StrConv(J016120.Text, VbStrConv.Narrow)
        ' J016120 is field 117 (6 × 20 − 3).
        If IsNumeric(J016120.Text) = False Then
            J016120.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J016120
        Else
            J016120.Text = String.Format("{0:###,###,###,##0}", CDec(J016120.Text))
        End If

        J001420.Text = StrConv(J001420.Text, VbStrConv.Narrow)
        If IsNumeric(J001420.Text) = False Then
            J001420.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001420
        Else
            J001420.Text = String.Format("{0:###,###,###,##0}", CDec(J001420.Text))
        End If

        J001520.Text = StrConv(J001520.Text, VbStrConv.Narrow)
        If IsNumeric(J001520.Text) = False Then
            J001520.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001520
        Else
            J001520.Text = String.Format("{0:###,###,###,##0}", CDec(J001520.Text))
        End If

        J001620.Text = StrConv(J001620.Text, VbStrConv.Narrow)
        ' J001620 is field 120 (20 × 6), closing the first two thirds of the six-field suffixes.
        If IsNumeric(J001620.Text) = False Then
            J001620.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001620
        Else
            J001620.Text = String.Format("{0:###,###,###,##0}", CDec(J001620.Text))
        End If

        J001121.Text = StrConv(J001121.Text, VbStrConv.Narrow)
        ' Suffix 21 starts at field 121 (20 × 6 + 1). If J001620 (field 120) also failed, J001620
        ' keeps the focus.
        If IsNumeric(J001121.Text) = False Then
            J001121.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001121
        Else
            J001121.Text = String.Format("{0:###,###,###,##0}", CDec(J001121.Text))
        End If

        J001221.Text = StrConv(J001221.Text, VbStrConv.Narrow)
        If IsNumeric(J001221.Text) = False Then
            J001221.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001221
        Else
            J001221.Text = String.Format("{0:###,###,###,##0}", CDec(J001221.Text))
        End If

        J016121.Text = StrConv(J016121.Text, VbStrConv.Narrow)
        ' J016121 is field 123 (6 × 21 − 3).
        If IsNumeric(J016121.Text) = False Then
            J016121.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J016121
        Else
            J016121.Text = String.Format("{0:###,###,###,##0}", CDec(J016121.Text))
        End If

        J001421.Text = StrConv(J001421.Text, VbStrConv.Narrow)
        If IsNumeric(J001421.Text) = False Then
            J001421.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001421
        Else
            J001421.Text = String.Format("{0:###,###,###,##0}", CDec(J001421.Text))
        End If

        J001521.Text = StrConv(J001521.Text, VbStrConv.Narrow)
        If IsNumeric(J001521.Text) = False Then
            J001521.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001521
        Else
            J001521.Text = String.Format("{0:###,###,###,##0}", CDec(J001521.Text))
        End If

        J001621.Text = StrConv(J001621.Text, VbStrConv.Narrow)
        If IsNumeric(J001621.Text) = False Then
            J001621.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001621
        Else
            J001621.Text = String.Format("{0:###,###,###,##0}", CDec(J001621.Text))
        End If

        J001122.Text = StrConv(J001122.Text, VbStrConv.Narrow)
        ' Suffix 22 starts at field 127 (21 × 6 + 1).
        If IsNumeric(J001122.Text) = False Then
            J001122.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001122
        Else
            J001122.Text = String.Format("{0:###,###,###,##0}", CDec(J001122.Text))
        End If

        J001222.Text = StrConv(J001222.Text, VbStrConv.Narrow)
        If IsNumeric(J001222.Text) = False Then
            J001222.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001222
        Else
            J001222.Text = String.Format("{0:###,###,###,##0}", CDec(J001222.Text))
        End If

        J016122.Text = StrConv(J016122.Text, VbStrConv.Narrow)
        If IsNumeric(J016122.Text) = False Then
            J016122.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J016122
        Else
            J016122.Text = String.Format("{0:###,###,###,##0}", CDec(J016122.Text))
        End If

        J001422.Text = StrConv(J001422.Text, VbStrConv.Narrow)
        ' J001422 is field 130 (6 × 22 − 2).
        If IsNumeric(J001422.Text) = False Then
            J001422.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001422
        Else
            J001422.Text = String.Format("{0:###,###,###,##0}", CDec(J001422.Text))
        End If

        J001522.Text = StrConv(J001522.Text, VbStrConv.Narrow)
        If IsNumeric(J001522.Text) = False Then
            J001522.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001522
        Else
            J001522.Text = String.Format("{0:###,###,###,##0}", CDec(J001522.Text))
        End If

        J001622.Text = StrConv(J001622.Text, VbStrConv.Narrow)
        If IsNumeric(J001622.Text) = False Then
            J001622.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001622
        Else
            J001622.Text = String.Format("{0:###,###,###,##0}", CDec(J001622.Text))
        End If

        J001123.Text = StrConv(J001123.Text, VbStrConv.Narrow)
        ' Suffix 23 starts at field 133 (22 × 6 + 1).
        If IsNumeric(J001123.Text) = False Then
            J001123.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001123
        Else
            J001123.Text = String.Format("{0:###,###,###,##0}", CDec(J001123.Text))
        End If

        J001223.Text = StrConv(J001223.Text, VbStrConv.Narrow)
        If IsNumeric(J001223.Text) = False Then
            J001223.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001223
        Else
            J001223.Text = String.Format("{0:###,###,###,##0}", CDec(J001223.Text))
        End If

        J016123.Text = StrConv(J016123.Text, VbStrConv.Narrow)
        If IsNumeric(J016123.Text) = False Then
            J016123.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J016123
        Else
            J016123.Text = String.Format("{0:###,###,###,##0}", CDec(J016123.Text))
        End If

        J001423.Text = StrConv(J001423.Text, VbStrConv.Narrow)
        If IsNumeric(J001423.Text) = False Then
            J001423.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001423
        Else
            J001423.Text = String.Format("{0:###,###,###,##0}", CDec(J001423.Text))
        End If

        J001523.Text = StrConv(J001523.Text, VbStrConv.Narrow)
        If IsNumeric(J001523.Text) = False Then
            J001523.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001523
        Else
            J001523.Text = String.Format("{0:###,###,###,##0}", CDec(J001523.Text))
        End If

        J001623.Text = StrConv(J001623.Text, VbStrConv.Narrow)
        ' J001623 is field 138 (23 × 6) and ends suffix 23.
        If IsNumeric(J001623.Text) = False Then
            J001623.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001623
        Else
            J001623.Text = String.Format("{0:###,###,###,##0}", CDec(J001623.Text))
        End If

        J001124.Text = StrConv(J001124.Text, VbStrConv.Narrow)
        ' Suffix 24 starts at field 139 (23 × 6 + 1).
        If IsNumeric(J001124.Text) = False Then
            J001124.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001124
        Else
            J001124.Text = String.Format("{0:###,###,###,##0}", CDec(J001124.Text))
        End If

        J001224.Text = StrConv(J001224.Text, VbStrConv.Narrow)
        If IsNumeric(J001224.Text) = False Then
            J001224.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001224
        Else
            J001224.Text = String.Format("{0:###,###,###,##0}", CDec(J001224.Text))
        End If

        J016124.Text = StrConv(J016124.Text, VbStrConv.Narrow)
        ' J016124 is field 141 (6 × 24 − 3).
        If IsNumeric(J016124.Text) = False Then
            J016124.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J016124
        Else
            J016124.Text = String.Format("{0:###,###,###,##0}", CDec(J016124.Text))
        End If

        J001424.Text = StrConv(J001424.Text, VbStrConv.Narrow)
        If IsNumeric(J001424.Text) = False Then
            J001424.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001424
        Else
            J001424.Text = String.Format("{0:###,###,###,##0}", CDec(J001424.Text))
        End If

        J001524.Text = StrConv(J001524.Text, VbStrConv.Narrow)
        If IsNumeric(J001524.Text) = False Then
            J001524.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001524
        Else
            J001524.Text = String.Format("{0:###,###,###,##0}", CDec(J001524.Text))
        End If

        J001624.Text = StrConv(J001624.Text, VbStrConv.Narrow)
        If IsNumeric(J001624.Text) = False Then
            J001624.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001624
        Else
            J001624.Text = String.Format("{0:###,###,###,##0}", CDec(J001624.Text))
        End If

        J001125.Text = StrConv(J001125.Text, VbStrConv.Narrow)
        ' Suffix 25 starts at field 145 (24 × 6 + 1).
        If IsNumeric(J001125.Text) = False Then
            J001125.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001125
        Else
            J001125.Text = String.Format("{0:###,###,###,##0}", CDec(J001125.Text))
        End If

        J001225.Text = StrConv(J001225.Text, VbStrConv.Narrow)
        If IsNumeric(J001225.Text) = False Then
            J001225.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001225
        Else
            J001225.Text = String.Format("{0:###,###,###,##0}", CDec(J001225.Text))
        End If

        J016125.Text = StrConv(J016125.Text, VbStrConv.Narrow)
        If IsNumeric(J016125.Text) = False Then
            J016125.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J016125
        Else
            J016125.Text = String.Format("{0:###,###,###,##0}", CDec(J016125.Text))
        End If

        J001425.Text = StrConv(J001425.Text, VbStrConv.Narrow)
        If IsNumeric(J001425.Text) = False Then
            J001425.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001425
        Else
            J001425.Text = String.Format("{0:###,###,###,##0}", CDec(J001425.Text))
        End If

        J001525.Text = StrConv(J001525.Text, VbStrConv.Narrow)
        If IsNumeric(J001525.Text) = False Then
            J001525.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001525
        Else
            J001525.Text = String.Format("{0:###,###,###,##0}", CDec(J001525.Text))
        End If

        J001625.Text = StrConv(J001625.Text, VbStrConv.Narrow)
        ' J001625 is field 150 (25 × 6), exactly half of the 300 fields.
        If IsNumeric(J001625.Text) = False Then
            J001625.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001625
        Else
            J001625.Text = String.Format("{0:###,###,###,##0}", CDec(J001625.Text))
        End If

        J001126.Text = StrConv(J001126.Text, VbStrConv.Narrow)
        ' Suffix 26 starts at field 151 (25 × 6 + 1), the first field in the second half of the
        ' check order.
        If IsNumeric(J001126.Text) = False Then
            J001126.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001126
        Else
            J001126.Text = String.Format("{0:###,###,###,##0}", CDec(J001126.Text))
        End If

        J001226.Text = StrConv(J001226.Text, VbStrConv.Narrow)
        If IsNumeric(J001226.Text) = False Then
            J001226.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001226
        Else
            J001226.Text = String.Format("{0:###,###,###,##0}", CDec(J001226.Text))
        End If

        J016126.Text = StrConv(J016126.Text, VbStrConv.Narrow)
        ' J016126 is field 153 (6 × 26 − 3).
        If IsNumeric(J016126.Text) = False Then
            J016126.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J016126
        Else
            J016126.Text = String.Format("{0:###,###,###,##0}", CDec(J016126.Text))
        End If

        J001426.Text = StrConv(J001426.Text, VbStrConv.Narrow)
        If IsNumeric(J001426.Text) = False Then
            J001426.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001426
        Else
            J001426.Text = String.Format("{0:###,###,###,##0}", CDec(J001426.Text))
        End If

        J001526.Text = StrConv(J001526.Text, VbStrConv.Narrow)
        If IsNumeric(J001526.Text) = False Then
            J001526.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001526
        Else
            J001526.Text = String.Format("{0:###,###,###,##0}", CDec(J001526.Text))
        End If

        J001626.Text = StrConv(J001626.Text, VbStrConv.Narrow)
        If IsNumeric(J001626.Text) = False Then
            J001626.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001626
        Else
            J001626.Text = String.Format("{0:###,###,###,##0}", CDec(J001626.Text))
        End If

        J001127.Text = StrConv(J001127.Text, VbStrConv.Narrow)
        ' Suffix 27 starts at field 157 (26 × 6 + 1).
        If IsNumeric(J001127.Text) = False Then
            J001127.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001127
        Else
            J001127.Text = String.Format("{0:###,###,###,##0}", CDec(J001127.Text))
        End If

        J001227.Text = StrConv(J001227.Text, VbStrConv.Narrow)
        If IsNumeric(J001227.Text) = False Then
            J001227.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001227
        Else
            J001227.Text = String.Format("{0:###,###,###,##0}", CDec(J001227.Text))
        End If

        J016127.Text = StrConv(J016127.Text, VbStrConv.Narrow)
        If IsNumeric(J016127.Text) = False Then
            J016127.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J016127
        Else
            J016127.Text = String.Format("{0:###,###,###,##0}", CDec(J016127.Text))
        End If

        J001427.Text = StrConv(J001427.Text, VbStrConv.Narrow)
        If IsNumeric(J001427.Text) = False Then
            J001427.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001427
        Else
            J001427.Text = String.Format("{0:###,###,###,##0}", CDec(J001427.Text))
        End If

        J001527.Text = StrConv(J001527.Text, VbStrConv.Narrow)
        If IsNumeric(J001527.Text) = False Then
            J001527.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001527
        Else
            J001527.Text = String.Format("{0:###,###,###,##0}", CDec(J001527.Text))
        End If

        J001627.Text = StrConv(J001627.Text, VbStrConv.Narrow)
        ' J001627 is field 162 (27 × 6) and ends suffix 27.
        If IsNumeric(J001627.Text) = False Then
            J001627.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001627
        Else
            J001627.Text = String.Format("{0:###,###,###,##0}", CDec(J001627.Text))
        End If

        J001128.Text = StrConv(J001128.Text, VbStrConv.Narrow)
        ' Suffix 28 starts at field 163 (27 × 6 + 1).
        If IsNumeric(J001128.Text) = False Then
            J001128.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001128
        Else
            J001128.Text = String.Format("{0:###,###,###,##0}", CDec(J001128.Text))
        End If

        J001228.Text = StrConv(J001228.Text, VbStrConv.Narrow)
        If IsNumeric(J001228.Text) = False Then
            J001228.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001228
        Else
            J001228.Text = String.Format("{0:###,###,###,##0}", CDec(J001228.Text))
        End If

        J016128.Text = StrConv(J016128.Text, VbStrConv.Narrow)
        If IsNumeric(J016128.Text) = False Then
            J016128.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J016128
        Else
            J016128.Text = String.Format("{0:###,###,###,##0}", CDec(J016128.Text))
        End If

        J001428.Text = StrConv(J001428.Text, VbStrConv.Narrow)
        ' J001428 is field 166 (6 × 28 − 2).
        If IsNumeric(J001428.Text) = False Then
            J001428.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001428
        Else
            J001428.Text = String.Format("{0:###,###,###,##0}", CDec(J001428.Text))
        End If

        J001528.Text = StrConv(J001528.Text, VbStrConv.Narrow)
        If IsNumeric(J001528.Text) = False Then
            J001528.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001528
        Else
            J001528.Text = String.Format("{0:###,###,###,##0}", CDec(J001528.Text))
        End If

        J001628.Text = StrConv(J001628.Text, VbStrConv.Narrow)
        If IsNumeric(J001628.Text) = False Then
            J001628.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001628
        Else
            J001628.Text = String.Format("{0:###,###,###,##0}", CDec(J001628.Text))
        End If

        J001129.Text = StrConv(J001129.Text, VbStrConv.Narrow)
        ' Suffix 29 starts at field 169 (28 × 6 + 1).
        If IsNumeric(J001129.Text) = False Then
            J001129.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001129
        Else
            J001129.Text = String.Format("{0:###,###,###,##0}", CDec(J001129.Text))
        End If

        J001229.Text = StrConv(J001229.Text, VbStrConv.Narrow)
        If IsNumeric(J001229.Text) = False Then
            J001229.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001229
        Else
            J001229.Text = String.Format("{0:###,###,###,##0}", CDec(J001229.Text))
        End If

        J016129.Text = StrConv(J016129.Text, VbStrConv.Narrow)
        If IsNumeric(J016129.Text) = False Then
            J016129.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J016129
        Else
            J016129.Text = String.Format("{0:###,###,###,##0}", CDec(J016129.Text))
        End If

        J001429.Text = StrConv(J001429.Text, VbStrConv.Narrow)
        If IsNumeric(J001429.Text) = False Then
            J001429.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001429
        Else
            J001429.Text = String.Format("{0:###,###,###,##0}", CDec(J001429.Text))
        End If

        J001529.Text = StrConv(J001529.Text, VbStrConv.Narrow)
        If IsNumeric(J001529.Text) = False Then
            J001529.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001529
        Else
            J001529.Text = String.Format("{0:###,###,###,##0}", CDec(J001529.Text))
        End If

        J001629.Text = StrConv(J001629.Text, VbStrConv.Narrow)
        ' J001629 is field 174 (29 × 6), the last field before suffix 30.
        If IsNumeric(J001629.Text) = False Then
            J001629.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001629
        Else
            J001629.Text = String.Format("{0:###,###,###,##0}", CDec(J001629.Text))
        End If

        ' Suffix 30 is the last suffix with six fields. Its fields are 175 to 180.
        J001130.Text = StrConv(J001130.Text, VbStrConv.Narrow)
        ' J001130 is field 175 (29 × 6 + 1). If J001629 (field 174) also failed, J001629 keeps the
        ' focus.
        If IsNumeric(J001130.Text) = False Then
            J001130.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001130
        Else
            J001130.Text = String.Format("{0:###,###,###,##0}", CDec(J001130.Text))
        End If

        J001230.Text = StrConv(J001230.Text, VbStrConv.Narrow)
        If IsNumeric(J001230.Text) = False Then
            J001230.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001230
        Else
            J001230.Text = String.Format("{0:###,###,###,##0}", CDec(J001230.Text))
        End If

        J016130.Text = StrConv(J016130.Text, VbStrConv.Narrow)
        ' J016130 is field 177 (6 × 30 − 3), the last J0161xx box in check order.
        If IsNumeric(J016130.Text) = False Then
            J016130.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J016130
        Else
            J016130.Text = String.Format("{0:###,###,###,##0}", CDec(J016130.Text))
        End If

        J001430.Text = StrConv(J001430.Text, VbStrConv.Narrow)
        ' J001430 is field 178, the last J0014 box that sits in a six-field suffix.
        If IsNumeric(J001430.Text) = False Then
            J001430.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001430
        Else
            J001430.Text = String.Format("{0:###,###,###,##0}", CDec(J001430.Text))
        End If

        J001530.Text = StrConv(J001530.Text, VbStrConv.Narrow)
        ' J001530 is field 179 (6 × 30 − 1).
        If IsNumeric(J001530.Text) = False Then
            J001530.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001530
        Else
            J001530.Text = String.Format("{0:###,###,###,##0}", CDec(J001530.Text))
        End If

        ' J001630 is the last J0016xx field. The J0161xx and J0016xx columns exist only for
        ' suffixes 01 to 30.
        J001630.Text = StrConv(J001630.Text, VbStrConv.Narrow)
        If IsNumeric(J001630.Text) = False Then
            J001630.Text = 0
            ' If J001630 (field 180) and J001131 (field 181) both fail, J001630 keeps the focus,
            ' because the six-field suffixes are all checked before the four-field ones.
            If hasError = False Then hasError = True : NextCltrl = J001630
        Else
            J001630.Text = String.Format("{0:###,###,###,##0}", CDec(J001630.Text))
        End If

        ' From suffix 31 on, each suffix has four fields: J0011, J0012, J0014 and J0015. This
        ' block is field 181 (30 × 6 + 1).
        J001131.Text = StrConv(J001131.Text, VbStrConv.Narrow)
        If IsNumeric(J001131.Text) = False Then
            J001131.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001131
        Else
            J001131.Text = String.Format("{0:###,###,###,##0}", CDec(J001131.Text))
        End If

        J001231.Text = StrConv(J001231.Text, VbStrConv.Narrow)
        ' J001231 is field 182. In the four-column part the J0012 box sits at 4 × suffix + 58,
        ' here 124 + 58.
        If IsNumeric(J001231.Text) = False Then
            J001231.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001231
        Else
            J001231.Text = String.Format("{0:###,###,###,##0}", CDec(J001231.Text))
        End If

        ' For suffixes 31 to 60, J0014xx directly follows J0012xx because there is no J0161xx
        ' field between them.
        J001431.Text = StrConv(J001431.Text, VbStrConv.Narrow)
        If IsNumeric(J001431.Text) = False Then
            J001431.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001431
        Else
            J001431.Text = String.Format("{0:###,###,###,##0}", CDec(J001431.Text))
        End If

        J001531.Text = StrConv(J001531.Text, VbStrConv.Narrow)
        ' J001531 is field 184 and closes suffix 31 after only four fields. The J0015 box sits at
        ' 4 × suffix + 60.
        If IsNumeric(J001531.Text) = False Then
            J001531.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001531
        Else
            J001531.Text = String.Format("{0:###,###,###,##0}", CDec(J001531.Text))
        End If

        J001132.Text = StrConv(J001132.Text, VbStrConv.Narrow)
        ' Suffix 32 starts at field 185, from 4 × suffix + 57 for the J0011 column, here 128 + 57.
        If IsNumeric(J001132.Text) = False Then
            J001132.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001132
        Else
            J001132.Text = String.Format("{0:###,###,###,##0}", CDec(J001132.Text))
        End If

        J001232.Text = StrConv(J001232.Text, VbStrConv.Narrow)
        If IsNumeric(J001232.Text) = False Then
            J001232.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001232
        Else
            J001232.Text = String.Format("{0:###,###,###,##0}", CDec(J001232.Text))
        End If

        J001432.Text = StrConv(J001432.Text, VbStrConv.Narrow)
        If IsNumeric(J001432.Text) = False Then
            J001432.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001432
        Else
            J001432.Text = String.Format("{0:###,###,###,##0}", CDec(J001432.Text))
        End If

        J001532.Text = StrConv(J001532.Text, VbStrConv.Narrow)
        If IsNumeric(J001532.Text) = False Then
            J001532.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001532
        Else
            J001532.Text = String.Format("{0:###,###,###,##0}", CDec(J001532.Text))
        End If

        J001133.Text = StrConv(J001133.Text, VbStrConv.Narrow)
        ' Suffix 33 starts at field 189 (4 × 33 + 57).
        If IsNumeric(J001133.Text) = False Then
            J001133.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001133
        Else
            J001133.Text = String.Format("{0:###,###,###,##0}", CDec(J001133.Text))
        End If

        J001233.Text = StrConv(J001233.Text, VbStrConv.Narrow)
        If IsNumeric(J001233.Text) = False Then
            J001233.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001233
        Else
            J001233.Text = String.Format("{0:###,###,###,##0}", CDec(J001233.Text))
        End If

        J001433.Text = StrConv(J001433.Text, VbStrConv.Narrow)
        If IsNumeric(J001433.Text) = False Then
            J001433.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001433
        Else
            J001433.Text = String.Format("{0:###,###,###,##0}", CDec(J001433.Text))
        End If

        J001533.Text = StrConv(J001533.Text, VbStrConv.Narrow)
        If IsNumeric(J001533.Text) = False Then
            J001533.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001533
        Else
            J001533.Text = String.Format("{0:###,###,###,##0}", CDec(J001533.Text))
        End If

        J001134.Text = StrConv(J001134.Text, VbStrConv.Narrow)
        ' Suffix 34 starts at field 193 (4 × 34 + 57).
        If IsNumeric(J001134.Text) = False Then
            J001134.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001134
        Else
            J001134.Text = String.Format("{0:###,###,###,##0}", CDec(J001134.Text))
        End If

        J001234.Text = StrConv(J001234.Text, VbStrConv.Narrow)
        If IsNumeric(J001234.Text) = False Then
            J001234.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001234
        Else
            J001234.Text = String.Format("{0:###,###,###,##0}", CDec(J001234.Text))
        End If

        J001434.Text = StrConv(J001434.Text, VbStrConv.Narrow)
        If IsNumeric(J001434.Text) = False Then
            J001434.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001434
        Else
            J001434.Text = String.Format("{0:###,###,###,##0}", CDec(J001434.Text))
        End If

        J001534.Text = StrConv(J001534.Text, VbStrConv.Narrow)
        If IsNumeric(J001534.Text) = False Then
            J001534.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001534
        Else
            J001534.Text = String.Format("{0:###,###,###,##0}", CDec(J001534.Text))
        End If

        J001135.Text = StrConv(J001135.Text, VbStrConv.Narrow)
        ' Suffix 35 starts at field 197 (4 × 35 + 57).
        If IsNumeric(J001135.Text) = False Then
            J001135.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001135
        Else
            J001135.Text = String.Format("{0:###,###,###,##0}", CDec(J001135.Text))
        End If

        J001235.Text = StrConv(J001235.Text, VbStrConv.Narrow)
        If IsNumeric(J001235.Text) = False Then
            J001235.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001235
        Else
            J001235.Text = String.Format("{0:###,###,###,##0}", CDec(J001235.Text))
        End If

        J001435.Text = StrConv(J001435.Text, VbStrConv.Narrow)
        If IsNumeric(J001435.Text) = False Then
            J001435.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001435
        Else
            J001435.Text = String.Format("{0:###,###,###,##0}", CDec(J001435.Text))
        End If

        J001535.Text = StrConv(J001535.Text, VbStrConv.Narrow)
        If IsNumeric(J001535.Text) = False Then
            J001535.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001535
        Else
            J001535.Text = String.Format("{0:###,###,###,##0}", CDec(J001535.Text))
        End If

        J001136.Text = StrConv(J001136.Text, VbStrConv.Narrow)
        ' Suffix 36 starts at field 201 (4 × 36 + 57), the first field past 200.
        If IsNumeric(J001136.Text) = False Then
            J001136.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001136
        Else
            J001136.Text = String.Format("{0:###,###,###,##0}", CDec(J001136.Text))
        End If

        J001236.Text = StrConv(J001236.Text, VbStrConv.Narrow)
        If IsNumeric(J001236.Text) = False Then
            J001236.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001236
        Else
            J001236.Text = String.Format("{0:###,###,###,##0}", CDec(J001236.Text))
        End If

        J001436.Text = StrConv(J001436.Text, VbStrConv.Narrow)
        If IsNumeric(J001436.Text) = False Then
            J001436.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001436
        Else
            J001436.Text = String.Format("{0:###,###,###,##0}", CDec(J001436.Text))
        End If

        J001536.Text = StrConv(J001536.Text, VbStrConv.Narrow)
        If IsNumeric(J001536.Text) = False Then
            J001536.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001536
        Else
            J001536.Text = String.Format("{0:###,###,###,##0}", CDec(J001536.Text))
        End If

        J001137.Text = StrConv(J001137.Text, VbStrConv.Narrow)
        ' Suffix 37 starts at field 205 (4 × 37 + 57).
        If IsNumeric(J001137.Text) = False Then
            J001137.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001137
        Else
            J001137.Text = String.Format("{0:###,###,###,##0}", CDec(J001137.Text))
        End If

        J001237.Text = StrConv(J001237.Text, VbStrConv.Narrow)
        If IsNumeric(J001237.Text) = False Then
            J001237.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001237
        Else
            J001237.Text = String.Format("{0:###,###,###,##0}", CDec(J001237.Text))
        End If

        J001437.Text = StrConv(J001437.Text, VbStrConv.Narrow)
        If IsNumeric(J001437.Text) = False Then
            J001437.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001437
        Else
            J001437.Text = String.Format("{0:###,###,###,##0}", CDec(J001437.Text))
        End If

        J001537.Text = StrConv(J001537.Text, VbStrConv.Narrow)
        If IsNumeric(J001537.Text) = False Then
            J001537.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001537
        Else
            J001537.Text = String.Format("{0:###,###,###,##0}", CDec(J001537.Text))
        End If

        J001138.Text = StrConv(J001138.Text, VbStrConv.Narrow)
        ' Suffix 38 starts at field 209 (4 × 38 + 57).
        If IsNumeric(J001138.Text) = False Then
            J001138.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001138
        Else
            J001138.Text = String.Format("{0:###,###,###,##0}", CDec(J001138.Text))
        End If

        J001238.Text = StrConv(J001238.Text, VbStrConv.Narrow)
        If IsNumeric(J001238.Text) = False Then
            J001238.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001238
        Else
            J001238.Text = String.Format("{0:###,###,###,##0}", CDec(J001238.Text))
        End If

        J001438.Text = StrConv(J001438.Text, VbStrConv.Narrow)
        If IsNumeric(J001438.Text) = False Then
            J001438.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001438
        Else
            J001438.Text = String.Format("{0:###,###,###,##0}", CDec(J001438.Text))
        End If

        J001538.Text = StrConv(J001538.Text, VbStrConv.Narrow)
        If IsNumeric(J001538.Text) = False Then
            J001538.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001538
        Else
            J001538.Text = String.Format("{0:###,###,###,##0}", CDec(J001538.Text))
        End If

        J001139.Text = StrConv(J001139.Text, VbStrConv.Narrow)
        ' Suffix 39 starts at field 213 (4 × 39 + 57).
        If IsNumeric(J001139.Text) = False Then
            J001139.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001139
        Else
            J001139.Text = String.Format("{0:###,###,###,##0}", CDec(J001139.Text))
        End If

        J001239.Text = StrConv(J001239.Text, VbStrConv.Narrow)
        If IsNumeric(J001239.Text) = False Then
            J001239.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001239
        Else
            J001239.Text = String.Format("{0:###,###,###,##0}", CDec(J001239.Text))
        End If

        J001439.Text = StrConv(J001439.Text, VbStrConv.Narrow)
        If IsNumeric(J001439.Text) = False Then
            J001439.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001439
        Else
            J001439.Text = String.Format("{0:###,###,###,##0}", CDec(J001439.Text))
        End If

        J001539.Text = StrConv(J001539.Text, VbStrConv.Narrow)
        ' J001539 is field 216 (4 × 39 + 60), the last field before suffix 40.
        If IsNumeric(J001539.Text) = False Then
            J001539.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001539
        Else
            J001539.Text = String.Format("{0:###,###,###,##0}", CDec(J001539.Text))
        End If

        ' Suffix 40 starts here, at field 217 of 300 (180 + 9 × 4 + 1).
        J001140.Text = StrConv(J001140.Text, VbStrConv.Narrow)
        If IsNumeric(J001140.Text) = False Then
            J001140.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001140
        Else
            J001140.Text = String.Format("{0:###,###,###,##0}", CDec(J001140.Text))
        End If

        J001240.Text = StrConv(J001240.Text, VbStrConv.Narrow)
        ' J001240 is field 218 (4 × 40 + 58). If J001140 (field 217) also failed, J001140 keeps
        ' the focus.
        If IsNumeric(J001240.Text) = False Then
            J001240.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001240
        Else
            J001240.Text = String.Format("{0:###,###,###,##0}", CDec(J001240.Text))
        End If

        J001440.Text = StrConv(J001440.Text, VbStrConv.Narrow)
        If IsNumeric(J001440.Text) = False Then
            J001440.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001440
        Else
            J001440.Text = String.Format("{0:###,###,###,##0}", CDec(J001440.Text))
        End If

        J001540.Text = StrConv(J001540.Text, VbStrConv.Narrow)
        ' J001540 is field 220 (4 × 40 + 60) and closes suffix 40.
        If IsNumeric(J001540.Text) = False Then
            J001540.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001540
        Else
            J001540.Text = String.Format("{0:###,###,###,##0}", CDec(J001540.Text))
        End If

        J001141.Text = StrConv(J001141.Text, VbStrConv.Narrow)
        ' Suffix 41 starts at field 221 (4 × 41 + 57). If J001540 (field 220) also failed, J001540
        ' keeps the focus.
        If IsNumeric(J001141.Text) = False Then
            J001141.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001141
        Else
            J001141.Text = String.Format("{0:###,###,###,##0}", CDec(J001141.Text))
        End If

        J001241.Text = StrConv(J001241.Text, VbStrConv.Narrow)
        If IsNumeric(J001241.Text) = False Then
            J001241.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001241
        Else
            J001241.Text = String.Format("{0:###,###,###,##0}", CDec(J001241.Text))
        End If

        J001441.Text = StrConv(J001441.Text, VbStrConv.Narrow)
        If IsNumeric(J001441.Text) = False Then
            J001441.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001441
        Else
            J001441.Text = String.Format("{0:###,###,###,##0}", CDec(J001441.Text))
        End If

        J001541.Text = StrConv(J001541.Text, VbStrConv.Narrow)
        If IsNumeric(J001541.Text) = False Then
            J001541.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001541
        Else
            J001541.Text = String.Format("{0:###,###,###,##0}", CDec(J001541.Text))
        End If

        J001142.Text = StrConv(J001142.Text, VbStrConv.Narrow)
        ' Suffix 42 starts at field 225 (4 × 42 + 57), three quarters of the way through the 300
        ' fields.
        If IsNumeric(J001142.Text) = False Then
            J001142.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001142
        Else
            J001142.Text = String.Format("{0:###,###,###,##0}", CDec(J001142.Text))
        End If

        J001242.Text = StrConv(J001242.Text, VbStrConv.Narrow)
        If IsNumeric(J001242.Text) = False Then
            J001242.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001242
        Else
            J001242.Text = String.Format("{0:###,###,###,##0}", CDec(J001242.Text))
        End If

        J001442.Text = StrConv(J001442.Text, VbStrConv.Narrow)
        If IsNumeric(J001442.Text) = False Then
            J001442.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001442
        Else
            J001442.Text = String.Format("{0:###,###,###,##0}", CDec(J001442.Text))
        End If

        J001542.Text = StrConv(J001542.Text, VbStrConv.Narrow)
        If IsNumeric(J001542.Text) = False Then
            J001542.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001542
        Else
            J001542.Text = String.Format("{0:###,###,###,##0}", CDec(J001542.Text))
        End If

        J001143.Text = StrConv(J001143.Text, VbStrConv.Narrow)
        ' Suffix 43 starts at field 229 (4 × 43 + 57).
        If IsNumeric(J001143.Text) = False Then
            J001143.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001143
        Else
            J001143.Text = String.Format("{0:###,###,###,##0}", CDec(J001143.Text))
        End If

        J001243.Text = StrConv(J001243.Text, VbStrConv.Narrow)
        If IsNumeric(J001243.Text) = False Then
            J001243.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001243
        Else
            J001243.Text = String.Format("{0:###,###,###,##0}", CDec(J001243.Text))
        End If

        J001443.Text = StrConv(J001443.Text, VbStrConv.Narrow)
        If IsNumeric(J001443.Text) = False Then
            J001443.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001443
        Else
            J001443.Text = String.Format("{0:###,###,###,##0}", CDec(J001443.Text))
        End If

        J001543.Text = StrConv(J001543.Text, VbStrConv.Narrow)
        If IsNumeric(J001543.Text) = False Then
            J001543.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001543
        Else
            J001543.Text = String.Format("{0:###,###,###,##0}", CDec(J001543.Text))
        End If

        J001144.Text = StrConv(J001144.Text, VbStrConv.Narrow)
        ' Suffix 44 starts at field 233 (4 × 44 + 57).
        If IsNumeric(J001144.Text) = False Then
            J001144.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001144
        Else
            J001144.Text = String.Format("{0:###,###,###,##0}", CDec(J001144.Text))
        End If

        J001244.Text = StrConv(J001244.Text, VbStrConv.Narrow)
        If IsNumeric(J001244.Text) = False Then
            J001244.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001244
        Else
            J001244.Text = String.Format("{0:###,###,###,##0}", CDec(J001244.Text))
        End If

        J001444.Text = StrConv(J001444.Text, VbStrConv.Narrow)
        If IsNumeric(J001444.Text) = False Then
            J001444.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001444
        Else
            J001444.Text = String.Format("{0:###,###,###,##0}", CDec(J001444.Text))
        End If

        J001544.Text = StrConv(J001544.Text, VbStrConv.Narrow)
        If IsNumeric(J001544.Text) = False Then
            J001544.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001544
        Else
            J001544.Text = String.Format("{0:###,###,###,##0}", CDec(J001544.Text))
        End If

        J001145.Text = StrConv(J001145.Text, VbStrConv.Narrow)
        ' Suffix 45 starts at field 237 (4 × 45 + 57).
        If IsNumeric(J001145.Text) = False Then
            J001145.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001145
        Else
            J001145.Text = String.Format("{0:###,###,###,##0}", CDec(J001145.Text))
        End If

        J001245.Text = StrConv(J001245.Text, VbStrConv.Narrow)
        If IsNumeric(J001245.Text) = False Then
            J001245.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001245
        Else
            J001245.Text = String.Format("{0:###,###,###,##0}", CDec(J001245.Text))
        End If

        J001445.Text = StrConv(J001445.Text, VbStrConv.Narrow)
        If IsNumeric(J001445.Text) = False Then
            J001445.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001445
        Else
            J001445.Text = String.Format("{0:###,###,###,##0}", CDec(J001445.Text))
        End If

        J001545.Text = StrConv(J001545.Text, VbStrConv.Narrow)
        If IsNumeric(J001545.Text) = False Then
            J001545.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001545
        Else
            J001545.Text = String.Format("{0:###,###,###,##0}", CDec(J001545.Text))
        End If

        J001146.Text = StrConv(J001146.Text, VbStrConv.Narrow)
        ' Suffix 46 starts at field 241 (4 × 46 + 57).
        If IsNumeric(J001146.Text) = False Then
            J001146.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001146
        Else
            J001146.Text = String.Format("{0:###,###,###,##0}", CDec(J001146.Text))
        End If

        J001246.Text = StrConv(J001246.Text, VbStrConv.Narrow)
        If IsNumeric(J001246.Text) = False Then
            J001246.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001246
        Else
            J001246.Text = String.Format("{0:###,###,###,##0}", CDec(J001246.Text))
        End If

        J001446.Text = StrConv(J001446.Text, VbStrConv.Narrow)
        If IsNumeric(J001446.Text) = False Then
            J001446.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001446
        Else
            J001446.Text = String.Format("{0:###,###,###,##0}", CDec(J001446.Text))
        End If

        J001546.Text = StrConv(J001546.Text, VbStrConv.Narrow)
        If IsNumeric(J001546.Text) = False Then
            J001546.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001546
        Else
            J001546.Text = String.Format("{0:###,###,###,##0}", CDec(J001546.Text))
        End If

        J001147.Text = StrConv(J001147.Text, VbStrConv.Narrow)
        ' Suffix 47 starts at field 245 (4 × 47 + 57).
        If IsNumeric(J001147.Text) = False Then
            J001147.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001147
        Else
            J001147.Text = String.Format("{0:###,###,###,##0}", CDec(J001147.Text))
        End If

        J001247.Text = StrConv(J001247.Text, VbStrConv.Narrow)
        If IsNumeric(J001247.Text) = False Then
            J001247.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001247
        Else
            J001247.Text = String.Format("{0:###,###,###,##0}", CDec(J001247.Text))
        End If

        J001447.Text = StrConv(J001447.Text, VbStrConv.Narrow)
        If IsNumeric(J001447.Text) = False Then
            J001447.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001447
        Else
            J001447.Text = String.Format("{0:###,###,###,##0}", CDec(J001447.Text))
        End If

        J001547.Text = StrConv(J001547.Text, VbStrConv.Narrow)
        If IsNumeric(J001547.Text) = False Then
            J001547.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001547
        Else
            J001547.Text = String.Format("{0:###,###,###,##0}", CDec(J001547.Text))
        End If

        J001148.Text = StrConv(J001148.Text, VbStrConv.Narrow)
        ' Suffix 48 starts at field 249 (4 × 48 + 57).
        If IsNumeric(J001148.Text) = False Then
            J001148.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001148
        Else
            J001148.Text = String.Format("{0:###,###,###,##0}", CDec(J001148.Text))
        End If

        J001248.Text = StrConv(J001248.Text, VbStrConv.Narrow)
        If IsNumeric(J001248.Text) = False Then
            J001248.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001248
        Else
            J001248.Text = String.Format("{0:###,###,###,##0}", CDec(J001248.Text))
        End If

        J001448.Text = StrConv(J001448.Text, VbStrConv.Narrow)
        If IsNumeric(J001448.Text) = False Then
            J001448.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001448
        Else
            J001448.Text = String.Format("{0:###,###,###,##0}", CDec(J001448.Text))
        End If

        J001548.Text = StrConv(J001548.Text, VbStrConv.Narrow)
        If IsNumeric(J001548.Text) = False Then
            J001548.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001548
        Else
            J001548.Text = String.Format("{0:###,###,###,##0}", CDec(J001548.Text))
        End If

        J001149.Text = StrConv(J001149.Text, VbStrConv.Narrow)
        ' Suffix 49 starts at field 253 (4 × 49 + 57).
        If IsNumeric(J001149.Text) = False Then
            J001149.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001149
        Else
            J001149.Text = String.Format("{0:###,###,###,##0}", CDec(J001149.Text))
        End If

        J001249.Text = StrConv(J001249.Text, VbStrConv.Narrow)
        If IsNumeric(J001249.Text) = False Then
            J001249.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001249
        Else
            J001249.Text = String.Format("{0:###,###,###,##0}", CDec(J001249.Text))
        End If

        J001449.Text = StrConv(J001449.Text, VbStrConv.Narrow)
        If IsNumeric(J001449.Text) = False Then
            J001449.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001449
        Else
            J001449.Text = String.Format("{0:###,###,###,##0}", CDec(J001449.Text))
        End If

        J001549.Text = StrConv(J001549.Text, VbStrConv.Narrow)
        ' J001549 is field 256 (4 × 49 + 60), the last field before suffix 50.
        If IsNumeric(J001549.Text) = False Then
            J001549.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001549
        Else
            J001549.Text = String.Format("{0:###,###,###,##0}", CDec(J001549.Text))
        End If

        ' Suffix 50 starts here, at field 257 of 300 (180 + 19 × 4 + 1).
        J001150.Text = StrConv(J001150.Text, VbStrConv.Narrow)
        If IsNumeric(J001150.Text) = False Then
            J001150.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001150
        Else
            J001150.Text = String.Format("{0:###,###,###,##0}", CDec(J001150.Text))
        End If

        J001250.Text = StrConv(J001250.Text, VbStrConv.Narrow)
        ' J001250 is field 258 (4 × 50 + 58). If J001150 (field 257) also failed, J001150 keeps
        ' the focus.
        If IsNumeric(J001250.Text) = False Then
            J001250.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001250
        Else
            J001250.Text = String.Format("{0:###,###,###,##0}", CDec(J001250.Text))
        End If

        J001450.Text = StrConv(J001450.Text, VbStrConv.Narrow)
        If IsNumeric(J001450.Text) = False Then
            J001450.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001450
        Else
            J001450.Text = String.Format("{0:###,###,###,##0}", CDec(J001450.Text))
        End If

        J001550.Text = StrConv(J001550.Text, VbStrConv.Narrow)
        ' J001550 is field 260 (4 × 50 + 60) and closes suffix 50.
        If IsNumeric(J001550.Text) = False Then
            J001550.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001550
        Else
            J001550.Text = String.Format("{0:###,###,###,##0}", CDec(J001550.Text))
        End If

        J001151.Text = StrConv(J001151.Text, VbStrConv.Narrow)
        ' Suffix 51 starts at field 261 (4 × 51 + 57).
        If IsNumeric(J001151.Text) = False Then
            J001151.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001151
        Else
            J001151.Text = String.Format("{0:###,###,###,##0}", CDec(J001151.Text))
        End If

        J001251.Text = StrConv(J001251.Text, VbStrConv.Narrow)
        If IsNumeric(J001251.Text) = False Then
            J001251.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001251
        Else
            J001251.Text = String.Format("{0:###,###,###,##0}", CDec(J001251.Text))
        End If

        J001451.Text = StrConv(J001451.Text, VbStrConv.Narrow)
        If IsNumeric(J001451.Text) = False Then
            J001451.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001451
        Else
            J001451.Text = String.Format("{0:###,###,###,##0}", CDec(J001451.Text))
        End If

        J001551.Text = StrConv(J001551.Text, VbStrConv.Narrow)
        If IsNumeric(J001551.Text) = False Then
            J001551.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001551
        Else
            J001551.Text = String.Format("{0:###,###,###,##0}", CDec(J001551.Text))
        End If

        J001152.Text = StrConv(J001152.Text, VbStrConv.Narrow)
        ' Suffix 52 starts at field 265 (4 × 52 + 57).
        If IsNumeric(J001152.Text) = False Then
            J001152.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001152
        Else
            J001152.Text = String.Format("{0:###,###,###,##0}", CDec(J001152.Text))
        End If

        J001252.Text = StrConv(J001252.Text, VbStrConv.Narrow)
        If IsNumeric(J001252.Text) = False Then
            J001252.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001252
        Else
            J001252.Text = String.Format("{0:###,###,###,##0}", CDec(J001252.Text))
        End If

        J001452.Text = StrConv(J001452.Text, VbStrConv.Narrow)
        If IsNumeric(J001452.Text) = False Then
            J001452.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001452
        Else
            J001452.Text = String.Format("{0:###,###,###,##0}", CDec(J001452.Text))
        End If

        J001552.Text = StrConv(J001552.Text, VbStrConv.Narrow)
        If IsNumeric(J001552.Text) = False Then
            J001552.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001552
        Else
            J001552.Text = String.Format("{0:###,###,###,##0}", CDec(J001552.Text))
        End If

        J001153.Text = StrConv(J001153.Text, VbStrConv.Narrow)
        ' Suffix 53 starts at field 269 (4 × 53 + 57).
        If IsNumeric(J001153.Text) = False Then
            J001153.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001153
        Else
            J001153.Text = String.Format("{0:###,###,###,##0}", CDec(J001153.Text))
        End If

        J001253.Text = StrConv(J001253.Text, VbStrConv.Narrow)
        If IsNumeric(J001253.Text) = False Then
            J001253.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001253
        Else
            J001253.Text = String.Format("{0:###,###,###,##0}", CDec(J001253.Text))
        End If

        J001453.Text = StrConv(J001453.Text, VbStrConv.Narrow)
        If IsNumeric(J001453.Text) = False Then
            J001453.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001453
        Else
            J001453.Text = String.Format("{0:###,###,###,##0}", CDec(J001453.Text))
        End If

        J001553.Text = StrConv(J001553.Text, VbStrConv.Narrow)
        If IsNumeric(J001553.Text) = False Then
            J001553.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001553
        Else
            J001553.Text = String.Format("{0:###,###,###,##0}", CDec(J001553.Text))
        End If

        J001154.Text = StrConv(J001154.Text, VbStrConv.Narrow)
        ' Suffix 54 starts at field 273 (4 × 54 + 57).
        If IsNumeric(J001154.Text) = False Then
            J001154.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001154
        Else
            J001154.Text = String.Format("{0:###,###,###,##0}", CDec(J001154.Text))
        End If

        J001254.Text = StrConv(J001254.Text, VbStrConv.Narrow)
        If IsNumeric(J001254.Text) = False Then
            J001254.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001254
        Else
            J001254.Text = String.Format("{0:###,###,###,##0}", CDec(J001254.Text))
        End If

        J001454.Text = StrConv(J001454.Text, VbStrConv.Narrow)
        If IsNumeric(J001454.Text) = False Then
            J001454.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001454
        Else
            J001454.Text = String.Format("{0:###,###,###,##0}", CDec(J001454.Text))
        End If

        J001554.Text = StrConv(J001554.Text, VbStrConv.Narrow)
        If IsNumeric(J001554.Text) = False Then
            J001554.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001554
        Else
            J001554.Text = String.Format("{0:###,###,###,##0}", CDec(J001554.Text))
        End If

        J001155.Text = StrConv(J001155.Text, VbStrConv.Narrow)
        ' Suffix 55 starts at field 277 (4 × 55 + 57).
        If IsNumeric(J001155.Text) = False Then
            J001155.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001155
        Else
            J001155.Text = String.Format("{0:###,###,###,##0}", CDec(J001155.Text))
        End If

        J001255.Text = StrConv(J001255.Text, VbStrConv.Narrow)
        If IsNumeric(J001255.Text) = False Then
            J001255.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001255
        Else
            J001255.Text = String.Format("{0:###,###,###,##0}", CDec(J001255.Text))
        End If

        J001455.Text = StrConv(J001455.Text, VbStrConv.Narrow)
        If IsNumeric(J001455.Text) = False Then
            J001455.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001455
        Else
            J001455.Text = String.Format("{0:###,###,###,##0}", CDec(J001455.Text))
        End If

        J001555.Text = StrConv(J001555.Text, VbStrConv.Narrow)
        If IsNumeric(J001555.Text) = False Then
            J001555.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001555
        Else
            J001555.Text = String.Format("{0:###,###,###,##0}", CDec(J001555.Text))
        End If

        J001156.Text = StrConv(J001156.Text, VbStrConv.Narrow)
        ' Suffix 56 starts at field 281 (4 × 56 + 57).
        If IsNumeric(J001156.Text) = False Then
            J001156.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001156
        Else
            J001156.Text = String.Format("{0:###,###,###,##0}", CDec(J001156.Text))
        End If

        J001256.Text = StrConv(J001256.Text, VbStrConv.Narrow)
        If IsNumeric(J001256.Text) = False Then
            J001256.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001256
        Else
            J001256.Text = String.Format("{0:###,###,###,##0}", CDec(J001256.Text))
        End If

        J001456.Text = StrConv(J001456.Text, VbStrConv.Narrow)
        If IsNumeric(J001456.Text) = False Then
            J001456.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001456
        Else
            J001456.Text = String.Format("{0:###,###,###,##0}", CDec(J001456.Text))
        End If

        J001556.Text = StrConv(J001556.Text, VbStrConv.Narrow)
        If IsNumeric(J001556.Text) = False Then
            J001556.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001556
        Else
            J001556.Text = String.Format("{0:###,###,###,##0}", CDec(J001556.Text))
        End If

        J001157.Text = StrConv(J001157.Text, VbStrConv.Narrow)
        ' Suffix 57 starts at field 285 (4 × 57 + 57).
        If IsNumeric(J001157.Text) = False Then
            J001157.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001157
        Else
            J001157.Text = String.Format("{0:###,###,###,##0}", CDec(J001157.Text))
        End If

        J001257.Text = StrConv(J001257.Text, VbStrConv.Narrow)
        If IsNumeric(J001257.Text) = False Then
            J001257.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001257
        Else
            J001257.Text = String.Format("{0:###,###,###,##0}", CDec(J001257.Text))
        End If

        J001457.Text = StrConv(J001457.Text, VbStrConv.Narrow)
        If IsNumeric(J001457.Text) = False Then
            J001457.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001457
        Else
            J001457.Text = String.Format("{0:###,###,###,##0}", CDec(J001457.Text))
        End If

        J001557.Text = StrConv(J001557.Text, VbStrConv.Narrow)
        If IsNumeric(J001557.Text) = False Then
            J001557.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001557
        Else
            J001557.Text = String.Format("{0:###,###,###,##0}", CDec(J001557.Text))
        End If

        J001158.Text = StrConv(J001158.Text, VbStrConv.Narrow)
        ' Suffix 58 starts at field 289 (4 × 58 + 57).
        If IsNumeric(J001158.Text) = False Then
            J001158.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001158
        Else
            J001158.Text = String.Format("{0:###,###,###,##0}", CDec(J001158.Text))
        End If

        J001258.Text = StrConv(J001258.Text, VbStrConv.Narrow)
        If IsNumeric(J001258.Text) = False Then
            J001258.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001258
        Else
            J001258.Text = String.Format("{0:###,###,###,##0}", CDec(J001258.Text))
        End If

        J001458.Text = StrConv(J001458.Text, VbStrConv.Narrow)
        If IsNumeric(J001458.Text) = False Then
            J001458.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001458
        Else
            J001458.Text = String.Format("{0:###,###,###,##0}", CDec(J001458.Text))
        End If

        J001558.Text = StrConv(J001558.Text, VbStrConv.Narrow)
        If IsNumeric(J001558.Text) = False Then
            J001558.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001558
        Else
            J001558.Text = String.Format("{0:###,###,###,##0}", CDec(J001558.Text))
        End If

        J001159.Text = StrConv(J001159.Text, VbStrConv.Narrow)
        ' Suffix 59 starts at field 293 (4 × 59 + 57).
        If IsNumeric(J001159.Text) = False Then
            J001159.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001159
        Else
            J001159.Text = String.Format("{0:###,###,###,##0}", CDec(J001159.Text))
        End If

        J001259.Text = StrConv(J001259.Text, VbStrConv.Narrow)
        If IsNumeric(J001259.Text) = False Then
            J001259.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001259
        Else
            J001259.Text = String.Format("{0:###,###,###,##0}", CDec(J001259.Text))
        End If

        J001459.Text = StrConv(J001459.Text, VbStrConv.Narrow)
        If IsNumeric(J001459.Text) = False Then
            J001459.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001459
        Else
            J001459.Text = String.Format("{0:###,###,###,##0}", CDec(J001459.Text))
        End If

        J001559.Text = StrConv(J001559.Text, VbStrConv.Narrow)
        ' J001559 is field 296 (4 × 59 + 60), the last field before suffix 60.
        If IsNumeric(J001559.Text) = False Then
            J001559.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001559
        Else
            J001559.Text = String.Format("{0:###,###,###,##0}", CDec(J001559.Text))
        End If

        ' Suffix 60 is the last suffix, covering fields 297 to 300. The total is 30 × 6 + 30 × 4 =
        ' 300 fields.
        J001160.Text = StrConv(J001160.Text, VbStrConv.Narrow)
        If IsNumeric(J001160.Text) = False Then
            ' J001160 is field 297. A reset this late still causes a False return, even though
            ' focus goes to it only when every earlier field passed.
            J001160.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001160
        Else
            J001160.Text = String.Format("{0:###,###,###,##0}", CDec(J001160.Text))
        End If

        J001260.Text = StrConv(J001260.Text, VbStrConv.Narrow)
        ' J001260 is field 298 (4 × 60 + 58).
        If IsNumeric(J001260.Text) = False Then
            J001260.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001260
        Else
            J001260.Text = String.Format("{0:###,###,###,##0}", CDec(J001260.Text))
        End If

        J001460.Text = StrConv(J001460.Text, VbStrConv.Narrow)
        ' J001460 is field 299 (4 × 60 + 59).
        If IsNumeric(J001460.Text) = False Then
            J001460.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001460
        Else
            J001460.Text = String.Format("{0:###,###,###,##0}", CDec(J001460.Text))
        End If

        J001560.Text = StrConv(J001560.Text, VbStrConv.Narrow)
        ' J001560 is field 300 (4 × 60 + 60). It becomes the focus target only when all 299
        ' earlier fields passed.
        If IsNumeric(J001560.Text) = False Then
            J001560.Text = 0
            If hasError = False Then hasError = True : NextCltrl = J001560
        Else
            ' This is the last write of the pass. From here on, every one of the 300 boxes holds
            ' either "0" or a grouped whole number.
            J001560.Text = String.Format("{0:###,###,###,##0}", CDec(J001560.Text))
        End If

        ' Every field has already been rewritten at this point. Valid ones carry separators and
        ' invalid ones read "0", whichever branch runs below.
        If hasError = True Then
            'チェックエラーのフォーカスをセット
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' NextCltrl is never Nothing here, because it is assigned on the same line that first
            ' sets hasError. Only this one control receives focus, even when several fields were
            ' reset.
            NextCltrl.Focus()

            ' Assigning to the function name sets the return value. On False, the reset zeros and
            ' reformatted values stay on the page, so the original invalid text is no longer in
            ' the fields.
            Gamen_Check = False
        Else
            ' True means all 300 fields passed IsNumeric and now hold formatted text such as
            ' "12,345". Any code that reads these fields afterwards sees the separators, not plain
            ' digits.
            Gamen_Check = True
        End If

    End Function

    ' Accepts only text that Decimal.Parse can read, so the format step never throws.
    Private Function IsNumeric(ByVal text As String) As Boolean
        ' TryParse needs a variable to receive the parsed number. value is then discarded, and
        ' each caller converts the text again with CDec when it passes.
        Dim value As Decimal
        ' With no style argument, TryParse uses NumberStyles.Number and the current culture. It
        ' allows white space at either end, one leading or trailing sign, one decimal separator
        ' and group separators. Exponents, currency symbols, parentheses, hexadecimal, values
        ' outside about ±7.9 × 10^28 and Nothing all return False.
        Return Decimal.TryParse(text, value)
    End Function

#End Region


End Class
