' Converts the page's amount text boxes to half-width text, checks that each reads as a decimal
' number, and rewrites each one in place as a comma-grouped whole number or as 0. Gamen_Check runs
' the whole pass in a fixed order and calls the class's own IsNumeric for every test, so the rule
' for what counts as a number lives in that one function. Formatting goes through CDec and
' String.Format. The only state shared across the pass is a local error flag and the first failing
' box. Together they decide the single warning, the focus target and the Boolean result. Whatever
' the result, the boxes keep their rewritten text, so anything reading them afterwards sees
' grouped numbers, not what was typed.
Partial Public Class J07013F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Normalizes every amount box in place, then reports whether all of them held numbers. Each
    ''' box is changed before the result is known. Even when False is returned, valid boxes have
    ''' already been reformatted and invalid ones overwritten with 0. Running it again leaves the
    ''' text unchanged: a box reformatted to "1,234" still passes IsNumeric and parses back to 1234.
    ''' </summary>
    Private Function Gamen_Check() As Boolean

        ' Both branches of the final If assign this, so the starting False never reaches the
        ' Return.
        Dim Ret As Boolean = False

        '組み合わせ
        Dim sErr As Boolean = False
        ' The focus target stays Nothing until the first failing box. It becomes non-Nothing at
        ' the same moment sErr becomes True, so the final Focus call needs no null check.
        Dim oFocTtargetSet As TextBox = Nothing

        '●表示Text変換１コマ
        J001101.Text = StrConv(J001101.Text, vbNarrow)

        ' The StrConv to vbNarrow on the line above must come first. .NET number parsing accepts
        ' only ASCII digits, so "１２３" would fail this test and be reset to 0, while after
        ' narrowing it reads "123". The full-width comma and minus are narrowed too, so "１，０００"
        ' becomes "1,000" and passes. Empty or blank text fails IsNumeric, so an untouched box
        ' counts as an error.
        If Not IsNumeric(J001101.Text) Then
            ' Assigning the Integer 0 to Text relies on implicit conversion, and the box shows
            ' "0". What the user typed is discarded, so after the postback the focused box is the
            ' only pointer to where the bad entry was.
            J001101.Text = 0
            ' Only the first failing box is recorded. Later failures are still reset to 0 but do
            ' not move the focus target. Checking does not stop at the first error, so every box
            ' is normalized in one pass.
            If Not sErr Then
                ' The flag is set in the same step as the target, which keeps the two in agreement
                ' for the check at the end.
                sErr = True
                ' This keeps a reference to the control itself. Focus is called on it only after
                ' every later block has run.
                oFocTtargetSet = J001101
            End If
        Else
            ' Decimal.Parse accepts the thousands separators that IsNumeric also allows, so
            ' "1,234" parses to 1234. The custom pattern groups digits by three. "1234567" becomes
            ' "1,234,567", "-500" stays "-500", and "0" stays "0" because the last placeholder is
            ' 0 rather than #. The fraction is rounded to a whole number, so "1234.5" is shown as
            ' "1,235" and "0.4" as "0". The count of # signs does not cap the length:
            ' "12345678901234" becomes "12,345,678,901,234". The separator character comes from
            ' the current culture.
            J001101.Text = String.Format("{0:###,###,###,##0}", CDec(J001101.Text))
        End If

        '●表示Text変換１コマ
        J001201.Text = StrConv(J001201.Text, vbNarrow)

        ' Every block repeats the same three steps for one box: narrow, test, then reset or
        ' reformat. A change to the rule has to be made in each block, or boxes will start to
        ' behave differently.
        If Not IsNumeric(J001201.Text) Then
            ' A blank J001201 fails Decimal.TryParse just as letters would, so leaving this box
            ' empty still makes the function return False and shows 0 here.
            J001201.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001201
            End If
        Else
            ' By now "２５００" has been narrowed to "2500", which CDec reads as 2500 and the pattern
            ' prints as "2,500".
            J001201.Text = String.Format("{0:###,###,###,##0}", CDec(J001201.Text))
        End If

        '●表示Text変換１コマ
        J001401.Text = StrConv(J001401.Text, vbNarrow)

        ' Within each suffix set the boxes run J0011, J0012, J0014, then J0015 and J0016. No J0013
        ' box is visited anywhere in this function.
        If Not IsNumeric(J001401.Text) Then
            ' Input "1E3" is rejected because the number style behind the class's IsNumeric has no
            ' exponent flag, so this box is reset to 0 rather than read as 1000.
            J001401.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001401
            End If
        Else
            ' Three digits or fewer get no separator, so "９９９" narrows to "999" and is written
            ' back unchanged.
            J001401.Text = String.Format("{0:###,###,###,##0}", CDec(J001401.Text))
        End If

        '●表示Text変換１コマ
        J001501.Text = StrConv(J001501.Text, vbNarrow)

        If Not IsNumeric(J001501.Text) Then
            ' The default number style does not read parentheses as a negative sign, so "(500)"
            ' fails and becomes 0 here.
            J001501.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001501
            End If
        Else
            ' A trailing sign is allowed, so "500-" parses as -500 and is written back as "-500"
            ' with the sign in front.
            J001501.Text = String.Format("{0:###,###,###,##0}", CDec(J001501.Text))
        End If

        '●表示Text変換１コマ
        J001601.Text = StrConv(J001601.Text, vbNarrow)

        If Not IsNumeric(J001601.Text) Then
            ' Amounts typed with a currency symbol fail the test, because the default parse has no
            ' currency flag, and the box is reset to 0.
            J001601.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001601
            End If
        Else
            ' Spaces at either end are tolerated, so " 42 " parses and is rewritten as "42"
            ' without them.
            J001601.Text = String.Format("{0:###,###,###,##0}", CDec(J001601.Text))
        End If

        '●表示Text変換１コマ
        J001102.Text = StrConv(J001102.Text, vbNarrow)

        ' The suffix 02 set starts only after all five 01 boxes. If J001601 and J001102 are both
        ' invalid, focus goes to J001601, because it is checked first.
        If Not IsNumeric(J001102.Text) Then
            ' A space inside the digits, as in "1 000", is not a group separator, so the parse
            ' fails and this box becomes 0.
            J001102.Text = 0
            If Not sErr Then
                sErr = True
                ' J001102 becomes the focus target only when all five 01 boxes passed, because any
                ' earlier failure has already set sErr.
                oFocTtargetSet = J001102
            End If
        Else
            ' A plus sign is accepted and dropped, so "+7" parses as 7 and prints as "7".
            J001102.Text = String.Format("{0:###,###,###,##0}", CDec(J001102.Text))
        End If

        '●表示Text変換１コマ
        J001202.Text = StrConv(J001202.Text, vbNarrow)

        If Not IsNumeric(J001202.Text) Then
            ' Two decimal points, as in "1.2.3", fail the parse, so the box is reset instead of
            ' being partly read.
            J001202.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001202
            End If
        Else
            ' Leading zeros disappear on rewriting: "007" parses as 7 and prints as "7".
            J001202.Text = String.Format("{0:###,###,###,##0}", CDec(J001202.Text))
        End If

        '●表示Text変換１コマ
        J001402.Text = StrConv(J001402.Text, vbNarrow)

        If Not IsNumeric(J001402.Text) Then
            ' A doubled sign such as "--5" fails the test and is replaced by 0.
            J001402.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001402
            End If
        Else
            ' Midpoints round away from zero, so "0.5" is shown as "1" and "-2.5" as "-3".
            J001402.Text = String.Format("{0:###,###,###,##0}", CDec(J001402.Text))
        End If

        '●表示Text変換１コマ
        J001502.Text = StrConv(J001502.Text, vbNarrow)

        If Not IsNumeric(J001502.Text) Then
            ' Any reason for failure gives the same plain "0", so the box does not show whether
            ' the entry was blank or malformed.
            J001502.Text = 0
            If Not sErr Then
                sErr = True
                ' If J001502 and J001103 both fail, focus lands here, because set 02 is finished
                ' before set 03 begins.
                oFocTtargetSet = J001502
            End If
        Else
            ' Rounding can add a digit group: "999.5" rounds to 1000 and is shown as "1,000".
            J001502.Text = String.Format("{0:###,###,###,##0}", CDec(J001502.Text))
        End If

        '●表示Text変換１コマ
        J001602.Text = StrConv(J001602.Text, vbNarrow)

        ' Block order alone decides which invalid box receives focus. Moving a block changes which
        ' box the user is sent to.
        If Not IsNumeric(J001602.Text) Then
            ' Mixed text such as "12a" is rejected outright, and no leading digits are kept, so
            ' the box shows 0.
            J001602.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001602
            End If
        Else
            ' Existing separators need not be well placed. Under a comma-grouping culture "1,2,3"
            ' parses as 123 and is rewritten as "123".
            J001602.Text = String.Format("{0:###,###,###,##0}", CDec(J001602.Text))
        End If

        '●表示Text変換１コマ
        J001103.Text = StrConv(J001103.Text, vbNarrow)

        ' Name lookup picks the class's private IsNumeric over the Visual Basic runtime function
        ' of the same name, so changing that one function changes the rule for every block.
        If Not IsNumeric(J001103.Text) Then
            J001103.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001103
            End If
        Else
            ' Full-width digits and a full-width period narrow together, so "１２．５" becomes "12.5"
            ' and is shown as "13".
            J001103.Text = String.Format("{0:###,###,###,##0}", CDec(J001103.Text))
        End If

        '●表示Text変換１コマ
        J001203.Text = StrConv(J001203.Text, vbNarrow)

        ' Nothing is trimmed before this test. Whitespace passes only because the default parse
        ' style allows it at either end.
        If Not IsNumeric(J001203.Text) Then
            J001203.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001203
            End If
        Else
            ' Twelve digits fill every placeholder of the pattern: "123456789012" prints as
            ' "123,456,789,012".
            J001203.Text = String.Format("{0:###,###,###,##0}", CDec(J001203.Text))
        End If

        '●表示Text変換１コマ
        J001403.Text = StrConv(J001403.Text, vbNarrow)

        If Not IsNumeric(J001403.Text) Then
            ' A lone decimal point "." has no digits and fails, so the box is reset to 0.
            J001403.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001403
            End If
        Else
            ' Fractions below one half vanish: "2.49" is shown as "2", and the fractional part is
            ' gone from the text after this line.
            J001403.Text = String.Format("{0:###,###,###,##0}", CDec(J001403.Text))
        End If

        '●表示Text変換１コマ
        J001503.Text = StrConv(J001503.Text, vbNarrow)

        ' J001503 is still tested after an earlier failure. Only the focus capture below is
        ' skipped, never the test or the reset.
        If Not IsNumeric(J001503.Text) Then
            J001503.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001503
            End If
        Else
            ' A full-width minus narrows to "-", so "－３００" ends up as "-300".
            J001503.Text = String.Format("{0:###,###,###,##0}", CDec(J001503.Text))
        End If

        '●表示Text変換１コマ
        J001603.Text = StrConv(J001603.Text, vbNarrow)

        If Not IsNumeric(J001603.Text) Then
            J001603.Text = 0
            If Not sErr Then
                ' Nothing ever sets sErr back to False, so a valid later box cannot clear an error
                ' found in J001603 or earlier.
                sErr = True
                oFocTtargetSet = J001603
            End If
        Else
            ' Four digits gain one separator: "9999" prints as "9,999".
            J001603.Text = String.Format("{0:###,###,###,##0}", CDec(J001603.Text))
        End If

        '●表示Text変換１コマ
        J001104.Text = StrConv(J001104.Text, vbNarrow)

        ' Each block reads Text three times: to narrow it, to test it and to parse it. The value
        ' tested is therefore exactly the narrowed one.
        If Not IsNumeric(J001104.Text) Then
            J001104.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001104
            End If
        Else
            ' Input "50000" passes and is written back as "50,000". Only its text changes, not the
            ' number.
            J001104.Text = String.Format("{0:###,###,###,##0}", CDec(J001104.Text))
        End If

        '●表示Text変換１コマ
        J001204.Text = StrConv(J001204.Text, vbNarrow)

        If Not IsNumeric(J001204.Text) Then
            ' A number beyond the Decimal range fails TryParse, so it is reset to 0 and never
            ' reaches CDec.
            J001204.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001204
            End If
        Else
            ' A negative amount keeps its sign and grouping: "-1000" prints as "-1,000".
            J001204.Text = String.Format("{0:###,###,###,##0}", CDec(J001204.Text))
        End If

        '●表示Text変換１コマ
        J001404.Text = StrConv(J001404.Text, vbNarrow)

        If Not IsNumeric(J001404.Text) Then
            J001404.Text = 0
            ' Once any earlier block has failed, this condition is False, so J001404 is reset but
            ' never becomes the focus target.
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001404
            End If
        Else
            ' Input "1,234.56" holds both separators, parses, and rounds to "1,235".
            J001404.Text = String.Format("{0:###,###,###,##0}", CDec(J001404.Text))
        End If

        '●表示Text変換１コマ
        J001504.Text = StrConv(J001504.Text, vbNarrow)

        If Not IsNumeric(J001504.Text) Then
            J001504.Text = 0
            If Not sErr Then
                sErr = True
                ' Focus order goes by suffix before prefix. With J001504 and J001105 both invalid,
                ' J001504 wins because set 04 comes before set 05.
                oFocTtargetSet = J001504
            End If
        Else
            ' Input "0.0" parses as zero and prints as "0", since the final 0 placeholder always
            ' emits a digit.
            J001504.Text = String.Format("{0:###,###,###,##0}", CDec(J001504.Text))
        End If

        '●表示Text変換１コマ
        J001604.Text = StrConv(J001604.Text, vbNarrow)

        If Not IsNumeric(J001604.Text) Then
            ' Text such as "N/A" fails the test and is replaced with 0, and the original text is
            ' not kept anywhere.
            J001604.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001604
            End If
        Else
            ' Full-width commas narrow too, so "３００，０００" becomes "300,000" and stays that way
            ' after formatting.
            J001604.Text = String.Format("{0:###,###,###,##0}", CDec(J001604.Text))
        End If

        '●表示Text変換１コマ
        J001105.Text = StrConv(J001105.Text, vbNarrow)

        If Not IsNumeric(J001105.Text) Then
            ' A hexadecimal literal such as "&H10" is not accepted by Decimal.TryParse, so it
            ' fails here and becomes 0.
            J001105.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001105
            End If
        Else
            ' Input "1.5" rounds up to "2". Any later reader of this box sees 2, not 1.5.
            J001105.Text = String.Format("{0:###,###,###,##0}", CDec(J001105.Text))
        End If

        '●表示Text変換１コマ
        J001205.Text = StrConv(J001205.Text, vbNarrow)

        If Not IsNumeric(J001205.Text) Then
            J001205.Text = 0
            If Not sErr Then
                sErr = True
                ' With only J001205 and J001402 invalid, focus goes to J001402, since suffix 02 is
                ' checked before suffix 05 whatever the prefix.
                oFocTtargetSet = J001205
            End If
        Else
            ' Input "１０００００" is narrowed and grouped into "100,000".
            J001205.Text = String.Format("{0:###,###,###,##0}", CDec(J001205.Text))
        End If

        '●表示Text変換１コマ
        J001405.Text = StrConv(J001405.Text, vbNarrow)

        ' A whitespace-only entry fails just like an empty one, so both end up as 0.
        If Not IsNumeric(J001405.Text) Then
            J001405.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001405
            End If
        Else
            ' Input "-999" stays "-999", because a separator appears only when more than three
            ' digits come before the point.
            J001405.Text = String.Format("{0:###,###,###,##0}", CDec(J001405.Text))
        End If

        '●表示Text変換１コマ
        J001505.Text = StrConv(J001505.Text, vbNarrow)

        If Not IsNumeric(J001505.Text) Then
            ' An entry of "-" alone has no digits and fails, so it is reset to 0.
            J001505.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001505
            End If
        Else
            ' Input "1000000000" prints as "1,000,000,000", with ten digits taking three
            ' separators.
            J001505.Text = String.Format("{0:###,###,###,##0}", CDec(J001505.Text))
        End If

        '●表示Text変換１コマ
        J001605.Text = StrConv(J001605.Text, vbNarrow)

        If Not IsNumeric(J001605.Text) Then
            J001605.Text = 0
            If Not sErr Then
                sErr = True
                ' J001605 is the last box of set 05. If it is the first failure, every box of sets
                ' 01 to 05 before it passed.
                oFocTtargetSet = J001605
            End If
        Else
            ' Input "0.49" rounds down to "0". That looks like the reset value, but the box still
            ' counts as valid.
            J001605.Text = String.Format("{0:###,###,###,##0}", CDec(J001605.Text))
        End If

        '●表示Text変換１コマ
        J001106.Text = StrConv(J001106.Text, vbNarrow)

        ' The accepted group and decimal separators are those of the current culture when the
        ' request runs.
        If Not IsNumeric(J001106.Text) Then
            J001106.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001106
            End If
        Else
            ' Input "12.34" prints as "12". The fraction is rounded off the text, so a later read
            ' gets the whole number.
            J001106.Text = String.Format("{0:###,###,###,##0}", CDec(J001106.Text))
        End If

        '●表示Text変換１コマ
        J001206.Text = StrConv(J001206.Text, vbNarrow)

        If Not IsNumeric(J001206.Text) Then
            ' Full-width letters narrow to ASCII letters and still fail, so "ＡＢＣ" becomes 0.
            J001206.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001206
            End If
        Else
            ' Input "７５０" narrows to "750" and prints "750".
            J001206.Text = String.Format("{0:###,###,###,##0}", CDec(J001206.Text))
        End If

        '●表示Text変換１コマ
        J001406.Text = StrConv(J001406.Text, vbNarrow)

        If Not IsNumeric(J001406.Text) Then
            J001406.Text = 0
            If Not sErr Then
                sErr = True
                ' Only a reference to J001406 is kept. The user sees its reset text of 0 when
                ' focus returns to it.
                oFocTtargetSet = J001406
            End If
        Else
            ' Input "-0.6" rounds away from zero and prints "-1".
            J001406.Text = String.Format("{0:###,###,###,##0}", CDec(J001406.Text))
        End If

        '●表示Text変換１コマ
        J001506.Text = StrConv(J001506.Text, vbNarrow)

        ' J001506 is tested even when J001101 already failed, so its text is normalized in the
        ' same pass.
        If Not IsNumeric(J001506.Text) Then
            J001506.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001506
            End If
        Else
            ' Input "12,345" already has the grouping the pattern produces, and the output is the
            ' same "12,345".
            J001506.Text = String.Format("{0:###,###,###,##0}", CDec(J001506.Text))
        End If

        '●表示Text変換１コマ
        J001606.Text = StrConv(J001606.Text, vbNarrow)

        If Not IsNumeric(J001606.Text) Then
            ' An exponent form like "5e2" fails the default style, so the box is set to 0 instead
            ' of 500.
            J001606.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001606
            End If
        Else
            ' Last box of set 06: "4321" here prints as "4,321".
            J001606.Text = String.Format("{0:###,###,###,##0}", CDec(J001606.Text))
        End If

        '●表示Text変換１コマ
        J001107.Text = StrConv(J001107.Text, vbNarrow)

        ' Set 07 repeats the steps of set 06 unchanged, and focus still tracks only the first
        ' failure across all sets.
        If Not IsNumeric(J001107.Text) Then
            J001107.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001107
            End If
        Else
            ' Input "+1,000" keeps its value and drops the plus, printing "1,000".
            J001107.Text = String.Format("{0:###,###,###,##0}", CDec(J001107.Text))
        End If

        '●表示Text変換１コマ
        J001207.Text = StrConv(J001207.Text, vbNarrow)

        If Not IsNumeric(J001207.Text) Then
            ' A stray character after the digits, such as "100x", fails the whole test rather than
            ' being stripped, so the box becomes 0.
            J001207.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001207
            End If
        Else
            ' Input "3.5" rounds to "4" and "4.5" to "5". Halves always move away from zero here,
            ' not to the even digit.
            J001207.Text = String.Format("{0:###,###,###,##0}", CDec(J001207.Text))
        End If

        '●表示Text変換１コマ
        J001407.Text = StrConv(J001407.Text, vbNarrow)

        If Not IsNumeric(J001407.Text) Then
            J001407.Text = 0
            If Not sErr Then
                sErr = True
                ' A failure here is recorded as the target only if all boxes of sets 01 to 06,
                ' plus J001107 and J001207, passed.
                oFocTtargetSet = J001407
            End If
        Else
            ' Input "60000" prints as "60,000".
            J001407.Text = String.Format("{0:###,###,###,##0}", CDec(J001407.Text))
        End If

        '●表示Text変換１コマ
        J001507.Text = StrConv(J001507.Text, vbNarrow)

        If Not IsNumeric(J001507.Text) Then
            ' The reset text is always the plain "0" with no grouping, because it is assigned
            ' directly and never goes through the format.
            J001507.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001507
            End If
        Else
            ' Input "0" passes and prints "0". Zero is a valid amount, unlike an empty box.
            J001507.Text = String.Format("{0:###,###,###,##0}", CDec(J001507.Text))
        End If

        '●表示Text変換１コマ
        J001607.Text = StrConv(J001607.Text, vbNarrow)

        If Not IsNumeric(J001607.Text) Then
            J001607.Text = 0
            If Not sErr Then
                sErr = True
                ' If J001607 and J001108 are both invalid, focus goes to J001607 even though its
                ' prefix is later, because its set comes first.
                oFocTtargetSet = J001607
            End If
        Else
            ' Input "1,000.4" rounds down and prints "1,000".
            J001607.Text = String.Format("{0:###,###,###,##0}", CDec(J001607.Text))
        End If

        '●表示Text変換１コマ
        J001108.Text = StrConv(J001108.Text, vbNarrow)

        ' The checked string is the narrowed text, so half-width and full-width entries of the
        ' same amount give the same result.
        If Not IsNumeric(J001108.Text) Then
            J001108.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001108
            End If
        Else
            ' Input "２０００" narrows to "2000" and prints "2,000".
            J001108.Text = String.Format("{0:###,###,###,##0}", CDec(J001108.Text))
        End If

        '●表示Text変換１コマ
        J001208.Text = StrConv(J001208.Text, vbNarrow)

        If Not IsNumeric(J001208.Text) Then
            ' A sign at both ends, as in "-5-", fails to parse and the box is set to 0.
            J001208.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001208
            End If
        Else
            ' Input "808080" prints "808,080".
            J001208.Text = String.Format("{0:###,###,###,##0}", CDec(J001208.Text))
        End If

        '●表示Text変換１コマ
        J001408.Text = StrConv(J001408.Text, vbNarrow)

        If Not IsNumeric(J001408.Text) Then
            J001408.Text = 0
            If Not sErr Then
                ' Later blocks only read sErr and never reset it, so a target chosen before this
                ' box is kept even if J001408 also fails.
                sErr = True
                oFocTtargetSet = J001408
            End If
        Else
            ' Input "-45.5" rounds away from zero to "-46".
            J001408.Text = String.Format("{0:###,###,###,##0}", CDec(J001408.Text))
        End If

        '●表示Text変換１コマ
        J001508.Text = StrConv(J001508.Text, vbNarrow)

        If Not IsNumeric(J001508.Text) Then
            ' A box holding only "," has no digits and fails, so it becomes 0.
            J001508.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001508
            End If
        Else
            ' Under a culture whose group separator is a comma, "12,5" is read as 125, not twelve
            ' and a half, and prints "125".
            J001508.Text = String.Format("{0:###,###,###,##0}", CDec(J001508.Text))
        End If

        '●表示Text変換１コマ
        J001608.Text = StrConv(J001608.Text, vbNarrow)

        ' Each box is checked against its own text only. No block compares amounts or totals
        ' between boxes.
        If Not IsNumeric(J001608.Text) Then
            J001608.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001608
            End If
        Else
            ' Input "７" narrows to "7" and prints "7".
            J001608.Text = String.Format("{0:###,###,###,##0}", CDec(J001608.Text))
        End If

        '●表示Text変換１コマ
        J001109.Text = StrConv(J001109.Text, vbNarrow)

        If Not IsNumeric(J001109.Text) Then
            ' Unmatched brackets in the entry fail the default style and reset the box to 0.
            J001109.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001109
            End If
        Else
            ' Input "250000.5" rounds to 250001 and prints "250,001".
            J001109.Text = String.Format("{0:###,###,###,##0}", CDec(J001109.Text))
        End If

        '●表示Text変換１コマ
        J001209.Text = StrConv(J001209.Text, vbNarrow)

        If Not IsNumeric(J001209.Text) Then
            J001209.Text = 0
            If Not sErr Then
                sErr = True
                ' J001209 becomes the target only if every box in sets 01 to 08 and J001109
                ' passed.
                oFocTtargetSet = J001209
            End If
        Else
            ' Input "99999" prints "99,999".
            J001209.Text = String.Format("{0:###,###,###,##0}", CDec(J001209.Text))
        End If

        '●表示Text変換１コマ
        J001409.Text = StrConv(J001409.Text, vbNarrow)

        If Not IsNumeric(J001409.Text) Then
            ' A percent sign, as in "50%", is not part of the default style, so the box is reset
            ' to 0.
            J001409.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001409
            End If
        Else
            ' Input "－１２" narrows to "-12" and prints "-12".
            J001409.Text = String.Format("{0:###,###,###,##0}", CDec(J001409.Text))
        End If

        '●表示Text変換１コマ
        J001509.Text = StrConv(J001509.Text, vbNarrow)

        ' The test and the CDec parse both use the current culture, so within one request they
        ' read the same separators.
        If Not IsNumeric(J001509.Text) Then
            J001509.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001509
            End If
        Else
            ' Input "1234" prints "1,234".
            J001509.Text = String.Format("{0:###,###,###,##0}", CDec(J001509.Text))
        End If

        '●表示Text変換１コマ
        J001609.Text = StrConv(J001609.Text, vbNarrow)

        If Not IsNumeric(J001609.Text) Then
            ' J001609 is the last box of set 09. Set 10 follows with the same five prefixes.
            J001609.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001609
            End If
        Else
            ' Input "10.51" prints "11".
            J001609.Text = String.Format("{0:###,###,###,##0}", CDec(J001609.Text))
        End If

        '●表示Text変換１コマ
        J001110.Text = StrConv(J001110.Text, vbNarrow)

        ' Suffix 10 set. The pattern of five boxes per suffix holds up to suffix 32.
        If Not IsNumeric(J001110.Text) Then
            ' A slash form such as "1/2" fails because fractions are not parsed, and becomes 0.
            J001110.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001110
            End If
        Else
            ' Input "33333" prints "33,333".
            J001110.Text = String.Format("{0:###,###,###,##0}", CDec(J001110.Text))
        End If

        '●表示Text変換１コマ
        J001210.Text = StrConv(J001210.Text, vbNarrow)

        If Not IsNumeric(J001210.Text) Then
            J001210.Text = 0
            If Not sErr Then
                sErr = True
                ' A failure in set 10 wins the focus only if sets 01 to 09 were all clean.
                oFocTtargetSet = J001210
            End If
        Else
            ' Input "-0.5" rounds away from zero, and the text carries the minus sign: "-1".
            J001210.Text = String.Format("{0:###,###,###,##0}", CDec(J001210.Text))
        End If

        '●表示Text変換１コマ
        J001410.Text = StrConv(J001410.Text, vbNarrow)

        If Not IsNumeric(J001410.Text) Then
            ' Digits split by a space or a tab fail the default style, and the box is reset.
            J001410.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001410
            End If
        Else
            ' Input "1,000,000" passes and is printed unchanged as "1,000,000".
            J001410.Text = String.Format("{0:###,###,###,##0}", CDec(J001410.Text))
        End If

        '●表示Text変換１コマ
        J001510.Text = StrConv(J001510.Text, vbNarrow)

        ' The typed text is overwritten in either branch, so after the check the page never shows
        ' this box's raw input.
        If Not IsNumeric(J001510.Text) Then
            J001510.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001510
            End If
        Else
            ' Input "４５６７８" prints "45,678".
            J001510.Text = String.Format("{0:###,###,###,##0}", CDec(J001510.Text))
        End If

        '●表示Text変換１コマ
        J001610.Text = StrConv(J001610.Text, vbNarrow)

        If Not IsNumeric(J001610.Text) Then
            J001610.Text = 0
            If Not sErr Then
                sErr = True
                ' J001610 ends set 10. With it and J001111 both bad, this box gets the focus.
                oFocTtargetSet = J001610
            End If
        Else
            ' Input "7.5" prints "8".
            J001610.Text = String.Format("{0:###,###,###,##0}", CDec(J001610.Text))
        End If

        '●表示Text変換１コマ
        J001111.Text = StrConv(J001111.Text, vbNarrow)

        If Not IsNumeric(J001111.Text) Then
            ' The zero written here passes the test, so if the function ran again in the same
            ' request this box would no longer count as an error.
            J001111.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001111
            End If
        Else
            ' Input "800" prints "800".
            J001111.Text = String.Format("{0:###,###,###,##0}", CDec(J001111.Text))
        End If

        '●表示Text変換１コマ
        J001211.Text = StrConv(J001211.Text, vbNarrow)

        If Not IsNumeric(J001211.Text) Then
            J001211.Text = 0
            If Not sErr Then
                sErr = True
                ' J001211 gets the focus only when every box from J001101 through J001111 passed.
                oFocTtargetSet = J001211
            End If
        Else
            ' Input "123.456" prints "123".
            J001211.Text = String.Format("{0:###,###,###,##0}", CDec(J001211.Text))
        End If

        '●表示Text変換１コマ
        J001411.Text = StrConv(J001411.Text, vbNarrow)

        If Not IsNumeric(J001411.Text) Then
            ' "NaN" or "Infinity" is not a Decimal value, so such an entry fails and becomes 0.
            J001411.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001411
            End If
        Else
            ' Input "2000000" prints "2,000,000".
            J001411.Text = String.Format("{0:###,###,###,##0}", CDec(J001411.Text))
        End If

        '●表示Text変換１コマ
        J001511.Text = StrConv(J001511.Text, vbNarrow)

        ' Narrowing runs before this test, so a mix like "1２3" reads as "123" and passes.
        If Not IsNumeric(J001511.Text) Then
            J001511.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001511
            End If
        Else
            ' Input "55.55" prints "56".
            J001511.Text = String.Format("{0:###,###,###,##0}", CDec(J001511.Text))
        End If

        '●表示Text変換１コマ
        J001611.Text = StrConv(J001611.Text, vbNarrow)

        If Not IsNumeric(J001611.Text) Then
            ' When an earlier box failed, a reset here leaves sErr and the target alone, but the
            ' zero still replaces the entry.
            J001611.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001611
            End If
        Else
            ' Input "-12345" prints "-12,345".
            J001611.Text = String.Format("{0:###,###,###,##0}", CDec(J001611.Text))
        End If

        '●表示Text変換１コマ
        J001112.Text = StrConv(J001112.Text, vbNarrow)

        ' A box passes only if the whole narrowed string parses. No prefix or part of it is
        ' accepted on its own.
        If Not IsNumeric(J001112.Text) Then
            J001112.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001112
            End If
        Else
            ' Input "4000.5" rounds to "4,001".
            J001112.Text = String.Format("{0:###,###,###,##0}", CDec(J001112.Text))
        End If

        '●表示Text変換１コマ
        J001212.Text = StrConv(J001212.Text, vbNarrow)

        If Not IsNumeric(J001212.Text) Then
            ' A line break at either end counts as whitespace and passes, while one between digits
            ' fails and leads to this reset.
            J001212.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001212
            End If
        Else
            ' Input "1,000-" uses a trailing sign and prints "-1,000".
            J001212.Text = String.Format("{0:###,###,###,##0}", CDec(J001212.Text))
        End If

        '●表示Text変換１コマ
        J001412.Text = StrConv(J001412.Text, vbNarrow)

        If Not IsNumeric(J001412.Text) Then
            J001412.Text = 0
            If Not sErr Then
                sErr = True
                ' Even if J001412 is the first failure, JMsgBox runs only after every later box
                ' has been processed.
                oFocTtargetSet = J001412
            End If
        Else
            ' Input "３" narrows and prints "3".
            J001412.Text = String.Format("{0:###,###,###,##0}", CDec(J001412.Text))
        End If

        '●表示Text変換１コマ
        J001512.Text = StrConv(J001512.Text, vbNarrow)

        If Not IsNumeric(J001512.Text) Then
            ' An entry of "0x1F" fails because hex prefixes are not parsed, and becomes 0.
            J001512.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001512
            End If
        Else
            ' Input "11111" prints "11,111".
            J001512.Text = String.Format("{0:###,###,###,##0}", CDec(J001512.Text))
        End If

        '●表示Text変換１コマ
        J001612.Text = StrConv(J001612.Text, vbNarrow)

        If Not IsNumeric(J001612.Text) Then
            ' After the reset, code that reads this box sees "0", which parses as zero.
            J001612.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001612
            End If
        Else
            ' Input "89.9" prints "90".
            J001612.Text = String.Format("{0:###,###,###,##0}", CDec(J001612.Text))
        End If

        '●表示Text変換１コマ
        J001113.Text = StrConv(J001113.Text, vbNarrow)

        ' Set 13 starts. Its five boxes pass or fail independently of one another.
        If Not IsNumeric(J001113.Text) Then
            J001113.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001113
            End If
        Else
            ' Input "５０，０００" prints "50,000".
            J001113.Text = String.Format("{0:###,###,###,##0}", CDec(J001113.Text))
        End If

        '●表示Text変換１コマ
        J001213.Text = StrConv(J001213.Text, vbNarrow)

        If Not IsNumeric(J001213.Text) Then
            J001213.Text = 0
            If Not sErr Then
                sErr = True
                ' A failure in set 13 loses the focus to any failure in sets 01 to 12.
                oFocTtargetSet = J001213
            End If
        Else
            ' Input "0.09" prints "0".
            J001213.Text = String.Format("{0:###,###,###,##0}", CDec(J001213.Text))
        End If

        '●表示Text変換１コマ
        J001413.Text = StrConv(J001413.Text, vbNarrow)

        If Not IsNumeric(J001413.Text) Then
            ' A box holding only "+" has no digits and is reset to 0.
            J001413.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001413
            End If
        Else
            ' Input "-999.5" rounds to "-1,000".
            J001413.Text = String.Format("{0:###,###,###,##0}", CDec(J001413.Text))
        End If

        '●表示Text変換１コマ
        J001513.Text = StrConv(J001513.Text, vbNarrow)

        ' The test sets no size or sign limit. Any parsable decimal passes, negatives included.
        If Not IsNumeric(J001513.Text) Then
            J001513.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001513
            End If
        Else
            ' Input "75300" prints "75,300".
            J001513.Text = String.Format("{0:###,###,###,##0}", CDec(J001513.Text))
        End If

        '●表示Text変換１コマ
        J001613.Text = StrConv(J001613.Text, vbNarrow)

        If Not IsNumeric(J001613.Text) Then
            ' An entry like "1:30" fails because the colon is not a number character, and the box
            ' becomes 0.
            J001613.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001613
            End If
        Else
            ' Input "6.2" prints "6".
            J001613.Text = String.Format("{0:###,###,###,##0}", CDec(J001613.Text))
        End If

        '●表示Text変換１コマ
        J001114.Text = StrConv(J001114.Text, vbNarrow)

        If Not IsNumeric(J001114.Text) Then
            ' The reset comes before the focus check, so even a box that will not receive focus
            ' loses its entry.
            J001114.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001114
            End If
        Else
            ' Input "８８８８８８" prints "888,888".
            J001114.Text = String.Format("{0:###,###,###,##0}", CDec(J001114.Text))
        End If

        '●表示Text変換１コマ
        J001214.Text = StrConv(J001214.Text, vbNarrow)

        If Not IsNumeric(J001214.Text) Then
            J001214.Text = 0
            If Not sErr Then
                sErr = True
                ' J001214 is chosen only if it is the first failure. The message shown is the same
                ' whichever box fails.
                oFocTtargetSet = J001214
            End If
        Else
            ' Input "+0.5" prints "1".
            J001214.Text = String.Format("{0:###,###,###,##0}", CDec(J001214.Text))
        End If

        '●表示Text変換１コマ
        J001414.Text = StrConv(J001414.Text, vbNarrow)

        If Not IsNumeric(J001414.Text) Then
            ' An entry "1..5" with two adjacent points fails and is replaced by 0.
            J001414.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001414
            End If
        Else
            ' Input "-3000" prints "-3,000".
            J001414.Text = String.Format("{0:###,###,###,##0}", CDec(J001414.Text))
        End If

        '●表示Text変換１コマ
        J001514.Text = StrConv(J001514.Text, vbNarrow)

        ' A passing box goes straight to the Else branch, and sErr and the target stay untouched.
        If Not IsNumeric(J001514.Text) Then
            J001514.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001514
            End If
        Else
            ' Input "123456" prints "123,456".
            J001514.Text = String.Format("{0:###,###,###,##0}", CDec(J001514.Text))
        End If

        '●表示Text変換１コマ
        J001614.Text = StrConv(J001614.Text, vbNarrow)

        If Not IsNumeric(J001614.Text) Then
            ' An entry of only spaces and a sign, like " - ", fails because no digit follows.
            J001614.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001614
            End If
        Else
            ' Input "14.5" prints "15".
            J001614.Text = String.Format("{0:###,###,###,##0}", CDec(J001614.Text))
        End If

        '●表示Text変換１コマ
        J001115.Text = StrConv(J001115.Text, vbNarrow)

        ' Set 15 depends on earlier results only through the shared sErr flag and the saved
        ' target.
        If Not IsNumeric(J001115.Text) Then
            J001115.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001115
            End If
        Else
            ' Input "１５００．２" narrows to "1500.2" and prints "1,500".
            J001115.Text = String.Format("{0:###,###,###,##0}", CDec(J001115.Text))
        End If

        '●表示Text変換１コマ
        J001215.Text = StrConv(J001215.Text, vbNarrow)

        If Not IsNumeric(J001215.Text) Then
            J001215.Text = 0
            If Not sErr Then
                sErr = True
                ' With J001215 and J001614 both invalid, focus stays on J001614 from set 14.
                oFocTtargetSet = J001215
            End If
        Else
            ' Input "70" prints "70".
            J001215.Text = String.Format("{0:###,###,###,##0}", CDec(J001215.Text))
        End If

        '●表示Text変換１コマ
        J001415.Text = StrConv(J001415.Text, vbNarrow)

        If Not IsNumeric(J001415.Text) Then
            ' An entry like "5.x" fails and becomes 0.
            J001415.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001415
            End If
        Else
            ' Input "5." ends in a decimal point, parses as 5 and prints "5".
            J001415.Text = String.Format("{0:###,###,###,##0}", CDec(J001415.Text))
        End If

        '●表示Text変換１コマ
        J001515.Text = StrConv(J001515.Text, vbNarrow)

        ' The narrowing and the test see the same string, so full-width spaces around the digits
        ' pass like ASCII spaces.
        If Not IsNumeric(J001515.Text) Then
            J001515.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001515
            End If
        Else
            ' Input "20202" prints "20,202".
            J001515.Text = String.Format("{0:###,###,###,##0}", CDec(J001515.Text))
        End If

        '●表示Text変換１コマ
        J001615.Text = StrConv(J001615.Text, vbNarrow)

        If Not IsNumeric(J001615.Text) Then
            ' A sign in the middle, as in "5-5", fails the parse and the box is set to 0.
            J001615.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001615
            End If
        Else
            ' Input "-7.5" prints "-8".
            J001615.Text = String.Format("{0:###,###,###,##0}", CDec(J001615.Text))
        End If

        '●表示Text変換１コマ
        J001116.Text = StrConv(J001116.Text, vbNarrow)

        ' No loop or list drives the order; it is fixed by where each block sits. A new box needs
        ' its own block in the right place.
        If Not IsNumeric(J001116.Text) Then
            J001116.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001116
            End If
        Else
            ' Input "400000" prints "400,000".
            J001116.Text = String.Format("{0:###,###,###,##0}", CDec(J001116.Text))
        End If

        '●表示Text変換１コマ
        J001216.Text = StrConv(J001216.Text, vbNarrow)

        If Not IsNumeric(J001216.Text) Then
            J001216.Text = 0
            If Not sErr Then
                sErr = True
                ' A failure in set 16 wins the focus only over failures in sets 17 to 60.
                oFocTtargetSet = J001216
            End If
        Else
            ' Input "0.51" prints "1".
            J001216.Text = String.Format("{0:###,###,###,##0}", CDec(J001216.Text))
        End If

        '●表示Text変換１コマ
        J001416.Text = StrConv(J001416.Text, vbNarrow)

        If Not IsNumeric(J001416.Text) Then
            ' An empty box passes through StrConv unchanged, then fails the test and is shown as
            ' "0".
            J001416.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001416
            End If
        Else
            ' Input "９０００００" prints "900,000".
            J001416.Text = String.Format("{0:###,###,###,##0}", CDec(J001416.Text))
        End If

        '●表示Text変換１コマ
        J001516.Text = StrConv(J001516.Text, vbNarrow)

        ' This test never stops the function early, so the boxes that follow are processed as
        ' well.
        If Not IsNumeric(J001516.Text) Then
            J001516.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001516
            End If
        Else
            ' Input "31.49" prints "31".
            J001516.Text = String.Format("{0:###,###,###,##0}", CDec(J001516.Text))
        End If

        '●表示Text変換１コマ
        J001616.Text = StrConv(J001616.Text, vbNarrow)

        If Not IsNumeric(J001616.Text) Then
            J001616.Text = 0
            If Not sErr Then
                sErr = True
                ' J001616 takes the focus over any failure in J001117 or later.
                oFocTtargetSet = J001616
            End If
        Else
            ' Input "-1" prints "-1".
            J001616.Text = String.Format("{0:###,###,###,##0}", CDec(J001616.Text))
        End If

        '●表示Text変換１コマ
        J001117.Text = StrConv(J001117.Text, vbNarrow)

        ' Set 17 has no rules of its own. The same culture-dependent separators apply as
        ' everywhere else.
        If Not IsNumeric(J001117.Text) Then
            J001117.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001117
            End If
        Else
            ' Input "２４６８" prints "2,468".
            J001117.Text = String.Format("{0:###,###,###,##0}", CDec(J001117.Text))
        End If

        '●表示Text変換１コマ
        J001217.Text = StrConv(J001217.Text, vbNarrow)

        If Not IsNumeric(J001217.Text) Then
            ' Under a comma-grouping culture, "1.000.000" fails because only one decimal point is
            ' allowed, and the box becomes 0.
            J001217.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001217
            End If
        Else
            ' Input "10000.5" prints "10,001".
            J001217.Text = String.Format("{0:###,###,###,##0}", CDec(J001217.Text))
        End If

        '●表示Text変換１コマ
        J001417.Text = StrConv(J001417.Text, vbNarrow)

        If Not IsNumeric(J001417.Text) Then
            J001417.Text = 0
            If Not sErr Then
                sErr = True
                ' A bad J001417 is ranked after every bad box in suffixes 01 through 16.
                oFocTtargetSet = J001417
            End If
        Else
            ' Input "３２１" prints "321".
            J001417.Text = String.Format("{0:###,###,###,##0}", CDec(J001417.Text))
        End If

        '●表示Text変換１コマ
        J001517.Text = StrConv(J001517.Text, vbNarrow)

        If Not IsNumeric(J001517.Text) Then
            ' Input "--" has no digits and fails, so it becomes 0.
            J001517.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001517
            End If
        Else
            ' Input "65432" prints "65,432".
            J001517.Text = String.Format("{0:###,###,###,##0}", CDec(J001517.Text))
        End If

        '●表示Text変換１コマ
        J001617.Text = StrConv(J001617.Text, vbNarrow)

        If Not IsNumeric(J001617.Text) Then
            J001617.Text = 0
            If Not sErr Then
                sErr = True
                ' If J001617 fails first, the user is sent to the last box of set 17.
                oFocTtargetSet = J001617
            End If
        Else
            ' Input "1.49" prints "1".
            J001617.Text = String.Format("{0:###,###,###,##0}", CDec(J001617.Text))
        End If

        '●表示Text変換１コマ
        J001118.Text = StrConv(J001118.Text, vbNarrow)

        ' For this box, the only thing that matters from earlier blocks is whether sErr is already
        ' True.
        If Not IsNumeric(J001118.Text) Then
            J001118.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001118
            End If
        Else
            ' Input "7777777" prints "7,777,777".
            J001118.Text = String.Format("{0:###,###,###,##0}", CDec(J001118.Text))
        End If

        '●表示Text変換１コマ
        J001218.Text = StrConv(J001218.Text, vbNarrow)

        If Not IsNumeric(J001218.Text) Then
            ' Input "1_000" with an underscore fails and becomes 0.
            J001218.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001218
            End If
        Else
            ' Input "25.5" prints "26".
            J001218.Text = String.Format("{0:###,###,###,##0}", CDec(J001218.Text))
        End If

        '●表示Text変換１コマ
        J001418.Text = StrConv(J001418.Text, vbNarrow)

        If Not IsNumeric(J001418.Text) Then
            J001418.Text = 0
            If Not sErr Then
                sErr = True
                ' Focus can land on J001418 only if J001118, J001218 and every earlier set passed.
                oFocTtargetSet = J001418
            End If
        Else
            ' Input "－５０００" narrows to "-5000" and prints "-5,000".
            J001418.Text = String.Format("{0:###,###,###,##0}", CDec(J001418.Text))
        End If

        '●表示Text変換１コマ
        J001518.Text = StrConv(J001518.Text, vbNarrow)

        If Not IsNumeric(J001518.Text) Then
            ' Input "five" is text, so it fails the test and is replaced by 0.
            J001518.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001518
            End If
        Else
            ' Input "80.08" prints "80".
            J001518.Text = String.Format("{0:###,###,###,##0}", CDec(J001518.Text))
        End If

        '●表示Text変換１コマ
        J001618.Text = StrConv(J001618.Text, vbNarrow)

        ' A J0016 box is checked exactly like the J0011 box of the same suffix, with no different
        ' limits.
        If Not IsNumeric(J001618.Text) Then
            J001618.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001618
            End If
        Else
            ' Input "00100" prints "100".
            J001618.Text = String.Format("{0:###,###,###,##0}", CDec(J001618.Text))
        End If

        '●表示Text変換１コマ
        J001119.Text = StrConv(J001119.Text, vbNarrow)

        If Not IsNumeric(J001119.Text) Then
            ' Input "=5" fails and becomes 0.
            J001119.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001119
            End If
        Else
            ' Input "１９．５" narrows to "19.5" and prints "20".
            J001119.Text = String.Format("{0:###,###,###,##0}", CDec(J001119.Text))
        End If

        '●表示Text変換１コマ
        J001219.Text = StrConv(J001219.Text, vbNarrow)

        ' Whether J001219 passes has no effect on J001419 after it, other than through the choice
        ' of focus.
        If Not IsNumeric(J001219.Text) Then
            J001219.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001219
            End If
        Else
            ' Input "43210" prints "43,210".
            J001219.Text = String.Format("{0:###,###,###,##0}", CDec(J001219.Text))
        End If

        '●表示Text変換１コマ
        J001419.Text = StrConv(J001419.Text, vbNarrow)

        If Not IsNumeric(J001419.Text) Then
            J001419.Text = 0
            If Not sErr Then
                sErr = True
                ' If J001419 is the first bad box, sets 01 to 18, J001119 and J001219 all passed.
                oFocTtargetSet = J001419
            End If
        Else
            ' Input "-100.5" prints "-101".
            J001419.Text = String.Format("{0:###,###,###,##0}", CDec(J001419.Text))
        End If

        '●表示Text変換１コマ
        J001519.Text = StrConv(J001519.Text, vbNarrow)

        If Not IsNumeric(J001519.Text) Then
            ' Input "(" or ")" alone has no digits and fails, so it is set to 0.
            J001519.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001519
            End If
        Else
            ' Input "150000" prints "150,000".
            J001519.Text = String.Format("{0:###,###,###,##0}", CDec(J001519.Text))
        End If

        '●表示Text変換１コマ
        J001619.Text = StrConv(J001619.Text, vbNarrow)

        ' Up to suffix 32 each set ends with its J0016 box, so this block closes set 19.
        If Not IsNumeric(J001619.Text) Then
            J001619.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001619
            End If
        Else
            ' Input "9.9" prints "10".
            J001619.Text = String.Format("{0:###,###,###,##0}", CDec(J001619.Text))
        End If

        '●表示Text変換１コマ
        J001120.Text = StrConv(J001120.Text, vbNarrow)

        If Not IsNumeric(J001120.Text) Then
            J001120.Text = 0
            If Not sErr Then
                sErr = True
                ' J001120 can win the focus only when sets 01 to 19 had no failure.
                oFocTtargetSet = J001120
            End If
        Else
            ' Input "２００００" prints "20,000".
            J001120.Text = String.Format("{0:###,###,###,##0}", CDec(J001120.Text))
        End If

        '●表示Text変換１コマ
        J001220.Text = StrConv(J001220.Text, vbNarrow)

        If Not IsNumeric(J001220.Text) Then
            ' An entry of "true" fails the decimal parse and becomes 0.
            J001220.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001220
            End If
        Else
            ' Input "1234.4999" prints "1,234".
            J001220.Text = String.Format("{0:###,###,###,##0}", CDec(J001220.Text))
        End If

        '●表示Text変換１コマ
        J001420.Text = StrConv(J001420.Text, vbNarrow)

        If Not IsNumeric(J001420.Text) Then
            J001420.Text = 0
            If Not sErr Then
                sErr = True
                ' Only the first failing box is saved, so a bad J001420 after a bad J001120 is
                ' reset but not focused.
                oFocTtargetSet = J001420
            End If
        Else
            ' Input "-70000" prints "-70,000".
            J001420.Text = String.Format("{0:###,###,###,##0}", CDec(J001420.Text))
        End If

        '●表示Text変換１コマ
        J001520.Text = StrConv(J001520.Text, vbNarrow)

        If Not IsNumeric(J001520.Text) Then
            ' Input "1+1" is an expression, not a number, so it fails and becomes 0.
            J001520.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001520
            End If
        Else
            ' Input "3.14159" prints "3".
            J001520.Text = String.Format("{0:###,###,###,##0}", CDec(J001520.Text))
        End If

        '●表示Text変換１コマ
        J001620.Text = StrConv(J001620.Text, vbNarrow)

        ' This block closes set 20. A failure here still lets every later block run before the
        ' message.
        If Not IsNumeric(J001620.Text) Then
            J001620.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001620
            End If
        Else
            ' Input "１２３４５６" prints "123,456".
            J001620.Text = String.Format("{0:###,###,###,##0}", CDec(J001620.Text))
        End If

        '●表示Text変換１コマ
        J001121.Text = StrConv(J001121.Text, vbNarrow)

        If Not IsNumeric(J001121.Text) Then
            ' The letter "O" typed in place of zero fails, and the box becomes the digit 0.
            J001121.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001121
            End If
        Else
            ' Input "4.5" prints "5".
            J001121.Text = String.Format("{0:###,###,###,##0}", CDec(J001121.Text))
        End If

        '●表示Text変換１コマ
        J001221.Text = StrConv(J001221.Text, vbNarrow)

        If Not IsNumeric(J001221.Text) Then
            J001221.Text = 0
            If Not sErr Then
                sErr = True
                ' J001221 takes the focus only if J001121 just before it is valid, along with
                ' every earlier box.
                oFocTtargetSet = J001221
            End If
        Else
            ' Input "88888" prints "88,888".
            J001221.Text = String.Format("{0:###,###,###,##0}", CDec(J001221.Text))
        End If

        '●表示Text変換１コマ
        J001421.Text = StrConv(J001421.Text, vbNarrow)

        If Not IsNumeric(J001421.Text) Then
            ' Input "l00", with a letter l for the digit 1, fails and becomes 0.
            J001421.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001421
            End If
        Else
            ' Input "-2.4" prints "-2".
            J001421.Text = String.Format("{0:###,###,###,##0}", CDec(J001421.Text))
        End If

        '●表示Text変換１コマ
        J001521.Text = StrConv(J001521.Text, vbNarrow)

        ' A blank J001521 and a garbled one are treated alike: both are reset, and either can take
        ' the focus.
        If Not IsNumeric(J001521.Text) Then
            J001521.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001521
            End If
        Else
            ' Input "505050" prints "505,050".
            J001521.Text = String.Format("{0:###,###,###,##0}", CDec(J001521.Text))
        End If

        '●表示Text変換１コマ
        J001621.Text = StrConv(J001621.Text, vbNarrow)

        If Not IsNumeric(J001621.Text) Then
            J001621.Text = 0
            If Not sErr Then
                sErr = True
                ' The last box of set 21 is the final candidate before the focus search moves into
                ' set 22.
                oFocTtargetSet = J001621
            End If
        Else
            ' Input "１．５" prints "2".
            J001621.Text = String.Format("{0:###,###,###,##0}", CDec(J001621.Text))
        End If

        '●表示Text変換１コマ
        J001122.Text = StrConv(J001122.Text, vbNarrow)

        If Not IsNumeric(J001122.Text) Then
            ' Input "?" fails and becomes 0.
            J001122.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001122
            End If
        Else
            ' Input "60606" prints "60,606".
            J001122.Text = String.Format("{0:###,###,###,##0}", CDec(J001122.Text))
        End If

        '●表示Text変換１コマ
        J001222.Text = StrConv(J001222.Text, vbNarrow)

        ' The test reads the box after narrowing, so a full-width space before the digits acts
        ' like an ordinary space.
        If Not IsNumeric(J001222.Text) Then
            J001222.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001222
            End If
        Else
            ' Input "0.99" prints "1".
            J001222.Text = String.Format("{0:###,###,###,##0}", CDec(J001222.Text))
        End If

        '●表示Text変換１コマ
        J001422.Text = StrConv(J001422.Text, vbNarrow)

        If Not IsNumeric(J001422.Text) Then
            J001422.Text = 0
            If Not sErr Then
                sErr = True
                ' J001422 gets the focus only when J001122 and J001222 passed and no earlier set
                ' failed.
                oFocTtargetSet = J001422
            End If
        Else
            ' Input "-55555" prints "-55,555".
            J001422.Text = String.Format("{0:###,###,###,##0}", CDec(J001422.Text))
        End If

        '●表示Text変換１コマ
        J001522.Text = StrConv(J001522.Text, vbNarrow)

        If Not IsNumeric(J001522.Text) Then
            ' Input "1;2" fails and becomes 0.
            J001522.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001522
            End If
        Else
            ' Input "２２２２" prints "2,222".
            J001522.Text = String.Format("{0:###,###,###,##0}", CDec(J001522.Text))
        End If

        '●表示Text変換１コマ
        J001622.Text = StrConv(J001622.Text, vbNarrow)

        ' Set 22 ends here. A bad J001622 loses the focus to any bad box earlier in the order.
        If Not IsNumeric(J001622.Text) Then
            J001622.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001622
            End If
        Else
            ' Input "18.5" prints "19".
            J001622.Text = String.Format("{0:###,###,###,##0}", CDec(J001622.Text))
        End If

        '●表示Text変換１コマ
        J001123.Text = StrConv(J001123.Text, vbNarrow)

        If Not IsNumeric(J001123.Text) Then
            ' A box reset here shows 0 until the user edits it, since this function stores the
            ' typed text nowhere.
            J001123.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001123
            End If
        Else
            ' Input "303030" prints "303,030".
            J001123.Text = String.Format("{0:###,###,###,##0}", CDec(J001123.Text))
        End If

        '●表示Text変換１コマ
        J001223.Text = StrConv(J001223.Text, vbNarrow)

        If Not IsNumeric(J001223.Text) Then
            J001223.Text = 0
            If Not sErr Then
                sErr = True
                ' Focus on J001223 needs every box up through J001123 to have passed.
                oFocTtargetSet = J001223
            End If
        Else
            ' Input "-8.5" prints "-9".
            J001223.Text = String.Format("{0:###,###,###,##0}", CDec(J001223.Text))
        End If

        '●表示Text変換１コマ
        J001423.Text = StrConv(J001423.Text, vbNarrow)

        If Not IsNumeric(J001423.Text) Then
            ' A wrong entry and a blank one both give "0", so the box itself does not say which
            ' kind of mistake was made.
            J001423.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001423
            End If
        Else
            ' Input "１０１０" prints "1,010".
            J001423.Text = String.Format("{0:###,###,###,##0}", CDec(J001423.Text))
        End If

        '●表示Text変換１コマ
        J001523.Text = StrConv(J001523.Text, vbNarrow)

        ' A value that passes here is rewritten in the Else branch before the next box is read.
        If Not IsNumeric(J001523.Text) Then
            J001523.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001523
            End If
        Else
            ' Input "200.5" prints "201".
            J001523.Text = String.Format("{0:###,###,###,##0}", CDec(J001523.Text))
        End If

        '●表示Text変換１コマ
        J001623.Text = StrConv(J001623.Text, vbNarrow)

        If Not IsNumeric(J001623.Text) Then
            J001623.Text = 0
            If Not sErr Then
                sErr = True
                ' If J001623 is the first failure, every box from J001101 through J001523 passed.
                oFocTtargetSet = J001623
            End If
        Else
            ' Input "70707" prints "70,707".
            J001623.Text = String.Format("{0:###,###,###,##0}", CDec(J001623.Text))
        End If

        '●表示Text変換１コマ
        J001124.Text = StrConv(J001124.Text, vbNarrow)

        If Not IsNumeric(J001124.Text) Then
            ' Input "#" fails and is set to 0.
            J001124.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001124
            End If
        Else
            ' Input "-0.51" prints "-1".
            J001124.Text = String.Format("{0:###,###,###,##0}", CDec(J001124.Text))
        End If

        '●表示Text変換１コマ
        J001224.Text = StrConv(J001224.Text, vbNarrow)

        ' Set 24 shares sErr with every other set. Once it is True, it stays True to the end.
        If Not IsNumeric(J001224.Text) Then
            J001224.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001224
            End If
        Else
            ' Input "２４２４２４" prints "242,424".
            J001224.Text = String.Format("{0:###,###,###,##0}", CDec(J001224.Text))
        End If

        '●表示Text変換１コマ
        J001424.Text = StrConv(J001424.Text, vbNarrow)

        If Not IsNumeric(J001424.Text) Then
            J001424.Text = 0
            If Not sErr Then
                sErr = True
                ' Focus stays on an earlier box when there is one, so J001424 is recorded only as
                ' the very first failure.
                oFocTtargetSet = J001424
            End If
        Else
            ' Input "6.66" prints "7".
            J001424.Text = String.Format("{0:###,###,###,##0}", CDec(J001424.Text))
        End If

        '●表示Text変換１コマ
        J001524.Text = StrConv(J001524.Text, vbNarrow)

        If Not IsNumeric(J001524.Text) Then
            ' Input "1*2" fails and becomes 0.
            J001524.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001524
            End If
        Else
            ' Input "95000" prints "95,000".
            J001524.Text = String.Format("{0:###,###,###,##0}", CDec(J001524.Text))
        End If

        '●表示Text変換１コマ
        J001624.Text = StrConv(J001624.Text, vbNarrow)

        ' This block ends set 24. Its rewrite uses the same pattern and CDec as every block except
        ' the J001632 one.
        If Not IsNumeric(J001624.Text) Then
            J001624.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001624
            End If
        Else
            ' Input "-16.5" prints "-17".
            J001624.Text = String.Format("{0:###,###,###,##0}", CDec(J001624.Text))
        End If

        '●表示Text変換１コマ
        J001125.Text = StrConv(J001125.Text, vbNarrow)

        If Not IsNumeric(J001125.Text) Then
            ' A pasted value with a trailing newline still passes, because line breaks at the ends
            ' count as whitespace. Only other stray characters reach this reset.
            J001125.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001125
            End If
        Else
            ' Input "２５０" prints "250".
            J001125.Text = String.Format("{0:###,###,###,##0}", CDec(J001125.Text))
        End If

        '●表示Text変換１コマ
        J001225.Text = StrConv(J001225.Text, vbNarrow)

        If Not IsNumeric(J001225.Text) Then
            J001225.Text = 0
            If Not sErr Then
                sErr = True
                ' J001225 can take the focus only if J001125 passed and sets 01 to 24 were clean.
                oFocTtargetSet = J001225
            End If
        Else
            ' Input "12500" prints "12,500".
            J001225.Text = String.Format("{0:###,###,###,##0}", CDec(J001225.Text))
        End If

        '●表示Text変換１コマ
        J001425.Text = StrConv(J001425.Text, vbNarrow)

        If Not IsNumeric(J001425.Text) Then
            ' Input "x" fails and becomes 0.
            J001425.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001425
            End If
        Else
            ' Input "0.25" prints "0".
            J001425.Text = String.Format("{0:###,###,###,##0}", CDec(J001425.Text))
        End If

        '●表示Text変換１コマ
        J001525.Text = StrConv(J001525.Text, vbNarrow)

        ' A valid J001525 leaves any earlier choice of focus target as it was.
        If Not IsNumeric(J001525.Text) Then
            J001525.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001525
            End If
        Else
            ' Input "-250000" prints "-250,000".
            J001525.Text = String.Format("{0:###,###,###,##0}", CDec(J001525.Text))
        End If

        '●表示Text変換１コマ
        J001625.Text = StrConv(J001625.Text, vbNarrow)

        If Not IsNumeric(J001625.Text) Then
            J001625.Text = 0
            If Not sErr Then
                sErr = True
                ' J001625 is the last focus candidate in set 25.
                oFocTtargetSet = J001625
            End If
        Else
            ' Input "２５．５" prints "26".
            J001625.Text = String.Format("{0:###,###,###,##0}", CDec(J001625.Text))
        End If

        '●表示Text変換１コマ
        J001126.Text = StrConv(J001126.Text, vbNarrow)

        If Not IsNumeric(J001126.Text) Then
            ' Input "~5" fails and becomes 0.
            J001126.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001126
            End If
        Else
            ' Input "2626" prints "2,626".
            J001126.Text = String.Format("{0:###,###,###,##0}", CDec(J001126.Text))
        End If

        '●表示Text変換１コマ
        J001226.Text = StrConv(J001226.Text, vbNarrow)

        ' A failure still resets the text even after the focus target has been chosen.
        If Not IsNumeric(J001226.Text) Then
            J001226.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001226
            End If
        Else
            ' Input "99.49" prints "99".
            J001226.Text = String.Format("{0:###,###,###,##0}", CDec(J001226.Text))
        End If

        '●表示Text変換１コマ
        J001426.Text = StrConv(J001426.Text, vbNarrow)

        If Not IsNumeric(J001426.Text) Then
            J001426.Text = 0
            If Not sErr Then
                sErr = True
                ' Only a first failure in J001426 moves the focus target. Otherwise the target
                ' from an earlier box stands.
                oFocTtargetSet = J001426
            End If
        Else
            ' Input "-４２６" narrows and prints "-426".
            J001426.Text = String.Format("{0:###,###,###,##0}", CDec(J001426.Text))
        End If

        '●表示Text変換１コマ
        J001526.Text = StrConv(J001526.Text, vbNarrow)

        If Not IsNumeric(J001526.Text) Then
            ' Input "@" fails and becomes 0.
            J001526.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001526
            End If
        Else
            ' Input "526526" prints "526,526".
            J001526.Text = String.Format("{0:###,###,###,##0}", CDec(J001526.Text))
        End If

        '●表示Text変換１コマ
        J001626.Text = StrConv(J001626.Text, vbNarrow)

        ' Set 26 ends here, and J001127 is next in line.
        If Not IsNumeric(J001626.Text) Then
            J001626.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001626
            End If
        Else
            ' Input "26.5" prints "27".
            J001626.Text = String.Format("{0:###,###,###,##0}", CDec(J001626.Text))
        End If

        '●表示Text変換１コマ
        J001127.Text = StrConv(J001127.Text, vbNarrow)

        If Not IsNumeric(J001127.Text) Then
            ' A box holding "0" already passes, so a 0 seen after the check means the entry was
            ' either unreadable or 0 from the start.
            J001127.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001127
            End If
        Else
            ' Input "２７０００" prints "27,000".
            J001127.Text = String.Format("{0:###,###,###,##0}", CDec(J001127.Text))
        End If

        '●表示Text変換１コマ
        J001227.Text = StrConv(J001227.Text, vbNarrow)

        If Not IsNumeric(J001227.Text) Then
            J001227.Text = 0
            If Not sErr Then
                sErr = True
                ' J001227 wins the focus only if J001127 passed and no earlier set failed.
                oFocTtargetSet = J001227
            End If
        Else
            ' Input "-27.5" prints "-28".
            J001227.Text = String.Format("{0:###,###,###,##0}", CDec(J001227.Text))
        End If

        '●表示Text変換１コマ
        J001427.Text = StrConv(J001427.Text, vbNarrow)

        ' The test ignores what the box held on earlier postbacks. Only the current text matters.
        If Not IsNumeric(J001427.Text) Then
            J001427.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001427
            End If
        Else
            ' Input "4270" prints "4,270".
            J001427.Text = String.Format("{0:###,###,###,##0}", CDec(J001427.Text))
        End If

        '●表示Text変換１コマ
        J001527.Text = StrConv(J001527.Text, vbNarrow)

        If Not IsNumeric(J001527.Text) Then
            ' Input "5a" fails and becomes 0.
            J001527.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001527
            End If
        Else
            ' Input "0.7" prints "1".
            J001527.Text = String.Format("{0:###,###,###,##0}", CDec(J001527.Text))
        End If

        '●表示Text変換１コマ
        J001627.Text = StrConv(J001627.Text, vbNarrow)

        If Not IsNumeric(J001627.Text) Then
            J001627.Text = 0
            If Not sErr Then
                sErr = True
                ' J001627 is the last box of set 27 that can become the first failure.
                oFocTtargetSet = J001627
            End If
        Else
            ' Input "627627" prints "627,627".
            J001627.Text = String.Format("{0:###,###,###,##0}", CDec(J001627.Text))
        End If

        '●表示Text変換１コマ
        J001128.Text = StrConv(J001128.Text, vbNarrow)

        If Not IsNumeric(J001128.Text) Then
            ' A reset box looks the same as one the user set to 0, so only the message and the
            ' focus show that an error occurred.
            J001128.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001128
            End If
        Else
            ' Input "２．８" prints "3".
            J001128.Text = String.Format("{0:###,###,###,##0}", CDec(J001128.Text))
        End If

        '●表示Text変換１コマ
        J001228.Text = StrConv(J001228.Text, vbNarrow)

        ' The steps for set 28 do not depend on any value in set 27.
        If Not IsNumeric(J001228.Text) Then
            J001228.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001228
            End If
        Else
            ' Input "-2800" prints "-2,800".
            J001228.Text = String.Format("{0:###,###,###,##0}", CDec(J001228.Text))
        End If

        '●表示Text変換１コマ
        J001428.Text = StrConv(J001428.Text, vbNarrow)

        If Not IsNumeric(J001428.Text) Then
            J001428.Text = 0
            If Not sErr Then
                sErr = True
                ' Focus moves to J001428 only if it is the first box to fail in the whole order.
                oFocTtargetSet = J001428
            End If
        Else
            ' Input "14280" prints "14,280".
            J001428.Text = String.Format("{0:###,###,###,##0}", CDec(J001428.Text))
        End If

        '●表示Text変換１コマ
        J001528.Text = StrConv(J001528.Text, vbNarrow)

        If Not IsNumeric(J001528.Text) Then
            ' Input "&" fails and becomes 0.
            J001528.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001528
            End If
        Else
            ' Input "28.49" prints "28".
            J001528.Text = String.Format("{0:###,###,###,##0}", CDec(J001528.Text))
        End If

        '●表示Text変換１コマ
        J001628.Text = StrConv(J001628.Text, vbNarrow)

        ' The last box of set 28 is handled like the rest, and set 29 comes next.
        If Not IsNumeric(J001628.Text) Then
            J001628.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001628
            End If
        Else
            ' Input "６２８０００" prints "628,000".
            J001628.Text = String.Format("{0:###,###,###,##0}", CDec(J001628.Text))
        End If

        '●表示Text変換１コマ
        J001129.Text = StrConv(J001129.Text, vbNarrow)

        If Not IsNumeric(J001129.Text) Then
            ' Under a comma-grouping culture, "1 000 000" grouped with spaces fails and is reset
            ' to 0.
            J001129.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001129
            End If
        Else
            ' Input "29.5" prints "30".
            J001129.Text = String.Format("{0:###,###,###,##0}", CDec(J001129.Text))
        End If

        '●表示Text変換１コマ
        J001229.Text = StrConv(J001229.Text, vbNarrow)

        If Not IsNumeric(J001229.Text) Then
            J001229.Text = 0
            If Not sErr Then
                sErr = True
                ' A failure here is recorded only when everything from J001101 through J001129
                ' passed.
                oFocTtargetSet = J001229
            End If
        Else
            ' Input "-290" prints "-290".
            J001229.Text = String.Format("{0:###,###,###,##0}", CDec(J001229.Text))
        End If

        '●表示Text変換１コマ
        J001429.Text = StrConv(J001429.Text, vbNarrow)

        ' The If only asks whether the text parses. The parsed value is not kept, so the Else
        ' branch parses the text again.
        If Not IsNumeric(J001429.Text) Then
            J001429.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001429
            End If
        Else
            ' Input "４２９４２９" prints "429,429".
            J001429.Text = String.Format("{0:###,###,###,##0}", CDec(J001429.Text))
        End If

        '●表示Text変換１コマ
        J001529.Text = StrConv(J001529.Text, vbNarrow)

        If Not IsNumeric(J001529.Text) Then
            ' Input "1.2,3" fails because a group separator may not follow the decimal point, and
            ' the box is set to 0.
            J001529.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001529
            End If
        Else
            ' Input "1529.5" prints "1,530".
            J001529.Text = String.Format("{0:###,###,###,##0}", CDec(J001529.Text))
        End If

        '●表示Text変換１コマ
        J001629.Text = StrConv(J001629.Text, vbNarrow)

        If Not IsNumeric(J001629.Text) Then
            J001629.Text = 0
            If Not sErr Then
                sErr = True
                ' J001629 closes set 29 as a possible focus target.
                oFocTtargetSet = J001629
            End If
        Else
            ' Input "-29.49" prints "-29".
            J001629.Text = String.Format("{0:###,###,###,##0}", CDec(J001629.Text))
        End If

        '●表示Text変換１コマ
        J001130.Text = StrConv(J001130.Text, vbNarrow)

        If Not IsNumeric(J001130.Text) Then
            ' An unreadable J001130 is reset before the focus check, so even the focus target ends
            ' up showing 0.
            J001130.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001130
            End If
        Else
            ' Input "30+" has a trailing plus sign, parses as 30 and prints "30".
            J001130.Text = String.Format("{0:###,###,###,##0}", CDec(J001130.Text))
        End If

        '●表示Text変換１コマ
        J001230.Text = StrConv(J001230.Text, vbNarrow)

        ' Set 30 is checked after set 29 in full, so when both have a failure, set 29 gets the
        ' focus.
        If Not IsNumeric(J001230.Text) Then
            J001230.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001230
            End If
        Else
            ' Input "２３０．５" prints "231".
            J001230.Text = String.Format("{0:###,###,###,##0}", CDec(J001230.Text))
        End If

        '●表示Text変換１コマ
        J001430.Text = StrConv(J001430.Text, vbNarrow)

        If Not IsNumeric(J001430.Text) Then
            J001430.Text = 0
            If Not sErr Then
                sErr = True
                ' J001430 becomes the target only if J001130, J001230 and every earlier set
                ' passed.
                oFocTtargetSet = J001430
            End If
        Else
            ' Input "30000" prints "30,000".
            J001430.Text = String.Format("{0:###,###,###,##0}", CDec(J001430.Text))
        End If

        '●表示Text変換１コマ
        J001530.Text = StrConv(J001530.Text, vbNarrow)

        If Not IsNumeric(J001530.Text) Then
            ' Input "'30" with a leading apostrophe fails and becomes 0.
            J001530.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001530
            End If
        Else
            ' Input "1.5-" parses as -1.5 and prints "-2".
            J001530.Text = String.Format("{0:###,###,###,##0}", CDec(J001530.Text))
        End If

        '●表示Text変換１コマ
        J001630.Text = StrConv(J001630.Text, vbNarrow)

        ' This block ends set 30. Sets 31 and 32 still include a J0016 box.
        If Not IsNumeric(J001630.Text) Then
            J001630.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001630
            End If
        Else
            ' Input "６３０" prints "630".
            J001630.Text = String.Format("{0:###,###,###,##0}", CDec(J001630.Text))
        End If

        '●表示Text変換１コマ
        J001131.Text = StrConv(J001131.Text, vbNarrow)

        If Not IsNumeric(J001131.Text) Then
            ' Input "31st" fails and becomes 0.
            J001131.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001131
            End If
        Else
            ' Input "131131" prints "131,131".
            J001131.Text = String.Format("{0:###,###,###,##0}", CDec(J001131.Text))
        End If

        '●表示Text変換１コマ
        J001231.Text = StrConv(J001231.Text, vbNarrow)

        If Not IsNumeric(J001231.Text) Then
            J001231.Text = 0
            If Not sErr Then
                sErr = True
                ' Focus goes to J001231 only if it is the first failing box.
                oFocTtargetSet = J001231
            End If
        Else
            ' Input "-31.5" prints "-32".
            J001231.Text = String.Format("{0:###,###,###,##0}", CDec(J001231.Text))
        End If

        '●表示Text変換１コマ
        J001431.Text = StrConv(J001431.Text, vbNarrow)

        ' Set 31 keeps the five-prefix order, and this If uses the same private test as all other
        ' blocks.
        If Not IsNumeric(J001431.Text) Then
            J001431.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001431
            End If
        Else
            ' Input "４３１" prints "431".
            J001431.Text = String.Format("{0:###,###,###,##0}", CDec(J001431.Text))
        End If

        '●表示Text変換１コマ
        J001531.Text = StrConv(J001531.Text, vbNarrow)

        If Not IsNumeric(J001531.Text) Then
            ' Input "1,5e" fails and becomes 0.
            J001531.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001531
            End If
        Else
            ' Input "15310" prints "15,310".
            J001531.Text = String.Format("{0:###,###,###,##0}", CDec(J001531.Text))
        End If

        '●表示Text変換１コマ
        J001631.Text = StrConv(J001631.Text, vbNarrow)

        ' J001632 is the last J0016 box handled here.
        If Not IsNumeric(J001631.Text) Then
            ' J001631 is the second-to-last J0016 box, and its reset works exactly like the
            ' others.
            J001631.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001631
            End If
        Else
            ' Input "631.5" prints "632".
            J001631.Text = String.Format("{0:###,###,###,##0}", CDec(J001631.Text))
        End If

        '●表示Text変換１コマ
        J001132.Text = StrConv(J001132.Text, vbNarrow)

        If Not IsNumeric(J001132.Text) Then
            ' Input "3,2a" fails and becomes 0.
            J001132.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001132
            End If
        Else
            ' Input "３２" prints "32".
            J001132.Text = String.Format("{0:###,###,###,##0}", CDec(J001132.Text))
        End If

        '●表示Text変換１コマ
        J001232.Text = StrConv(J001232.Text, vbNarrow)

        If Not IsNumeric(J001232.Text) Then
            J001232.Text = 0
            If Not sErr Then
                sErr = True
                ' J001232 becomes the target only if sets 01 to 31 and J001132 all passed.
                oFocTtargetSet = J001232
            End If
        Else
            ' Input "-3232" prints "-3,232".
            J001232.Text = String.Format("{0:###,###,###,##0}", CDec(J001232.Text))
        End If

        '●表示Text変換１コマ
        J001432.Text = StrConv(J001432.Text, vbNarrow)

        ' Set 32 is the last five-box set. Its blocks otherwise match those before it.
        If Not IsNumeric(J001432.Text) Then
            J001432.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001432
            End If
        Else
            ' Input "432000" prints "432,000".
            J001432.Text = String.Format("{0:###,###,###,##0}", CDec(J001432.Text))
        End If

        '●表示Text変換１コマ
        J001532.Text = StrConv(J001532.Text, vbNarrow)

        If Not IsNumeric(J001532.Text) Then
            ' Input "5.3.2" fails and becomes 0.
            J001532.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001532
            End If
        Else
            ' Input "532.49" prints "532".
            J001532.Text = String.Format("{0:###,###,###,##0}", CDec(J001532.Text))
        End If

        '●表示Text変換１コマ
        J001632.Text = StrConv(J001632.Text, vbNarrow)

        ' J001632 uses the same private test as every other box, but its Else branch parses with
        ' Decimal.Parse instead of CDec.
        If Not IsNumeric(J001632.Text) Then
            J001632.Text = 0
            If Not sErr Then
                sErr = True
                ' J001632 is the last J0016 box that can become the focus target.
                oFocTtargetSet = J001632
            End If
        Else
            ' Decimal.Parse with just a string uses NumberStyles.Number and the current culture,
            ' the same as the Decimal.TryParse behind this block's test, so text that passed the
            ' test parses here too. For example, "－６３２" narrows to "-632" and prints "-632".
            J001632.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J001632.Text))
        End If

        '●表示Text変換１コマ
        J001133.Text = StrConv(J001133.Text, vbNarrow)

        ' From suffix 33 onward each set has only four boxes, J0011, J0012, J0014 and J0015. No
        ' J0016 box is narrowed, tested or reformatted past J001632.
        If Not IsNumeric(J001133.Text) Then
            ' J001133 opens the four-box sets, and a bad entry here is reset exactly as before.
            J001133.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001133
            End If
        Else
            ' Input "33.5" prints "34".
            J001133.Text = String.Format("{0:###,###,###,##0}", CDec(J001133.Text))
        End If

        '●表示Text変換１コマ
        J001233.Text = StrConv(J001233.Text, vbNarrow)

        If Not IsNumeric(J001233.Text) Then
            J001233.Text = 0
            If Not sErr Then
                sErr = True
                ' Focus reaches J001233 only if everything through J001133 passed, including every
                ' J0016 box up to J001632.
                oFocTtargetSet = J001233
            End If
        Else
            ' Input "２３３０" prints "2,330".
            J001233.Text = String.Format("{0:###,###,###,##0}", CDec(J001233.Text))
        End If

        '●表示Text変換１コマ
        J001433.Text = StrConv(J001433.Text, vbNarrow)

        If Not IsNumeric(J001433.Text) Then
            ' Input "33-3" has a sign in the middle, fails, and becomes 0.
            J001433.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001433
            End If
        Else
            ' Input "-433" prints "-433".
            J001433.Text = String.Format("{0:###,###,###,##0}", CDec(J001433.Text))
        End If

        '●表示Text変換１コマ
        J001533.Text = StrConv(J001533.Text, vbNarrow)

        ' J001533 ends set 33 because no J0016 box follows in these sets. J001134 comes next.
        If Not IsNumeric(J001533.Text) Then
            J001533.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001533
            End If
        Else
            ' Input "5330.5" prints "5,331".
            J001533.Text = String.Format("{0:###,###,###,##0}", CDec(J001533.Text))
        End If

        '●表示Text変換１コマ
        J001134.Text = StrConv(J001134.Text, vbNarrow)

        If Not IsNumeric(J001134.Text) Then
            ' Input "thirty" fails and becomes 0.
            J001134.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001134
            End If
        Else
            ' Input "１３４" prints "134".
            J001134.Text = String.Format("{0:###,###,###,##0}", CDec(J001134.Text))
        End If

        '●表示Text変換１コマ
        J001234.Text = StrConv(J001234.Text, vbNarrow)

        If Not IsNumeric(J001234.Text) Then
            J001234.Text = 0
            If Not sErr Then
                sErr = True
                ' J001234 takes the focus over J001434 and J001534, but loses to any bad box in
                ' set 33 or before.
                oFocTtargetSet = J001234
            End If
        Else
            ' Input "23400" prints "23,400".
            J001234.Text = String.Format("{0:###,###,###,##0}", CDec(J001234.Text))
        End If

        '●表示Text変換１コマ
        J001434.Text = StrConv(J001434.Text, vbNarrow)

        ' A box that passes leaves sErr untouched, so the final result depends only on whether any
        ' box failed.
        If Not IsNumeric(J001434.Text) Then
            J001434.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001434
            End If
        Else
            ' Input "-4.34" prints "-4".
            J001434.Text = String.Format("{0:###,###,###,##0}", CDec(J001434.Text))
        End If

        '●表示Text変換１コマ
        J001534.Text = StrConv(J001534.Text, vbNarrow)

        If Not IsNumeric(J001534.Text) Then
            ' Input "5/34" fails and becomes 0.
            J001534.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001534
            End If
        Else
            ' Input "534534" prints "534,534".
            J001534.Text = String.Format("{0:###,###,###,##0}", CDec(J001534.Text))
        End If

        '●表示Text変換１コマ
        J001135.Text = StrConv(J001135.Text, vbNarrow)

        ' Suffix 35 set. The four-box pattern continues unchanged through suffix 60.
        If Not IsNumeric(J001135.Text) Then
            ' Set 35 works as sets 33 and 34 did: a reset here leaves an existing focus target
            ' alone.
            J001135.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001135
            End If
        Else
            ' Input "３５．５" prints "36".
            J001135.Text = String.Format("{0:###,###,###,##0}", CDec(J001135.Text))
        End If

        '●表示Text変換１コマ
        J001235.Text = StrConv(J001235.Text, vbNarrow)

        If Not IsNumeric(J001235.Text) Then
            J001235.Text = 0
            If Not sErr Then
                sErr = True
                ' J001235 is a focus candidate only when it is the first failure.
                oFocTtargetSet = J001235
            End If
        Else
            ' Input "1235000" prints "1,235,000".
            J001235.Text = String.Format("{0:###,###,###,##0}", CDec(J001235.Text))
        End If

        '●表示Text変換１コマ
        J001435.Text = StrConv(J001435.Text, vbNarrow)

        If Not IsNumeric(J001435.Text) Then
            ' Input "!" fails and becomes 0.
            J001435.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001435
            End If
        Else
            ' Input "-435.5" prints "-436".
            J001435.Text = String.Format("{0:###,###,###,##0}", CDec(J001435.Text))
        End If

        '●表示Text変換１コマ
        J001535.Text = StrConv(J001535.Text, vbNarrow)

        ' This is the last box of set 35, and J001136 follows.
        If Not IsNumeric(J001535.Text) Then
            J001535.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001535
            End If
        Else
            ' Input "５３５" prints "535".
            J001535.Text = String.Format("{0:###,###,###,##0}", CDec(J001535.Text))
        End If

        '●表示Text変換１コマ
        J001136.Text = StrConv(J001136.Text, vbNarrow)

        If Not IsNumeric(J001136.Text) Then
            ' A reset here throws away any partly typed amount, so the user has to enter it again.
            J001136.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001136
            End If
        Else
            ' Input "36000" prints "36,000".
            J001136.Text = String.Format("{0:###,###,###,##0}", CDec(J001136.Text))
        End If

        '●表示Text変換１コマ
        J001236.Text = StrConv(J001236.Text, vbNarrow)

        If Not IsNumeric(J001236.Text) Then
            J001236.Text = 0
            If Not sErr Then
                sErr = True
                ' If J001236 and J001536 both fail, the target is J001236, whose block runs first.
                oFocTtargetSet = J001236
            End If
        Else
            ' Input "2.36" prints "2".
            J001236.Text = String.Format("{0:###,###,###,##0}", CDec(J001236.Text))
        End If

        '●表示Text変換１コマ
        J001436.Text = StrConv(J001436.Text, vbNarrow)

        ' J001436 has no special range or rule. It gets the same test as every block.
        If Not IsNumeric(J001436.Text) Then
            J001436.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001436
            End If
        Else
            ' Input "-４３６００" prints "-43,600".
            J001436.Text = String.Format("{0:###,###,###,##0}", CDec(J001436.Text))
        End If

        '●表示Text変換１コマ
        J001536.Text = StrConv(J001536.Text, vbNarrow)

        If Not IsNumeric(J001536.Text) Then
            ' Input "5 36" fails and becomes 0.
            J001536.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001536
            End If
        Else
            ' Input "536.6" prints "537".
            J001536.Text = String.Format("{0:###,###,###,##0}", CDec(J001536.Text))
        End If

        '●表示Text変換１コマ
        J001137.Text = StrConv(J001137.Text, vbNarrow)

        ' Set 37 begins. Its only link to earlier sets is the sErr flag and the saved target.
        If Not IsNumeric(J001137.Text) Then
            J001137.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001137
            End If
        Else
            ' Input "１３７１３７" prints "137,137".
            J001137.Text = String.Format("{0:###,###,###,##0}", CDec(J001137.Text))
        End If

        '●表示Text変換１コマ
        J001237.Text = StrConv(J001237.Text, vbNarrow)

        If Not IsNumeric(J001237.Text) Then
            J001237.Text = 0
            If Not sErr Then
                sErr = True
                ' J001237 becomes the target only if J001137 and all earlier boxes passed.
                oFocTtargetSet = J001237
            End If
        Else
            ' Input "-2370" prints "-2,370".
            J001237.Text = String.Format("{0:###,###,###,##0}", CDec(J001237.Text))
        End If

        '●表示Text変換１コマ
        J001437.Text = StrConv(J001437.Text, vbNarrow)

        If Not IsNumeric(J001437.Text) Then
            ' Input "4..37" fails and becomes 0.
            J001437.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001437
            End If
        Else
            ' Input "437.49" prints "437".
            J001437.Text = String.Format("{0:###,###,###,##0}", CDec(J001437.Text))
        End If

        '●表示Text変換１コマ
        J001537.Text = StrConv(J001537.Text, vbNarrow)

        ' J001537 closes set 37. If it fails first, the target stays here through the remaining
        ' sets 38 to 60.
        If Not IsNumeric(J001537.Text) Then
            J001537.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001537
            End If
        Else
            ' Input "５３７０" prints "5,370".
            J001537.Text = String.Format("{0:###,###,###,##0}", CDec(J001537.Text))
        End If

        '●表示Text変換１コマ
        J001138.Text = StrConv(J001138.Text, vbNarrow)

        If Not IsNumeric(J001138.Text) Then
            ' Input "138-1" fails and becomes 0.
            J001138.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001138
            End If
        Else
            ' Input "1138.5" prints "1,139".
            J001138.Text = String.Format("{0:###,###,###,##0}", CDec(J001138.Text))
        End If

        '●表示Text変換１コマ
        J001238.Text = StrConv(J001238.Text, vbNarrow)

        If Not IsNumeric(J001238.Text) Then
            J001238.Text = 0
            If Not sErr Then
                sErr = True
                ' A first failure in J001238 means sets 01 to 37 and J001138 were valid.
                oFocTtargetSet = J001238
            End If
        Else
            ' Input "-２３８" prints "-238".
            J001238.Text = String.Format("{0:###,###,###,##0}", CDec(J001238.Text))
        End If

        '●表示Text変換１コマ
        J001438.Text = StrConv(J001438.Text, vbNarrow)

        ' The test sees the narrowed text of J001438. The original full-width text is gone by
        ' then.
        If Not IsNumeric(J001438.Text) Then
            J001438.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001438
            End If
        Else
            ' Input "43800" prints "43,800".
            J001438.Text = String.Format("{0:###,###,###,##0}", CDec(J001438.Text))
        End If

        '●表示Text変換１コマ
        J001538.Text = StrConv(J001538.Text, vbNarrow)

        If Not IsNumeric(J001538.Text) Then
            ' Input "5'38" fails and becomes 0.
            J001538.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001538
            End If
        Else
            ' Input "53.8" prints "54".
            J001538.Text = String.Format("{0:###,###,###,##0}", CDec(J001538.Text))
        End If

        '●表示Text変換１コマ
        J001139.Text = StrConv(J001139.Text, vbNarrow)

        If Not IsNumeric(J001139.Text) Then
            ' A zero written back here passes on any later call, since "0" parses.
            J001139.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001139
            End If
        Else
            ' Input "１１３９" prints "1,139".
            J001139.Text = String.Format("{0:###,###,###,##0}", CDec(J001139.Text))
        End If

        '●表示Text変換１コマ
        J001239.Text = StrConv(J001239.Text, vbNarrow)

        If Not IsNumeric(J001239.Text) Then
            J001239.Text = 0
            If Not sErr Then
                sErr = True
                ' J001239 is recorded only if no earlier block has set sErr.
                oFocTtargetSet = J001239
            End If
        Else
            ' Input "-239.5" prints "-240".
            J001239.Text = String.Format("{0:###,###,###,##0}", CDec(J001239.Text))
        End If

        '●表示Text変換１コマ
        J001439.Text = StrConv(J001439.Text, vbNarrow)

        ' Nothing in this test looks at neighbouring boxes, so J001439 passes or fails on its own
        ' text.
        If Not IsNumeric(J001439.Text) Then
            J001439.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001439
            End If
        Else
            ' Input "439439" prints "439,439".
            J001439.Text = String.Format("{0:###,###,###,##0}", CDec(J001439.Text))
        End If

        '●表示Text変換１コマ
        J001539.Text = StrConv(J001539.Text, vbNarrow)

        If Not IsNumeric(J001539.Text) Then
            ' Input "539a" fails and becomes 0.
            J001539.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001539
            End If
        Else
            ' Input "５．３９" prints "5".
            J001539.Text = String.Format("{0:###,###,###,##0}", CDec(J001539.Text))
        End If

        '●表示Text変換１コマ
        J001140.Text = StrConv(J001140.Text, vbNarrow)

        If Not IsNumeric(J001140.Text) Then
            ' Set 40 resets bad entries the same way: the zero is written before the sErr test
            ' runs.
            J001140.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001140
            End If
        Else
            ' Input "40400" prints "40,400".
            J001140.Text = String.Format("{0:###,###,###,##0}", CDec(J001140.Text))
        End If

        '●表示Text変換１コマ
        J001240.Text = StrConv(J001240.Text, vbNarrow)

        If Not IsNumeric(J001240.Text) Then
            J001240.Text = 0
            If Not sErr Then
                sErr = True
                ' J001240 becomes the target only when every box from J001101 up to J001140
                ' passed.
                oFocTtargetSet = J001240
            End If
        Else
            ' Input "-240.4" prints "-240".
            J001240.Text = String.Format("{0:###,###,###,##0}", CDec(J001240.Text))
        End If

        '●表示Text変換１コマ
        J001440.Text = StrConv(J001440.Text, vbNarrow)

        ' The test and the parse both run on the same narrowed text of J001440.
        If Not IsNumeric(J001440.Text) Then
            J001440.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001440
            End If
        Else
            ' Input "４４０" prints "440".
            J001440.Text = String.Format("{0:###,###,###,##0}", CDec(J001440.Text))
        End If

        '●表示Text変換１コマ
        J001540.Text = StrConv(J001540.Text, vbNarrow)

        If Not IsNumeric(J001540.Text) Then
            ' Input "5-4-0" fails and becomes 0.
            J001540.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001540
            End If
        Else
            ' Input "154000" prints "154,000".
            J001540.Text = String.Format("{0:###,###,###,##0}", CDec(J001540.Text))
        End If

        '●表示Text変換１コマ
        J001141.Text = StrConv(J001141.Text, vbNarrow)

        ' Set 41 begins, and its four boxes run before any box of set 42.
        If Not IsNumeric(J001141.Text) Then
            J001141.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001141
            End If
        Else
            ' Input "41.5" prints "42".
            J001141.Text = String.Format("{0:###,###,###,##0}", CDec(J001141.Text))
        End If

        '●表示Text変換１コマ
        J001241.Text = StrConv(J001241.Text, vbNarrow)

        If Not IsNumeric(J001241.Text) Then
            J001241.Text = 0
            If Not sErr Then
                sErr = True
                ' If J001241 fails first, sets 42 to 60 are still processed before the focus is
                ' set.
                oFocTtargetSet = J001241
            End If
        Else
            ' Input "-１２４１" prints "-1,241".
            J001241.Text = String.Format("{0:###,###,###,##0}", CDec(J001241.Text))
        End If

        '●表示Text変換１コマ
        J001441.Text = StrConv(J001441.Text, vbNarrow)

        If Not IsNumeric(J001441.Text) Then
            ' Input "4 41" fails and becomes 0.
            J001441.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001441
            End If
        Else
            ' Input "4410.5" prints "4,411".
            J001441.Text = String.Format("{0:###,###,###,##0}", CDec(J001441.Text))
        End If

        '●表示Text変換１コマ
        J001541.Text = StrConv(J001541.Text, vbNarrow)

        ' J001541 ends set 41. Its result affects the focus only if nothing earlier failed.
        If Not IsNumeric(J001541.Text) Then
            J001541.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001541
            End If
        Else
            ' Input "541" prints "541".
            J001541.Text = String.Format("{0:###,###,###,##0}", CDec(J001541.Text))
        End If

        '●表示Text変換１コマ
        J001142.Text = StrConv(J001142.Text, vbNarrow)

        If Not IsNumeric(J001142.Text) Then
            ' Input "42!" fails and becomes 0.
            J001142.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001142
            End If
        Else
            ' Input "１４２０００" prints "142,000".
            J001142.Text = String.Format("{0:###,###,###,##0}", CDec(J001142.Text))
        End If

        '●表示Text変換１コマ
        J001242.Text = StrConv(J001242.Text, vbNarrow)

        If Not IsNumeric(J001242.Text) Then
            J001242.Text = 0
            If Not sErr Then
                sErr = True
                ' J001242 wins the focus over every later failure, including those in set 60.
                oFocTtargetSet = J001242
            End If
        Else
            ' Input "-42.49" prints "-42".
            J001242.Text = String.Format("{0:###,###,###,##0}", CDec(J001242.Text))
        End If

        '●表示Text変換１コマ
        J001442.Text = StrConv(J001442.Text, vbNarrow)

        ' This box uses the private IsNumeric too, so it accepts the same forms as every other
        ' box.
        If Not IsNumeric(J001442.Text) Then
            J001442.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001442
            End If
        Else
            ' Input "44200" prints "44,200".
            J001442.Text = String.Format("{0:###,###,###,##0}", CDec(J001442.Text))
        End If

        '●表示Text変換１コマ
        J001542.Text = StrConv(J001542.Text, vbNarrow)

        If Not IsNumeric(J001542.Text) Then
            ' Input "5.4,2" fails because a group separator follows the decimal point, and it
            ' becomes 0.
            J001542.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001542
            End If
        Else
            ' Input "５４２．５" prints "543".
            J001542.Text = String.Format("{0:###,###,###,##0}", CDec(J001542.Text))
        End If

        '●表示Text変換１コマ
        J001143.Text = StrConv(J001143.Text, vbNarrow)

        If Not IsNumeric(J001143.Text) Then
            ' An invalid J001143 is reset even when it cannot win the focus.
            J001143.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001143
            End If
        Else
            ' Input "1143" prints "1,143".
            J001143.Text = String.Format("{0:###,###,###,##0}", CDec(J001143.Text))
        End If

        '●表示Text変換１コマ
        J001243.Text = StrConv(J001243.Text, vbNarrow)

        If Not IsNumeric(J001243.Text) Then
            J001243.Text = 0
            If Not sErr Then
                sErr = True
                ' A first failure here means every box through J001143 passed.
                oFocTtargetSet = J001243
            End If
        Else
            ' Input "-243000" prints "-243,000".
            J001243.Text = String.Format("{0:###,###,###,##0}", CDec(J001243.Text))
        End If

        '●表示Text変換１コマ
        J001443.Text = StrConv(J001443.Text, vbNarrow)

        ' Every box takes one of exactly two branches: reset to 0, or rewrite.
        If Not IsNumeric(J001443.Text) Then
            J001443.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001443
            End If
        Else
            ' Input "４．４３" prints "4".
            J001443.Text = String.Format("{0:###,###,###,##0}", CDec(J001443.Text))
        End If

        '●表示Text変換１コマ
        J001543.Text = StrConv(J001543.Text, vbNarrow)

        If Not IsNumeric(J001543.Text) Then
            ' Input "5e43" fails because exponents are not accepted, and it becomes 0.
            J001543.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001543
            End If
        Else
            ' Input "54300" prints "54,300".
            J001543.Text = String.Format("{0:###,###,###,##0}", CDec(J001543.Text))
        End If

        '●表示Text変換１コマ
        J001144.Text = StrConv(J001144.Text, vbNarrow)

        ' Set 44 follows set 43 with no change: a bad entry resets to 0, and only the first one
        ' sets the target.
        If Not IsNumeric(J001144.Text) Then
            J001144.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001144
            End If
        Else
            ' Input "-14.5" prints "-15".
            J001144.Text = String.Format("{0:###,###,###,##0}", CDec(J001144.Text))
        End If

        '●表示Text変換１コマ
        J001244.Text = StrConv(J001244.Text, vbNarrow)

        If Not IsNumeric(J001244.Text) Then
            J001244.Text = 0
            If Not sErr Then
                sErr = True
                ' J001244 becomes the target only if it is the first failure of the whole pass.
                oFocTtargetSet = J001244
            End If
        Else
            ' Input "２４４０" prints "2,440".
            J001244.Text = String.Format("{0:###,###,###,##0}", CDec(J001244.Text))
        End If

        '●表示Text変換１コマ
        J001444.Text = StrConv(J001444.Text, vbNarrow)

        If Not IsNumeric(J001444.Text) Then
            ' Input "444?" fails and becomes 0.
            J001444.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001444
            End If
        Else
            ' Input "444444" prints "444,444".
            J001444.Text = String.Format("{0:###,###,###,##0}", CDec(J001444.Text))
        End If

        '●表示Text変換１コマ
        J001544.Text = StrConv(J001544.Text, vbNarrow)

        ' J001544 closes set 44. A failure here can still be the focus target if everything before
        ' it passed.
        If Not IsNumeric(J001544.Text) Then
            J001544.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001544
            End If
        Else
            ' Input "54.4" prints "54".
            J001544.Text = String.Format("{0:###,###,###,##0}", CDec(J001544.Text))
        End If

        '●表示Text変換１コマ
        J001145.Text = StrConv(J001145.Text, vbNarrow)

        If Not IsNumeric(J001145.Text) Then
            ' Input "45,x" fails and becomes 0.
            J001145.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001145
            End If
        Else
            ' Input "－１４５" prints "-145".
            J001145.Text = String.Format("{0:###,###,###,##0}", CDec(J001145.Text))
        End If

        '●表示Text変換１コマ
        J001245.Text = StrConv(J001245.Text, vbNarrow)

        If Not IsNumeric(J001245.Text) Then
            J001245.Text = 0
            If Not sErr Then
                sErr = True
                ' Focus goes to J001245 when it is the first failing box.
                oFocTtargetSet = J001245
            End If
        Else
            ' Input "12450.5" prints "12,451".
            J001245.Text = String.Format("{0:###,###,###,##0}", CDec(J001245.Text))
        End If

        '●表示Text変換１コマ
        J001445.Text = StrConv(J001445.Text, vbNarrow)

        ' The test accepts whitespace at either end, so a pasted value with spaces around it
        ' passes here.
        If Not IsNumeric(J001445.Text) Then
            J001445.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001445
            End If
        Else
            ' Input "４４５" prints "445".
            J001445.Text = String.Format("{0:###,###,###,##0}", CDec(J001445.Text))
        End If

        '●表示Text変換１コマ
        J001545.Text = StrConv(J001545.Text, vbNarrow)

        If Not IsNumeric(J001545.Text) Then
            ' Input "5..45" fails and becomes 0.
            J001545.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001545
            End If
        Else
            ' Input "-5450" prints "-5,450".
            J001545.Text = String.Format("{0:###,###,###,##0}", CDec(J001545.Text))
        End If

        '●表示Text変換１コマ
        J001146.Text = StrConv(J001146.Text, vbNarrow)

        If Not IsNumeric(J001146.Text) Then
            ' Input "46 46" fails and becomes 0.
            J001146.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001146
            End If
        Else
            ' Input "146.5" prints "147".
            J001146.Text = String.Format("{0:###,###,###,##0}", CDec(J001146.Text))
        End If

        '●表示Text変換１コマ
        J001246.Text = StrConv(J001246.Text, vbNarrow)

        If Not IsNumeric(J001246.Text) Then
            J001246.Text = 0
            If Not sErr Then
                sErr = True
                ' J001246 becomes the target only if J001146 and every earlier box passed.
                oFocTtargetSet = J001246
            End If
        Else
            ' Input "２４６０００" prints "246,000".
            J001246.Text = String.Format("{0:###,###,###,##0}", CDec(J001246.Text))
        End If

        '●表示Text変換１コマ
        J001446.Text = StrConv(J001446.Text, vbNarrow)

        ' The If branch is taken only on text that does not parse.
        If Not IsNumeric(J001446.Text) Then
            J001446.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001446
            End If
        Else
            ' Input "-446.6" prints "-447".
            J001446.Text = String.Format("{0:###,###,###,##0}", CDec(J001446.Text))
        End If

        '●表示Text変換１コマ
        J001546.Text = StrConv(J001546.Text, vbNarrow)

        If Not IsNumeric(J001546.Text) Then
            ' Input "5(46)" fails and becomes 0.
            J001546.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001546
            End If
        Else
            ' Input "5460" prints "5,460".
            J001546.Text = String.Format("{0:###,###,###,##0}", CDec(J001546.Text))
        End If

        '●表示Text変換１コマ
        J001147.Text = StrConv(J001147.Text, vbNarrow)

        ' Set 47 begins. A failure here sets the target only when sets 01 to 46 were clean.
        If Not IsNumeric(J001147.Text) Then
            J001147.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001147
            End If
        Else
            ' Input "１．４７" prints "1".
            J001147.Text = String.Format("{0:###,###,###,##0}", CDec(J001147.Text))
        End If

        '●表示Text変換１コマ
        J001247.Text = StrConv(J001247.Text, vbNarrow)

        If Not IsNumeric(J001247.Text) Then
            ' Input "2,47e" fails and becomes 0.
            J001247.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001247
            End If
        Else
            ' Input "124700" prints "124,700".
            J001247.Text = String.Format("{0:###,###,###,##0}", CDec(J001247.Text))
        End If

        '●表示Text変換１コマ
        J001447.Text = StrConv(J001447.Text, vbNarrow)

        If Not IsNumeric(J001447.Text) Then
            J001447.Text = 0
            If Not sErr Then
                sErr = True
                ' J001447 is recorded only as the first failure of the pass.
                oFocTtargetSet = J001447
            End If
        Else
            ' Input "-447.5" prints "-448".
            J001447.Text = String.Format("{0:###,###,###,##0}", CDec(J001447.Text))
        End If

        '●表示Text変換１コマ
        J001547.Text = StrConv(J001547.Text, vbNarrow)

        ' J001547 closes set 47. The rewrite below runs only when its narrowed text parsed.
        If Not IsNumeric(J001547.Text) Then
            J001547.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001547
            End If
        Else
            ' Input "５４７０" prints "5,470".
            J001547.Text = String.Format("{0:###,###,###,##0}", CDec(J001547.Text))
        End If

        '●表示Text変換１コマ
        J001148.Text = StrConv(J001148.Text, vbNarrow)

        If Not IsNumeric(J001148.Text) Then
            ' Input "1-48" fails and becomes 0.
            J001148.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001148
            End If
        Else
            ' Input "148" prints "148".
            J001148.Text = String.Format("{0:###,###,###,##0}", CDec(J001148.Text))
        End If

        '●表示Text変換１コマ
        J001248.Text = StrConv(J001248.Text, vbNarrow)

        If Not IsNumeric(J001248.Text) Then
            J001248.Text = 0
            If Not sErr Then
                sErr = True
                ' A first failure in J001248 outranks every failure in sets 49 to 60.
                oFocTtargetSet = J001248
            End If
        Else
            ' Input "248.5" prints "249".
            J001248.Text = String.Format("{0:###,###,###,##0}", CDec(J001248.Text))
        End If

        '●表示Text変換１コマ
        J001448.Text = StrConv(J001448.Text, vbNarrow)

        ' No box in set 48 has checks beyond the shared rule.
        If Not IsNumeric(J001448.Text) Then
            J001448.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001448
            End If
        Else
            ' Input "-４４８０" prints "-4,480".
            J001448.Text = String.Format("{0:###,###,###,##0}", CDec(J001448.Text))
        End If

        '●表示Text変換１コマ
        J001548.Text = StrConv(J001548.Text, vbNarrow)

        If Not IsNumeric(J001548.Text) Then
            ' Input "548/1" fails and becomes 0.
            J001548.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001548
            End If
        Else
            ' Input "54800" prints "54,800".
            J001548.Text = String.Format("{0:###,###,###,##0}", CDec(J001548.Text))
        End If

        '●表示Text変換１コマ
        J001149.Text = StrConv(J001149.Text, vbNarrow)

        If Not IsNumeric(J001149.Text) Then
            ' An entry reset here stays 0 after the postback, and nothing brings the typed text
            ' back.
            J001149.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001149
            End If
        Else
            ' Input "１４９．４" prints "149".
            J001149.Text = String.Format("{0:###,###,###,##0}", CDec(J001149.Text))
        End If

        '●表示Text変換１コマ
        J001249.Text = StrConv(J001249.Text, vbNarrow)

        If Not IsNumeric(J001249.Text) Then
            J001249.Text = 0
            If Not sErr Then
                sErr = True
                ' J001249 gets the focus only if every earlier box passed.
                oFocTtargetSet = J001249
            End If
        Else
            ' Input "-2490" prints "-2,490".
            J001249.Text = String.Format("{0:###,###,###,##0}", CDec(J001249.Text))
        End If

        '●表示Text変換１コマ
        J001449.Text = StrConv(J001449.Text, vbNarrow)

        If Not IsNumeric(J001449.Text) Then
            ' Input "4 9" fails and becomes 0.
            J001449.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001449
            End If
        Else
            ' Input "44900" prints "44,900".
            J001449.Text = String.Format("{0:###,###,###,##0}", CDec(J001449.Text))
        End If

        '●表示Text変換１コマ
        J001549.Text = StrConv(J001549.Text, vbNarrow)

        ' J001549 closes set 49, and set 50 begins with J001150.
        If Not IsNumeric(J001549.Text) Then
            J001549.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001549
            End If
        Else
            ' Input "５４．９" prints "55".
            J001549.Text = String.Format("{0:###,###,###,##0}", CDec(J001549.Text))
        End If

        '●表示Text変換１コマ
        J001150.Text = StrConv(J001150.Text, vbNarrow)

        If Not IsNumeric(J001150.Text) Then
            ' Input "50-50" fails and becomes 0.
            J001150.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001150
            End If
        Else
            ' Input "150150" prints "150,150".
            J001150.Text = String.Format("{0:###,###,###,##0}", CDec(J001150.Text))
        End If

        '●表示Text変換１コマ
        J001250.Text = StrConv(J001250.Text, vbNarrow)

        If Not IsNumeric(J001250.Text) Then
            J001250.Text = 0
            If Not sErr Then
                sErr = True
                ' J001250 is the target only when it is the first failure.
                oFocTtargetSet = J001250
            End If
        Else
            ' Input "250.51" prints "251".
            J001250.Text = String.Format("{0:###,###,###,##0}", CDec(J001250.Text))
        End If

        '●表示Text変換１コマ
        J001450.Text = StrConv(J001450.Text, vbNarrow)

        ' The shared test decides pass or fail from this box's narrowed text alone.
        If Not IsNumeric(J001450.Text) Then
            J001450.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001450
            End If
        Else
            ' Input "－４５０００" prints "-45,000".
            J001450.Text = String.Format("{0:###,###,###,##0}", CDec(J001450.Text))
        End If

        '●表示Text変換１コマ
        J001550.Text = StrConv(J001550.Text, vbNarrow)

        If Not IsNumeric(J001550.Text) Then
            ' Input "55o" fails and becomes 0.
            J001550.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001550
            End If
        Else
            ' Input "5500" prints "5,500".
            J001550.Text = String.Format("{0:###,###,###,##0}", CDec(J001550.Text))
        End If

        '●表示Text変換１コマ
        J001151.Text = StrConv(J001151.Text, vbNarrow)

        ' Set 51 starts. A bad box from here on wins the focus only if everything before it
        ' passed.
        If Not IsNumeric(J001151.Text) Then
            J001151.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001151
            End If
        Else
            ' Input "１５１" prints "151".
            J001151.Text = String.Format("{0:###,###,###,##0}", CDec(J001151.Text))
        End If

        '●表示Text変換１コマ
        J001251.Text = StrConv(J001251.Text, vbNarrow)

        If Not IsNumeric(J001251.Text) Then
            J001251.Text = 0
            If Not sErr Then
                sErr = True
                ' J001251 becomes the target only if J001151 and every earlier box passed.
                oFocTtargetSet = J001251
            End If
        Else
            ' Input "1251.5" prints "1,252".
            J001251.Text = String.Format("{0:###,###,###,##0}", CDec(J001251.Text))
        End If

        '●表示Text変換１コマ
        J001451.Text = StrConv(J001451.Text, vbNarrow)

        If Not IsNumeric(J001451.Text) Then
            ' Input "45.1.0" fails and becomes 0.
            J001451.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001451
            End If
        Else
            ' Input "-45100" prints "-45,100".
            J001451.Text = String.Format("{0:###,###,###,##0}", CDec(J001451.Text))
        End If

        '●表示Text変換１コマ
        J001551.Text = StrConv(J001551.Text, vbNarrow)

        ' J001551 closes set 51, and it is tested even if every earlier box already failed.
        If Not IsNumeric(J001551.Text) Then
            J001551.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001551
            End If
        Else
            ' Input "５．５１" prints "6".
            J001551.Text = String.Format("{0:###,###,###,##0}", CDec(J001551.Text))
        End If

        '●表示Text変換１コマ
        J001152.Text = StrConv(J001152.Text, vbNarrow)

        If Not IsNumeric(J001152.Text) Then
            ' Input "1_52" fails and becomes 0.
            J001152.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001152
            End If
        Else
            ' Input "152000" prints "152,000".
            J001152.Text = String.Format("{0:###,###,###,##0}", CDec(J001152.Text))
        End If

        '●表示Text変換１コマ
        J001252.Text = StrConv(J001252.Text, vbNarrow)

        If Not IsNumeric(J001252.Text) Then
            J001252.Text = 0
            If Not sErr Then
                sErr = True
                ' If J001252 fails first, all later failures are passed over and the focus comes
                ' here.
                oFocTtargetSet = J001252
            End If
        Else
            ' Input "-252.4" prints "-252".
            J001252.Text = String.Format("{0:###,###,###,##0}", CDec(J001252.Text))
        End If

        '●表示Text変換１コマ
        J001452.Text = StrConv(J001452.Text, vbNarrow)

        ' J001452 follows the same rule as the rest of set 52.
        If Not IsNumeric(J001452.Text) Then
            J001452.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001452
            End If
        Else
            ' Input "４５２０" prints "4,520".
            J001452.Text = String.Format("{0:###,###,###,##0}", CDec(J001452.Text))
        End If

        '●表示Text変換１コマ
        J001552.Text = StrConv(J001552.Text, vbNarrow)

        If Not IsNumeric(J001552.Text) Then
            ' Input "5:52" fails and becomes 0.
            J001552.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001552
            End If
        Else
            ' Input "552.5" prints "553".
            J001552.Text = String.Format("{0:###,###,###,##0}", CDec(J001552.Text))
        End If

        '●表示Text変換１コマ
        J001153.Text = StrConv(J001153.Text, vbNarrow)

        ' Set 53 starts, and its boxes are tested even when sErr is already True.
        If Not IsNumeric(J001153.Text) Then
            J001153.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001153
            End If
        Else
            ' Input "11530" prints "11,530".
            J001153.Text = String.Format("{0:###,###,###,##0}", CDec(J001153.Text))
        End If

        '●表示Text変換１コマ
        J001253.Text = StrConv(J001253.Text, vbNarrow)

        If Not IsNumeric(J001253.Text) Then
            J001253.Text = 0
            If Not sErr Then
                sErr = True
                ' J001253 is recorded only if nothing failed before it.
                oFocTtargetSet = J001253
            End If
        Else
            ' Input "-１．５３" prints "-2".
            J001253.Text = String.Format("{0:###,###,###,##0}", CDec(J001253.Text))
        End If

        '●表示Text変換１コマ
        J001453.Text = StrConv(J001453.Text, vbNarrow)

        If Not IsNumeric(J001453.Text) Then
            ' Input "4+53" fails and becomes 0.
            J001453.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001453
            End If
        Else
            ' Input "453" prints "453".
            J001453.Text = String.Format("{0:###,###,###,##0}", CDec(J001453.Text))
        End If

        '●表示Text変換１コマ
        J001553.Text = StrConv(J001553.Text, vbNarrow)

        ' J001553 closes set 53. Its rewrite uses CDec, like every block except the J001632 one.
        If Not IsNumeric(J001553.Text) Then
            J001553.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001553
            End If
        Else
            ' Input "155300" prints "155,300".
            J001553.Text = String.Format("{0:###,###,###,##0}", CDec(J001553.Text))
        End If

        '●表示Text変換１コマ
        J001154.Text = StrConv(J001154.Text, vbNarrow)

        If Not IsNumeric(J001154.Text) Then
            ' Input "1 54" fails and becomes 0.
            J001154.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001154
            End If
        Else
            ' Input "54.5" prints "55".
            J001154.Text = String.Format("{0:###,###,###,##0}", CDec(J001154.Text))
        End If

        '●表示Text変換１コマ
        J001254.Text = StrConv(J001254.Text, vbNarrow)

        If Not IsNumeric(J001254.Text) Then
            J001254.Text = 0
            If Not sErr Then
                sErr = True
                ' J001254 can take the focus only from boxes after it, never from one before.
                oFocTtargetSet = J001254
            End If
        Else
            ' Input "２５４０" prints "2,540".
            J001254.Text = String.Format("{0:###,###,###,##0}", CDec(J001254.Text))
        End If

        '●表示Text変換１コマ
        J001454.Text = StrConv(J001454.Text, vbNarrow)

        ' This box passes or fails on its own narrowed text.
        If Not IsNumeric(J001454.Text) Then
            J001454.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001454
            End If
        Else
            ' Input "-454.49" prints "-454".
            J001454.Text = String.Format("{0:###,###,###,##0}", CDec(J001454.Text))
        End If

        '●表示Text変換１コマ
        J001554.Text = StrConv(J001554.Text, vbNarrow)

        If Not IsNumeric(J001554.Text) Then
            ' Input "55 4" fails and becomes 0.
            J001554.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001554
            End If
        Else
            ' Input "55400" prints "55,400".
            J001554.Text = String.Format("{0:###,###,###,##0}", CDec(J001554.Text))
        End If

        '●表示Text変換１コマ
        J001155.Text = StrConv(J001155.Text, vbNarrow)

        ' Set 55 starts with the same steps: narrow, test, then reset or rewrite.
        If Not IsNumeric(J001155.Text) Then
            J001155.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001155
            End If
        Else
            ' Input "１１５５" prints "1,155".
            J001155.Text = String.Format("{0:###,###,###,##0}", CDec(J001155.Text))
        End If

        '●表示Text変換１コマ
        J001255.Text = StrConv(J001255.Text, vbNarrow)

        If Not IsNumeric(J001255.Text) Then
            J001255.Text = 0
            If Not sErr Then
                sErr = True
                ' J001255 becomes the target only if J001155 and every earlier box passed.
                oFocTtargetSet = J001255
            End If
        Else
            ' Input "-25.5" prints "-26".
            J001255.Text = String.Format("{0:###,###,###,##0}", CDec(J001255.Text))
        End If

        '●表示Text変換１コマ
        J001455.Text = StrConv(J001455.Text, vbNarrow)

        If Not IsNumeric(J001455.Text) Then
            ' Input "4,55-5" fails because digits follow the trailing sign, and it becomes 0.
            J001455.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001455
            End If
        Else
            ' Input "455000" prints "455,000".
            J001455.Text = String.Format("{0:###,###,###,##0}", CDec(J001455.Text))
        End If

        '●表示Text変換１コマ
        J001555.Text = StrConv(J001555.Text, vbNarrow)

        ' J001555 closes set 55, and set 56 follows.
        If Not IsNumeric(J001555.Text) Then
            J001555.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001555
            End If
        Else
            ' Input "５５．５" prints "56".
            J001555.Text = String.Format("{0:###,###,###,##0}", CDec(J001555.Text))
        End If

        '●表示Text変換１コマ
        J001156.Text = StrConv(J001156.Text, vbNarrow)

        If Not IsNumeric(J001156.Text) Then
            ' Input "56abc" fails and becomes 0.
            J001156.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001156
            End If
        Else
            ' Input "1156" prints "1,156".
            J001156.Text = String.Format("{0:###,###,###,##0}", CDec(J001156.Text))
        End If

        '●表示Text変換１コマ
        J001256.Text = StrConv(J001256.Text, vbNarrow)

        If Not IsNumeric(J001256.Text) Then
            J001256.Text = 0
            If Not sErr Then
                sErr = True
                ' J001256 becomes the target only when it is the first failure.
                oFocTtargetSet = J001256
            End If
        Else
            ' Input "-２５６" prints "-256".
            J001256.Text = String.Format("{0:###,###,###,##0}", CDec(J001256.Text))
        End If

        '●表示Text変換１コマ
        J001456.Text = StrConv(J001456.Text, vbNarrow)

        ' This box uses the same private test as all the others.
        If Not IsNumeric(J001456.Text) Then
            J001456.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001456
            End If
        Else
            ' Input "45600.5" prints "45,601".
            J001456.Text = String.Format("{0:###,###,###,##0}", CDec(J001456.Text))
        End If

        '●表示Text変換１コマ
        J001556.Text = StrConv(J001556.Text, vbNarrow)

        If Not IsNumeric(J001556.Text) Then
            ' Input "5.5.6" fails and becomes 0.
            J001556.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001556
            End If
        Else
            ' Input "556" prints "556".
            J001556.Text = String.Format("{0:###,###,###,##0}", CDec(J001556.Text))
        End If

        '●表示Text変換１コマ
        J001157.Text = StrConv(J001157.Text, vbNarrow)

        ' Set 57 starts. Sets 58, 59 and 60 follow with the same four prefixes.
        If Not IsNumeric(J001157.Text) Then
            J001157.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001157
            End If
        Else
            ' Input "１５７０" prints "1,570".
            J001157.Text = String.Format("{0:###,###,###,##0}", CDec(J001157.Text))
        End If

        '●表示Text変換１コマ
        J001257.Text = StrConv(J001257.Text, vbNarrow)

        If Not IsNumeric(J001257.Text) Then
            J001257.Text = 0
            If Not sErr Then
                sErr = True
                ' J001257 is recorded only if no box before it failed.
                oFocTtargetSet = J001257
            End If
        Else
            ' Input "-257.5" prints "-258".
            J001257.Text = String.Format("{0:###,###,###,##0}", CDec(J001257.Text))
        End If

        '●表示Text変換１コマ
        J001457.Text = StrConv(J001457.Text, vbNarrow)

        If Not IsNumeric(J001457.Text) Then
            ' Input "457%" fails and becomes 0.
            J001457.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001457
            End If
        Else
            ' Input "457000" prints "457,000".
            J001457.Text = String.Format("{0:###,###,###,##0}", CDec(J001457.Text))
        End If

        '●表示Text変換１コマ
        J001557.Text = StrConv(J001557.Text, vbNarrow)

        ' J001557 closes set 57.
        If Not IsNumeric(J001557.Text) Then
            J001557.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001557
            End If
        Else
            ' Input "５．５７" prints "6".
            J001557.Text = String.Format("{0:###,###,###,##0}", CDec(J001557.Text))
        End If

        '●表示Text変換１コマ
        J001158.Text = StrConv(J001158.Text, vbNarrow)

        If Not IsNumeric(J001158.Text) Then
            ' Input "158-8" fails and becomes 0.
            J001158.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001158
            End If
        Else
            ' Input "11580" prints "11,580".
            J001158.Text = String.Format("{0:###,###,###,##0}", CDec(J001158.Text))
        End If

        '●表示Text変換１コマ
        J001258.Text = StrConv(J001258.Text, vbNarrow)

        If Not IsNumeric(J001258.Text) Then
            J001258.Text = 0
            If Not sErr Then
                sErr = True
                ' J001258 becomes the target only if J001158 and every earlier box passed.
                oFocTtargetSet = J001258
            End If
        Else
            ' Input "-258" prints "-258".
            J001258.Text = String.Format("{0:###,###,###,##0}", CDec(J001258.Text))
        End If

        '●表示Text変換１コマ
        J001458.Text = StrConv(J001458.Text, vbNarrow)

        ' J001458 is tested and reset exactly like every other box.
        If Not IsNumeric(J001458.Text) Then
            J001458.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001458
            End If
        Else
            ' Input "４５８．４" prints "458".
            J001458.Text = String.Format("{0:###,###,###,##0}", CDec(J001458.Text))
        End If

        '●表示Text変換１コマ
        J001558.Text = StrConv(J001558.Text, vbNarrow)

        If Not IsNumeric(J001558.Text) Then
            ' Input "55(8)" fails and becomes 0.
            J001558.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001558
            End If
        Else
            ' Input "558000" prints "558,000".
            J001558.Text = String.Format("{0:###,###,###,##0}", CDec(J001558.Text))
        End If

        '●表示Text変換１コマ
        J001159.Text = StrConv(J001159.Text, vbNarrow)

        ' Set 59 starts, and only set 60 remains after it.
        If Not IsNumeric(J001159.Text) Then
            J001159.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001159
            End If
        Else
            ' Input "159.5" prints "160".
            J001159.Text = String.Format("{0:###,###,###,##0}", CDec(J001159.Text))
        End If

        '●表示Text変換１コマ
        J001259.Text = StrConv(J001259.Text, vbNarrow)

        If Not IsNumeric(J001259.Text) Then
            J001259.Text = 0
            If Not sErr Then
                sErr = True
                ' J001259 wins the focus over every later failure, including those in set 60.
                oFocTtargetSet = J001259
            End If
        Else
            ' Input "－２５９０" prints "-2,590".
            J001259.Text = String.Format("{0:###,###,###,##0}", CDec(J001259.Text))
        End If

        '●表示Text変換１コマ
        J001459.Text = StrConv(J001459.Text, vbNarrow)

        If Not IsNumeric(J001459.Text) Then
            ' Input "4.5.9" fails and becomes 0.
            J001459.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001459
            End If
        Else
            ' Input "4590" prints "4,590".
            J001459.Text = String.Format("{0:###,###,###,##0}", CDec(J001459.Text))
        End If

        '●表示Text変換１コマ
        J001559.Text = StrConv(J001559.Text, vbNarrow)

        ' J001559 closes set 59, so a failure here outranks any failure in set 60.
        If Not IsNumeric(J001559.Text) Then
            J001559.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001559
            End If
        Else
            ' Input "５５９" prints "559".
            J001559.Text = String.Format("{0:###,###,###,##0}", CDec(J001559.Text))
        End If

        '●表示Text変換１コマ
        J001160.Text = StrConv(J001160.Text, vbNarrow)

        ' Suffix 60 is the last set, and its boxes are the last candidates for the focus target.
        If Not IsNumeric(J001160.Text) Then
            ' A reset in the first box of set 60 can still become the target if nothing before it
            ' failed.
            J001160.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001160
            End If
        Else
            ' Input "1160.5" prints "1,161".
            J001160.Text = String.Format("{0:###,###,###,##0}", CDec(J001160.Text))
        End If

        '●表示Text変換１コマ
        J001260.Text = StrConv(J001260.Text, vbNarrow)

        If Not IsNumeric(J001260.Text) Then
            J001260.Text = 0
            If Not sErr Then
                sErr = True
                ' J001260 is a focus candidate only if J001160 passed.
                oFocTtargetSet = J001260
            End If
        Else
            ' Input "-26000" prints "-26,000".
            J001260.Text = String.Format("{0:###,###,###,##0}", CDec(J001260.Text))
        End If

        '●表示Text変換１コマ
        J001460.Text = StrConv(J001460.Text, vbNarrow)

        If Not IsNumeric(J001460.Text) Then
            ' Input "460x" fails and becomes 0.
            J001460.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001460
            End If
        Else
            ' Input "４６０．６" prints "461".
            J001460.Text = String.Format("{0:###,###,###,##0}", CDec(J001460.Text))
        End If

        '●表示Text変換１コマ
        J001560.Text = StrConv(J001560.Text, vbNarrow)

        ' This is the last box. After it every box has been narrowed, and each one shows either a
        ' formatted amount or 0.
        If Not IsNumeric(J001560.Text) Then
            ' If J001560 is the first failure, the user is sent to the very last box of the grid.
            J001560.Text = 0
            If Not sErr Then
                sErr = True
                oFocTtargetSet = J001560
            End If
        Else
            ' Input "560000" prints "560,000".
            J001560.Text = String.Format("{0:###,###,###,##0}", CDec(J001560.Text))
        End If


        ' sErr is True if at least one box failed, however many did. The count of failures is not
        ' kept.
        If sErr = True Then
            ' One warning is raised for the whole grid. Its text names no box, so the focus call
            ' below is what points the user to a field.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' oFocTtargetSet cannot be Nothing here, because it was assigned in the same step that
            ' set sErr. It holds the earliest failing box in block order.
            oFocTtargetSet.Focus()
            ' False means at least one box was reset to 0. The valid boxes are still reformatted.
            Ret = False
        Else
            ' True only when every box passed IsNumeric after narrowing. Each box now holds its
            ' comma-grouped whole-number form.
            Ret = True
        End If

        ' The single exit point returns the flag chosen above. The textboxes keep all changes made
        ' here whatever the result.
        Return Ret

    End Function

    ' Within this page a box counts as numeric only when Decimal.Parse can read it with the
    ' current culture, so every amount accepted by the checks above can be reformatted.
    Private Function IsNumeric(ByVal Expression As String) As Boolean
        ' d only receives the parsed value. The function throws it away and returns whether
        ' parsing worked, which is why each block parses the text a second time.
        Dim d As Decimal
        ' Decimal.TryParse with no style or provider uses NumberStyles.Number and the current
        ' culture: digits with optional whitespace at the ends, one leading or trailing sign,
        ' group separators and one decimal point. Currency symbols, parentheses, exponents,
        ' percent signs and hex prefixes fail, and so do null, empty text and values outside the
        ' Decimal range. In all of these cases it returns False instead of throwing.
        Return Decimal.TryParse(Expression, d)
    End Function

End Class
