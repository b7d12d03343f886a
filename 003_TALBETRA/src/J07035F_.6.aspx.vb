' Checks and normalises the 162 amount text boxes of a web form before anything else on the page
' reads them. For each box it converts full-width characters to half-width, tests the text as a
' decimal number, and then either rewrites it as a grouped whole number or replaces it with zero.
' The boxes are handled one after another in a fixed order. One Boolean flag and one TextBox
' reference carry the first failure through all the blocks. Only after the last block does the
' method show a single message, move focus to that first bad box and return False; otherwise it
' returns True. Every box is rewritten whatever the outcome, so a call changes what the page shows
' even when it reports failure.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Math
Imports TALBETRA.TALBETRA_Common_Class
Imports TALBETRA.TALBETRA_DB_Access

Partial Public Class J07035F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Normalises and checks every amount field on the page in a fixed order, and rewrites each
    ''' field's text in place. Returns True only when every field holds a number. Otherwise it shows
    ''' one message, moves focus to the first bad field and returns False. Processing does not stop
    ''' at the first failure. Every bad field is set to 0 and every good one is reformatted on the
    ''' same call, whatever the result.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        ' Stays False until the first bad field is found and never goes back. It also serves each
        ' block as the test for "first error already recorded".
        Dim Err_Flg As Boolean = False
        ' Set only at the moment Err_Flg becomes True, so it is never Nothing when the final block
        ' calls Focus on it.
        Dim Obj_Control As TextBox = Nothing
        '^^^^^^^^^^^^^^^^変数宣言^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^
        '^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^

        J001101.Text = StrConv(J001101.Text, VbStrConv.Narrow)
        ' An empty field fails this test too, so a blank cell is set to 0 and counts as an error,
        ' the same as text that is not a number. Text already formatted by an earlier pass, such
        ' as "1,234", passes and parses back to the same value. Running the check again on its own
        ' output therefore gives the same text.
        If Not (Decimal.TryParse(J001101.Text, Nothing)) Then
            ' The Integer 0 becomes the string "0" on assignment. That is the same text the format
            ' below gives for zero, so on the next pass a field set here passes the check and the
            ' error does not repeat.
            J001101.Text = 0
            ' Only the first failing field in block order is remembered. Later failures are still
            ' set to 0, but they do not change the focus target.
            If Err_Flg = False Then
                ' A failure in this first block always decides the focus target, because no
                ' earlier block can have set the flag. After that, each later failure only zeroes
                ' its own field.
                Err_Flg = True
                ' The variable holds a reference to the page's own TextBox object, not a copy of
                ' its text, so the Focus call at the end acts on this control itself.
                Obj_Control = J001101
            End If
        Else
            ' The format has no decimal places and uses the current culture's group separator.
            ' With comma grouping, 1234567 shows as "1,234,567", -5000 shows as "-5,000", and 0
            ' shows as "0" because of the final 0 placeholder. A fraction is rounded for display
            ' and the rounded text is what stays in the field: 1234.56 becomes "1,235". Digits
            ' beyond the twelve placeholders are still written out, so large values are not cut
            ' short.
            J001101.Text = String.Format("{0:###,###,###,##0}", CDec(J001101.Text))
        End If

        ' The narrowed text written here never lasts past the block. The zero branch and the
        ' format branch both overwrite it, so the user ends up seeing either "0" or a reformatted
        ' number.
        J001201.Text = StrConv(J001201.Text, VbStrConv.Narrow)
        ' Passing Nothing for the ByRef result throws the parsed value away, so only the success
        ' flag is used here. The Else branch then parses the same text a second time with CDec.
        If Not (Decimal.TryParse(J001201.Text, Nothing)) Then
            ' Assigning the Integer 0 to a String property relies on implicit conversion, which
            ' compiles only while Option Strict is off for this file.
            J001201.Text = 0
            ' Comparing to False is the same test as Not Err_Flg. J001201 can become the focus
            ' target only if J001101 passed.
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001201
            End If
        Else
            ' Input typed as "１２，３４５" narrows to "12,345", parses as 12345 and is written back as
            ' "12,345". Full-width entry therefore ends up in the same form as half-width entry.
            J001201.Text = String.Format("{0:###,###,###,##0}", CDec(J001201.Text))
        End If

        ' Full-width minus and period are narrowed too: "－１５００．７" becomes "-1500.7", which parses
        ' and is then shown as "-1,501".
        J001401.Text = StrConv(J001401.Text, VbStrConv.Narrow)
        ' Decimal.TryParse uses the number style with the current culture. Leading and trailing
        ' white space, a leading sign, a decimal point and group separators are accepted. An
        ' exponent such as "1E3", a currency symbol or parentheses make it fail.
        If Not (Decimal.TryParse(J001401.Text, Nothing)) Then
            J001401.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' If J001201 and J001401 both fail, J001201 keeps the focus because its block runs
                ' first, and this assignment is skipped.
                Obj_Control = J001401
            End If
        Else
            ' A fraction below one half disappears: "0.4" is written back as "0". The field holds
            ' only the formatted text, so the fraction is gone from the page.
            J001401.Text = String.Format("{0:###,###,###,##0}", CDec(J001401.Text))
        End If

        ' Text that is already half-width passes through Narrow unchanged, so running the method
        ' again over its own output does not alter the field at this step.
        J001501.Text = StrConv(J001501.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001501.Text, Nothing)) Then
            ' Text such as "12abc" fails the parse as a whole. No leading digits are kept, and the
            ' field becomes "0" rather than "12".
            J001501.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' With failures in J001501 and J001102, focus goes to J001501, because every field
                ' of the 01 group is checked before any field of the 02 group.
                Obj_Control = J001501
            End If
        Else
            ' Grouping covers the whole integer part: 1234567890123 is written as
            ' "1,234,567,890,123", with separators continuing past the placeholders in the
            ' pattern.
            J001501.Text = String.Format("{0:###,###,###,##0}", CDec(J001501.Text))
        End If

        J001601.Text = StrConv(J001601.Text, VbStrConv.Narrow)
        ' Input beyond the Decimal range, such as a run of thirty 9s, fails this parse instead of
        ' throwing, and the field is zeroed like any other bad entry.
        If Not (Decimal.TryParse(J001601.Text, Nothing)) Then
            J001601.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001601 is the last field of the 01 group, so it becomes the focus target only
                ' when J001101, J001201, J001401 and J001501 all passed.
                Obj_Control = J001601
            End If
        Else
            ' The parse-and-format round trip drops leading zeros: "00250" is stored back as
            ' "250".
            J001601.Text = String.Format("{0:###,###,###,##0}", CDec(J001601.Text))
        End If

        ' Fields ending in 02: J001102, J001202, J001402, J001502 and J001602. A bad field here
        ' gets focus only when every field ending in 01 passed.
        J001102.Text = StrConv(J001102.Text, VbStrConv.Narrow)
        ' This is the first block of the 02 group. It runs only after all five 01 fields have
        ' already been rewritten, whatever their results.
        If Not (Decimal.TryParse(J001102.Text, Nothing)) Then
            J001102.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001102
            End If
        Else
            ' A leading plus sign is accepted and then dropped: "+300" becomes "300".
            J001102.Text = String.Format("{0:###,###,###,##0}", CDec(J001102.Text))
        End If

        ' Narrow converts the whole string, not only the digits. Full-width letters become
        ' half-width letters and still fail the parse below.
        J001202.Text = StrConv(J001202.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001202.Text, Nothing)) Then
            J001202.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' Focus lands here only when the six earlier fields, the whole 01 group and
                ' J001102, all passed.
                Obj_Control = J001202
            End If
        Else
            ' A negative amount keeps its sign and gets grouping: "-12345" is written back as
            ' "-12,345". Nothing in the block rejects negative entries.
            J001202.Text = String.Format("{0:###,###,###,##0}", CDec(J001202.Text))
        End If

        J001402.Text = StrConv(J001402.Text, VbStrConv.Narrow)
        ' The method hands back no numbers. Its only outputs are the Boolean result and the
        ' rewritten Text of each field.
        If Not (Decimal.TryParse(J001402.Text, Nothing)) Then
            J001402.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001402
            End If
        Else
            ' A value such as "999.6" rounds up across a group boundary and is written back as
            ' "1,000".
            J001402.Text = String.Format("{0:###,###,###,##0}", CDec(J001402.Text))
        End If

        ' Each block names its control in seven places. A copied block must rename all of them, or
        ' it will test one field and then write to or focus another.
        J001502.Text = StrConv(J001502.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001502.Text, Nothing)) Then
            J001502.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' The focus target depends only on block order, not on which field the user edited
                ' last.
                Obj_Control = J001502
            End If
        Else
            ' Very small fractions vanish: "0.0000001" parses and is written back as "0".
            J001502.Text = String.Format("{0:###,###,###,##0}", CDec(J001502.Text))
        End If

        J001602.Text = StrConv(J001602.Text, VbStrConv.Narrow)
        ' An entry made only of a sign, such as "-" or a narrowed "－", has no digits and fails
        ' here, leaving "0".
        If Not (Decimal.TryParse(J001602.Text, Nothing)) Then
            J001602.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001602 closes the 02 group. A failure here is focused only when all nine fields
                ' before it passed.
                Obj_Control = J001602
            End If
        Else
            ' The parse above and this format both take their separators from the current culture,
            ' so the text is read and written under the same culture settings.
            J001602.Text = String.Format("{0:###,###,###,##0}", CDec(J001602.Text))
        End If

        ' Fields ending in 03: J001103, J001203, J001403, J001503 and J001603. A bad field here
        ' gets focus only when all fields ending in 01 and 02 passed.
        J001103.Text = StrConv(J001103.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001103.Text, Nothing)) Then
            J001103.Text = 0
            If Err_Flg = False Then
                ' Up to ten fields from the 01 and 02 groups can fail before this one. If any did,
                ' this block still zeroes J001103 but leaves the focus where it was.
                Err_Flg = True
                Obj_Control = J001103
            End If
        Else
            ' The stored text carries group separators, as in "45,000". Any code that reads this
            ' field as a number has to accept them, as the parse at the top of this block does.
            J001103.Text = String.Format("{0:###,###,###,##0}", CDec(J001103.Text))
        End If

        ' For full-width katakana, Narrow gives half-width katakana, so a kana entry is still text
        ' after this step and is zeroed below.
        J001203.Text = StrConv(J001203.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001203.Text, Nothing)) Then
            J001203.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' If J001103 and J001203 both fail, J001103 keeps the focus because its block sits
                ' directly above this one.
                Obj_Control = J001203
            End If
        Else
            ' A value with both grouping and a fraction, such as "2,500.25", passes the parse and
            ' is written back as "2,500".
            J001203.Text = String.Format("{0:###,###,###,##0}", CDec(J001203.Text))
        End If

        J001403.Text = StrConv(J001403.Text, VbStrConv.Narrow)
        ' A currency sign before the amount, as in "$800", fails under the default number style
        ' and turns the field into "0".
        If Not (Decimal.TryParse(J001403.Text, Nothing)) Then
            J001403.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001403
            End If
        Else
            ' A typed zero such as "0.00" is formatted as "0", the same text a rejected entry
            ' receives. The final text alone therefore cannot tell a typed zero from a rejected
            ' entry.
            J001403.Text = String.Format("{0:###,###,###,##0}", CDec(J001403.Text))
        End If

        J001503.Text = StrConv(J001503.Text, VbStrConv.Narrow)
        ' Scientific notation is refused: "2E4" fails here even though it stands for a number, and
        ' the field becomes "0".
        If Not (Decimal.TryParse(J001503.Text, Nothing)) Then
            J001503.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' A failure here moves the focus only when all thirteen fields before it in block
                ' order passed.
                Obj_Control = J001503
            End If
        Else
            J001503.Text = String.Format("{0:###,###,###,##0}", CDec(J001503.Text))
        End If

        J001603.Text = StrConv(J001603.Text, VbStrConv.Narrow)
        ' Parentheses used for negatives, as in "(300)", are not accepted by this parse, so the
        ' entry is zeroed rather than read as -300.
        If Not (Decimal.TryParse(J001603.Text, Nothing)) Then
            J001603.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001603
            End If
        Else
            ' A rounded negative keeps its sign: "-1234.8" is written back as "-1,235".
            J001603.Text = String.Format("{0:###,###,###,##0}", CDec(J001603.Text))
        End If

        ' Fields ending in 04: J001104, J001204, J001404, J001504 and J001604. A bad field here
        ' gets focus only when all fields ending in 01 to 03 passed.
        J001104.Text = StrConv(J001104.Text, VbStrConv.Narrow)
        ' This parse is the block's only test. There is no upper or lower limit, so any amount
        ' within the Decimal range passes.
        If Not (Decimal.TryParse(J001104.Text, Nothing)) Then
            J001104.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001104 opens the 04 group. It can take the focus only after the fifteen fields
                ' of the 01 to 03 groups have all passed.
                Obj_Control = J001104
            End If
        Else
            ' A typed "７，０００" narrows to "7,000" and is stored back unchanged as "7,000".
            J001104.Text = String.Format("{0:###,###,###,##0}", CDec(J001104.Text))
        End If

        ' The narrowed text is written to the control before the test, so the parse and CDec below
        ' both read the half-width form from Text.
        J001204.Text = StrConv(J001204.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001204.Text, Nothing)) Then
            J001204.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001204
            End If
        Else
            ' A fraction of exactly zero, as in "300.00", is formatted as "300", because the
            ' pattern has no places for decimals.
            J001204.Text = String.Format("{0:###,###,###,##0}", CDec(J001204.Text))
        End If

        J001404.Text = StrConv(J001404.Text, VbStrConv.Narrow)
        ' Letters mixed with digits, such as "1O0" typed with the letter O, make the whole parse
        ' fail, so the field becomes "0".
        If Not (Decimal.TryParse(J001404.Text, Nothing)) Then
            J001404.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' Inside a group the order is J0011, J0012, J0014, J0015, then J0016. Swapping two
                ' blocks would swap which field is focused when both fail.
                Obj_Control = J001404
            End If
        Else
            J001404.Text = String.Format("{0:###,###,###,##0}", CDec(J001404.Text))
        End If

        ' Narrow leaves ASCII characters alone, so a value pasted in half-width form reaches the
        ' parse exactly as typed.
        J001504.Text = StrConv(J001504.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001504.Text, Nothing)) Then
            J001504.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001504
            End If
        Else
            ' A twelve-digit amount, 123456789012, fills every placeholder and is written as
            ' "123,456,789,012".
            J001504.Text = String.Format("{0:###,###,###,##0}", CDec(J001504.Text))
        End If

        J001604.Text = StrConv(J001604.Text, VbStrConv.Narrow)
        ' Under a culture that groups with commas, white space is allowed only around the number.
        ' A space inside it, as in "12 000", breaks the parse and zeroes the field.
        If Not (Decimal.TryParse(J001604.Text, Nothing)) Then
            J001604.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001604 closes the 04 group. It gets the focus only when the nineteen fields
                ' before it passed.
                Obj_Control = J001604
            End If
        Else
            J001604.Text = String.Format("{0:###,###,###,##0}", CDec(J001604.Text))
        End If

        ' Fields ending in 05: J001105, J001205, J001405, J001505 and J001605. A bad field here
        ' gets focus only when all fields ending in 01 to 04 passed.
        J001105.Text = StrConv(J001105.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001105.Text, Nothing)) Then
            ' Each field is zeroed on its own. A failure here does not change how J001205 or the
            ' other 05 fields are checked.
            J001105.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001105
            End If
        Else
            ' A typed "１００００" with no commas becomes "10,000", so separators are added even when
            ' the user entered none.
            J001105.Text = String.Format("{0:###,###,###,##0}", CDec(J001105.Text))
        End If

        J001205.Text = StrConv(J001205.Text, VbStrConv.Narrow)
        ' TryParse does not throw on malformed text, so a bad entry in this field does not stop
        ' the blocks after it.
        If Not (Decimal.TryParse(J001205.Text, Nothing)) Then
            J001205.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001205
            End If
        Else
            J001205.Text = String.Format("{0:###,###,###,##0}", CDec(J001205.Text))
        End If

        J001405.Text = StrConv(J001405.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001405.Text, Nothing)) Then
            J001405.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' With J001405 and J001605 both bad, J001405 gets the focus, because in each group
                ' the J0014 block runs before the J0016 block.
                Obj_Control = J001405
            End If
        Else
            J001405.Text = String.Format("{0:###,###,###,##0}", CDec(J001405.Text))
        End If

        J001505.Text = StrConv(J001505.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001505.Text, Nothing)) Then
            J001505.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001505
            End If
        Else
            ' Culture works in both directions. Under a culture that uses a comma as the decimal
            ' mark, "1,6" reads as one point six and is written back as "2".
            J001505.Text = String.Format("{0:###,###,###,##0}", CDec(J001505.Text))
        End If

        J001605.Text = StrConv(J001605.Text, VbStrConv.Narrow)
        ' Wide digits mixed with half-width ones, as in "１2３", narrow to "123" and pass.
        If Not (Decimal.TryParse(J001605.Text, Nothing)) Then
            J001605.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001605 becomes the focus target only if all twenty-four earlier fields passed.
                Obj_Control = J001605
            End If
        Else
            J001605.Text = String.Format("{0:###,###,###,##0}", CDec(J001605.Text))
        End If

        ' Fields ending in 06: J001106, J001206, J001406, J001506 and J001606. A bad field here
        ' gets focus only when all fields ending in 01 to 05 passed.
        J001106.Text = StrConv(J001106.Text, VbStrConv.Narrow)
        ' The 06 group starts here. By this point twenty-five fields have already been rewritten
        ' in place.
        If Not (Decimal.TryParse(J001106.Text, Nothing)) Then
            J001106.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001106
            End If
        Else
            ' An amount whose fraction is over one half, "49.51", rounds to "50" in the stored
            ' text.
            J001106.Text = String.Format("{0:###,###,###,##0}", CDec(J001106.Text))
        End If

        J001206.Text = StrConv(J001206.Text, VbStrConv.Narrow)
        ' Text that passes here is converted again by CDec in the Else branch. Both parses read
        ' the same half-width string from Text.
        If Not (Decimal.TryParse(J001206.Text, Nothing)) Then
            J001206.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001206
            End If
        Else
            J001206.Text = String.Format("{0:###,###,###,##0}", CDec(J001206.Text))
        End If

        ' Narrow is applied to the whole text of the field, so a full-width amount followed by a
        ' full-width space can still be parsed.
        J001406.Text = StrConv(J001406.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001406.Text, Nothing)) Then
            J001406.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001406
            End If
        Else
            J001406.Text = String.Format("{0:###,###,###,##0}", CDec(J001406.Text))
        End If

        J001506.Text = StrConv(J001506.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001506.Text, Nothing)) Then
            J001506.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' Once set, the focus target is never replaced by a later field. J001506 is chosen
                ' only if the first twenty-eight fields passed.
                Obj_Control = J001506
            End If
        Else
            ' A large valid amount such as "12345678901234567890" still passes and is written with
            ' all its digits grouped.
            J001506.Text = String.Format("{0:###,###,###,##0}", CDec(J001506.Text))
        End If

        J001606.Text = StrConv(J001606.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001606.Text, Nothing)) Then
            J001606.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' As the last field of the 06 group, J001606 is focused only when all twenty-nine
                ' fields before it passed.
                Obj_Control = J001606
            End If
        Else
            J001606.Text = String.Format("{0:###,###,###,##0}", CDec(J001606.Text))
        End If

        ' Fields ending in 07: J001107, J001207, J001407, J001507 and J001607. A bad field here
        ' gets focus only when all fields ending in 01 to 06 passed.
        J001107.Text = StrConv(J001107.Text, VbStrConv.Narrow)
        ' The 07 group, like every group up to 18, checks five fields in the order J0011, J0012,
        ' J0014, J0015, J0016.
        If Not (Decimal.TryParse(J001107.Text, Nothing)) Then
            J001107.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001107
            End If
        Else
            J001107.Text = String.Format("{0:###,###,###,##0}", CDec(J001107.Text))
        End If

        ' Each block checks and normalises at once; there is no separate check-only step. Every
        ' call rewrites this field one way or the other.
        J001207.Text = StrConv(J001207.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001207.Text, Nothing)) Then
            J001207.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001207
            End If
        Else
            ' A value typed with its own grouping, "3,000,000", is parsed and stored back in the
            ' same form.
            J001207.Text = String.Format("{0:###,###,###,##0}", CDec(J001207.Text))
        End If

        J001407.Text = StrConv(J001407.Text, VbStrConv.Narrow)
        ' Text with an extra symbol such as "500円" fails the parse and is zeroed. Only digits,
        ' signs, separators, a decimal mark and surrounding spaces get through.
        If Not (Decimal.TryParse(J001407.Text, Nothing)) Then
            J001407.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001407
            End If
        Else
            J001407.Text = String.Format("{0:###,###,###,##0}", CDec(J001407.Text))
        End If

        ' Narrow returns a new string. It is assigned back to Text because the parse and the
        ' conversion below both read from the control, not from a local variable.
        J001507.Text = StrConv(J001507.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001507.Text, Nothing)) Then
            J001507.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001507
            End If
        Else
            J001507.Text = String.Format("{0:###,###,###,##0}", CDec(J001507.Text))
        End If

        J001607.Text = StrConv(J001607.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001607.Text, Nothing)) Then
            J001607.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001607 gets the focus only when the thirty-four fields checked before it all
                ' passed.
                Obj_Control = J001607
            End If
        Else
            ' The formatted value is always whole, so a field that started as "75.25" is stored as
            ' "75" and the quarter is lost.
            J001607.Text = String.Format("{0:###,###,###,##0}", CDec(J001607.Text))
        End If

        ' Fields ending in 08: J001108, J001208, J001408, J001508 and J001608. A bad field here
        ' gets focus only when all fields ending in 01 to 07 passed.
        J001108.Text = StrConv(J001108.Text, VbStrConv.Narrow)
        ' The method has no early exit between blocks, so this field is rewritten even when the
        ' thirty-five fields before it included failures.
        If Not (Decimal.TryParse(J001108.Text, Nothing)) Then
            J001108.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001108
            End If
        Else
            J001108.Text = String.Format("{0:###,###,###,##0}", CDec(J001108.Text))
        End If

        J001208.Text = StrConv(J001208.Text, VbStrConv.Narrow)
        ' A value with more than one decimal point, such as "1.2.3", fails and is zeroed.
        If Not (Decimal.TryParse(J001208.Text, Nothing)) Then
            J001208.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001208
            End If
        Else
            J001208.Text = String.Format("{0:###,###,###,##0}", CDec(J001208.Text))
        End If

        J001408.Text = StrConv(J001408.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001408.Text, Nothing)) Then
            J001408.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001408
            End If
        Else
            ' The round trip is not exact for fractions: a typed "8.8" becomes "9", and the next
            ' call reads 9, not 8.8.
            J001408.Text = String.Format("{0:###,###,###,##0}", CDec(J001408.Text))
        End If

        J001508.Text = StrConv(J001508.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001508.Text, Nothing)) Then
            J001508.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' A failure here makes J001508 the focus target only if every field from J001101
                ' through J001408 passed.
                Obj_Control = J001508
            End If
        Else
            J001508.Text = String.Format("{0:###,###,###,##0}", CDec(J001508.Text))
        End If

        J001608.Text = StrConv(J001608.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001608.Text, Nothing)) Then
            J001608.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001608 closes the 08 group. It is focused only when the thirty-nine fields
                ' before it passed.
                Obj_Control = J001608
            End If
        Else
            ' Whatever its size, a valid entry here ends with no decimal point, because the
            ' pattern has no fractional placeholders.
            J001608.Text = String.Format("{0:###,###,###,##0}", CDec(J001608.Text))
        End If

        ' Fields ending in 09: J001109, J001209, J001409, J001509 and J001609. A bad field here
        ' gets focus only when all fields ending in 01 to 08 passed.
        J001109.Text = StrConv(J001109.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001109.Text, Nothing)) Then
            J001109.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' The flag may already be True from any of the forty earlier fields. In that case
                ' this assignment is skipped and the focus stays on the earlier field.
                Obj_Control = J001109
            End If
        Else
            J001109.Text = String.Format("{0:###,###,###,##0}", CDec(J001109.Text))
        End If

        J001209.Text = StrConv(J001209.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001209.Text, Nothing)) Then
            J001209.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001209
            End If
        Else
            ' Amounts get culture grouping but no currency sign, so the stored text is a plain
            ' grouped number such as "88,000".
            J001209.Text = String.Format("{0:###,###,###,##0}", CDec(J001209.Text))
        End If

        J001409.Text = StrConv(J001409.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001409.Text, Nothing)) Then
            J001409.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001409
            End If
        Else
            J001409.Text = String.Format("{0:###,###,###,##0}", CDec(J001409.Text))
        End If

        J001509.Text = StrConv(J001509.Text, VbStrConv.Narrow)
        ' A value pasted with a tab or line break at the end still passes, because the number
        ' style allows white space after the number.
        If Not (Decimal.TryParse(J001509.Text, Nothing)) Then
            J001509.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001509
            End If
        Else
            J001509.Text = String.Format("{0:###,###,###,##0}", CDec(J001509.Text))
        End If

        J001609.Text = StrConv(J001609.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001609.Text, Nothing)) Then
            J001609.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001609 becomes the focus target only when all forty-four fields before it
                ' passed.
                Obj_Control = J001609
            End If
        Else
            J001609.Text = String.Format("{0:###,###,###,##0}", CDec(J001609.Text))
        End If

        ' Fields ending in 10: J001110, J001210, J001410, J001510 and J001610. A bad field here
        ' gets focus only when all fields ending in 01 to 09 passed.
        J001110.Text = StrConv(J001110.Text, VbStrConv.Narrow)
        ' The 10 group starts after forty-five fields, each of which has been narrowed, tested and
        ' rewritten regardless of earlier failures.
        If Not (Decimal.TryParse(J001110.Text, Nothing)) Then
            J001110.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001110
            End If
        Else
            J001110.Text = String.Format("{0:###,###,###,##0}", CDec(J001110.Text))
        End If

        J001210.Text = StrConv(J001210.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001210.Text, Nothing)) Then
            J001210.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001210
            End If
        Else
            J001210.Text = String.Format("{0:###,###,###,##0}", CDec(J001210.Text))
        End If

        J001410.Text = StrConv(J001410.Text, VbStrConv.Narrow)
        ' The test accepts any decimal, so an amount with a fraction passes here and loses the
        ' fraction only when it is formatted below.
        If Not (Decimal.TryParse(J001410.Text, Nothing)) Then
            J001410.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001410
            End If
        Else
            J001410.Text = String.Format("{0:###,###,###,##0}", CDec(J001410.Text))
        End If

        J001510.Text = StrConv(J001510.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001510.Text, Nothing)) Then
            J001510.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001510
            End If
        Else
            ' Text such as "1,000,000.9" passes and is stored as "1,000,001", one more than its
            ' integer part.
            J001510.Text = String.Format("{0:###,###,###,##0}", CDec(J001510.Text))
        End If

        J001610.Text = StrConv(J001610.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001610.Text, Nothing)) Then
            J001610.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001610 is focused only when the forty-nine fields before it all passed.
                Obj_Control = J001610
            End If
        Else
            J001610.Text = String.Format("{0:###,###,###,##0}", CDec(J001610.Text))
        End If

        ' Fields ending in 11: J001111, J001211, J001411, J001511 and J001611. A bad field here
        ' gets focus only when all fields ending in 01 to 10 passed.
        J001111.Text = StrConv(J001111.Text, VbStrConv.Narrow)
        ' From here on, every block behaves the same way. Only the control name and its place in
        ' the order differ, and the place alone sets the focus priority.
        If Not (Decimal.TryParse(J001111.Text, Nothing)) Then
            J001111.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001111
            End If
        Else
            J001111.Text = String.Format("{0:###,###,###,##0}", CDec(J001111.Text))
        End If

        J001211.Text = StrConv(J001211.Text, VbStrConv.Narrow)
        ' The parse does not trim or change Text. Spaces around a valid number stay in the field
        ' until the format below replaces the whole text.
        If Not (Decimal.TryParse(J001211.Text, Nothing)) Then
            J001211.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001211
            End If
        Else
            J001211.Text = String.Format("{0:###,###,###,##0}", CDec(J001211.Text))
        End If

        J001411.Text = StrConv(J001411.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001411.Text, Nothing)) Then
            J001411.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001411
            End If
        Else
            ' An entry of "０００" narrows to "000", passes, and is written back as "0".
            J001411.Text = String.Format("{0:###,###,###,##0}", CDec(J001411.Text))
        End If

        J001511.Text = StrConv(J001511.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001511.Text, Nothing)) Then
            J001511.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' With bad text in both J001211 and J001511, the focus goes to J001211, which is
                ' checked two blocks earlier.
                Obj_Control = J001511
            End If
        Else
            J001511.Text = String.Format("{0:###,###,###,##0}", CDec(J001511.Text))
        End If

        J001611.Text = StrConv(J001611.Text, VbStrConv.Narrow)
        ' A doubled sign, as in "--5", is not a valid number, so the field is zeroed.
        If Not (Decimal.TryParse(J001611.Text, Nothing)) Then
            J001611.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001611 is chosen as the focus target only when all fifty-four fields before it
                ' passed.
                Obj_Control = J001611
            End If
        Else
            J001611.Text = String.Format("{0:###,###,###,##0}", CDec(J001611.Text))
        End If

        ' Fields ending in 12: J001112, J001212, J001412, J001512 and J001612. A bad field here
        ' gets focus only when all fields ending in 01 to 11 passed.
        J001112.Text = StrConv(J001112.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001112.Text, Nothing)) Then
            J001112.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001112
            End If
        Else
            ' A mixed-width entry "１,２００" narrows to "1,200" and is stored unchanged.
            J001112.Text = String.Format("{0:###,###,###,##0}", CDec(J001112.Text))
        End If

        J001212.Text = StrConv(J001212.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001212.Text, Nothing)) Then
            J001212.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001212
            End If
        Else
            J001212.Text = String.Format("{0:###,###,###,##0}", CDec(J001212.Text))
        End If

        J001412.Text = StrConv(J001412.Text, VbStrConv.Narrow)
        ' Negative amounts pass the test just like positive ones. Nothing here checks the sign, so
        ' "－８００" ends up as "-800".
        If Not (Decimal.TryParse(J001412.Text, Nothing)) Then
            J001412.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001412
            End If
        Else
            J001412.Text = String.Format("{0:###,###,###,##0}", CDec(J001412.Text))
        End If

        J001512.Text = StrConv(J001512.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001512.Text, Nothing)) Then
            J001512.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001512
            End If
        Else
            ' After a successful pass this field and every other passing field share one pattern,
            ' so all amounts on the page read alike.
            J001512.Text = String.Format("{0:###,###,###,##0}", CDec(J001512.Text))
        End If

        J001612.Text = StrConv(J001612.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001612.Text, Nothing)) Then
            J001612.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001612 is focused only when the fifty-nine fields before it passed.
                Obj_Control = J001612
            End If
        Else
            J001612.Text = String.Format("{0:###,###,###,##0}", CDec(J001612.Text))
        End If

        ' Fields ending in 13: J001113, J001213, J001413, J001513 and J001613. A bad field here
        ' gets focus only when all fields ending in 01 to 12 passed.
        J001113.Text = StrConv(J001113.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001113.Text, Nothing)) Then
            ' This zero is written however many fields failed before, so after the call each bad
            ' field reads "0", not only the focused one.
            J001113.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001113
            End If
        Else
            J001113.Text = String.Format("{0:###,###,###,##0}", CDec(J001113.Text))
        End If

        J001213.Text = StrConv(J001213.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001213.Text, Nothing)) Then
            J001213.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001213
            End If
        Else
            ' A value of "100.49" is written back as "100".
            J001213.Text = String.Format("{0:###,###,###,##0}", CDec(J001213.Text))
        End If

        J001413.Text = StrConv(J001413.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001413.Text, Nothing)) Then
            J001413.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001413
            End If
        Else
            J001413.Text = String.Format("{0:###,###,###,##0}", CDec(J001413.Text))
        End If

        J001513.Text = StrConv(J001513.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001513.Text, Nothing)) Then
            J001513.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001513
            End If
        Else
            J001513.Text = String.Format("{0:###,###,###,##0}", CDec(J001513.Text))
        End If

        J001613.Text = StrConv(J001613.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001613.Text, Nothing)) Then
            J001613.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001613 gets the focus only when the sixty-four fields before it passed.
                Obj_Control = J001613
            End If
        Else
            J001613.Text = String.Format("{0:###,###,###,##0}", CDec(J001613.Text))
        End If

        ' Fields ending in 14: J001114, J001214, J001414, J001514 and J001614. A bad field here
        ' gets focus only when all fields ending in 01 to 13 passed.
        J001114.Text = StrConv(J001114.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001114.Text, Nothing)) Then
            J001114.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001114
            End If
        Else
            ' A value of 1000 gets exactly one separator, "1,000". Below 1000 no separator
            ' appears, as in "999".
            J001114.Text = String.Format("{0:###,###,###,##0}", CDec(J001114.Text))
        End If

        J001214.Text = StrConv(J001214.Text, VbStrConv.Narrow)
        ' The test looks only at whether the text is a number, so a valid number far outside any
        ' usual amount still passes.
        If Not (Decimal.TryParse(J001214.Text, Nothing)) Then
            J001214.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001214
            End If
        Else
            J001214.Text = String.Format("{0:###,###,###,##0}", CDec(J001214.Text))
        End If

        J001414.Text = StrConv(J001414.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001414.Text, Nothing)) Then
            J001414.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001414
            End If
        Else
            J001414.Text = String.Format("{0:###,###,###,##0}", CDec(J001414.Text))
        End If

        J001514.Text = StrConv(J001514.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001514.Text, Nothing)) Then
            J001514.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' Focus lands on J001514 only if J001114, J001214, J001414 and every field in the
                ' 01 to 13 groups passed.
                Obj_Control = J001514
            End If
        Else
            J001514.Text = String.Format("{0:###,###,###,##0}", CDec(J001514.Text))
        End If

        J001614.Text = StrConv(J001614.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001614.Text, Nothing)) Then
            J001614.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001614 is focused only when the sixty-nine fields before it passed.
                Obj_Control = J001614
            End If
        Else
            ' A negative fraction near a whole number, "-99.9", is written back as "-100".
            J001614.Text = String.Format("{0:###,###,###,##0}", CDec(J001614.Text))
        End If

        ' Fields ending in 15: J001115, J001215, J001415, J001515 and J001615. A bad field here
        ' gets focus only when all fields ending in 01 to 14 passed.
        J001115.Text = StrConv(J001115.Text, VbStrConv.Narrow)
        ' The 15 group starts after seventy fields. Five fields per group continues through the 18
        ' group.
        If Not (Decimal.TryParse(J001115.Text, Nothing)) Then
            J001115.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001115
            End If
        Else
            J001115.Text = String.Format("{0:###,###,###,##0}", CDec(J001115.Text))
        End If

        J001215.Text = StrConv(J001215.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001215.Text, Nothing)) Then
            J001215.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001215
            End If
        Else
            J001215.Text = String.Format("{0:###,###,###,##0}", CDec(J001215.Text))
        End If

        J001415.Text = StrConv(J001415.Text, VbStrConv.Narrow)
        ' Narrowing before the test is what lets a field typed entirely in full-width digits pass.
        ' The parse accepts only ASCII digits, so without this step such input would be zeroed.
        If Not (Decimal.TryParse(J001415.Text, Nothing)) Then
            J001415.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001415
            End If
        Else
            J001415.Text = String.Format("{0:###,###,###,##0}", CDec(J001415.Text))
        End If

        J001515.Text = StrConv(J001515.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001515.Text, Nothing)) Then
            J001515.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001515
            End If
        Else
            J001515.Text = String.Format("{0:###,###,###,##0}", CDec(J001515.Text))
        End If

        J001615.Text = StrConv(J001615.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001615.Text, Nothing)) Then
            J001615.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001615 takes the focus only when the seventy-four fields before it passed.
                Obj_Control = J001615
            End If
        Else
            J001615.Text = String.Format("{0:###,###,###,##0}", CDec(J001615.Text))
        End If

        ' Fields ending in 16: J001116, J001216, J001416, J001516 and J001616. A bad field here
        ' gets focus only when all fields ending in 01 to 15 passed.
        J001116.Text = StrConv(J001116.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001116.Text, Nothing)) Then
            J001116.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001116
            End If
        Else
            ' The Else branch runs CDec only after the test has succeeded on the same text, so the
            ' conversion sees only input the test already accepted.
            J001116.Text = String.Format("{0:###,###,###,##0}", CDec(J001116.Text))
        End If

        J001216.Text = StrConv(J001216.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001216.Text, Nothing)) Then
            J001216.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001216
            End If
        Else
            J001216.Text = String.Format("{0:###,###,###,##0}", CDec(J001216.Text))
        End If

        J001416.Text = StrConv(J001416.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001416.Text, Nothing)) Then
            J001416.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001416
            End If
        Else
            J001416.Text = String.Format("{0:###,###,###,##0}", CDec(J001416.Text))
        End If

        J001516.Text = StrConv(J001516.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001516.Text, Nothing)) Then
            J001516.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001516
            End If
        Else
            J001516.Text = String.Format("{0:###,###,###,##0}", CDec(J001516.Text))
        End If

        J001616.Text = StrConv(J001616.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001616.Text, Nothing)) Then
            J001616.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001616 is focused only when the seventy-nine fields before it passed.
                Obj_Control = J001616
            End If
        Else
            J001616.Text = String.Format("{0:###,###,###,##0}", CDec(J001616.Text))
        End If

        ' Fields ending in 17: J001117, J001217, J001417, J001517 and J001617. A bad field here
        ' gets focus only when all fields ending in 01 to 16 passed.
        J001117.Text = StrConv(J001117.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001117.Text, Nothing)) Then
            J001117.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001117
            End If
        Else
            ' A valid amount longer than the pattern, "98765432109876", is written as
            ' "98,765,432,109,876".
            J001117.Text = String.Format("{0:###,###,###,##0}", CDec(J001117.Text))
        End If

        J001217.Text = StrConv(J001217.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001217.Text, Nothing)) Then
            J001217.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001217
            End If
        Else
            J001217.Text = String.Format("{0:###,###,###,##0}", CDec(J001217.Text))
        End If

        J001417.Text = StrConv(J001417.Text, VbStrConv.Narrow)
        ' Under a culture whose decimal mark is a period, "12.000" passes as twelve and is stored
        ' as "12"; the period is not read as a group mark.
        If Not (Decimal.TryParse(J001417.Text, Nothing)) Then
            J001417.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001417
            End If
        Else
            J001417.Text = String.Format("{0:###,###,###,##0}", CDec(J001417.Text))
        End If

        J001517.Text = StrConv(J001517.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001517.Text, Nothing)) Then
            J001517.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001517
            End If
        Else
            J001517.Text = String.Format("{0:###,###,###,##0}", CDec(J001517.Text))
        End If

        J001617.Text = StrConv(J001617.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001617.Text, Nothing)) Then
            J001617.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001617 is focused only when the eighty-four fields before it passed.
                Obj_Control = J001617
            End If
        Else
            J001617.Text = String.Format("{0:###,###,###,##0}", CDec(J001617.Text))
        End If

        ' Fields ending in 18: J001118, J001218, J001418, J001518 and J001618. This is the last
        ' group with a J0016 field. A bad field here gets focus only when all fields ending in 01
        ' to 17 passed.
        J001118.Text = StrConv(J001118.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001118.Text, Nothing)) Then
            J001118.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001118
            End If
        Else
            J001118.Text = String.Format("{0:###,###,###,##0}", CDec(J001118.Text))
        End If

        J001218.Text = StrConv(J001218.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001218.Text, Nothing)) Then
            J001218.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001218
            End If
        Else
            J001218.Text = String.Format("{0:###,###,###,##0}", CDec(J001218.Text))
        End If

        J001418.Text = StrConv(J001418.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001418.Text, Nothing)) Then
            J001418.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001418
            End If
        Else
            J001418.Text = String.Format("{0:###,###,###,##0}", CDec(J001418.Text))
        End If

        J001518.Text = StrConv(J001518.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001518.Text, Nothing)) Then
            J001518.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001518
            End If
        Else
            J001518.Text = String.Format("{0:###,###,###,##0}", CDec(J001518.Text))
        End If

        ' J001618 is the last J0016 field. Its block is the ninetieth and closes the five-field
        ' groups.
        J001618.Text = StrConv(J001618.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001618.Text, Nothing)) Then
            J001618.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001618 becomes the focus target only when the eighty-nine fields before it
                ' passed.
                Obj_Control = J001618
            End If
        Else
            J001618.Text = String.Format("{0:###,###,###,##0}", CDec(J001618.Text))
        End If

        ' From the group ending in 19 on, each group checks four fields: J0011, J0012, J0014 and
        ' J0015. Here that means J001119, J001219, J001419 and J001519. A bad field here gets
        ' focus only when all fields ending in 01 to 18 passed.
        J001119.Text = StrConv(J001119.Text, VbStrConv.Narrow)
        ' The four-field groups start here with J0011. The test is the same as in the earlier
        ' groups, so text accepted in J001118 is accepted here too.
        If Not (Decimal.TryParse(J001119.Text, Nothing)) Then
            J001119.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001119 is focused only when all ninety fields of the five-field groups passed.
                Obj_Control = J001119
            End If
        Else
            J001119.Text = String.Format("{0:###,###,###,##0}", CDec(J001119.Text))
        End If

        ' From here to the end each group has one block fewer, but the blocks themselves are
        ' unchanged, and the flag and focus rules work as before.
        J001219.Text = StrConv(J001219.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001219.Text, Nothing)) Then
            J001219.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001219
            End If
        Else
            J001219.Text = String.Format("{0:###,###,###,##0}", CDec(J001219.Text))
        End If

        ' A full-width plus sign, as in "＋２０", narrows to "+20", passes and is stored as "20".
        J001419.Text = StrConv(J001419.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001419.Text, Nothing)) Then
            J001419.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001419
            End If
        Else
            ' An entry of "1,234,567.4" is stored as "1,234,567".
            J001419.Text = String.Format("{0:###,###,###,##0}", CDec(J001419.Text))
        End If

        J001519.Text = StrConv(J001519.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001519.Text, Nothing)) Then
            J001519.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001519 becomes the focus target only when the ninety-three fields before it
                ' passed.
                Obj_Control = J001519
            End If
        Else
            J001519.Text = String.Format("{0:###,###,###,##0}", CDec(J001519.Text))
        End If

        ' Fields ending in 20: J001120, J001220, J001420 and J001520. A bad field here gets focus
        ' only when all fields ending in 01 to 19 passed.
        J001120.Text = StrConv(J001120.Text, VbStrConv.Narrow)
        ' Only this field's own text decides the result. No other field's value is compared or
        ' added, so each field passes or fails on its own.
        If Not (Decimal.TryParse(J001120.Text, Nothing)) Then
            J001120.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001120
            End If
        Else
            J001120.Text = String.Format("{0:###,###,###,##0}", CDec(J001120.Text))
        End If

        ' A full-width amount with wide separators, "１，２３４，５６７", narrows to "1,234,567" and keeps
        ' that form after formatting.
        J001220.Text = StrConv(J001220.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001220.Text, Nothing)) Then
            J001220.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001220
            End If
        Else
            J001220.Text = String.Format("{0:###,###,###,##0}", CDec(J001220.Text))
        End If

        J001420.Text = StrConv(J001420.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001420.Text, Nothing)) Then
            J001420.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001420
            End If
        Else
            ' A negative value under one thousand gets no separator: "-750" stays "-750".
            J001420.Text = String.Format("{0:###,###,###,##0}", CDec(J001420.Text))
        End If

        J001520.Text = StrConv(J001520.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001520.Text, Nothing)) Then
            J001520.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001520 is focused only when the ninety-seven fields before it passed.
                Obj_Control = J001520
            End If
        Else
            J001520.Text = String.Format("{0:###,###,###,##0}", CDec(J001520.Text))
        End If

        ' Fields ending in 21: J001121, J001221, J001421 and J001521. A bad field here gets focus
        ' only when all fields ending in 01 to 20 passed.
        J001121.Text = StrConv(J001121.Text, VbStrConv.Narrow)
        ' Failing here neither resets the flag nor changes the message. The only effect specific
        ' to this field is the zero written below.
        If Not (Decimal.TryParse(J001121.Text, Nothing)) Then
            J001121.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001121
            End If
        Else
            J001121.Text = String.Format("{0:###,###,###,##0}", CDec(J001121.Text))
        End If

        J001221.Text = StrConv(J001221.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001221.Text, Nothing)) Then
            J001221.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001221
            End If
        Else
            ' The amount "0.51" is stored as "1".
            J001221.Text = String.Format("{0:###,###,###,##0}", CDec(J001221.Text))
        End If

        J001421.Text = StrConv(J001421.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001421.Text, Nothing)) Then
            J001421.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001421
            End If
        Else
            J001421.Text = String.Format("{0:###,###,###,##0}", CDec(J001421.Text))
        End If

        J001521.Text = StrConv(J001521.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001521.Text, Nothing)) Then
            J001521.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001521 becomes the focus target only when the one hundred and one fields before
                ' it passed.
                Obj_Control = J001521
            End If
        Else
            J001521.Text = String.Format("{0:###,###,###,##0}", CDec(J001521.Text))
        End If

        ' Fields ending in 22: J001122, J001222, J001422 and J001522. A bad field here gets focus
        ' only when all fields ending in 01 to 21 passed.
        J001122.Text = StrConv(J001122.Text, VbStrConv.Narrow)
        ' A hyphen between digits, as in "10-20", is not a valid number, so the field is zeroed.
        If Not (Decimal.TryParse(J001122.Text, Nothing)) Then
            J001122.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001122
            End If
        Else
            J001122.Text = String.Format("{0:###,###,###,##0}", CDec(J001122.Text))
        End If

        J001222.Text = StrConv(J001222.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001222.Text, Nothing)) Then
            J001222.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001222
            End If
        Else
            J001222.Text = String.Format("{0:###,###,###,##0}", CDec(J001222.Text))
        End If

        J001422.Text = StrConv(J001422.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001422.Text, Nothing)) Then
            J001422.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001422
            End If
        Else
            J001422.Text = String.Format("{0:###,###,###,##0}", CDec(J001422.Text))
        End If

        J001522.Text = StrConv(J001522.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001522.Text, Nothing)) Then
            J001522.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001522 is focused only when the one hundred and five fields before it passed.
                Obj_Control = J001522
            End If
        Else
            J001522.Text = String.Format("{0:###,###,###,##0}", CDec(J001522.Text))
        End If

        ' Fields ending in 23: J001123, J001223, J001423 and J001523. A bad field here gets focus
        ' only when all fields ending in 01 to 22 passed.
        J001123.Text = StrConv(J001123.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001123.Text, Nothing)) Then
            J001123.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001123
            End If
        Else
            J001123.Text = String.Format("{0:###,###,###,##0}", CDec(J001123.Text))
        End If

        J001223.Text = StrConv(J001223.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001223.Text, Nothing)) Then
            J001223.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001223
            End If
        Else
            ' A value such as "6000000" gains two separators and becomes "6,000,000".
            J001223.Text = String.Format("{0:###,###,###,##0}", CDec(J001223.Text))
        End If

        J001423.Text = StrConv(J001423.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001423.Text, Nothing)) Then
            J001423.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001423
            End If
        Else
            J001423.Text = String.Format("{0:###,###,###,##0}", CDec(J001423.Text))
        End If

        J001523.Text = StrConv(J001523.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001523.Text, Nothing)) Then
            J001523.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001523 takes the focus only when the one hundred and nine fields before it
                ' passed.
                Obj_Control = J001523
            End If
        Else
            J001523.Text = String.Format("{0:###,###,###,##0}", CDec(J001523.Text))
        End If

        ' Fields ending in 24: J001124, J001224, J001424 and J001524. A bad field here gets focus
        ' only when all fields ending in 01 to 23 passed.
        J001124.Text = StrConv(J001124.Text, VbStrConv.Narrow)
        ' One hundred and ten fields have been rewritten before this block, the ninety of the
        ' five-field groups and twenty from the 19 to 23 groups.
        If Not (Decimal.TryParse(J001124.Text, Nothing)) Then
            J001124.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001124
            End If
        Else
            J001124.Text = String.Format("{0:###,###,###,##0}", CDec(J001124.Text))
        End If

        J001224.Text = StrConv(J001224.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001224.Text, Nothing)) Then
            J001224.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001224
            End If
        Else
            ' The parsed Decimal can hold many fractional digits, but none reach this text:
            ' "7.999999" becomes "8".
            J001224.Text = String.Format("{0:###,###,###,##0}", CDec(J001224.Text))
        End If

        J001424.Text = StrConv(J001424.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001424.Text, Nothing)) Then
            J001424.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001424
            End If
        Else
            J001424.Text = String.Format("{0:###,###,###,##0}", CDec(J001424.Text))
        End If

        J001524.Text = StrConv(J001524.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001524.Text, Nothing)) Then
            J001524.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001524 is focused only when the one hundred and thirteen fields before it
                ' passed.
                Obj_Control = J001524
            End If
        Else
            J001524.Text = String.Format("{0:###,###,###,##0}", CDec(J001524.Text))
        End If

        ' Fields ending in 25: J001125, J001225, J001425 and J001525. A bad field here gets focus
        ' only when all fields ending in 01 to 24 passed.
        J001125.Text = StrConv(J001125.Text, VbStrConv.Narrow)
        ' Text holding two numbers, "100 200", fails because white space is allowed only around a
        ' single number.
        If Not (Decimal.TryParse(J001125.Text, Nothing)) Then
            J001125.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001125
            End If
        Else
            J001125.Text = String.Format("{0:###,###,###,##0}", CDec(J001125.Text))
        End If

        J001225.Text = StrConv(J001225.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001225.Text, Nothing)) Then
            J001225.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001225
            End If
        Else
            J001225.Text = String.Format("{0:###,###,###,##0}", CDec(J001225.Text))
        End If

        J001425.Text = StrConv(J001425.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001425.Text, Nothing)) Then
            J001425.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001425
            End If
        Else
            J001425.Text = String.Format("{0:###,###,###,##0}", CDec(J001425.Text))
        End If

        J001525.Text = StrConv(J001525.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001525.Text, Nothing)) Then
            J001525.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001525 becomes the focus target only when the one hundred and seventeen fields
                ' before it passed.
                Obj_Control = J001525
            End If
        Else
            J001525.Text = String.Format("{0:###,###,###,##0}", CDec(J001525.Text))
        End If

        ' Fields ending in 26: J001126, J001226, J001426 and J001526. A bad field here gets focus
        ' only when all fields ending in 01 to 25 passed.
        J001126.Text = StrConv(J001126.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001126.Text, Nothing)) Then
            J001126.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001126
            End If
        Else
            J001126.Text = String.Format("{0:###,###,###,##0}", CDec(J001126.Text))
        End If

        J001226.Text = StrConv(J001226.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001226.Text, Nothing)) Then
            J001226.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001226
            End If
        Else
            J001226.Text = String.Format("{0:###,###,###,##0}", CDec(J001226.Text))
        End If

        J001426.Text = StrConv(J001426.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001426.Text, Nothing)) Then
            J001426.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001426
            End If
        Else
            J001426.Text = String.Format("{0:###,###,###,##0}", CDec(J001426.Text))
        End If

        J001526.Text = StrConv(J001526.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001526.Text, Nothing)) Then
            J001526.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001526 is focused only when the one hundred and twenty-one fields before it
                ' passed.
                Obj_Control = J001526
            End If
        Else
            J001526.Text = String.Format("{0:###,###,###,##0}", CDec(J001526.Text))
        End If

        ' Fields ending in 27: J001127, J001227, J001427 and J001527. A bad field here gets focus
        ' only when all fields ending in 01 to 26 passed.
        J001127.Text = StrConv(J001127.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001127.Text, Nothing)) Then
            J001127.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001127
            End If
        Else
            J001127.Text = String.Format("{0:###,###,###,##0}", CDec(J001127.Text))
        End If

        J001227.Text = StrConv(J001227.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001227.Text, Nothing)) Then
            J001227.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001227
            End If
        Else
            J001227.Text = String.Format("{0:###,###,###,##0}", CDec(J001227.Text))
        End If

        J001427.Text = StrConv(J001427.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001427.Text, Nothing)) Then
            J001427.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001427
            End If
        Else
            J001427.Text = String.Format("{0:###,###,###,##0}", CDec(J001427.Text))
        End If

        J001527.Text = StrConv(J001527.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001527.Text, Nothing)) Then
            J001527.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001527 takes the focus only when the one hundred and twenty-five fields before
                ' it passed.
                Obj_Control = J001527
            End If
        Else
            J001527.Text = String.Format("{0:###,###,###,##0}", CDec(J001527.Text))
        End If

        ' Fields ending in 28: J001128, J001228, J001428 and J001528. A bad field here gets focus
        ' only when all fields ending in 01 to 27 passed.
        J001128.Text = StrConv(J001128.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001128.Text, Nothing)) Then
            J001128.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001128
            End If
        Else
            J001128.Text = String.Format("{0:###,###,###,##0}", CDec(J001128.Text))
        End If

        J001228.Text = StrConv(J001228.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001228.Text, Nothing)) Then
            J001228.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001228
            End If
        Else
            J001228.Text = String.Format("{0:###,###,###,##0}", CDec(J001228.Text))
        End If

        J001428.Text = StrConv(J001428.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001428.Text, Nothing)) Then
            J001428.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001428
            End If
        Else
            J001428.Text = String.Format("{0:###,###,###,##0}", CDec(J001428.Text))
        End If

        J001528.Text = StrConv(J001528.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001528.Text, Nothing)) Then
            J001528.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001528 is focused only when the one hundred and twenty-nine fields before it
                ' passed.
                Obj_Control = J001528
            End If
        Else
            J001528.Text = String.Format("{0:###,###,###,##0}", CDec(J001528.Text))
        End If

        ' Fields ending in 29: J001129, J001229, J001429 and J001529. A bad field here gets focus
        ' only when all fields ending in 01 to 28 passed.
        J001129.Text = StrConv(J001129.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001129.Text, Nothing)) Then
            J001129.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001129
            End If
        Else
            J001129.Text = String.Format("{0:###,###,###,##0}", CDec(J001129.Text))
        End If

        J001229.Text = StrConv(J001229.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001229.Text, Nothing)) Then
            J001229.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001229
            End If
        Else
            J001229.Text = String.Format("{0:###,###,###,##0}", CDec(J001229.Text))
        End If

        J001429.Text = StrConv(J001429.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001429.Text, Nothing)) Then
            J001429.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001429
            End If
        Else
            J001429.Text = String.Format("{0:###,###,###,##0}", CDec(J001429.Text))
        End If

        J001529.Text = StrConv(J001529.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001529.Text, Nothing)) Then
            J001529.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001529 becomes the focus target only when the one hundred and thirty-three
                ' fields before it passed.
                Obj_Control = J001529
            End If
        Else
            J001529.Text = String.Format("{0:###,###,###,##0}", CDec(J001529.Text))
        End If

        ' Fields ending in 30: J001130, J001230, J001430 and J001530. A bad field here gets focus
        ' only when all fields ending in 01 to 29 passed.
        J001130.Text = StrConv(J001130.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001130.Text, Nothing)) Then
            J001130.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001130
            End If
        Else
            J001130.Text = String.Format("{0:###,###,###,##0}", CDec(J001130.Text))
        End If

        J001230.Text = StrConv(J001230.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001230.Text, Nothing)) Then
            J001230.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001230
            End If
        Else
            J001230.Text = String.Format("{0:###,###,###,##0}", CDec(J001230.Text))
        End If

        J001430.Text = StrConv(J001430.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001430.Text, Nothing)) Then
            J001430.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001430
            End If
        Else
            J001430.Text = String.Format("{0:###,###,###,##0}", CDec(J001430.Text))
        End If

        J001530.Text = StrConv(J001530.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001530.Text, Nothing)) Then
            J001530.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001530 is focused only when the one hundred and thirty-seven fields before it
                ' passed.
                Obj_Control = J001530
            End If
        Else
            J001530.Text = String.Format("{0:###,###,###,##0}", CDec(J001530.Text))
        End If

        ' Fields ending in 31: J001131, J001231, J001431 and J001531. A bad field here gets focus
        ' only when all fields ending in 01 to 30 passed.
        J001131.Text = StrConv(J001131.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001131.Text, Nothing)) Then
            J001131.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001131
            End If
        Else
            J001131.Text = String.Format("{0:###,###,###,##0}", CDec(J001131.Text))
        End If

        J001231.Text = StrConv(J001231.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001231.Text, Nothing)) Then
            J001231.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001231
            End If
        Else
            J001231.Text = String.Format("{0:###,###,###,##0}", CDec(J001231.Text))
        End If

        J001431.Text = StrConv(J001431.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001431.Text, Nothing)) Then
            J001431.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001431
            End If
        Else
            J001431.Text = String.Format("{0:###,###,###,##0}", CDec(J001431.Text))
        End If

        J001531.Text = StrConv(J001531.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001531.Text, Nothing)) Then
            J001531.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001531 takes the focus only when the one hundred and forty-one fields before it
                ' passed.
                Obj_Control = J001531
            End If
        Else
            J001531.Text = String.Format("{0:###,###,###,##0}", CDec(J001531.Text))
        End If

        ' Fields ending in 32: J001132, J001232, J001432 and J001532. A bad field here gets focus
        ' only when all fields ending in 01 to 31 passed.
        J001132.Text = StrConv(J001132.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001132.Text, Nothing)) Then
            J001132.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001132
            End If
        Else
            J001132.Text = String.Format("{0:###,###,###,##0}", CDec(J001132.Text))
        End If

        J001232.Text = StrConv(J001232.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001232.Text, Nothing)) Then
            J001232.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001232
            End If
        Else
            J001232.Text = String.Format("{0:###,###,###,##0}", CDec(J001232.Text))
        End If

        J001432.Text = StrConv(J001432.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001432.Text, Nothing)) Then
            J001432.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001432
            End If
        Else
            J001432.Text = String.Format("{0:###,###,###,##0}", CDec(J001432.Text))
        End If

        J001532.Text = StrConv(J001532.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001532.Text, Nothing)) Then
            J001532.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001532 is focused only when the one hundred and forty-five fields before it
                ' passed.
                Obj_Control = J001532
            End If
        Else
            J001532.Text = String.Format("{0:###,###,###,##0}", CDec(J001532.Text))
        End If

        ' Fields ending in 33: J001133, J001233, J001433 and J001533. A bad field here gets focus
        ' only when all fields ending in 01 to 32 passed.
        J001133.Text = StrConv(J001133.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001133.Text, Nothing)) Then
            J001133.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001133
            End If
        Else
            J001133.Text = String.Format("{0:###,###,###,##0}", CDec(J001133.Text))
        End If

        J001233.Text = StrConv(J001233.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001233.Text, Nothing)) Then
            J001233.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001233
            End If
        Else
            J001233.Text = String.Format("{0:###,###,###,##0}", CDec(J001233.Text))
        End If

        J001433.Text = StrConv(J001433.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001433.Text, Nothing)) Then
            J001433.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001433
            End If
        Else
            J001433.Text = String.Format("{0:###,###,###,##0}", CDec(J001433.Text))
        End If

        J001533.Text = StrConv(J001533.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001533.Text, Nothing)) Then
            J001533.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001533 becomes the focus target only when the one hundred and forty-nine fields
                ' before it passed.
                Obj_Control = J001533
            End If
        Else
            J001533.Text = String.Format("{0:###,###,###,##0}", CDec(J001533.Text))
        End If

        ' Fields ending in 34: J001134, J001234, J001434 and J001534. A bad field here gets focus
        ' only when all fields ending in 01 to 33 passed.
        J001134.Text = StrConv(J001134.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001134.Text, Nothing)) Then
            J001134.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001134
            End If
        Else
            J001134.Text = String.Format("{0:###,###,###,##0}", CDec(J001134.Text))
        End If

        J001234.Text = StrConv(J001234.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001234.Text, Nothing)) Then
            J001234.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001234
            End If
        Else
            J001234.Text = String.Format("{0:###,###,###,##0}", CDec(J001234.Text))
        End If

        J001434.Text = StrConv(J001434.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001434.Text, Nothing)) Then
            J001434.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001434
            End If
        Else
            J001434.Text = String.Format("{0:###,###,###,##0}", CDec(J001434.Text))
        End If

        J001534.Text = StrConv(J001534.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001534.Text, Nothing)) Then
            J001534.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001534 is focused only when the one hundred and fifty-three fields before it
                ' passed.
                Obj_Control = J001534
            End If
        Else
            J001534.Text = String.Format("{0:###,###,###,##0}", CDec(J001534.Text))
        End If

        ' Fields ending in 35: J001135, J001235, J001435 and J001535. A bad field here gets focus
        ' only when all fields ending in 01 to 34 passed.
        J001135.Text = StrConv(J001135.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001135.Text, Nothing)) Then
            J001135.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001135
            End If
        Else
            J001135.Text = String.Format("{0:###,###,###,##0}", CDec(J001135.Text))
        End If

        J001235.Text = StrConv(J001235.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001235.Text, Nothing)) Then
            J001235.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001235
            End If
        Else
            J001235.Text = String.Format("{0:###,###,###,##0}", CDec(J001235.Text))
        End If

        J001435.Text = StrConv(J001435.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001435.Text, Nothing)) Then
            J001435.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001435
            End If
        Else
            J001435.Text = String.Format("{0:###,###,###,##0}", CDec(J001435.Text))
        End If

        J001535.Text = StrConv(J001535.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001535.Text, Nothing)) Then
            J001535.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001535 takes the focus only when the one hundred and fifty-seven fields before
                ' it passed.
                Obj_Control = J001535
            End If
        Else
            J001535.Text = String.Format("{0:###,###,###,##0}", CDec(J001535.Text))
        End If

        ' Fields ending in 36 are the last group: J001136, J001236, J001436 and J001536. A bad
        ' field here gets focus only when every earlier field passed. J001536 is therefore the
        ' lowest-priority focus target on the page.
        J001136.Text = StrConv(J001136.Text, VbStrConv.Narrow)
        ' This is the 159th block; one hundred and fifty-eight fields have already been narrowed,
        ' tested and rewritten.
        If Not (Decimal.TryParse(J001136.Text, Nothing)) Then
            J001136.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001136
            End If
        Else
            J001136.Text = String.Format("{0:###,###,###,##0}", CDec(J001136.Text))
        End If

        J001236.Text = StrConv(J001236.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001236.Text, Nothing)) Then
            J001236.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001236
            End If
        Else
            J001236.Text = String.Format("{0:###,###,###,##0}", CDec(J001236.Text))
        End If

        J001436.Text = StrConv(J001436.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001436.Text, Nothing)) Then
            J001436.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                Obj_Control = J001436
            End If
        Else
            J001436.Text = String.Format("{0:###,###,###,##0}", CDec(J001436.Text))
        End If

        J001536.Text = StrConv(J001536.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J001536.Text, Nothing)) Then
            J001536.Text = 0
            If Err_Flg = False Then
                Err_Flg = True
                ' J001536 is the 162nd and last field, so it is focused only when all one hundred
                ' and sixty-one fields before it passed.
                Obj_Control = J001536
            End If
        Else
            ' Once this block ends, each of the 162 fields holds either "0" or a grouped whole
            ' number, and only the flag decides what happens next.
            J001536.Text = String.Format("{0:###,###,###,##0}", CDec(J001536.Text))
        End If

        ' Tested once, after every field has been processed, so the message appears at most once
        ' per call however many fields failed.
        If Err_Flg = True Then
            ' The message asks the user to check the input and does not name the field. Moving the
            ' focus is the only pointer to which entry was wrong, and it points only to the first
            ' one.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' The target is the first failing field in block order. Lower suffixes come before
            ' higher ones, and within a suffix J0011 comes before J0012, J0014, J0015 and J0016.
            Obj_Control.Focus()
            ' When False comes back, the fields already hold their half-width, reformatted or
            ' zeroed text, so the page shows those values rather than what was typed.
            Return False
        End If

        ' Reached only when every field passed. Each field then holds a grouped, half-width
        ' whole-number amount.
        Return True
    End Function

End Class
