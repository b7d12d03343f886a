' Backs an ASP.NET Web Forms page whose logic here is one validation pass, Gamen_Check, over a
' fixed list of numeric TextBoxes. Each entry field is narrowed to half-width characters and
' parsed as Decimal. It is then either rewritten with group separators or reset to 0, and after
' that many derived totals, row balances and three percentage rates are recomputed from the
' rewritten text. The TextBoxes are the only state shared between steps: a total reads the Text of
' fields and of earlier totals, so the order of the statements is the order of the dependencies.
' Three remark fields are passed with their MaxLength to cm.StrCut, and a failure is reported by
' one message, focus on the first bad field and a False result.
Partial Public Class GB0画92
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Checks every numeric entry field and rewrites it in grouped whole-number form. It then
    ''' recomputes all totals and rates from the text of the fields. Each total is written back to a
    ''' TextBox, and later totals parse that text again. So a total must be computed after the
    ''' totals it adds up, for example B74 before B80, B80 before B85, and B85 before B256. Fields
    ''' that fail are set to 0 and the calculation still runs. B43 adds the previous-month figure
    ''' B42 to B41. The exception is when the first four characters of NENDO and TUKI differ and
    ''' characters six and seven of TUKI are "05": then a negative B41 makes B43 zero. NENDO must
    ''' hold at least four characters and TUKI at least seven, or Substring throws. Returns True
    ''' only when every field passed.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        ' The flag and pfFirstObject change only together and only on the first failure, so
        ' neither is overwritten by later failing fields.
        Dim pfCheckError As Boolean = False
        ' Stays Nothing until some field fails. It is typed as TextBox rather than Control so the
        ' final Focus call works on whichever field is stored.
        Dim pfFirstObject As System.Web.UI.WebControls.TextBox = Nothing

        ' Turns full-width digits and symbols, as typed with a Japanese input method, into
        ' half-width ones. Without this, such input would fail Decimal.TryParse and be reset to 0.
        B174.Text = StrConv(B174.Text, vbNarrow)
        ' A blank field is not numeric, so leaving any field empty also raises the error message
        ' and stores 0.
        If Not Decimal.TryParse(B174.Text, Nothing) Then
            ' The field is reset to 0 so that the Decimal.Parse calls in the totals below can read
            ' every field. The rejected entry is lost from the screen.
            B174.Text = 0
            ' Only the first failing field is remembered, so focus goes to it even if later fields
            ' also fail. The order of these blocks decides which field the user is sent to.
            If (pfCheckError = False) Then
                ' B174 is the first field checked, so the flag is always False here and a failure
                ' of B174 always takes the focus ahead of any later field.
                pfCheckError = True
                pfFirstObject = B174
            End If
        Else
            ' Rewrites the value with group separators and no decimals. For example, 1234567
            ' becomes "1,234,567", 1234.6 becomes "1,235" and -5000 becomes "-5,000". The totals
            ' below parse this text again, so the separator written here must be one Decimal.Parse
            ' accepts under the same culture. Values with more digits than the pattern are still
            ' written in full.
            B174.Text = String.Format("{0:###,###,###,##0}", CDec(B174.Text))
        End If
        ' B71 is read only once below, as the first term of the eleven-term B256 sum, so it
        ' affects nothing until that late total.
        B71.Text = StrConv(B71.Text, vbNarrow)
        ' Default Decimal.TryParse styles accept group separators and surrounding spaces, so text
        ' this method formatted on an earlier call, such as "12,000", passes again instead of
        ' being reset.
        If Not Decimal.TryParse(B71.Text, Nothing) Then
            B71.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B71
            End If
        Else
            ' The TryParse result is discarded because Nothing is passed for it; CDec reads the
            ' same text again, and it has just been accepted as a number.
            B71.Text = String.Format("{0:###,###,###,##0}", CDec(B71.Text))
        End If
        ' B220 is one of the four terms of B23, which is a term of the B226 cost total and,
        ' through B40 and B41, reaches B43.
        B220.Text = StrConv(B220.Text, vbNarrow)
        If Not Decimal.TryParse(B220.Text, Nothing) Then
            B220.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B220
            End If
        Else
            ' Fractions are dropped here and the totals parse the shown text, so B23 adds rounded
            ' values. For example, 0.4 in B220 and 0.4 in B175 both show 0, and B23 stays 0 rather
            ' than 1.
            B220.Text = String.Format("{0:###,###,###,##0}", CDec(B220.Text))
        End If
        ' B231 alone becomes B235, copied with the same formatting, and B235 then opens the B244
        ' sum.
        B231.Text = StrConv(B231.Text, vbNarrow)
        If Not Decimal.TryParse(B231.Text, Nothing) Then
            B231.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B231
            End If
        Else
            B231.Text = String.Format("{0:###,###,###,##0}", CDec(B231.Text))
        End If
        ' B72 and B73 form B74, which enters B80, then B85, then B256, so a change here spreads
        ' through three levels of totals.
        B72.Text = StrConv(B72.Text, vbNarrow)
        If Not Decimal.TryParse(B72.Text, Nothing) Then
            ' Writing 0 rather than keeping the bad text lets Decimal.Parse in the B74 sum read
            ' this field without throwing a FormatException.
            B72.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B72
            End If
        Else
            B72.Text = String.Format("{0:###,###,###,##0}", CDec(B72.Text))
        End If
        ' B175 is a term of B23 with B174, B220 and B479. A blank B175 adds 0 to B23 yet still
        ' makes the method return False.
        B175.Text = StrConv(B175.Text, vbNarrow)
        If Not Decimal.TryParse(B175.Text, Nothing) Then
            ' Text is a string, so the integer 0 is converted and stored as the text "0", which
            ' later Decimal.Parse calls read as zero.
            B175.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B175
            End If
        Else
            B175.Text = String.Format("{0:###,###,###,##0}", CDec(B175.Text))
        End If
        ' B186 is copied into B190 with only its formatting changed, and B190 then opens the B229
        ' sum.
        B186.Text = StrConv(B186.Text, vbNarrow)
        If Not Decimal.TryParse(B186.Text, Nothing) Then
            B186.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B186
            End If
        Else
            B186.Text = String.Format("{0:###,###,###,##0}", CDec(B186.Text))
        End If
        ' Second term of B74. B74 is written before B80 reads it, so moving the B74 line below B80
        ' would make B80 use the B74 text left from the previous call.
        B73.Text = StrConv(B73.Text, vbNarrow)
        If Not Decimal.TryParse(B73.Text, Nothing) Then
            B73.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B73
            End If
        Else
            B73.Text = String.Format("{0:###,###,###,##0}", CDec(B73.Text))
        End If
        ' B479 is the fourth term of B23. For example, with B174 1,000, B220 2,000, B175 3,000 and
        ' B479 4,000, B23 shows 10,000.
        B479.Text = StrConv(B479.Text, vbNarrow)
        If Not Decimal.TryParse(B479.Text, Nothing) Then
            B479.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B479
            End If
        Else
            B479.Text = String.Format("{0:###,###,###,##0}", CDec(B479.Text))
        End If
        ' B480 becomes B481, the first term of B487, and is read by nothing else here.
        B480.Text = StrConv(B480.Text, vbNarrow)
        If Not Decimal.TryParse(B480.Text, Nothing) Then
            B480.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B480
            End If
        Else
            B480.Text = String.Format("{0:###,###,###,##0}", CDec(B480.Text))
        End If
        ' B75 is the second of the eight B80 terms, directly after the B74 total.
        B75.Text = StrConv(B75.Text, vbNarrow)
        If Not Decimal.TryParse(B75.Text, Nothing) Then
            B75.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B75
            End If
        Else
            B75.Text = String.Format("{0:###,###,###,##0}", CDec(B75.Text))
        End If
        ' B24 opens the six-term B30 sum (B24, B25, B205, B222, B28, B328), and B30 is then a term
        ' of B226.
        B24.Text = StrConv(B24.Text, vbNarrow)
        If Not Decimal.TryParse(B24.Text, Nothing) Then
            ' With B24 reset to 0, B30 still adds the other five terms, so the screen shows a
            ' partial total next to the error message.
            B24.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B24
            End If
        Else
            B24.Text = String.Format("{0:###,###,###,##0}", CDec(B24.Text))
        End If
        ' B236, B237 and B329 make B241. For example, 10,000 + 20,000 + 5,000 gives 35,000, which
        ' B244 then reads.
        B236.Text = StrConv(B236.Text, vbNarrow)
        If Not Decimal.TryParse(B236.Text, Nothing) Then
            B236.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B236
            End If
        Else
            B236.Text = String.Format("{0:###,###,###,##0}", CDec(B236.Text))
        End If
        ' B191, B192 and B331 make B195, which B229 adds to B190 and B332.
        B191.Text = StrConv(B191.Text, vbNarrow)
        If Not Decimal.TryParse(B191.Text, Nothing) Then
            B191.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B191
            End If
        Else
            B191.Text = String.Format("{0:###,###,###,##0}", CDec(B191.Text))
        End If
        ' B495 is the first of the three entry fields summed into B498, which is then the middle
        ' term of B487.
        B495.Text = StrConv(B495.Text, vbNarrow)
        If Not Decimal.TryParse(B495.Text, Nothing) Then
            B495.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B495
            End If
        Else
            B495.Text = String.Format("{0:###,###,###,##0}", CDec(B495.Text))
        End If
        ' B246 is the third term of B80, so through B85 it also reaches B256 and B95.
        B246.Text = StrConv(B246.Text, vbNarrow)
        If Not Decimal.TryParse(B246.Text, Nothing) Then
            B246.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B246
            End If
        Else
            B246.Text = String.Format("{0:###,###,###,##0}", CDec(B246.Text))
        End If
        ' Second term of B30. Digits typed in full width, such as １２３, are narrowed by this line
        ' and so count in B30 instead of being reset.
        B25.Text = StrConv(B25.Text, vbNarrow)
        If Not Decimal.TryParse(B25.Text, Nothing) Then
            B25.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B25
            End If
        Else
            B25.Text = String.Format("{0:###,###,###,##0}", CDec(B25.Text))
        End If
        ' B237 is the middle term of B241. A failure here changes only that total and the B244 sum
        ' that reads it.
        B237.Text = StrConv(B237.Text, vbNarrow)
        If Not Decimal.TryParse(B237.Text, Nothing) Then
            B237.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B237
            End If
        Else
            B237.Text = String.Format("{0:###,###,###,##0}", CDec(B237.Text))
        End If
        ' B192 is added to B191 and B331 for B195, and reaches nothing beyond B229.
        B192.Text = StrConv(B192.Text, vbNarrow)
        If Not Decimal.TryParse(B192.Text, Nothing) Then
            B192.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B192
            End If
        Else
            B192.Text = String.Format("{0:###,###,###,##0}", CDec(B192.Text))
        End If
        ' B496 is the second term of B498. For example, B495 1,000, B496 2,000 and B497 3,000 give
        ' B498 6,000.
        B496.Text = StrConv(B496.Text, vbNarrow)
        If Not Decimal.TryParse(B496.Text, Nothing) Then
            B496.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B496
            End If
        Else
            B496.Text = String.Format("{0:###,###,###,##0}", CDec(B496.Text))
        End If
        ' B152 enters B80 directly as an entry field, unlike B74, which is itself a total built
        ' earlier in the same call.
        B152.Text = StrConv(B152.Text, vbNarrow)
        If Not Decimal.TryParse(B152.Text, Nothing) Then
            B152.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B152
            End If
        Else
            B152.Text = String.Format("{0:###,###,###,##0}", CDec(B152.Text))
        End If
        ' B205 is the third term of B30. The rewrite matters because B30 later reads this
        ' rewritten text with Decimal.Parse, not the original input.
        B205.Text = StrConv(B205.Text, vbNarrow)
        If Not Decimal.TryParse(B205.Text, Nothing) Then
            B205.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B205
            End If
        Else
            B205.Text = String.Format("{0:###,###,###,##0}", CDec(B205.Text))
        End If
        ' B154 is another direct term of B80, placed between B152 and B77 in that sum.
        B154.Text = StrConv(B154.Text, vbNarrow)
        If Not Decimal.TryParse(B154.Text, Nothing) Then
            B154.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B154
            End If
        Else
            B154.Text = String.Format("{0:###,###,###,##0}", CDec(B154.Text))
        End If
        ' Fourth term of B30, and like every B30 term it is checked before the B30 line runs.
        B222.Text = StrConv(B222.Text, vbNarrow)
        If Not Decimal.TryParse(B222.Text, Nothing) Then
            B222.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B222
            End If
        Else
            B222.Text = String.Format("{0:###,###,###,##0}", CDec(B222.Text))
        End If
        ' B77 is a direct term of B80; it is not read by any other total.
        B77.Text = StrConv(B77.Text, vbNarrow)
        If Not Decimal.TryParse(B77.Text, Nothing) Then
            B77.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B77
            End If
        Else
            B77.Text = String.Format("{0:###,###,###,##0}", CDec(B77.Text))
        End If
        ' B28 is the fifth term of B30. For example, with B24 100,000 and B28 50,000 and the other
        ' four terms 0, B30 shows 150,000.
        B28.Text = StrConv(B28.Text, vbNarrow)
        If Not Decimal.TryParse(B28.Text, Nothing) Then
            B28.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B28
            End If
        Else
            B28.Text = String.Format("{0:###,###,###,##0}", CDec(B28.Text))
        End If
        ' B78 is the seventh B80 term, just before B79.
        B78.Text = StrConv(B78.Text, vbNarrow)
        If Not Decimal.TryParse(B78.Text, Nothing) Then
            B78.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B78
            End If
        Else
            B78.Text = String.Format("{0:###,###,###,##0}", CDec(B78.Text))
        End If
        ' B328 closes the B30 sum, after B24, B25, B205, B222 and B28.
        B328.Text = StrConv(B328.Text, vbNarrow)
        If Not Decimal.TryParse(B328.Text, Nothing) Then
            B328.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B328
            End If
        Else
            B328.Text = String.Format("{0:###,###,###,##0}", CDec(B328.Text))
        End If
        ' B329 is the last of the three B241 terms.
        B329.Text = StrConv(B329.Text, vbNarrow)
        If Not Decimal.TryParse(B329.Text, Nothing) Then
            B329.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B329
            End If
        Else
            B329.Text = String.Format("{0:###,###,###,##0}", CDec(B329.Text))
        End If
        ' B331 is the last of the three B195 terms.
        B331.Text = StrConv(B331.Text, vbNarrow)
        If Not Decimal.TryParse(B331.Text, Nothing) Then
            B331.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B331
            End If
        Else
            B331.Text = String.Format("{0:###,###,###,##0}", CDec(B331.Text))
        End If
        ' B497 closes the B498 sum.
        B497.Text = StrConv(B497.Text, vbNarrow)
        If Not Decimal.TryParse(B497.Text, Nothing) Then
            B497.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B497
            End If
        Else
            B497.Text = String.Format("{0:###,###,###,##0}", CDec(B497.Text))
        End If
        ' B79 is the last of the eight B80 terms. For example, B74 100, B75 200 and the six other
        ' terms at 0 give B80 300; with B84 50, B85 becomes 350.
        B79.Text = StrConv(B79.Text, vbNarrow)
        If Not Decimal.TryParse(B79.Text, Nothing) Then
            B79.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B79
            End If
        Else
            B79.Text = String.Format("{0:###,###,###,##0}", CDec(B79.Text))
        End If
        ' B223 is read directly by the B226 cost total, with no sum in between.
        B223.Text = StrConv(B223.Text, vbNarrow)
        If Not Decimal.TryParse(B223.Text, Nothing) Then
            B223.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B223
            End If
        Else
            B223.Text = String.Format("{0:###,###,###,##0}", CDec(B223.Text))
        End If
        ' B84 is the only entry field in B85; the other term is the B80 total, so B80 must already
        ' be written when B85 runs.
        B84.Text = StrConv(B84.Text, vbNarrow)
        If Not Decimal.TryParse(B84.Text, Nothing) Then
            B84.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B84
            End If
        Else
            B84.Text = String.Format("{0:###,###,###,##0}", CDec(B84.Text))
        End If
        ' B494 is another direct term of B226, next to B223.
        B494.Text = StrConv(B494.Text, vbNarrow)
        If Not Decimal.TryParse(B494.Text, Nothing) Then
            B494.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B494
            End If
        Else
            B494.Text = String.Format("{0:###,###,###,##0}", CDec(B494.Text))
        End If
        ' B224 and B207 form B299, which B226 reads as one of its eight terms.
        B224.Text = StrConv(B224.Text, vbNarrow)
        If Not Decimal.TryParse(B224.Text, Nothing) Then
            B224.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B224
            End If
        Else
            B224.Text = String.Format("{0:###,###,###,##0}", CDec(B224.Text))
        End If
        ' B248, B249 and B501 make B250, which is a term of B256.
        B248.Text = StrConv(B248.Text, vbNarrow)
        If Not Decimal.TryParse(B248.Text, Nothing) Then
            B248.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B248
            End If
        Else
            B248.Text = String.Format("{0:###,###,###,##0}", CDec(B248.Text))
        End If
        ' B333, B334 and B506 make B258, which B260 then adds to B259.
        B333.Text = StrConv(B333.Text, vbNarrow)
        If Not Decimal.TryParse(B333.Text, Nothing) Then
            B333.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B333
            End If
        Else
            B333.Text = String.Format("{0:###,###,###,##0}", CDec(B333.Text))
        End If
        ' Second term of B299. Like B224 it is checked well before the B299 line, so both are
        ' already rewritten when that sum runs.
        B207.Text = StrConv(B207.Text, vbNarrow)
        If Not Decimal.TryParse(B207.Text, Nothing) Then
            B207.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B207
            End If
        Else
            B207.Text = String.Format("{0:###,###,###,##0}", CDec(B207.Text))
        End If
        ' B243 is copied into B330, the last term of B244.
        B243.Text = StrConv(B243.Text, vbNarrow)
        If Not Decimal.TryParse(B243.Text, Nothing) Then
            B243.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B243
            End If
        Else
            B243.Text = String.Format("{0:###,###,###,##0}", CDec(B243.Text))
        End If
        ' B228 is copied into B332, the last term of B229.
        B228.Text = StrConv(B228.Text, vbNarrow)
        If Not Decimal.TryParse(B228.Text, Nothing) Then
            B228.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B228
            End If
        Else
            B228.Text = String.Format("{0:###,###,###,##0}", CDec(B228.Text))
        End If
        ' B499 is copied into B500, the last term of B487.
        B499.Text = StrConv(B499.Text, vbNarrow)
        If Not Decimal.TryParse(B499.Text, Nothing) Then
            B499.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B499
            End If
        Else
            B499.Text = String.Format("{0:###,###,###,##0}", CDec(B499.Text))
        End If
        ' Second term of B250, after B248.
        B249.Text = StrConv(B249.Text, vbNarrow)
        If Not Decimal.TryParse(B249.Text, Nothing) Then
            B249.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B249
            End If
        Else
            B249.Text = String.Format("{0:###,###,###,##0}", CDec(B249.Text))
        End If
        ' Second term of B258, after B333.
        B334.Text = StrConv(B334.Text, vbNarrow)
        If Not Decimal.TryParse(B334.Text, Nothing) Then
            B334.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B334
            End If
        Else
            B334.Text = String.Format("{0:###,###,###,##0}", CDec(B334.Text))
        End If
        ' Third term of B250. For example, B248 200,000, B249 0 and B501 30,000 give B250 230,000
        ' for B256.
        B501.Text = StrConv(B501.Text, vbNarrow)
        If Not Decimal.TryParse(B501.Text, Nothing) Then
            B501.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B501
            End If
        Else
            B501.Text = String.Format("{0:###,###,###,##0}", CDec(B501.Text))
        End If
        ' Third term of B258. For example, B333 1,000, B334 2,000 and B506 500 give B258 3,500;
        ' with B259 500, B260 shows 4,000.
        B506.Text = StrConv(B506.Text, vbNarrow)
        If Not Decimal.TryParse(B506.Text, Nothing) Then
            B506.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B506
            End If
        Else
            B506.Text = String.Format("{0:###,###,###,##0}", CDec(B506.Text))
        End If
        ' B215 is a direct term of B226.
        B215.Text = StrConv(B215.Text, vbNarrow)
        If Not Decimal.TryParse(B215.Text, Nothing) Then
            B215.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B215
            End If
        Else
            B215.Text = String.Format("{0:###,###,###,##0}", CDec(B215.Text))
        End If
        ' B37 is a direct term of B226, placed just before B39 in that sum.
        B37.Text = StrConv(B37.Text, vbNarrow)
        If Not Decimal.TryParse(B37.Text, Nothing) Then
            B37.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B37
            End If
        Else
            B37.Text = String.Format("{0:###,###,###,##0}", CDec(B37.Text))
        End If
        ' B251 and B252 make B253, which is a term of B256.
        B251.Text = StrConv(B251.Text, vbNarrow)
        If Not Decimal.TryParse(B251.Text, Nothing) Then
            B251.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B251
            End If
        Else
            B251.Text = String.Format("{0:###,###,###,##0}", CDec(B251.Text))
        End If
        ' B39 is the last of the eight B226 terms.
        B39.Text = StrConv(B39.Text, vbNarrow)
        If Not Decimal.TryParse(B39.Text, Nothing) Then
            B39.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B39
            End If
        Else
            B39.Text = String.Format("{0:###,###,###,##0}", CDec(B39.Text))
        End If
        ' Second term of B253. For example, 8,000 + 2,000 gives B253 10,000.
        B252.Text = StrConv(B252.Text, vbNarrow)
        If Not Decimal.TryParse(B252.Text, Nothing) Then
            B252.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B252
            End If
        Else
            B252.Text = String.Format("{0:###,###,###,##0}", CDec(B252.Text))
        End If
        ' B179 enters B256 directly.
        B179.Text = StrConv(B179.Text, vbNarrow)
        If Not Decimal.TryParse(B179.Text, Nothing) Then
            B179.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B179
            End If
        Else
            B179.Text = String.Format("{0:###,###,###,##0}", CDec(B179.Text))
        End If
        ' B200 is read only by B257, together with B201.
        B200.Text = StrConv(B200.Text, vbNarrow)
        If Not Decimal.TryParse(B200.Text, Nothing) Then
            B200.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B200
            End If
        Else
            B200.Text = String.Format("{0:###,###,###,##0}", CDec(B200.Text))
        End If
        ' B502 enters B256 directly, after B179.
        B502.Text = StrConv(B502.Text, vbNarrow)
        If Not Decimal.TryParse(B502.Text, Nothing) Then
            B502.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B502
            End If
        Else
            B502.Text = String.Format("{0:###,###,###,##0}", CDec(B502.Text))
        End If
        ' B507 is added to B491 for B492 and is read nowhere else.
        B507.Text = StrConv(B507.Text, vbNarrow)
        If Not Decimal.TryParse(B507.Text, Nothing) Then
            B507.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B507
            End If
        Else
            B507.Text = String.Format("{0:###,###,###,##0}", CDec(B507.Text))
        End If
        ' B503 and B504 make B505, which is a term of B256.
        B503.Text = StrConv(B503.Text, vbNarrow)
        If Not Decimal.TryParse(B503.Text, Nothing) Then
            B503.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B503
            End If
        Else
            B503.Text = String.Format("{0:###,###,###,##0}", CDec(B503.Text))
        End If
        ' Second term of B505.
        B504.Text = StrConv(B504.Text, vbNarrow)
        If Not Decimal.TryParse(B504.Text, Nothing) Then
            B504.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B504
            End If
        Else
            B504.Text = String.Format("{0:###,###,###,##0}", CDec(B504.Text))
        End If
        ' B217 enters B256 directly, after the B505 total.
        B217.Text = StrConv(B217.Text, vbNarrow)
        If Not Decimal.TryParse(B217.Text, Nothing) Then
            B217.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B217
            End If
        Else
            B217.Text = String.Format("{0:###,###,###,##0}", CDec(B217.Text))
        End If
        ' B90, B254 and B255 make B316, which B256 then reads.
        B90.Text = StrConv(B90.Text, vbNarrow)
        If Not Decimal.TryParse(B90.Text, Nothing) Then
            B90.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B90
            End If
        Else
            B90.Text = String.Format("{0:###,###,###,##0}", CDec(B90.Text))
        End If
        ' Second term of B316.
        B254.Text = StrConv(B254.Text, vbNarrow)
        If Not Decimal.TryParse(B254.Text, Nothing) Then
            B254.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B254
            End If
        Else
            B254.Text = String.Format("{0:###,###,###,##0}", CDec(B254.Text))
        End If
        ' Third term of B316. For example, 10,000 + 20,000 + 30,000 gives B316 60,000.
        B255.Text = StrConv(B255.Text, vbNarrow)
        If Not Decimal.TryParse(B255.Text, Nothing) Then
            B255.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B255
            End If
        Else
            B255.Text = String.Format("{0:###,###,###,##0}", CDec(B255.Text))
        End If
        ' B91 enters B256 directly, after B316.
        B91.Text = StrConv(B91.Text, vbNarrow)
        If Not Decimal.TryParse(B91.Text, Nothing) Then
            B91.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B91
            End If
        Else
            B91.Text = String.Format("{0:###,###,###,##0}", CDec(B91.Text))
        End If
        ' B93 is the last of the eleven B256 terms.
        B93.Text = StrConv(B93.Text, vbNarrow)
        If Not Decimal.TryParse(B93.Text, Nothing) Then
            B93.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B93
            End If
        Else
            B93.Text = String.Format("{0:###,###,###,##0}", CDec(B93.Text))
        End If
        ' B259 is added to the B258 total for B260.
        B259.Text = StrConv(B259.Text, vbNarrow)
        If Not Decimal.TryParse(B259.Text, Nothing) Then
            B259.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B259
            End If
        Else
            B259.Text = String.Format("{0:###,###,###,##0}", CDec(B259.Text))
        End If
        ' Second term of B257. Both B257 terms are entry fields checked above.
        B201.Text = StrConv(B201.Text, vbNarrow)
        If Not Decimal.TryParse(B201.Text, Nothing) Then
            B201.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B201
            End If
        Else
            B201.Text = String.Format("{0:###,###,###,##0}", CDec(B201.Text))
        End If
        ' Second term of B492, after B507.
        B491.Text = StrConv(B491.Text, vbNarrow)
        If Not Decimal.TryParse(B491.Text, Nothing) Then
            B491.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B491
            End If
        Else
            B491.Text = String.Format("{0:###,###,###,##0}", CDec(B491.Text))
        End If
        ' B36 is added with B38 to B226 to form B40. For example, B226 5,000,000, B36 300,000 and
        ' B38 200,000 give B40 5,500,000.
        B36.Text = StrConv(B36.Text, vbNarrow)
        If Not Decimal.TryParse(B36.Text, Nothing) Then
            B36.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B36
            End If
        Else
            B36.Text = String.Format("{0:###,###,###,##0}", CDec(B36.Text))
        End If
        ' B185 joins B256, B94 and B92 in B95, which is subtracted from B40 for B41.
        B185.Text = StrConv(B185.Text, vbNarrow)
        If Not Decimal.TryParse(B185.Text, Nothing) Then
            B185.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B185
            End If
        Else
            B185.Text = String.Format("{0:###,###,###,##0}", CDec(B185.Text))
        End If
        ' Last of the three B40 terms.
        B38.Text = StrConv(B38.Text, vbNarrow)
        If Not Decimal.TryParse(B38.Text, Nothing) Then
            B38.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B38
            End If
        Else
            B38.Text = String.Format("{0:###,###,###,##0}", CDec(B38.Text))
        End If
        ' B94 is the third term of B95.
        B94.Text = StrConv(B94.Text, vbNarrow)
        If Not Decimal.TryParse(B94.Text, Nothing) Then
            B94.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B94
            End If
        Else
            B94.Text = String.Format("{0:###,###,###,##0}", CDec(B94.Text))
        End If
        ' B92 is the last term of B95. Since B41 is B40 less B95, a larger B92 lowers B41 and so
        ' B43.
        B92.Text = StrConv(B92.Text, vbNarrow)
        If Not Decimal.TryParse(B92.Text, Nothing) Then
            B92.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B92
            End If
        Else
            B92.Text = String.Format("{0:###,###,###,##0}", CDec(B92.Text))
        End If
        ' B44 is the only entry field in B42; the other term is the cm.Refer result, which is
        ' passed through CDbl.
        B44.Text = StrConv(B44.Text, vbNarrow)
        If Not Decimal.TryParse(B44.Text, Nothing) Then
            ' A reset B44 leaves B42 equal to the cm.Refer term alone, and B43 then adds that to
            ' B41.
            B44.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B44
            End If
        Else
            ' When the special TUKI case applies, a B41 of -10,000 with a B42 of 50,000 gives B43
            ' 0, not 40,000. A B41 of 10,000 gives B43 60,000 as usual.
            B44.Text = String.Format("{0:###,###,###,##0}", CDec(B44.Text))
        End If
        ' B96 is the first term of B100 and B108, and B101 is subtracted from it in the B率1
        ' divisor. For example, B96 1,000,000, B97 600,000 and B99 100,000 give B100 300,000.
        B96.Text = StrConv(B96.Text, vbNarrow)
        If Not Decimal.TryParse(B96.Text, Nothing) Then
            B96.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B96
            End If
        Else
            B96.Text = String.Format("{0:###,###,###,##0}", CDec(B96.Text))
        End If
        ' B97 is subtracted in B100, added in B109, and is the numerator of B率1.
        B97.Text = StrConv(B97.Text, vbNarrow)
        If Not Decimal.TryParse(B97.Text, Nothing) Then
            B97.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B97
            End If
        Else
            B97.Text = String.Format("{0:###,###,###,##0}", CDec(B97.Text))
        End If
        ' B98 appears only in B110, added to B104.
        B98.Text = StrConv(B98.Text, vbNarrow)
        If Not Decimal.TryParse(B98.Text, Nothing) Then
            B98.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B98
            End If
        Else
            B98.Text = String.Format("{0:###,###,###,##0}", CDec(B98.Text))
        End If
        ' B99 is the third term subtracted in B100, and it is added to B105 for B111.
        B99.Text = StrConv(B99.Text, vbNarrow)
        If Not Decimal.TryParse(B99.Text, Nothing) Then
            B99.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B99
            End If
        Else
            B99.Text = String.Format("{0:###,###,###,##0}", CDec(B99.Text))
        End If
        ' B101 is subtracted from B96 in the B率1 divisor and added to B107 for B113. If B101
        ' equals B96, the divisor is zero and B率1 is 0.
        B101.Text = StrConv(B101.Text, vbNarrow)
        If Not Decimal.TryParse(B101.Text, Nothing) Then
            B101.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B101
            End If
        Else
            B101.Text = String.Format("{0:###,###,###,##0}", CDec(B101.Text))
        End If
        ' In the second row B102 does what B96 does in the first: it starts B106, is a term of
        ' B108, and B107 is subtracted from it in the B率2 divisor.
        B102.Text = StrConv(B102.Text, vbNarrow)
        If Not Decimal.TryParse(B102.Text, Nothing) Then
            B102.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B102
            End If
        Else
            B102.Text = String.Format("{0:###,###,###,##0}", CDec(B102.Text))
        End If
        ' B103 is subtracted in B106, added in B109, and is the numerator of B率2.
        B103.Text = StrConv(B103.Text, vbNarrow)
        If Not Decimal.TryParse(B103.Text, Nothing) Then
            B103.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B103
            End If
        Else
            B103.Text = String.Format("{0:###,###,###,##0}", CDec(B103.Text))
        End If
        ' B104 is read only by B110.
        B104.Text = StrConv(B104.Text, vbNarrow)
        If Not Decimal.TryParse(B104.Text, Nothing) Then
            B104.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B104
            End If
        Else
            B104.Text = String.Format("{0:###,###,###,##0}", CDec(B104.Text))
        End If
        ' B105 is subtracted in B106 and added in B111.
        B105.Text = StrConv(B105.Text, vbNarrow)
        If Not Decimal.TryParse(B105.Text, Nothing) Then
            B105.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B105
            End If
        Else
            B105.Text = String.Format("{0:###,###,###,##0}", CDec(B105.Text))
        End If
        ' B107 is subtracted from B102 in the B率2 divisor and added in B113. For example, B102
        ' 900,000 with B107 900,000 gives a zero divisor and B率2 0.
        B107.Text = StrConv(B107.Text, vbNarrow)
        If Not Decimal.TryParse(B107.Text, Nothing) Then
            B107.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B107
            End If
        Else
            B107.Text = String.Format("{0:###,###,###,##0}", CDec(B107.Text))
        End If
        ' B114 starts B118, which is B114 less B115 plus B116 plus B117. For example, 500,000 -
        ' 100,000 + 20,000 + 10,000 gives 430,000.
        B114.Text = StrConv(B114.Text, vbNarrow)
        If Not Decimal.TryParse(B114.Text, Nothing) Then
            B114.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B114
            End If
        Else
            B114.Text = String.Format("{0:###,###,###,##0}", CDec(B114.Text))
        End If
        ' B115 is the only subtracted term of B118, so a larger B115 can make B118 negative.
        B115.Text = StrConv(B115.Text, vbNarrow)
        If Not Decimal.TryParse(B115.Text, Nothing) Then
            B115.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B115
            End If
        Else
            B115.Text = String.Format("{0:###,###,###,##0}", CDec(B115.Text))
        End If
        ' Third term of B118, added.
        B116.Text = StrConv(B116.Text, vbNarrow)
        If Not Decimal.TryParse(B116.Text, Nothing) Then
            B116.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B116
            End If
        Else
            B116.Text = String.Format("{0:###,###,###,##0}", CDec(B116.Text))
        End If
        ' Fourth term of B118, added.
        B117.Text = StrConv(B117.Text, vbNarrow)
        If Not Decimal.TryParse(B117.Text, Nothing) Then
            B117.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B117
            End If
        Else
            B117.Text = String.Format("{0:###,###,###,##0}", CDec(B117.Text))
        End If
        ' B119 starts B123, made the same way as B118: B119 less B120 plus B121 plus B122.
        B119.Text = StrConv(B119.Text, vbNarrow)
        If Not Decimal.TryParse(B119.Text, Nothing) Then
            B119.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B119
            End If
        Else
            B119.Text = String.Format("{0:###,###,###,##0}", CDec(B119.Text))
        End If
        ' B120 is the only subtracted term of B123.
        B120.Text = StrConv(B120.Text, vbNarrow)
        If Not Decimal.TryParse(B120.Text, Nothing) Then
            B120.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B120
            End If
        Else
            B120.Text = String.Format("{0:###,###,###,##0}", CDec(B120.Text))
        End If
        ' Added third term of B123.
        B121.Text = StrConv(B121.Text, vbNarrow)
        If Not Decimal.TryParse(B121.Text, Nothing) Then
            B121.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B121
            End If
        Else
            B121.Text = String.Format("{0:###,###,###,##0}", CDec(B121.Text))
        End If
        ' Added fourth term of B123. For example, 200,000 - 50,000 + 0 + 10,000 gives B123
        ' 160,000.
        B122.Text = StrConv(B122.Text, vbNarrow)
        If Not Decimal.TryParse(B122.Text, Nothing) Then
            B122.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B122
            End If
        Else
            B122.Text = String.Format("{0:###,###,###,##0}", CDec(B122.Text))
        End If
        ' B124 starts B128, which is B124 less B125 plus B126 plus B127.
        B124.Text = StrConv(B124.Text, vbNarrow)
        If Not Decimal.TryParse(B124.Text, Nothing) Then
            B124.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B124
            End If
        Else
            B124.Text = String.Format("{0:###,###,###,##0}", CDec(B124.Text))
        End If
        ' B125 is the only subtracted term of B128.
        B125.Text = StrConv(B125.Text, vbNarrow)
        If Not Decimal.TryParse(B125.Text, Nothing) Then
            B125.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B125
            End If
        Else
            B125.Text = String.Format("{0:###,###,###,##0}", CDec(B125.Text))
        End If
        ' Third term of B128.
        B126.Text = StrConv(B126.Text, vbNarrow)
        If Not Decimal.TryParse(B126.Text, Nothing) Then
            B126.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B126
            End If
        Else
            B126.Text = String.Format("{0:###,###,###,##0}", CDec(B126.Text))
        End If
        ' Fourth term of B128.
        B127.Text = StrConv(B127.Text, vbNarrow)
        If Not Decimal.TryParse(B127.Text, Nothing) Then
            B127.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B127
            End If
        Else
            B127.Text = String.Format("{0:###,###,###,##0}", CDec(B127.Text))
        End If
        ' B129 starts B133 in the same four-part form.
        B129.Text = StrConv(B129.Text, vbNarrow)
        If Not Decimal.TryParse(B129.Text, Nothing) Then
            B129.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B129
            End If
        Else
            B129.Text = String.Format("{0:###,###,###,##0}", CDec(B129.Text))
        End If
        ' B130 is the only subtracted term of B133.
        B130.Text = StrConv(B130.Text, vbNarrow)
        If Not Decimal.TryParse(B130.Text, Nothing) Then
            B130.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B130
            End If
        Else
            B130.Text = String.Format("{0:###,###,###,##0}", CDec(B130.Text))
        End If
        ' Third term of B133, added.
        B131.Text = StrConv(B131.Text, vbNarrow)
        If Not Decimal.TryParse(B131.Text, Nothing) Then
            B131.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B131
            End If
        Else
            B131.Text = String.Format("{0:###,###,###,##0}", CDec(B131.Text))
        End If
        ' Fourth term of B133. For example, 80,000 - 80,000 + 5,000 + 0 gives B133 5,000.
        B132.Text = StrConv(B132.Text, vbNarrow)
        If Not Decimal.TryParse(B132.Text, Nothing) Then
            B132.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B132
            End If
        Else
            B132.Text = String.Format("{0:###,###,###,##0}", CDec(B132.Text))
        End If
        ' B134 starts B138, whose four-part shape the comment above that line explains.
        B134.Text = StrConv(B134.Text, vbNarrow)
        If Not Decimal.TryParse(B134.Text, Nothing) Then
            B134.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B134
            End If
        Else
            B134.Text = String.Format("{0:###,###,###,##0}", CDec(B134.Text))
        End If
        ' B135 is the only subtracted term of B138.
        B135.Text = StrConv(B135.Text, vbNarrow)
        If Not Decimal.TryParse(B135.Text, Nothing) Then
            B135.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B135
            End If
        Else
            B135.Text = String.Format("{0:###,###,###,##0}", CDec(B135.Text))
        End If
        ' Third term of B138.
        B136.Text = StrConv(B136.Text, vbNarrow)
        If Not Decimal.TryParse(B136.Text, Nothing) Then
            B136.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B136
            End If
        Else
            B136.Text = String.Format("{0:###,###,###,##0}", CDec(B136.Text))
        End If
        ' Fourth term of B138.
        B137.Text = StrConv(B137.Text, vbNarrow)
        If Not Decimal.TryParse(B137.Text, Nothing) Then
            B137.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B137
            End If
        Else
            B137.Text = String.Format("{0:###,###,###,##0}", CDec(B137.Text))
        End If
        ' B278 starts B282, written in the same four-part form right after B138.
        B278.Text = StrConv(B278.Text, vbNarrow)
        If Not Decimal.TryParse(B278.Text, Nothing) Then
            B278.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B278
            End If
        Else
            B278.Text = String.Format("{0:###,###,###,##0}", CDec(B278.Text))
        End If
        ' B279 is the only subtracted term of B282.
        B279.Text = StrConv(B279.Text, vbNarrow)
        If Not Decimal.TryParse(B279.Text, Nothing) Then
            B279.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B279
            End If
        Else
            B279.Text = String.Format("{0:###,###,###,##0}", CDec(B279.Text))
        End If
        ' Third term of B282.
        B280.Text = StrConv(B280.Text, vbNarrow)
        If Not Decimal.TryParse(B280.Text, Nothing) Then
            B280.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B280
            End If
        Else
            B280.Text = String.Format("{0:###,###,###,##0}", CDec(B280.Text))
        End If
        ' Fourth term of B282.
        B281.Text = StrConv(B281.Text, vbNarrow)
        If Not Decimal.TryParse(B281.Text, Nothing) Then
            B281.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B281
            End If
        Else
            B281.Text = String.Format("{0:###,###,###,##0}", CDec(B281.Text))
        End If
        ' B159 starts B163, again in the four-part form.
        B159.Text = StrConv(B159.Text, vbNarrow)
        If Not Decimal.TryParse(B159.Text, Nothing) Then
            B159.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B159
            End If
        Else
            B159.Text = String.Format("{0:###,###,###,##0}", CDec(B159.Text))
        End If
        ' B160 is the only subtracted term of B163.
        B160.Text = StrConv(B160.Text, vbNarrow)
        If Not Decimal.TryParse(B160.Text, Nothing) Then
            B160.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B160
            End If
        Else
            B160.Text = String.Format("{0:###,###,###,##0}", CDec(B160.Text))
        End If
        ' Third term of B163.
        B161.Text = StrConv(B161.Text, vbNarrow)
        If Not Decimal.TryParse(B161.Text, Nothing) Then
            B161.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B161
            End If
        Else
            B161.Text = String.Format("{0:###,###,###,##0}", CDec(B161.Text))
        End If
        ' Fourth term of B163.
        B162.Text = StrConv(B162.Text, vbNarrow)
        If Not Decimal.TryParse(B162.Text, Nothing) Then
            B162.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B162
            End If
        Else
            B162.Text = String.Format("{0:###,###,###,##0}", CDec(B162.Text))
        End If
        ' B139 starts B143, the last of the four-part balances.
        B139.Text = StrConv(B139.Text, vbNarrow)
        If Not Decimal.TryParse(B139.Text, Nothing) Then
            B139.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B139
            End If
        Else
            B139.Text = String.Format("{0:###,###,###,##0}", CDec(B139.Text))
        End If
        ' B140 is the only subtracted term of B143.
        B140.Text = StrConv(B140.Text, vbNarrow)
        If Not Decimal.TryParse(B140.Text, Nothing) Then
            B140.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B140
            End If
        Else
            B140.Text = String.Format("{0:###,###,###,##0}", CDec(B140.Text))
        End If
        ' Third term of B143.
        B141.Text = StrConv(B141.Text, vbNarrow)
        If Not Decimal.TryParse(B141.Text, Nothing) Then
            B141.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B141
            End If
        Else
            B141.Text = String.Format("{0:###,###,###,##0}", CDec(B141.Text))
        End If
        ' Fourth term of B143.
        B142.Text = StrConv(B142.Text, vbNarrow)
        If Not Decimal.TryParse(B142.Text, Nothing) Then
            B142.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B142
            End If
        Else
            B142.Text = String.Format("{0:###,###,###,##0}", CDec(B142.Text))
        End If
        ' B283 less B284 gives B285.
        B283.Text = StrConv(B283.Text, vbNarrow)
        If Not Decimal.TryParse(B283.Text, Nothing) Then
            B283.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B283
            End If
        Else
            B283.Text = String.Format("{0:###,###,###,##0}", CDec(B283.Text))
        End If
        ' B284 is subtracted from B283; for example, 40,000 - 55,000 shows B285 as -15,000.
        B284.Text = StrConv(B284.Text, vbNarrow)
        If Not Decimal.TryParse(B284.Text, Nothing) Then
            B284.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B284
            End If
        Else
            B284.Text = String.Format("{0:###,###,###,##0}", CDec(B284.Text))
        End If
        ' B286 less B287 gives B288.
        B286.Text = StrConv(B286.Text, vbNarrow)
        If Not Decimal.TryParse(B286.Text, Nothing) Then
            B286.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B286
            End If
        Else
            B286.Text = String.Format("{0:###,###,###,##0}", CDec(B286.Text))
        End If
        ' B287 is subtracted from B286 for B288.
        B287.Text = StrConv(B287.Text, vbNarrow)
        If Not Decimal.TryParse(B287.Text, Nothing) Then
            B287.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B287
            End If
        Else
            B287.Text = String.Format("{0:###,###,###,##0}", CDec(B287.Text))
        End If
        ' B180 less B181 gives B182.
        B180.Text = StrConv(B180.Text, vbNarrow)
        If Not Decimal.TryParse(B180.Text, Nothing) Then
            B180.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B180
            End If
        Else
            B180.Text = String.Format("{0:###,###,###,##0}", CDec(B180.Text))
        End If
        ' B181 is subtracted from B180 for B182.
        B181.Text = StrConv(B181.Text, vbNarrow)
        If Not Decimal.TryParse(B181.Text, Nothing) Then
            B181.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B181
            End If
        Else
            B181.Text = String.Format("{0:###,###,###,##0}", CDec(B181.Text))
        End If
        ' B534 less B535 gives B536.
        B534.Text = StrConv(B534.Text, vbNarrow)
        If Not Decimal.TryParse(B534.Text, Nothing) Then
            B534.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B534
            End If
        Else
            B534.Text = String.Format("{0:###,###,###,##0}", CDec(B534.Text))
        End If
        ' B535 is subtracted from B534 for B536.
        B535.Text = StrConv(B535.Text, vbNarrow)
        If Not Decimal.TryParse(B535.Text, Nothing) Then
            B535.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B535
            End If
        Else
            B535.Text = String.Format("{0:###,###,###,##0}", CDec(B535.Text))
        End If
        ' B537 less B538 gives B539.
        B537.Text = StrConv(B537.Text, vbNarrow)
        If Not Decimal.TryParse(B537.Text, Nothing) Then
            B537.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B537
            End If
        Else
            B537.Text = String.Format("{0:###,###,###,##0}", CDec(B537.Text))
        End If
        ' B538 is subtracted from B537 for B539.
        B538.Text = StrConv(B538.Text, vbNarrow)
        If Not Decimal.TryParse(B538.Text, Nothing) Then
            B538.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = B538
            End If
        Else
            B538.Text = String.Format("{0:###,###,###,##0}", CDec(B538.Text))
        End If
        ' The YB fields are checked and rewritten like the others, and a failure among them still
        ' makes the method return False, but no total in this method reads them.
        YB7_1.Text = StrConv(YB7_1.Text, vbNarrow)
        If Not Decimal.TryParse(YB7_1.Text, Nothing) Then
            ' A failing YB field can hold the focus only if no earlier field failed, because these
            ' blocks run last.
            YB7_1.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = YB7_1
            End If
        Else
            YB7_1.Text = String.Format("{0:###,###,###,##0}", CDec(YB7_1.Text))
        End If
        ' Same check as YB7_1. YB7_2 enters no total here.
        YB7_2.Text = StrConv(YB7_2.Text, vbNarrow)
        If Not Decimal.TryParse(YB7_2.Text, Nothing) Then
            YB7_2.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = YB7_2
            End If
        Else
            YB7_2.Text = String.Format("{0:###,###,###,##0}", CDec(YB7_2.Text))
        End If
        ' Same check for YB8_1, which also enters no total here.
        YB8_1.Text = StrConv(YB8_1.Text, vbNarrow)
        If Not Decimal.TryParse(YB8_1.Text, Nothing) Then
            YB8_1.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = YB8_1
            End If
        Else
            YB8_1.Text = String.Format("{0:###,###,###,##0}", CDec(YB8_1.Text))
        End If
        ' Same check for YB8_2.
        YB8_2.Text = StrConv(YB8_2.Text, vbNarrow)
        If Not Decimal.TryParse(YB8_2.Text, Nothing) Then
            YB8_2.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = YB8_2
            End If
        Else
            YB8_2.Text = String.Format("{0:###,###,###,##0}", CDec(YB8_2.Text))
        End If
        ' YB9_1 is the last field checked, so it can hold the focus only when every field before
        ' it passed.
        YB9_1.Text = StrConv(YB9_1.Text, vbNarrow)
        If Not Decimal.TryParse(YB9_1.Text, Nothing) Then
            YB9_1.Text = 0
            If (pfCheckError = False) Then
                pfCheckError = True
                pfFirstObject = YB9_1
            End If
        Else
            YB9_1.Text = String.Format("{0:###,###,###,##0}", CDec(YB9_1.Text))
        End If

        '備考関係の文字数を確認して、超えていたらカットする
        備考01.Text = cm.StrCut(備考01.Text, 備考01.MaxLength) '2019xxxx add UB0041（物件画面）備考の桁数が大きいため
        備考02.Text = cm.StrCut(備考02.Text, 備考02.MaxLength)
        備考03.Text = cm.StrCut(備考03.Text, 備考03.MaxLength)

        '{⑧労務費　設計}（21）＝（23）＋（33）
        B74.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B72.Text) + Decimal.Parse(B73.Text))

        '{⑥労務費　直工}（19）＝（176）＋（221）＋（177）＋（480）
        B23.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B174.Text) + Decimal.Parse(B220.Text) + Decimal.Parse(B175.Text) + Decimal.Parse(B479.Text))

        '現場　運賃
        B235.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B231.Text))
        '設計予算
        B190.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B186.Text))
        '出来高
        B481.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B480.Text))

        'B30 材料１
        B30.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B24.Text) + Decimal.Parse(B25.Text) + Decimal.Parse(B205.Text) + Decimal.Parse(B222.Text) + Decimal.Parse(B28.Text) + Decimal.Parse(B328.Text))

        'B241	材料２
        B241.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B236.Text) + Decimal.Parse(B237.Text) + Decimal.Parse(B329.Text))
        'B195	材料3
        B195.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B191.Text) + Decimal.Parse(B192.Text) + Decimal.Parse(B331.Text))
        'B498  有償支給　資材
        B498.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B495.Text) + Decimal.Parse(B496.Text) + Decimal.Parse(B497.Text))

        '｢外注費｣
        B80.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B74.Text) + Decimal.Parse(B75.Text) + Decimal.Parse(B246.Text) + Decimal.Parse(B152.Text) + Decimal.Parse(B154.Text) + Decimal.Parse(B77.Text) + Decimal.Parse(B78.Text) + Decimal.Parse(B79.Text))
        '｢間接工事費｣
        B85.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B80.Text) + Decimal.Parse(B84.Text))
        ' B299 adds B224 and B207. It must stay ahead of the B226 cost total, which parses it.
        B299.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B224.Text) + Decimal.Parse(B207.Text))

        'B330	設計　補助
        B330.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B243.Text))
        'B332	自社　直工
        B332.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B228.Text))
        'B500	現場　タンク
        B500.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B499.Text))

        'B250 重機
        B250.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B248.Text) + Decimal.Parse(B249.Text) + Decimal.Parse(B501.Text))

        'B258	消耗工具費
        B258.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B333.Text) + Decimal.Parse(B334.Text) + Decimal.Parse(B506.Text))
        'B253	雑品
        B253.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B251.Text) + Decimal.Parse(B252.Text))
        'B505	雇用保険
        B505.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B503.Text) + Decimal.Parse(B504.Text))


        ' ○諸経費　（計）

        B316.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B90.Text) + Decimal.Parse(B254.Text) + Decimal.Parse(B255.Text))
        '
        '{④原価計}
        '
        B226.Text = String.Format("{0:#,###,###,###,##0}", (Decimal.Parse(B23.Text) + Decimal.Parse(B30.Text) + Decimal.Parse(B223.Text) +
        Decimal.Parse(B494.Text) + Decimal.Parse(B299.Text) + Decimal.Parse(B215.Text) + Decimal.Parse(B37.Text) +
        Decimal.Parse(B39.Text)))

        '原価計　設計
        B244.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B235.Text) + Decimal.Parse(B241.Text) + Decimal.Parse(B330.Text))
        '原価計　自社
        B229.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B190.Text) + Decimal.Parse(B195.Text) + Decimal.Parse(B332.Text))

        '間接工事費計　作業用
        B487.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B481.Text) + Decimal.Parse(B498.Text) + Decimal.Parse(B500.Text))


        '一般管理費等
        B256.Text = String.Format("{0:#,###,###,###,##0}", (Decimal.Parse(B71.Text) + Decimal.Parse(B85.Text) + Decimal.Parse(B250.Text) + Decimal.Parse(B253.Text) +
                                                            Decimal.Parse(B179.Text) + Decimal.Parse(B502.Text) + Decimal.Parse(B505.Text) + Decimal.Parse(B217.Text) +
                                                            Decimal.Parse(B316.Text) + Decimal.Parse(B91.Text) + Decimal.Parse(B93.Text)))

        ' B258 is recomputed above from B333, B334 and B506, so this line must stay below it or it
        ' would add a stale value.
        B260.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B258.Text) + Decimal.Parse(B259.Text))
        ' Both operands are entry fields checked above, so this sum does not depend on any other
        ' total.
        B257.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B200.Text) + Decimal.Parse(B201.Text))
        '管理費
        B492.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B507.Text) + Decimal.Parse(B491.Text))
        '請負金額
        B40.Text = String.Format("{0:#,###,###,###,##0}", (Decimal.Parse(B226.Text) + Decimal.Parse(B36.Text) + Decimal.Parse(B38.Text)))
        '合計
        B95.Text = String.Format("{0:#,###,###,###,##0}", (Decimal.Parse(B256.Text) + Decimal.Parse(B185.Text) + Decimal.Parse(B94.Text) + Decimal.Parse(B92.Text)))
        '売上(I)
        B41.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B40.Text) - Decimal.Parse(B95.Text))
        '（前月）
        B42.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(B44.Text) + CDbl(cm.Refer("GETUB0", "G0B042", "NENDO='" & NENDO.Text.Replace("'", "''") & "' And TUKI='" & 前月.Text.Replace("'", "''") & "' And TCD=" & Val(TCD.Text) & " And HCD=" & Val(HCD.Text), ""))))

        '当月
        B43.Text = String.Format("{0:###,###,###,##0}", If(NENDO.Text.Substring(0, 4) <> TUKI.Text.Substring(0, 4) And TUKI.Text.Substring(5, 2) = "05", If(0 > Decimal.Parse(B41.Text), 0, Decimal.Parse(B41.Text) + Decimal.Parse(B42.Text)), Decimal.Parse(B41.Text) + Decimal.Parse(B42.Text)))

        ''引渡
        B100.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B96.Text) - Decimal.Parse(B97.Text) - Decimal.Parse(B99.Text))
        ' The second row is worked like B100: B102 less B103 less B105. For example, 900,000 -
        ' 500,000 - 40,000 = 360,000. A negative result is kept and shown with a minus sign.
        B106.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B102.Text) - Decimal.Parse(B103.Text) - Decimal.Parse(B105.Text))
        ' Combined base of both rows. It is the first term of the divisor in the gross-margin
        ' rate.
        B108.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B96.Text) + Decimal.Parse(B102.Text))
        ' Combined numerator of the gross-margin rate.
        B109.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B97.Text) + Decimal.Parse(B103.Text))
        '配布材
        B110.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B98.Text) + Decimal.Parse(B104.Text))
        ' B111 adds the amount taken off each row, B99 and B105, so B112 equals B108 less B109
        ' less B111. For example, 1,900,000 - 750,000 - 140,000 gives 1,010,000.
        B111.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B99.Text) + Decimal.Parse(B105.Text))
        ' B112 adds B100 and B106, so both must be computed earlier in this call.
        B112.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B100.Text) + Decimal.Parse(B106.Text))
        ' B113 is subtracted from B108 in the gross-margin rate, in the same way that B101 and
        ' B107 are subtracted in the first two rates.
        B113.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B101.Text) + Decimal.Parse(B107.Text))
        '当社

        '外注費　
        B118.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B114.Text) - Decimal.Parse(B115.Text) + Decimal.Parse(B116.Text) + Decimal.Parse(B117.Text))
        '材料費　
        B123.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B119.Text) - Decimal.Parse(B120.Text) + Decimal.Parse(B121.Text) + Decimal.Parse(B122.Text))

        '消耗品費　作業用
        B128.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(B124.Text) - Decimal.Parse(B125.Text) + Decimal.Parse(B126.Text) + Decimal.Parse(B127.Text)))
        '修繕費
        B133.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(B129.Text) - Decimal.Parse(B130.Text) + Decimal.Parse(B131.Text) + Decimal.Parse(B132.Text)))

        ' Four-part balance: first field less second, plus third, plus fourth. For example,
        ' 100,000 - 30,000 + 20,000 + 5,000 = 95,000. The next three lines use the same shape.
        B138.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(B134.Text) - Decimal.Parse(B135.Text) + Decimal.Parse(B136.Text) + Decimal.Parse(B137.Text)))
        ' B279 is the only subtracted term here; B278, B280 and B281 are added. For example,
        ' 60,000 - 10,000 + 0 + 0 gives 50,000.
        B282.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(B278.Text) - Decimal.Parse(B279.Text) + Decimal.Parse(B280.Text) + Decimal.Parse(B281.Text)))
        ' Only B160 is subtracted. For example, 30,000 - 45,000 + 5,000 + 0 gives -10,000, shown
        ' as "-10,000".
        B163.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(B159.Text) - Decimal.Parse(B160.Text) + Decimal.Parse(B161.Text) + Decimal.Parse(B162.Text)))
        ' Only B140 is subtracted; B139, B141 and B142 are added.
        B143.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(B139.Text) - Decimal.Parse(B140.Text) + Decimal.Parse(B141.Text) + Decimal.Parse(B142.Text)))
        ' From here the balances have only two parts, first field less second. A negative result
        ' is shown with a leading minus sign.
        B285.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(B283.Text) - Decimal.Parse(B284.Text)))
        ' For example, 50,000 - 80,000 shows B288 as "-30,000".
        B288.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(B286.Text) - Decimal.Parse(B287.Text)))
        ' B182 is B180 less B181, each an entry field checked above.
        B182.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(B180.Text) - Decimal.Parse(B181.Text)))

        ' Same two-part difference for B534 less B535 and B537 less B538.
        B536.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(B534.Text) - Decimal.Parse(B535.Text)))
        ' For example, B537 120,000 and B538 20,000 give B539 100,000.
        B539.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(B537.Text) - Decimal.Parse(B538.Text)))

        '原料代率
        B率1.Text = String.Format("{0:##0.00}", IIf((Val(HCD.Text.Replace(",", "")) = 0 Or Val(HCD.Text.Replace(",", "")) = 888 Or Val(HCD.Text.Replace(",", "")) = 999), 0,
        IIf((Val(B96.Text.Replace(",", "")) - Val(B101.Text.Replace(",", "")) = 0), 0,
            IIf((Val(B97.Text.Replace(",", "")) / (Val(B96.Text.Replace(",", "")) - Val(B101.Text.Replace(",", ""))) * 100).ToString("000000000000.00") > 999.99, 999.99,
             (Val(B97.Text.Replace(",", "")) / (Val(B96.Text.Replace(",", "")) - Val(B101.Text.Replace(",", ""))) * 100)))))

        ' The rate above is B97 divided by (B96 minus B101), times 100. For example, 300,000 /
        ' (1,000,000 - 0) * 100 = 30.00. It is 0 when HCD is 0, 888 or 999, or when the divisor is
        ' zero. Commas are stripped before Val because Val stops at the first comma, so "1,234"
        ' would read as 1. This line then replaces any result whose magnitude is over 999.99 with
        ' "999.99", so a ratio of -1500 is also shown as 999.99.
        B率1.Text = IIf(Math.Abs(Val(B率1.Text)) > 999.99, "999.99", B率1.Text)
        '外注率
        B率2.Text = String.Format("{0:##0.00}", IIf((Val(HCD.Text.Replace(",", "")) = 0 Or Val(HCD.Text.Replace(",", "")) = 888 Or Val(HCD.Text.Replace(",", "")) = 999), 0,
        IIf((Val(B102.Text.Replace(",", "")) - Val(B107.Text.Replace(",", "")) = 0), 0,
            IIf((Val(B103.Text.Replace(",", "")) / (Val(B102.Text.Replace(",", "")) - Val(B107.Text.Replace(",", ""))) * 100).ToString("000000000000.00") > 999.99, 999.99,
             (Val(B103.Text.Replace(",", "")) / (Val(B102.Text.Replace(",", "")) - Val(B107.Text.Replace(",", ""))) * 100)))))
        ' The subcontract rate follows the same rule: B103 / (B102 - B107) * 100. For example,
        ' 450,000 / (900,000 - 0) * 100 = 50.00. It has the same HCD codes, the same zero result
        ' for a zero divisor and the same 999.99 limit, including for negative results.
        B率2.Text = IIf(Math.Abs(Val(B率2.Text)) > 999.99, "999.99", B率2.Text)
        '粗利益率
        B率3.Text = String.Format("{0:##0.00}", IIf((Val(HCD.Text.Replace(",", "")) = 0 Or Val(HCD.Text.Replace(",", "")) = 888 Or Val(HCD.Text.Replace(",", "")) = 999), 0,
        IIf((Val(B108.Text.Replace(",", "")) - Val(B113.Text.Replace(",", "")) = 0), 0,
            IIf((Val(B109.Text.Replace(",", "")) / (Val(B108.Text.Replace(",", "")) - Val(B113.Text.Replace(",", ""))) * 100).ToString("000000000000.00") > 999.99, 999.99,
             (Val(B109.Text.Replace(",", "")) / (Val(B108.Text.Replace(",", "")) - Val(B113.Text.Replace(",", ""))) * 100)))))
        ' The gross-margin rate uses the same rule on the combined rows: B109 / (B108 - B113) *
        ' 100. For example, with B108 at 1,900,000, B113 at 100,000 and B109 at 750,000 the rate
        ' is 41.67. B108, B109 and B113 are sums built above, so they must be refreshed before the
        ' expression runs.
        B率3.Text = IIf(Math.Abs(Val(B率3.Text)) > 999.99, "999.99", B率3.Text)

        ' The message appears once even when several fields failed. The fields and totals above
        ' have already been rewritten in either case, so a False result still leaves the corrected
        ' values and new totals on the screen.
        If pfCheckError Then
            ' The title and text are fixed, so the message never names the failing field; the
            ' focus set next is the only pointer to it.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' pfFirstObject is always set when the flag is True, because both are assigned
            ' together in the checks above.
            pfFirstObject.Focus()
            ' Assigning to the function name sets the return value without leaving the function;
            ' control then reaches End Function.
            Gamen_Check = False
        Else
            ' True means every entry field parsed, the YB fields included; the derived totals and
            ' rates are not checked separately.
            Gamen_Check = True
        End If
    End Function

End Class
