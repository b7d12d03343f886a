' Checks and rewrites, on the server, the 113 amount text boxes of an ASP.NET page, which are used
' here as members of this partial page class; the import supplies the TextBox type used to
' remember which box should get focus. Gamen_Check walks the boxes in one fixed sequence. For each
' box it narrows the text, tests it as a decimal, and writes back either a grouped whole number or
' a zero. The only state carried from one box to the next is an error flag and the first failing
' box, both local to the call. After the last box the method decides once whether to show a
' message, move focus and return False.
Imports System.Web.UI.WebControls

Partial Public Class TALRORA11画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Normalizes and checks all 113 amount boxes on the page in one pass, then reports. Returns
    ''' True only when every box held numeric text. On False, a message has been shown and the first
    ''' failing box has focus. Either way each box's Text is rewritten: valid entries become grouped
    ''' whole numbers and invalid ones become "0". The method therefore changes what the user sees
    ''' even when it fails.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        ' Nothing returns early. A failure only sets this flag, so boxes after the first bad one
        ' are still narrowed, reset or formatted in the same call.
        Dim ErrFlg As Boolean = False
        ' Stays Nothing until the first failure and is assigned only together with ErrFlg, so
        ' whenever ErrFlg is True this holds a box.
        Dim ErrFocus As TextBox = Nothing

        ' Narrowing comes first so that full-width digits, minus sign, comma and period are judged
        ' and parsed as ordinary half-width text. For example, "１，２３４" becomes "1,234" and then
        ' stays "1,234" after formatting. Each block below repeats these steps for one box. A new
        ' amount box needs its own block, placed where it should rank for focus.
        J1011.Text = StrConv(J1011.Text, VbStrConv.Narrow)
        ' Blank or whitespace-only entries fail here, so an empty box is reset to "0" and counts
        ' as an error rather than being taken as zero. Text already formatted by an earlier pass,
        ' such as "1,234", passes again, so repeating the check leaves valid values unchanged.
        If Decimal.TryParse(J1011.Text, Nothing) = False Then
            ' The Integer 0 is converted implicitly to the text "0". The format below also gives
            ' "0" for zero, so a rejected entry and a typed zero look the same in the box; only
            ' the message tells them apart.
            J1011.Text = 0
            ' Only the first failure in this method's order records the focus target. Later
            ' failures are still reset to "0" but do not move it, so the order of the blocks
            ' decides which box the user is sent to.
            If Not ErrFlg Then
                ' The flag is set only inside the Not ErrFlg test, and no line in the method sets
                ' it back to False. Once any box fails, a later valid box cannot clear that error,
                ' and the final report still fires.
                ErrFlg = True
                ' Holds the box itself rather than its name, so Focus can be called on it directly
                ' after the loop of checks.
                ErrFocus = J1011
            End If
        Else
            ' Decimal.Parse reads the narrowed text with the current culture. That culture also
            ' accepts the group separators the format writes, so a formatted value parses back to
            ' the same number. The pattern has no decimal places, so any fraction is rounded away
            ' and the box keeps only the whole number: under a culture whose decimal point is ".",
            ' "1234567.6" becomes "1,234,568". The trailing 0 placeholder makes zero show as "0"
            ' instead of empty text. A leading minus survives, so "-5000" becomes "-5,000". Digits
            ' beyond the placeholders still print with grouping, so "12345678901234" becomes
            ' "12,345,678,901,234".
            J1011.Text = String.Format("{0:###,###,###,##0}", CDec(J1011.Text))
        End If
        ' J1012 repeats the J1011 steps exactly. The only things that change from block to block
        ' are the control named in its five places and the block's position in the sequence.
        ' Editing one block, for example its format pattern, affects that box alone, so a rule
        ' meant for all amounts has to be changed in all 113 blocks to keep them consistent.
        J1012.Text = StrConv(J1012.Text, VbStrConv.Narrow)
        ' TryParse here follows the number-style rules of the current culture. It accepts
        ' surrounding white space, one leading or trailing sign, a decimal point and group
        ' separators. A trailing sign is therefore valid: "500-" passes and the format step
        ' rewrites it as "-500".
        If Decimal.TryParse(J1012.Text, Nothing) = False Then
            ' A zero written here always parses on the next call. A box rejected once therefore
            ' passes the next time the method runs unless the user types something invalid into it
            ' again.
            J1012.Text = 0
            ' The test reads ErrFlg as left by every earlier block, not only the previous one.
            ' This is what lets the last J4 box set focus when it is the only bad entry on the
            ' page.
            If Not ErrFlg Then
                ErrFlg = True
                ' With J1011 = "10", J1012 = "x" and J4086 = "y", both bad boxes become "0".
                ' ErrFocus ends as J1012, because when the J4086 block runs it finds ErrFlg
                ' already True.
                ErrFocus = J1012
            End If
        Else
            ' Group separators typed by the user are accepted after any digit, so "1,2,3" parses
            ' as 123 and is rewritten as "123". Where the separators appear is decided by the
            ' format step, not by the input.
            J1012.Text = String.Format("{0:###,###,###,##0}", CDec(J1012.Text))
        End If
        J1016.Text = StrConv(J1016.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J1016.Text, Nothing) = False Then
            J1016.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J1016
            End If
        Else
            ' Formatting never keeps a decimal part, so after a successful pass the box holds a
            ' whole number even if the user typed a fraction. Any code that reads the box after
            ' this call sees the rounded amount, for example "99.99" as "100".
            J1016.Text = String.Format("{0:###,###,###,##0}", CDec(J1016.Text))
        End If
        J1021.Text = StrConv(J1021.Text, VbStrConv.Narrow)
        ' Exponent notation is not among the accepted forms. "1E3" fails and the box becomes "0"
        ' rather than "1,000".
        If Decimal.TryParse(J1021.Text, Nothing) = False Then
            J1021.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J1021
            End If
        Else
            ' The commas in the pattern only switch grouping on; the group sizes come from the
            ' current culture. Under a culture that groups by three and then by two, 1234567 is
            ' written as "12,34,567" rather than "1,234,567".
            J1021.Text = String.Format("{0:###,###,###,##0}", CDec(J1021.Text))
        End If
        J1022.Text = StrConv(J1022.Text, VbStrConv.Narrow)
        ' A currency sign is rejected because the number style used by TryParse has no currency
        ' allowance. Text such as "$1,000" fails and the box is reset to "0".
        If Decimal.TryParse(J1022.Text, Nothing) = False Then
            J1022.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J1022
            End If
        Else
            ' Passing Nothing as the second argument gives TryParse a temporary Decimal to write
            ' into, and the parsed value is thrown away. That is why the Else branch converts the
            ' same text a second time with CDec.
            J1022.Text = String.Format("{0:###,###,###,##0}", CDec(J1022.Text))
        End If
        J1026.Text = StrConv(J1026.Text, VbStrConv.Narrow)
        ' Parentheses around a negative amount are not accepted, so "(500)" fails. "-500" and
        ' "500-" both pass and are written back as "-500".
        If Decimal.TryParse(J1026.Text, Nothing) = False Then
            J1026.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J1026
            End If
        Else
            ' StrConv runs on every box in every call, whether the box is valid or not, and also
            ' on text an earlier call produced. Narrowing text that is already narrow leaves it
            ' unchanged, so repeated calls give the same result.
            J1026.Text = String.Format("{0:###,###,###,##0}", CDec(J1026.Text))
        End If
        J1032.Text = StrConv(J1032.Text, VbStrConv.Narrow)
        ' A value beyond the Decimal range, about 7.9 times ten to the 28th, makes TryParse return
        ' False instead of throwing. A 30-digit entry is therefore treated like any other bad
        ' text, and the box becomes "0".
        If Decimal.TryParse(J1032.Text, Nothing) = False Then
            J1032.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J1032
            End If
        Else
            ' The custom pattern rounds a midpoint away from zero, so "2.5" becomes "3" and "-2.5"
            ' becomes "-3", not the "2" and "-2" of banker's rounding.
            J1032.Text = String.Format("{0:###,###,###,##0}", CDec(J1032.Text))
        End If
        J1036.Text = StrConv(J1036.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J1036.Text, Nothing) = False Then
            J1036.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J1036
            End If
        Else
            J1036.Text = String.Format("{0:###,###,###,##0}", CDec(J1036.Text))
        End If
        J1041.Text = StrConv(J1041.Text, VbStrConv.Narrow)
        ' CDec runs only in the Else branch, so it only ever sees text that TryParse has just
        ' accepted on the line above. A rejected entry never reaches the conversion.
        If Decimal.TryParse(J1041.Text, Nothing) = False Then
            J1041.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J1041
            End If
        Else
            J1041.Text = String.Format("{0:###,###,###,##0}", CDec(J1041.Text))
        End If
        J1042.Text = StrConv(J1042.Text, VbStrConv.Narrow)
        ' Under a culture whose decimal separator is a comma, the roles of the two marks swap.
        ' "1.234,5" parses as 1234.5 and is written back as "1.235", and the pattern's commas then
        ' print that culture's group separator.
        If Decimal.TryParse(J1042.Text, Nothing) = False Then
            J1042.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J1042
            End If
        Else
            J1042.Text = String.Format("{0:###,###,###,##0}", CDec(J1042.Text))
        End If
        J1046.Text = StrConv(J1046.Text, VbStrConv.Narrow)
        ' This Integer-to-String assignment is a narrowing conversion, which Visual Basic allows
        ' implicitly only when Option Strict is Off.
        If Decimal.TryParse(J1046.Text, Nothing) = False Then
            J1046.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J1046
            End If
        Else
            J1046.Text = String.Format("{0:###,###,###,##0}", CDec(J1046.Text))
        End If
        ' After J1046 the J11xx boxes come next, and J1051 to J1086 only come after J1136. A
        ' failure in J1101 therefore takes focus ahead of a failure in J1051.
        J1101.Text = StrConv(J1101.Text, VbStrConv.Narrow)
        ' Inside this run of twelve boxes, name order and focus order agree, from J1101 and J1102
        ' up to J1136, so the earliest failing J11 box by number is the one that gets focus.
        If Decimal.TryParse(J1101.Text, Nothing) = False Then
            J1101.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J1101
            End If
        Else
            J1101.Text = String.Format("{0:###,###,###,##0}", CDec(J1101.Text))
        End If
        J1102.Text = StrConv(J1102.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J1102.Text, Nothing) = False Then
            J1102.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J1102
            End If
        Else
            J1102.Text = String.Format("{0:###,###,###,##0}", CDec(J1102.Text))
        End If
        J1106.Text = StrConv(J1106.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J1106.Text, Nothing) = False Then
            J1106.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J1106
            End If
        Else
            J1106.Text = String.Format("{0:###,###,###,##0}", CDec(J1106.Text))
        End If
        J1111.Text = StrConv(J1111.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J1111.Text, Nothing) = False Then
            J1111.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J1111
            End If
        Else
            J1111.Text = String.Format("{0:###,###,###,##0}", CDec(J1111.Text))
        End If
        J1112.Text = StrConv(J1112.Text, VbStrConv.Narrow)
        ' A fraction with no whole part is accepted: ".4" and "0.4" both pass and are written back
        ' as "0", because the pattern keeps no decimals. The box then looks the same as a rejected
        ' entry, yet no error is raised for it.
        If Decimal.TryParse(J1112.Text, Nothing) = False Then
            J1112.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J1112
            End If
        Else
            J1112.Text = String.Format("{0:###,###,###,##0}", CDec(J1112.Text))
        End If
        J1116.Text = StrConv(J1116.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J1116.Text, Nothing) = False Then
            J1116.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J1116
            End If
        Else
            J1116.Text = String.Format("{0:###,###,###,##0}", CDec(J1116.Text))
        End If
        J1121.Text = StrConv(J1121.Text, VbStrConv.Narrow)
        ' Leading zeros are dropped by the format, so "007" becomes "7". A leading plus sign is
        ' accepted and dropped as well, so "+7" also becomes "7".
        If Decimal.TryParse(J1121.Text, Nothing) = False Then
            J1121.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J1121
            End If
        Else
            J1121.Text = String.Format("{0:###,###,###,##0}", CDec(J1121.Text))
        End If
        J1122.Text = StrConv(J1122.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J1122.Text, Nothing) = False Then
            J1122.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J1122
            End If
        Else
            J1122.Text = String.Format("{0:###,###,###,##0}", CDec(J1122.Text))
        End If
        J1126.Text = StrConv(J1126.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J1126.Text, Nothing) = False Then
            J1126.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J1126
            End If
        Else
            J1126.Text = String.Format("{0:###,###,###,##0}", CDec(J1126.Text))
        End If
        J1131.Text = StrConv(J1131.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J1131.Text, Nothing) = False Then
            J1131.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J1131
            End If
        Else
            J1131.Text = String.Format("{0:###,###,###,##0}", CDec(J1131.Text))
        End If
        J1132.Text = StrConv(J1132.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J1132.Text, Nothing) = False Then
            J1132.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J1132
            End If
        Else
            J1132.Text = String.Format("{0:###,###,###,##0}", CDec(J1132.Text))
        End If
        J1136.Text = StrConv(J1136.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J1136.Text, Nothing) = False Then
            J1136.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J1136
            End If
        Else
            J1136.Text = String.Format("{0:###,###,###,##0}", CDec(J1136.Text))
        End If
        ' The J1 group ends with J1051, J1052, J1056, J1081, J1082 and J1086. That brings the J1
        ' group to 29 boxes in all, against 14 in each of the groups that follow.
        J1051.Text = StrConv(J1051.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J1051.Text, Nothing) = False Then
            J1051.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J1051
            End If
        Else
            J1051.Text = String.Format("{0:###,###,###,##0}", CDec(J1051.Text))
        End If
        J1052.Text = StrConv(J1052.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J1052.Text, Nothing) = False Then
            J1052.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J1052
            End If
        Else
            J1052.Text = String.Format("{0:###,###,###,##0}", CDec(J1052.Text))
        End If
        J1056.Text = StrConv(J1056.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J1056.Text, Nothing) = False Then
            J1056.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J1056
            End If
        Else
            J1056.Text = String.Format("{0:###,###,###,##0}", CDec(J1056.Text))
        End If
        J1081.Text = StrConv(J1081.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J1081.Text, Nothing) = False Then
            J1081.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J1081
            End If
        Else
            J1081.Text = String.Format("{0:###,###,###,##0}", CDec(J1081.Text))
        End If
        J1082.Text = StrConv(J1082.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J1082.Text, Nothing) = False Then
            J1082.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J1082
            End If
        Else
            J1082.Text = String.Format("{0:###,###,###,##0}", CDec(J1082.Text))
        End If
        J1086.Text = StrConv(J1086.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J1086.Text, Nothing) = False Then
            J1086.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J1086
            End If
        Else
            J1086.Text = String.Format("{0:###,###,###,##0}", CDec(J1086.Text))
        End If
        ' The remaining groups follow in the order J6, J2, J7, J3, J5, J4. Each group has the same
        ' fourteen boxes, ending in 11, 12, 16, 21, 22, 26, 32, 36, 61, 62, 66, 81, 82 and 86.
        ' Focus priority follows this sequence, not the numbers in the names.
        J6011.Text = StrConv(J6011.Text, VbStrConv.Narrow)
        ' With 29 J1 boxes ahead of it, J6011 is the 30th box checked. J2011 is the 44th, J7011
        ' the 58th, J3011 the 72nd, J5011 the 86th and J4011 the 100th, and J4086 is the 113th and
        ' last.
        If Decimal.TryParse(J6011.Text, Nothing) = False Then
            J6011.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J6011
            End If
        Else
            J6011.Text = String.Format("{0:###,###,###,##0}", CDec(J6011.Text))
        End If
        J6012.Text = StrConv(J6012.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J6012.Text, Nothing) = False Then
            J6012.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J6012
            End If
        Else
            J6012.Text = String.Format("{0:###,###,###,##0}", CDec(J6012.Text))
        End If
        J6016.Text = StrConv(J6016.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J6016.Text, Nothing) = False Then
            J6016.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J6016
            End If
        Else
            J6016.Text = String.Format("{0:###,###,###,##0}", CDec(J6016.Text))
        End If
        J6021.Text = StrConv(J6021.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J6021.Text, Nothing) = False Then
            J6021.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J6021
            End If
        Else
            J6021.Text = String.Format("{0:###,###,###,##0}", CDec(J6021.Text))
        End If
        J6022.Text = StrConv(J6022.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J6022.Text, Nothing) = False Then
            J6022.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J6022
            End If
        Else
            J6022.Text = String.Format("{0:###,###,###,##0}", CDec(J6022.Text))
        End If
        J6026.Text = StrConv(J6026.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J6026.Text, Nothing) = False Then
            J6026.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J6026
            End If
        Else
            J6026.Text = String.Format("{0:###,###,###,##0}", CDec(J6026.Text))
        End If
        J6032.Text = StrConv(J6032.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J6032.Text, Nothing) = False Then
            J6032.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J6032
            End If
        Else
            J6032.Text = String.Format("{0:###,###,###,##0}", CDec(J6032.Text))
        End If
        J6036.Text = StrConv(J6036.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J6036.Text, Nothing) = False Then
            J6036.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J6036
            End If
        Else
            J6036.Text = String.Format("{0:###,###,###,##0}", CDec(J6036.Text))
        End If
        J6061.Text = StrConv(J6061.Text, VbStrConv.Narrow)
        ' A box holding only a sign, such as "-" or "+", has no digits and fails. It is reset to
        ' "0" in the same way as an empty box.
        If Decimal.TryParse(J6061.Text, Nothing) = False Then
            J6061.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J6061
            End If
        Else
            J6061.Text = String.Format("{0:###,###,###,##0}", CDec(J6061.Text))
        End If
        J6062.Text = StrConv(J6062.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J6062.Text, Nothing) = False Then
            J6062.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J6062
            End If
        Else
            J6062.Text = String.Format("{0:###,###,###,##0}", CDec(J6062.Text))
        End If
        J6066.Text = StrConv(J6066.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J6066.Text, Nothing) = False Then
            J6066.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J6066
            End If
        Else
            J6066.Text = String.Format("{0:###,###,###,##0}", CDec(J6066.Text))
        End If
        J6081.Text = StrConv(J6081.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J6081.Text, Nothing) = False Then
            J6081.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J6081
            End If
        Else
            J6081.Text = String.Format("{0:###,###,###,##0}", CDec(J6081.Text))
        End If
        J6082.Text = StrConv(J6082.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J6082.Text, Nothing) = False Then
            J6082.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J6082
            End If
        Else
            J6082.Text = String.Format("{0:###,###,###,##0}", CDec(J6082.Text))
        End If
        J6086.Text = StrConv(J6086.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J6086.Text, Nothing) = False Then
            J6086.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J6086
            End If
        Else
            J6086.Text = String.Format("{0:###,###,###,##0}", CDec(J6086.Text))
        End If
        J2011.Text = StrConv(J2011.Text, VbStrConv.Narrow)
        ' Text that mixes digits with letters or other symbols, such as "12a" or "1/2", fails as a
        ' whole. Nothing is kept from its digits, and the box is reset to "0".
        If Decimal.TryParse(J2011.Text, Nothing) = False Then
            J2011.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J2011
            End If
        Else
            J2011.Text = String.Format("{0:###,###,###,##0}", CDec(J2011.Text))
        End If
        J2012.Text = StrConv(J2012.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J2012.Text, Nothing) = False Then
            J2012.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J2012
            End If
        Else
            J2012.Text = String.Format("{0:###,###,###,##0}", CDec(J2012.Text))
        End If
        J2016.Text = StrConv(J2016.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J2016.Text, Nothing) = False Then
            J2016.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J2016
            End If
        Else
            J2016.Text = String.Format("{0:###,###,###,##0}", CDec(J2016.Text))
        End If
        J2021.Text = StrConv(J2021.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J2021.Text, Nothing) = False Then
            J2021.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J2021
            End If
        Else
            J2021.Text = String.Format("{0:###,###,###,##0}", CDec(J2021.Text))
        End If
        J2022.Text = StrConv(J2022.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J2022.Text, Nothing) = False Then
            J2022.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J2022
            End If
        Else
            J2022.Text = String.Format("{0:###,###,###,##0}", CDec(J2022.Text))
        End If
        J2026.Text = StrConv(J2026.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J2026.Text, Nothing) = False Then
            J2026.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J2026
            End If
        Else
            J2026.Text = String.Format("{0:###,###,###,##0}", CDec(J2026.Text))
        End If
        J2032.Text = StrConv(J2032.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J2032.Text, Nothing) = False Then
            J2032.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J2032
            End If
        Else
            J2032.Text = String.Format("{0:###,###,###,##0}", CDec(J2032.Text))
        End If
        J2036.Text = StrConv(J2036.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J2036.Text, Nothing) = False Then
            J2036.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J2036
            End If
        Else
            J2036.Text = String.Format("{0:###,###,###,##0}", CDec(J2036.Text))
        End If
        J2061.Text = StrConv(J2061.Text, VbStrConv.Narrow)
        ' A decimal point after digits with nothing following it, as in "12.", is accepted and
        ' written back as "12".
        If Decimal.TryParse(J2061.Text, Nothing) = False Then
            J2061.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J2061
            End If
        Else
            J2061.Text = String.Format("{0:###,###,###,##0}", CDec(J2061.Text))
        End If
        J2062.Text = StrConv(J2062.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J2062.Text, Nothing) = False Then
            J2062.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J2062
            End If
        Else
            J2062.Text = String.Format("{0:###,###,###,##0}", CDec(J2062.Text))
        End If
        J2066.Text = StrConv(J2066.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J2066.Text, Nothing) = False Then
            J2066.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J2066
            End If
        Else
            J2066.Text = String.Format("{0:###,###,###,##0}", CDec(J2066.Text))
        End If
        J2081.Text = StrConv(J2081.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J2081.Text, Nothing) = False Then
            J2081.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J2081
            End If
        Else
            J2081.Text = String.Format("{0:###,###,###,##0}", CDec(J2081.Text))
        End If
        J2082.Text = StrConv(J2082.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J2082.Text, Nothing) = False Then
            J2082.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J2082
            End If
        Else
            J2082.Text = String.Format("{0:###,###,###,##0}", CDec(J2082.Text))
        End If
        J2086.Text = StrConv(J2086.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J2086.Text, Nothing) = False Then
            J2086.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J2086
            End If
        Else
            J2086.Text = String.Format("{0:###,###,###,##0}", CDec(J2086.Text))
        End If
        J7011.Text = StrConv(J7011.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J7011.Text, Nothing) = False Then
            J7011.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J7011
            End If
        Else
            J7011.Text = String.Format("{0:###,###,###,##0}", CDec(J7011.Text))
        End If
        J7012.Text = StrConv(J7012.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J7012.Text, Nothing) = False Then
            J7012.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J7012
            End If
        Else
            J7012.Text = String.Format("{0:###,###,###,##0}", CDec(J7012.Text))
        End If
        J7016.Text = StrConv(J7016.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J7016.Text, Nothing) = False Then
            J7016.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J7016
            End If
        Else
            J7016.Text = String.Format("{0:###,###,###,##0}", CDec(J7016.Text))
        End If
        J7021.Text = StrConv(J7021.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J7021.Text, Nothing) = False Then
            J7021.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J7021
            End If
        Else
            J7021.Text = String.Format("{0:###,###,###,##0}", CDec(J7021.Text))
        End If
        J7022.Text = StrConv(J7022.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J7022.Text, Nothing) = False Then
            J7022.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J7022
            End If
        Else
            J7022.Text = String.Format("{0:###,###,###,##0}", CDec(J7022.Text))
        End If
        J7026.Text = StrConv(J7026.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J7026.Text, Nothing) = False Then
            J7026.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J7026
            End If
        Else
            J7026.Text = String.Format("{0:###,###,###,##0}", CDec(J7026.Text))
        End If
        J7032.Text = StrConv(J7032.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J7032.Text, Nothing) = False Then
            J7032.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J7032
            End If
        Else
            J7032.Text = String.Format("{0:###,###,###,##0}", CDec(J7032.Text))
        End If
        J7036.Text = StrConv(J7036.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J7036.Text, Nothing) = False Then
            J7036.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J7036
            End If
        Else
            J7036.Text = String.Format("{0:###,###,###,##0}", CDec(J7036.Text))
        End If
        J7061.Text = StrConv(J7061.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J7061.Text, Nothing) = False Then
            J7061.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J7061
            End If
        Else
            J7061.Text = String.Format("{0:###,###,###,##0}", CDec(J7061.Text))
        End If
        J7062.Text = StrConv(J7062.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J7062.Text, Nothing) = False Then
            J7062.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J7062
            End If
        Else
            J7062.Text = String.Format("{0:###,###,###,##0}", CDec(J7062.Text))
        End If
        J7066.Text = StrConv(J7066.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J7066.Text, Nothing) = False Then
            J7066.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J7066
            End If
        Else
            J7066.Text = String.Format("{0:###,###,###,##0}", CDec(J7066.Text))
        End If
        J7081.Text = StrConv(J7081.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J7081.Text, Nothing) = False Then
            J7081.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J7081
            End If
        Else
            J7081.Text = String.Format("{0:###,###,###,##0}", CDec(J7081.Text))
        End If
        J7082.Text = StrConv(J7082.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J7082.Text, Nothing) = False Then
            J7082.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J7082
            End If
        Else
            J7082.Text = String.Format("{0:###,###,###,##0}", CDec(J7082.Text))
        End If
        J7086.Text = StrConv(J7086.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J7086.Text, Nothing) = False Then
            J7086.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J7086
            End If
        Else
            J7086.Text = String.Format("{0:###,###,###,##0}", CDec(J7086.Text))
        End If
        J3011.Text = StrConv(J3011.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J3011.Text, Nothing) = False Then
            J3011.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J3011
            End If
        Else
            J3011.Text = String.Format("{0:###,###,###,##0}", CDec(J3011.Text))
        End If
        J3012.Text = StrConv(J3012.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J3012.Text, Nothing) = False Then
            J3012.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J3012
            End If
        Else
            J3012.Text = String.Format("{0:###,###,###,##0}", CDec(J3012.Text))
        End If
        J3016.Text = StrConv(J3016.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J3016.Text, Nothing) = False Then
            J3016.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J3016
            End If
        Else
            J3016.Text = String.Format("{0:###,###,###,##0}", CDec(J3016.Text))
        End If
        J3021.Text = StrConv(J3021.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J3021.Text, Nothing) = False Then
            J3021.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J3021
            End If
        Else
            J3021.Text = String.Format("{0:###,###,###,##0}", CDec(J3021.Text))
        End If
        J3022.Text = StrConv(J3022.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J3022.Text, Nothing) = False Then
            J3022.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J3022
            End If
        Else
            J3022.Text = String.Format("{0:###,###,###,##0}", CDec(J3022.Text))
        End If
        J3026.Text = StrConv(J3026.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J3026.Text, Nothing) = False Then
            J3026.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J3026
            End If
        Else
            J3026.Text = String.Format("{0:###,###,###,##0}", CDec(J3026.Text))
        End If
        J3032.Text = StrConv(J3032.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J3032.Text, Nothing) = False Then
            J3032.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J3032
            End If
        Else
            J3032.Text = String.Format("{0:###,###,###,##0}", CDec(J3032.Text))
        End If
        J3036.Text = StrConv(J3036.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J3036.Text, Nothing) = False Then
            J3036.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J3036
            End If
        Else
            J3036.Text = String.Format("{0:###,###,###,##0}", CDec(J3036.Text))
        End If
        J3061.Text = StrConv(J3061.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J3061.Text, Nothing) = False Then
            J3061.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J3061
            End If
        Else
            J3061.Text = String.Format("{0:###,###,###,##0}", CDec(J3061.Text))
        End If
        J3062.Text = StrConv(J3062.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J3062.Text, Nothing) = False Then
            J3062.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J3062
            End If
        Else
            J3062.Text = String.Format("{0:###,###,###,##0}", CDec(J3062.Text))
        End If
        J3066.Text = StrConv(J3066.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J3066.Text, Nothing) = False Then
            J3066.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J3066
            End If
        Else
            J3066.Text = String.Format("{0:###,###,###,##0}", CDec(J3066.Text))
        End If
        J3081.Text = StrConv(J3081.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J3081.Text, Nothing) = False Then
            J3081.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J3081
            End If
        Else
            J3081.Text = String.Format("{0:###,###,###,##0}", CDec(J3081.Text))
        End If
        J3082.Text = StrConv(J3082.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J3082.Text, Nothing) = False Then
            J3082.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J3082
            End If
        Else
            J3082.Text = String.Format("{0:###,###,###,##0}", CDec(J3082.Text))
        End If
        J3086.Text = StrConv(J3086.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J3086.Text, Nothing) = False Then
            J3086.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J3086
            End If
        Else
            J3086.Text = String.Format("{0:###,###,###,##0}", CDec(J3086.Text))
        End If
        J5011.Text = StrConv(J5011.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J5011.Text, Nothing) = False Then
            J5011.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J5011
            End If
        Else
            J5011.Text = String.Format("{0:###,###,###,##0}", CDec(J5011.Text))
        End If
        J5012.Text = StrConv(J5012.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J5012.Text, Nothing) = False Then
            J5012.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J5012
            End If
        Else
            J5012.Text = String.Format("{0:###,###,###,##0}", CDec(J5012.Text))
        End If
        J5016.Text = StrConv(J5016.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J5016.Text, Nothing) = False Then
            J5016.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J5016
            End If
        Else
            J5016.Text = String.Format("{0:###,###,###,##0}", CDec(J5016.Text))
        End If
        J5021.Text = StrConv(J5021.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J5021.Text, Nothing) = False Then
            J5021.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J5021
            End If
        Else
            J5021.Text = String.Format("{0:###,###,###,##0}", CDec(J5021.Text))
        End If
        J5022.Text = StrConv(J5022.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J5022.Text, Nothing) = False Then
            J5022.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J5022
            End If
        Else
            J5022.Text = String.Format("{0:###,###,###,##0}", CDec(J5022.Text))
        End If
        J5026.Text = StrConv(J5026.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J5026.Text, Nothing) = False Then
            J5026.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J5026
            End If
        Else
            J5026.Text = String.Format("{0:###,###,###,##0}", CDec(J5026.Text))
        End If
        J5032.Text = StrConv(J5032.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J5032.Text, Nothing) = False Then
            J5032.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J5032
            End If
        Else
            J5032.Text = String.Format("{0:###,###,###,##0}", CDec(J5032.Text))
        End If
        J5036.Text = StrConv(J5036.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J5036.Text, Nothing) = False Then
            J5036.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J5036
            End If
        Else
            J5036.Text = String.Format("{0:###,###,###,##0}", CDec(J5036.Text))
        End If
        J5061.Text = StrConv(J5061.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J5061.Text, Nothing) = False Then
            J5061.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J5061
            End If
        Else
            J5061.Text = String.Format("{0:###,###,###,##0}", CDec(J5061.Text))
        End If
        J5062.Text = StrConv(J5062.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J5062.Text, Nothing) = False Then
            J5062.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J5062
            End If
        Else
            J5062.Text = String.Format("{0:###,###,###,##0}", CDec(J5062.Text))
        End If
        J5066.Text = StrConv(J5066.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J5066.Text, Nothing) = False Then
            J5066.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J5066
            End If
        Else
            J5066.Text = String.Format("{0:###,###,###,##0}", CDec(J5066.Text))
        End If
        J5081.Text = StrConv(J5081.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J5081.Text, Nothing) = False Then
            J5081.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J5081
            End If
        Else
            J5081.Text = String.Format("{0:###,###,###,##0}", CDec(J5081.Text))
        End If
        J5082.Text = StrConv(J5082.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J5082.Text, Nothing) = False Then
            J5082.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J5082
            End If
        Else
            J5082.Text = String.Format("{0:###,###,###,##0}", CDec(J5082.Text))
        End If
        J5086.Text = StrConv(J5086.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J5086.Text, Nothing) = False Then
            J5086.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J5086
            End If
        Else
            J5086.Text = String.Format("{0:###,###,###,##0}", CDec(J5086.Text))
        End If
        ' The J4 boxes are checked last, so one of them gets focus only when every box above it
        ' passed.
        J4011.Text = StrConv(J4011.Text, VbStrConv.Narrow)
        ' If every box before this one is valid and J4011 is blank, this is the block that sets
        ' ErrFlg, and J4011 both becomes "0" and receives focus.
        If Decimal.TryParse(J4011.Text, Nothing) = False Then
            J4011.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J4011
            End If
        Else
            J4011.Text = String.Format("{0:###,###,###,##0}", CDec(J4011.Text))
        End If
        J4012.Text = StrConv(J4012.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J4012.Text, Nothing) = False Then
            J4012.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J4012
            End If
        Else
            J4012.Text = String.Format("{0:###,###,###,##0}", CDec(J4012.Text))
        End If
        J4016.Text = StrConv(J4016.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J4016.Text, Nothing) = False Then
            J4016.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J4016
            End If
        Else
            J4016.Text = String.Format("{0:###,###,###,##0}", CDec(J4016.Text))
        End If
        J4021.Text = StrConv(J4021.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J4021.Text, Nothing) = False Then
            J4021.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J4021
            End If
        Else
            J4021.Text = String.Format("{0:###,###,###,##0}", CDec(J4021.Text))
        End If
        J4022.Text = StrConv(J4022.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J4022.Text, Nothing) = False Then
            J4022.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J4022
            End If
        Else
            J4022.Text = String.Format("{0:###,###,###,##0}", CDec(J4022.Text))
        End If
        J4026.Text = StrConv(J4026.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J4026.Text, Nothing) = False Then
            J4026.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J4026
            End If
        Else
            J4026.Text = String.Format("{0:###,###,###,##0}", CDec(J4026.Text))
        End If
        J4032.Text = StrConv(J4032.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J4032.Text, Nothing) = False Then
            J4032.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J4032
            End If
        Else
            J4032.Text = String.Format("{0:###,###,###,##0}", CDec(J4032.Text))
        End If
        J4036.Text = StrConv(J4036.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J4036.Text, Nothing) = False Then
            J4036.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J4036
            End If
        Else
            J4036.Text = String.Format("{0:###,###,###,##0}", CDec(J4036.Text))
        End If
        J4061.Text = StrConv(J4061.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J4061.Text, Nothing) = False Then
            J4061.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J4061
            End If
        Else
            J4061.Text = String.Format("{0:###,###,###,##0}", CDec(J4061.Text))
        End If
        J4062.Text = StrConv(J4062.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J4062.Text, Nothing) = False Then
            J4062.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J4062
            End If
        Else
            J4062.Text = String.Format("{0:###,###,###,##0}", CDec(J4062.Text))
        End If
        J4066.Text = StrConv(J4066.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J4066.Text, Nothing) = False Then
            J4066.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J4066
            End If
        Else
            J4066.Text = String.Format("{0:###,###,###,##0}", CDec(J4066.Text))
        End If
        J4081.Text = StrConv(J4081.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J4081.Text, Nothing) = False Then
            J4081.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J4081
            End If
        Else
            J4081.Text = String.Format("{0:###,###,###,##0}", CDec(J4081.Text))
        End If
        J4082.Text = StrConv(J4082.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J4082.Text, Nothing) = False Then
            J4082.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J4082
            End If
        Else
            J4082.Text = String.Format("{0:###,###,###,##0}", CDec(J4082.Text))
        End If
        ' If J4086 is the only bad box on the page, ErrFlg is still False when this test runs, so
        ' this block alone sets both the flag and the focus target.
        J4086.Text = StrConv(J4086.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J4086.Text, Nothing) = False Then
            J4086.Text = 0
            If Not ErrFlg Then
                ErrFlg = True
                ErrFocus = J4086
            End If
        Else
            ' This is the last box processed. After this branch ErrFlg and ErrFocus are final, and
            ' the method moves on to the single report below.
            J4086.Text = String.Format("{0:###,###,###,##0}", CDec(J4086.Text))
        End If

        ' Reached only after all 113 boxes are processed. One message covers any number of
        ' failures, and no box is reported by name.
        If ErrFlg Then
            ' The message call comes after the last block, so by the time the message appears
            ' every box already shows its final text for this call, whether that is a zero or a
            ' reformatted amount.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' ErrFocus cannot be Nothing here, because it is set in the same branch that first
            ' sets ErrFlg.
            ErrFocus.Focus()
            ' The boxes keep the zeros and formatted values written above. Returning False does
            ' not bring back what the user typed.
            Return False
        End If

        ' Every box now holds text produced by the format pattern: only digits, group separators
        ' and possibly a leading minus sign.
        Return True
    End Function

End Class
