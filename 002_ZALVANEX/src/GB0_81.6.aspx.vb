' Recalculates a page of monetary figures on the server. Gamen_Check first normalises each amount
' text box, then rebuilds subtotals, grand totals, differences, a looked-up carry-over and three
' percentage ratios from the Text of those same boxes. The controls' Text properties are the only
' shared state. Every input is rewritten as grouped integer text, and each derived field is parsed
' back out of that text by the next formula that reads it. For this to work, the input blocks must
' run before any total, and each total must run after every field it reads. NENDO needs at least
' four characters, TUKI at least seven, and TCD and HCD must be numeric, because the lookup, the
' "05" rule and the ratios read them without their own checks.
Partial Public Class GB0画81
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Every amount field is normalised in place, then every total and ratio is rewritten, and then
    ''' the result is reported. The function returns False after showing a message when any amount
    ''' was not numeric. The fields are changed whether the check passes or fails.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        '-----------------------------------------------------------------------------------------------------
        ' 機能      : 画面項目のエラーチェック処理
        ' 
        ' 返り値　: TRUE = 成功, FALSE = 失敗
        ' 機能説明  : 画面項目のエラーチェックを行う。
        '-----------------------------------------------------------------------------------------------------
        Dim focused As Boolean = False
        ' This holds the first failing field. It stays Nothing while every field passes, and it is
        ' only used when focused is True, because the two are set together.
        Dim SetFocus As TextBox = Nothing

        ' Narrowing turns full-width digits and signs into half-width ones, so "１２３" is read as
        ' 123. Without this step, amounts typed in full-width form would all fail.
        B174.Text = StrConv(B174.Text, VbStrConv.Narrow)
        ' Empty text is not numeric, so a blank field counts as an error, not as zero. Text that
        ' already carries thousands separators from an earlier check passes, because Decimal.TryParse and
        ' Decimal.Parse both accept the current culture's group separator.
        If Decimal.TryParse(B174.Text, Nothing) = False Then
            ' A field that fails is overwritten with "0" so that the totals below can always parse
            ' it. The text the user typed is lost, and the user sees 0 in the field that gets the
            ' focus.
            B174.Text = 0
            ' Only the first failing field is recorded. The order of these blocks, not the screen
            ' layout, decides which field gets the focus.
            If focused = False Then
                ' Once the flag flips here, the inner If of every later block is skipped. The
                ' remaining fields are still narrowed and zeroed on failure, but none of them can
                ' replace the recorded control. If both B174 and B72 fail, for example, the focus
                ' goes to B174 and B72 simply shows 0.
                focused = True
                ' Inside this function the name SetFocus means the local TextBox variable declared
                ' above, not the page's SetFocus method. The later SetFocus.Focus() therefore
                ' calls Focus on the recorded control itself.
                SetFocus = B174
            End If
        Else
            ' The custom format drops the fraction with rounding, so "1234567.5" becomes
            ' "1,234,568". The totals later re-parse this rounded text, so a fraction never
            ' reaches any sum. The trailing 0 placeholder makes a zero show as "0" instead of an
            ' empty string.
            B174.Text = String.Format("{0:###,###,###,##0}", CDec(B174.Text))
        End If

        ' Each block repeats the same four steps. A new input field needs its own block placed
        ' before the first total that reads it, or Decimal.Parse may meet unformatted or
        ' non-numeric text.
        B71.Text = StrConv(B71.Text, VbStrConv.Narrow)
        ' B71 is read by only one total, B256. TryParse gets Nothing in place of its ByRef result,
        ' so VB passes a temporary and the parsed value is discarded. The Else branch reads the
        ' text again with CDec instead. TryParse also returns False for a number outside Decimal's
        ' range, so a run of thirty digits is zeroed like any other bad entry.
        If Decimal.TryParse(B71.Text, Nothing) = False Then
            ' The integer 0 is turned into the text "0" by implicit conversion when it is stored
            ' in Text. B256 later parses "0" as 0, so an entry such as "abc" contributes nothing
            ' to that total instead of stopping the calculation.
            B71.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B71
            End If
        Else
            ' Rounding to a whole number happens here, not in the totals. "12.4" becomes "12" and
            ' "12.5" becomes "13", so two inputs of 0.5 add up to 2 in any total, not 1.
            B71.Text = String.Format("{0:###,###,###,##0}", CDec(B71.Text))
        End If

        ' B220 is the third term of the B21 subtotal, after B174 and B175. Each of the three is
        ' checked in its own block, so any one can be zeroed while the others keep their values.
        ' B21 then sums what they hold, for example 1,000 + 0 + 250 = "1,250".
        B220.Text = StrConv(B220.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B220.Text, Nothing) = False Then
            B220.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B220
            End If
        Else
            B220.Text = String.Format("{0:###,###,###,##0}", CDec(B220.Text))
        End If

        ' B231 is copied alone into B232, which flows into B235 and then into B244. A value typed
        ' here therefore appears unchanged three totals later unless the other terms are non-zero.
        B231.Text = StrConv(B231.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B231.Text, Nothing) = False Then
            B231.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B231
            End If
        Else
            B231.Text = String.Format("{0:###,###,###,##0}", CDec(B231.Text))
        End If

        ' B72 and B73 together form B74, and B74 is one of the eight terms of B80. The value
        ' therefore reaches B85, B256, B95, B41 and finally B43.
        B72.Text = StrConv(B72.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B72.Text, Nothing) = False Then
            B72.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B72
            End If
        Else
            B72.Text = String.Format("{0:###,###,###,##0}", CDec(B72.Text))
        End If

        ' Narrowing also turns a full-width minus sign or comma into its half-width form. "－１，０００"
        ' becomes "-1,000", which parses and is rewritten as "-1,000". B175 then lowers B21 and
        ' every total built on it, up to B40.
        B175.Text = StrConv(B175.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B175.Text, Nothing) = False Then
            B175.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B175
            End If
        Else
            B175.Text = String.Format("{0:###,###,###,##0}", CDec(B175.Text))
        End If

        ' B186 is copied into B187, which is added to B189 in B190, and B190 is then added to B304
        ' in B229.
        B186.Text = StrConv(B186.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B186.Text, Nothing) = False Then
            B186.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B186
            End If
        Else
            B186.Text = String.Format("{0:###,###,###,##0}", CDec(B186.Text))
        End If

        B73.Text = StrConv(B73.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B73.Text, Nothing) = False Then
            B73.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B73
            End If
        Else
            B73.Text = String.Format("{0:###,###,###,##0}", CDec(B73.Text))
        End If

        B176.Text = StrConv(B176.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B176.Text, Nothing) = False Then
            B176.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B176
            End If
        Else
            B176.Text = String.Format("{0:###,###,###,##0}", CDec(B176.Text))
        End If

        ' B75 goes straight into B80 as a single term. The same holds for B152, B154, B77, B78,
        ' B79 and B246 further down.
        B75.Text = StrConv(B75.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B75.Text, Nothing) = False Then
            B75.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B75
            End If
        Else
            B75.Text = String.Format("{0:###,###,###,##0}", CDec(B75.Text))
        End If

        B221.Text = StrConv(B221.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B221.Text, Nothing) = False Then
            B221.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B221
            End If
        Else
            B221.Text = String.Format("{0:###,###,###,##0}", CDec(B221.Text))
        End If

        ' B233 takes the same route as B231 one row lower. It is copied into B234, which is summed
        ' with B232 in B235.
        B233.Text = StrConv(B233.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B233.Text, Nothing) = False Then
            B233.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B233
            End If
        Else
            B233.Text = String.Format("{0:###,###,###,##0}", CDec(B233.Text))
        End If

        ' B246 is the last term of B80, although it is checked among the fields that belong to
        ' B22. The order of these input blocks does not have to match the order of terms in a
        ' total. All that matters is that each block comes before the total that reads it.
        B246.Text = StrConv(B246.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B246.Text, Nothing) = False Then
            B246.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B246
            End If
        Else
            B246.Text = String.Format("{0:###,###,###,##0}", CDec(B246.Text))
        End If

        B177.Text = StrConv(B177.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B177.Text, Nothing) = False Then
            B177.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B177
            End If
        Else
            B177.Text = String.Format("{0:###,###,###,##0}", CDec(B177.Text))
        End If

        B188.Text = StrConv(B188.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B188.Text, Nothing) = False Then
            B188.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B188
            End If
        Else
            B188.Text = String.Format("{0:###,###,###,##0}", CDec(B188.Text))
        End If

        ' Spaces left around the digits after narrowing are accepted by TryParse and vanish when
        ' the value is reformatted. " 500 " is stored as "500".
        B152.Text = StrConv(B152.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B152.Text, Nothing) = False Then
            B152.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B152
            End If
        Else
            B152.Text = String.Format("{0:###,###,###,##0}", CDec(B152.Text))
        End If

        B154.Text = StrConv(B154.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B154.Text, Nothing) = False Then
            B154.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B154
            End If
        Else
            B154.Text = String.Format("{0:###,###,###,##0}", CDec(B154.Text))
        End If

        B77.Text = StrConv(B77.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B77.Text, Nothing) = False Then
            B77.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B77
            End If
        Else
            B77.Text = String.Format("{0:###,###,###,##0}", CDec(B77.Text))
        End If

        ' B30 skips every subtotal and is added directly into B226, as are B33, B37 and B39 later
        ' on.
        B30.Text = StrConv(B30.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B30.Text, Nothing) = False Then
            B30.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B30
            End If
        Else
            B30.Text = String.Format("{0:###,###,###,##0}", CDec(B30.Text))
        End If

        B78.Text = StrConv(B78.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B78.Text, Nothing) = False Then
            B78.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B78
            End If
        Else
            B78.Text = String.Format("{0:###,###,###,##0}", CDec(B78.Text))
        End If

        ' B293 is one of four terms of B299, beside B297, B298 and B207. B299 is in turn one term
        ' of B226.
        B293.Text = StrConv(B293.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B293.Text, Nothing) = False Then
            B293.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B293
            End If
        Else
            B293.Text = String.Format("{0:###,###,###,##0}", CDec(B293.Text))
        End If

        B79.Text = StrConv(B79.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B79.Text, Nothing) = False Then
            B79.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B79
            End If
        Else
            B79.Text = String.Format("{0:###,###,###,##0}", CDec(B79.Text))
        End If

        ' B294, B295, B296 and B473 are the four parts of B297. If any of them fails, its part
        ' becomes zero, so B297 still shows the sum of the other three.
        B294.Text = StrConv(B294.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B294.Text, Nothing) = False Then
            B294.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B294
            End If
        Else
            B294.Text = String.Format("{0:###,###,###,##0}", CDec(B294.Text))
        End If

        B295.Text = StrConv(B295.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B295.Text, Nothing) = False Then
            B295.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B295
            End If
        Else
            B295.Text = String.Format("{0:###,###,###,##0}", CDec(B295.Text))
        End If

        ' B305 and B306 make up B81, and B81 is the first term of B83.
        B305.Text = StrConv(B305.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B305.Text, Nothing) = False Then
            B305.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B305
            End If
        Else
            B305.Text = String.Format("{0:###,###,###,##0}", CDec(B305.Text))
        End If

        B296.Text = StrConv(B296.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B296.Text, Nothing) = False Then
            B296.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B296
            End If
        Else
            B296.Text = String.Format("{0:###,###,###,##0}", CDec(B296.Text))
        End If

        B306.Text = StrConv(B306.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B306.Text, Nothing) = False Then
            B306.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B306
            End If
        Else
            B306.Text = String.Format("{0:###,###,###,##0}", CDec(B306.Text))
        End If

        B473.Text = StrConv(B473.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B473.Text, Nothing) = False Then
            B473.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B473
            End If
        Else
            B473.Text = String.Format("{0:###,###,###,##0}", CDec(B473.Text))
        End If

        B82.Text = StrConv(B82.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B82.Text, Nothing) = False Then
            B82.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B82
            End If
        Else
            B82.Text = String.Format("{0:###,###,###,##0}", CDec(B82.Text))
        End If

        B298.Text = StrConv(B298.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B298.Text, Nothing) = False Then
            B298.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B298
            End If
        Else
            B298.Text = String.Format("{0:###,###,###,##0}", CDec(B298.Text))
        End If

        B247.Text = StrConv(B247.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B247.Text, Nothing) = False Then
            B247.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B247
            End If
        Else
            B247.Text = String.Format("{0:###,###,###,##0}", CDec(B247.Text))
        End If

        ' B207 is checked well after the other B299 terms, but still before any total is computed.
        ' For a field that feeds a total, that is the only ordering that matters.
        B207.Text = StrConv(B207.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B207.Text, Nothing) = False Then
            B207.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B207
            End If
        Else
            B207.Text = String.Format("{0:###,###,###,##0}", CDec(B207.Text))
        End If

        B156.Text = StrConv(B156.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B156.Text, Nothing) = False Then
            B156.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B156
            End If
        Else
            B156.Text = String.Format("{0:###,###,###,##0}", CDec(B156.Text))
        End If

        B33.Text = StrConv(B33.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B33.Text, Nothing) = False Then
            B33.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B33
            End If
        Else
            B33.Text = String.Format("{0:###,###,###,##0}", CDec(B33.Text))
        End If

        ' B84 is added directly into B85, alongside the two large subtotals B80 and B83.
        B84.Text = StrConv(B84.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B84.Text, Nothing) = False Then
            B84.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B84
            End If
        Else
            B84.Text = String.Format("{0:###,###,###,##0}", CDec(B84.Text))
        End If

        ' B208, B209, YB4_2, YB5_2, YB6_2 and B35 are the six terms of B300. Their blocks are
        ' spread over this part of the sequence, and B35 comes last. The B300 line must therefore
        ' stay below B35's block.
        B208.Text = StrConv(B208.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B208.Text, Nothing) = False Then
            B208.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B208
            End If
        Else
            B208.Text = String.Format("{0:###,###,###,##0}", CDec(B208.Text))
        End If

        ' B301 and B302 form B303, and B210 and B211 form B304. These two small totals are later
        ' added to B235 and B190 to give B244 and B229.
        B301.Text = StrConv(B301.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B301.Text, Nothing) = False Then
            B301.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B301
            End If
        Else
            B301.Text = String.Format("{0:###,###,###,##0}", CDec(B301.Text))
        End If

        B210.Text = StrConv(B210.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B210.Text, Nothing) = False Then
            B210.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B210
            End If
        Else
            B210.Text = String.Format("{0:###,###,###,##0}", CDec(B210.Text))
        End If

        B209.Text = StrConv(B209.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B209.Text, Nothing) = False Then
            B209.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B209
            End If
        Else
            B209.Text = String.Format("{0:###,###,###,##0}", CDec(B209.Text))
        End If

        B302.Text = StrConv(B302.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B302.Text, Nothing) = False Then
            B302.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B302
            End If
        Else
            B302.Text = String.Format("{0:###,###,###,##0}", CDec(B302.Text))
        End If

        B211.Text = StrConv(B211.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B211.Text, Nothing) = False Then
            B211.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B211
            End If
        Else
            B211.Text = String.Format("{0:###,###,###,##0}", CDec(B211.Text))
        End If

        ' B307 and B308 give B309, which is the first term of B314.
        B307.Text = StrConv(B307.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B307.Text, Nothing) = False Then
            B307.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B307
            End If
        Else
            B307.Text = String.Format("{0:###,###,###,##0}", CDec(B307.Text))
        End If

        ' The YB fields go through exactly the same four steps as the B fields. The prefix makes
        ' no difference to narrowing, parsing or formatting.
        YB4_2.Text = StrConv(YB4_2.Text, VbStrConv.Narrow)
        If Decimal.TryParse(YB4_2.Text, Nothing) = False Then
            YB4_2.Text = 0
            If focused = False Then
                focused = True
                SetFocus = YB4_2
            End If
        Else
            YB4_2.Text = String.Format("{0:###,###,###,##0}", CDec(YB4_2.Text))
        End If

        B308.Text = StrConv(B308.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B308.Text, Nothing) = False Then
            B308.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B308
            End If
        Else
            B308.Text = String.Format("{0:###,###,###,##0}", CDec(B308.Text))
        End If

        YB5_2.Text = StrConv(YB5_2.Text, VbStrConv.Narrow)
        If Decimal.TryParse(YB5_2.Text, Nothing) = False Then
            YB5_2.Text = 0
            If focused = False Then
                focused = True
                SetFocus = YB5_2
            End If
        Else
            YB5_2.Text = String.Format("{0:###,###,###,##0}", CDec(YB5_2.Text))
        End If

        YB6_2.Text = StrConv(YB6_2.Text, VbStrConv.Narrow)
        If Decimal.TryParse(YB6_2.Text, Nothing) = False Then
            YB6_2.Text = 0
            If focused = False Then
                focused = True
                SetFocus = YB6_2
            End If
        Else
            YB6_2.Text = String.Format("{0:###,###,###,##0}", CDec(YB6_2.Text))
        End If

        ' B310 and B311 form B312, the second term of B314. B318 and B319 form B320, which is
        ' copied into B321 and then added to B259 to give B260.
        B310.Text = StrConv(B310.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B310.Text, Nothing) = False Then
            B310.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B310
            End If
        Else
            B310.Text = String.Format("{0:###,###,###,##0}", CDec(B310.Text))
        End If

        B318.Text = StrConv(B318.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B318.Text, Nothing) = False Then
            B318.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B318
            End If
        Else
            B318.Text = String.Format("{0:###,###,###,##0}", CDec(B318.Text))
        End If

        B35.Text = StrConv(B35.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B35.Text, Nothing) = False Then
            B35.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B35
            End If
        Else
            B35.Text = String.Format("{0:###,###,###,##0}", CDec(B35.Text))
        End If

        B311.Text = StrConv(B311.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B311.Text, Nothing) = False Then
            B311.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B311
            End If
        Else
            B311.Text = String.Format("{0:###,###,###,##0}", CDec(B311.Text))
        End If

        B319.Text = StrConv(B319.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B319.Text, Nothing) = False Then
            B319.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B319
            End If
        Else
            B319.Text = String.Format("{0:###,###,###,##0}", CDec(B319.Text))
        End If

        B37.Text = StrConv(B37.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B37.Text, Nothing) = False Then
            B37.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B37
            End If
        Else
            B37.Text = String.Format("{0:###,###,###,##0}", CDec(B37.Text))
        End If

        ' B313 is the third term of B314, beside B309 and B312. B314 then enters B256.
        B313.Text = StrConv(B313.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B313.Text, Nothing) = False Then
            B313.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B313
            End If
        Else
            B313.Text = String.Format("{0:###,###,###,##0}", CDec(B313.Text))
        End If

        ' B322 is copied into B323, which is then added to B201 to make B257.
        B322.Text = StrConv(B322.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B322.Text, Nothing) = False Then
            B322.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B322
            End If
        Else
            B322.Text = String.Format("{0:###,###,###,##0}", CDec(B322.Text))
        End If

        B39.Text = StrConv(B39.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B39.Text, Nothing) = False Then
            B39.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B39
            End If
        Else
            B39.Text = String.Format("{0:###,###,###,##0}", CDec(B39.Text))
        End If

        B315.Text = StrConv(B315.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B315.Text, Nothing) = False Then
            B315.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B315
            End If
        Else
            B315.Text = String.Format("{0:###,###,###,##0}", CDec(B315.Text))
        End If

        ' B90, B254 and B255 form B316. B316 enters B256 together with B315 and B317, whose blocks
        ' sit on either side of this group.
        B90.Text = StrConv(B90.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B90.Text, Nothing) = False Then
            B90.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B90
            End If
        Else
            B90.Text = String.Format("{0:###,###,###,##0}", CDec(B90.Text))
        End If

        B254.Text = StrConv(B254.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B254.Text, Nothing) = False Then
            B254.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B254
            End If
        Else
            B254.Text = String.Format("{0:###,###,###,##0}", CDec(B254.Text))
        End If

        B255.Text = StrConv(B255.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B255.Text, Nothing) = False Then
            B255.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B255
            End If
        Else
            B255.Text = String.Format("{0:###,###,###,##0}", CDec(B255.Text))
        End If

        B317.Text = StrConv(B317.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B317.Text, Nothing) = False Then
            B317.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B317
            End If
        Else
            B317.Text = String.Format("{0:###,###,###,##0}", CDec(B317.Text))
        End If

        ' B91 and B93 are added directly into B256 and have no subtotal of their own.
        B91.Text = StrConv(B91.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B91.Text, Nothing) = False Then
            B91.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B91
            End If
        Else
            B91.Text = String.Format("{0:###,###,###,##0}", CDec(B91.Text))
        End If

        B93.Text = StrConv(B93.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B93.Text, Nothing) = False Then
            B93.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B93
            End If
        Else
            B93.Text = String.Format("{0:###,###,###,##0}", CDec(B93.Text))
        End If

        B259.Text = StrConv(B259.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B259.Text, Nothing) = False Then
            B259.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B259
            End If
        Else
            B259.Text = String.Format("{0:###,###,###,##0}", CDec(B259.Text))
        End If

        B201.Text = StrConv(B201.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B201.Text, Nothing) = False Then
            B201.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B201
            End If
        Else
            B201.Text = String.Format("{0:###,###,###,##0}", CDec(B201.Text))
        End If

        ' B36 and B38 are added to B226 to give B40, the first operand of the B41 difference.
        ' B185, B94 and B92 play the same role for B95, the second operand.
        B36.Text = StrConv(B36.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B36.Text, Nothing) = False Then
            B36.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B36
            End If
        Else
            B36.Text = String.Format("{0:###,###,###,##0}", CDec(B36.Text))
        End If

        B185.Text = StrConv(B185.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B185.Text, Nothing) = False Then
            B185.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B185
            End If
        Else
            B185.Text = String.Format("{0:###,###,###,##0}", CDec(B185.Text))
        End If

        B38.Text = StrConv(B38.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B38.Text, Nothing) = False Then
            B38.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B38
            End If
        Else
            B38.Text = String.Format("{0:###,###,###,##0}", CDec(B38.Text))
        End If

        B94.Text = StrConv(B94.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B94.Text, Nothing) = False Then
            B94.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B94
            End If
        Else
            B94.Text = String.Format("{0:###,###,###,##0}", CDec(B94.Text))
        End If

        B92.Text = StrConv(B92.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B92.Text, Nothing) = False Then
            B92.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B92
            End If
        Else
            B92.Text = String.Format("{0:###,###,###,##0}", CDec(B92.Text))
        End If

        B325.Text = StrConv(B325.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B325.Text, Nothing) = False Then
            B325.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B325
            End If
        Else
            B325.Text = String.Format("{0:###,###,###,##0}", CDec(B325.Text))
        End If

        ' B44 is the only page input to B42. The rest of B42 is the looked-up value, so when B44
        ' is zeroed, B42 equals that value alone.
        B44.Text = StrConv(B44.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B44.Text, Nothing) = False Then
            B44.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B44
            End If
        Else
            B44.Text = String.Format("{0:###,###,###,##0}", CDec(B44.Text))
        End If

        ' B96 is read in three places: B100, B108 and the denominator of ratio 1. The ratio uses
        ' the rounded grouped text written here, so a typed 200,000.4 counts as 200,000 in the
        ' percentage.
        B96.Text = StrConv(B96.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B96.Text, Nothing) = False Then
            B96.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B96
            End If
        Else
            B96.Text = String.Format("{0:###,###,###,##0}", CDec(B96.Text))
        End If

        B97.Text = StrConv(B97.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B97.Text, Nothing) = False Then
            B97.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B97
            End If
        Else
            B97.Text = String.Format("{0:###,###,###,##0}", CDec(B97.Text))
        End If

        ' B98 and B104 are used only in B110. Neither takes part in a ratio or in the B100 and
        ' B106 differences.
        B98.Text = StrConv(B98.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B98.Text, Nothing) = False Then
            B98.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B98
            End If
        Else
            B98.Text = String.Format("{0:###,###,###,##0}", CDec(B98.Text))
        End If

        B99.Text = StrConv(B99.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B99.Text, Nothing) = False Then
            B99.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B99
            End If
        Else
            B99.Text = String.Format("{0:###,###,###,##0}", CDec(B99.Text))
        End If

        ' B101 is subtracted from B96 in the denominator of ratio 1 and added to B107 for B113.
        ' When B101 equals B96, the denominator is zero and ratio 1 shows "0.00". For example, B96
        ' = 50,000 and B101 = 50,000 give "0.00" whatever B97 holds.
        B101.Text = StrConv(B101.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B101.Text, Nothing) = False Then
            B101.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B101
            End If
        Else
            B101.Text = String.Format("{0:###,###,###,##0}", CDec(B101.Text))
        End If

        ' B102, B103, B105 and B107 play the same roles for ratio 2 and B106 that B96, B97, B99
        ' and B101 play for ratio 1 and B100.
        B102.Text = StrConv(B102.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B102.Text, Nothing) = False Then
            B102.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B102
            End If
        Else
            B102.Text = String.Format("{0:###,###,###,##0}", CDec(B102.Text))
        End If

        B103.Text = StrConv(B103.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B103.Text, Nothing) = False Then
            B103.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B103
            End If
        Else
            B103.Text = String.Format("{0:###,###,###,##0}", CDec(B103.Text))
        End If

        B104.Text = StrConv(B104.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B104.Text, Nothing) = False Then
            B104.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B104
            End If
        Else
            B104.Text = String.Format("{0:###,###,###,##0}", CDec(B104.Text))
        End If

        B105.Text = StrConv(B105.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B105.Text, Nothing) = False Then
            B105.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B105
            End If
        Else
            B105.Text = String.Format("{0:###,###,###,##0}", CDec(B105.Text))
        End If

        B107.Text = StrConv(B107.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B107.Text, Nothing) = False Then
            B107.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B107
            End If
        Else
            B107.Text = String.Format("{0:###,###,###,##0}", CDec(B107.Text))
        End If

        ' From here the inputs come in groups of four, and each group gives one row total as first
        ' − second + third + fourth. B114 to B117 give B118, B119 to B122 give B123, and so on up
        ' to B139–B142 for B143.
        B114.Text = StrConv(B114.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B114.Text, Nothing) = False Then
            B114.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B114
            End If
        Else
            B114.Text = String.Format("{0:###,###,###,##0}", CDec(B114.Text))
        End If

        B115.Text = StrConv(B115.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B115.Text, Nothing) = False Then
            B115.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B115
            End If
        Else
            B115.Text = String.Format("{0:###,###,###,##0}", CDec(B115.Text))
        End If

        B116.Text = StrConv(B116.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B116.Text, Nothing) = False Then
            B116.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B116
            End If
        Else
            B116.Text = String.Format("{0:###,###,###,##0}", CDec(B116.Text))
        End If

        B117.Text = StrConv(B117.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B117.Text, Nothing) = False Then
            B117.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B117
            End If
        Else
            B117.Text = String.Format("{0:###,###,###,##0}", CDec(B117.Text))
        End If

        B119.Text = StrConv(B119.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B119.Text, Nothing) = False Then
            B119.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B119
            End If
        Else
            B119.Text = String.Format("{0:###,###,###,##0}", CDec(B119.Text))
        End If

        B120.Text = StrConv(B120.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B120.Text, Nothing) = False Then
            B120.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B120
            End If
        Else
            B120.Text = String.Format("{0:###,###,###,##0}", CDec(B120.Text))
        End If

        B121.Text = StrConv(B121.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B121.Text, Nothing) = False Then
            B121.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B121
            End If
        Else
            B121.Text = String.Format("{0:###,###,###,##0}", CDec(B121.Text))
        End If

        B122.Text = StrConv(B122.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B122.Text, Nothing) = False Then
            B122.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B122
            End If
        Else
            B122.Text = String.Format("{0:###,###,###,##0}", CDec(B122.Text))
        End If

        B124.Text = StrConv(B124.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B124.Text, Nothing) = False Then
            B124.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B124
            End If
        Else
            B124.Text = String.Format("{0:###,###,###,##0}", CDec(B124.Text))
        End If

        B125.Text = StrConv(B125.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B125.Text, Nothing) = False Then
            B125.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B125
            End If
        Else
            B125.Text = String.Format("{0:###,###,###,##0}", CDec(B125.Text))
        End If

        B126.Text = StrConv(B126.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B126.Text, Nothing) = False Then
            B126.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B126
            End If
        Else
            B126.Text = String.Format("{0:###,###,###,##0}", CDec(B126.Text))
        End If

        B127.Text = StrConv(B127.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B127.Text, Nothing) = False Then
            B127.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B127
            End If
        Else
            B127.Text = String.Format("{0:###,###,###,##0}", CDec(B127.Text))
        End If

        B129.Text = StrConv(B129.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B129.Text, Nothing) = False Then
            B129.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B129
            End If
        Else
            B129.Text = String.Format("{0:###,###,###,##0}", CDec(B129.Text))
        End If

        B130.Text = StrConv(B130.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B130.Text, Nothing) = False Then
            B130.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B130
            End If
        Else
            B130.Text = String.Format("{0:###,###,###,##0}", CDec(B130.Text))
        End If

        B131.Text = StrConv(B131.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B131.Text, Nothing) = False Then
            B131.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B131
            End If
        Else
            B131.Text = String.Format("{0:###,###,###,##0}", CDec(B131.Text))
        End If

        B132.Text = StrConv(B132.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B132.Text, Nothing) = False Then
            B132.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B132
            End If
        Else
            B132.Text = String.Format("{0:###,###,###,##0}", CDec(B132.Text))
        End If

        B134.Text = StrConv(B134.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B134.Text, Nothing) = False Then
            B134.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B134
            End If
        Else
            B134.Text = String.Format("{0:###,###,###,##0}", CDec(B134.Text))
        End If

        B135.Text = StrConv(B135.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B135.Text, Nothing) = False Then
            B135.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B135
            End If
        Else
            B135.Text = String.Format("{0:###,###,###,##0}", CDec(B135.Text))
        End If

        B136.Text = StrConv(B136.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B136.Text, Nothing) = False Then
            B136.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B136
            End If
        Else
            B136.Text = String.Format("{0:###,###,###,##0}", CDec(B136.Text))
        End If

        B137.Text = StrConv(B137.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B137.Text, Nothing) = False Then
            B137.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B137
            End If
        Else
            B137.Text = String.Format("{0:###,###,###,##0}", CDec(B137.Text))
        End If

        ' B278 to B281 form B282, even though their block sits between the B134 and B159 groups.
        ' The row totals below keep the same order.
        B278.Text = StrConv(B278.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B278.Text, Nothing) = False Then
            B278.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B278
            End If
        Else
            B278.Text = String.Format("{0:###,###,###,##0}", CDec(B278.Text))
        End If

        B279.Text = StrConv(B279.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B279.Text, Nothing) = False Then
            B279.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B279
            End If
        Else
            B279.Text = String.Format("{0:###,###,###,##0}", CDec(B279.Text))
        End If

        B280.Text = StrConv(B280.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B280.Text, Nothing) = False Then
            B280.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B280
            End If
        Else
            B280.Text = String.Format("{0:###,###,###,##0}", CDec(B280.Text))
        End If

        B281.Text = StrConv(B281.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B281.Text, Nothing) = False Then
            B281.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B281
            End If
        Else
            B281.Text = String.Format("{0:###,###,###,##0}", CDec(B281.Text))
        End If

        B159.Text = StrConv(B159.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B159.Text, Nothing) = False Then
            B159.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B159
            End If
        Else
            B159.Text = String.Format("{0:###,###,###,##0}", CDec(B159.Text))
        End If

        B160.Text = StrConv(B160.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B160.Text, Nothing) = False Then
            B160.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B160
            End If
        Else
            B160.Text = String.Format("{0:###,###,###,##0}", CDec(B160.Text))
        End If

        B161.Text = StrConv(B161.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B161.Text, Nothing) = False Then
            B161.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B161
            End If
        Else
            B161.Text = String.Format("{0:###,###,###,##0}", CDec(B161.Text))
        End If

        B162.Text = StrConv(B162.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B162.Text, Nothing) = False Then
            B162.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B162
            End If
        Else
            B162.Text = String.Format("{0:###,###,###,##0}", CDec(B162.Text))
        End If

        B139.Text = StrConv(B139.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B139.Text, Nothing) = False Then
            B139.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B139
            End If
        Else
            B139.Text = String.Format("{0:###,###,###,##0}", CDec(B139.Text))
        End If

        B140.Text = StrConv(B140.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B140.Text, Nothing) = False Then
            B140.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B140
            End If
        Else
            B140.Text = String.Format("{0:###,###,###,##0}", CDec(B140.Text))
        End If

        B141.Text = StrConv(B141.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B141.Text, Nothing) = False Then
            B141.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B141
            End If
        Else
            B141.Text = String.Format("{0:###,###,###,##0}", CDec(B141.Text))
        End If

        B142.Text = StrConv(B142.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B142.Text, Nothing) = False Then
            B142.Text = 0
            If focused = False Then
                focused = True
                SetFocus = B142
            End If
        Else
            B142.Text = String.Format("{0:###,###,###,##0}", CDec(B142.Text))
        End If

        ' YB7_1 and the four YB fields after it are narrowed, checked and able to take the focus
        ' like every other field. A bad value in any of them therefore makes the function return
        ' False.
        YB7_1.Text = StrConv(YB7_1.Text, VbStrConv.Narrow)
        If Decimal.TryParse(YB7_1.Text, Nothing) = False Then
            YB7_1.Text = 0
            If focused = False Then
                focused = True
                SetFocus = YB7_1
            End If
        Else
            YB7_1.Text = String.Format("{0:###,###,###,##0}", CDec(YB7_1.Text))
        End If

        YB7_2.Text = StrConv(YB7_2.Text, VbStrConv.Narrow)
        If Decimal.TryParse(YB7_2.Text, Nothing) = False Then
            YB7_2.Text = 0
            If focused = False Then
                focused = True
                SetFocus = YB7_2
            End If
        Else
            YB7_2.Text = String.Format("{0:###,###,###,##0}", CDec(YB7_2.Text))
        End If

        YB8_1.Text = StrConv(YB8_1.Text, VbStrConv.Narrow)
        If Decimal.TryParse(YB8_1.Text, Nothing) = False Then
            YB8_1.Text = 0
            If focused = False Then
                focused = True
                SetFocus = YB8_1
            End If
        Else
            YB8_1.Text = String.Format("{0:###,###,###,##0}", CDec(YB8_1.Text))
        End If

        YB8_2.Text = StrConv(YB8_2.Text, VbStrConv.Narrow)
        If Decimal.TryParse(YB8_2.Text, Nothing) = False Then
            YB8_2.Text = 0
            If focused = False Then
                focused = True
                SetFocus = YB8_2
            End If
        Else
            YB8_2.Text = String.Format("{0:###,###,###,##0}", CDec(YB8_2.Text))
        End If

        ' After this last block, every amount field holds either grouped integer text or "0". That
        ' is why the Decimal.Parse calls below can run without a guard.
        YB9_1.Text = StrConv(YB9_1.Text, VbStrConv.Narrow)
        If Decimal.TryParse(YB9_1.Text, Nothing) = False Then
            YB9_1.Text = 0
            If focused = False Then
                focused = True
                SetFocus = YB9_1
            End If
        Else
            YB9_1.Text = String.Format("{0:###,###,###,##0}", CDec(YB9_1.Text))
        End If

        備考01.Text = cm.StrCut(備考01.Text, 備考01.MaxLength)
        備考02.Text = cm.StrCut(備考02.Text, 備考02.MaxLength)
        備考03.Text = cm.StrCut(備考03.Text, 備考03.MaxLength)

        'Ｖ小計の自動計算
        B21.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B174.Text) + Decimal.Parse(B175.Text) + Decimal.Parse(B220.Text))
        ' Single-term totals still re-format their source, so each total field always holds
        ' grouped text that the lines below can parse again.
        B232.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B231.Text))
        ' B187 is a one-term copy of B186, like B232. B189 and B234 below follow the same pattern.
        B187.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B186.Text))
        ' B74 is written here so that it is current when B80 reads it a few lines down.
        B74.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B72.Text) + Decimal.Parse(B73.Text))
        ' B22 sums B176, B177 and B221, the second row of the same layout as B21. Together with
        ' B21 it feeds B23.
        B22.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B176.Text) + Decimal.Parse(B177.Text) + Decimal.Parse(B221.Text))
        B234.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B233.Text))
        B189.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B188.Text))
        ' B23 reads B21 and B22, so it must stay after the lines that write them. The same holds
        ' for every total below that reads another total.
        B23.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B21.Text) + Decimal.Parse(B22.Text))
        ' B235 and B190 are built from the one-term copies just above. B244 and B229 later extend
        ' them with B303 and B304.
        B235.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B232.Text) + Decimal.Parse(B234.Text))
        B190.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B187.Text) + Decimal.Parse(B189.Text))
        ' B80 includes B74, which is written a few lines above. Moving this line earlier would add
        ' the previous post's B74.
        B80.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B74.Text) + Decimal.Parse(B75.Text) + Decimal.Parse(B152.Text) + Decimal.Parse(B154.Text) + Decimal.Parse(B77.Text) + Decimal.Parse(B78.Text) + Decimal.Parse(B79.Text) + Decimal.Parse(B246.Text))
        ' B81 only joins two inputs, but it has to stay above B83, which reads it.
        B81.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B305.Text) + Decimal.Parse(B306.Text))
        ' B297 is used on the very next line, so the two lines must stay in this order.
        B297.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B294.Text) + Decimal.Parse(B295.Text) + Decimal.Parse(B296.Text) + Decimal.Parse(B473.Text))
        ' B299 depends on B297 from the line above.
        B299.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B293.Text) + Decimal.Parse(B297.Text) + Decimal.Parse(B298.Text) + Decimal.Parse(B207.Text))
        ' B83 depends on B81, which is written earlier in this block.
        B83.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B81.Text) + Decimal.Parse(B82.Text) + Decimal.Parse(B156.Text) + Decimal.Parse(B247.Text))
        ' B85 combines B80 and B83, so both must already be current.
        B85.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B80.Text) + Decimal.Parse(B83.Text) + Decimal.Parse(B84.Text))
        ' B309 joins B307 and B308 and has to exist before B314 is computed.
        B309.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B307.Text) + Decimal.Parse(B308.Text))
        ' B300 sums six inputs and no derived totals. It can sit anywhere after the input blocks,
        ' as long as B226 comes after it.
        B300.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B208.Text) + Decimal.Parse(B209.Text) + Decimal.Parse(YB4_2.Text) + Decimal.Parse(YB5_2.Text) + Decimal.Parse(YB6_2.Text) + Decimal.Parse(B35.Text))
        ' B303 and B304 are finished here so that B244 and B229 can use them further down.
        B303.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B301.Text) + Decimal.Parse(B302.Text))
        B304.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B210.Text) + Decimal.Parse(B211.Text))
        ' B312 and B320 are two-term sums that B314 and B321 read a few lines later.
        B312.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B310.Text) + Decimal.Parse(B311.Text))
        B320.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B318.Text) + Decimal.Parse(B319.Text))
        ' B314 needs B309 and B312, which are computed above.
        B314.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B309.Text) + Decimal.Parse(B312.Text) + Decimal.Parse(B313.Text))
        ' B321 is another one-term copy, taken from B320 on the line above.
        B321.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B320.Text))
        B323.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B322.Text))
        ' B316 reads only inputs, but it must come before B256, which includes it.
        B316.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B90.Text) + Decimal.Parse(B254.Text) + Decimal.Parse(B255.Text))
        ' The extra leading placeholder does not change the text. Group separators repeat for any
        ' number of digits, and digits beyond the pattern are still printed. B226 needs B23, B299
        ' and B300 to be current.
        B226.Text = String.Format("{0:#,###,###,###,##0}", Decimal.Parse(B23.Text) + Decimal.Parse(B30.Text) + Decimal.Parse(B299.Text) + Decimal.Parse(B33.Text) + Decimal.Parse(B300.Text) + Decimal.Parse(B37.Text) + Decimal.Parse(B39.Text))
        ' Each total adds Decimal values, so a sum outside Decimal's range throws
        ' OverflowException instead of setting the error flag. B244 combines the B235 chain with
        ' B303, and both are written above.
        B244.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B235.Text) + Decimal.Parse(B303.Text))
        ' B229 mirrors B244 one row down, adding B304 to the B190 chain.
        B229.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B190.Text) + Decimal.Parse(B304.Text))
        ' B256 depends on B85, B314 and B316, all of which are written above.
        B256.Text = String.Format("{0:#,###,###,###,##0}", Decimal.Parse(B71.Text) + Decimal.Parse(B85.Text) + Decimal.Parse(B314.Text) + Decimal.Parse(B315.Text) + Decimal.Parse(B316.Text) + Decimal.Parse(B317.Text) + Decimal.Parse(B91.Text) + Decimal.Parse(B93.Text))
        ' B260 adds B259 to the copy in B321. B257 on the next line does the same with B201 and
        ' B323.
        B260.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B321.Text) + Decimal.Parse(B259.Text))
        B257.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B323.Text) + Decimal.Parse(B201.Text))
        ' B40 builds on B226, so the order matters.
        B40.Text = String.Format("{0:#,###,###,###,##0}", Decimal.Parse(B226.Text) + Decimal.Parse(B36.Text) + Decimal.Parse(B38.Text))
        ' B95 builds on B256.
        B95.Text = String.Format("{0:#,###,###,###,##0}", Decimal.Parse(B256.Text) + Decimal.Parse(B185.Text) + Decimal.Parse(B94.Text) + Decimal.Parse(B92.Text))
        ' B41 is B40 − B95 and may be negative. For example, 1,000 − 1,500 shows as "-500". It
        ' must come after both of its inputs, and before B43, which reads it.
        B41.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B40.Text) - Decimal.Parse(B95.Text))
        ' B42 adds B44 to the G0B042 value that cm.Refer reads from GETUB0. The row is chosen by
        ' the same NENDO, the month in 前月, TCD and HCD. Single quotes are doubled so the text
        ' stays inside its SQL literal. TCD and HCD are written with the invariant culture so the
        ' numeric literal never carries a culture-specific separator. Decimal.Parse throws here if
        ' TCD or HCD is not numeric, so both must be filled before this check runs.
        B42.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B44.Text) + cm.Refer("GETUB0", "G0B042", "NENDO='" & NENDO.Text.Replace("'", "''") & "' and TUKI='" & 前月.Text.Replace("'", "''") & "' and TCD=" & Decimal.Parse(TCD.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & " and HCD=" & Decimal.Parse(HCD.Text).ToString(System.Globalization.CultureInfo.InvariantCulture), ""))
        ' B43 is normally B41 + B42. The exception is when the first four characters of NENDO
        ' differ from those of TUKI and characters 6–7 of TUKI are "05". In that case a negative
        ' B41 makes B43 zero, and B42 is dropped as well. Example: B41 = −500 and B42 = 2,000 give
        ' 0 then, and 1,500 in any other month.
        B43.Text = String.Format("{0:###,###,###,##0}", IIf(NENDO.Text.Substring(0, 4) <> TUKI.Text.Substring(0, 4) And TUKI.Text.Substring(5, 2) = "05", IIf(Decimal.Parse(B41.Text) < 0, 0, Decimal.Parse(B41.Text) + Decimal.Parse(B42.Text)), Decimal.Parse(B41.Text) + Decimal.Parse(B42.Text)))
        ' B100 is B96 − B97 − B99. B106 below applies the same pattern to B102, B103 and B105.
        B100.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B96.Text) - Decimal.Parse(B97.Text) - Decimal.Parse(B99.Text))
        ' For example, 50,000 − 8,000 − 2,000 gives "40,000". Neither difference reads B98, B104,
        ' B101 or B107.
        B106.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B102.Text) - Decimal.Parse(B103.Text) - Decimal.Parse(B105.Text))
        ' B108 through B113 add the matching items of the two groups pair by pair (B96 + B102, B97
        ' + B103, and so on). Ratio 3 reads these sums, so they must be written before it.
        B108.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B96.Text) + Decimal.Parse(B102.Text))
        ' B109 adds B97 and B103, the numerators of ratios 1 and 2, and becomes the numerator of
        ' ratio 3.
        B109.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B97.Text) + Decimal.Parse(B103.Text))
        B110.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B98.Text) + Decimal.Parse(B104.Text))
        B111.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B99.Text) + Decimal.Parse(B105.Text))
        ' B112 adds two derived values, so B100 and B106 must be computed first.
        B112.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B100.Text) + Decimal.Parse(B106.Text))
        ' B113 adds B101 and B107, the amounts subtracted in the first two ratio denominators.
        ' Ratio 3 subtracts their sum from B108.
        B113.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B101.Text) + Decimal.Parse(B107.Text))
        ' Each of these rows is first − second + third + fourth. Example: 100 − 30 + 5 + 2 = 77.
        B118.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B114.Text) - Decimal.Parse(B115.Text) + Decimal.Parse(B116.Text) + Decimal.Parse(B117.Text))
        ' This row has the same shape as B118. Because the second term is subtracted, a row can be
        ' negative: 10 − 40 + 5 + 0 shows as "-25".
        B123.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B119.Text) - Decimal.Parse(B120.Text) + Decimal.Parse(B121.Text) + Decimal.Parse(B122.Text))
        B128.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B124.Text) - Decimal.Parse(B125.Text) + Decimal.Parse(B126.Text) + Decimal.Parse(B127.Text))
        B133.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B129.Text) - Decimal.Parse(B130.Text) + Decimal.Parse(B131.Text) + Decimal.Parse(B132.Text))
        B138.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B134.Text) - Decimal.Parse(B135.Text) + Decimal.Parse(B136.Text) + Decimal.Parse(B137.Text))
        B282.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B278.Text) - Decimal.Parse(B279.Text) + Decimal.Parse(B280.Text) + Decimal.Parse(B281.Text))
        B163.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B159.Text) - Decimal.Parse(B160.Text) + Decimal.Parse(B161.Text) + Decimal.Parse(B162.Text))
        ' B143 is the last row total. No later line reads any of these row totals, so their order
        ' among themselves does not affect the results.
        B143.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B139.Text) - Decimal.Parse(B140.Text) + Decimal.Parse(B141.Text) + Decimal.Parse(B142.Text))
        ' Ratio 1 is B97 / (B96 − B101) × 100, shown as "##0.00". Commas are stripped before Val
        ' because Val stops at the first character it cannot read, so Val("1,234") gives 1, not
        ' 1234. Example: B97 = 45,000, B96 = 200,000, B101 = 50,000 gives 45,000 / 150,000 × 100 =
        ' "30.00". An HCD value of 0, 888 or 999 forces "0.00" whatever the amounts are. A zero
        ' denominator also gives "0.00".
        B率1.Text = String.Format("{0:##0.00}", IIf(Val(HCD.Text.Replace(",", "")) = 0 Or Val(HCD.Text.Replace(",", "")) = 888 Or Val(HCD.Text.Replace(",", "")) = 999, 0, IIf((Val(B96.Text.Replace(",", "")) - Val(B101.Text.Replace(",", ""))) = 0, 0, IIf((Val(B97.Text.Replace(",", "")) / (Val(B96.Text.Replace(",", "")) - Val(B101.Text.Replace(",", ""))) * 100).ToString("000000000000.00") > 999.99, 999.99, (Val(B97.Text.Replace(",", "")) / (Val(B96.Text.Replace(",", "")) - Val(B101.Text.Replace(",", ""))) * 100)))))
        ' This second cap compares the absolute value, so it also catches results below −999.99.
        ' Such a result, for example "-1500.00", is rewritten as the positive text "999.99".
        B率1.Text = IIf(Math.Abs(Val(B率1.Text)) > 999.99, "999.99", B率1.Text)
        ' Ratio 2 follows the same rules as ratio 1, using B103 / (B102 − B107) × 100. Example:
        ' 8,000 / (50,000 − 10,000) × 100 = "20.00".
        B率2.Text = String.Format("{0:##0.00}", IIf(Val(HCD.Text.Replace(",", "")) = 0 Or Val(HCD.Text.Replace(",", "")) = 888 Or Val(HCD.Text.Replace(",", "")) = 999, 0, IIf((Val(B102.Text.Replace(",", "")) - Val(B107.Text.Replace(",", ""))) = 0, 0, IIf((Val(B103.Text.Replace(",", "")) / (Val(B102.Text.Replace(",", "")) - Val(B107.Text.Replace(",", ""))) * 100).ToString("000000000000.00") > 999.99, 999.99, (Val(B103.Text.Replace(",", "")) / (Val(B102.Text.Replace(",", "")) - Val(B107.Text.Replace(",", ""))) * 100)))))
        ' The first pass writes the result with the "000000000000.00" pattern and then compares
        ' that text with 999.99. VB converts the text back to a Double for the > test, so the
        ' value is rounded to two decimals before the comparison. 999.994 passes and shows as
        ' "999.99", while 999.996 rounds to 1000.00 and is replaced by 999.99. This second pass
        ' handles the negative side for ratio 2.
        B率2.Text = IIf(Math.Abs(Val(B率2.Text)) > 999.99, "999.99", B率2.Text)
        ' Ratio 3 uses the combined figures B109 / (B108 − B113) × 100, so it is not the mean of
        ' ratios 1 and 2. With the two examples above: 53,000 / (250,000 − 60,000) × 100 =
        ' "27.89", not 25.00. B108, B109 and B113 must already be written, which they are by the
        ' lines above.
        B率3.Text = String.Format("{0:##0.00}", IIf(Val(HCD.Text.Replace(",", "")) = 0 Or Val(HCD.Text.Replace(",", "")) = 888 Or Val(HCD.Text.Replace(",", "")) = 999, 0, IIf((Val(B108.Text.Replace(",", "")) - Val(B113.Text.Replace(",", ""))) = 0, 0, IIf((Val(B109.Text.Replace(",", "")) / (Val(B108.Text.Replace(",", "")) - Val(B113.Text.Replace(",", ""))) * 100).ToString("000000000000.00") > 999.99, 999.99, (Val(B109.Text.Replace(",", "")) / (Val(B108.Text.Replace(",", "")) - Val(B113.Text.Replace(",", ""))) * 100)))))
        ' Ratio 3 is capped in the same way. IIf evaluates all of its arguments, so every Val call
        ' and division in the ratio formulas runs even when HCD forces 0 or the denominator is
        ' zero. Only the chosen branch is written to the field.
        B率3.Text = IIf(Math.Abs(Val(B率3.Text)) > 999.99, "999.99", B率3.Text)

        ' By this point every bad field already shows 0, and all totals and ratios have been
        ' recomputed with those zeros. The page therefore shows consistent figures even when the
        ' check fails.
        If focused = True Then
            ' The message appears only after every field, total and ratio has been rewritten. Its
            ' heading reads データチェック (data check), and its text asks the user to check what was
            ' entered.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' The focus is set on the first failing field, which is never Nothing here because
            ' focused and SetFocus were assigned together.
            SetFocus.Focus()
            ' The False result does not say which fields failed or how many. The only traces are
            ' the focus on the first failing field and the 0 shown in each failing field.
            Return False
        End If

        ' True is returned only when every amount field held a number.
        Return True

    End Function
End Class
