' Normalises and validates a fixed set of amount text boxes on the page before their values are
' used. Each box goes through the same steps in turn. Its text is narrowed from full-width to
' half-width and tested with Decimal.TryParse, then either rewritten as a grouped whole number or
' replaced with 0. Two locals are shared by all the blocks and decide the outcome: a flag and a
' reference to the first failing box. After the last box, a failure shows a message, moves focus
' to that first failing box and returns False. Otherwise the function returns True with every box
' holding formatted text.
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Partial Public Class J06002画
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Validates and normalises every amount field on the screen. It returns True only when all of
    ''' them hold numbers. Every field is processed even after an error is found, so all bad entries
    ''' are reset to zero in the same pass, not just the first one.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        ' Assigning to the function name sets the default result, so any path that leaves early
        ' without assigning reports failure.
        Gamen_Check = False

        ' Set on the first invalid field and never cleared, so one bad entry anywhere makes the
        ' whole check fail.
        Dim errflg As Boolean = False
        ' Stays Nothing until the first invalid field is found. It is only dereferenced when
        ' errflg is True, and both are always set together.
        Dim errTarget As TextBox = Nothing

        ' Wide (full-width) characters are converted to narrow ones before the numeric test, so
        ' digits typed in full-width form can pass Decimal.TryParse and Decimal.Parse. The converted text
        ' is written back to the box even when it turns out to be invalid.
        J0011.Text = StrConv(J0011.Text, VbStrConv.Narrow)
        ' An empty box fails this test. A blank field is therefore treated as an error and reset
        ' to zero, the same as text that is not a number.
        If Not Decimal.TryParse(J0011.Text, Nothing) Then
            ' The Integer 0 is converted implicitly to the string "0", which relies on Option
            ' Strict being off. The box then shows "0" instead of the rejected text.
            J0011.Text = 0
            ' Only the first invalid field in this sequence is recorded. Later invalid fields are
            ' still reset, but they do not replace the focus target. The order of the blocks below
            ' therefore decides which field gets focus.
            If errflg = False Then
                errflg = True
                ' The stored value is the TextBox object itself, not its text. The later Focus
                ' call therefore reaches this box even though its Text has just been replaced by
                ' 0.
                errTarget = J0011
            End If
        Else
            ' Decimal.Parse with no style argument accepts group separators. A value already shown
            ' as "1,234,567" therefore parses again on the next check and comes out unchanged. The
            ' custom format has no decimal places, so fractions are rounded away in what is
            ' displayed. For example, 1234567 becomes "1,234,567", and -1234 becomes "-1,234". The
            ' final 0 placeholder makes zero show as "0" rather than an empty string. Values
            ' longer than the pattern still show all their digits, because extra integer digits
            ' are never truncated.
            J0011.Text = String.Format("{0:###,###,###,##0}", CDec(J0011.Text))
        End If
        ' Full-width digits such as １２０００ become 12000 here and then pass the test. Full-width
        ' letters narrow to ordinary letters and still fail, so narrowing widens only what the
        ' test accepts, not what it means.
        J0015.Text = StrConv(J0015.Text, VbStrConv.Narrow)
        ' The two-argument TryParse uses the current culture with the default number style. That
        ' style allows surrounding spaces, a leading or trailing sign, one decimal point and group
        ' separators. The parsed value goes into Nothing and is discarded, so this line is only a
        ' yes or no test, and the actual conversion happens again on the format line.
        If Not Decimal.TryParse(J0015.Text, Nothing) Then
            ' Nothing in this routine keeps a copy of the rejected text once this line runs. The
            ' user sees 0 and has to enter the amount again rather than correct what was typed.
            J0015.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J0015
            End If
        Else
            ' A value beyond the Decimal range, such as a run of twenty-nine 9s, fails TryParse
            ' and lands in the reset branch instead. CDec therefore only ever sees text that the
            ' test has just accepted, and it cannot overflow here.
            J0015.Text = String.Format("{0:###,###,###,##0}", CDec(J0015.Text))
        End If
        J0022.Text = StrConv(J0022.Text, VbStrConv.Narrow)
        ' Each block judges its own box only. No block compares or adds values across boxes, so a
        ' total that disagrees with its parts is not caught by this routine.
        If Not Decimal.TryParse(J0022.Text, Nothing) Then
            J0022.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J0022
            End If
        Else
            ' The comma in the pattern is a placeholder for the current culture's group separator.
            ' The character shown between groups follows the culture the request runs under, and
            ' is not fixed as a comma.
            J0022.Text = String.Format("{0:###,###,###,##0}", CDec(J0022.Text))
        End If
        ' The same narrow, test, reset and format steps repeat for each field. A new field needs
        ' its own block in the position that matches the focus priority it should have.
        J1212.Text = StrConv(J1212.Text, VbStrConv.Narrow)
        ' Group separators are not checked for position. For example, "12,34" is accepted as 1234
        ' and then rewritten as "1,234", so a misplaced comma is silently corrected rather than
        ' rejected.
        If Not Decimal.TryParse(J1212.Text, Nothing) Then
            J1212.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J1212
            End If
        Else
            J1212.Text = String.Format("{0:###,###,###,##0}", CDec(J1212.Text))
        End If
        J1217.Text = StrConv(J1217.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J1217.Text, Nothing) Then
            J1217.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J1217
            End If
        Else
            ' With "." as the decimal mark, "1.7" passes the test and is stored here as "2".
            ' Fractional input is accepted and rounded to a whole number, not rejected.
            J1217.Text = String.Format("{0:###,###,###,##0}", CDec(J1217.Text))
        End If
        J1218.Text = StrConv(J1218.Text, VbStrConv.Narrow)
        ' A box holding only spaces fails as well. Spaces are allowed only around digits, so with
        ' nothing else to parse the text is treated like an empty box.
        If Not Decimal.TryParse(J1218.Text, Nothing) Then
            J1218.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J1218
            End If
        Else
            ' Surrounding spaces pass the test and vanish in the reformat, so " 12 " is written
            ' back as "12".
            J1218.Text = String.Format("{0:###,###,###,##0}", CDec(J1218.Text))
        End If
        ' From here the boxes run in triples, J2042nn, J2047nn and J2048nn, with nn going from 01
        ' to 09. Focus priority moves across each triple before the next number: J204201, J204701,
        ' J204801, then J204202, and so on.
        J204201.Text = StrConv(J204201.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204201.Text, Nothing) Then
            J204201.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J204201
            End If
        Else
            J204201.Text = String.Format("{0:###,###,###,##0}", CDec(J204201.Text))
        End If
        J204701.Text = StrConv(J204701.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204701.Text, Nothing) Then
            J204701.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J204701
            End If
        Else
            J204701.Text = String.Format("{0:###,###,###,##0}", CDec(J204701.Text))
        End If
        J204801.Text = StrConv(J204801.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204801.Text, Nothing) Then
            J204801.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J204801
            End If
        Else
            J204801.Text = String.Format("{0:###,###,###,##0}", CDec(J204801.Text))
        End If
        J204202.Text = StrConv(J204202.Text, VbStrConv.Narrow)
        ' A leading minus passes, and the format keeps the sign, so "-500" is written back as
        ' "-500". Nothing in this routine rejects amounts below zero.
        If Not Decimal.TryParse(J204202.Text, Nothing) Then
            J204202.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J204202
            End If
        Else
            ' Leading zeros are dropped by the reformat, so "007" is stored as "7".
            J204202.Text = String.Format("{0:###,###,###,##0}", CDec(J204202.Text))
        End If
        J204702.Text = StrConv(J204702.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204702.Text, Nothing) Then
            J204702.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J204702
            End If
        Else
            J204702.Text = String.Format("{0:###,###,###,##0}", CDec(J204702.Text))
        End If
        J204802.Text = StrConv(J204802.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204802.Text, Nothing) Then
            J204802.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J204802
            End If
        Else
            J204802.Text = String.Format("{0:###,###,###,##0}", CDec(J204802.Text))
        End If
        J204203.Text = StrConv(J204203.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204203.Text, Nothing) Then
            J204203.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J204203
            End If
        Else
            ' A leading plus sign passes the test, and the format does not print it, so "+250" is
            ' written back as "250".
            J204203.Text = String.Format("{0:###,###,###,##0}", CDec(J204203.Text))
        End If
        J204703.Text = StrConv(J204703.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204703.Text, Nothing) Then
            J204703.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J204703
            End If
        Else
            J204703.Text = String.Format("{0:###,###,###,##0}", CDec(J204703.Text))
        End If
        J204803.Text = StrConv(J204803.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204803.Text, Nothing) Then
            J204803.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J204803
            End If
        Else
            J204803.Text = String.Format("{0:###,###,###,##0}", CDec(J204803.Text))
        End If
        J204204.Text = StrConv(J204204.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204204.Text, Nothing) Then
            J204204.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J204204
            End If
        Else
            J204204.Text = String.Format("{0:###,###,###,##0}", CDec(J204204.Text))
        End If
        J204704.Text = StrConv(J204704.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204704.Text, Nothing) Then
            J204704.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J204704
            End If
        Else
            J204704.Text = String.Format("{0:###,###,###,##0}", CDec(J204704.Text))
        End If
        J204804.Text = StrConv(J204804.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204804.Text, Nothing) Then
            J204804.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J204804
            End If
        Else
            J204804.Text = String.Format("{0:###,###,###,##0}", CDec(J204804.Text))
        End If
        ' An exponent such as "1E5" fails, because the default style used by this TryParse
        ' overload has no exponent flag. The box is reset to 0 even though the text describes a
        ' number.
        J204205.Text = StrConv(J204205.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204205.Text, Nothing) Then
            J204205.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J204205
            End If
        Else
            J204205.Text = String.Format("{0:###,###,###,##0}", CDec(J204205.Text))
        End If
        J204705.Text = StrConv(J204705.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204705.Text, Nothing) Then
            J204705.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J204705
            End If
        Else
            J204705.Text = String.Format("{0:###,###,###,##0}", CDec(J204705.Text))
        End If
        J204805.Text = StrConv(J204805.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204805.Text, Nothing) Then
            J204805.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J204805
            End If
        Else
            J204805.Text = String.Format("{0:###,###,###,##0}", CDec(J204805.Text))
        End If
        ' Parentheses for negatives, as in "(300)", are not part of that style either, so such an
        ' entry fails and is reset the same way.
        J204206.Text = StrConv(J204206.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204206.Text, Nothing) Then
            J204206.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J204206
            End If
        Else
            J204206.Text = String.Format("{0:###,###,###,##0}", CDec(J204206.Text))
        End If
        J204706.Text = StrConv(J204706.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204706.Text, Nothing) Then
            J204706.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J204706
            End If
        Else
            J204706.Text = String.Format("{0:###,###,###,##0}", CDec(J204706.Text))
        End If
        J204806.Text = StrConv(J204806.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204806.Text, Nothing) Then
            J204806.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J204806
            End If
        Else
            J204806.Text = String.Format("{0:###,###,###,##0}", CDec(J204806.Text))
        End If
        ' A positive amount below one half, such as 0.3 with "." as the decimal mark, passes and
        ' is stored as "0". The box then shows the same text a rejected entry gets, although the
        ' call does not count it as an error.
        J204207.Text = StrConv(J204207.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204207.Text, Nothing) Then
            J204207.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J204207
            End If
        Else
            J204207.Text = String.Format("{0:###,###,###,##0}", CDec(J204207.Text))
        End If
        J204707.Text = StrConv(J204707.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204707.Text, Nothing) Then
            J204707.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J204707
            End If
        Else
            J204707.Text = String.Format("{0:###,###,###,##0}", CDec(J204707.Text))
        End If
        J204807.Text = StrConv(J204807.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204807.Text, Nothing) Then
            J204807.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J204807
            End If
        Else
            J204807.Text = String.Format("{0:###,###,###,##0}", CDec(J204807.Text))
        End If
        ' Group separators typed in full width, as in １，０００, narrow to ordinary commas before the
        ' test. Under a culture that groups with commas, the text passes as 1000 and is shown as
        ' "1,000".
        J204208.Text = StrConv(J204208.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204208.Text, Nothing) Then
            J204208.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J204208
            End If
        Else
            J204208.Text = String.Format("{0:###,###,###,##0}", CDec(J204208.Text))
        End If
        J204708.Text = StrConv(J204708.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204708.Text, Nothing) Then
            J204708.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J204708
            End If
        Else
            J204708.Text = String.Format("{0:###,###,###,##0}", CDec(J204708.Text))
        End If
        J204808.Text = StrConv(J204808.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204808.Text, Nothing) Then
            J204808.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J204808
            End If
        Else
            J204808.Text = String.Format("{0:###,###,###,##0}", CDec(J204808.Text))
        End If
        ' J204209, J204709 and J204809 close the J204 group. A failure in any of them becomes the
        ' focus target only when no box before it in this routine failed.
        J204209.Text = StrConv(J204209.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204209.Text, Nothing) Then
            J204209.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J204209
            End If
        Else
            J204209.Text = String.Format("{0:###,###,###,##0}", CDec(J204209.Text))
        End If
        J204709.Text = StrConv(J204709.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204709.Text, Nothing) Then
            J204709.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J204709
            End If
        Else
            J204709.Text = String.Format("{0:###,###,###,##0}", CDec(J204709.Text))
        End If
        J204809.Text = StrConv(J204809.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J204809.Text, Nothing) Then
            J204809.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J204809
            End If
        Else
            J204809.Text = String.Format("{0:###,###,###,##0}", CDec(J204809.Text))
        End If
        ' This group follows the J2042, J2047 and J2048 blocks. Its fields can only receive focus
        ' when every field checked above is valid.
        J2212.Text = StrConv(J2212.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J2212.Text, Nothing) Then
            J2212.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J2212
            End If
        Else
            J2212.Text = String.Format("{0:###,###,###,##0}", CDec(J2212.Text))
        End If
        J2217.Text = StrConv(J2217.Text, VbStrConv.Narrow)
        ' Spaces inside the number are not allowed, so "1 000" fails and is reset, while "1,000"
        ' in a comma-grouping culture passes.
        If Not Decimal.TryParse(J2217.Text, Nothing) Then
            J2217.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J2217
            End If
        Else
            J2217.Text = String.Format("{0:###,###,###,##0}", CDec(J2217.Text))
        End If
        J2218.Text = StrConv(J2218.Text, VbStrConv.Narrow)
        ' A currency symbol is outside the default style, so "$500" fails here even though it
        ' clearly names an amount.
        If Not Decimal.TryParse(J2218.Text, Nothing) Then
            J2218.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J2218
            End If
        Else
            J2218.Text = String.Format("{0:###,###,###,##0}", CDec(J2218.Text))
        End If
        ' The J3042, J3047 and J3048 blocks rank below all the J1, J2 and J204 fields for focus.
        J304201.Text = StrConv(J304201.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J304201.Text, Nothing) Then
            J304201.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J304201
            End If
        Else
            J304201.Text = String.Format("{0:###,###,###,##0}", CDec(J304201.Text))
        End If
        J304701.Text = StrConv(J304701.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J304701.Text, Nothing) Then
            J304701.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J304701
            End If
        Else
            J304701.Text = String.Format("{0:###,###,###,##0}", CDec(J304701.Text))
        End If
        J304801.Text = StrConv(J304801.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J304801.Text, Nothing) Then
            J304801.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J304801
            End If
        Else
            J304801.Text = String.Format("{0:###,###,###,##0}", CDec(J304801.Text))
        End If
        J304202.Text = StrConv(J304202.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J304202.Text, Nothing) Then
            J304202.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J304202
            End If
        Else
            J304202.Text = String.Format("{0:###,###,###,##0}", CDec(J304202.Text))
        End If
        J304702.Text = StrConv(J304702.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J304702.Text, Nothing) Then
            J304702.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J304702
            End If
        Else
            J304702.Text = String.Format("{0:###,###,###,##0}", CDec(J304702.Text))
        End If
        J304802.Text = StrConv(J304802.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J304802.Text, Nothing) Then
            J304802.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J304802
            End If
        Else
            J304802.Text = String.Format("{0:###,###,###,##0}", CDec(J304802.Text))
        End If
        J304203.Text = StrConv(J304203.Text, VbStrConv.Narrow)
        ' More than one decimal mark, as in "1.2.3", fails the test, so such an entry is reset
        ' rather than partly read.
        If Not Decimal.TryParse(J304203.Text, Nothing) Then
            J304203.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J304203
            End If
        Else
            J304203.Text = String.Format("{0:###,###,###,##0}", CDec(J304203.Text))
        End If
        J304703.Text = StrConv(J304703.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J304703.Text, Nothing) Then
            J304703.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J304703
            End If
        Else
            J304703.Text = String.Format("{0:###,###,###,##0}", CDec(J304703.Text))
        End If
        J304803.Text = StrConv(J304803.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J304803.Text, Nothing) Then
            J304803.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J304803
            End If
        Else
            J304803.Text = String.Format("{0:###,###,###,##0}", CDec(J304803.Text))
        End If
        J304204.Text = StrConv(J304204.Text, VbStrConv.Narrow)
        ' A percent sign is not accepted either, so "50%" is reset to 0 and is not taken as a
        ' fraction.
        If Not Decimal.TryParse(J304204.Text, Nothing) Then
            J304204.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J304204
            End If
        Else
            J304204.Text = String.Format("{0:###,###,###,##0}", CDec(J304204.Text))
        End If
        J304704.Text = StrConv(J304704.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J304704.Text, Nothing) Then
            J304704.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J304704
            End If
        Else
            J304704.Text = String.Format("{0:###,###,###,##0}", CDec(J304704.Text))
        End If
        J304804.Text = StrConv(J304804.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J304804.Text, Nothing) Then
            J304804.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J304804
            End If
        Else
            J304804.Text = String.Format("{0:###,###,###,##0}", CDec(J304804.Text))
        End If
        J304205.Text = StrConv(J304205.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J304205.Text, Nothing) Then
            J304205.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J304205
            End If
        Else
            J304205.Text = String.Format("{0:###,###,###,##0}", CDec(J304205.Text))
        End If
        J304705.Text = StrConv(J304705.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J304705.Text, Nothing) Then
            J304705.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J304705
            End If
        Else
            J304705.Text = String.Format("{0:###,###,###,##0}", CDec(J304705.Text))
        End If
        J304805.Text = StrConv(J304805.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J304805.Text, Nothing) Then
            J304805.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J304805
            End If
        Else
            J304805.Text = String.Format("{0:###,###,###,##0}", CDec(J304805.Text))
        End If
        J304206.Text = StrConv(J304206.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J304206.Text, Nothing) Then
            J304206.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J304206
            End If
        Else
            J304206.Text = String.Format("{0:###,###,###,##0}", CDec(J304206.Text))
        End If
        J304706.Text = StrConv(J304706.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J304706.Text, Nothing) Then
            J304706.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J304706
            End If
        Else
            J304706.Text = String.Format("{0:###,###,###,##0}", CDec(J304706.Text))
        End If
        J304806.Text = StrConv(J304806.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J304806.Text, Nothing) Then
            J304806.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J304806
            End If
        Else
            J304806.Text = String.Format("{0:###,###,###,##0}", CDec(J304806.Text))
        End If
        J304207.Text = StrConv(J304207.Text, VbStrConv.Narrow)
        ' A lone sign or a lone decimal mark, such as "-" or ".", contains no digits and fails, so
        ' the box is reset to 0.
        If Not Decimal.TryParse(J304207.Text, Nothing) Then
            J304207.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J304207
            End If
        Else
            J304207.Text = String.Format("{0:###,###,###,##0}", CDec(J304207.Text))
        End If
        J304707.Text = StrConv(J304707.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J304707.Text, Nothing) Then
            J304707.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J304707
            End If
        Else
            J304707.Text = String.Format("{0:###,###,###,##0}", CDec(J304707.Text))
        End If
        J304807.Text = StrConv(J304807.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J304807.Text, Nothing) Then
            J304807.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J304807
            End If
        Else
            J304807.Text = String.Format("{0:###,###,###,##0}", CDec(J304807.Text))
        End If
        J304208.Text = StrConv(J304208.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J304208.Text, Nothing) Then
            J304208.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J304208
            End If
        Else
            J304208.Text = String.Format("{0:###,###,###,##0}", CDec(J304208.Text))
        End If
        J304708.Text = StrConv(J304708.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J304708.Text, Nothing) Then
            J304708.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J304708
            End If
        Else
            J304708.Text = String.Format("{0:###,###,###,##0}", CDec(J304708.Text))
        End If
        J304808.Text = StrConv(J304808.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J304808.Text, Nothing) Then
            J304808.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J304808
            End If
        Else
            J304808.Text = String.Format("{0:###,###,###,##0}", CDec(J304808.Text))
        End If
        J304209.Text = StrConv(J304209.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J304209.Text, Nothing) Then
            J304209.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J304209
            End If
        Else
            J304209.Text = String.Format("{0:###,###,###,##0}", CDec(J304209.Text))
        End If
        J304709.Text = StrConv(J304709.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J304709.Text, Nothing) Then
            J304709.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J304709
            End If
        Else
            J304709.Text = String.Format("{0:###,###,###,##0}", CDec(J304709.Text))
        End If
        J304809.Text = StrConv(J304809.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J304809.Text, Nothing) Then
            J304809.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J304809
            End If
        Else
            J304809.Text = String.Format("{0:###,###,###,##0}", CDec(J304809.Text))
        End If
        ' These fields are checked after all the J304 blocks.
        J3212.Text = StrConv(J3212.Text, VbStrConv.Narrow)
        ' TryParse and CDec both read the text under the current culture. A string accepted by the
        ' test is therefore read the same way by the conversion on the format line, with the same
        ' separator and decimal mark.
        If Not Decimal.TryParse(J3212.Text, Nothing) Then
            J3212.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J3212
            End If
        Else
            J3212.Text = String.Format("{0:###,###,###,##0}", CDec(J3212.Text))
        End If
        J3217.Text = StrConv(J3217.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J3217.Text, Nothing) Then
            J3217.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J3217
            End If
        Else
            J3217.Text = String.Format("{0:###,###,###,##0}", CDec(J3217.Text))
        End If
        J3218.Text = StrConv(J3218.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J3218.Text, Nothing) Then
            J3218.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J3218
            End If
        Else
            J3218.Text = String.Format("{0:###,###,###,##0}", CDec(J3218.Text))
        End If
        J4212.Text = StrConv(J4212.Text, VbStrConv.Narrow)
        ' A box that was replaced by 0 holds valid text. If the page is submitted again without
        ' retyping, that box passes and the check can succeed with 0 in place of the rejected
        ' amount.
        If Not Decimal.TryParse(J4212.Text, Nothing) Then
            J4212.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J4212
            End If
        Else
            J4212.Text = String.Format("{0:###,###,###,##0}", CDec(J4212.Text))
        End If
        J4217.Text = StrConv(J4217.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4217.Text, Nothing) Then
            J4217.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J4217
            End If
        Else
            J4217.Text = String.Format("{0:###,###,###,##0}", CDec(J4217.Text))
        End If
        J4218.Text = StrConv(J4218.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4218.Text, Nothing) Then
            J4218.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J4218
            End If
        Else
            J4218.Text = String.Format("{0:###,###,###,##0}", CDec(J4218.Text))
        End If
        ' J2191 and J3191 are checked last, after the J4 fields. Either of them receives focus
        ' only when every field above is valid, whatever their names suggest about grouping.
        J2191.Text = StrConv(J2191.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J2191.Text, Nothing) Then
            J2191.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J2191
            End If
        Else
            J2191.Text = String.Format("{0:###,###,###,##0}", CDec(J2191.Text))
        End If
        ' This is the last block, so J3191 becomes the focus target only when it is the only
        ' invalid box in the whole routine.
        J3191.Text = StrConv(J3191.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J3191.Text, Nothing) Then
            J3191.Text = 0
            If errflg = False Then
                errflg = True
                errTarget = J3191
            End If
        Else
            ' Any change to the format pattern must keep output that TryParse accepts, because the
            ' next call feeds this same text back into the test. Adding a currency symbol, for
            ' example, would make every formatted box fail on the following check.
            J3191.Text = String.Format("{0:###,###,###,##0}", CDec(J3191.Text))
        End If

        ' This is reached only after every field has been normalised. Even when the check fails,
        ' the page shows each valid field reformatted and each invalid one as "0".
        If errflg Then
            '未入力ならエラーメッセージを表示し、処理終了
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Focus goes to the first invalid field in block order, not to the last one changed.
            ' errTarget cannot be Nothing here, because it is assigned in the same step that sets
            ' errflg.
            errTarget.Focus()
            ' Returns without reaching the success assignment below. Callers see False and should
            ' not save.
            Return False
        End If

        ' Reached only when every field passed IsNumeric. At this point each box holds a grouped
        ' integer string, so code that reads these values afterwards must accept separators.
        Gamen_Check = True
    End Function
End Class
