' Validates and recalculates a page of amounts whose text boxes double as the shared working
' state. Gamen_Check first runs every input box through the same convert, check and reformat step,
' in a fixed order. It then builds subtotals, two grand totals and their difference, a figure that
' adds a looked-up prior value, and three percentage ratios. Every later sum parses text that an
' earlier statement has just written into another box, so the order of the statements is the order
' of the dependencies. The check order alone decides which invalid box receives focus when the
' function returns False.
Imports System.Data.SqlClient

Partial Public Class GB0画82
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Cleans every numeric entry on the form, then recomputes all subtotals, totals and ratios
    ''' from the cleaned text. Returns True only when every checked field held a number. The page is
    ''' always rewritten, even on failure: invalid entries become 0 and the totals are recalculated
    ''' with those zeros before the result is returned. NENDO, TUKI, 前月, TCD and HCD are read below
    ''' but not checked here.
    ''' </summary>
    Private Function Gamen_Check() As Boolean

        ' Err_Sw and Err_Obj are always set together, and Err_Obj stays Nothing until Err_Sw turns
        ' True. So the Focus call at the end never runs on Nothing.
        Dim Err_Sw As Boolean = False
        Dim Err_Obj As System.Web.UI.WebControls.TextBox = Nothing

        ' StrConv with VbStrConv.Narrow turns full-width characters into their half-width forms
        ' before the check, so full-width digits are checked and parsed as ordinary digits.
        B174.Text = StrConv(B174.Text, VbStrConv.Narrow)
        ' The parsed value is discarded and only the pass or fail result is used; the Else branch
        ' converts the text again with CDec. With the default number style a leading or trailing
        ' sign, surrounding spaces and group separators are accepted, so "-1,500" and " 20 " pass.
        ' An exponent such as "1e3" or a currency symbol fails and is turned into 0.
        If Decimal.TryParse(B174.Text, Nothing) = False Then
            ' A blank or non-numeric entry fails Decimal.TryParse and is overwritten with 0. This lets
            ' the totals below parse it, but the text the user typed is not kept.
            B174.Text = 0
            ' Only the first invalid field is remembered. Later invalid fields are still set to 0
            ' but do not replace Err_Obj. So the order of these blocks, not the layout of the
            ' page, decides which field receives focus.
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B174
            End If
        Else
            ' Rewrites the entry as a whole number with group separators. The custom format has no
            ' decimal places, so a fraction is rounded: 1234.56 is shown as "1,235", and every sum
            ' below uses the rounded figure. Decimal.TryParse and Decimal.Parse both accept the
            ' separators, so a field already showing "1,235" passes again unchanged on the next
            ' check.
            B174.Text = String.Format("{0:###,###,###,##0}", CDec(B174.Text))
        End If

        ' B71 enters only B256, so a change here moves B95 and lowers B41 by the same amount.
        B71.Text = StrConv(B71.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B71.Text, Nothing) = False Then
            B71.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B71
            End If
        Else
            B71.Text = String.Format("{0:###,###,###,##0}", CDec(B71.Text))
        End If

        ' B220 is the second of the three terms of B23, which feeds B226 and so the B40 side of
        ' B41.
        B220.Text = StrConv(B220.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B220.Text, Nothing) = False Then
            B220.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B220
            End If
        Else
            B220.Text = String.Format("{0:###,###,###,##0}", CDec(B220.Text))
        End If

        ' B231 is not summed anywhere; it is copied unchanged into B235, which is one of the three
        ' terms of B244.
        B231.Text = StrConv(B231.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B231.Text, Nothing) = False Then
            B231.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B231
            End If
        Else
            B231.Text = String.Format("{0:###,###,###,##0}", CDec(B231.Text))
        End If

        ' B72 travels the longest chain: B74, then B80, B85, B256, B95, and finally B41 and B43.
        ' With everything else held, adding 100 here lowers B41 by 100.
        B72.Text = StrConv(B72.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B72.Text, Nothing) = False Then
            B72.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B72
            End If
        Else
            B72.Text = String.Format("{0:###,###,###,##0}", CDec(B72.Text))
        End If

        ' B175 is the third term of B23, next to B174 and B220.
        B175.Text = StrConv(B175.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B175.Text, Nothing) = False Then
            B175.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B175
            End If
        Else
            B175.Text = String.Format("{0:###,###,###,##0}", CDec(B175.Text))
        End If

        ' B186 is copied into B190, which is one term of B229; it reaches neither grand total.
        B186.Text = StrConv(B186.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B186.Text, Nothing) = False Then
            B186.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B186
            End If
        Else
            B186.Text = String.Format("{0:###,###,###,##0}", CDec(B186.Text))
        End If

        ' B73 pairs with B72 in B74, so both enter B80 through that subtotal rather than directly.
        B73.Text = StrConv(B73.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B73.Text, Nothing) = False Then
            B73.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B73
            End If
        Else
            B73.Text = String.Format("{0:###,###,###,##0}", CDec(B73.Text))
        End If

        ' B24 opens the six-term sum B30, which B226 reads; it therefore raises B40 and B41.
        B24.Text = StrConv(B24.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B24.Text, Nothing) = False Then
            B24.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B24
            End If
        Else
            B24.Text = String.Format("{0:###,###,###,##0}", CDec(B24.Text))
        End If

        ' B236 is the first of the three terms of B241, which feeds B244 only.
        B236.Text = StrConv(B236.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B236.Text, Nothing) = False Then
            B236.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B236
            End If
        Else
            B236.Text = String.Format("{0:###,###,###,##0}", CDec(B236.Text))
        End If

        ' B191 is the first of the three terms of B195, which feeds B229 only.
        B191.Text = StrConv(B191.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B191.Text, Nothing) = False Then
            B191.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B191
            End If
        Else
            B191.Text = String.Format("{0:###,###,###,##0}", CDec(B191.Text))
        End If

        ' B75 is added straight into B80, next to the B74 subtotal.
        B75.Text = StrConv(B75.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B75.Text, Nothing) = False Then
            B75.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B75
            End If
        Else
            B75.Text = String.Format("{0:###,###,###,##0}", CDec(B75.Text))
        End If

        ' B25 is the second term of B30.
        B25.Text = StrConv(B25.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B25.Text, Nothing) = False Then
            B25.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B25
            End If
        Else
            B25.Text = String.Format("{0:###,###,###,##0}", CDec(B25.Text))
        End If

        ' B237 joins B236 and B329 in B241.
        B237.Text = StrConv(B237.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B237.Text, Nothing) = False Then
            B237.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B237
            End If
        Else
            B237.Text = String.Format("{0:###,###,###,##0}", CDec(B237.Text))
        End If

        ' B192 joins B191 and B331 in B195.
        B192.Text = StrConv(B192.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B192.Text, Nothing) = False Then
            B192.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B192
            End If
        Else
            B192.Text = String.Format("{0:###,###,###,##0}", CDec(B192.Text))
        End If

        ' B246 is a direct term of B80, so it reaches B95 through B85 and B256.
        B246.Text = StrConv(B246.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B246.Text, Nothing) = False Then
            B246.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B246
            End If
        Else
            B246.Text = String.Format("{0:###,###,###,##0}", CDec(B246.Text))
        End If

        ' B205 is the third term of B30.
        B205.Text = StrConv(B205.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B205.Text, Nothing) = False Then
            B205.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B205
            End If
        Else
            B205.Text = String.Format("{0:###,###,###,##0}", CDec(B205.Text))
        End If

        ' B152 is a direct term of B80.
        B152.Text = StrConv(B152.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B152.Text, Nothing) = False Then
            B152.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B152
            End If
        Else
            B152.Text = String.Format("{0:###,###,###,##0}", CDec(B152.Text))
        End If

        ' B222 is the fourth term of B30.
        B222.Text = StrConv(B222.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B222.Text, Nothing) = False Then
            B222.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B222
            End If
        Else
            B222.Text = String.Format("{0:###,###,###,##0}", CDec(B222.Text))
        End If

        ' B154 is a direct term of B80.
        B154.Text = StrConv(B154.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B154.Text, Nothing) = False Then
            B154.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B154
            End If
        Else
            B154.Text = String.Format("{0:###,###,###,##0}", CDec(B154.Text))
        End If

        ' B28 is the fifth term of B30.
        B28.Text = StrConv(B28.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B28.Text, Nothing) = False Then
            B28.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B28
            End If
        Else
            B28.Text = String.Format("{0:###,###,###,##0}", CDec(B28.Text))
        End If

        ' B77 is a direct term of B80.
        B77.Text = StrConv(B77.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B77.Text, Nothing) = False Then
            B77.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B77
            End If
        Else
            B77.Text = String.Format("{0:###,###,###,##0}", CDec(B77.Text))
        End If

        ' B328 is the sixth and last term of B30.
        B328.Text = StrConv(B328.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B328.Text, Nothing) = False Then
            B328.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B328
            End If
        Else
            B328.Text = String.Format("{0:###,###,###,##0}", CDec(B328.Text))
        End If

        ' B329 is the third term of B241.
        B329.Text = StrConv(B329.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B329.Text, Nothing) = False Then
            B329.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B329
            End If
        Else
            B329.Text = String.Format("{0:###,###,###,##0}", CDec(B329.Text))
        End If

        ' B331 is the third term of B195.
        B331.Text = StrConv(B331.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B331.Text, Nothing) = False Then
            B331.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B331
            End If
        Else
            B331.Text = String.Format("{0:###,###,###,##0}", CDec(B331.Text))
        End If

        ' B78 is a direct term of B80.
        B78.Text = StrConv(B78.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B78.Text, Nothing) = False Then
            B78.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B78
            End If
        Else
            B78.Text = String.Format("{0:###,###,###,##0}", CDec(B78.Text))
        End If

        ' B79 is the last term of B80. B84 is not part of B80; it is added one step later, in B85.
        B79.Text = StrConv(B79.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B79.Text, Nothing) = False Then
            B79.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B79
            End If
        Else
            B79.Text = String.Format("{0:###,###,###,##0}", CDec(B79.Text))
        End If

        ' B223 goes into B226 directly, without an intermediate subtotal.
        B223.Text = StrConv(B223.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B223.Text, Nothing) = False Then
            B223.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B223
            End If
        Else
            B223.Text = String.Format("{0:###,###,###,##0}", CDec(B223.Text))
        End If

        ' B224 and B207 form B299, which is one term of B226.
        B224.Text = StrConv(B224.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B224.Text, Nothing) = False Then
            B224.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B224
            End If
        Else
            B224.Text = String.Format("{0:###,###,###,##0}", CDec(B224.Text))
        End If

        ' B84 is added to B80 to form B85. It is the one term of B85 that does not pass through
        ' B80.
        B84.Text = StrConv(B84.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B84.Text, Nothing) = False Then
            B84.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B84
            End If
        Else
            B84.Text = String.Format("{0:###,###,###,##0}", CDec(B84.Text))
        End If

        ' B207 is the second term of B299.
        B207.Text = StrConv(B207.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B207.Text, Nothing) = False Then
            B207.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B207
            End If
        Else
            B207.Text = String.Format("{0:###,###,###,##0}", CDec(B207.Text))
        End If

        ' B243 is copied into B330 and, from there, reaches only B244.
        B243.Text = StrConv(B243.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B243.Text, Nothing) = False Then
            B243.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B243
            End If
        Else
            B243.Text = String.Format("{0:###,###,###,##0}", CDec(B243.Text))
        End If

        ' B228 is copied into B332 and, from there, reaches only B229.
        B228.Text = StrConv(B228.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B228.Text, Nothing) = False Then
            B228.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B228
            End If
        Else
            B228.Text = String.Format("{0:###,###,###,##0}", CDec(B228.Text))
        End If

        ' B248 and B249 form B250, one term of B256 on the B95 side.
        B248.Text = StrConv(B248.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B248.Text, Nothing) = False Then
            B248.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B248
            End If
        Else
            B248.Text = String.Format("{0:###,###,###,##0}", CDec(B248.Text))
        End If

        ' B333 and B334 form B258, which B260 reads; neither reaches B40 or B95.
        B333.Text = StrConv(B333.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B333.Text, Nothing) = False Then
            B333.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B333
            End If
        Else
            B333.Text = String.Format("{0:###,###,###,##0}", CDec(B333.Text))
        End If

        ' B215 is a direct term of B226.
        B215.Text = StrConv(B215.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B215.Text, Nothing) = False Then
            B215.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B215
            End If
        Else
            B215.Text = String.Format("{0:###,###,###,##0}", CDec(B215.Text))
        End If

        ' B249 is the second term of B250.
        B249.Text = StrConv(B249.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B249.Text, Nothing) = False Then
            B249.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B249
            End If
        Else
            B249.Text = String.Format("{0:###,###,###,##0}", CDec(B249.Text))
        End If

        ' B334 is the second term of B258.
        B334.Text = StrConv(B334.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B334.Text, Nothing) = False Then
            B334.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B334
            End If
        Else
            B334.Text = String.Format("{0:###,###,###,##0}", CDec(B334.Text))
        End If

        ' B37 is a direct term of B226.
        B37.Text = StrConv(B37.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B37.Text, Nothing) = False Then
            B37.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B37
            End If
        Else
            B37.Text = String.Format("{0:###,###,###,##0}", CDec(B37.Text))
        End If

        ' B39 is the last direct term of B226.
        B39.Text = StrConv(B39.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B39.Text, Nothing) = False Then
            B39.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B39
            End If
        Else
            B39.Text = String.Format("{0:###,###,###,##0}", CDec(B39.Text))
        End If

        ' B251 and B252 form B253, one term of B256.
        B251.Text = StrConv(B251.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B251.Text, Nothing) = False Then
            B251.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B251
            End If
        Else
            B251.Text = String.Format("{0:###,###,###,##0}", CDec(B251.Text))
        End If

        ' B252 is the second term of B253.
        B252.Text = StrConv(B252.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B252.Text, Nothing) = False Then
            B252.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B252
            End If
        Else
            B252.Text = String.Format("{0:###,###,###,##0}", CDec(B252.Text))
        End If

        ' B179 is a direct term of B256.
        B179.Text = StrConv(B179.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B179.Text, Nothing) = False Then
            B179.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B179
            End If
        Else
            B179.Text = String.Format("{0:###,###,###,##0}", CDec(B179.Text))
        End If

        ' B200 is the first of the two terms of B257.
        B200.Text = StrConv(B200.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B200.Text, Nothing) = False Then
            B200.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B200
            End If
        Else
            B200.Text = String.Format("{0:###,###,###,##0}", CDec(B200.Text))
        End If

        ' B217 is a direct term of B256.
        B217.Text = StrConv(B217.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B217.Text, Nothing) = False Then
            B217.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B217
            End If
        Else
            B217.Text = String.Format("{0:###,###,###,##0}", CDec(B217.Text))
        End If

        ' B90, B254 and B255 form B316, one term of B256.
        B90.Text = StrConv(B90.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B90.Text, Nothing) = False Then
            B90.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B90
            End If
        Else
            B90.Text = String.Format("{0:###,###,###,##0}", CDec(B90.Text))
        End If

        ' B254 is the second term of B316.
        B254.Text = StrConv(B254.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B254.Text, Nothing) = False Then
            B254.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B254
            End If
        Else
            B254.Text = String.Format("{0:###,###,###,##0}", CDec(B254.Text))
        End If

        ' B255 is the third term of B316.
        B255.Text = StrConv(B255.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B255.Text, Nothing) = False Then
            B255.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B255
            End If
        Else
            B255.Text = String.Format("{0:###,###,###,##0}", CDec(B255.Text))
        End If

        ' B91 is a direct term of B256.
        B91.Text = StrConv(B91.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B91.Text, Nothing) = False Then
            B91.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B91
            End If
        Else
            B91.Text = String.Format("{0:###,###,###,##0}", CDec(B91.Text))
        End If

        ' B93 is the last direct term of B256.
        B93.Text = StrConv(B93.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B93.Text, Nothing) = False Then
            B93.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B93
            End If
        Else
            B93.Text = String.Format("{0:###,###,###,##0}", CDec(B93.Text))
        End If

        ' B259 is added to the B258 subtotal to form B260.
        B259.Text = StrConv(B259.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B259.Text, Nothing) = False Then
            B259.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B259
            End If
        Else
            B259.Text = String.Format("{0:###,###,###,##0}", CDec(B259.Text))
        End If

        ' B201 is the second term of B257.
        B201.Text = StrConv(B201.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B201.Text, Nothing) = False Then
            B201.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B201
            End If
        Else
            B201.Text = String.Format("{0:###,###,###,##0}", CDec(B201.Text))
        End If

        ' B36 is added to B226 at the very end to form B40, so it raises B41 one for one.
        B36.Text = StrConv(B36.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B36.Text, Nothing) = False Then
            B36.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B36
            End If
        Else
            B36.Text = String.Format("{0:###,###,###,##0}", CDec(B36.Text))
        End If

        ' B185 is added to B256 to form B95, so it lowers B41 one for one.
        B185.Text = StrConv(B185.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B185.Text, Nothing) = False Then
            B185.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B185
            End If
        Else
            B185.Text = String.Format("{0:###,###,###,##0}", CDec(B185.Text))
        End If

        ' B38 is the last term of B40.
        B38.Text = StrConv(B38.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B38.Text, Nothing) = False Then
            B38.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B38
            End If
        Else
            B38.Text = String.Format("{0:###,###,###,##0}", CDec(B38.Text))
        End If

        ' B94 is a term of B95.
        B94.Text = StrConv(B94.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B94.Text, Nothing) = False Then
            B94.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B94
            End If
        Else
            B94.Text = String.Format("{0:###,###,###,##0}", CDec(B94.Text))
        End If

        ' B92 is the last term of B95.
        B92.Text = StrConv(B92.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B92.Text, Nothing) = False Then
            B92.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B92
            End If
        Else
            B92.Text = String.Format("{0:###,###,###,##0}", CDec(B92.Text))
        End If

        ' B44 is not part of either grand total. It enters only B42, where the looked-up prior
        ' value is added to it, and through B42 it reaches B43.
        B44.Text = StrConv(B44.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B44.Text, Nothing) = False Then
            B44.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B44
            End If
        Else
            B44.Text = String.Format("{0:###,###,###,##0}", CDec(B44.Text))
        End If

        ' B96 opens the first group. It is the starting figure of B100, is paired with B102 in
        ' B108, and is the base of the B率1 denominator. Example: B96 1,000 with B101 200 leaves
        ' 800 for that denominator.
        B96.Text = StrConv(B96.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B96.Text, Nothing) = False Then
            B96.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B96
            End If
        Else
            B96.Text = String.Format("{0:###,###,###,##0}", CDec(B96.Text))
        End If

        ' B97 is subtracted in B100, is paired with B103 in B109, and is the numerator of B率1.
        B97.Text = StrConv(B97.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B97.Text, Nothing) = False Then
            B97.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B97
            End If
        Else
            B97.Text = String.Format("{0:###,###,###,##0}", CDec(B97.Text))
        End If

        ' B98 appears only in B110, with B104; B100 leaves it out.
        B98.Text = StrConv(B98.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B98.Text, Nothing) = False Then
            B98.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B98
            End If
        Else
            B98.Text = String.Format("{0:###,###,###,##0}", CDec(B98.Text))
        End If

        ' B99 is subtracted in B100 and paired with B105 in B111.
        B99.Text = StrConv(B99.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B99.Text, Nothing) = False Then
            B99.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B99
            End If
        Else
            B99.Text = String.Format("{0:###,###,###,##0}", CDec(B99.Text))
        End If

        ' B101 is left out of B100. It is subtracted from B96 in the B率1 denominator and paired
        ' with B107 in B113.
        B101.Text = StrConv(B101.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B101.Text, Nothing) = False Then
            B101.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B101
            End If
        Else
            B101.Text = String.Format("{0:###,###,###,##0}", CDec(B101.Text))
        End If

        ' B102 opens the second group. It is the starting figure of B106, is paired with B96 in
        ' B108, and is the base of the B率2 denominator.
        B102.Text = StrConv(B102.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B102.Text, Nothing) = False Then
            B102.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B102
            End If
        Else
            B102.Text = String.Format("{0:###,###,###,##0}", CDec(B102.Text))
        End If

        ' B103 is subtracted in B106, is paired with B97 in B109, and is the numerator of B率2.
        B103.Text = StrConv(B103.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B103.Text, Nothing) = False Then
            B103.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B103
            End If
        Else
            B103.Text = String.Format("{0:###,###,###,##0}", CDec(B103.Text))
        End If

        ' B104 appears only in B110, as the partner of B98.
        B104.Text = StrConv(B104.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B104.Text, Nothing) = False Then
            B104.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B104
            End If
        Else
            B104.Text = String.Format("{0:###,###,###,##0}", CDec(B104.Text))
        End If

        ' B105 is subtracted in B106 and paired with B99 in B111.
        B105.Text = StrConv(B105.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B105.Text, Nothing) = False Then
            B105.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B105
            End If
        Else
            B105.Text = String.Format("{0:###,###,###,##0}", CDec(B105.Text))
        End If

        ' B107 is left out of B106. It is subtracted in the B率2 denominator and paired with B101
        ' in B113.
        B107.Text = StrConv(B107.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B107.Text, Nothing) = False Then
            B107.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B107
            End If
        Else
            B107.Text = String.Format("{0:###,###,###,##0}", CDec(B107.Text))
        End If

        ' B114 to B117 build B118, and B114 is the starting figure.
        B114.Text = StrConv(B114.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B114.Text, Nothing) = False Then
            B114.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B114
            End If
        Else
            B114.Text = String.Format("{0:###,###,###,##0}", CDec(B114.Text))
        End If

        ' B115 is the only one of the four terms that B118 subtracts.
        B115.Text = StrConv(B115.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B115.Text, Nothing) = False Then
            B115.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B115
            End If
        Else
            B115.Text = String.Format("{0:###,###,###,##0}", CDec(B115.Text))
        End If

        ' B116 is added in B118.
        B116.Text = StrConv(B116.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B116.Text, Nothing) = False Then
            B116.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B116
            End If
        Else
            B116.Text = String.Format("{0:###,###,###,##0}", CDec(B116.Text))
        End If

        ' B117 is the last added term of B118.
        B117.Text = StrConv(B117.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B117.Text, Nothing) = False Then
            B117.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B117
            End If
        Else
            B117.Text = String.Format("{0:###,###,###,##0}", CDec(B117.Text))
        End If

        ' B119 to B122 build B123 with the same first - second + third + fourth pattern, and B119
        ' is the starting figure.
        B119.Text = StrConv(B119.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B119.Text, Nothing) = False Then
            B119.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B119
            End If
        Else
            B119.Text = String.Format("{0:###,###,###,##0}", CDec(B119.Text))
        End If

        ' B120 is the subtracted term of B123.
        B120.Text = StrConv(B120.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B120.Text, Nothing) = False Then
            B120.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B120
            End If
        Else
            B120.Text = String.Format("{0:###,###,###,##0}", CDec(B120.Text))
        End If

        ' B121 is added in B123.
        B121.Text = StrConv(B121.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B121.Text, Nothing) = False Then
            B121.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B121
            End If
        Else
            B121.Text = String.Format("{0:###,###,###,##0}", CDec(B121.Text))
        End If

        ' B122 is added in B123.
        B122.Text = StrConv(B122.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B122.Text, Nothing) = False Then
            B122.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B122
            End If
        Else
            B122.Text = String.Format("{0:###,###,###,##0}", CDec(B122.Text))
        End If

        ' B124 to B127 build B128, and B124 is the starting figure.
        B124.Text = StrConv(B124.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B124.Text, Nothing) = False Then
            B124.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B124
            End If
        Else
            B124.Text = String.Format("{0:###,###,###,##0}", CDec(B124.Text))
        End If

        ' B125 is the subtracted term of B128.
        B125.Text = StrConv(B125.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B125.Text, Nothing) = False Then
            B125.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B125
            End If
        Else
            B125.Text = String.Format("{0:###,###,###,##0}", CDec(B125.Text))
        End If

        ' B126 is added in B128.
        B126.Text = StrConv(B126.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B126.Text, Nothing) = False Then
            B126.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B126
            End If
        Else
            B126.Text = String.Format("{0:###,###,###,##0}", CDec(B126.Text))
        End If

        ' B127 is added in B128.
        B127.Text = StrConv(B127.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B127.Text, Nothing) = False Then
            B127.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B127
            End If
        Else
            B127.Text = String.Format("{0:###,###,###,##0}", CDec(B127.Text))
        End If

        ' B129 to B132 build B133, and B129 is the starting figure.
        B129.Text = StrConv(B129.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B129.Text, Nothing) = False Then
            B129.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B129
            End If
        Else
            B129.Text = String.Format("{0:###,###,###,##0}", CDec(B129.Text))
        End If

        ' B130 is the subtracted term of B133.
        B130.Text = StrConv(B130.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B130.Text, Nothing) = False Then
            B130.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B130
            End If
        Else
            B130.Text = String.Format("{0:###,###,###,##0}", CDec(B130.Text))
        End If

        ' B131 is added in B133.
        B131.Text = StrConv(B131.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B131.Text, Nothing) = False Then
            B131.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B131
            End If
        Else
            B131.Text = String.Format("{0:###,###,###,##0}", CDec(B131.Text))
        End If

        ' B132 is added in B133.
        B132.Text = StrConv(B132.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B132.Text, Nothing) = False Then
            B132.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B132
            End If
        Else
            B132.Text = String.Format("{0:###,###,###,##0}", CDec(B132.Text))
        End If

        ' B134 to B137 build B138, and B134 is the starting figure.
        B134.Text = StrConv(B134.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B134.Text, Nothing) = False Then
            B134.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B134
            End If
        Else
            B134.Text = String.Format("{0:###,###,###,##0}", CDec(B134.Text))
        End If

        ' B135 is the subtracted term of B138.
        B135.Text = StrConv(B135.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B135.Text, Nothing) = False Then
            B135.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B135
            End If
        Else
            B135.Text = String.Format("{0:###,###,###,##0}", CDec(B135.Text))
        End If

        ' B136 is added in B138.
        B136.Text = StrConv(B136.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B136.Text, Nothing) = False Then
            B136.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B136
            End If
        Else
            B136.Text = String.Format("{0:###,###,###,##0}", CDec(B136.Text))
        End If

        ' B137 is added in B138.
        B137.Text = StrConv(B137.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B137.Text, Nothing) = False Then
            B137.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B137
            End If
        Else
            B137.Text = String.Format("{0:###,###,###,##0}", CDec(B137.Text))
        End If

        ' B278 to B281 build B282, and B278 is the starting figure.
        B278.Text = StrConv(B278.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B278.Text, Nothing) = False Then
            B278.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B278
            End If
        Else
            B278.Text = String.Format("{0:###,###,###,##0}", CDec(B278.Text))
        End If

        ' B279 is the subtracted term of B282.
        B279.Text = StrConv(B279.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B279.Text, Nothing) = False Then
            B279.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B279
            End If
        Else
            B279.Text = String.Format("{0:###,###,###,##0}", CDec(B279.Text))
        End If

        ' B280 is added in B282.
        B280.Text = StrConv(B280.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B280.Text, Nothing) = False Then
            B280.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B280
            End If
        Else
            B280.Text = String.Format("{0:###,###,###,##0}", CDec(B280.Text))
        End If

        ' B281 is added in B282.
        B281.Text = StrConv(B281.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B281.Text, Nothing) = False Then
            B281.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B281
            End If
        Else
            B281.Text = String.Format("{0:###,###,###,##0}", CDec(B281.Text))
        End If

        ' B159 to B162 build B163, and B159 is the starting figure.
        B159.Text = StrConv(B159.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B159.Text, Nothing) = False Then
            B159.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B159
            End If
        Else
            B159.Text = String.Format("{0:###,###,###,##0}", CDec(B159.Text))
        End If

        ' B160 is the subtracted term of B163.
        B160.Text = StrConv(B160.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B160.Text, Nothing) = False Then
            B160.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B160
            End If
        Else
            B160.Text = String.Format("{0:###,###,###,##0}", CDec(B160.Text))
        End If

        ' B161 is added in B163.
        B161.Text = StrConv(B161.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B161.Text, Nothing) = False Then
            B161.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B161
            End If
        Else
            B161.Text = String.Format("{0:###,###,###,##0}", CDec(B161.Text))
        End If

        ' B162 is added in B163.
        B162.Text = StrConv(B162.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B162.Text, Nothing) = False Then
            B162.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B162
            End If
        Else
            B162.Text = String.Format("{0:###,###,###,##0}", CDec(B162.Text))
        End If

        ' B139 to B142 build B143, and B139 is the starting figure.
        B139.Text = StrConv(B139.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B139.Text, Nothing) = False Then
            B139.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B139
            End If
        Else
            B139.Text = String.Format("{0:###,###,###,##0}", CDec(B139.Text))
        End If

        ' B140 is the subtracted term of B143.
        B140.Text = StrConv(B140.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B140.Text, Nothing) = False Then
            B140.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B140
            End If
        Else
            B140.Text = String.Format("{0:###,###,###,##0}", CDec(B140.Text))
        End If

        ' B141 is added in B143.
        B141.Text = StrConv(B141.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B141.Text, Nothing) = False Then
            B141.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B141
            End If
        Else
            B141.Text = String.Format("{0:###,###,###,##0}", CDec(B141.Text))
        End If

        ' B142 is added in B143.
        B142.Text = StrConv(B142.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B142.Text, Nothing) = False Then
            B142.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B142
            End If
        Else
            B142.Text = String.Format("{0:###,###,###,##0}", CDec(B142.Text))
        End If

        ' B283 is the figure that B284 is taken from to give B285.
        B283.Text = StrConv(B283.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B283.Text, Nothing) = False Then
            B283.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B283
            End If
        Else
            B283.Text = String.Format("{0:###,###,###,##0}", CDec(B283.Text))
        End If

        ' B284 is subtracted from B283 in B285.
        B284.Text = StrConv(B284.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B284.Text, Nothing) = False Then
            B284.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B284
            End If
        Else
            B284.Text = String.Format("{0:###,###,###,##0}", CDec(B284.Text))
        End If

        ' B286 is the figure that B287 is taken from to give B288.
        B286.Text = StrConv(B286.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B286.Text, Nothing) = False Then
            B286.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B286
            End If
        Else
            B286.Text = String.Format("{0:###,###,###,##0}", CDec(B286.Text))
        End If

        ' B287 is subtracted from B286 in B288.
        B287.Text = StrConv(B287.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B287.Text, Nothing) = False Then
            B287.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B287
            End If
        Else
            B287.Text = String.Format("{0:###,###,###,##0}", CDec(B287.Text))
        End If

        ' B180 is the figure that B181 is taken from to give B182.
        B180.Text = StrConv(B180.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B180.Text, Nothing) = False Then
            B180.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B180
            End If
        Else
            B180.Text = String.Format("{0:###,###,###,##0}", CDec(B180.Text))
        End If

        ' B181 is subtracted from B180 in B182.
        B181.Text = StrConv(B181.Text, VbStrConv.Narrow)
        If Decimal.TryParse(B181.Text, Nothing) = False Then
            B181.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = B181
            End If
        Else
            B181.Text = String.Format("{0:###,###,###,##0}", CDec(B181.Text))
        End If

        YB7_1.Text = StrConv(YB7_1.Text, VbStrConv.Narrow)
        If Decimal.TryParse(YB7_1.Text, Nothing) = False Then
            YB7_1.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = YB7_1
            End If
        Else
            YB7_1.Text = String.Format("{0:###,###,###,##0}", CDec(YB7_1.Text))
        End If

        YB7_2.Text = StrConv(YB7_2.Text, VbStrConv.Narrow)
        If Decimal.TryParse(YB7_2.Text, Nothing) = False Then
            YB7_2.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = YB7_2
            End If
        Else
            YB7_2.Text = String.Format("{0:###,###,###,##0}", CDec(YB7_2.Text))
        End If

        YB8_1.Text = StrConv(YB8_1.Text, VbStrConv.Narrow)
        If Decimal.TryParse(YB8_1.Text, Nothing) = False Then
            YB8_1.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = YB8_1
            End If
        Else
            YB8_1.Text = String.Format("{0:###,###,###,##0}", CDec(YB8_1.Text))
        End If

        YB8_2.Text = StrConv(YB8_2.Text, VbStrConv.Narrow)
        If Decimal.TryParse(YB8_2.Text, Nothing) = False Then
            YB8_2.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = YB8_2
            End If
        Else
            YB8_2.Text = String.Format("{0:###,###,###,##0}", CDec(YB8_2.Text))
        End If

        YB9_1.Text = StrConv(YB9_1.Text, VbStrConv.Narrow)
        If Decimal.TryParse(YB9_1.Text, Nothing) = False Then
            YB9_1.Text = 0
            If Err_Sw = False Then
                Err_Sw = True
                Err_Obj = YB9_1
            End If
        Else
            YB9_1.Text = String.Format("{0:###,###,###,##0}", CDec(YB9_1.Text))
        End If

        備考01.Text = cm.StrCut(備考01.Text, 備考01.MaxLength)
        備考02.Text = cm.StrCut(備考02.Text, 備考02.MaxLength)
        備考03.Text = cm.StrCut(備考03.Text, 備考03.MaxLength)

        ' From here on, every total is parsed back from text already written on the page. Each
        ' total must therefore come after every field and total it reads. It must also come after
        ' the checks above have put 0 into every invalid field; otherwise Decimal.Parse throws.
        ' Decimal.Parse with its default style accepts the current culture's group separators
        ' written by the format, so "1,234" reads back as 1234.
        B23.Text = String.Format(
            "{0:###,###,###,##0}",
            Decimal.Parse(B174.Text) + Decimal.Parse(B220.Text) + Decimal.Parse(B175.Text))
        ' B235, B190, B330 and B332 each copy a single field in the same format. B235 always
        ' equals B231, B190 equals B186, B330 equals B243 and B332 equals B228.
        B235.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B231.Text))
        B190.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B186.Text))
        ' B74 must be computed before B80, which reads it.
        B74.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B72.Text) + Decimal.Parse(B73.Text))
        ' B30 adds six input fields and feeds B226.
        B30.Text = String.Format(
            "{0:###,###,###,##0}",
            Decimal.Parse(B24.Text) + Decimal.Parse(B25.Text) + Decimal.Parse(B205.Text) + Decimal.Parse(B222.Text) + Decimal.Parse(B28.Text) + Decimal.Parse(B328.Text))
        ' B241 is read only by B244, so it does not reach B40.
        B241.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B236.Text) + Decimal.Parse(B237.Text) + Decimal.Parse(B329.Text))
        ' B195 is read only by B229.
        B195.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B191.Text) + Decimal.Parse(B192.Text) + Decimal.Parse(B331.Text))
        ' B80 sums B74 with B75, B246, B152, B154, B77, B78 and B79. B85 then adds B84 to B80, and
        ' B256 reads B85, so these three must stay in this order.
        B80.Text = String.Format(
            "{0:###,###,###,##0}",
            Decimal.Parse(B74.Text) + Decimal.Parse(B75.Text) + Decimal.Parse(B246.Text) + Decimal.Parse(B152.Text) +
                Decimal.Parse(B154.Text) + Decimal.Parse(B77.Text) + Decimal.Parse(B78.Text) + Decimal.Parse(B79.Text))
        B85.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B80.Text) + Decimal.Parse(B84.Text))
        ' B299 is read only by B226, so it must be set before that statement.
        B299.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B224.Text) + Decimal.Parse(B207.Text))
        B330.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B243.Text))
        B332.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B228.Text))
        ' B250 is one term of B256 and must be set before it.
        B250.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B248.Text) + Decimal.Parse(B249.Text))
        ' B258 is read only by B260 and must come before it.
        B258.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B333.Text) + Decimal.Parse(B334.Text))
        ' B253 is one term of B256 and must be set before it.
        B253.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B251.Text) + Decimal.Parse(B252.Text))
        ' B316 is one term of B256 and must be set before it.
        B316.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B90.Text) + Decimal.Parse(B254.Text) + Decimal.Parse(B255.Text))
        ' B226 reads the subtotals B23, B30 and B299 and must stay after them. The pattern with
        ' one extra leading group prints the same text as the shorter pattern: both print every
        ' integer digit with grouping, so neither limits the size of a total.
        B226.Text = String.Format(
            "{0:#,###,###,###,##0}",
            Decimal.Parse(B23.Text) + Decimal.Parse(B30.Text) + Decimal.Parse(B223.Text) + Decimal.Parse(B299.Text) +
            Decimal.Parse(B215.Text) + Decimal.Parse(B37.Text) + Decimal.Parse(B39.Text))
        ' B244 is built from B235, B241 and B330, and B229 from B190, B195 and B332, so both must
        ' follow those totals. Neither is part of B40 or B95.
        B244.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B235.Text) + Decimal.Parse(B241.Text) + Decimal.Parse(B330.Text))
        B229.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B190.Text) + Decimal.Parse(B195.Text) + Decimal.Parse(B332.Text))
        ' B256 reads B85, B250, B253 and B316, all computed above, so it must follow them.
        B256.Text = String.Format(
            "{0:#,###,###,###,##0}",
            Decimal.Parse(B71.Text) + Decimal.Parse(B85.Text) + Decimal.Parse(B250.Text) + Decimal.Parse(B253.Text) +
            Decimal.Parse(B179.Text) + Decimal.Parse(B217.Text) + Decimal.Parse(B316.Text) + Decimal.Parse(B91.Text) +
            Decimal.Parse(B93.Text))
        ' B260 and B257 are sums of their own fields and are not part of B40 or B95.
        B260.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B258.Text) + Decimal.Parse(B259.Text))
        B257.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B200.Text) + Decimal.Parse(B201.Text))
        ' B40 and B95 are the two grand totals, built on B226 and B256 respectively, so both must
        ' follow those totals.
        B40.Text = String.Format("{0:#,###,###,###,##0}", Decimal.Parse(B226.Text) + Decimal.Parse(B36.Text) + Decimal.Parse(B38.Text))
        ' Example: B256 9,000, B185 300, B94 100 and B92 100 give 9,500. Against a B40 of 8,000,
        ' this yields the -1,500 in B41.
        B95.Text = String.Format("{0:#,###,###,###,##0}", Decimal.Parse(B256.Text) + Decimal.Parse(B185.Text) + Decimal.Parse(B94.Text) + Decimal.Parse(B92.Text))
        ' B41 = B40 - B95 and can be negative: 8,000 - 9,500 shows as "-1,500". B43 treats a
        ' negative B41 differently in one case.
        B41.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B40.Text) - Decimal.Parse(B95.Text))
        ' B42 adds B44 to the value of G0B042 read from GETUB0. The lookup is filtered on NENDO,
        ' on TUKI equal to 前月, and on TCD and HCD. The two text values have their single quotes
        ' doubled before they go into the filter. TCD and HCD pass through Val, so only a number
        ' reaches the filter text. Val stops at the first character it cannot read, so a grouped
        ' value such as "1,200" would be sent as 1. The looked-up value goes through CDbl, so this
        ' sum is done as Double before it is formatted.
        B42.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B44.Text) + CDbl(cm.Refer("GETUB0", "G0B042", "NENDO='" + NENDO.Text.Replace("'", "''") + "' and TUKI='" + 前月.Text.Replace("'", "''") + "' and TCD=" + Val(TCD.Text).ToString() + " and HCD=" + Val(HCD.Text).ToString(), "")))
        ' B43 is normally B41 + B42. There is one exception. When the first four characters of
        ' NENDO differ from those of TUKI, and characters 6 to 7 of TUKI are "05", a negative B41
        ' gives 0. In that case B42 is dropped too, not only B41. For example, in that case B41 =
        ' -500 with B42 = 1,000 gives 0, while B41 = 300 with B42 = 1,000 gives 1,300. Outside
        ' that case, -500 and 1,000 give 500. NENDO must be at least 4 characters long and TUKI at
        ' least 7. And does not short-circuit and IIf evaluates every argument, so all the
        ' Substring calls and both sums run whatever the condition is, and a shorter value throws.
        B43.Text = String.Format("{0:###,###,###,##0}", IIf(NENDO.Text.Substring(0, 4) <> TUKI.Text.Substring(0, 4) And TUKI.Text.Substring(5, 2) = "05", IIf(Decimal.Parse(B41.Text) < 0, 0, Decimal.Parse(B41.Text) + Decimal.Parse(B42.Text)), Decimal.Parse(B41.Text) + Decimal.Parse(B42.Text)))
        ' B100 subtracts B97 and B99 from B96; B98 is not part of it. Example: 1,000 - 300 - 100 =
        ' 600. B106 does the same with B102, B103 and B105.
        B100.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B96.Text) - Decimal.Parse(B97.Text) - Decimal.Parse(B99.Text))
        ' Example: B102 400, B103 50 and B105 0 give 350. B104 plays no part, just as B98 plays
        ' none in B100.
        B106.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B102.Text) - Decimal.Parse(B103.Text) - Decimal.Parse(B105.Text))
        ' B108 to B113 add the two groups field by field: B96 with B102, B97 with B103, and so on.
        ' B108, B109 and B113 are read by B率3 below.
        B108.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B96.Text) + Decimal.Parse(B102.Text))
        ' B109 is the numerator of B率3, so that ratio depends on B97 and B103 being the pair
        ' summed here.
        B109.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B97.Text) + Decimal.Parse(B103.Text))
        B110.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B98.Text) + Decimal.Parse(B104.Text))
        B111.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B99.Text) + Decimal.Parse(B105.Text))
        ' B112 adds the two differences computed just above, so it equals (B96 + B102) - (B97 +
        ' B103) - (B99 + B105). It must therefore come after both B100 and B106.
        B112.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B100.Text) + Decimal.Parse(B106.Text))
        ' B113 is subtracted from B108 to form the B率3 denominator.
        B113.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B101.Text) + Decimal.Parse(B107.Text))
        ' B118 and the blocks after it follow the pattern first - second + third + fourth.
        ' Example: 1,000 - 300 + 50 + 20 = 770.
        B118.Text = String.Format(
            "{0:###,###,###,##0}",
            Decimal.Parse(B114.Text) - Decimal.Parse(B115.Text) + Decimal.Parse(B116.Text) + Decimal.Parse(B117.Text))
        ' Example: 500 - 700 + 0 + 100 = -100, which the format shows as "-100".
        B123.Text = String.Format(
            "{0:###,###,###,##0}",
            Decimal.Parse(B119.Text) - Decimal.Parse(B120.Text) + Decimal.Parse(B121.Text) + Decimal.Parse(B122.Text))
        B128.Text = String.Format(
            "{0:###,###,###,##0}",
            Decimal.Parse(B124.Text) - Decimal.Parse(B125.Text) + Decimal.Parse(B126.Text) + Decimal.Parse(B127.Text))
        B133.Text = String.Format(
            "{0:###,###,###,##0}",
            Decimal.Parse(B129.Text) - Decimal.Parse(B130.Text) + Decimal.Parse(B131.Text) + Decimal.Parse(B132.Text))
        B138.Text = String.Format(
            "{0:###,###,###,##0}",
            Decimal.Parse(B134.Text) - Decimal.Parse(B135.Text) + Decimal.Parse(B136.Text) + Decimal.Parse(B137.Text))
        B282.Text = String.Format(
            "{0:###,###,###,##0}",
            Decimal.Parse(B278.Text) - Decimal.Parse(B279.Text) + Decimal.Parse(B280.Text) + Decimal.Parse(B281.Text))
        B163.Text = String.Format(
            "{0:###,###,###,##0}",
            Decimal.Parse(B159.Text) - Decimal.Parse(B160.Text) + Decimal.Parse(B161.Text) + Decimal.Parse(B162.Text))
        B143.Text = String.Format(
            "{0:###,###,###,##0}",
            Decimal.Parse(B139.Text) - Decimal.Parse(B140.Text) + Decimal.Parse(B141.Text) + Decimal.Parse(B142.Text))
        ' B285, B288 and B182 are plain differences of two fields, for example 500 - 800 = -300.
        B285.Text = String.Format(
            "{0:###,###,###,##0}",
            Decimal.Parse(B283.Text) - Decimal.Parse(B284.Text))
        B288.Text = String.Format(
            "{0:###,###,###,##0}",
            Decimal.Parse(B286.Text) - Decimal.Parse(B287.Text))
        B182.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B180.Text) - Decimal.Parse(B181.Text))
        ' Ratio B率1 = B97 / (B96 - B101) x 100, shown with two decimals. Example: B97 = 150, B96 =
        ' 1,000 and B101 = 200 give 150 / 800 x 100 = 18.75. The ratio is 0 when HCD is 0, 888 or
        ' 999, and 0 when B96 - B101 is 0. Commas are stripped before each Val because Val stops
        ' at the first comma: Val("12,500") is 12, which would skew every ratio once a figure
        ' passes 999. The upper cap compares the value after rounding it to two decimals. So
        ' 999.994 is not capped and shows as 999.99, while 999.996 rounds to 1000.00 and becomes
        ' 999.99.
        B率1.Text = String.Format(
            "{0:##0.00}",
            IIf(Val(HCD.Text.Replace(",", "")) = 0 Or Val(HCD.Text.Replace(",", "")) = 888 Or Val(HCD.Text.Replace(",", "")) = 999,
                0,
                IIf(Val(B96.Text.Replace(",", "")) - Val(B101.Text.Replace(",", "")) = 0,
                    0,
                    IIf(CDbl((Val(B97.Text.Replace(",", "")) / (Val(B96.Text.Replace(",", "")) - Val(B101.Text.Replace(",", ""))) * 100).ToString("000000000000.00")) > 999.99,
                        999.99,
                        Val(B97.Text.Replace(",", "")) / ((Val(B96.Text.Replace(",", "")) - Val(B101.Text.Replace(",", "")))) * 100))))
        ' This second cap works on the formatted text. Any result whose magnitude is above 999.99,
        ' in either direction, is shown as "999.99". The inner IIf above only caps from above.
        B率1.Text = IIf(Math.Abs(Val(B率1.Text)) > 999.99, "999.99", B率1.Text)
        ' Same rules as B率1, applied to the second group: B103 / (B102 - B107) x 100. The result
        ' is 0 for HCD 0, 888 or 999, or for a zero denominator, and it is capped at 999.99 the
        ' same way.
        B率2.Text = String.Format(
            "{0:##0.00}",
            IIf(Val(HCD.Text.Replace(",", "")) = 0 Or Val(HCD.Text.Replace(",", "")) = 888 Or Val(HCD.Text.Replace(",", "")) = 999,
                0,
                IIf(Val(B102.Text.Replace(",", "")) - Val(B107.Text.Replace(",", "")) = 0,
                    0,
                    IIf(CDbl((Val(B103.Text.Replace(",", "")) / (Val(B102.Text.Replace(",", "")) - Val(B107.Text.Replace(",", ""))) * 100).ToString("000000000000.00")) > 999.99,
                        999.99,
                        Val(B103.Text.Replace(",", "")) / ((Val(B102.Text.Replace(",", "")) - Val(B107.Text.Replace(",", "")))) * 100))))
        ' With B103 50, B102 400 and B107 0, the formatted result is "12.50". That is well below
        ' the cap, so this line leaves it unchanged.
        B率2.Text = IIf(Math.Abs(Val(B率2.Text)) > 999.99, "999.99", B率2.Text)
        ' B率3 is the combined ratio. With B108 = B96 + B102, B109 = B97 + B103 and B113 = B101 +
        ' B107, it equals (B97 + B103) / ((B96 + B102) - (B101 + B107)) x 100, so it must run
        ' after those three totals. Example: B97 150, B103 50, B96 1,000, B102 400, B101 200 and
        ' B107 0 give 200 / 1,200 x 100 = 16.67.
        B率3.Text = String.Format(
            "{0:##0.00}",
            IIf(Val(HCD.Text.Replace(",", "")) = 0 Or Val(HCD.Text.Replace(",", "")) = 888 Or Val(HCD.Text.Replace(",", "")) = 999,
                0,
                IIf(Val(B108.Text.Replace(",", "")) - Val(B113.Text.Replace(",", "")) = 0,
                    0,
                    IIf(CDbl((Val(B109.Text.Replace(",", "")) / (Val(B108.Text.Replace(",", "")) - Val(B113.Text.Replace(",", ""))) * 100).ToString("000000000000.00")) > 999.99,
                        999.99,
                        Val(B109.Text.Replace(",", "")) / ((Val(B108.Text.Replace(",", "")) - Val(B113.Text.Replace(",", "")))) * 100))))
        ' The 16.67 example passes through unchanged. A negative denominator can push the result
        ' past the lower bound: B109 2,500 over B108 100 less B113 300 gives -1,250.00, which this
        ' line turns into "999.99".
        B率3.Text = IIf(Math.Abs(Val(B率3.Text)) > 999.99, "999.99", B率3.Text)

        ' One message is shown however many fields failed, and focus goes to the first of them.
        ' Field values and totals have already been rewritten at this point, so returning False
        ' leaves the cleaned figures and recalculated totals on the page.
        If Err_Sw Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            Err_Obj.Focus()
            Return False
        Else
            Return True
        End If

    End Function

End Class
