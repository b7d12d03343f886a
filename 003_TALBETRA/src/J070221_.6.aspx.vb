' Validates and rewrites forty-seven amount text boxes on this page in one pass of Gamen_Check,
' which returns True only when all of them held numbers. Each box goes through the same steps, in
' ascending order of the number in its name. Its text is narrowed to half-width and tested as a
' Decimal. It is then written back either as a comma-grouped whole number or as 0. The blocks
' share only the error flag and the reference to the first failing box, and together these decide
' whether one JMsgBox call is made and where the cursor lands. The import lets that reference be
' typed as TextBox.
Imports System.Web.UI.WebControls

Partial Public Class J070221画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 画面チェック
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        ' Returns True only when every amount field held a number. On False, the message has
        ' already been shown and the cursor moved, and each bad field already reads 0. Every field
        ' is rewritten in place either way, so the text boxes never hold the raw input after this
        ' runs.
        Gamen_Check = False

        ' N_Set turns True at the first invalid field and is never set back to False, so ErrObject
        ' keeps the earliest bad field in the order of the blocks below. Moving a block up or down
        ' changes which field receives the cursor when several fields are wrong.
        Dim N_Set As Boolean = False     '入力チェック
        ' ErrObject is assigned only in the same step that sets N_Set to True, so it is never
        ' Nothing when Focus is called at the end. Any new block must keep both assignments
        ' together.
        Dim ErrObject As TextBox = Nothing  'Errオブジェクト

        'Ｈ’控除の寄附金のある項目
        'N01()雑損（損害+取得）
        '-------------------------------------------------------------------------
        J0011.Text = StrConv(J0011.Text, vbNarrow)
        ' StrConv with vbNarrow runs before the test so that full-width digits from a Japanese
        ' IME, such as "１２３", reach Decimal.TryParse and Decimal.Parse as "123". If the order were
        ' swapped, full-width input would be rejected. An empty box fails the test, so a blank
        ' field is reset to 0 and counted as an error like any other non-number.
        If Not Decimal.TryParse(J0011.Text, Nothing) Then
            ' The integer 0 is converted to the text "0", so the typed value is discarded. When
            ' the message appears, the user sees 0 in the bad field rather than what was entered.
            J0011.Text = 0
            ' Later invalid fields are still reset to 0 but do not replace the field already
            ' recorded for focus.
            If N_Set = False Then
                ' J0011 is the first block, so the flag is always False when this line is reached,
                ' and a bad J0011 always wins the focus.
                N_Set = True
                ' ErrObject holds a reference to the page's own control rather than to its text,
                ' so the Focus call at the end acts on the box the user sees.
                ErrObject = J0011
            End If
        Else
            ' The custom format puts a group separator every three digits and rounds away any
            ' fraction. For example, 1234567 becomes "1,234,567", 1234.6 becomes "1,235" and -5000
            ' becomes "-5,000", while 0 stays "0" because of the final 0 placeholder.
            ' Decimal.Parse uses the same current-culture separator, so a value already formatted
            ' on an earlier postback parses again to the same number.
            J0011.Text = String.Format("{0:###,###,###,##0}", CDec(J0011.Text))
        End If
        'N01()雑損（寄附金）
        '-------------------------------------------------------------------------
        J0012.Text = StrConv(J0012.Text, vbNarrow)
        ' From here on, each block differs only in its text box. A new field needs all four steps
        ' in the same order: narrow, test, reset to 0 and flag if it is the first error, otherwise
        ' format.
        If Not Decimal.TryParse(J0012.Text, Nothing) Then
            ' Assigning the integer 0 to Text relies on VB's implicit Integer-to-String
            ' conversion, which compiles only when Option Strict is Off for this file.
            J0012.Text = 0
            ' For example, if J0011 is valid and J0012 holds "abc", the flag is still False here,
            ' so J0012 becomes the focus target and later failures no longer change it.
            If N_Set = False Then
                N_Set = True
                ErrObject = J0012
            End If
        Else
            ' Full-width input such as "１２，３４５" is narrowed above to "12,345", parses as 12345 and
            ' is written back as "12,345".
            J0012.Text = String.Format("{0:###,###,###,##0}", CDec(J0012.Text))
        End If
        'N02()医療
        '-------------------------------------------------------------------------
        J0015.Text = StrConv(J0015.Text, vbNarrow)
        ' TryParse here uses NumberStyles.Number with the current culture, so surrounding spaces,
        ' a leading or trailing sign, one decimal point and group separators are accepted, while
        ' currency symbols, parentheses and exponents make the test fail.
        If Not Decimal.TryParse(J0015.Text, Nothing) Then
            J0015.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0015
            End If
        Else
            ' The custom format rounds midpoints away from zero, so "1.5" is written back as "2"
            ' and "-2.5" as "-3". The box ends up with a whole number even though TryParse
            ' accepted the fraction.
            J0015.Text = String.Format("{0:###,###,###,##0}", CDec(J0015.Text))
        End If
        'N02()医療（寄附金）
        '-------------------------------------------------------------------------
        J0016.Text = StrConv(J0016.Text, vbNarrow)
        ' Passing Nothing as the output argument makes VB pass a temporary, so the parsed value is
        ' discarded, and the Else branch parses the same narrowed text again with CDec under the
        ' same current culture.
        If Not Decimal.TryParse(J0016.Text, Nothing) Then
            J0016.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0016
            End If
        Else
            ' Surrounding spaces pass the test, so " 300 " becomes "300", but an embedded space as
            ' in "3 00" fails and resets the box to 0.
            J0016.Text = String.Format("{0:###,###,###,##0}", CDec(J0016.Text))
        End If
        'N02()介護
        '-------------------------------------------------------------------------
        J0017.Text = StrConv(J0017.Text, vbNarrow)
        If Not Decimal.TryParse(J0017.Text, Nothing) Then
            J0017.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0017
            End If
        Else
            ' A currency sign as in "¥500" is outside NumberStyles.Number, so the test fails and
            ' the box is reset to 0 even though the digits themselves are valid.
            J0017.Text = String.Format("{0:###,###,###,##0}", CDec(J0017.Text))
        End If
        'N03()社会保険料
        '-------------------------------------------------------------------------
        J0031.Text = StrConv(J0031.Text, vbNarrow)
        ' When J0017 and this box both fail, J0017 already holds the focus slot, so this block
        ' only resets J0031 to 0.
        If Not Decimal.TryParse(J0031.Text, Nothing) Then
            J0031.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0031
            End If
        Else
            ' Exponent notation is not accepted, so "1e3" fails and becomes 0 rather than "1,000".
            J0031.Text = String.Format("{0:###,###,###,##0}", CDec(J0031.Text))
        End If
        'N03()社会保険料寄附金
        '-------------------------------------------------------------------------
        J0032.Text = StrConv(J0032.Text, vbNarrow)
        If Not Decimal.TryParse(J0032.Text, Nothing) Then
            J0032.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0032
            End If
        Else
            ' A trailing sign is accepted, so "500-" parses as -500 and is written back as "-500".
            ' After formatting, the sign always leads.
            J0032.Text = String.Format("{0:###,###,###,##0}", CDec(J0032.Text))
        End If
        'N04()生命保険料
        '-------------------------------------------------------------------------
        J0035.Text = StrConv(J0035.Text, vbNarrow)
        ' Values beyond the Decimal range, about 7.9 × 10^28, make TryParse return False instead
        ' of throwing, so an overlong digit string is treated as an error and reset to 0.
        If Not Decimal.TryParse(J0035.Text, Nothing) Then
            J0035.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0035
            End If
        Else
            ' Numbers longer than the eleven digit placeholders in the pattern keep all their
            ' digits and grouping, so 123456789012345 becomes "123,456,789,012,345".
            J0035.Text = String.Format("{0:###,###,###,##0}", CDec(J0035.Text))
        End If
        'N04()生命保険料寄附金
        '-------------------------------------------------------------------------
        J0036.Text = StrConv(J0036.Text, vbNarrow)
        ' Parentheses for a negative amount, as in "(100)", are outside NumberStyles.Number, so
        ' that form fails and the box becomes 0.
        If Not Decimal.TryParse(J0036.Text, Nothing) Then
            J0036.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0036
            End If
        Else
            ' A leading plus sign is accepted and dropped, so "+100" is written back as "100".
            J0036.Text = String.Format("{0:###,###,###,##0}", CDec(J0036.Text))
        End If
        'N05()地震保険料
        '-------------------------------------------------------------------------
        J0037.Text = StrConv(J0037.Text, vbNarrow)
        ' The positions of group separators are not checked, so "1,2,3" parses as 123 and is
        ' rewritten as "123".
        If Not Decimal.TryParse(J0037.Text, Nothing) Then
            J0037.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0037
            End If
        Else
            J0037.Text = String.Format("{0:###,###,###,##0}", CDec(J0037.Text))
        End If
        'N05()地震保険料寄附金
        '-------------------------------------------------------------------------
        J0051.Text = StrConv(J0051.Text, vbNarrow)
        ' A single failing box among all forty-seven is enough. If only this one fails, the flag
        ' is raised here and the function returns False.
        If Not Decimal.TryParse(J0051.Text, Nothing) Then
            J0051.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0051
            End If
        Else
            ' Full-width minus and period are narrowed too, so "－１２．５" reaches the test as "-12.5"
            ' and is written back as "-13".
            J0051.Text = String.Format("{0:###,###,###,##0}", CDec(J0051.Text))
        End If
        'N07()住宅ローン（国民年金基金掛金）
        '-------------------------------------------------------------------------
        J0052.Text = StrConv(J0052.Text, vbNarrow)
        ' Whitespace-only text such as "   " fails just like an empty box. It becomes 0 and raises
        ' the flag if no earlier box has.
        If Not Decimal.TryParse(J0052.Text, Nothing) Then
            J0052.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0052
            End If
        Else
            J0052.Text = String.Format("{0:###,###,###,##0}", CDec(J0052.Text))
        End If
        'N07()住宅ローン（新生・旧長期ローン減税額）
        '-------------------------------------------------------------------------
        J0055.Text = StrConv(J0055.Text, vbNarrow)
        ' Narrowing changes only characters that have a half-width form, so "１２万" becomes "12万",
        ' which still fails and resets the box to 0.
        If Not Decimal.TryParse(J0055.Text, Nothing) Then
            J0055.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0055
            End If
        Else
            J0055.Text = String.Format("{0:###,###,###,##0}", CDec(J0055.Text))
        End If
        'N07()住宅（ｻｰﾋﾞｽ・寄附金）
        '-------------------------------------------------------------------------
        J0056.Text = StrConv(J0056.Text, vbNarrow)
        ' Each block reads and writes only its own box, so a failure here does not stop later
        ' boxes from being narrowed and formatted. Every box is processed on every call.
        If Not Decimal.TryParse(J0056.Text, Nothing) Then
            J0056.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0056
            End If
        Else
            J0056.Text = String.Format("{0:###,###,###,##0}", CDec(J0056.Text))
        End If
        'N10()小規模企業共済掛金
        '-------------------------------------------------------------------------
        J0057.Text = StrConv(J0057.Text, vbNarrow)
        ' The 0 written on failure is itself a valid number. If the user resubmits without
        ' editing, this box passes and shows "0", and only a box that again holds non-numeric text
        ' fails.
        If Not Decimal.TryParse(J0057.Text, Nothing) Then
            J0057.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0057
            End If
        Else
            J0057.Text = String.Format("{0:###,###,###,##0}", CDec(J0057.Text))
        End If
        'N10()小規模企業共済掛金寄附金
        '-------------------------------------------------------------------------
        J0071.Text = StrConv(J0071.Text, vbNarrow)
        ' Once any earlier block has set the flag, this test is False and the two assignments
        ' below are skipped, so the recorded box stays as it was.
        If Not Decimal.TryParse(J0071.Text, Nothing) Then
            J0071.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0071
            End If
        Else
            J0071.Text = String.Format("{0:###,###,###,##0}", CDec(J0071.Text))
        End If
        'N13()配偶者特別（給与所得者の場合）
        '-------------------------------------------------------------------------
        J0072.Text = StrConv(J0072.Text, vbNarrow)
        If Not Decimal.TryParse(J0072.Text, Nothing) Then
            J0072.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0072
            End If
        Else
            J0072.Text = String.Format("{0:###,###,###,##0}", CDec(J0072.Text))
        End If
        'N13()配偶者特別（給与所得者の場合）寄附金
        '-------------------------------------------------------------------------
        J0075.Text = StrConv(J0075.Text, vbNarrow)
        ' No range check is made. Negative values and zero pass just like positive ones, so the
        ' only way to fail is text that is not a number.
        If Not Decimal.TryParse(J0075.Text, Nothing) Then
            J0075.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0075
            End If
        Else
            J0075.Text = String.Format("{0:###,###,###,##0}", CDec(J0075.Text))
        End If
        'N14()配偶者特別（給与所得者（本人）寄附金
        '-------------------------------------------------------------------------
        J0076.Text = StrConv(J0076.Text, vbNarrow)
        ' A trailing decimal point as in "100." is accepted, and the value is written back as
        ' "100".
        If Not Decimal.TryParse(J0076.Text, Nothing) Then
            J0076.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0076
            End If
        Else
            J0076.Text = String.Format("{0:###,###,###,##0}", CDec(J0076.Text))
        End If
        'N14()配偶者特別（給与所得者の場合）
        '-------------------------------------------------------------------------
        J0091.Text = StrConv(J0091.Text, vbNarrow)
        If Not Decimal.TryParse(J0091.Text, Nothing) Then
            J0091.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0091
            End If
        Else
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))
        End If
        'N14()配偶者特別（給与所得者の場合）寄附金
        '-------------------------------------------------------------------------
        J0092.Text = StrConv(J0092.Text, vbNarrow)
        ' The grouped text written back here is what the next postback submits. Its commas are
        ' accepted by the test because NumberStyles.Number allows group separators.
        If Not Decimal.TryParse(J0092.Text, Nothing) Then
            J0092.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0092
            End If
        Else
            J0092.Text = String.Format("{0:###,###,###,##0}", CDec(J0092.Text))
        End If
        'N14()配偶者特別（給与所得者（本人）寄附金
        '-------------------------------------------------------------------------
        J0095.Text = StrConv(J0095.Text, vbNarrow)
        ' A leading decimal point as in ".6" is accepted, and the value rounds to "1" when written
        ' back.
        If Not Decimal.TryParse(J0095.Text, Nothing) Then
            J0095.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0095
            End If
        Else
            J0095.Text = String.Format("{0:###,###,###,##0}", CDec(J0095.Text))
        End If
        'N14()配偶者特別（給与所得者の場合）
        '-------------------------------------------------------------------------
        J0096.Text = StrConv(J0096.Text, vbNarrow)
        ' Boxes that share a label comment, such as this one and J0091, are still checked
        ' independently. The labels play no part in the logic.
        If Not Decimal.TryParse(J0096.Text, Nothing) Then
            J0096.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0096
            End If
        Else
            J0096.Text = String.Format("{0:###,###,###,##0}", CDec(J0096.Text))
        End If
        'N14()配偶者特別（給与所得者の場合）寄附金
        '-------------------------------------------------------------------------
        J0111.Text = StrConv(J0111.Text, vbNarrow)
        If Not Decimal.TryParse(J0111.Text, Nothing) Then
            J0111.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0111
            End If
        Else
            J0111.Text = String.Format("{0:###,###,###,##0}", CDec(J0111.Text))
        End If
        'N14()配偶者特別（給与所得者（本人）寄附金
        '-------------------------------------------------------------------------
        J0112.Text = StrConv(J0112.Text, vbNarrow)
        If Not Decimal.TryParse(J0112.Text, Nothing) Then
            J0112.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0112
            End If
        Else
            J0112.Text = String.Format("{0:###,###,###,##0}", CDec(J0112.Text))
        End If
        'N15()配偶者特別（給与所得者（本人）寄附金
        '-------------------------------------------------------------------------
        J0115.Text = StrConv(J0115.Text, vbNarrow)
        ' Two decimal points, as in "1.2.3", fail the test even though repeated group separators
        ' pass, so this box would be reset to 0.
        If Not Decimal.TryParse(J0115.Text, Nothing) Then
            J0115.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0115
            End If
        Else
            J0115.Text = String.Format("{0:###,###,###,##0}", CDec(J0115.Text))
        End If
        'N15()配偶者特別（給与所得者の場合）
        '-------------------------------------------------------------------------
        J0116.Text = StrConv(J0116.Text, vbNarrow)
        ' If J0115 and this box both fail, J0115 receives the cursor and J0116 only shows 0, with
        ' nothing pointing the user to it.
        If Not Decimal.TryParse(J0116.Text, Nothing) Then
            J0116.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0116
            End If
        Else
            J0116.Text = String.Format("{0:###,###,###,##0}", CDec(J0116.Text))
        End If
        'N16()配偶者特別（給与所得者の場合）寄附金
        '-------------------------------------------------------------------------
        J0131.Text = StrConv(J0131.Text, vbNarrow)
        If Not Decimal.TryParse(J0131.Text, Nothing) Then
            J0131.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0131
            End If
        Else
            J0131.Text = String.Format("{0:###,###,###,##0}", CDec(J0131.Text))
        End If
        'N16()配偶者特別（給与所得者（本人）寄附金
        '-------------------------------------------------------------------------
        J0132.Text = StrConv(J0132.Text, vbNarrow)
        ' A leading sign and a trailing sign together, as in "-5-", fail the test, because only
        ' one sign is allowed.
        If Not Decimal.TryParse(J0132.Text, Nothing) Then
            J0132.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0132
            End If
        Else
            J0132.Text = String.Format("{0:###,###,###,##0}", CDec(J0132.Text))
        End If
        'N19()障害者().
        '-------------------------------------------------------------------------
        J0135.Text = StrConv(J0135.Text, vbNarrow)
        If Not Decimal.TryParse(J0135.Text, Nothing) Then
            J0135.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0135
            End If
        Else
            J0135.Text = String.Format("{0:###,###,###,##0}", CDec(J0135.Text))
        End If
        'N19()障害者().
        '-------------------------------------------------------------------------
        J0136.Text = StrConv(J0136.Text, vbNarrow)
        If Not Decimal.TryParse(J0136.Text, Nothing) Then
            J0136.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0136
            End If
        Else
            J0136.Text = String.Format("{0:###,###,###,##0}", CDec(J0136.Text))
        End If
        'N20()寡婦()
        '-------------------------------------------------------------------------
        J0137.Text = StrConv(J0137.Text, vbNarrow)
        If Not Decimal.TryParse(J0137.Text, Nothing) Then
            J0137.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0137
            End If
        Else
            J0137.Text = String.Format("{0:###,###,###,##0}", CDec(J0137.Text))
        End If
        'N21()寡婦()
        '-------------------------------------------------------------------------
        J0141.Text = StrConv(J0141.Text, vbNarrow)
        If Not Decimal.TryParse(J0141.Text, Nothing) Then
            J0141.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0141
            End If
        Else
            J0141.Text = String.Format("{0:###,###,###,##0}", CDec(J0141.Text))
        End If
        '----------------------------------------------------------------------
        J0142.Text = StrConv(J0142.Text, vbNarrow)
        If Not Decimal.TryParse(J0142.Text, Nothing) Then
            J0142.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0142
            End If
        Else
            J0142.Text = String.Format("{0:###,###,###,##0}", CDec(J0142.Text))
        End If
        'N22()勤労者()
        '-------------------------------------------------------------------------
        J0145.Text = StrConv(J0145.Text, vbNarrow)
        ' After formatting, the text holds only digits, group separators and possibly a leading
        ' minus. It therefore passes this test on the next call unless the user edits it.
        If Not Decimal.TryParse(J0145.Text, Nothing) Then
            J0145.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0145
            End If
        Else
            J0145.Text = String.Format("{0:###,###,###,##0}", CDec(J0145.Text))
        End If
        'N22()勤労者()
        '-------------------------------------------------------------------------
        J0146.Text = StrConv(J0146.Text, vbNarrow)
        If Not Decimal.TryParse(J0146.Text, Nothing) Then
            J0146.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0146
            End If
        Else
            J0146.Text = String.Format("{0:###,###,###,##0}", CDec(J0146.Text))
        End If
        'N23()扶養()
        '-------------------------------------------------------------------------
        J0147.Text = StrConv(J0147.Text, vbNarrow)
        If Not Decimal.TryParse(J0147.Text, Nothing) Then
            J0147.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0147
            End If
        Else
            J0147.Text = String.Format("{0:###,###,###,##0}", CDec(J0147.Text))
        End If
        'N24()基礎()
        '-------------------------------------------------------------------------
        J0161.Text = StrConv(J0161.Text, vbNarrow)
        ' A lone sign such as "-", or a lone decimal point, fails because at least one digit is
        ' required.
        If Not Decimal.TryParse(J0161.Text, Nothing) Then
            J0161.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0161
            End If
        Else
            J0161.Text = String.Format("{0:###,###,###,##0}", CDec(J0161.Text))
        End If
        'N24()基礎()
        '-------------------------------------------------------------------------
        J0162.Text = StrConv(J0162.Text, vbNarrow)
        If Not Decimal.TryParse(J0162.Text, Nothing) Then
            J0162.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0162
            End If
        Else
            J0162.Text = String.Format("{0:###,###,###,##0}", CDec(J0162.Text))
        End If
        'N25(-)()
        '-------------------------------------------------------------------------
        J0165.Text = StrConv(J0165.Text, vbNarrow)
        If Not Decimal.TryParse(J0165.Text, Nothing) Then
            J0165.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0165
            End If
        Else
            J0165.Text = String.Format("{0:###,###,###,##0}", CDec(J0165.Text))
        End If
        'N25(-)()
        '-------------------------------------------------------------------------
        J0166.Text = StrConv(J0166.Text, vbNarrow)
        ' A group separator after the decimal point, as in "1.2,3", fails because grouping is
        ' allowed only in the integer part.
        If Not Decimal.TryParse(J0166.Text, Nothing) Then
            J0166.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0166
            End If
        Else
            J0166.Text = String.Format("{0:###,###,###,##0}", CDec(J0166.Text))
        End If
        'N26()一般()
        '-------------------------------------------------------------------------
        J0167.Text = StrConv(J0167.Text, vbNarrow)
        If Not Decimal.TryParse(J0167.Text, Nothing) Then
            J0167.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0167
            End If
        Else
            J0167.Text = String.Format("{0:###,###,###,##0}", CDec(J0167.Text))
        End If
        'N26()一般()
        '-------------------------------------------------------------------------
        J0171.Text = StrConv(J0171.Text, vbNarrow)
        If Not Decimal.TryParse(J0171.Text, Nothing) Then
            J0171.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0171
            End If
        Else
            J0171.Text = String.Format("{0:###,###,###,##0}", CDec(J0171.Text))
        End If
        'N27()特定()
        '-------------------------------------------------------------------------
        J0172.Text = StrConv(J0172.Text, vbNarrow)
        ' Leading zeros are accepted and dropped, so "007" is written back as "7".
        If Not Decimal.TryParse(J0172.Text, Nothing) Then
            J0172.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0172
            End If
        Else
            J0172.Text = String.Format("{0:###,###,###,##0}", CDec(J0172.Text))
        End If
        'N27()特定()
        '-------------------------------------------------------------------------
        J0175.Text = StrConv(J0175.Text, vbNarrow)
        If Not Decimal.TryParse(J0175.Text, Nothing) Then
            J0175.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0175
            End If
        Else
            J0175.Text = String.Format("{0:###,###,###,##0}", CDec(J0175.Text))
        End If
        'N28()その他()
        '-------------------------------------------------------------------------
        J0176.Text = StrConv(J0176.Text, vbNarrow)
        If Not Decimal.TryParse(J0176.Text, Nothing) Then
            J0176.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0176
            End If
        Else
            J0176.Text = String.Format("{0:###,###,###,##0}", CDec(J0176.Text))
        End If
        'N28()その他()
        '-------------------------------------------------------------------------
        J0177.Text = StrConv(J0177.Text, vbNarrow)
        ' This is the last block, so once this If ends the flag and the recorded box are final and
        ' decide the message and focus below.
        If Not Decimal.TryParse(J0177.Text, Nothing) Then
            J0177.Text = 0
            If N_Set = False Then
                N_Set = True
                ErrObject = J0177
            End If
        Else
            ' J0177 is checked last, so it receives focus only when every earlier field was valid.
            J0177.Text = String.Format("{0:###,###,###,##0}", CDec(J0177.Text))
        End If
        '-------------------------------------------------------------------------
        'エラーの場合メッセージを表示してエラーオブジェクトへ集中させる
        '-------------------------------------------------------------------------
        If N_Set = True Then
            ' The message is shown once no matter how many fields failed, and it names none of
            ' them. Only the first bad field is pointed out, through focus.
            Call JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Focus on a server control asks the rendered page to place the cursor in this text
            ' box on the response to this postback.
            Call ErrObject.Focus()
            ' The result was already False from the start of the function. Through the
            ' function-name return, the value left here is what the caller receives when End
            ' Function is reached, after the message and the focus request have been issued.
            Gamen_Check = False
        Else
            ' Reached only when no block raised the flag, so every field now holds a formatted
            ' number.
            Gamen_Check = True
        End If
    End Function

End Class
