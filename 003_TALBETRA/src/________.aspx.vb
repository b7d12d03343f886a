' Validates and normalizes a large grid of amount text boxes on the page in one pass, all inside
' Gamen_Check. It visits 270 boxes in a fixed order. For each box it narrows full-width
' characters, tests the text as a Decimal, and writes back either a grouped whole-number string or
' "0". The only state involved is the boxes' own Text values plus two locals: one records whether
' anything failed, the other records which box failed first. If any box failed, it shows one
' message through JMsgBox, moves focus to that first box and returns False; otherwise it returns
' True.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls

Partial Public Class J070112F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Normalizes and checks every amount text box in one pass. It returns True only when every
    ''' field held a number. Each field is rewritten in place either way: a valid entry comes back
    ''' with thousands separators, and an invalid one comes back as "0". Fields are handled in the
    ''' order written here, and that order alone decides which failure gets focus.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        ' Turns True on the first failure and never goes back. It decides the return value and
        ' also guards WS_Focus, so later failures do not overwrite the first one.
        Dim Chk_Flg As Boolean = False

        ' Holds the first failed text box so focus can be set once every field has been processed.
        ' It stays Nothing when every field passes.
        Dim WS_Focus As TextBox = Nothing

        '単体
        J001101.Text = StrConv(J001101.Text, VbStrConv.Narrow)
        ' The Narrow conversion on the line above runs before Decimal.TryParse and Decimal.Parse, so both
        ' see half-width text. The field keeps the half-width form even when it then fails.
        ' Example: "１２３４５" is narrowed to "12345", passes, and is stored as "12,345".
        If Decimal.TryParse(J001101.Text, Nothing) = False Then
            ' An empty or all-blank field also fails Decimal.TryParse, so every field must hold a value;
            ' blank counts as an error, not as zero. Assigning the Integer 0 to Text stores the
            ' string "0" by implicit conversion. Because "0" is numeric, submitting again without
            ' edits passes the check with 0 in that field.
            J001101.Text = 0
            ' Only the first failure records focus. Later failures are still reset to "0" but
            ' leave WS_Focus alone. Processing carries on past a failure, so every field is
            ' normalized in the same postback.
            If Chk_Flg = False Then
                ' J001101 is the first field checked, so when it fails it takes focus, whatever
                ' else fails later in the same pass.
                Chk_Flg = True
                WS_Focus = J001101
            End If
        Else
            ' The trailing 0 in the pattern makes a zero amount print as "0" instead of an empty
            ' string. The pattern has no decimal part, so any fraction is rounded off: "1234567.8"
            ' is written back as "1,234,568", and "-5000" as "-5,000". Decimal.Parse and
            ' String.Format both use the current culture, and Decimal.TryParse accepts group separators.
            ' So "1,234" left by an earlier pass parses back to 1234 and is written again
            ' unchanged.
            J001101.Text = String.Format("{0:###,###,###,##0}", CDec(J001101.Text))
        End If

        ' Full-width separators are narrowed along with the digits. "２，５００" becomes "2,500" here,
        ' passes the test below, and is written back as "2,500".
        J001201.Text = StrConv(J001201.Text, VbStrConv.Narrow)
        ' The Nothing passed as the second argument only fills the ByRef result slot with a
        ' temporary. The parsed value is thrown away, so CDec in the Else branch parses the same
        ' text a second time.
        If Decimal.TryParse(J001201.Text, Nothing) = False Then
            ' Example: "12a" fails, so this box now shows "0". If J001101 passed, J001201 becomes
            ' the focus target on the lines just below.
            J001201.Text = 0
            ' At this point Chk_Flg can be True only if J001101 failed, because that is the only
            ' check run before this one.
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001201
            End If
        Else
            ' Leading zeros do not survive the format. "007" is written back as "7", so the box
            ' shows the value and not the keystrokes.
            J001201.Text = String.Format("{0:###,###,###,##0}", CDec(J001201.Text))
        End If

        J001401.Text = StrConv(J001401.Text, VbStrConv.Narrow)
        ' This overload does not accept exponent notation. "1E3" fails and the box is reset to "0"
        ' instead of being read as 1000.
        If Decimal.TryParse(J001401.Text, Nothing) = False Then
            J001401.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001401 takes focus only when J001101 and J001201, the two fields checked before
                ' it, both passed.
                WS_Focus = J001401
            End If
        Else
            ' Amounts under four digits get no separator. "950" comes back as "950", while "9500"
            ' becomes "9,500".
            J001401.Text = String.Format("{0:###,###,###,##0}", CDec(J001401.Text))
        End If

        ' A leading plus sign is accepted, and the format drops it: "+700" passes and is written
        ' back as "700".
        J001501.Text = StrConv(J001501.Text, VbStrConv.Narrow)
        ' Parentheses are not read as a negative sign here, so "(300)" fails and the box becomes
        ' "0".
        If Decimal.TryParse(J001501.Text, Nothing) = False Then
            J001501.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001501 is the fourth field checked. It records focus only when the three fields
                ' before it passed.
                WS_Focus = J001501
            End If
        Else
            ' A fraction under one half rounds down: "3.4" is written back as "3". The fraction is
            ' gone from the box after this pass, so a later read of the box sees only the whole
            ' number.
            J001501.Text = String.Format("{0:###,###,###,##0}", CDec(J001501.Text))
        End If

        J001601.Text = StrConv(J001601.Text, VbStrConv.Narrow)
        ' A number too large for Decimal, such as any 30-digit string, makes TryParse return False
        ' rather than throw. It is then reset to "0" like any other bad text.
        If Decimal.TryParse(J001601.Text, Nothing) = False Then
            J001601.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001601 takes focus only if all four earlier fields, J001101 through J001501,
                ' passed.
                WS_Focus = J001601
            End If
        Else
            ' Numbers longer than the twelve digit placeholders still print in full, and grouping
            ' carries on: "1234567890123" becomes "1,234,567,890,123".
            J001601.Text = String.Format("{0:###,###,###,##0}", CDec(J001601.Text))
        End If

        '社外
        J001102.Text = StrConv(J001102.Text, VbStrConv.Narrow)
        ' The five fields ending in 02 are checked only after all five ending in 01, so a bad 01
        ' field always takes focus ahead of any bad 02 field.
        If Decimal.TryParse(J001102.Text, Nothing) = False Then
            ' Text with two decimal points, such as "1.2.3", is not a number, so this box is
            ' replaced by "0".
            J001102.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001102 is the sixth field in the order. If any of the five fields ending in 01
                ' already failed, this assignment is skipped.
                WS_Focus = J001102
            End If
        Else
            ' A negative fraction keeps its sign and is rounded off: "-1234.2" is written back as
            ' "-1,234".
            J001102.Text = String.Format("{0:###,###,###,##0}", CDec(J001102.Text))
        End If

        ' Each block narrows, tests and formats its own box before the next block starts. No block
        ' reads a box that another block rewrites, so the blocks do not feed into each other.
        J001202.Text = StrConv(J001202.Text, VbStrConv.Narrow)
        ' Digits mixed with a unit or a word fail as a whole. "500円" keeps its non-numeric
        ' character after narrowing, so the box is reset to "0" and the 500 is dropped with it.
        If Decimal.TryParse(J001202.Text, Nothing) = False Then
            J001202.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' If J001202 is the first failure, the closing Focus call lands here. The 01
                ' fields above it may still have been reformatted in the same pass.
                WS_Focus = J001202
            End If
        Else
            ' Example: "1000000" comes back as "1,000,000". On the next postback the same text
            ' passes TryParse and is rewritten identically.
            J001202.Text = String.Format("{0:###,###,###,##0}", CDec(J001202.Text))
        End If

        J001402.Text = StrConv(J001402.Text, VbStrConv.Narrow)
        ' An entry holding only "-" or only "." has no digits, so it fails and becomes "0".
        If Decimal.TryParse(J001402.Text, Nothing) = False Then
            J001402.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001402 is the eighth field checked (the five 01 fields, then J001102 and
                ' J001202), so it takes focus only if those seven passed.
                WS_Focus = J001402
            End If
        Else
            ' Example: "４５６７．８９" narrows to "4567.89", passes, and is rewritten as "4,568". Both
            ' the full-width period and the fraction are gone from the box.
            J001402.Text = String.Format("{0:###,###,###,##0}", CDec(J001402.Text))
        End If

        J001502.Text = StrConv(J001502.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001502.Text, Nothing) = False Then
            J001502.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' WS_Focus holds a reference to the control itself, not a copy of its text, so the
                ' later Focus call acts on the same box that was just reset here.
                WS_Focus = J001502
            End If
        Else
            ' "0.0" passes and is written back as "0", the same text a reset field gets. The box
            ' alone therefore does not show whether the entry was valid.
            J001502.Text = String.Format("{0:###,###,###,##0}", CDec(J001502.Text))
        End If

        J001602.Text = StrConv(J001602.Text, VbStrConv.Narrow)
        ' This test sees the narrowed text, so a full-width minus in "－３００" has already become
        ' "-". The entry passes as -300 and is shown as "-300".
        If Decimal.TryParse(J001602.Text, Nothing) = False Then
            J001602.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001602 is the tenth field checked and the last of the second group.
                WS_Focus = J001602
            End If
        Else
            ' The rewritten Text is what the page renders back to the browser, so the user sees
            ' this grouped form after the postback, not what they typed.
            J001602.Text = String.Format("{0:###,###,###,##0}", CDec(J001602.Text))
        End If

        '車両
        J001103.Text = StrConv(J001103.Text, VbStrConv.Narrow)
        ' Fields ending in 03, five of them. Like every group in this method, the set is J0011xx,
        ' J0012xx, J0014xx, J0015xx and J0016xx; no J0013xx field is read or rewritten anywhere
        ' here.
        If Decimal.TryParse(J001103.Text, Nothing) = False Then
            ' The reset stores the text "0" and no number. The assignment of the Integer literal
            ' compiles only because Option Strict is not On for this file.
            J001103.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001103 is the eleventh field checked. It takes focus only when every field of
                ' the 01 and 02 groups passed.
                WS_Focus = J001103
            End If
        Else
            ' "2500.00" passes, and the zero fraction is dropped: the box is written back as
            ' "2,500".
            J001103.Text = String.Format("{0:###,###,###,##0}", CDec(J001103.Text))
        End If

        J001203.Text = StrConv(J001203.Text, VbStrConv.Narrow)
        ' A value with a space inside the digits, such as "1 200", is not accepted; only leading
        ' and trailing white space is. The box becomes "0".
        If Decimal.TryParse(J001203.Text, Nothing) = False Then
            J001203.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001203
            End If
        Else
            ' Text that already carries separators and a fraction is handled in one step:
            ' "12,345.6" passes and becomes "12,346".
            J001203.Text = String.Format("{0:###,###,###,##0}", CDec(J001203.Text))
        End If

        J001403.Text = StrConv(J001403.Text, VbStrConv.Narrow)
        ' A percent sign is not accepted by this overload, so "10%" fails and the box is reset to
        ' "0".
        If Decimal.TryParse(J001403.Text, Nothing) = False Then
            J001403.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001403
            End If
        Else
            ' The format uses the current culture's group separator. If the page runs under a
            ' culture whose separator is not a comma, that culture's separator is written instead,
            ' and the next TryParse under the same culture still reads it back.
            J001403.Text = String.Format("{0:###,###,###,##0}", CDec(J001403.Text))
        End If

        J001503.Text = StrConv(J001503.Text, VbStrConv.Narrow)
        ' A doubled sign such as "--5" fails and becomes "0". Correcting it means retyping the
        ' whole amount, because the original text is gone after this pass.
        If Decimal.TryParse(J001503.Text, Nothing) = False Then
            J001503.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001503
            End If
        Else
            ' A value under one, such as ".7", passes and rounds to "1", while ".2" rounds to "0".
            J001503.Text = String.Format("{0:###,###,###,##0}", CDec(J001503.Text))
        End If

        J001603.Text = StrConv(J001603.Text, VbStrConv.Narrow)
        ' J001603 is the fifteenth field checked, and the last field of the 03 group.
        If Decimal.TryParse(J001603.Text, Nothing) = False Then
            J001603.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001603
            End If
        Else
            ' Example pass for this group with "100", "２００" and "3,000.4" in its first three
            ' boxes: they become "100", "200" and "3,000".
            J001603.Text = String.Format("{0:###,###,###,##0}", CDec(J001603.Text))
        End If

        '賃貸料
        J001104.Text = StrConv(J001104.Text, VbStrConv.Narrow)
        ' Fields ending in 04. Same steps as above: narrow, test, then either reset to "0" and
        ' maybe record focus, or reformat.
        If Decimal.TryParse(J001104.Text, Nothing) = False Then
            ' Text such as "&H10" is not accepted by this overload either, so it fails and is
            ' reset to "0".
            J001104.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001104 is the sixteenth field in order. It takes focus only when the fifteen
                ' fields of the first three groups all passed.
                WS_Focus = J001104
            End If
        Else
            ' Example: "120000" is written back as "120,000". Submitting that text again gives the
            ' same string, so repeated saves do not alter a valid field.
            J001104.Text = String.Format("{0:###,###,###,##0}", CDec(J001104.Text))
        End If

        J001204.Text = StrConv(J001204.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001204.Text, Nothing) = False Then
            ' Example with several failures: if J001204 and J001110 both fail, both become "0".
            ' Focus goes to J001204, the 17th field checked, because J001110 is only reached 46th.
            J001204.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001204
            End If
        Else
            ' A large round figure such as "50000000" becomes "50,000,000". The group separator
            ' appears every three digits from the right, as the pattern sets.
            J001204.Text = String.Format("{0:###,###,###,##0}", CDec(J001204.Text))
        End If

        J001404.Text = StrConv(J001404.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001404.Text, Nothing) = False Then
            ' "5-3" is not a number to this test, since nothing may follow a trailing sign, so the
            ' box is reset to "0" and no subtraction takes place.
            J001404.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001404
            End If
        Else
            ' Full-width digits with a full-width period, such as "０．８", narrow to "0.8" above,
            ' pass, and are shown here as "1".
            J001404.Text = String.Format("{0:###,###,###,##0}", CDec(J001404.Text))
        End If

        J001504.Text = StrConv(J001504.Text, VbStrConv.Narrow)
        ' An entry written with a kanji numeral unit, such as "１００万", keeps that character after
        ' narrowing. It therefore fails and becomes "0".
        If Decimal.TryParse(J001504.Text, Nothing) = False Then
            J001504.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001504 is the nineteenth field checked. When it fails after an earlier failure,
                ' it is still reset to "0" but leaves the focus target unchanged.
                WS_Focus = J001504
            End If
        Else
            ' Example: "-25000" is written back as "-25,000". Negative amounts are accepted in
            ' every field of the grid; nothing here rejects a minus sign.
            J001504.Text = String.Format("{0:###,###,###,##0}", CDec(J001504.Text))
        End If

        J001604.Text = StrConv(J001604.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001604.Text, Nothing) = False Then
            J001604.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001604 is the twentieth field checked and closes the fourth group.
                WS_Focus = J001604
            End If
        Else
            ' As in every Else branch, CDec runs only after TryParse has accepted the same text
            ' under the same culture, so the conversion here sees text already known to parse.
            J001604.Text = String.Format("{0:###,###,###,##0}", CDec(J001604.Text))
        End If

        '事務費
        J001105.Text = StrConv(J001105.Text, VbStrConv.Narrow)
        ' Fields ending in 05. Within a group the order is 11, 12, 14, 15, 16 by prefix, and that
        ' order decides focus when more than one field in the group fails.
        If Decimal.TryParse(J001105.Text, Nothing) = False Then
            ' Example: "abc" fails, the box now shows "0", and the pass continues with J001205
            ' below.
            J001105.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001105 is the 21st field in the order, so any failure among the first twenty
                ' keeps it from taking focus.
                WS_Focus = J001105
            End If
        Else
            ' Example: "333333.3" is written back as "333,333". The 0.3 is dropped from the box.
            J001105.Text = String.Format("{0:###,###,###,##0}", CDec(J001105.Text))
        End If

        J001205.Text = StrConv(J001205.Text, VbStrConv.Narrow)
        ' Trailing white space is accepted: "4000 " passes and the rewrite removes the space,
        ' giving "4,000".
        If Decimal.TryParse(J001205.Text, Nothing) = False Then
            J001205.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001205
            End If
        Else
            ' This is a worked example of a round trip. "7,000" typed by hand passes, CDec reads
            ' 7000, and the format writes "7,000" back unchanged.
            J001205.Text = String.Format("{0:###,###,###,##0}", CDec(J001205.Text))
        End If

        J001405.Text = StrConv(J001405.Text, VbStrConv.Narrow)
        ' An entry holding only a comma, such as ",", has no digits, so it fails and the box
        ' becomes "0".
        If Decimal.TryParse(J001405.Text, Nothing) = False Then
            J001405.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001405 is the 23rd field checked. It records focus only when the 22 fields
                ' before it passed.
                WS_Focus = J001405
            End If
        Else
            J001405.Text = String.Format("{0:###,###,###,##0}", CDec(J001405.Text))
        End If

        J001505.Text = StrConv(J001505.Text, VbStrConv.Narrow)
        ' After a failing pass, the field below and every later field are still processed. A page
        ' with one bad entry therefore comes back with every other box already in grouped form.
        If Decimal.TryParse(J001505.Text, Nothing) = False Then
            J001505.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001505
            End If
        Else
            ' "10.6" passes and is shown as "11"; the rounding works on the whole Decimal value,
            ' not on the fraction digits alone.
            J001505.Text = String.Format("{0:###,###,###,##0}", CDec(J001505.Text))
        End If

        J001605.Text = StrConv(J001605.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001605.Text, Nothing) = False Then
            ' This is the last field of the 05 group and the 25th field checked. A failure here
            ' gets focus only if nothing above failed.
            J001605.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001605
            End If
        Else
            ' Example: "88888888" becomes "88,888,888".
            J001605.Text = String.Format("{0:###,###,###,##0}", CDec(J001605.Text))
        End If

        '雑費
        J001106.Text = StrConv(J001106.Text, VbStrConv.Narrow)
        ' Fields ending in 06. Nothing in one group depends on another, so groups could be moved,
        ' but moving them changes which failure receives focus.
        If Decimal.TryParse(J001106.Text, Nothing) = False Then
            ' If J001106 is the first bad box, it becomes "0" and takes focus. A valid J001206
            ' below is still rewritten in the same pass.
            J001106.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001106 is the 26th field checked, so its failure decides focus only when the
                ' five groups above all passed.
                WS_Focus = J001106
            End If
        Else
            ' A value that fits the pattern exactly, such as "999999999999", prints as
            ' "999,999,999,999" and fills all twelve digit placeholders.
            J001106.Text = String.Format("{0:###,###,###,##0}", CDec(J001106.Text))
        End If

        J001206.Text = StrConv(J001206.Text, VbStrConv.Narrow)
        ' Full-width and half-width characters may be mixed in one entry. "1２3" narrows to "123",
        ' passes, and is written back as "123".
        If Decimal.TryParse(J001206.Text, Nothing) = False Then
            J001206.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001206
            End If
        Else
            ' Example: "0" stays "0". The trailing 0 placeholder keeps a zero amount visible
            ' instead of leaving the box empty.
            J001206.Text = String.Format("{0:###,###,###,##0}", CDec(J001206.Text))
        End If

        J001406.Text = StrConv(J001406.Text, VbStrConv.Narrow)
        ' Text with a currency symbol fails, since this overload accepts no currency symbols, so
        ' the box is reset to "0".
        If Decimal.TryParse(J001406.Text, Nothing) = False Then
            J001406.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001406 is the 28th field checked.
                WS_Focus = J001406
            End If
        Else
            J001406.Text = String.Format("{0:###,###,###,##0}", CDec(J001406.Text))
        End If

        J001506.Text = StrConv(J001506.Text, VbStrConv.Narrow)
        ' Nothing here clears or checks the other boxes of the same row or column, so one field's
        ' result has no effect on its neighbours.
        If Decimal.TryParse(J001506.Text, Nothing) = False Then
            J001506.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001506
            End If
        Else
            ' Example: "45.5" is a midpoint case; any other fraction is plain rounding, such as
            ' "45.4" giving "45" and "45.6" giving "46".
            J001506.Text = String.Format("{0:###,###,###,##0}", CDec(J001506.Text))
        End If

        J001606.Text = StrConv(J001606.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001606.Text, Nothing) = False Then
            J001606.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001606 is the 30th field checked and the last of the 06 group.
                WS_Focus = J001606
            End If
        Else
            ' Example: "-0.8" passes and is rounded to "-1"; the minus sign is kept.
            J001606.Text = String.Format("{0:###,###,###,##0}", CDec(J001606.Text))
        End If

        '発送費
        J001107.Text = StrConv(J001107.Text, VbStrConv.Narrow)
        ' Fields ending in 07, five fields.
        If Decimal.TryParse(J001107.Text, Nothing) = False Then
            ' An entry like "1.5e2" fails because exponents are not accepted, so the box becomes
            ' "0" rather than 150.
            J001107.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001107 is the 31st field checked; its failure takes focus only when all thirty
                ' fields above passed.
                WS_Focus = J001107
            End If
        Else
            ' Example: "15000" is written back as "15,000".
            J001107.Text = String.Format("{0:###,###,###,##0}", CDec(J001107.Text))
        End If

        J001207.Text = StrConv(J001207.Text, VbStrConv.Narrow)
        ' A sign after the number, with digits still following it, is rejected. "12-34" fails here
        ' and is reset to "0".
        If Decimal.TryParse(J001207.Text, Nothing) = False Then
            J001207.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001207
            End If
        Else
            ' Example: "２０００００" narrows to "200000" and is written back as "200,000".
            J001207.Text = String.Format("{0:###,###,###,##0}", CDec(J001207.Text))
        End If

        J001407.Text = StrConv(J001407.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001407.Text, Nothing) = False Then
            J001407.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001407 is the 33rd field checked.
                WS_Focus = J001407
            End If
        Else
            ' Example: "1.1" passes and becomes "1". A re-read of the box after this pass sees 1,
            ' not 1.1.
            J001407.Text = String.Format("{0:###,###,###,##0}", CDec(J001407.Text))
        End If

        J001507.Text = StrConv(J001507.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001507.Text, Nothing) = False Then
            J001507.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001507 is the 34th field checked. If an earlier field failed, this box is still
                ' reset but the focus target stays on that earlier box.
                WS_Focus = J001507
            End If
        Else
            J001507.Text = String.Format("{0:###,###,###,##0}", CDec(J001507.Text))
        End If

        J001607.Text = StrConv(J001607.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001607.Text, Nothing) = False Then
            J001607.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001607 is the 35th field checked and closes the 07 group.
                WS_Focus = J001607
            End If
        Else
            ' Example: "3333" becomes "3,333".
            J001607.Text = String.Format("{0:###,###,###,##0}", CDec(J001607.Text))
        End If

        '広告費
        J001108.Text = StrConv(J001108.Text, VbStrConv.Narrow)
        ' Fields ending in 08, five fields.
        If Decimal.TryParse(J001108.Text, Nothing) = False Then
            J001108.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001108 is the 36th field checked.
                WS_Focus = J001108
            End If
        Else
            ' Example: "48000.25" passes and is written back as "48,000".
            J001108.Text = String.Format("{0:###,###,###,##0}", CDec(J001108.Text))
        End If

        J001208.Text = StrConv(J001208.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001208.Text, Nothing) = False Then
            J001208.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001208
            End If
        Else
            ' Example: "6,500,000" is read as 6500000 and written back as "6,500,000", unchanged.
            J001208.Text = String.Format("{0:###,###,###,##0}", CDec(J001208.Text))
        End If

        J001408.Text = StrConv(J001408.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001408.Text, Nothing) = False Then
            J001408.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001408 is the 38th field checked.
                WS_Focus = J001408
            End If
        Else
            J001408.Text = String.Format("{0:###,###,###,##0}", CDec(J001408.Text))
        End If

        J001508.Text = StrConv(J001508.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001508.Text, Nothing) = False Then
            J001508.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001508
            End If
        Else
            ' Example: "-100000" is written back as "-100,000".
            J001508.Text = String.Format("{0:###,###,###,##0}", CDec(J001508.Text))
        End If

        J001608.Text = StrConv(J001608.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001608.Text, Nothing) = False Then
            J001608.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001608 is the 40th field checked and the last of the 08 group.
                WS_Focus = J001608
            End If
        Else
            J001608.Text = String.Format("{0:###,###,###,##0}", CDec(J001608.Text))
        End If

        '入金室手数料
        J001109.Text = StrConv(J001109.Text, VbStrConv.Narrow)
        ' Fields ending in 09, five fields. The three groups that follow have no heading comment
        ' of their own.
        If Decimal.TryParse(J001109.Text, Nothing) = False Then
            ' Example: "9.9.9" fails and becomes "0".
            J001109.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001109 is the 41st field checked.
                WS_Focus = J001109
            End If
        Else
            ' Example: "77" passes and stays "77" because the value has fewer than four digits.
            J001109.Text = String.Format("{0:###,###,###,##0}", CDec(J001109.Text))
        End If

        J001209.Text = StrConv(J001209.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001209.Text, Nothing) = False Then
            J001209.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001209 is the 42nd field checked.
                WS_Focus = J001209
            End If
        Else
            J001209.Text = String.Format("{0:###,###,###,##0}", CDec(J001209.Text))
        End If

        J001409.Text = StrConv(J001409.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001409.Text, Nothing) = False Then
            J001409.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001409
            End If
        Else
            ' Example: "１２，３４５．６７" narrows to "12,345.67" and comes back as "12,346".
            J001409.Text = String.Format("{0:###,###,###,##0}", CDec(J001409.Text))
        End If

        J001509.Text = StrConv(J001509.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001509.Text, Nothing) = False Then
            J001509.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001509 is the 44th field checked.
                WS_Focus = J001509
            End If
        Else
            J001509.Text = String.Format("{0:###,###,###,##0}", CDec(J001509.Text))
        End If

        J001609.Text = StrConv(J001609.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001609.Text, Nothing) = False Then
            J001609.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001609 is the 45th field checked and closes the 09 group.
                WS_Focus = J001609
            End If
        Else
            ' Example: "5000000000" becomes "5,000,000,000".
            J001609.Text = String.Format("{0:###,###,###,##0}", CDec(J001609.Text))
        End If

        ' Fields ending in 10, five fields, with no heading of their own. They are checked between
        ' the 09 and 11 fields.
        J001110.Text = StrConv(J001110.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001110.Text, Nothing) = False Then
            ' Example: "x100" fails and becomes "0"; the digits after the letter are not kept.
            J001110.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001110 is the 46th field checked, so it takes focus only when the 45 fields
                ' before it passed.
                WS_Focus = J001110
            End If
        Else
            ' Example: "20000" is written back as "20,000".
            J001110.Text = String.Format("{0:###,###,###,##0}", CDec(J001110.Text))
        End If

        J001210.Text = StrConv(J001210.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001210.Text, Nothing) = False Then
            J001210.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001210 is the 47th field checked.
                WS_Focus = J001210
            End If
        Else
            J001210.Text = String.Format("{0:###,###,###,##0}", CDec(J001210.Text))
        End If

        J001410.Text = StrConv(J001410.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001410.Text, Nothing) = False Then
            J001410.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001410
            End If
        Else
            ' Example: "0.4" passes and is written back as "0". A non-zero but small entry
            ' therefore reads as zero afterwards.
            J001410.Text = String.Format("{0:###,###,###,##0}", CDec(J001410.Text))
        End If

        J001510.Text = StrConv(J001510.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001510.Text, Nothing) = False Then
            J001510.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001510 is the 49th field checked.
                WS_Focus = J001510
            End If
        Else
            J001510.Text = String.Format("{0:###,###,###,##0}", CDec(J001510.Text))
        End If

        J001610.Text = StrConv(J001610.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001610.Text, Nothing) = False Then
            J001610.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001610 is the 50th field checked and the last of the 10 group.
                WS_Focus = J001610
            End If
        Else
            ' Example: "-3.6" passes and is written back as "-4".
            J001610.Text = String.Format("{0:###,###,###,##0}", CDec(J001610.Text))
        End If

        ' Fields ending in 11, five fields, also with no heading.
        J001111.Text = StrConv(J001111.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001111.Text, Nothing) = False Then
            J001111.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001111 is the 51st field checked.
                WS_Focus = J001111
            End If
        Else
            ' Example: "123456" is written back as "123,456".
            J001111.Text = String.Format("{0:###,###,###,##0}", CDec(J001111.Text))
        End If

        J001211.Text = StrConv(J001211.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001211.Text, Nothing) = False Then
            ' Example: "1/2" is not a number to this test, so it fails and the box becomes "0".
            J001211.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001211
            End If
        Else
            J001211.Text = String.Format("{0:###,###,###,##0}", CDec(J001211.Text))
        End If

        J001411.Text = StrConv(J001411.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001411.Text, Nothing) = False Then
            J001411.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001411 is the 53rd field checked.
                WS_Focus = J001411
            End If
        Else
            J001411.Text = String.Format("{0:###,###,###,##0}", CDec(J001411.Text))
        End If

        J001511.Text = StrConv(J001511.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001511.Text, Nothing) = False Then
            J001511.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001511
            End If
        Else
            ' Example: "１０００" narrows to "1000" and comes back as "1,000".
            J001511.Text = String.Format("{0:###,###,###,##0}", CDec(J001511.Text))
        End If

        J001611.Text = StrConv(J001611.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001611.Text, Nothing) = False Then
            J001611.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001611 is the 55th field checked and closes the 11 group.
                WS_Focus = J001611
            End If
        Else
            J001611.Text = String.Format("{0:###,###,###,##0}", CDec(J001611.Text))
        End If

        ' Fields ending in 12, five fields, also with no heading. They are the last group before
        ' the heading above the 13 fields.
        J001112.Text = StrConv(J001112.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001112.Text, Nothing) = False Then
            J001112.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001112 is the 56th field checked.
                WS_Focus = J001112
            End If
        Else
            ' Example: "60000.9" passes and becomes "60,001".
            J001112.Text = String.Format("{0:###,###,###,##0}", CDec(J001112.Text))
        End If

        J001212.Text = StrConv(J001212.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001212.Text, Nothing) = False Then
            J001212.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001212
            End If
        Else
            J001212.Text = String.Format("{0:###,###,###,##0}", CDec(J001212.Text))
        End If

        J001412.Text = StrConv(J001412.Text, VbStrConv.Narrow)
        ' Example: "12..5" fails and the box is reset to "0".
        If Decimal.TryParse(J001412.Text, Nothing) = False Then
            J001412.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001412
            End If
        Else
            J001412.Text = String.Format("{0:###,###,###,##0}", CDec(J001412.Text))
        End If

        J001512.Text = StrConv(J001512.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001512.Text, Nothing) = False Then
            J001512.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001512 is the 59th field checked.
                WS_Focus = J001512
            End If
        Else
            J001512.Text = String.Format("{0:###,###,###,##0}", CDec(J001512.Text))
        End If

        J001612.Text = StrConv(J001612.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001612.Text, Nothing) = False Then
            J001612.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001612 is the 60th field checked, the last of the 12 group.
                WS_Focus = J001612
            End If
        Else
            ' Example: "400" stays "400".
            J001612.Text = String.Format("{0:###,###,###,##0}", CDec(J001612.Text))
        End If

        '預かり
        J001113.Text = StrConv(J001113.Text, VbStrConv.Narrow)
        ' Fields ending in 13, five fields.
        If Decimal.TryParse(J001113.Text, Nothing) = False Then
            ' Example: "--" fails and becomes "0".
            J001113.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001113 is the 61st field checked.
                WS_Focus = J001113
            End If
        Else
            ' Example: "8,000,000" passes and is rewritten identically as "8,000,000".
            J001113.Text = String.Format("{0:###,###,###,##0}", CDec(J001113.Text))
        End If

        J001213.Text = StrConv(J001213.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001213.Text, Nothing) = False Then
            J001213.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001213
            End If
        Else
            J001213.Text = String.Format("{0:###,###,###,##0}", CDec(J001213.Text))
        End If

        J001413.Text = StrConv(J001413.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001413.Text, Nothing) = False Then
            J001413.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001413 is the 63rd field checked.
                WS_Focus = J001413
            End If
        Else
            J001413.Text = String.Format("{0:###,###,###,##0}", CDec(J001413.Text))
        End If

        J001513.Text = StrConv(J001513.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001513.Text, Nothing) = False Then
            J001513.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001513
            End If
        Else
            ' Example: "２５．５５" narrows to "25.55" and is written back as "26".
            J001513.Text = String.Format("{0:###,###,###,##0}", CDec(J001513.Text))
        End If

        J001613.Text = StrConv(J001613.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001613.Text, Nothing) = False Then
            J001613.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001613 is the 65th field checked and closes the 13 group.
                WS_Focus = J001613
            End If
        Else
            J001613.Text = String.Format("{0:###,###,###,##0}", CDec(J001613.Text))
        End If

        '保険料
        J001114.Text = StrConv(J001114.Text, VbStrConv.Narrow)
        ' Fields ending in 14, five fields.
        If Decimal.TryParse(J001114.Text, Nothing) = False Then
            J001114.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001114 is the 66th field checked; only a clean run through all thirteen groups
                ' above lets it take focus.
                WS_Focus = J001114
            End If
        Else
            ' Example: "18000" becomes "18,000".
            J001114.Text = String.Format("{0:###,###,###,##0}", CDec(J001114.Text))
        End If

        J001214.Text = StrConv(J001214.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001214.Text, Nothing) = False Then
            ' Example: "一万" stays non-numeric after narrowing, fails, and the box becomes "0".
            J001214.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001214
            End If
        Else
            J001214.Text = String.Format("{0:###,###,###,##0}", CDec(J001214.Text))
        End If

        J001414.Text = StrConv(J001414.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001414.Text, Nothing) = False Then
            J001414.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001414
            End If
        Else
            ' Example: "-7777" is written back as "-7,777".
            J001414.Text = String.Format("{0:###,###,###,##0}", CDec(J001414.Text))
        End If

        J001514.Text = StrConv(J001514.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001514.Text, Nothing) = False Then
            J001514.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001514
            End If
        Else
            J001514.Text = String.Format("{0:###,###,###,##0}", CDec(J001514.Text))
        End If

        J001614.Text = StrConv(J001614.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001614.Text, Nothing) = False Then
            J001614.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001614 is the 70th field checked and the last of the 14 group.
                WS_Focus = J001614
            End If
        Else
            J001614.Text = String.Format("{0:###,###,###,##0}", CDec(J001614.Text))
        End If

        '返金及び雑損失
        J001115.Text = StrConv(J001115.Text, VbStrConv.Narrow)
        ' Fields ending in 15, five fields.
        If Decimal.TryParse(J001115.Text, Nothing) = False Then
            J001115.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001115 is the 71st field checked.
                WS_Focus = J001115
            End If
        Else
            ' Example: "50" passes and stays "50".
            J001115.Text = String.Format("{0:###,###,###,##0}", CDec(J001115.Text))
        End If

        J001215.Text = StrConv(J001215.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001215.Text, Nothing) = False Then
            J001215.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001215
            End If
        Else
            J001215.Text = String.Format("{0:###,###,###,##0}", CDec(J001215.Text))
        End If

        J001415.Text = StrConv(J001415.Text, VbStrConv.Narrow)
        ' Example: "1,0a0" fails as a whole and the box is reset to "0".
        If Decimal.TryParse(J001415.Text, Nothing) = False Then
            J001415.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001415
            End If
        Else
            J001415.Text = String.Format("{0:###,###,###,##0}", CDec(J001415.Text))
        End If

        J001515.Text = StrConv(J001515.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001515.Text, Nothing) = False Then
            J001515.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001515 is the 74th field checked.
                WS_Focus = J001515
            End If
        Else
            J001515.Text = String.Format("{0:###,###,###,##0}", CDec(J001515.Text))
        End If

        J001615.Text = StrConv(J001615.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001615.Text, Nothing) = False Then
            J001615.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001615
            End If
        Else
            ' Example: "100000000" becomes "100,000,000".
            J001615.Text = String.Format("{0:###,###,###,##0}", CDec(J001615.Text))
        End If

        '修理代
        J001116.Text = StrConv(J001116.Text, VbStrConv.Narrow)
        ' Fields ending in 16, five fields.
        If Decimal.TryParse(J001116.Text, Nothing) = False Then
            J001116.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001116 is the 76th field checked.
                WS_Focus = J001116
            End If
        Else
            ' Example: "3200.1" passes and is written back as "3,200".
            J001116.Text = String.Format("{0:###,###,###,##0}", CDec(J001116.Text))
        End If

        J001216.Text = StrConv(J001216.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001216.Text, Nothing) = False Then
            J001216.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001216
            End If
        Else
            J001216.Text = String.Format("{0:###,###,###,##0}", CDec(J001216.Text))
        End If

        J001416.Text = StrConv(J001416.Text, VbStrConv.Narrow)
        ' Example: "5 5" fails, because white space inside the digits is not accepted, and the box
        ' becomes "0".
        If Decimal.TryParse(J001416.Text, Nothing) = False Then
            J001416.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001416
            End If
        Else
            J001416.Text = String.Format("{0:###,###,###,##0}", CDec(J001416.Text))
        End If

        J001516.Text = StrConv(J001516.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001516.Text, Nothing) = False Then
            J001516.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001516 is the 79th field checked.
                WS_Focus = J001516
            End If
        Else
            J001516.Text = String.Format("{0:###,###,###,##0}", CDec(J001516.Text))
        End If

        J001616.Text = StrConv(J001616.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001616.Text, Nothing) = False Then
            J001616.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001616
            End If
        Else
            ' Example: "-600" stays "-600" because the value has fewer than four digits.
            J001616.Text = String.Format("{0:###,###,###,##0}", CDec(J001616.Text))
        End If

        '自家費
        J001117.Text = StrConv(J001117.Text, VbStrConv.Narrow)
        ' Fields ending in 17, five fields.
        If Decimal.TryParse(J001117.Text, Nothing) = False Then
            J001117.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001117 is the 81st field checked.
                WS_Focus = J001117
            End If
        Else
            ' Example: "９９９９" narrows to "9999" and comes back as "9,999".
            J001117.Text = String.Format("{0:###,###,###,##0}", CDec(J001117.Text))
        End If

        J001217.Text = StrConv(J001217.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001217.Text, Nothing) = False Then
            J001217.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001217
            End If
        Else
            J001217.Text = String.Format("{0:###,###,###,##0}", CDec(J001217.Text))
        End If

        J001417.Text = StrConv(J001417.Text, VbStrConv.Narrow)
        ' Example: "2+2" fails and the box becomes "0"; no arithmetic is done on entries.
        If Decimal.TryParse(J001417.Text, Nothing) = False Then
            J001417.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001417
            End If
        Else
            J001417.Text = String.Format("{0:###,###,###,##0}", CDec(J001417.Text))
        End If

        J001517.Text = StrConv(J001517.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001517.Text, Nothing) = False Then
            J001517.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001517
            End If
        Else
            J001517.Text = String.Format("{0:###,###,###,##0}", CDec(J001517.Text))
        End If

        J001617.Text = StrConv(J001617.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001617.Text, Nothing) = False Then
            J001617.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001617 is the 85th field checked, the last of the 17 group.
                WS_Focus = J001617
            End If
        Else
            ' Example: "43210" becomes "43,210".
            J001617.Text = String.Format("{0:###,###,###,##0}", CDec(J001617.Text))
        End If

        '事務手数料
        J001118.Text = StrConv(J001118.Text, VbStrConv.Narrow)
        ' Fields ending in 18, five fields.
        If Decimal.TryParse(J001118.Text, Nothing) = False Then
            J001118.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001118 is the 86th field checked.
                WS_Focus = J001118
            End If
        Else
            J001118.Text = String.Format("{0:###,###,###,##0}", CDec(J001118.Text))
        End If

        J001218.Text = StrConv(J001218.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001218.Text, Nothing) = False Then
            J001218.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001218
            End If
        Else
            ' Example: "0.9" passes and is written back as "1".
            J001218.Text = String.Format("{0:###,###,###,##0}", CDec(J001218.Text))
        End If

        J001418.Text = StrConv(J001418.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001418.Text, Nothing) = False Then
            J001418.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001418
            End If
        Else
            J001418.Text = String.Format("{0:###,###,###,##0}", CDec(J001418.Text))
        End If

        J001518.Text = StrConv(J001518.Text, VbStrConv.Narrow)
        ' Example: "1e" fails and the box is reset to "0".
        If Decimal.TryParse(J001518.Text, Nothing) = False Then
            J001518.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001518
            End If
        Else
            J001518.Text = String.Format("{0:###,###,###,##0}", CDec(J001518.Text))
        End If

        J001618.Text = StrConv(J001618.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001618.Text, Nothing) = False Then
            J001618.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001618 is the 90th field checked and closes the 18 group.
                WS_Focus = J001618
            End If
        Else
            J001618.Text = String.Format("{0:###,###,###,##0}", CDec(J001618.Text))
        End If

        '外注費
        J001119.Text = StrConv(J001119.Text, VbStrConv.Narrow)
        ' Fields ending in 19, five fields.
        If Decimal.TryParse(J001119.Text, Nothing) = False Then
            J001119.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001119 is the 91st field checked.
                WS_Focus = J001119
            End If
        Else
            ' Example: "30000" becomes "30,000".
            J001119.Text = String.Format("{0:###,###,###,##0}", CDec(J001119.Text))
        End If

        J001219.Text = StrConv(J001219.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001219.Text, Nothing) = False Then
            J001219.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001219
            End If
        Else
            J001219.Text = String.Format("{0:###,###,###,##0}", CDec(J001219.Text))
        End If

        J001419.Text = StrConv(J001419.Text, VbStrConv.Narrow)
        ' Example: "－" alone narrows to "-", has no digits, fails, and becomes "0".
        If Decimal.TryParse(J001419.Text, Nothing) = False Then
            J001419.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001419
            End If
        Else
            J001419.Text = String.Format("{0:###,###,###,##0}", CDec(J001419.Text))
        End If

        J001519.Text = StrConv(J001519.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001519.Text, Nothing) = False Then
            J001519.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001519 is the 94th field checked.
                WS_Focus = J001519
            End If
        Else
            J001519.Text = String.Format("{0:###,###,###,##0}", CDec(J001519.Text))
        End If

        J001619.Text = StrConv(J001619.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001619.Text, Nothing) = False Then
            J001619.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001619
            End If
        Else
            ' Example: "７５０００" narrows to "75000" and comes back as "75,000".
            J001619.Text = String.Format("{0:###,###,###,##0}", CDec(J001619.Text))
        End If

        '払渡手数料
        J001120.Text = StrConv(J001120.Text, VbStrConv.Narrow)
        ' Fields ending in 20, five fields.
        If Decimal.TryParse(J001120.Text, Nothing) = False Then
            J001120.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001120 is the 96th field checked.
                WS_Focus = J001120
            End If
        Else
            J001120.Text = String.Format("{0:###,###,###,##0}", CDec(J001120.Text))
        End If

        J001220.Text = StrConv(J001220.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001220.Text, Nothing) = False Then
            J001220.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001220
            End If
        Else
            ' Example: "-1000000" is written back as "-1,000,000".
            J001220.Text = String.Format("{0:###,###,###,##0}", CDec(J001220.Text))
        End If

        J001420.Text = StrConv(J001420.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001420.Text, Nothing) = False Then
            J001420.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001420
            End If
        Else
            J001420.Text = String.Format("{0:###,###,###,##0}", CDec(J001420.Text))
        End If

        J001520.Text = StrConv(J001520.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001520.Text, Nothing) = False Then
            ' Example: "100円" fails and the box becomes "0".
            J001520.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001520
            End If
        Else
            J001520.Text = String.Format("{0:###,###,###,##0}", CDec(J001520.Text))
        End If

        J001620.Text = StrConv(J001620.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001620.Text, Nothing) = False Then
            J001620.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001620 is the 100th field checked and the last of the 20 group.
                WS_Focus = J001620
            End If
        Else
            J001620.Text = String.Format("{0:###,###,###,##0}", CDec(J001620.Text))
        End If

        '残紙の残
        J001121.Text = StrConv(J001121.Text, VbStrConv.Narrow)
        ' Fields ending in 21, five fields.
        If Decimal.TryParse(J001121.Text, Nothing) = False Then
            J001121.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001121 is the 101st field checked.
                WS_Focus = J001121
            End If
        Else
            ' Example: "11111.1" passes and becomes "11,111".
            J001121.Text = String.Format("{0:###,###,###,##0}", CDec(J001121.Text))
        End If

        J001221.Text = StrConv(J001221.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001221.Text, Nothing) = False Then
            J001221.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001221
            End If
        Else
            J001221.Text = String.Format("{0:###,###,###,##0}", CDec(J001221.Text))
        End If

        J001421.Text = StrConv(J001421.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001421.Text, Nothing) = False Then
            J001421.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001421
            End If
        Else
            ' Example: "2,000" typed with a full-width comma as "2，000" narrows to "2,000" and is
            ' written back unchanged.
            J001421.Text = String.Format("{0:###,###,###,##0}", CDec(J001421.Text))
        End If

        J001521.Text = StrConv(J001521.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001521.Text, Nothing) = False Then
            J001521.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001521
            End If
        Else
            J001521.Text = String.Format("{0:###,###,###,##0}", CDec(J001521.Text))
        End If

        J001621.Text = StrConv(J001621.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001621.Text, Nothing) = False Then
            J001621.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001621 is the 105th field checked, closing the 21 group.
                WS_Focus = J001621
            End If
        Else
            J001621.Text = String.Format("{0:###,###,###,##0}", CDec(J001621.Text))
        End If

        '通信省
        J001122.Text = StrConv(J001122.Text, VbStrConv.Narrow)
        ' Fields ending in 22, five fields. The next two groups carry no heading.
        If Decimal.TryParse(J001122.Text, Nothing) = False Then
            J001122.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001122 is the 106th field checked.
                WS_Focus = J001122
            End If
        Else
            ' Example: "6400" becomes "6,400".
            J001122.Text = String.Format("{0:###,###,###,##0}", CDec(J001122.Text))
        End If

        J001222.Text = StrConv(J001222.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001222.Text, Nothing) = False Then
            J001222.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001222
            End If
        Else
            J001222.Text = String.Format("{0:###,###,###,##0}", CDec(J001222.Text))
        End If

        J001422.Text = StrConv(J001422.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001422.Text, Nothing) = False Then
            J001422.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001422
            End If
        Else
            J001422.Text = String.Format("{0:###,###,###,##0}", CDec(J001422.Text))
        End If

        J001522.Text = StrConv(J001522.Text, VbStrConv.Narrow)
        ' Example: "(1,000)" fails because parentheses are not accepted, and the box becomes "0".
        If Decimal.TryParse(J001522.Text, Nothing) = False Then
            J001522.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001522
            End If
        Else
            J001522.Text = String.Format("{0:###,###,###,##0}", CDec(J001522.Text))
        End If

        J001622.Text = StrConv(J001622.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001622.Text, Nothing) = False Then
            J001622.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001622 is the 110th field checked and the last of the 22 group.
                WS_Focus = J001622
            End If
        Else
            J001622.Text = String.Format("{0:###,###,###,##0}", CDec(J001622.Text))
        End If

        ' Fields ending in 23, five fields, with no heading of their own.
        J001123.Text = StrConv(J001123.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001123.Text, Nothing) = False Then
            J001123.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001123 is the 111th field checked.
                WS_Focus = J001123
            End If
        Else
            ' Example: "99999.7" passes and is written back as "100,000".
            J001123.Text = String.Format("{0:###,###,###,##0}", CDec(J001123.Text))
        End If

        J001223.Text = StrConv(J001223.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001223.Text, Nothing) = False Then
            J001223.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001223
            End If
        Else
            J001223.Text = String.Format("{0:###,###,###,##0}", CDec(J001223.Text))
        End If

        J001423.Text = StrConv(J001423.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001423.Text, Nothing) = False Then
            J001423.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001423
            End If
        Else
            J001423.Text = String.Format("{0:###,###,###,##0}", CDec(J001423.Text))
        End If

        J001523.Text = StrConv(J001523.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001523.Text, Nothing) = False Then
            J001523.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001523 is the 114th field checked.
                WS_Focus = J001523
            End If
        Else
            J001523.Text = String.Format("{0:###,###,###,##0}", CDec(J001523.Text))
        End If

        J001623.Text = StrConv(J001623.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001623.Text, Nothing) = False Then
            J001623.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001623
            End If
        Else
            J001623.Text = String.Format("{0:###,###,###,##0}", CDec(J001623.Text))
        End If

        ' Fields ending in 24, five fields, with no heading of their own.
        J001124.Text = StrConv(J001124.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001124.Text, Nothing) = False Then
            J001124.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001124 is the 116th field checked.
                WS_Focus = J001124
            End If
        Else
            ' Example: "1" passes and stays "1".
            J001124.Text = String.Format("{0:###,###,###,##0}", CDec(J001124.Text))
        End If

        J001224.Text = StrConv(J001224.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001224.Text, Nothing) = False Then
            J001224.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001224
            End If
        Else
            J001224.Text = String.Format("{0:###,###,###,##0}", CDec(J001224.Text))
        End If

        J001424.Text = StrConv(J001424.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001424.Text, Nothing) = False Then
            J001424.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001424
            End If
        Else
            J001424.Text = String.Format("{0:###,###,###,##0}", CDec(J001424.Text))
        End If

        J001524.Text = StrConv(J001524.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001524.Text, Nothing) = False Then
            ' Example: "1.2e3" fails and the box becomes "0".
            J001524.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001524
            End If
        Else
            J001524.Text = String.Format("{0:###,###,###,##0}", CDec(J001524.Text))
        End If

        J001624.Text = StrConv(J001624.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001624.Text, Nothing) = False Then
            J001624.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001624 is the 120th field checked and closes the 24 group.
                WS_Focus = J001624
            End If
        Else
            J001624.Text = String.Format("{0:###,###,###,##0}", CDec(J001624.Text))
        End If

        '手数料
        J001125.Text = StrConv(J001125.Text, VbStrConv.Narrow)
        ' Fields ending in 25, five fields.
        If Decimal.TryParse(J001125.Text, Nothing) = False Then
            J001125.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001125 is the 121st field checked.
                WS_Focus = J001125
            End If
        Else
            ' Example: "250000" becomes "250,000".
            J001125.Text = String.Format("{0:###,###,###,##0}", CDec(J001125.Text))
        End If

        J001225.Text = StrConv(J001225.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001225.Text, Nothing) = False Then
            J001225.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001225
            End If
        Else
            J001225.Text = String.Format("{0:###,###,###,##0}", CDec(J001225.Text))
        End If

        J001425.Text = StrConv(J001425.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001425.Text, Nothing) = False Then
            J001425.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001425
            End If
        Else
            J001425.Text = String.Format("{0:###,###,###,##0}", CDec(J001425.Text))
        End If

        J001525.Text = StrConv(J001525.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001525.Text, Nothing) = False Then
            ' Example: "?" fails and the box is reset to "0".
            J001525.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001525
            End If
        Else
            J001525.Text = String.Format("{0:###,###,###,##0}", CDec(J001525.Text))
        End If

        J001625.Text = StrConv(J001625.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001625.Text, Nothing) = False Then
            J001625.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001625 is the 125th field checked, the last of the 25 group.
                WS_Focus = J001625
            End If
        Else
            J001625.Text = String.Format("{0:###,###,###,##0}", CDec(J001625.Text))
        End If

        '求償費
        J001126.Text = StrConv(J001126.Text, VbStrConv.Narrow)
        ' Fields ending in 26, five fields. The later heading above the 36 fields uses the same
        ' name with a suffix, but those are separate controls.
        If Decimal.TryParse(J001126.Text, Nothing) = False Then
            J001126.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001126 is the 126th field checked.
                WS_Focus = J001126
            End If
        Else
            ' Example: "８８０" narrows to "880" and stays "880".
            J001126.Text = String.Format("{0:###,###,###,##0}", CDec(J001126.Text))
        End If

        J001226.Text = StrConv(J001226.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001226.Text, Nothing) = False Then
            J001226.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001226
            End If
        Else
            J001226.Text = String.Format("{0:###,###,###,##0}", CDec(J001226.Text))
        End If

        J001426.Text = StrConv(J001426.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001426.Text, Nothing) = False Then
            J001426.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001426
            End If
        Else
            J001426.Text = String.Format("{0:###,###,###,##0}", CDec(J001426.Text))
        End If

        J001526.Text = StrConv(J001526.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001526.Text, Nothing) = False Then
            J001526.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001526 is the 129th field checked.
                WS_Focus = J001526
            End If
        Else
            J001526.Text = String.Format("{0:###,###,###,##0}", CDec(J001526.Text))
        End If

        J001626.Text = StrConv(J001626.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001626.Text, Nothing) = False Then
            J001626.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001626
            End If
        Else
            ' Example: "-45000.3" passes and is written back as "-45,000".
            J001626.Text = String.Format("{0:###,###,###,##0}", CDec(J001626.Text))
        End If

        'タイヤ費
        J001127.Text = StrConv(J001127.Text, VbStrConv.Narrow)
        ' Fields ending in 27, five fields.
        If Decimal.TryParse(J001127.Text, Nothing) = False Then
            J001127.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001127 is the 131st field checked.
                WS_Focus = J001127
            End If
        Else
            ' Example: "12000" becomes "12,000".
            J001127.Text = String.Format("{0:###,###,###,##0}", CDec(J001127.Text))
        End If

        J001227.Text = StrConv(J001227.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001227.Text, Nothing) = False Then
            J001227.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001227
            End If
        Else
            J001227.Text = String.Format("{0:###,###,###,##0}", CDec(J001227.Text))
        End If

        J001427.Text = StrConv(J001427.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001427.Text, Nothing) = False Then
            J001427.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001427
            End If
        Else
            J001427.Text = String.Format("{0:###,###,###,##0}", CDec(J001427.Text))
        End If

        J001527.Text = StrConv(J001527.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001527.Text, Nothing) = False Then
            J001527.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001527 is the 134th field checked.
                WS_Focus = J001527
            End If
        Else
            J001527.Text = String.Format("{0:###,###,###,##0}", CDec(J001527.Text))
        End If

        J001627.Text = StrConv(J001627.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001627.Text, Nothing) = False Then
            J001627.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001627
            End If
        Else
            ' Example: "700.8" passes and becomes "701".
            J001627.Text = String.Format("{0:###,###,###,##0}", CDec(J001627.Text))
        End If

        '入庫費
        J001128.Text = StrConv(J001128.Text, VbStrConv.Narrow)
        ' Fields ending in 28, five fields.
        If Decimal.TryParse(J001128.Text, Nothing) = False Then
            J001128.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001128 is the 136th field checked.
                WS_Focus = J001128
            End If
        Else
            ' Example: "5555555" becomes "5,555,555".
            J001128.Text = String.Format("{0:###,###,###,##0}", CDec(J001128.Text))
        End If

        J001228.Text = StrConv(J001228.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001228.Text, Nothing) = False Then
            J001228.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001228
            End If
        Else
            J001228.Text = String.Format("{0:###,###,###,##0}", CDec(J001228.Text))
        End If

        J001428.Text = StrConv(J001428.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001428.Text, Nothing) = False Then
            J001428.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001428
            End If
        Else
            J001428.Text = String.Format("{0:###,###,###,##0}", CDec(J001428.Text))
        End If

        J001528.Text = StrConv(J001528.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001528.Text, Nothing) = False Then
            J001528.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001528 is the 139th field checked.
                WS_Focus = J001528
            End If
        Else
            J001528.Text = String.Format("{0:###,###,###,##0}", CDec(J001528.Text))
        End If

        J001628.Text = StrConv(J001628.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001628.Text, Nothing) = False Then
            J001628.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001628
            End If
        Else
            ' Example: "-1" stays "-1".
            J001628.Text = String.Format("{0:###,###,###,##0}", CDec(J001628.Text))
        End If

        '不動費
        J001129.Text = StrConv(J001129.Text, VbStrConv.Narrow)
        ' Fields ending in 29, five fields.
        If Decimal.TryParse(J001129.Text, Nothing) = False Then
            J001129.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001129 is the 141st field checked.
                WS_Focus = J001129
            End If
        Else
            ' Example: "３０００００" narrows to "300000" and comes back as "300,000".
            J001129.Text = String.Format("{0:###,###,###,##0}", CDec(J001129.Text))
        End If

        J001229.Text = StrConv(J001229.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001229.Text, Nothing) = False Then
            J001229.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001229
            End If
        Else
            J001229.Text = String.Format("{0:###,###,###,##0}", CDec(J001229.Text))
        End If

        J001429.Text = StrConv(J001429.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001429.Text, Nothing) = False Then
            J001429.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001429
            End If
        Else
            J001429.Text = String.Format("{0:###,###,###,##0}", CDec(J001429.Text))
        End If

        J001529.Text = StrConv(J001529.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001529.Text, Nothing) = False Then
            J001529.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001529 is the 144th field checked.
                WS_Focus = J001529
            End If
        Else
            J001529.Text = String.Format("{0:###,###,###,##0}", CDec(J001529.Text))
        End If

        J001629.Text = StrConv(J001629.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001629.Text, Nothing) = False Then
            J001629.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001629
            End If
        Else
            J001629.Text = String.Format("{0:###,###,###,##0}", CDec(J001629.Text))
        End If

        '車検料
        J001130.Text = StrConv(J001130.Text, VbStrConv.Narrow)
        ' Fields ending in 30, five fields. This is the last group that includes a J0016xx field.
        If Decimal.TryParse(J001130.Text, Nothing) = False Then
            J001130.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001130 is the 146th field checked.
                WS_Focus = J001130
            End If
        Else
            ' Example: "66000" becomes "66,000".
            J001130.Text = String.Format("{0:###,###,###,##0}", CDec(J001130.Text))
        End If

        J001230.Text = StrConv(J001230.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001230.Text, Nothing) = False Then
            J001230.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001230
            End If
        Else
            J001230.Text = String.Format("{0:###,###,###,##0}", CDec(J001230.Text))
        End If

        J001430.Text = StrConv(J001430.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001430.Text, Nothing) = False Then
            J001430.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001430
            End If
        Else
            J001430.Text = String.Format("{0:###,###,###,##0}", CDec(J001430.Text))
        End If

        J001530.Text = StrConv(J001530.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001530.Text, Nothing) = False Then
            J001530.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001530
            End If
        Else
            J001530.Text = String.Format("{0:###,###,###,##0}", CDec(J001530.Text))
        End If

        J001630.Text = StrConv(J001630.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001630.Text, Nothing) = False Then
            J001630.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001630 is the 150th field checked, the last field of any group that has a
                ' J0016xx box.
                WS_Focus = J001630
            End If
        Else
            ' Example: "1234.9" passes and is written back as "1,235".
            J001630.Text = String.Format("{0:###,###,###,##0}", CDec(J001630.Text))
        End If

        '自動車税
        J001131.Text = StrConv(J001131.Text, VbStrConv.Narrow)
        ' From the 31 fields onward each group has only four fields, J0011xx, J0012xx, J0014xx and
        ' J0015xx. No J0016xx field with a suffix of 31 or above is checked or reformatted.
        If Decimal.TryParse(J001131.Text, Nothing) = False Then
            J001131.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001131 is the 151st field checked. Groups are four fields wide from here, so
                ' positions now advance by four per group.
                WS_Focus = J001131
            End If
        Else
            ' Example: "40000" becomes "40,000".
            J001131.Text = String.Format("{0:###,###,###,##0}", CDec(J001131.Text))
        End If

        J001231.Text = StrConv(J001231.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001231.Text, Nothing) = False Then
            J001231.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001231
            End If
        Else
            J001231.Text = String.Format("{0:###,###,###,##0}", CDec(J001231.Text))
        End If

        J001431.Text = StrConv(J001431.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001431.Text, Nothing) = False Then
            J001431.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001431
            End If
        Else
            J001431.Text = String.Format("{0:###,###,###,##0}", CDec(J001431.Text))
        End If

        J001531.Text = StrConv(J001531.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001531.Text, Nothing) = False Then
            J001531.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001531 is the 154th field checked and closes the 31 group.
                WS_Focus = J001531
            End If
        Else
            J001531.Text = String.Format("{0:###,###,###,##0}", CDec(J001531.Text))
        End If

        '債権死
        J001132.Text = StrConv(J001132.Text, VbStrConv.Narrow)
        ' Fields ending in 32, four fields.
        If Decimal.TryParse(J001132.Text, Nothing) = False Then
            J001132.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001132 is the 155th field checked.
                WS_Focus = J001132
            End If
        Else
            ' Example: "8.2" passes and becomes "8".
            J001132.Text = String.Format("{0:###,###,###,##0}", CDec(J001132.Text))
        End If

        J001232.Text = StrConv(J001232.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001232.Text, Nothing) = False Then
            J001232.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001232
            End If
        Else
            J001232.Text = String.Format("{0:###,###,###,##0}", CDec(J001232.Text))
        End If

        J001432.Text = StrConv(J001432.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001432.Text, Nothing) = False Then
            J001432.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001432
            End If
        Else
            J001432.Text = String.Format("{0:###,###,###,##0}", CDec(J001432.Text))
        End If

        J001532.Text = StrConv(J001532.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001532.Text, Nothing) = False Then
            J001532.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001532 is the 158th field checked and the last of the 32 group.
                WS_Focus = J001532
            End If
        Else
            J001532.Text = String.Format("{0:###,###,###,##0}", CDec(J001532.Text))
        End If

        '行政書士
        J001133.Text = StrConv(J001133.Text, VbStrConv.Narrow)
        ' Fields ending in 33, four fields.
        If Decimal.TryParse(J001133.Text, Nothing) = False Then
            J001133.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001133 is the 159th field checked.
                WS_Focus = J001133
            End If
        Else
            ' Example: "１５０００" narrows to "15000" and comes back as "15,000".
            J001133.Text = String.Format("{0:###,###,###,##0}", CDec(J001133.Text))
        End If

        J001233.Text = StrConv(J001233.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001233.Text, Nothing) = False Then
            J001233.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001233
            End If
        Else
            J001233.Text = String.Format("{0:###,###,###,##0}", CDec(J001233.Text))
        End If

        J001433.Text = StrConv(J001433.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001433.Text, Nothing) = False Then
            J001433.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001433
            End If
        Else
            J001433.Text = String.Format("{0:###,###,###,##0}", CDec(J001433.Text))
        End If

        J001533.Text = StrConv(J001533.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001533.Text, Nothing) = False Then
            J001533.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001533 is the 162nd field checked.
                WS_Focus = J001533
            End If
        Else
            J001533.Text = String.Format("{0:###,###,###,##0}", CDec(J001533.Text))
        End If

        '修理調達代
        J001134.Text = StrConv(J001134.Text, VbStrConv.Narrow)
        ' Fields ending in 34, four fields.
        If Decimal.TryParse(J001134.Text, Nothing) = False Then
            J001134.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001134 is the 163rd field checked.
                WS_Focus = J001134
            End If
        Else
            ' Example: "-88" stays "-88".
            J001134.Text = String.Format("{0:###,###,###,##0}", CDec(J001134.Text))
        End If

        J001234.Text = StrConv(J001234.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001234.Text, Nothing) = False Then
            J001234.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001234
            End If
        Else
            J001234.Text = String.Format("{0:###,###,###,##0}", CDec(J001234.Text))
        End If

        J001434.Text = StrConv(J001434.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001434.Text, Nothing) = False Then
            J001434.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001434
            End If
        Else
            J001434.Text = String.Format("{0:###,###,###,##0}", CDec(J001434.Text))
        End If

        J001534.Text = StrConv(J001534.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001534.Text, Nothing) = False Then
            J001534.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001534 is the 166th field checked.
                WS_Focus = J001534
            End If
        Else
            J001534.Text = String.Format("{0:###,###,###,##0}", CDec(J001534.Text))
        End If

        '売掛金整理
        J001135.Text = StrConv(J001135.Text, VbStrConv.Narrow)
        ' Fields ending in 35, four fields.
        If Decimal.TryParse(J001135.Text, Nothing) = False Then
            J001135.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001135 is the 167th field checked.
                WS_Focus = J001135
            End If
        Else
            ' Example: "9000000" becomes "9,000,000".
            J001135.Text = String.Format("{0:###,###,###,##0}", CDec(J001135.Text))
        End If

        J001235.Text = StrConv(J001235.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001235.Text, Nothing) = False Then
            J001235.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001235
            End If
        Else
            J001235.Text = String.Format("{0:###,###,###,##0}", CDec(J001235.Text))
        End If

        J001435.Text = StrConv(J001435.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001435.Text, Nothing) = False Then
            J001435.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001435
            End If
        Else
            J001435.Text = String.Format("{0:###,###,###,##0}", CDec(J001435.Text))
        End If

        J001535.Text = StrConv(J001535.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001535.Text, Nothing) = False Then
            J001535.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001535 is the 170th field checked.
                WS_Focus = J001535
            End If
        Else
            J001535.Text = String.Format("{0:###,###,###,##0}", CDec(J001535.Text))
        End If

        '求償費(未収)
        J001136.Text = StrConv(J001136.Text, VbStrConv.Narrow)
        ' Fields ending in 36, four fields.
        If Decimal.TryParse(J001136.Text, Nothing) = False Then
            J001136.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001136 is the 171st field checked.
                WS_Focus = J001136
            End If
        Else
            ' Example: "2345.5" is a midpoint case. Nearby values round plainly, such as "2345.4"
            ' to "2,345".
            J001136.Text = String.Format("{0:###,###,###,##0}", CDec(J001136.Text))
        End If

        J001236.Text = StrConv(J001236.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001236.Text, Nothing) = False Then
            J001236.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001236
            End If
        Else
            J001236.Text = String.Format("{0:###,###,###,##0}", CDec(J001236.Text))
        End If

        J001436.Text = StrConv(J001436.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001436.Text, Nothing) = False Then
            J001436.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001436
            End If
        Else
            J001436.Text = String.Format("{0:###,###,###,##0}", CDec(J001436.Text))
        End If

        J001536.Text = StrConv(J001536.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001536.Text, Nothing) = False Then
            J001536.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001536 is the 174th field checked.
                WS_Focus = J001536
            End If
        Else
            J001536.Text = String.Format("{0:###,###,###,##0}", CDec(J001536.Text))
        End If

        '共通額
        J001137.Text = StrConv(J001137.Text, VbStrConv.Narrow)
        ' Fields ending in 37, four fields. The same heading text appears again above the 46
        ' fields; the two groups are separate controls checked at separate points.
        If Decimal.TryParse(J001137.Text, Nothing) = False Then
            J001137.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001137 is the 175th field checked.
                WS_Focus = J001137
            End If
        Else
            ' Example: "700000" becomes "700,000".
            J001137.Text = String.Format("{0:###,###,###,##0}", CDec(J001137.Text))
        End If

        J001237.Text = StrConv(J001237.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001237.Text, Nothing) = False Then
            J001237.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001237
            End If
        Else
            J001237.Text = String.Format("{0:###,###,###,##0}", CDec(J001237.Text))
        End If

        J001437.Text = StrConv(J001437.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001437.Text, Nothing) = False Then
            J001437.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001437
            End If
        Else
            J001437.Text = String.Format("{0:###,###,###,##0}", CDec(J001437.Text))
        End If

        J001537.Text = StrConv(J001537.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001537.Text, Nothing) = False Then
            J001537.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001537 is the 178th field checked.
                WS_Focus = J001537
            End If
        Else
            J001537.Text = String.Format("{0:###,###,###,##0}", CDec(J001537.Text))
        End If

        ' Fields ending in 38, four fields, with no heading of their own.
        J001138.Text = StrConv(J001138.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001138.Text, Nothing) = False Then
            J001138.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001138 is the 179th field checked.
                WS_Focus = J001138
            End If
        Else
            ' Example: "６" narrows to "6" and stays "6".
            J001138.Text = String.Format("{0:###,###,###,##0}", CDec(J001138.Text))
        End If

        J001238.Text = StrConv(J001238.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001238.Text, Nothing) = False Then
            J001238.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001238
            End If
        Else
            J001238.Text = String.Format("{0:###,###,###,##0}", CDec(J001238.Text))
        End If

        J001438.Text = StrConv(J001438.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001438.Text, Nothing) = False Then
            J001438.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001438
            End If
        Else
            J001438.Text = String.Format("{0:###,###,###,##0}", CDec(J001438.Text))
        End If

        J001538.Text = StrConv(J001538.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001538.Text, Nothing) = False Then
            J001538.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001538 is the 182nd field checked.
                WS_Focus = J001538
            End If
        Else
            J001538.Text = String.Format("{0:###,###,###,##0}", CDec(J001538.Text))
        End If

        '予を留
        J001139.Text = StrConv(J001139.Text, VbStrConv.Narrow)
        ' Fields ending in 39, four fields.
        If Decimal.TryParse(J001139.Text, Nothing) = False Then
            J001139.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001139 is the 183rd field checked.
                WS_Focus = J001139
            End If
        Else
            ' Example: "31000.1" passes and becomes "31,000".
            J001139.Text = String.Format("{0:###,###,###,##0}", CDec(J001139.Text))
        End If

        J001239.Text = StrConv(J001239.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001239.Text, Nothing) = False Then
            J001239.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001239
            End If
        Else
            J001239.Text = String.Format("{0:###,###,###,##0}", CDec(J001239.Text))
        End If

        J001439.Text = StrConv(J001439.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001439.Text, Nothing) = False Then
            J001439.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001439
            End If
        Else
            J001439.Text = String.Format("{0:###,###,###,##0}", CDec(J001439.Text))
        End If

        J001539.Text = StrConv(J001539.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001539.Text, Nothing) = False Then
            J001539.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001539 is the 186th field checked.
                WS_Focus = J001539
            End If
        Else
            J001539.Text = String.Format("{0:###,###,###,##0}", CDec(J001539.Text))
        End If

        '変換料
        J001140.Text = StrConv(J001140.Text, VbStrConv.Narrow)
        ' Fields ending in 40, four fields.
        If Decimal.TryParse(J001140.Text, Nothing) = False Then
            J001140.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001140 is the 187th field checked.
                WS_Focus = J001140
            End If
        Else
            ' Example: "-5500" is written back as "-5,500".
            J001140.Text = String.Format("{0:###,###,###,##0}", CDec(J001140.Text))
        End If

        J001240.Text = StrConv(J001240.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001240.Text, Nothing) = False Then
            J001240.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001240
            End If
        Else
            J001240.Text = String.Format("{0:###,###,###,##0}", CDec(J001240.Text))
        End If

        J001440.Text = StrConv(J001440.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001440.Text, Nothing) = False Then
            J001440.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001440
            End If
        Else
            J001440.Text = String.Format("{0:###,###,###,##0}", CDec(J001440.Text))
        End If

        J001540.Text = StrConv(J001540.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001540.Text, Nothing) = False Then
            J001540.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001540 is the 190th field checked.
                WS_Focus = J001540
            End If
        Else
            J001540.Text = String.Format("{0:###,###,###,##0}", CDec(J001540.Text))
        End If

        '郵便料金
        J001141.Text = StrConv(J001141.Text, VbStrConv.Narrow)
        ' Fields ending in 41, four fields.
        If Decimal.TryParse(J001141.Text, Nothing) = False Then
            J001141.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001141 is the 191st field checked.
                WS_Focus = J001141
            End If
        Else
            ' Example: "84" stays "84".
            J001141.Text = String.Format("{0:###,###,###,##0}", CDec(J001141.Text))
        End If

        J001241.Text = StrConv(J001241.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001241.Text, Nothing) = False Then
            J001241.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001241
            End If
        Else
            J001241.Text = String.Format("{0:###,###,###,##0}", CDec(J001241.Text))
        End If

        J001441.Text = StrConv(J001441.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001441.Text, Nothing) = False Then
            J001441.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001441
            End If
        Else
            J001441.Text = String.Format("{0:###,###,###,##0}", CDec(J001441.Text))
        End If

        J001541.Text = StrConv(J001541.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001541.Text, Nothing) = False Then
            J001541.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001541 is the 194th field checked.
                WS_Focus = J001541
            End If
        Else
            J001541.Text = String.Format("{0:###,###,###,##0}", CDec(J001541.Text))
        End If

        ' Fields ending in 42, four fields, with no heading of their own.
        J001142.Text = StrConv(J001142.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001142.Text, Nothing) = False Then
            J001142.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001142 is the 195th field checked.
                WS_Focus = J001142
            End If
        Else
            ' Example: "1000.7" passes and becomes "1,001".
            J001142.Text = String.Format("{0:###,###,###,##0}", CDec(J001142.Text))
        End If

        J001242.Text = StrConv(J001242.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001242.Text, Nothing) = False Then
            J001242.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001242
            End If
        Else
            J001242.Text = String.Format("{0:###,###,###,##0}", CDec(J001242.Text))
        End If

        J001442.Text = StrConv(J001442.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001442.Text, Nothing) = False Then
            J001442.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001442
            End If
        Else
            J001442.Text = String.Format("{0:###,###,###,##0}", CDec(J001442.Text))
        End If

        J001542.Text = StrConv(J001542.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001542.Text, Nothing) = False Then
            J001542.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001542 is the 198th field checked.
                WS_Focus = J001542
            End If
        Else
            J001542.Text = String.Format("{0:###,###,###,##0}", CDec(J001542.Text))
        End If

        '共通
        J001143.Text = StrConv(J001143.Text, VbStrConv.Narrow)
        ' Fields ending in 43, four fields.
        If Decimal.TryParse(J001143.Text, Nothing) = False Then
            J001143.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001143 is the 199th field checked.
                WS_Focus = J001143
            End If
        Else
            ' Example: "２００００００" narrows to "2000000" and comes back as "2,000,000".
            J001143.Text = String.Format("{0:###,###,###,##0}", CDec(J001143.Text))
        End If

        J001243.Text = StrConv(J001243.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001243.Text, Nothing) = False Then
            J001243.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001243
            End If
        Else
            J001243.Text = String.Format("{0:###,###,###,##0}", CDec(J001243.Text))
        End If

        J001443.Text = StrConv(J001443.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001443.Text, Nothing) = False Then
            J001443.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001443
            End If
        Else
            J001443.Text = String.Format("{0:###,###,###,##0}", CDec(J001443.Text))
        End If

        J001543.Text = StrConv(J001543.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001543.Text, Nothing) = False Then
            J001543.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001543 is the 202nd field checked.
                WS_Focus = J001543
            End If
        Else
            J001543.Text = String.Format("{0:###,###,###,##0}", CDec(J001543.Text))
        End If

        ' Fields ending in 44, four fields, with no heading of their own.
        J001144.Text = StrConv(J001144.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001144.Text, Nothing) = False Then
            J001144.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001144 is the 203rd field checked.
                WS_Focus = J001144
            End If
        Else
            ' Example: "17500" becomes "17,500".
            J001144.Text = String.Format("{0:###,###,###,##0}", CDec(J001144.Text))
        End If

        J001244.Text = StrConv(J001244.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001244.Text, Nothing) = False Then
            J001244.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001244
            End If
        Else
            J001244.Text = String.Format("{0:###,###,###,##0}", CDec(J001244.Text))
        End If

        J001444.Text = StrConv(J001444.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001444.Text, Nothing) = False Then
            J001444.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001444
            End If
        Else
            J001444.Text = String.Format("{0:###,###,###,##0}", CDec(J001444.Text))
        End If

        J001544.Text = StrConv(J001544.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001544.Text, Nothing) = False Then
            J001544.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001544 is the 206th field checked.
                WS_Focus = J001544
            End If
        Else
            J001544.Text = String.Format("{0:###,###,###,##0}", CDec(J001544.Text))
        End If

        '売掛金
        J001145.Text = StrConv(J001145.Text, VbStrConv.Narrow)
        ' Fields ending in 45, four fields.
        If Decimal.TryParse(J001145.Text, Nothing) = False Then
            J001145.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001145 is the 207th field checked.
                WS_Focus = J001145
            End If
        Else
            ' Example: "-12.9" passes and becomes "-13".
            J001145.Text = String.Format("{0:###,###,###,##0}", CDec(J001145.Text))
        End If

        J001245.Text = StrConv(J001245.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001245.Text, Nothing) = False Then
            J001245.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001245
            End If
        Else
            J001245.Text = String.Format("{0:###,###,###,##0}", CDec(J001245.Text))
        End If

        J001445.Text = StrConv(J001445.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001445.Text, Nothing) = False Then
            J001445.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001445
            End If
        Else
            J001445.Text = String.Format("{0:###,###,###,##0}", CDec(J001445.Text))
        End If

        J001545.Text = StrConv(J001545.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001545.Text, Nothing) = False Then
            J001545.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001545 is the 210th field checked.
                WS_Focus = J001545
            End If
        Else
            J001545.Text = String.Format("{0:###,###,###,##0}", CDec(J001545.Text))
        End If

        '共通額
        J001146.Text = StrConv(J001146.Text, VbStrConv.Narrow)
        ' Fields ending in 46, four fields. The heading repeats the one above the 37 fields, but
        ' these are distinct controls.
        If Decimal.TryParse(J001146.Text, Nothing) = False Then
            J001146.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001146 is the 211th field checked.
                WS_Focus = J001146
            End If
        Else
            ' Example: "3000000000" becomes "3,000,000,000".
            J001146.Text = String.Format("{0:###,###,###,##0}", CDec(J001146.Text))
        End If

        J001246.Text = StrConv(J001246.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001246.Text, Nothing) = False Then
            J001246.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001246
            End If
        Else
            J001246.Text = String.Format("{0:###,###,###,##0}", CDec(J001246.Text))
        End If

        J001446.Text = StrConv(J001446.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001446.Text, Nothing) = False Then
            J001446.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001446
            End If
        Else
            J001446.Text = String.Format("{0:###,###,###,##0}", CDec(J001446.Text))
        End If

        J001546.Text = StrConv(J001546.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001546.Text, Nothing) = False Then
            J001546.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001546 is the 214th field checked.
                WS_Focus = J001546
            End If
        Else
            J001546.Text = String.Format("{0:###,###,###,##0}", CDec(J001546.Text))
        End If

        ' Fields ending in 47, four fields, with no heading of their own. This group and the next
        ' two follow the 46 fields directly.
        J001147.Text = StrConv(J001147.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001147.Text, Nothing) = False Then
            J001147.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001147 is the 215th field checked.
                WS_Focus = J001147
            End If
        Else
            ' Example: "4321.2" passes and becomes "4,321".
            J001147.Text = String.Format("{0:###,###,###,##0}", CDec(J001147.Text))
        End If

        J001247.Text = StrConv(J001247.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001247.Text, Nothing) = False Then
            J001247.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001247
            End If
        Else
            J001247.Text = String.Format("{0:###,###,###,##0}", CDec(J001247.Text))
        End If

        J001447.Text = StrConv(J001447.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001447.Text, Nothing) = False Then
            J001447.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001447
            End If
        Else
            J001447.Text = String.Format("{0:###,###,###,##0}", CDec(J001447.Text))
        End If

        J001547.Text = StrConv(J001547.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001547.Text, Nothing) = False Then
            J001547.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001547 is the 218th field checked.
                WS_Focus = J001547
            End If
        Else
            J001547.Text = String.Format("{0:###,###,###,##0}", CDec(J001547.Text))
        End If

        ' Fields ending in 48, four fields, with no heading of their own.
        J001148.Text = StrConv(J001148.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001148.Text, Nothing) = False Then
            J001148.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001148 is the 219th field checked.
                WS_Focus = J001148
            End If
        Else
            ' Example: "９０" narrows to "90" and stays "90".
            J001148.Text = String.Format("{0:###,###,###,##0}", CDec(J001148.Text))
        End If

        J001248.Text = StrConv(J001248.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001248.Text, Nothing) = False Then
            J001248.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001248
            End If
        Else
            J001248.Text = String.Format("{0:###,###,###,##0}", CDec(J001248.Text))
        End If

        J001448.Text = StrConv(J001448.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001448.Text, Nothing) = False Then
            J001448.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001448
            End If
        Else
            J001448.Text = String.Format("{0:###,###,###,##0}", CDec(J001448.Text))
        End If

        J001548.Text = StrConv(J001548.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001548.Text, Nothing) = False Then
            J001548.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001548 is the 222nd field checked.
                WS_Focus = J001548
            End If
        Else
            J001548.Text = String.Format("{0:###,###,###,##0}", CDec(J001548.Text))
        End If

        ' Fields ending in 49, four fields, with no heading of their own.
        J001149.Text = StrConv(J001149.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001149.Text, Nothing) = False Then
            J001149.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001149 is the 223rd field checked.
                WS_Focus = J001149
            End If
        Else
            ' Example: "160000" becomes "160,000".
            J001149.Text = String.Format("{0:###,###,###,##0}", CDec(J001149.Text))
        End If

        J001249.Text = StrConv(J001249.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001249.Text, Nothing) = False Then
            J001249.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001249
            End If
        Else
            J001249.Text = String.Format("{0:###,###,###,##0}", CDec(J001249.Text))
        End If

        J001449.Text = StrConv(J001449.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001449.Text, Nothing) = False Then
            J001449.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001449
            End If
        Else
            J001449.Text = String.Format("{0:###,###,###,##0}", CDec(J001449.Text))
        End If

        J001549.Text = StrConv(J001549.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001549.Text, Nothing) = False Then
            J001549.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001549 is the 226th field checked.
                WS_Focus = J001549
            End If
        Else
            J001549.Text = String.Format("{0:###,###,###,##0}", CDec(J001549.Text))
        End If

        '借換完了
        J001150.Text = StrConv(J001150.Text, VbStrConv.Narrow)
        ' Fields ending in 50, four fields.
        If Decimal.TryParse(J001150.Text, Nothing) = False Then
            J001150.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001150 is the 227th field checked.
                WS_Focus = J001150
            End If
        Else
            ' Example: "-250000.6" passes and is written back as "-250,001".
            J001150.Text = String.Format("{0:###,###,###,##0}", CDec(J001150.Text))
        End If

        J001250.Text = StrConv(J001250.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001250.Text, Nothing) = False Then
            J001250.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001250
            End If
        Else
            J001250.Text = String.Format("{0:###,###,###,##0}", CDec(J001250.Text))
        End If

        J001450.Text = StrConv(J001450.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001450.Text, Nothing) = False Then
            J001450.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001450
            End If
        Else
            J001450.Text = String.Format("{0:###,###,###,##0}", CDec(J001450.Text))
        End If

        J001550.Text = StrConv(J001550.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001550.Text, Nothing) = False Then
            J001550.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001550 is the 230th field checked.
                WS_Focus = J001550
            End If
        Else
            J001550.Text = String.Format("{0:###,###,###,##0}", CDec(J001550.Text))
        End If

        ' Fields ending in 51, four fields, with no heading of their own.
        J001151.Text = StrConv(J001151.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001151.Text, Nothing) = False Then
            J001151.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001151 is the 231st field checked.
                WS_Focus = J001151
            End If
        Else
            ' Example: "10" stays "10".
            J001151.Text = String.Format("{0:###,###,###,##0}", CDec(J001151.Text))
        End If

        J001251.Text = StrConv(J001251.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001251.Text, Nothing) = False Then
            J001251.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001251
            End If
        Else
            J001251.Text = String.Format("{0:###,###,###,##0}", CDec(J001251.Text))
        End If

        J001451.Text = StrConv(J001451.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001451.Text, Nothing) = False Then
            J001451.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001451
            End If
        Else
            J001451.Text = String.Format("{0:###,###,###,##0}", CDec(J001451.Text))
        End If

        J001551.Text = StrConv(J001551.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001551.Text, Nothing) = False Then
            J001551.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001551 is the 234th field checked.
                WS_Focus = J001551
            End If
        Else
            J001551.Text = String.Format("{0:###,###,###,##0}", CDec(J001551.Text))
        End If

        ' Fields ending in 52, four fields, with no heading of their own.
        J001152.Text = StrConv(J001152.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001152.Text, Nothing) = False Then
            J001152.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001152 is the 235th field checked.
                WS_Focus = J001152
            End If
        Else
            ' Example: "５５５５５" narrows to "55555" and comes back as "55,555".
            J001152.Text = String.Format("{0:###,###,###,##0}", CDec(J001152.Text))
        End If

        J001252.Text = StrConv(J001252.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001252.Text, Nothing) = False Then
            J001252.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001252
            End If
        Else
            J001252.Text = String.Format("{0:###,###,###,##0}", CDec(J001252.Text))
        End If

        J001452.Text = StrConv(J001452.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001452.Text, Nothing) = False Then
            J001452.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001452
            End If
        Else
            J001452.Text = String.Format("{0:###,###,###,##0}", CDec(J001452.Text))
        End If

        J001552.Text = StrConv(J001552.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001552.Text, Nothing) = False Then
            J001552.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001552 is the 238th field checked.
                WS_Focus = J001552
            End If
        Else
            J001552.Text = String.Format("{0:###,###,###,##0}", CDec(J001552.Text))
        End If

        '・・・再リース料
        J001153.Text = StrConv(J001153.Text, VbStrConv.Narrow)
        ' Fields ending in 53, four fields. The groups from here to the end carry no further
        ' headings.
        If Decimal.TryParse(J001153.Text, Nothing) = False Then
            J001153.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001153 is the 239th field checked.
                WS_Focus = J001153
            End If
        Else
            ' Example: "72000" becomes "72,000".
            J001153.Text = String.Format("{0:###,###,###,##0}", CDec(J001153.Text))
        End If

        J001253.Text = StrConv(J001253.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001253.Text, Nothing) = False Then
            J001253.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001253
            End If
        Else
            J001253.Text = String.Format("{0:###,###,###,##0}", CDec(J001253.Text))
        End If

        J001453.Text = StrConv(J001453.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001453.Text, Nothing) = False Then
            J001453.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001453
            End If
        Else
            J001453.Text = String.Format("{0:###,###,###,##0}", CDec(J001453.Text))
        End If

        J001553.Text = StrConv(J001553.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001553.Text, Nothing) = False Then
            J001553.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001553 is the 242nd field checked.
                WS_Focus = J001553
            End If
        Else
            J001553.Text = String.Format("{0:###,###,###,##0}", CDec(J001553.Text))
        End If

        ' Fields ending in 54, four fields.
        J001154.Text = StrConv(J001154.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001154.Text, Nothing) = False Then
            J001154.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001154 is the 243rd field checked.
                WS_Focus = J001154
            End If
        Else
            ' Example: "0.1" passes and is written back as "0".
            J001154.Text = String.Format("{0:###,###,###,##0}", CDec(J001154.Text))
        End If

        J001254.Text = StrConv(J001254.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001254.Text, Nothing) = False Then
            J001254.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001254
            End If
        Else
            J001254.Text = String.Format("{0:###,###,###,##0}", CDec(J001254.Text))
        End If

        J001454.Text = StrConv(J001454.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001454.Text, Nothing) = False Then
            J001454.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001454
            End If
        Else
            J001454.Text = String.Format("{0:###,###,###,##0}", CDec(J001454.Text))
        End If

        J001554.Text = StrConv(J001554.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001554.Text, Nothing) = False Then
            J001554.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001554 is the 246th field checked.
                WS_Focus = J001554
            End If
        Else
            J001554.Text = String.Format("{0:###,###,###,##0}", CDec(J001554.Text))
        End If

        ' Fields ending in 55, four fields.
        J001155.Text = StrConv(J001155.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001155.Text, Nothing) = False Then
            J001155.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001155 is the 247th field checked.
                WS_Focus = J001155
            End If
        Else
            ' Example: "1100000" becomes "1,100,000".
            J001155.Text = String.Format("{0:###,###,###,##0}", CDec(J001155.Text))
        End If

        J001255.Text = StrConv(J001255.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001255.Text, Nothing) = False Then
            J001255.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001255
            End If
        Else
            J001255.Text = String.Format("{0:###,###,###,##0}", CDec(J001255.Text))
        End If

        J001455.Text = StrConv(J001455.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001455.Text, Nothing) = False Then
            J001455.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001455
            End If
        Else
            J001455.Text = String.Format("{0:###,###,###,##0}", CDec(J001455.Text))
        End If

        J001555.Text = StrConv(J001555.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001555.Text, Nothing) = False Then
            J001555.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001555 is the 250th field checked.
                WS_Focus = J001555
            End If
        Else
            J001555.Text = String.Format("{0:###,###,###,##0}", CDec(J001555.Text))
        End If

        ' Fields ending in 56, four fields.
        J001156.Text = StrConv(J001156.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001156.Text, Nothing) = False Then
            J001156.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001156 is the 251st field checked.
                WS_Focus = J001156
            End If
        Else
            ' Example: "-９００" narrows to "-900" and stays "-900".
            J001156.Text = String.Format("{0:###,###,###,##0}", CDec(J001156.Text))
        End If

        J001256.Text = StrConv(J001256.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001256.Text, Nothing) = False Then
            J001256.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001256
            End If
        Else
            J001256.Text = String.Format("{0:###,###,###,##0}", CDec(J001256.Text))
        End If

        J001456.Text = StrConv(J001456.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001456.Text, Nothing) = False Then
            J001456.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001456
            End If
        Else
            J001456.Text = String.Format("{0:###,###,###,##0}", CDec(J001456.Text))
        End If

        J001556.Text = StrConv(J001556.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001556.Text, Nothing) = False Then
            J001556.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001556 is the 254th field checked.
                WS_Focus = J001556
            End If
        Else
            J001556.Text = String.Format("{0:###,###,###,##0}", CDec(J001556.Text))
        End If

        ' Fields ending in 57, four fields.
        J001157.Text = StrConv(J001157.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001157.Text, Nothing) = False Then
            J001157.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001157 is the 255th field checked.
                WS_Focus = J001157
            End If
        Else
            ' Example: "23456.8" passes and becomes "23,457".
            J001157.Text = String.Format("{0:###,###,###,##0}", CDec(J001157.Text))
        End If

        J001257.Text = StrConv(J001257.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001257.Text, Nothing) = False Then
            J001257.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001257
            End If
        Else
            J001257.Text = String.Format("{0:###,###,###,##0}", CDec(J001257.Text))
        End If

        J001457.Text = StrConv(J001457.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001457.Text, Nothing) = False Then
            J001457.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001457
            End If
        Else
            J001457.Text = String.Format("{0:###,###,###,##0}", CDec(J001457.Text))
        End If

        J001557.Text = StrConv(J001557.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001557.Text, Nothing) = False Then
            J001557.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001557 is the 258th field checked.
                WS_Focus = J001557
            End If
        Else
            J001557.Text = String.Format("{0:###,###,###,##0}", CDec(J001557.Text))
        End If

        ' Fields ending in 58, four fields.
        J001158.Text = StrConv(J001158.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001158.Text, Nothing) = False Then
            J001158.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001158 is the 259th field checked.
                WS_Focus = J001158
            End If
        Else
            ' Example: "8000" becomes "8,000".
            J001158.Text = String.Format("{0:###,###,###,##0}", CDec(J001158.Text))
        End If

        J001258.Text = StrConv(J001258.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001258.Text, Nothing) = False Then
            J001258.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001258
            End If
        Else
            J001258.Text = String.Format("{0:###,###,###,##0}", CDec(J001258.Text))
        End If

        J001458.Text = StrConv(J001458.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001458.Text, Nothing) = False Then
            J001458.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001458
            End If
        Else
            J001458.Text = String.Format("{0:###,###,###,##0}", CDec(J001458.Text))
        End If

        J001558.Text = StrConv(J001558.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001558.Text, Nothing) = False Then
            J001558.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001558 is the 262nd field checked.
                WS_Focus = J001558
            End If
        Else
            J001558.Text = String.Format("{0:###,###,###,##0}", CDec(J001558.Text))
        End If

        ' Fields ending in 59, four fields.
        J001159.Text = StrConv(J001159.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001159.Text, Nothing) = False Then
            J001159.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001159 is the 263rd field checked.
                WS_Focus = J001159
            End If
        Else
            ' Example: "１２３" narrows to "123" and stays "123".
            J001159.Text = String.Format("{0:###,###,###,##0}", CDec(J001159.Text))
        End If

        J001259.Text = StrConv(J001259.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001259.Text, Nothing) = False Then
            J001259.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001259
            End If
        Else
            J001259.Text = String.Format("{0:###,###,###,##0}", CDec(J001259.Text))
        End If

        J001459.Text = StrConv(J001459.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001459.Text, Nothing) = False Then
            J001459.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                WS_Focus = J001459
            End If
        Else
            J001459.Text = String.Format("{0:###,###,###,##0}", CDec(J001459.Text))
        End If

        J001559.Text = StrConv(J001559.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001559.Text, Nothing) = False Then
            J001559.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001559 is the 266th field checked.
                WS_Focus = J001559
            End If
        Else
            J001559.Text = String.Format("{0:###,###,###,##0}", CDec(J001559.Text))
        End If

        ' Fields ending in 60, four fields. J001560 is the last field checked, so it receives
        ' focus only when it is the sole failure on the page.
        J001160.Text = StrConv(J001160.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001160.Text, Nothing) = False Then
            J001160.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001160 is the 267th field checked; it takes focus only when all 266 fields
                ' before it passed.
                WS_Focus = J001160
            End If
        Else
            ' Example: "650000" becomes "650,000".
            J001160.Text = String.Format("{0:###,###,###,##0}", CDec(J001160.Text))
        End If

        J001260.Text = StrConv(J001260.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001260.Text, Nothing) = False Then
            J001260.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001260 is the 268th field checked.
                WS_Focus = J001260
            End If
        Else
            J001260.Text = String.Format("{0:###,###,###,##0}", CDec(J001260.Text))
        End If

        J001460.Text = StrConv(J001460.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001460.Text, Nothing) = False Then
            J001460.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001460 is the 269th field checked.
                WS_Focus = J001460
            End If
        Else
            J001460.Text = String.Format("{0:###,###,###,##0}", CDec(J001460.Text))
        End If

        J001560.Text = StrConv(J001560.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001560.Text, Nothing) = False Then
            ' Example: if this box holds "abc" and every other box is valid, this box becomes "0".
            ' The other 269 boxes are all in grouped form, and the method ends by returning False
            ' with focus here.
            J001560.Text = 0
            If Chk_Flg = False Then
                Chk_Flg = True
                ' J001560 is the 270th and last field checked, so by this point every box in the
                ' grid has already been rewritten.
                WS_Focus = J001560
            End If
        Else
            ' Example: "9999.99" passes and is written back as "10,000". This is the last rewrite
            ' before the failure flag is examined.
            J001560.Text = String.Format("{0:###,###,###,##0}", CDec(J001560.Text))
        End If


        ' The warning is raised only after all fields have been rewritten, so the user sees every
        ' bad entry already replaced by "0", not just the first one.
        If Chk_Flg = True Then
            ' The message names no field; moving focus below is the only pointer to which entry
            ' failed.
            JMsgBox("データチェック", _
                                 "入力内容を確認して下さい。")
            ' WS_Focus is assigned in the same branch that first sets Chk_Flg, so it is never
            ' Nothing when this line is reached.
            WS_Focus.Focus()
            ' Fields already rewritten during the pass keep their new text; nothing is restored
            ' when the check fails.
            Gamen_Check = False
            ' Leaves before the True assignment below, so the function returns False.
            Exit Function
        End If

        ' Reached only when no field failed. Every field now holds digits with group separators
        ' and no fraction.
        Gamen_Check = True

    End Function


End Class
