' Checks and normalizes the amount grid of a web form page before its values are used. Gamen_Check
' runs the same three steps on each of 126 text boxes in a fixed group order, J1, J6, J2, J7, J3,
' J5, J4. First it narrows full-width characters, then it tests the text as a decimal, then it
' either rewrites the box as a rounded, comma-grouped whole number or replaces it with 0. Two
' locals carry state across all the blocks: an error flag and the first failing box. At the end
' these drive the single message and the focus move. The method reads and writes each box's Text
' directly and returns True only when none failed.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports Microsoft.Reporting.WebForms
Imports System.Web.UI.WebControls
Imports System.Drawing.Color
Imports System.Drawing.Printing


Partial Public Class TALRORA13画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Normalizes and validates every amount text box on the page in one pass. Returns True only
    ''' when all 126 boxes hold a number. It rewrites the boxes whether it passes or fails:
    ''' full-width input becomes half-width, valid numbers are rounded to whole values with group
    ''' separators, and anything else becomes 0. Every block runs even after an error, so one call
    ''' fixes up the whole grid. The caller should treat False as "do not save". By then the message
    ''' has been shown and focus moved, so the caller has nothing more to report.
    ''' </summary>
    Private Function Gamen_Check() As Boolean

        'エラーフラグ
        Dim _errFlg As Boolean = False

        ' Stays Nothing until the first bad field is found. Later failures never overwrite it, so
        ' focus goes to the earliest failing box in the order the blocks run, not the last one
        ' checked.
        Dim _focusCont As TextBox = Nothing

        ' J1 fields run first, in the order 011, 012, 013, 021 … 073, and that order decides which
        ' bad box gets focus. The narrow conversion must come before the parse below, because
        ' decimal.Parse reads only ASCII digits. Full-width input such as "１２３" becomes "123"
        ' here. The converted text is written back into the box, so the user sees the half-width
        ' form.
        J1011.Text = StrConv(J1011.Text, VbStrConv.Narrow)
        ' An empty box fails this test. A blank field is therefore treated as an error and set to
        ' 0, not left empty.
        If Not Decimal.TryParse(J1011.Text, Nothing) Then
            ' Assigning the Integer 0 stores the text "0". That is already what the format below
            ' gives for zero, so a zeroed box needs no further formatting. Whatever the user typed
            ' in this box is lost.
            J1011.Text = 0
            ' Only the first failing field records focus. This guard keeps every later failing
            ' block from moving it, but those blocks still zero their own boxes.
            If _errFlg = False Then
                ' On the very first block the flag is always still False, so a failing J1011
                ' always enters this branch.
                _errFlg = True
                ' J1011 is box 1 of 126 in focus order, so when it fails it keeps focus no matter
                ' how many later boxes also fail.
                _focusCont = J1011
            End If
        Else
            ' The comma between digit placeholders turns on digit grouping with the current
            ' culture's separator. The leading # count does not cap the length: 1234567890123
            ' still prints in full as "1,234,567,890,123". The format has no decimal point, so any
            ' fraction is rounded off. For example, "1234.6" is shown, and later saved, as
            ' "1,235". The final 0 makes zero print as "0" rather than an empty string.
            ' decimal.Parse accepts group separators by default, so text this line produced parses
            ' back to the same value. A second check of an unchanged page therefore leaves every
            ' box as it was.
            J1011.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J1011.Text))
        End If

        ' Same convert, check, format steps as J1011. Any change to that rule has to be repeated
        ' in all 126 blocks, keeping the conversion ahead of both the check and the parse.
        J1012.Text = StrConv(J1012.Text, VbStrConv.Narrow)
        ' The Nothing passed as TryParse's output argument throws the parsed value away, and the
        ' Else branch parses the text a second time to get it. Both calls use the same default
        ' number style and the current culture, so the second parse cannot fail once this test has
        ' passed.
        If Not Decimal.TryParse(J1012.Text, Nothing) Then
            ' Exponent notation is outside the default style, so text such as "1e3" fails and
            ' becomes 0 instead of 1000.
            J1012.Text = 0
            ' Once any earlier block has failed, this test is False and the two lines below are
            ' skipped for this box.
            If _errFlg = False Then
                _errFlg = True
                ' J1012 is box 2 of 126 and claims focus only when J1011 passed.
                _focusCont = J1012
            End If
        Else
            ' String.Format and decimal.Parse both use the thread's current culture, so the
            ' separator written here is the one the parse accepts next time. Under a culture whose
            ' group separator is ".", this box would read "1.234.567".
            J1012.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J1012.Text))
        End If

        J1013.Text = StrConv(J1013.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J1013.Text, Nothing) Then
            ' A currency sign is not allowed by the default style, so "¥500" fails and is replaced
            ' by 0 rather than kept as 500.
            J1013.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J1013
            End If
        Else
            ' Leading zeros vanish in the rewrite, so "007" prints as "7".
            J1013.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J1013.Text))
        End If

        ' J1021 starts row 02 of the J1 group and is box 4 of 126 in focus order.
        J1021.Text = StrConv(J1021.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J1021.Text, Nothing) Then
            ' Parenthesized negatives such as "(500)" are not accepted by the default style and
            ' end up as 0.
            J1021.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J1021
            End If
        Else
            ' A leading sign is allowed, so "-1234" passes and prints as "-1,234". Nothing in this
            ' method rejects negative amounts.
            J1021.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J1021.Text))
        End If

        ' Text made only of spaces fails just like an empty box, so it is also set to 0.
        J1022.Text = StrConv(J1022.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J1022.Text, Nothing) Then
            J1022.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J1022
            End If
        Else
            ' Fractions round to the nearest whole number, with halves going away from zero: "0.5"
            ' prints as "1" and "0.4" as "0".
            J1022.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J1022.Text))
        End If

        ' J1023 ends row 02 of J1 and is box 6 of 126.
        J1023.Text = StrConv(J1023.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J1023.Text, Nothing) Then
            ' Text with two decimal points, such as "1.2.3", fails the parse and the box is
            ' zeroed.
            J1023.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J1023
            End If
        Else
            ' Group separators are accepted anywhere in the integer part, so under a
            ' comma-grouping culture "1,2,3" parses as 123 and is rewritten as "123".
            J1023.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J1023.Text))
        End If

        J1031.Text = StrConv(J1031.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J1031.Text, Nothing) Then
            ' Values beyond the decimal range make TryParse return False. A 30-digit entry is
            ' therefore replaced by 0, and no exception is raised.
            J1031.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J1031
            End If
        Else
            ' A trailing sign is also allowed: "12-" parses as -12 and prints as "-12".
            J1031.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J1031.Text))
        End If

        ' Full-width digits and a full-width comma narrow together, so "１２，３４５" reaches the parse
        ' as "12,345".
        J1032.Text = StrConv(J1032.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J1032.Text, Nothing) Then
            J1032.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J1032
            End If
        Else
            ' That narrowed "12,345" parses as 12345 and is written back unchanged as "12,345".
            J1032.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J1032.Text))
        End If

        J1033.Text = StrConv(J1033.Text, VbStrConv.Narrow)
        ' Letters fail outright: "12a" and "abc" both become 0, and the digits in "12a" are not
        ' kept.
        If Not Decimal.TryParse(J1033.Text, Nothing) Then
            J1033.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J1033
            End If
        Else
            ' A leading plus sign is accepted and then dropped, so "+7" prints as "7".
            J1033.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J1033.Text))
        End If

        ' The rows run 01, 02, 03, then 05, 06, 07 in every group. Keep that row order when adding
        ' a block so the focus ranking stays row by row.
        J1051.Text = StrConv(J1051.Text, VbStrConv.Narrow)
        ' J1051 is box 10 of 126 and the first box of row 05 in the J1 group.
        If Not Decimal.TryParse(J1051.Text, Nothing) Then
            ' Hex text such as "0x10" is not numeric to the default style, so it is replaced by 0.
            J1051.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J1051
            End If
        Else
            ' A value with no integer part, ".5", parses as 0.5, rounds up and prints as "1".
            J1051.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J1051.Text))
        End If

        ' A full-width minus narrows to "-", so "－５" becomes "-5" and passes.
        J1052.Text = StrConv(J1052.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J1052.Text, Nothing) Then
            J1052.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J1052
            End If
        Else
            ' Negative halves also round away from zero, so "-2.5" prints as "-3".
            J1052.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J1052.Text))
        End If

        ' Narrowing also turns a full-width period into ".", so "１．５" reaches the parse as "1.5".
        J1053.Text = StrConv(J1053.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J1053.Text, Nothing) Then
            J1053.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J1053
            End If
        Else
            ' A narrowed "1.5" rounds to 2 and the box reads "2". The fraction is gone from the
            ' box itself, not just from the display.
            J1053.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J1053.Text))
        End If

        ' J1061 opens row 06 of J1 and is box 13 of 126.
        J1061.Text = StrConv(J1061.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J1061.Text, Nothing) Then
            ' Two signs, as in "--5", fail the parse and the box becomes 0.
            J1061.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J1061
            End If
        Else
            ' A seven-digit value gains two separators: "1000000" prints as "1,000,000".
            J1061.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J1061.Text))
        End If

        ' Narrowing changes only character width. Kanji numerals are not ASCII digits, so "五"
        ' still fails the parse.
        J1062.Text = StrConv(J1062.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J1062.Text, Nothing) Then
            ' The user's text is overwritten before the message appears, so when the page returns
            ' the box shows 0 and the rejected "五" is gone.
            J1062.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J1062
            End If
        Else
            ' Text that already has separators, like "12,000", passes and is rewritten as the same
            ' "12,000".
            J1062.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J1062.Text))
        End If

        ' J1063 is box 15 of 126, and a failure here takes focus only when boxes 1 to 14 all
        ' passed.
        J1063.Text = StrConv(J1063.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J1063.Text, Nothing) Then
            ' A percent sign is outside the default style, so "50%" fails and becomes 0 rather
            ' than 50 or 0.5.
            J1063.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J1063
            End If
        Else
            ' A trailing decimal point is allowed: "5." parses as 5 and prints as "5".
            J1063.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J1063.Text))
        End If

        ' J1071 opens row 07, the last row of the J1 group, and is box 16 of 126.
        J1071.Text = StrConv(J1071.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J1071.Text, Nothing) Then
            ' A fraction written with a slash, such as "1/2", is not a number to the parser and is
            ' zeroed.
            J1071.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J1071
            End If
        Else
            ' Any fractional part is lost here: "99.99" becomes "100".
            J1071.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J1071.Text))
        End If

        ' If J1072 and J1073 both fail, J1072 gets focus because its block runs first.
        J1072.Text = StrConv(J1072.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J1072.Text, Nothing) Then
            J1072.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J1072
            End If
        Else
            ' Zero itself passes and prints as "0", which is the same text a failing box receives.
            ' A 0 on screen therefore does not show whether the entry was rejected.
            J1072.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J1072.Text))
        End If

        ' J1073 closes the J1 group as box 18 of 126, and the J6 blocks begin after it.
        J1073.Text = StrConv(J1073.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J1073.Text, Nothing) Then
            ' An inner space, as in "12 345", makes the parse fail under a culture whose group
            ' separator is a comma, and the box becomes 0.
            J1073.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J1073
            End If
        Else
            ' Once this line runs, every J1 box holds either a grouped whole number or "0".
            J1073.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J1073.Text))
        End If

        ' J6 fields run second, right after J1. A bad J6 box therefore takes focus ahead of any
        ' bad J2, J7, J3, J5 or J4 box. With J6011 and J2011 both invalid, focus lands on J6011
        ' even though J2011 sorts first by name.
        J6011.Text = StrConv(J6011.Text, VbStrConv.Narrow)
        ' J6011 is box 19 of 126 and is checked before any J2 box.
        If Not Decimal.TryParse(J6011.Text, Nothing) Then
            ' The zero is written even when another box already holds the focus claim, so every
            ' bad J6 box reads 0 after one call.
            J6011.Text = 0
            If _errFlg = False Then
                _errFlg = True
                ' J6011 keeps focus only when boxes 1 to 18, the whole J1 group, passed.
                _focusCont = J6011
            End If
        Else
            ' For example, "２５００" narrows to "2500" above and is written back here as "2,500".
            J6011.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J6011.Text))
        End If

        ' The narrowed text is written into the box even when the parse then fails, but the zero
        ' below replaces it at once.
        J6012.Text = StrConv(J6012.Text, VbStrConv.Narrow)
        ' Exponent notation fails here too, so "2E2" is not read as 200.
        If Not Decimal.TryParse(J6012.Text, Nothing) Then
            J6012.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J6012
            End If
        Else
            ' Eleven digits format in four groups: "12345678901" prints as "12,345,678,901".
            J6012.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J6012.Text))
        End If

        ' J6013 ends row 01 of J6 and is box 21 of 126.
        J6013.Text = StrConv(J6013.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J6013.Text, Nothing) Then
            J6013.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J6013
            End If
        Else
            ' "3000.49" prints as "3,000". Halves and above round up, so "3000.5" would print
            ' "3,001".
            J6013.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J6013.Text))
        End If

        ' A trailing full-width minus narrows to "-", so "５０－" becomes "50-" and parses as -50.
        J6021.Text = StrConv(J6021.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J6021.Text, Nothing) Then
            J6021.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J6021
            End If
        Else
            ' That -50 prints as "-50", because the format has no separate section for negatives
            ' and keeps the sign.
            J6021.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J6021.Text))
        End If

        ' Mixed full-width and half-width digits such as "1２3" narrow to "123" and pass.
        J6022.Text = StrConv(J6022.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J6022.Text, Nothing) Then
            J6022.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J6022
            End If
        Else
            ' Formatting uses the parsed value, not the typed text, so "0001,000" also ends up as
            ' "1,000".
            J6022.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J6022.Text))
        End If

        ' J6023 is box 24 of 126, and a failure here outranks every box from J6031 onward.
        J6023.Text = StrConv(J6023.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J6023.Text, Nothing) Then
            ' On failure only this zero is assigned and no Format call runs. "0" needs no
            ' grouping, so that makes no difference to the text.
            J6023.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J6023
            End If
        Else
            ' Values under 1,000 print without separators, so "999" stays "999".
            J6023.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J6023.Text))
        End If

        ' J6031 opens row 03 of J6 and is box 25 of 126.
        J6031.Text = StrConv(J6031.Text, VbStrConv.Narrow)
        ' A lone "-" or "." has no digits and fails the parse, so it is replaced by 0.
        If Not Decimal.TryParse(J6031.Text, Nothing) Then
            J6031.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J6031
            End If
        Else
            ' ".999" rounds to 1 and prints as "1".
            J6031.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J6031.Text))
        End If

        ' If only J6032 fails, the message appears and focus lands here. J6033 and every later box
        ' are still formatted in the same pass.
        J6032.Text = StrConv(J6032.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J6032.Text, Nothing) Then
            J6032.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J6032
            End If
        Else
            ' For example, "４２,０００" narrows to "42,000" and is written back as "42,000".
            J6032.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J6032.Text))
        End If

        ' J6033 ends row 03 of J6 and is box 27 of 126.
        J6033.Text = StrConv(J6033.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J6033.Text, Nothing) Then
            J6033.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J6033
            End If
        Else
            ' If J6033 and J6052 both fail, J6033 takes focus, since its block runs two blocks
            ' earlier.
            J6033.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J6033.Text))
        End If

        ' J6051 opens row 05 of J6 and is box 28 of 126.
        J6051.Text = StrConv(J6051.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J6051.Text, Nothing) Then
            ' A value such as "1,000円" fails because of the trailing character, so the whole
            ' amount is lost to 0.
            J6051.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J6051
            End If
        Else
            ' Nine digits print in three groups: "123456789" reads "123,456,789".
            J6051.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J6051.Text))
        End If

        J6052.Text = StrConv(J6052.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J6052.Text, Nothing) Then
            J6052.Text = 0
            If _errFlg = False Then
                _errFlg = True
                ' J6052 takes focus only when the 28 boxes before it all passed.
                _focusCont = J6052
            End If
        Else
            ' Negative grouped values keep the sign in front, so "-12345" prints as "-12,345".
            J6052.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J6052.Text))
        End If

        ' J6053 ends row 05 of J6 and is box 30 of 126.
        J6053.Text = StrConv(J6053.Text, VbStrConv.Narrow)
        ' A sign combined with a trailing point, as in "-5.", still passes, because the default
        ' style allows both.
        If Not Decimal.TryParse(J6053.Text, Nothing) Then
            J6053.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J6053
            End If
        Else
            ' That "-5." prints as "-5".
            J6053.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J6053.Text))
        End If

        ' J6061 opens row 06 of J6 and is box 31 of 126.
        J6061.Text = StrConv(J6061.Text, VbStrConv.Narrow)
        ' A full-width letter narrows to an ordinary letter, so "１２Ａ" becomes "12A" and still
        ' fails.
        If Not Decimal.TryParse(J6061.Text, Nothing) Then
            J6061.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J6061
            End If
        Else
            ' The rounded figure replaces the box text, so any later code that reads this box gets
            ' the whole number and not the typed fraction.
            J6061.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J6061.Text))
        End If

        J6062.Text = StrConv(J6062.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J6062.Text, Nothing) Then
            ' Two numbers separated by a space, "10 20", fail as one text and are replaced by 0,
            ' so neither number survives.
            J6062.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J6062
            End If
        Else
            ' For example, "３，０００．５" narrows to "3,000.5", parses to 3000.5 and prints as "3,001".
            J6062.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J6062.Text))
        End If

        ' J6063 ends row 06 of J6 and is box 33 of 126.
        J6063.Text = StrConv(J6063.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J6063.Text, Nothing) Then
            J6063.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J6063
            End If
        Else
            ' Ten digits print in four groups: "1000000000" reads "1,000,000,000".
            J6063.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J6063.Text))
        End If

        ' J6071 opens the last J6 row and is box 34 of 126.
        J6071.Text = StrConv(J6071.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J6071.Text, Nothing) Then
            ' Text copied with a currency code, such as "JPY 100", fails and becomes 0.
            J6071.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J6071
            End If
        Else
            ' "  -0.6" has leading white space and a sign, parses as -0.6 and rounds to "-1".
            J6071.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J6071.Text))
        End If

        J6072.Text = StrConv(J6072.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J6072.Text, Nothing) Then
            J6072.Text = 0
            If _errFlg = False Then
                _errFlg = True
                ' J6072 takes focus only when all 34 earlier boxes passed.
                _focusCont = J6072
            End If
        Else
            ' Repeated calls are stable: once "1,235" is written back, the next pass prints
            ' "1,235" again.
            J6072.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J6072.Text))
        End If

        ' J6073 closes the J6 group as box 36 of 126, and the J2 blocks follow.
        J6073.Text = StrConv(J6073.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J6073.Text, Nothing) Then
            J6073.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J6073
            End If
        Else
            ' After this block the first 36 boxes, the J1 and J6 groups, are all normalized,
            ' whatever happens in the groups that follow.
            J6073.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J6073.Text))
        End If

        ' J2 fields run third. They get focus only when every J1 and J6 box passed.
        J2011.Text = StrConv(J2011.Text, VbStrConv.Narrow)
        ' J2011 is box 37 of 126 and opens the J2 group.
        If Not Decimal.TryParse(J2011.Text, Nothing) Then
            J2011.Text = 0
            If _errFlg = False Then
                _errFlg = True
                ' If J2011 fails while every J1 and J6 box passed, focus lands here.
                _focusCont = J2011
            End If
        Else
            ' For example, "８８" narrows to "88" and prints unchanged as "88".
            J2011.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J2011.Text))
        End If

        J2012.Text = StrConv(J2012.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J2012.Text, Nothing) Then
            ' The rejected text cannot be seen again, because the box shows 0 when the page comes
            ' back.
            J2012.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J2012
            End If
        Else
            ' A value halfway between two whole amounts, "10.5", prints as "11".
            J2012.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J2012.Text))
        End If

        ' J2013 ends row 01 of J2 and is box 39 of 126.
        J2013.Text = StrConv(J2013.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J2013.Text, Nothing) Then
            ' A group separator after the decimal point, as in "1.000,5", fails under a
            ' comma-grouping culture and the box is zeroed.
            J2013.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J2013
            End If
        Else
            ' "250000" gains one separator and reads "250,000".
            J2013.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J2013.Text))
        End If

        ' J2021 opens row 02 of J2 and is box 40 of 126.
        J2021.Text = StrConv(J2021.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J2021.Text, Nothing) Then
            J2021.Text = 0
            ' This flag test only guards the focus claim. The zero above has already been written,
            ' whatever the flag holds.
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J2021
            End If
        Else
            ' For example, "－１２００" narrows to "-1200" and prints as "-1,200".
            J2021.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J2021.Text))
        End If

        J2022.Text = StrConv(J2022.Text, VbStrConv.Narrow)
        ' A letter among the digits, such as "1O0" typed with a capital O, makes the parse fail
        ' and the box becomes 0.
        If Not Decimal.TryParse(J2022.Text, Nothing) Then
            J2022.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J2022
            End If
        Else
            ' Several decimal places still round as one value, so "7.499" prints as "7".
            J2022.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J2022.Text))
        End If

        ' J2023 ends row 02 of J2 and is box 42 of 126.
        J2023.Text = StrConv(J2023.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J2023.Text, Nothing) Then
            J2023.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J2023
            End If
        Else
            ' "  45,600  " with spaces around it passes and is written back as "45,600" with the
            ' spaces gone.
            J2023.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J2023.Text))
        End If

        ' J2031 opens row 03 of J2 and is box 43 of 126.
        J2031.Text = StrConv(J2031.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J2031.Text, Nothing) Then
            ' A bare sign followed by a space, "+ ", fails like any text without digits.
            J2031.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J2031
            End If
        Else
            ' Values from 0 up to, but not including, 0.5 print as "0".
            J2031.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J2031.Text))
        End If

        J2032.Text = StrConv(J2032.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J2032.Text, Nothing) Then
            J2032.Text = 0
            If _errFlg = False Then
                _errFlg = True
                ' If J2032 fails together with J2071, J2032 keeps focus because its block runs
                ' earlier.
                _focusCont = J2032
            End If
        Else
            ' For example, "５００００" narrows to "50000" and prints as "50,000".
            J2032.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J2032.Text))
        End If

        ' J2033 ends row 03 of J2 and is box 45 of 126.
        J2033.Text = StrConv(J2033.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J2033.Text, Nothing) Then
            J2033.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J2033
            End If
        Else
            ' Eight digits print in three groups: "12345678" reads "12,345,678".
            J2033.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J2033.Text))
        End If

        ' J2051 opens row 05 of J2 and is box 46 of 126.
        J2051.Text = StrConv(J2051.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J2051.Text, Nothing) Then
            J2051.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J2051
            End If
        Else
            ' For example, "１，０００，０００" narrows to "1,000,000" and is written back the same.
            J2051.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J2051.Text))
        End If

        J2052.Text = StrConv(J2052.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J2052.Text, Nothing) Then
            ' An apostrophe used as a separator, "1'000", fails under a comma-grouping culture and
            ' becomes 0.
            J2052.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J2052
            End If
        Else
            ' "+1500" drops the plus sign and reads "1,500".
            J2052.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J2052.Text))
        End If

        ' J2053 ends row 05 of J2 and is box 48 of 126.
        J2053.Text = StrConv(J2053.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J2053.Text, Nothing) Then
            J2053.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J2053
            End If
        Else
            ' "3.14159" rounds to "3".
            J2053.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J2053.Text))
        End If

        ' J2061 opens row 06 of J2 and is box 49 of 126.
        J2061.Text = StrConv(J2061.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J2061.Text, Nothing) Then
            ' Text with a unit word after the digits, like "100件", fails and becomes 0.
            J2061.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J2061
            End If
        Else
            ' For example, "２０００．４９" narrows to "2000.49" and prints as "2,000".
            J2061.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J2061.Text))
        End If

        J2062.Text = StrConv(J2062.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J2062.Text, Nothing) Then
            J2062.Text = 0
            If _errFlg = False Then
                _errFlg = True
                ' J2062 takes focus only when the 49 boxes before it passed.
                _focusCont = J2062
            End If
        Else
            ' "-999.5" rounds away from zero to "-1,000".
            J2062.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J2062.Text))
        End If

        ' J2063 ends row 06 of J2 and is box 51 of 126.
        J2063.Text = StrConv(J2063.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J2063.Text, Nothing) Then
            J2063.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J2063
            End If
        Else
            ' "1,234,567.8" parses to 1234567.8 and prints as "1,234,568".
            J2063.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J2063.Text))
        End If

        ' J2071 opens row 07 of J2 and is box 52 of 126.
        J2071.Text = StrConv(J2071.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J2071.Text, Nothing) Then
            ' A date-like entry such as "3/1" fails and becomes 0.
            J2071.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J2071
            End If
        Else
            ' For example, "６０００００" narrows to "600000" and prints as "600,000".
            J2071.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J2071.Text))
        End If

        J2072.Text = StrConv(J2072.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J2072.Text, Nothing) Then
            J2072.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J2072
            End If
        Else
            ' "00,500" parses to 500 and reads "500".
            J2072.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J2072.Text))
        End If

        ' J2073 closes the J2 group as box 54 of 126, and the J7 blocks follow.
        J2073.Text = StrConv(J2073.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J2073.Text, Nothing) Then
            J2073.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J2073
            End If
        Else
            ' After this block, boxes 1 to 54 are all normalized.
            J2073.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J2073.Text))
        End If

        ' J7 fields run fourth, after J1, J6 and J2. A bad J7 box outranks any bad J3, J5 or J4
        ' box for focus.
        J7011.Text = StrConv(J7011.Text, VbStrConv.Narrow)
        ' J7011 is box 55 of 126 and opens the J7 group.
        If Not Decimal.TryParse(J7011.Text, Nothing) Then
            J7011.Text = 0
            If _errFlg = False Then
                _errFlg = True
                ' J7011 gets focus only when the J1, J6 and J2 groups passed in full.
                _focusCont = J7011
            End If
        Else
            ' For example, "７５" narrows to "75" and reads "75".
            J7011.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J7011.Text))
        End If

        J7012.Text = StrConv(J7012.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J7012.Text, Nothing) Then
            ' Circled or other non-ASCII numeral forms are not turned into ASCII digits here, so
            ' they fail the parse.
            J7012.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J7012
            End If
        Else
            ' A comma typed as a decimal mark, as in "1,5", passes as 15 under a comma-grouping
            ' culture, because the comma is read as a group separator.
            J7012.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J7012.Text))
        End If

        ' J7013 ends row 01 of J7 and is box 57 of 126.
        J7013.Text = StrConv(J7013.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J7013.Text, Nothing) Then
            J7013.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J7013
            End If
        Else
            ' "12.5" rounds to "13".
            J7013.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J7013.Text))
        End If

        ' J7021 opens row 02 of J7 and is box 58 of 126.
        J7021.Text = StrConv(J7021.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J7021.Text, Nothing) Then
            ' "abc123" fails because of the leading letters and becomes 0.
            J7021.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J7021
            End If
        Else
            ' "1,0,0,0" passes as 1000 and is written back as "1,000".
            J7021.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J7021.Text))
        End If

        J7022.Text = StrConv(J7022.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J7022.Text, Nothing) Then
            J7022.Text = 0
            If _errFlg = False Then
                _errFlg = True
                ' J7022 claims focus only if the 58 earlier boxes passed.
                _focusCont = J7022
            End If
        Else
            ' For example, "２，５００" narrows to "2,500" and is written back as "2,500".
            J7022.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J7022.Text))
        End If

        ' J7023 ends row 02 of J7 and is box 60 of 126.
        J7023.Text = StrConv(J7023.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J7023.Text, Nothing) Then
            J7023.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J7023
            End If
        Else
            ' "100000.5" prints as "100,001".
            J7023.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J7023.Text))
        End If

        ' J7031 opens row 03 of J7 and is box 61 of 126.
        J7031.Text = StrConv(J7031.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J7031.Text, Nothing) Then
            ' A doubled point, as in "12..5", fails and the box becomes 0.
            J7031.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J7031
            End If
        Else
            ' "400-" with a trailing sign reads "-400".
            J7031.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J7031.Text))
        End If

        J7032.Text = StrConv(J7032.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J7032.Text, Nothing) Then
            J7032.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J7032
            End If
        Else
            ' "9999999" reads "9,999,999".
            J7032.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J7032.Text))
        End If

        ' J7033 ends row 03 of J7 and is box 63 of 126.
        J7033.Text = StrConv(J7033.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J7033.Text, Nothing) Then
            J7033.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J7033
            End If
        Else
            ' "  ０  " narrows to "  0  " and prints as "0".
            J7033.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J7033.Text))
        End If

        ' J7051 opens row 05 of J7 and is box 64 of 126.
        J7051.Text = StrConv(J7051.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J7051.Text, Nothing) Then
            ' "#100" fails because of the leading mark and becomes 0.
            J7051.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J7051
            End If
        Else
            ' "33333.33" reads "33,333".
            J7051.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J7051.Text))
        End If

        J7052.Text = StrConv(J7052.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J7052.Text, Nothing) Then
            J7052.Text = 0
            If _errFlg = False Then
                _errFlg = True
                ' If J7052 and J7053 both fail, J7052 gets focus.
                _focusCont = J7052
            End If
        Else
            ' "-8,000" keeps its separator and sign and reads "-8,000".
            J7052.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J7052.Text))
        End If

        ' J7053 ends row 05 of J7 and is box 66 of 126.
        J7053.Text = StrConv(J7053.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J7053.Text, Nothing) Then
            J7053.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J7053
            End If
        Else
            ' For example, "７７７７．７" narrows to "7777.7" and reads "7,778".
            J7053.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J7053.Text))
        End If

        ' J7061 opens row 06 of J7 and is box 67 of 126.
        J7061.Text = StrConv(J7061.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J7061.Text, Nothing) Then
            ' A sign between digits, as in "1-2", fails and the box becomes 0.
            J7061.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J7061
            End If
        Else
            ' "5000000" reads "5,000,000".
            J7061.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J7061.Text))
        End If

        J7062.Text = StrConv(J7062.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J7062.Text, Nothing) Then
            J7062.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J7062
            End If
        Else
            ' "1.5" reads "2" and "2.5" reads "3", because each half rounds away from zero.
            J7062.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J7062.Text))
        End If

        ' J7063 ends row 06 of J7 and is box 69 of 126.
        J7063.Text = StrConv(J7063.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J7063.Text, Nothing) Then
            J7063.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J7063
            End If
        Else
            ' "80,000.0" reads "80,000".
            J7063.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J7063.Text))
        End If

        ' J7071 opens row 07 of J7 and is box 70 of 126.
        J7071.Text = StrConv(J7071.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J7071.Text, Nothing) Then
            ' A trailing letter of any kind ends the number, so "1e" fails and becomes 0.
            J7071.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J7071
            End If
        Else
            ' For example, "２０．５" narrows to "20.5" and reads "21".
            J7071.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J7071.Text))
        End If

        J7072.Text = StrConv(J7072.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J7072.Text, Nothing) Then
            J7072.Text = 0
            If _errFlg = False Then
                _errFlg = True
                ' J7072 takes focus only when the 70 boxes before it passed.
                _focusCont = J7072
            End If
        Else
            ' "-100000" reads "-100,000".
            J7072.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J7072.Text))
        End If

        ' J7073 closes the J7 group as box 72 of 126, and the J3 blocks follow.
        J7073.Text = StrConv(J7073.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J7073.Text, Nothing) Then
            J7073.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J7073
            End If
        Else
            ' After this block the first 72 boxes are normalized.
            J7073.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J7073.Text))
        End If

        ' J3 fields run fifth. They get focus only when all J1, J6, J2 and J7 boxes passed.
        J3011.Text = StrConv(J3011.Text, VbStrConv.Narrow)
        ' J3011 is box 73 of 126 and opens the J3 group.
        If Not Decimal.TryParse(J3011.Text, Nothing) Then
            J3011.Text = 0
            If _errFlg = False Then
                _errFlg = True
                ' When J3011 is the only bad box, focus lands here and the other 125 boxes are
                ' simply reformatted.
                _focusCont = J3011
            End If
        Else
            ' For example, "３０" narrows to "30" and reads "30".
            J3011.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J3011.Text))
        End If

        J3012.Text = StrConv(J3012.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J3012.Text, Nothing) Then
            ' "5 5" with an inner space fails under a comma-grouping culture and the box becomes
            ' 0.
            J3012.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J3012
            End If
        Else
            ' "123456.5" reads "123,457".
            J3012.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J3012.Text))
        End If

        ' J3013 ends row 01 of J3 and is box 75 of 126.
        J3013.Text = StrConv(J3013.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J3013.Text, Nothing) Then
            J3013.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J3013
            End If
        Else
            ' "0.0" reads "0".
            J3013.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J3013.Text))
        End If

        ' J3021 opens row 02 of J3 and is box 76 of 126.
        J3021.Text = StrConv(J3021.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J3021.Text, Nothing) Then
            ' "=100" fails because of the leading mark.
            J3021.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J3021
            End If
        Else
            ' For example, "１００，０００" narrows to "100,000" and reads the same.
            J3021.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J3021.Text))
        End If

        J3022.Text = StrConv(J3022.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J3022.Text, Nothing) Then
            J3022.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J3022
            End If
        Else
            ' "+0.7" reads "1".
            J3022.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J3022.Text))
        End If

        ' J3023 ends row 02 of J3 and is box 78 of 126.
        J3023.Text = StrConv(J3023.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J3023.Text, Nothing) Then
            J3023.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J3023
            End If
        Else
            ' "7000-" reads "-7,000".
            J3023.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J3023.Text))
        End If

        ' J3031 opens row 03 of J3 and is box 79 of 126.
        J3031.Text = StrConv(J3031.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J3031.Text, Nothing) Then
            ' "1.2e3" fails because exponents are not accepted, so 1200 is not recovered.
            J3031.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J3031
            End If
        Else
            ' "2,000,000.49" reads "2,000,000".
            J3031.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J3031.Text))
        End If

        J3032.Text = StrConv(J3032.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J3032.Text, Nothing) Then
            J3032.Text = 0
            If _errFlg = False Then
                _errFlg = True
                ' J3032 claims focus only when the 79 earlier boxes passed.
                _focusCont = J3032
            End If
        Else
            ' For example, "０１０" narrows to "010" and reads "10".
            J3032.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J3032.Text))
        End If

        ' J3033 ends row 03 of J3 and is box 81 of 126.
        J3033.Text = StrConv(J3033.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J3033.Text, Nothing) Then
            J3033.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J3033
            End If
        Else
            ' "-3.5" reads "-4".
            J3033.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J3033.Text))
        End If

        ' J3051 opens row 05 of J3 and is box 82 of 126.
        J3051.Text = StrConv(J3051.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J3051.Text, Nothing) Then
            ' "100.00.00" fails and the box becomes 0.
            J3051.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J3051
            End If
        Else
            ' "4444444" reads "4,444,444".
            J3051.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J3051.Text))
        End If

        J3052.Text = StrConv(J3052.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J3052.Text, Nothing) Then
            J3052.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J3052
            End If
        Else
            ' For example, "６６．６" narrows to "66.6" and reads "67".
            J3052.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J3052.Text))
        End If

        ' J3053 ends row 05 of J3 and is box 84 of 126.
        J3053.Text = StrConv(J3053.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J3053.Text, Nothing) Then
            J3053.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J3053
            End If
        Else
            ' A misplaced separator as in "1000,000" still parses as 1000000 and reads
            ' "1,000,000".
            J3053.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J3053.Text))
        End If

        ' J3061 opens row 06 of J3 and is box 85 of 126.
        J3061.Text = StrConv(J3061.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J3061.Text, Nothing) Then
            ' "N/A" fails and becomes 0.
            J3061.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J3061
            End If
        Else
            ' "0.51" reads "1".
            J3061.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J3061.Text))
        End If

        J3062.Text = StrConv(J3062.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J3062.Text, Nothing) Then
            J3062.Text = 0
            If _errFlg = False Then
                _errFlg = True
                ' If J3062 and J3071 both fail, J3062 keeps focus.
                _focusCont = J3062
            End If
        Else
            ' "25000.5" reads "25,001".
            J3062.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J3062.Text))
        End If

        ' J3063 ends row 06 of J3 and is box 87 of 126.
        J3063.Text = StrConv(J3063.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J3063.Text, Nothing) Then
            J3063.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J3063
            End If
        Else
            ' For example, "－０．５" narrows to "-0.5" and reads "-1".
            J3063.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J3063.Text))
        End If

        ' J3071 opens row 07 of J3 and is box 88 of 126.
        J3071.Text = StrConv(J3071.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J3071.Text, Nothing) Then
            ' "12.3.4" fails and becomes 0.
            J3071.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J3071
            End If
        Else
            ' "88888888" reads "88,888,888".
            J3071.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J3071.Text))
        End If

        J3072.Text = StrConv(J3072.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J3072.Text, Nothing) Then
            J3072.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J3072
            End If
        Else
            ' "300,000-" with a trailing sign reads "-300,000".
            J3072.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J3072.Text))
        End If

        ' J3073 closes the J3 group as box 90 of 126, and the J5 blocks follow.
        J3073.Text = StrConv(J3073.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J3073.Text, Nothing) Then
            J3073.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J3073
            End If
        Else
            ' After this block the first 90 boxes are normalized.
            J3073.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J3073.Text))
        End If

        ' J5 fields run sixth, ahead of J4. A bad J5073 takes focus before a bad J4011.
        J5011.Text = StrConv(J5011.Text, VbStrConv.Narrow)
        ' J5011 is box 91 of 126 and opens the J5 group.
        If Not Decimal.TryParse(J5011.Text, Nothing) Then
            J5011.Text = 0
            If _errFlg = False Then
                _errFlg = True
                ' J5011 takes focus only when all 90 boxes of J1, J6, J2, J7 and J3 passed.
                _focusCont = J5011
            End If
        Else
            ' For example, "９" narrows to "9" and reads "9".
            J5011.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J5011.Text))
        End If

        J5012.Text = StrConv(J5012.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J5012.Text, Nothing) Then
            ' "--" with no digits fails and becomes 0.
            J5012.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J5012
            End If
        Else
            ' "1000.4" reads "1,000".
            J5012.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J5012.Text))
        End If

        ' J5013 ends row 01 of J5 and is box 93 of 126.
        J5013.Text = StrConv(J5013.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J5013.Text, Nothing) Then
            J5013.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J5013
            End If
        Else
            ' For example, "４０，０００－" narrows to "40,000-" and reads "-40,000".
            J5013.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J5013.Text))
        End If

        ' J5021 opens row 02 of J5 and is box 94 of 126.
        J5021.Text = StrConv(J5021.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J5021.Text, Nothing) Then
            ' "0b101" fails and becomes 0.
            J5021.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J5021
            End If
        Else
            ' "-1,000,000.5" reads "-1,000,001".
            J5021.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J5021.Text))
        End If

        J5022.Text = StrConv(J5022.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J5022.Text, Nothing) Then
            J5022.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J5022
            End If
        Else
            ' For example, "１２３４５６７８９０" narrows to "1234567890" and reads "1,234,567,890".
            J5022.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J5022.Text))
        End If

        ' J5023 ends row 02 of J5 and is box 96 of 126.
        J5023.Text = StrConv(J5023.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J5023.Text, Nothing) Then
            J5023.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J5023
            End If
        Else
            ' "0.999" reads "1".
            J5023.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J5023.Text))
        End If

        ' J5031 opens row 03 of J5 and is box 97 of 126.
        J5031.Text = StrConv(J5031.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J5031.Text, Nothing) Then
            ' "1_000" fails and becomes 0.
            J5031.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J5031
            End If
        Else
            ' "64,500.5" reads "64,501".
            J5031.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J5031.Text))
        End If

        J5032.Text = StrConv(J5032.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J5032.Text, Nothing) Then
            J5032.Text = 0
            If _errFlg = False Then
                _errFlg = True
                ' J5032 claims focus only when the 97 earlier boxes passed.
                _focusCont = J5032
            End If
        Else
            ' "  +25  " reads "25".
            J5032.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J5032.Text))
        End If

        ' J5033 ends row 03 of J5 and is box 99 of 126.
        J5033.Text = StrConv(J5033.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J5033.Text, Nothing) Then
            J5033.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J5033
            End If
        Else
            ' "500,000,000" is written back unchanged.
            J5033.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J5033.Text))
        End If

        ' J5051 opens row 05 of J5 and is box 100 of 126.
        J5051.Text = StrConv(J5051.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J5051.Text, Nothing) Then
            J5051.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J5051
            End If
        Else
            ' For example, "１．４９" narrows to "1.49" and reads "1".
            J5051.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J5051.Text))
        End If

        J5052.Text = StrConv(J5052.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J5052.Text, Nothing) Then
            J5052.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J5052
            End If
        Else
            ' "-7" reads "-7".
            J5052.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J5052.Text))
        End If

        ' J5053 ends row 05 of J5 and is box 102 of 126.
        J5053.Text = StrConv(J5053.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J5053.Text, Nothing) Then
            J5053.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J5053
            End If
        Else
            ' "99999.5" reads "100,000".
            J5053.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J5053.Text))
        End If

        ' J5061 opens row 06 of J5 and is box 103 of 126.
        J5061.Text = StrConv(J5061.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J5061.Text, Nothing) Then
            ' "Infinity" fails, since decimal has no such value, and the box becomes 0.
            J5061.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J5061
            End If
        Else
            ' "3333" reads "3,333".
            J5061.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J5061.Text))
        End If

        J5062.Text = StrConv(J5062.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J5062.Text, Nothing) Then
            J5062.Text = 0
            If _errFlg = False Then
                _errFlg = True
                ' If J5062 and J4011 both fail, J5062 keeps focus.
                _focusCont = J5062
            End If
        Else
            ' For example, "７，７７７．５" narrows to "7,777.5" and reads "7,778".
            J5062.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J5062.Text))
        End If

        ' J5063 ends row 06 of J5 and is box 105 of 126.
        J5063.Text = StrConv(J5063.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J5063.Text, Nothing) Then
            J5063.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J5063
            End If
        Else
            ' "0.5-" with a trailing sign reads "-1".
            J5063.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J5063.Text))
        End If

        ' J5071 opens row 07 of J5 and is box 106 of 126.
        J5071.Text = StrConv(J5071.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J5071.Text, Nothing) Then
            ' "NaN" fails and becomes 0.
            J5071.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J5071
            End If
        Else
            ' "10101010" reads "10,101,010".
            J5071.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J5071.Text))
        End If

        J5072.Text = StrConv(J5072.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J5072.Text, Nothing) Then
            J5072.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J5072
            End If
        Else
            ' "150.50" reads "151".
            J5072.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J5072.Text))
        End If

        ' J5073 closes the J5 group as box 108 of 126, leaving only the J4 group.
        J5073.Text = StrConv(J5073.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J5073.Text, Nothing) Then
            J5073.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J5073
            End If
        Else
            ' After this block the first 108 boxes are normalized.
            J5073.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J5073.Text))
        End If

        ' J4 fields run last. A bad box here gets focus only when the other 108 fields all passed.
        J4011.Text = StrConv(J4011.Text, VbStrConv.Narrow)
        ' J4011 is box 109 of 126 and opens the J4 group.
        If Not Decimal.TryParse(J4011.Text, Nothing) Then
            J4011.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J4011
            End If
        Else
            ' For example, "４" narrows to "4" and reads "4".
            J4011.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J4011.Text))
        End If

        J4012.Text = StrConv(J4012.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4012.Text, Nothing) Then
            ' "1,000.00.0" fails and becomes 0.
            J4012.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J4012
            End If
        Else
            ' "2999.5" reads "3,000".
            J4012.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J4012.Text))
        End If

        ' J4013 ends row 01 of J4 and is box 111 of 126.
        J4013.Text = StrConv(J4013.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4013.Text, Nothing) Then
            J4013.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J4013
            End If
        Else
            ' "40000000" reads "40,000,000".
            J4013.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J4013.Text))
        End If

        ' J4021 opens row 02 of J4 and is box 112 of 126.
        J4021.Text = StrConv(J4021.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4021.Text, Nothing) Then
            ' "1 2 3" fails under a comma-grouping culture and becomes 0.
            J4021.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J4021
            End If
        Else
            ' For example, "５５５５５" narrows to "55555" and reads "55,555".
            J4021.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J4021.Text))
        End If

        J4022.Text = StrConv(J4022.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4022.Text, Nothing) Then
            J4022.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J4022
            End If
        Else
            ' "8.5" reads "9".
            J4022.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J4022.Text))
        End If

        ' J4023 ends row 02 of J4 and is box 114 of 126.
        J4023.Text = StrConv(J4023.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4023.Text, Nothing) Then
            J4023.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J4023
            End If
        Else
            ' "-12,345.6" reads "-12,346".
            J4023.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J4023.Text))
        End If

        ' J4031 opens row 03 of J4 and is box 115 of 126.
        J4031.Text = StrConv(J4031.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4031.Text, Nothing) Then
            ' "?" fails and becomes 0.
            J4031.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J4031
            End If
        Else
            ' For example, "０．０１" narrows to "0.01" and reads "0".
            J4031.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J4031.Text))
        End If

        J4032.Text = StrConv(J4032.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4032.Text, Nothing) Then
            J4032.Text = 0
            If _errFlg = False Then
                _errFlg = True
                ' J4032 claims focus only when the 115 earlier boxes passed.
                _focusCont = J4032
            End If
        Else
            ' "1,0" parses as 10 and reads "10".
            J4032.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J4032.Text))
        End If

        ' J4033 ends row 03 of J4 and is box 117 of 126.
        J4033.Text = StrConv(J4033.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4033.Text, Nothing) Then
            J4033.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J4033
            End If
        Else
            ' "765432.1" reads "765,432".
            J4033.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J4033.Text))
        End If

        ' J4051 opens row 05 of J4 and is box 118 of 126.
        J4051.Text = StrConv(J4051.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4051.Text, Nothing) Then
            ' "e5" fails and becomes 0.
            J4051.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J4051
            End If
        Else
            ' For example, "９００－" narrows to "900-" and reads "-900".
            J4051.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J4051.Text))
        End If

        J4052.Text = StrConv(J4052.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4052.Text, Nothing) Then
            J4052.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J4052
            End If
        Else
            ' "600000000" reads "600,000,000".
            J4052.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J4052.Text))
        End If

        ' J4053 ends row 05 of J4 and is box 120 of 126.
        J4053.Text = StrConv(J4053.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4053.Text, Nothing) Then
            J4053.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J4053
            End If
        Else
            ' "49.5" reads "50".
            J4053.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J4053.Text))
        End If

        ' J4061 opens row 06 of J4 and is box 121 of 126.
        J4061.Text = StrConv(J4061.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4061.Text, Nothing) Then
            ' "1.0e0" fails and becomes 0.
            J4061.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J4061
            End If
        Else
            ' "1111.11" reads "1,111".
            J4061.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J4061.Text))
        End If

        J4062.Text = StrConv(J4062.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4062.Text, Nothing) Then
            J4062.Text = 0
            If _errFlg = False Then
                _errFlg = True
                ' If J4062 and J4073 both fail, J4062 keeps focus.
                _focusCont = J4062
            End If
        Else
            ' For example, "２００，０００．９" narrows to "200,000.9" and reads "200,001".
            J4062.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J4062.Text))
        End If

        ' J4063 ends row 06 of J4 and is box 123 of 126.
        J4063.Text = StrConv(J4063.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4063.Text, Nothing) Then
            J4063.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J4063
            End If
        Else
            ' "+3,000" reads "3,000".
            J4063.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J4063.Text))
        End If

        ' J4071 opens the last row of J4 and is box 124 of 126.
        J4071.Text = StrConv(J4071.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4071.Text, Nothing) Then
            ' "1.-5" fails and becomes 0.
            J4071.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J4071
            End If
        Else
            ' "1000001" reads "1,000,001".
            J4071.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J4071.Text))
        End If

        ' J4072 is box 125 of 126, the next-to-last block.
        J4072.Text = StrConv(J4072.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4072.Text, Nothing) Then
            J4072.Text = 0
            If _errFlg = False Then
                _errFlg = True
                _focusCont = J4072
            End If
        Else
            ' For example, "７．５" narrows to "7.5" and reads "8".
            J4072.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J4072.Text))
        End If

        ' J4073 is box 126, the final block before the result is decided.
        J4073.Text = StrConv(J4073.Text, VbStrConv.Narrow)
        ' Like every other block, this one runs even when earlier boxes failed, so its own text is
        ' still checked and cleaned.
        If Not Decimal.TryParse(J4073.Text, Nothing) Then
            J4073.Text = 0
            ' By this last block the flag is True exactly when one of boxes 1 to 125 failed, and
            ' that is the only case in which this guard is skipped.
            If _errFlg = False Then
                ' Setting the flag here still leaves focus on any earlier failing box. This block
                ' claims focus only when all 125 boxes before it passed.
                _errFlg = True
                ' After this line runs or is skipped, _focusCont is final for the call, and no
                ' later step changes it.
                _focusCont = J4073
            End If
        Else
            ' "12345.5" reads "12,346". After this line, every one of the 126 boxes holds either
            ' grouped digits or "0".
            J4073.Text = String.Format("{0:###,###,###,##0}", decimal.Parse(J4073.Text))
        End If

        ' Set by the first failing block and never cleared, so a single bad box among the 126 is
        ' enough to fail the check.
        If _errFlg Then
            ' Shown once however many fields failed. The message names no field, so the focus move
            ' below is the only pointer to a wrong box, and it points only to the first one.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' _focusCont is set only in the same step that flips _errFlg to True, so it is never
            ' Nothing when this branch runs. Any new block that sets the flag must also set
            ' _focusCont, or this call fails for that field.
            _focusCont.Focus()
            ' By this point every bad entry already reads 0. Submitting again without edits passes
            ' the check with those zeros in place.
            Return False
        Else
            ' All 126 boxes were numeric, and each now holds its rounded, grouped form; for
            ' example "1234567" reads "1,234,567".
            Return True
        End If


    End Function

End Class
