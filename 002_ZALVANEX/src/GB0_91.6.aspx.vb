' Normalises the page's numeric TextBoxes and then rebuilds every derived amount on the page from
' them. Gamen_Check first runs each input through the same steps, remembering the first control
' that fails. It then computes the subtotals, the surplus B41, the carried amount B42 (partly
' fetched through cm.Refer), the adjusted result B43 and three percentage rates. Each total is
' stored as formatted text and parsed back by the totals after it, so the order of statements
' fixes the results. At the end it either shows one message and focuses the first bad field, or
' returns True.
Partial Public Class GB0画91
    Inherits System.Web.UI.Page

#Region "画面チェック"
    ''' <summary>
    ''' Normalises and checks every numeric input, then recalculates all subtotals, totals, the
    ''' surplus, the carried amount and the three rates. Returns True only when every input was
    ''' numeric. The fields are rewritten in both cases.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        ' objOtherErrorControl is set in the same step that sets blnOtherError to True, so it is
        ' never Nothing while the flag is True.
        Dim blnOtherError As Boolean = False
        Dim objOtherErrorControl As System.Web.UI.WebControls.TextBox = Nothing

        ' StrConv with Narrow turns full-width characters into half-width ones, so "１２３" becomes
        ' "123" and Decimal.TryParse and Decimal.Parse see ASCII digits. The same four steps repeat for
        ' every input field down to YB9_1: convert, check, flag, format.
        B174.Text = StrConv(B174.Text, VbStrConv.Narrow, 0)
        ' Decimal.Parse in the totals below would throw on non-numeric text. An invalid entry is
        ' therefore overwritten with 0 here and only flagged, not left as typed. Every total is
        ' then still computed, with 0 standing in for each invalid value.
        If Not Decimal.TryParse(B174.Text, Nothing) Then
            ' A blank box also fails TryParse, since an empty string is not a number, so an
            ' untouched B174 turns into "0" and raises the message just as letters do. TryParse
            ' reads with the current culture and number style. That style accepts a sign, one
            ' decimal point and group separators, but no exponent, so "1e3" fails too. The integer
            ' 0 becomes the text "0" through implicit conversion. B174 is then the first term of
            ' B21 and reaches the surplus through B23, B226 and B40.
            B174.Text = 0
            ' Only the first invalid field, in the order checked here, is remembered and later
            ' gets focus. Later invalid fields are still set to 0 but are not recorded. Moving
            ' these blocks changes which field receives focus.
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B174
            End If
        Else
            ' Reformatting rounds to a whole number and inserts thousands separators: "1234567"
            ' becomes "1,234,567" and "1234.6" becomes "1,235". Decimal.Parse accepts group
            ' separators, a sign and a decimal point, so an already formatted value passes through
            ' unchanged on the next check. Zero shows as "0" because of the final 0 placeholder.
            B174.Text = String.Format("{0:###,###,###,##0}", CDec(B174.Text))
        End If
        ' B71 is read directly by B256, so it feeds B95 and lowers the surplus B41 by its amount.
        B71.Text = StrConv(B71.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B71.Text, Nothing) Then
            B71.Text = 0
            ' If B174 has already failed, this test is False: B71 is still set to "0", but B174
            ' stays the focus target.
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B71
            End If
        Else
            ' Negative values keep their sign, so "-1234" becomes "-1,234". The StrConv step first
            ' turns a full-width minus into "-".
            B71.Text = String.Format("{0:###,###,###,##0}", CDec(B71.Text))
        End If
        ' B220 is the third term of B21, with B174 and B175. Through B23, B226 and B40 it raises
        ' the surplus B41.
        B220.Text = StrConv(B220.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B220.Text, Nothing) Then
            B220.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B220
            End If
        Else
            B220.Text = String.Format("{0:###,###,###,##0}", CDec(B220.Text))
        End If
        ' B231 is read only through its copy B232, which leads to B235 and B244. It does not reach
        ' the surplus.
        B231.Text = StrConv(B231.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B231.Text, Nothing) Then
            B231.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B231
            End If
        Else
            B231.Text = String.Format("{0:###,###,###,##0}", CDec(B231.Text))
        End If
        ' B72 and B73 are added into B74, one term of B80. Through the chain B80, B85, B256 and
        ' B95, a larger B72 lowers the surplus B41.
        B72.Text = StrConv(B72.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B72.Text, Nothing) Then
            B72.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B72
            End If
        Else
            B72.Text = String.Format("{0:###,###,###,##0}", CDec(B72.Text))
        End If
        ' B175 is added into B21 beside B174 and B220, so it raises B23, B226, B40 and the
        ' surplus.
        B175.Text = StrConv(B175.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B175.Text, Nothing) Then
            B175.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B175
            End If
        Else
            B175.Text = String.Format("{0:###,###,###,##0}", CDec(B175.Text))
        End If
        ' B186 reaches the totals only through its copy B187, then B190 and B229, none of which
        ' feed the surplus.
        B186.Text = StrConv(B186.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B186.Text, Nothing) Then
            B186.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B186
            End If
        Else
            B186.Text = String.Format("{0:###,###,###,##0}", CDec(B186.Text))
        End If
        ' B73 is the second half of B74 and, like B72, ends up on the B95 side of the surplus.
        B73.Text = StrConv(B73.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B73.Text, Nothing) Then
            B73.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B73
            End If
        Else
            B73.Text = String.Format("{0:###,###,###,##0}", CDec(B73.Text))
        End If
        ' B176 opens the second group: B22 = B176 + B177 + B221, which B23 adds to B21.
        B176.Text = StrConv(B176.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B176.Text, Nothing) Then
            B176.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B176
            End If
        Else
            B176.Text = String.Format("{0:###,###,###,##0}", CDec(B176.Text))
        End If
        ' B75 is added to B80 directly, without an intermediate subtotal, so it lowers the surplus
        ' through B85, B256 and B95.
        B75.Text = StrConv(B75.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B75.Text, Nothing) Then
            B75.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B75
            End If
        Else
            B75.Text = String.Format("{0:###,###,###,##0}", CDec(B75.Text))
        End If
        ' B221 is the third term of B22 and therefore raises B40 and the surplus.
        B221.Text = StrConv(B221.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B221.Text, Nothing) Then
            B221.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B221
            End If
        Else
            B221.Text = String.Format("{0:###,###,###,##0}", CDec(B221.Text))
        End If
        ' B233 follows B231's path: its copy B234 goes into B235 and then B244.
        B233.Text = StrConv(B233.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B233.Text, Nothing) Then
            B233.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B233
            End If
        Else
            B233.Text = String.Format("{0:###,###,###,##0}", CDec(B233.Text))
        End If
        ' B246 is checked here but added much later, as the last term of B80.
        B246.Text = StrConv(B246.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B246.Text, Nothing) Then
            B246.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B246
            End If
        Else
            B246.Text = String.Format("{0:###,###,###,##0}", CDec(B246.Text))
        End If
        ' B177 completes B22 with B176 and B221.
        B177.Text = StrConv(B177.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B177.Text, Nothing) Then
            B177.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B177
            End If
        Else
            B177.Text = String.Format("{0:###,###,###,##0}", CDec(B177.Text))
        End If
        ' B188 goes through its copy B189 into B190 and on into B229.
        B188.Text = StrConv(B188.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B188.Text, Nothing) Then
            B188.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B188
            End If
        Else
            B188.Text = String.Format("{0:###,###,###,##0}", CDec(B188.Text))
        End If
        ' B152, and B154 below, are both direct terms of B80.
        B152.Text = StrConv(B152.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B152.Text, Nothing) Then
            B152.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B152
            End If
        Else
            B152.Text = String.Format("{0:###,###,###,##0}", CDec(B152.Text))
        End If
        ' A bad B154 adds 0 to B80, so the totals are still computed but come out lower than with
        ' a real value.
        B154.Text = StrConv(B154.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B154.Text, Nothing) Then
            B154.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B154
            End If
        Else
            B154.Text = String.Format("{0:###,###,###,##0}", CDec(B154.Text))
        End If
        ' B77 is another direct term of B80, on the B95 side.
        B77.Text = StrConv(B77.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B77.Text, Nothing) Then
            B77.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B77
            End If
        Else
            B77.Text = String.Format("{0:###,###,###,##0}", CDec(B77.Text))
        End If
        ' B30 is added straight into B226, bypassing the B21 to B23 chain, and raises B40 and the
        ' surplus.
        B30.Text = StrConv(B30.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B30.Text, Nothing) Then
            B30.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B30
            End If
        Else
            B30.Text = String.Format("{0:###,###,###,##0}", CDec(B30.Text))
        End If
        ' B78 is one of the direct terms of B80.
        B78.Text = StrConv(B78.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B78.Text, Nothing) Then
            B78.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B78
            End If
        Else
            B78.Text = String.Format("{0:###,###,###,##0}", CDec(B78.Text))
        End If
        ' B293 is added into B299 next to the subtotal B297, and B299 in turn feeds B226.
        B293.Text = StrConv(B293.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B293.Text, Nothing) Then
            B293.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B293
            End If
        Else
            B293.Text = String.Format("{0:###,###,###,##0}", CDec(B293.Text))
        End If
        ' B79 is the last direct input of B80 before B246.
        B79.Text = StrConv(B79.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B79.Text, Nothing) Then
            B79.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B79
            End If
        Else
            B79.Text = String.Format("{0:###,###,###,##0}", CDec(B79.Text))
        End If
        ' B294, B295 and B296 below, together with B473, make up B297, which is nested inside
        ' B299.
        B294.Text = StrConv(B294.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B294.Text, Nothing) Then
            B294.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B294
            End If
        Else
            B294.Text = String.Format("{0:###,###,###,##0}", CDec(B294.Text))
        End If
        ' B295 is the second term of B297.
        B295.Text = StrConv(B295.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B295.Text, Nothing) Then
            B295.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B295
            End If
        Else
            B295.Text = String.Format("{0:###,###,###,##0}", CDec(B295.Text))
        End If
        ' B305 and B306 form B81, which is nested in B83 and then B85, so both sit on the B95
        ' side.
        B305.Text = StrConv(B305.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B305.Text, Nothing) Then
            B305.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B305
            End If
        Else
            B305.Text = String.Format("{0:###,###,###,##0}", CDec(B305.Text))
        End If
        ' B296 is the third term of B297.
        B296.Text = StrConv(B296.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B296.Text, Nothing) Then
            B296.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B296
            End If
        Else
            B296.Text = String.Format("{0:###,###,###,##0}", CDec(B296.Text))
        End If
        ' B306 is the second half of B81.
        B306.Text = StrConv(B306.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B306.Text, Nothing) Then
            B306.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B306
            End If
        Else
            B306.Text = String.Format("{0:###,###,###,##0}", CDec(B306.Text))
        End If
        ' B473 is the fourth term of B297 and raises B299, B226 and B40 in turn.
        B473.Text = StrConv(B473.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B473.Text, Nothing) Then
            B473.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B473
            End If
        Else
            B473.Text = String.Format("{0:###,###,###,##0}", CDec(B473.Text))
        End If
        ' B474 is one of the seven terms of B300, which is a direct part of B226.
        B474.Text = StrConv(B474.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B474.Text, Nothing) Then
            B474.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B474
            End If
        Else
            B474.Text = String.Format("{0:###,###,###,##0}", CDec(B474.Text))
        End If
        ' B475 completes B303 = B301 + B302 + B475, which only B244 reads.
        B475.Text = StrConv(B475.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B475.Text, Nothing) Then
            B475.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B475
            End If
        Else
            B475.Text = String.Format("{0:###,###,###,##0}", CDec(B475.Text))
        End If
        ' B82 is added into B83 beside B81, B156 and B247.
        B82.Text = StrConv(B82.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B82.Text, Nothing) Then
            B82.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B82
            End If
        Else
            B82.Text = String.Format("{0:###,###,###,##0}", CDec(B82.Text))
        End If
        ' B298 is a direct term of B299.
        B298.Text = StrConv(B298.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B298.Text, Nothing) Then
            B298.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B298
            End If
        Else
            B298.Text = String.Format("{0:###,###,###,##0}", CDec(B298.Text))
        End If
        ' B247 is the last term of B83.
        B247.Text = StrConv(B247.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B247.Text, Nothing) Then
            B247.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B247
            End If
        Else
            B247.Text = String.Format("{0:###,###,###,##0}", CDec(B247.Text))
        End If
        ' B207 is the last term of B299.
        B207.Text = StrConv(B207.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B207.Text, Nothing) Then
            B207.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B207
            End If
        Else
            B207.Text = String.Format("{0:###,###,###,##0}", CDec(B207.Text))
        End If
        ' B156 is a direct term of B83, so it reaches the surplus through B85, B256 and B95.
        B156.Text = StrConv(B156.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B156.Text, Nothing) Then
            B156.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B156
            End If
        Else
            B156.Text = String.Format("{0:###,###,###,##0}", CDec(B156.Text))
        End If
        ' B33 is added straight into B226, like B30.
        B33.Text = StrConv(B33.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B33.Text, Nothing) Then
            B33.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B33
            End If
        Else
            B33.Text = String.Format("{0:###,###,###,##0}", CDec(B33.Text))
        End If
        ' B84 is added into B85 without an intermediate subtotal.
        B84.Text = StrConv(B84.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B84.Text, Nothing) Then
            B84.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B84
            End If
        Else
            B84.Text = String.Format("{0:###,###,###,##0}", CDec(B84.Text))
        End If
        ' B208, and B209 below, both belong to B300.
        B208.Text = StrConv(B208.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B208.Text, Nothing) Then
            B208.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B208
            End If
        Else
            B208.Text = String.Format("{0:###,###,###,##0}", CDec(B208.Text))
        End If
        ' B301 and B302 go into B303 and from there into B244, outside the surplus chain.
        B301.Text = StrConv(B301.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B301.Text, Nothing) Then
            B301.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B301
            End If
        Else
            B301.Text = String.Format("{0:###,###,###,##0}", CDec(B301.Text))
        End If
        ' B210 and B211 form B304, which B229 adds to B190.
        B210.Text = StrConv(B210.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B210.Text, Nothing) Then
            B210.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B210
            End If
        Else
            B210.Text = String.Format("{0:###,###,###,##0}", CDec(B210.Text))
        End If
        ' B209 is the second term of B300.
        B209.Text = StrConv(B209.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B209.Text, Nothing) Then
            B209.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B209
            End If
        Else
            B209.Text = String.Format("{0:###,###,###,##0}", CDec(B209.Text))
        End If
        ' B302 is the second term of B303.
        B302.Text = StrConv(B302.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B302.Text, Nothing) Then
            B302.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B302
            End If
        Else
            B302.Text = String.Format("{0:###,###,###,##0}", CDec(B302.Text))
        End If
        ' B211 is the second term of B304.
        B211.Text = StrConv(B211.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B211.Text, Nothing) Then
            B211.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B211
            End If
        Else
            B211.Text = String.Format("{0:###,###,###,##0}", CDec(B211.Text))
        End If
        ' B307 and B308 form B309, one part of B314, which B256 reads.
        B307.Text = StrConv(B307.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B307.Text, Nothing) Then
            B307.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B307
            End If
        Else
            B307.Text = String.Format("{0:###,###,###,##0}", CDec(B307.Text))
        End If
        ' YB4_2, like YB5_2 and YB6_2 below, is a term of B300 and so raises B226 and B40.
        YB4_2.Text = StrConv(YB4_2.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(YB4_2.Text, Nothing) Then
            YB4_2.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = YB4_2
            End If
        Else
            YB4_2.Text = String.Format("{0:###,###,###,##0}", CDec(YB4_2.Text))
        End If
        ' B308 is the second term of B309.
        B308.Text = StrConv(B308.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B308.Text, Nothing) Then
            B308.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B308
            End If
        Else
            B308.Text = String.Format("{0:###,###,###,##0}", CDec(B308.Text))
        End If
        ' YB5_2 is another term of B300.
        YB5_2.Text = StrConv(YB5_2.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(YB5_2.Text, Nothing) Then
            YB5_2.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = YB5_2
            End If
        Else
            YB5_2.Text = String.Format("{0:###,###,###,##0}", CDec(YB5_2.Text))
        End If
        ' YB6_2 is also a term of B300.
        YB6_2.Text = StrConv(YB6_2.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(YB6_2.Text, Nothing) Then
            YB6_2.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = YB6_2
            End If
        Else
            YB6_2.Text = String.Format("{0:###,###,###,##0}", CDec(YB6_2.Text))
        End If
        ' B310 and B311 form B312, which is added into B314.
        B310.Text = StrConv(B310.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B310.Text, Nothing) Then
            B310.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B310
            End If
        Else
            B310.Text = String.Format("{0:###,###,###,##0}", CDec(B310.Text))
        End If
        ' B318 and B319 form B320, whose copy B321 goes into B260.
        B318.Text = StrConv(B318.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B318.Text, Nothing) Then
            B318.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B318
            End If
        Else
            B318.Text = String.Format("{0:###,###,###,##0}", CDec(B318.Text))
        End If
        ' B35 is the last term of B300.
        B35.Text = StrConv(B35.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B35.Text, Nothing) Then
            B35.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B35
            End If
        Else
            B35.Text = String.Format("{0:###,###,###,##0}", CDec(B35.Text))
        End If
        ' B311 is the second term of B312.
        B311.Text = StrConv(B311.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B311.Text, Nothing) Then
            B311.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B311
            End If
        Else
            B311.Text = String.Format("{0:###,###,###,##0}", CDec(B311.Text))
        End If
        ' B319 is the second term of B320.
        B319.Text = StrConv(B319.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B319.Text, Nothing) Then
            B319.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B319
            End If
        Else
            B319.Text = String.Format("{0:###,###,###,##0}", CDec(B319.Text))
        End If
        ' B37 is added straight into B226.
        B37.Text = StrConv(B37.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B37.Text, Nothing) Then
            B37.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B37
            End If
        Else
            B37.Text = String.Format("{0:###,###,###,##0}", CDec(B37.Text))
        End If
        ' B313 is the direct input of B314, beside the subtotals B309 and B312.
        B313.Text = StrConv(B313.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B313.Text, Nothing) Then
            B313.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B313
            End If
        Else
            B313.Text = String.Format("{0:###,###,###,##0}", CDec(B313.Text))
        End If
        ' B322 reaches the totals only through its copy B323 and then B257.
        B322.Text = StrConv(B322.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B322.Text, Nothing) Then
            B322.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B322
            End If
        Else
            B322.Text = String.Format("{0:###,###,###,##0}", CDec(B322.Text))
        End If
        ' B39 is the last direct input of B226.
        B39.Text = StrConv(B39.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B39.Text, Nothing) Then
            B39.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B39
            End If
        Else
            B39.Text = String.Format("{0:###,###,###,##0}", CDec(B39.Text))
        End If
        ' B315 is added straight into B256, so it lowers the surplus through B95.
        B315.Text = StrConv(B315.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B315.Text, Nothing) Then
            B315.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B315
            End If
        Else
            B315.Text = String.Format("{0:###,###,###,##0}", CDec(B315.Text))
        End If
        ' B90, B254 and B255 form B316, which B256 reads.
        B90.Text = StrConv(B90.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B90.Text, Nothing) Then
            B90.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B90
            End If
        Else
            B90.Text = String.Format("{0:###,###,###,##0}", CDec(B90.Text))
        End If
        ' B254 is the second term of B316.
        B254.Text = StrConv(B254.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B254.Text, Nothing) Then
            B254.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B254
            End If
        Else
            B254.Text = String.Format("{0:###,###,###,##0}", CDec(B254.Text))
        End If
        ' B255 is the third term of B316.
        B255.Text = StrConv(B255.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B255.Text, Nothing) Then
            B255.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B255
            End If
        Else
            B255.Text = String.Format("{0:###,###,###,##0}", CDec(B255.Text))
        End If
        ' B317 is a direct term of B256.
        B317.Text = StrConv(B317.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B317.Text, Nothing) Then
            B317.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B317
            End If
        Else
            B317.Text = String.Format("{0:###,###,###,##0}", CDec(B317.Text))
        End If
        ' B91, and B93 below, are both direct terms of B256.
        B91.Text = StrConv(B91.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B91.Text, Nothing) Then
            B91.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B91
            End If
        Else
            B91.Text = String.Format("{0:###,###,###,##0}", CDec(B91.Text))
        End If
        ' B93 is the last term of B256.
        B93.Text = StrConv(B93.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B93.Text, Nothing) Then
            B93.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B93
            End If
        Else
            B93.Text = String.Format("{0:###,###,###,##0}", CDec(B93.Text))
        End If
        ' B259 is added to B321 to give B260.
        B259.Text = StrConv(B259.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B259.Text, Nothing) Then
            B259.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B259
            End If
        Else
            B259.Text = String.Format("{0:###,###,###,##0}", CDec(B259.Text))
        End If
        ' B201 is added to B323 to give B257.
        B201.Text = StrConv(B201.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B201.Text, Nothing) Then
            B201.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B201
            End If
        Else
            B201.Text = String.Format("{0:###,###,###,##0}", CDec(B201.Text))
        End If
        ' B36 and B38 are added into B40 itself, outside B226.
        B36.Text = StrConv(B36.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B36.Text, Nothing) Then
            B36.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B36
            End If
        Else
            B36.Text = String.Format("{0:###,###,###,##0}", CDec(B36.Text))
        End If
        ' B185 is added into B95 itself, outside B256, and lowers the surplus by its full amount.
        B185.Text = StrConv(B185.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B185.Text, Nothing) Then
            B185.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B185
            End If
        Else
            B185.Text = String.Format("{0:###,###,###,##0}", CDec(B185.Text))
        End If
        ' B38 is the second input added directly into B40.
        B38.Text = StrConv(B38.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B38.Text, Nothing) Then
            B38.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B38
            End If
        Else
            B38.Text = String.Format("{0:###,###,###,##0}", CDec(B38.Text))
        End If
        ' B94 is a direct term of B95.
        B94.Text = StrConv(B94.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B94.Text, Nothing) Then
            B94.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B94
            End If
        Else
            B94.Text = String.Format("{0:###,###,###,##0}", CDec(B94.Text))
        End If
        ' B92 is the last term of B95.
        B92.Text = StrConv(B92.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B92.Text, Nothing) Then
            B92.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B92
            End If
        Else
            B92.Text = String.Format("{0:###,###,###,##0}", CDec(B92.Text))
        End If
        ' B325 is checked and reformatted like the rest, so a bad entry here also fails the whole
        ' check.
        B325.Text = StrConv(B325.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B325.Text, Nothing) Then
            B325.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B325
            End If
        Else
            B325.Text = String.Format("{0:###,###,###,##0}", CDec(B325.Text))
        End If
        ' B44 is added to the value from cm.Refer to give B42, and so it reaches B43 as well.
        B44.Text = StrConv(B44.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B44.Text, Nothing) Then
            B44.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B44
            End If
        Else
            B44.Text = String.Format("{0:###,###,###,##0}", CDec(B44.Text))
        End If
        ' B96 to B101 form the first column. B96 is used in B100, B108 and the denominator of rate
        ' 1.
        B96.Text = StrConv(B96.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B96.Text, Nothing) Then
            B96.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B96
            End If
        Else
            B96.Text = String.Format("{0:###,###,###,##0}", CDec(B96.Text))
        End If
        ' B97 is subtracted in B100, added into B109, and is the numerator of rate 1.
        B97.Text = StrConv(B97.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B97.Text, Nothing) Then
            B97.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B97
            End If
        Else
            B97.Text = String.Format("{0:###,###,###,##0}", CDec(B97.Text))
        End If
        ' B98 appears only in B110, paired with B104.
        B98.Text = StrConv(B98.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B98.Text, Nothing) Then
            B98.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B98
            End If
        Else
            B98.Text = String.Format("{0:###,###,###,##0}", CDec(B98.Text))
        End If
        ' B99 is subtracted in B100 and added into B111.
        B99.Text = StrConv(B99.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B99.Text, Nothing) Then
            B99.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B99
            End If
        Else
            B99.Text = String.Format("{0:###,###,###,##0}", CDec(B99.Text))
        End If
        ' B101 is subtracted from B96 in the denominator of rate 1 and is added into B113.
        B101.Text = StrConv(B101.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B101.Text, Nothing) Then
            B101.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B101
            End If
        Else
            B101.Text = String.Format("{0:###,###,###,##0}", CDec(B101.Text))
        End If
        ' B102 to B107 form the second column and mirror B96 to B101. B102 goes into B106, B108
        ' and rate 2.
        B102.Text = StrConv(B102.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B102.Text, Nothing) Then
            B102.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B102
            End If
        Else
            B102.Text = String.Format("{0:###,###,###,##0}", CDec(B102.Text))
        End If
        ' B103 is subtracted in B106, added into B109, and is the numerator of rate 2.
        B103.Text = StrConv(B103.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B103.Text, Nothing) Then
            B103.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B103
            End If
        Else
            B103.Text = String.Format("{0:###,###,###,##0}", CDec(B103.Text))
        End If
        ' B104 appears only in B110.
        B104.Text = StrConv(B104.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B104.Text, Nothing) Then
            B104.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B104
            End If
        Else
            B104.Text = String.Format("{0:###,###,###,##0}", CDec(B104.Text))
        End If
        ' B105 is subtracted in B106 and added into B111.
        B105.Text = StrConv(B105.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B105.Text, Nothing) Then
            B105.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B105
            End If
        Else
            B105.Text = String.Format("{0:###,###,###,##0}", CDec(B105.Text))
        End If
        ' B107 reduces the denominator of rate 2 and is added into B113.
        B107.Text = StrConv(B107.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B107.Text, Nothing) Then
            B107.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B107
            End If
        Else
            B107.Text = String.Format("{0:###,###,###,##0}", CDec(B107.Text))
        End If
        ' B114 to B117 make up the row total B118, and B114 is its starting value.
        B114.Text = StrConv(B114.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B114.Text, Nothing) Then
            B114.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B114
            End If
        Else
            B114.Text = String.Format("{0:###,###,###,##0}", CDec(B114.Text))
        End If
        ' B115 is the one term subtracted in B118.
        B115.Text = StrConv(B115.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B115.Text, Nothing) Then
            B115.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B115
            End If
        Else
            B115.Text = String.Format("{0:###,###,###,##0}", CDec(B115.Text))
        End If
        ' B116 is added into B118.
        B116.Text = StrConv(B116.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B116.Text, Nothing) Then
            B116.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B116
            End If
        Else
            B116.Text = String.Format("{0:###,###,###,##0}", CDec(B116.Text))
        End If
        ' B117 is the last term added into B118.
        B117.Text = StrConv(B117.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B117.Text, Nothing) Then
            B117.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B117
            End If
        Else
            B117.Text = String.Format("{0:###,###,###,##0}", CDec(B117.Text))
        End If
        ' B119 to B122 make up B123, with B120 subtracted.
        B119.Text = StrConv(B119.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B119.Text, Nothing) Then
            B119.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B119
            End If
        Else
            B119.Text = String.Format("{0:###,###,###,##0}", CDec(B119.Text))
        End If
        ' B120 is subtracted in B123: B119 = 1,000, B120 = 1,000, B121 = 40 and B122 = 10 give
        ' B123 = 50.
        B120.Text = StrConv(B120.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B120.Text, Nothing) Then
            B120.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B120
            End If
        Else
            B120.Text = String.Format("{0:###,###,###,##0}", CDec(B120.Text))
        End If
        ' B121 is added into B123.
        B121.Text = StrConv(B121.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B121.Text, Nothing) Then
            B121.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B121
            End If
        Else
            B121.Text = String.Format("{0:###,###,###,##0}", CDec(B121.Text))
        End If
        ' B122 is added into B123.
        B122.Text = StrConv(B122.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B122.Text, Nothing) Then
            B122.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B122
            End If
        Else
            B122.Text = String.Format("{0:###,###,###,##0}", CDec(B122.Text))
        End If
        ' B124 to B127 make up B128 in the same way.
        B124.Text = StrConv(B124.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B124.Text, Nothing) Then
            B124.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B124
            End If
        Else
            B124.Text = String.Format("{0:###,###,###,##0}", CDec(B124.Text))
        End If
        ' B125 is the subtracted term of B128.
        B125.Text = StrConv(B125.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B125.Text, Nothing) Then
            B125.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B125
            End If
        Else
            B125.Text = String.Format("{0:###,###,###,##0}", CDec(B125.Text))
        End If
        ' B126 is added into B128.
        B126.Text = StrConv(B126.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B126.Text, Nothing) Then
            B126.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B126
            End If
        Else
            B126.Text = String.Format("{0:###,###,###,##0}", CDec(B126.Text))
        End If
        ' B127 is added into B128.
        B127.Text = StrConv(B127.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B127.Text, Nothing) Then
            B127.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B127
            End If
        Else
            B127.Text = String.Format("{0:###,###,###,##0}", CDec(B127.Text))
        End If
        ' B129 to B132 make up B133.
        B129.Text = StrConv(B129.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B129.Text, Nothing) Then
            B129.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B129
            End If
        Else
            B129.Text = String.Format("{0:###,###,###,##0}", CDec(B129.Text))
        End If
        ' B130 is the subtracted term of B133.
        B130.Text = StrConv(B130.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B130.Text, Nothing) Then
            B130.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B130
            End If
        Else
            B130.Text = String.Format("{0:###,###,###,##0}", CDec(B130.Text))
        End If
        ' B131 is added into B133.
        B131.Text = StrConv(B131.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B131.Text, Nothing) Then
            B131.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B131
            End If
        Else
            B131.Text = String.Format("{0:###,###,###,##0}", CDec(B131.Text))
        End If
        ' B132 is added into B133.
        B132.Text = StrConv(B132.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B132.Text, Nothing) Then
            B132.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B132
            End If
        Else
            B132.Text = String.Format("{0:###,###,###,##0}", CDec(B132.Text))
        End If
        ' B134 to B137 make up B138.
        B134.Text = StrConv(B134.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B134.Text, Nothing) Then
            B134.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B134
            End If
        Else
            B134.Text = String.Format("{0:###,###,###,##0}", CDec(B134.Text))
        End If
        ' B135 is the subtracted term of B138.
        B135.Text = StrConv(B135.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B135.Text, Nothing) Then
            B135.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B135
            End If
        Else
            B135.Text = String.Format("{0:###,###,###,##0}", CDec(B135.Text))
        End If
        ' B136 is added into B138.
        B136.Text = StrConv(B136.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B136.Text, Nothing) Then
            B136.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B136
            End If
        Else
            B136.Text = String.Format("{0:###,###,###,##0}", CDec(B136.Text))
        End If
        ' B137 is added into B138.
        B137.Text = StrConv(B137.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B137.Text, Nothing) Then
            B137.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B137
            End If
        Else
            B137.Text = String.Format("{0:###,###,###,##0}", CDec(B137.Text))
        End If
        ' B278 to B281 make up B282.
        B278.Text = StrConv(B278.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B278.Text, Nothing) Then
            B278.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B278
            End If
        Else
            B278.Text = String.Format("{0:###,###,###,##0}", CDec(B278.Text))
        End If
        ' B279 is the subtracted term of B282.
        B279.Text = StrConv(B279.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B279.Text, Nothing) Then
            B279.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B279
            End If
        Else
            B279.Text = String.Format("{0:###,###,###,##0}", CDec(B279.Text))
        End If
        ' B280 is added into B282.
        B280.Text = StrConv(B280.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B280.Text, Nothing) Then
            B280.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B280
            End If
        Else
            B280.Text = String.Format("{0:###,###,###,##0}", CDec(B280.Text))
        End If
        ' B281 is added into B282.
        B281.Text = StrConv(B281.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B281.Text, Nothing) Then
            B281.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B281
            End If
        Else
            B281.Text = String.Format("{0:###,###,###,##0}", CDec(B281.Text))
        End If
        ' B159 to B162 make up B163.
        B159.Text = StrConv(B159.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B159.Text, Nothing) Then
            B159.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B159
            End If
        Else
            B159.Text = String.Format("{0:###,###,###,##0}", CDec(B159.Text))
        End If
        ' B160 is the subtracted term of B163.
        B160.Text = StrConv(B160.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B160.Text, Nothing) Then
            B160.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B160
            End If
        Else
            B160.Text = String.Format("{0:###,###,###,##0}", CDec(B160.Text))
        End If
        ' B161 is added into B163.
        B161.Text = StrConv(B161.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B161.Text, Nothing) Then
            B161.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B161
            End If
        Else
            B161.Text = String.Format("{0:###,###,###,##0}", CDec(B161.Text))
        End If
        ' B162 is added into B163.
        B162.Text = StrConv(B162.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B162.Text, Nothing) Then
            B162.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B162
            End If
        Else
            B162.Text = String.Format("{0:###,###,###,##0}", CDec(B162.Text))
        End If
        ' B139 to B142 make up B143, the last of the eight rows.
        B139.Text = StrConv(B139.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B139.Text, Nothing) Then
            B139.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B139
            End If
        Else
            B139.Text = String.Format("{0:###,###,###,##0}", CDec(B139.Text))
        End If
        ' B140 is the subtracted term of B143.
        B140.Text = StrConv(B140.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B140.Text, Nothing) Then
            B140.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B140
            End If
        Else
            B140.Text = String.Format("{0:###,###,###,##0}", CDec(B140.Text))
        End If
        ' B141 is added into B143.
        B141.Text = StrConv(B141.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B141.Text, Nothing) Then
            B141.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B141
            End If
        Else
            B141.Text = String.Format("{0:###,###,###,##0}", CDec(B141.Text))
        End If
        ' B142 is added into B143.
        B142.Text = StrConv(B142.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(B142.Text, Nothing) Then
            B142.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = B142
            End If
        Else
            B142.Text = String.Format("{0:###,###,###,##0}", CDec(B142.Text))
        End If
        ' YB7_1 through YB9_1 are the last fields checked, so one of them gets focus only when
        ' every field before it passed. A bad entry here still makes the method return False.
        YB7_1.Text = StrConv(YB7_1.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(YB7_1.Text, Nothing) Then
            YB7_1.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = YB7_1
            End If
        Else
            YB7_1.Text = String.Format("{0:###,###,###,##0}", CDec(YB7_1.Text))
        End If
        YB7_2.Text = StrConv(YB7_2.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(YB7_2.Text, Nothing) Then
            YB7_2.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = YB7_2
            End If
        Else
            YB7_2.Text = String.Format("{0:###,###,###,##0}", CDec(YB7_2.Text))
        End If
        YB8_1.Text = StrConv(YB8_1.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(YB8_1.Text, Nothing) Then
            YB8_1.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = YB8_1
            End If
        Else
            YB8_1.Text = String.Format("{0:###,###,###,##0}", CDec(YB8_1.Text))
        End If
        YB8_2.Text = StrConv(YB8_2.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(YB8_2.Text, Nothing) Then
            YB8_2.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = YB8_2
            End If
        Else
            YB8_2.Text = String.Format("{0:###,###,###,##0}", CDec(YB8_2.Text))
        End If
        YB9_1.Text = StrConv(YB9_1.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(YB9_1.Text, Nothing) Then
            YB9_1.Text = 0
            If blnOtherError = False Then
                blnOtherError = True
                objOtherErrorControl = YB9_1
            End If
        Else
            YB9_1.Text = String.Format("{0:###,###,###,##0}", CDec(YB9_1.Text))
        End If
        '備考
        備考01.Text = cm.StrCut(備考01.Text, 備考01.MaxLength)
        備考02.Text = cm.StrCut(備考02.Text, 備考02.MaxLength)
        備考03.Text = cm.StrCut(備考03.Text, 備考03.MaxLength)

        ' From here on, every total reads its parts back from their Text with Decimal.Parse,
        ' including other totals. A total must therefore be assigned after every total it uses, or
        ' it picks up the value that field held before this call. All inputs are whole numbers by
        ' now, so every total is a whole number too.
        B21.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B174.Text) + Decimal.Parse(B175.Text) + Decimal.Parse(B220.Text))
        ' B232, B187, B234 and B189 each copy one input in the same format. B235 and B190 below
        ' read these copies, not B231, B186, B233 and B188.
        B232.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B231.Text))
        ' B186 appears in no other sum, so B190 sees it only through this copy.
        B187.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B186.Text))
        ' For example, B72 = 1,000 and B73 = 250 give "1,250", which B80 then reads as a single
        ' term.
        B74.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B72.Text) + Decimal.Parse(B73.Text))
        ' B22 mirrors B21 for B176, B177 and B221, and B23 reads both two lines further on.
        B22.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B176.Text) + Decimal.Parse(B177.Text) + Decimal.Parse(B221.Text))
        ' B233 reaches B235 only through this copy, just as B186 reaches B190 through B187.
        B234.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B233.Text))
        ' B190 adds this copy of B188 to B187.
        B189.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B188.Text))
        ' B23 reads B21 and B22 from their Text, so it has to come after both of them. In the same
        ' way, B235 and B190 need their copies set first.
        B23.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B21.Text) + Decimal.Parse(B22.Text))
        ' Through the two copies, B235 equals B231 + B233, and B244 later adds B303 to it.
        B235.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B232.Text) + Decimal.Parse(B234.Text))
        ' B190 pairs B186 and B188 in the same way and is read by B229.
        B190.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B187.Text) + Decimal.Parse(B189.Text))
        ' B80 includes B74, which is B72 + B73, so B74 must already be set. B246 is added here
        ' directly as an input.
        B80.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B74.Text) + Decimal.Parse(B75.Text) + Decimal.Parse(B152.Text) + Decimal.Parse(B154.Text) + Decimal.Parse(B77.Text) + Decimal.Parse(B78.Text) + Decimal.Parse(B79.Text) + Decimal.Parse(B246.Text))
        ' B83 reads B81 a few lines below, so this line has to stay above it.
        B81.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B305.Text) + Decimal.Parse(B306.Text))
        ' B297 sums four inputs and must come before B299, which uses it.
        B297.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B294.Text) + Decimal.Parse(B295.Text) + Decimal.Parse(B296.Text) + Decimal.Parse(B473.Text))
        ' B299 includes the subtotal B297 set on the line above, plus B293, B298 and B207.
        B299.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B293.Text) + Decimal.Parse(B297.Text) + Decimal.Parse(B298.Text) + Decimal.Parse(B207.Text))
        ' B83 uses B81, set above. B85 on the next line needs both B80 and B83.
        B83.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B81.Text) + Decimal.Parse(B82.Text) + Decimal.Parse(B156.Text) + Decimal.Parse(B247.Text))
        ' B256 reads this value. For B80 = 5,000, B83 = 1,200 and B84 = 300, B85 is "6,500".
        B85.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B80.Text) + Decimal.Parse(B83.Text) + Decimal.Parse(B84.Text))
        ' B309 adds B307 and B308 and is read by B314.
        B309.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B307.Text) + Decimal.Parse(B308.Text))
        ' B300 takes seven inputs, among them YB4_2, YB5_2 and YB6_2, and is one of the terms of
        ' B226.
        B300.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B208.Text) + Decimal.Parse(B209.Text) + Decimal.Parse(B474.Text) + Decimal.Parse(YB4_2.Text) + Decimal.Parse(YB5_2.Text) + Decimal.Parse(YB6_2.Text) + Decimal.Parse(B35.Text))
        ' B303 is read by B244.
        B303.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B301.Text) + Decimal.Parse(B302.Text) + Decimal.Parse(B475.Text))
        ' B304 is read by B229.
        B304.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B210.Text) + Decimal.Parse(B211.Text))
        ' B312 is one of the parts of B314.
        B312.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B310.Text) + Decimal.Parse(B311.Text))
        ' B321 copies B320, and B260 reads that copy.
        B320.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B318.Text) + Decimal.Parse(B319.Text))
        ' B314 is B309 + B312 + B313, and both B309 and B312 are set above.
        B314.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B309.Text) + Decimal.Parse(B312.Text) + Decimal.Parse(B313.Text))
        ' B260 adds B259 to this copy of B320.
        B321.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B320.Text))
        ' B323 repeats B322 and feeds B257 together with B201.
        B323.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B322.Text))
        ' B316 is one of the terms of B256, so it has to be set before B256.
        B316.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B90.Text) + Decimal.Parse(B254.Text) + Decimal.Parse(B255.Text))
        ' B226 gathers the totals B23, B299 and B300 with the inputs B30, B33, B37 and B39. This
        ' line, and those for B256, B40 and B95, use a pattern with one more digit group. It shows
        ' the same digits and separators as the shorter pattern.
        B226.Text = String.Format("{0:#,###,###,###,##0}", Decimal.Parse(B23.Text) + Decimal.Parse(B30.Text) + Decimal.Parse(B299.Text) + Decimal.Parse(B33.Text) + Decimal.Parse(B300.Text) + Decimal.Parse(B37.Text) + Decimal.Parse(B39.Text))
        ' B244 combines the B231 and B233 pair, through B235, with B303. It is not part of B40,
        ' B95 or the surplus.
        B244.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B235.Text) + Decimal.Parse(B303.Text))
        ' B229 combines B190 with B304 and, like B244, stays outside the surplus chain.
        B229.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B190.Text) + Decimal.Parse(B304.Text))
        ' B256 gathers B71 and the subtotals B85, B314 and B316 with B315, B317, B91 and B93. It
        ' must come after all three of those subtotals.
        B256.Text = String.Format("{0:#,###,###,###,##0}", Decimal.Parse(B71.Text) + Decimal.Parse(B85.Text) + Decimal.Parse(B314.Text) + Decimal.Parse(B315.Text) + Decimal.Parse(B316.Text) + Decimal.Parse(B317.Text) + Decimal.Parse(B91.Text) + Decimal.Parse(B93.Text))
        ' For example, B321 = 4,000 and B259 = 500 give B260 = "4,500".
        B260.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B321.Text) + Decimal.Parse(B259.Text))
        ' Through the copy B323, B257 equals B322 + B201.
        B257.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B323.Text) + Decimal.Parse(B201.Text))
        ' B40 is B226 + B36 + B38, and B95 is B256 + B185 + B94 + B92. B41 below is their
        ' difference, so both must be set first.
        B40.Text = String.Format("{0:#,###,###,###,##0}", Decimal.Parse(B226.Text) + Decimal.Parse(B36.Text) + Decimal.Parse(B38.Text))
        ' Fields on this side of B41 lower the surplus as they grow, whether they reach B95
        ' directly or through B256.
        B95.Text = String.Format("{0:#,###,###,###,##0}", Decimal.Parse(B256.Text) + Decimal.Parse(B185.Text) + Decimal.Parse(B94.Text) + Decimal.Parse(B92.Text))
        ' The surplus B41 can be negative: B40 = 5,000 and B95 = 5,600 give "-600".
        B41.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B40.Text) - Decimal.Parse(B95.Text))
        ' B42 is B44 plus what cm.Refer gives for these arguments. The filter is keyed on the
        ' previous month in 前月, not on TUKI, together with NENDO, TCD and HCD. Single quotes in
        ' NENDO and 前月 are doubled so each value stays inside its quoted literal. TCD and HCD go
        ' through Val, so only a number is inserted: the leading numeric part of the text, or 0
        ' when there is none.
        B42.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B44.Text) + cm.Refer("GETUB0", "G0B042", "NENDO='" & NENDO.Text.Replace("'", "''") & "' and TUKI='" & 前月.Text.Replace("'", "''") & "' and TCD=" & Val(TCD.Text) & " and HCD=" & Val(HCD.Text), ""))
        ' B43 is the surplus B41 plus the carried amount B42. One case differs: the first four
        ' characters of NENDO differ from those of TUKI, and TUKI's characters 5 and 6 are "05".
        ' Then a negative B41 turns the whole result into 0, B42 included. For B41 = -100 and B42
        ' = 500 that gives 0 in that case and 400 in every other case. TUKI needs at least 7
        ' characters and NENDO at least 4, or Substring throws. IIf and And evaluate every
        ' operand, so both Substring calls and the sum always run.
        B43.Text = String.Format("{0:###,###,###,##0}", IIf(NENDO.Text.Substring(0, 4) <> TUKI.Text.Substring(0, 4) And TUKI.Text.Substring(5, 2) = "05", IIf(Decimal.Parse(B41.Text) < 0, 0, Decimal.Parse(B41.Text) + Decimal.Parse(B42.Text)), Decimal.Parse(B41.Text) + Decimal.Parse(B42.Text)))
        ' B100 = B96 - B97 - B99, so 1,200 - 300 - 100 gives "800". B98 is not part of it.
        B100.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B96.Text) - Decimal.Parse(B97.Text) - Decimal.Parse(B99.Text))
        ' B106 applies the same rule to B102, B103 and B105 and leaves B104 out.
        B106.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B102.Text) - Decimal.Parse(B103.Text) - Decimal.Parse(B105.Text))
        ' B108 to B113 add the two columns row by row, pairing B96 to B101 with B102 to B107.
        ' B108, B109 and B113 then feed rate 3.
        B108.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B96.Text) + Decimal.Parse(B102.Text))
        ' B109 is the numerator of rate 3.
        B109.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B97.Text) + Decimal.Parse(B103.Text))
        ' B110 = B98 + B104, and none of the rates uses it.
        B110.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B98.Text) + Decimal.Parse(B104.Text))
        ' B111 = B99 + B105, the summed counterpart of the two subtracted B99 and B105 terms.
        B111.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B99.Text) + Decimal.Parse(B105.Text))
        ' B100 and B106 are built the same way from their own columns, so B112 always equals B108
        ' - B109 - B111.
        B112.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B100.Text) + Decimal.Parse(B106.Text))
        ' Rate 3 subtracts B113, which is B101 + B107, from B108 in its denominator.
        B113.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B101.Text) + Decimal.Parse(B107.Text))
        ' Each of these eight rows is first - second + third + fourth. For example, 1,000, 200, 50
        ' and 30 give 880.
        B118.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B114.Text) - Decimal.Parse(B115.Text) + Decimal.Parse(B116.Text) + Decimal.Parse(B117.Text))
        B123.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B119.Text) - Decimal.Parse(B120.Text) + Decimal.Parse(B121.Text) + Decimal.Parse(B122.Text))
        B128.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B124.Text) - Decimal.Parse(B125.Text) + Decimal.Parse(B126.Text) + Decimal.Parse(B127.Text))
        B133.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B129.Text) - Decimal.Parse(B130.Text) + Decimal.Parse(B131.Text) + Decimal.Parse(B132.Text))
        B138.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B134.Text) - Decimal.Parse(B135.Text) + Decimal.Parse(B136.Text) + Decimal.Parse(B137.Text))
        ' B282 reads only B278 to B281, and none of the eight rows reads another, so moving this
        ' line among them changes no result.
        B282.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B278.Text) - Decimal.Parse(B279.Text) + Decimal.Parse(B280.Text) + Decimal.Parse(B281.Text))
        B163.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B159.Text) - Decimal.Parse(B160.Text) + Decimal.Parse(B161.Text) + Decimal.Parse(B162.Text))
        ' B143 is the last total computed before the rates.
        B143.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B139.Text) - Decimal.Parse(B140.Text) + Decimal.Parse(B141.Text) + Decimal.Parse(B142.Text))

        ' Rate 1 is B97 / (B96 - B101) * 100, shown with two decimals. It is 0 when HCD is 0, 888
        ' or 999, and also when B96 - B101 is 0. Commas are stripped before Val because Val stops
        ' at the first comma: Val("1,200") is 1, not 1200. Example: B97 = 300, B96 = 1,200 and
        ' B101 = 200 give 300 / 1000 * 100, shown as "30.00". The value is rounded to two decimals
        ' through ToString before it is compared with 999.99, and anything above that is shown as
        ' 999.99. Val returns Double, so this arithmetic is in Double, not Decimal.
        B率1.Text = String.Format("{0:##0.00}", IIf((Val(HCD.Text.Replace(",", "")) = 0 Or Val(HCD.Text.Replace(",", "")) = 888 Or Val(HCD.Text.Replace(",", "")) = 999), 0, IIf(Val(B96.Text.Replace(",", "")) - Val(B101.Text.Replace(",", "")) = 0, 0, IIf(CDbl((Val(B97.Text.Replace(",", "")) / (Val(B96.Text.Replace(",", "")) - Val(B101.Text.Replace(",", ""))) * 100).ToString("000000000000.00")) > 999.99, 999.99, (Val(B97.Text.Replace(",", "")) / (Val(B96.Text.Replace(",", "")) - Val(B101.Text.Replace(",", ""))) * 100)))))
        ' Any formatted rate whose absolute value is above 999.99, of either sign, is replaced by
        ' "999.99". The shown value therefore always lies between -999.99 and 999.99. For example,
        ' -1500.00 becomes "999.99".
        B率1.Text = IIf(Math.Abs(Val(B率1.Text)) > 999.99, "999.99", B率1.Text)
        ' Rate 2 is the same rule on the second column: B103 / (B102 - B107) * 100. It is 0 for
        ' the same HCD values or when B102 - B107 is 0, and the same 999.99 cap applies.
        B率2.Text = String.Format("{0:##0.00}", IIf((Val(HCD.Text.Replace(",", "")) = 0 Or Val(HCD.Text.Replace(",", "")) = 888 Or Val(HCD.Text.Replace(",", "")) = 999), 0, IIf(Val(B102.Text.Replace(",", "")) - Val(B107.Text.Replace(",", "")) = 0, 0, IIf(CDbl((Val(B103.Text.Replace(",", "")) / (Val(B102.Text.Replace(",", "")) - Val(B107.Text.Replace(",", ""))) * 100).ToString("000000000000.00")) > 999.99, 999.99, (Val(B103.Text.Replace(",", "")) / (Val(B102.Text.Replace(",", "")) - Val(B107.Text.Replace(",", ""))) * 100)))))
        ' The rate format has no group separator, so Val reads the whole number. For example,
        ' "-1200.00" gives -1200 and is replaced by "999.99".
        B率2.Text = IIf(Math.Abs(Val(B率2.Text)) > 999.99, "999.99", B率2.Text)
        ' Rate 3 uses the same formula on the summed columns B108, B109 and B113. It is a ratio of
        ' totals, not the mean of rates 1 and 2. Take B96 = 1,200, B101 = 200 and B97 = 300, which
        ' give rate 1 = 30.00, and B102 = 300, B107 = 100 and B103 = 100, which give rate 2 =
        ' 50.00. Rate 3 is then 400 / (1500 - 300) * 100 = 33.33.
        B率3.Text = String.Format("{0:##0.00}", IIf((Val(HCD.Text.Replace(",", "")) = 0 Or Val(HCD.Text.Replace(",", "")) = 888 Or Val(HCD.Text.Replace(",", "")) = 999), 0, IIf(Val(B108.Text.Replace(",", "")) - Val(B113.Text.Replace(",", "")) = 0, 0, IIf(CDbl((Val(B109.Text.Replace(",", "")) / (Val(B108.Text.Replace(",", "")) - Val(B113.Text.Replace(",", ""))) * 100).ToString("000000000000.00")) > 999.99, 999.99, (Val(B109.Text.Replace(",", "")) / (Val(B108.Text.Replace(",", "")) - Val(B113.Text.Replace(",", ""))) * 100)))))
        ' A rate is negative when its numerator or denominator is. For example, B109 = 50, B108 =
        ' 100 and B113 = 300 give 50 / -200 * 100, shown as "-25.00".
        B率3.Text = IIf(Math.Abs(Val(B率3.Text)) > 999.99, "999.99", B率3.Text)

        ' One message covers all failed fields, and focus goes to the first of them. The inputs
        ' and totals stay rewritten on the page whether the check passes or fails.
        If blnOtherError = True Then
            ' The message is shown once, after all totals are computed, however many fields
            ' failed.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Control.Focus asks the page to put the input focus on this TextBox when it is
            ' rendered.
            objOtherErrorControl.Focus()
            ' Assigning to the function name sets the return value, which the function returns at
            ' End Function.
            Gamen_Check = False
        Else
            ' True only means every checked field parsed. It does not depend on the size or sign
            ' of the totals, so a negative surplus still passes.
            Gamen_Check = True
        End If
    End Function
#End Region


End Class
