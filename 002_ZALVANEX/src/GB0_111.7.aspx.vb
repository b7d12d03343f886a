' Checks and recalculates the numeric boxes of a Web Forms page in one pass, then reports whether
' every entry was valid. Each entry box in turn is narrowed to half-width, tested as a Decimal,
' and then either replaced by 0 or rewritten as a grouped whole number, so every box holds
' parseable text before any arithmetic starts. The totals that follow read those boxes, and each
' other, back through Decimal.Parse and write each result into its own box, so the statement order
' is the dependency order. One side builds B226 and B40, the other builds B256 and B95, and B41 is
' their difference. Three ratio boxes are then derived with Val from two columns of entries and
' from their combined sums. A single flag and the first failing box, shared by every block, decide
' at the end whether the method returns True or shows a message and moves focus.
Option Explicit On

Partial Public Class GB0画111
    Inherits System.Web.UI.Page

    '-----------------------------------------------------------------------
    '全角対応追加
    '-----------------------------------------------------------------------
    Private Function Gamen_Check() As Boolean
        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        ' 機能： チェック処理
        ' 備考： エラーの場合フォーカスの設定を行います
        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        Gamen_Check = False
        ' Set by the first field that fails the numeric check. Later fields test it so that focus
        ' stays on that first one.
        Dim oneFocusFlg As Boolean = False          'フォーカス設定したかﾌﾗｸﾞ(True：した)
        ' Stays Nothing when every field passes. It is assigned in the same step that sets
        ' oneFocusFlg, so it is never Nothing when the flag is True.
        Dim objFocusObj As System.Web.UI.WebControls.TextBox = Nothing  '最初のフォーカス項目

        '-----------------------------------------------------------------------
        '全角対応追加
        '-----------------------------------------------------------------------
        B174.Text = StrConv(B174.Text, VbStrConv.Narrow, 0)
        ' Every numeric field follows this pattern. Full-width characters are narrowed first, so
        ' an entry such as "１２３" passes Decimal.TryParse as "123". A non-numeric entry is overwritten
        ' with "0" so that the Decimal.Parse calls in the totals below see a number in every
        ' field. Checking does not stop at a failure; all remaining fields are still converted and
        ' formatted.
        If Decimal.TryParse(B174.Text, Nothing) = False Then
            ' The Integer 0 becomes the text "0". From here on the field no longer holds the
            ' rejected entry, even when the method returns False.
            B174.Text = 0
            ' Only the first failing field, in the fixed order of these blocks, takes focus. Later
            ' failures are still zeroed but leave focus where it is, so reordering the blocks
            ' changes which field the user is sent to.
            If oneFocusFlg = False Then
                ' This block runs once for every failing box but changes state only for the first
                ' one; nothing in the method sets the flag back to False.
                oneFocusFlg = True
                objFocusObj = B174
            End If
        Else
            ' Valid entries are rewritten with group separators and rounded to a whole number,
            ' e.g. "1234567.6" becomes "1,234,568". The totals below read this grouped text back
            ' with Decimal.Parse. Both calls use the current culture, so the text parses back to
            ' the same value.
            B174.Text = String.Format("{0:###,###,###,##0}", CDec(B174.Text))
        End If
        ' B71 has no subtotal of its own. It is added directly into B256, so a rejected entry here
        ' lowers that grand total by its whole amount.
        B71.Text = StrConv(B71.Text, VbStrConv.Narrow, 0)
        ' The default TryParse overload uses the Number style with the current culture. It accepts
        ' surrounding spaces, a sign, one decimal point and group separators, so a box already
        ' grouped on an earlier request, such as "1,234", passes again with the same value. A
        ' blank box fails, and so does a value outside Decimal's range; both are handled like any
        ' other invalid entry, becoming 0 and counting as a failure.
        If Decimal.TryParse(B71.Text, Nothing) = False Then
            B71.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B71
            End If
        Else
            ' A negative entry keeps its sign through this pattern, e.g. "-2500" becomes "-2,500",
            ' and then lowers B256 instead of raising it. B256 feeds B95, and B95 is subtracted in
            ' B41, so raising B71 lowers B41 by the same amount.
            B71.Text = String.Format("{0:###,###,###,##0}", CDec(B71.Text))
        End If
        B220.Text = StrConv(B220.Text, VbStrConv.Narrow, 0)
        ' B220 is the second of the four terms of B23 (B174 + B220 + B175 + B479). B23 is the
        ' first term of B226, so this box sits on the side of B41 that is added, not subtracted.
        If Decimal.TryParse(B220.Text, Nothing) = False Then
            B220.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B220
            End If
        Else
            ' Totals see only this rounded text, never the raw entry. Example: B174 = 1.4 and B220
            ' = 1.4 each display "1", so together they add 2 to B23, where rounding their exact
            ' sum of 2.8 would have given 3.
            B220.Text = String.Format("{0:###,###,###,##0}", CDec(B220.Text))
        End If
        B231.Text = StrConv(B231.Text, VbStrConv.Narrow, 0)
        ' B231 feeds a side total only. It is copied into B235, and B244 adds B235 to B303. None
        ' of B235, B303 or B244 is read by B226, B256 or the figures after them, so this box does
        ' not move B41.
        If Decimal.TryParse(B231.Text, Nothing) = False Then
            B231.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B231
            End If
        Else
            B231.Text = String.Format("{0:###,###,###,##0}", CDec(B231.Text))
        End If
        ' B72 here and B73 below make up B74, which is the first term of B80.
        B72.Text = StrConv(B72.Text, VbStrConv.Narrow, 0)
        ' Example: raising B72 by 100 raises B74, B80, B85, B256 and B95 by 100 each, and so
        ' lowers B41 by 100, since B95 is the subtracted term there. B43 moves with it except
        ' where its rule for a negative B41 applies.
        If Decimal.TryParse(B72.Text, Nothing) = False Then
            B72.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B72
            End If
        Else
            B72.Text = String.Format("{0:###,###,###,##0}", CDec(B72.Text))
        End If
        B175.Text = StrConv(B175.Text, VbStrConv.Narrow, 0)
        ' B175 is the third term of B23. Raising it by 100 raises B23, B226 and B40 by 100 each
        ' and so raises B41 by 100, the mirror image of what a change to B72 does.
        If Decimal.TryParse(B175.Text, Nothing) = False Then
            B175.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B175
            End If
        Else
            ' Example: "12.7" is stored as "13" and "0.4" as "0", so a small fraction can vanish
            ' from every total that reads this box.
            B175.Text = String.Format("{0:###,###,###,##0}", CDec(B175.Text))
        End If
        B186.Text = StrConv(B186.Text, VbStrConv.Narrow, 0)
        ' B186 is mirrored into B190, which is then added to B304 to form B229. Like B231 and
        ' B480, it feeds a side total that no later figure in this method reads.
        If Decimal.TryParse(B186.Text, Nothing) = False Then
            B186.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B186
            End If
        Else
            B186.Text = String.Format("{0:###,###,###,##0}", CDec(B186.Text))
        End If
        B73.Text = StrConv(B73.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B73.Text, Nothing) = False Then
            B73.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B73
            End If
        Else
            B73.Text = String.Format("{0:###,###,###,##0}", CDec(B73.Text))
        End If
        B479.Text = StrConv(B479.Text, VbStrConv.Narrow, 0)
        ' B479 is the fourth term of B23. Its place in the check sequence only affects which box
        ' receives focus, not the sum.
        If Decimal.TryParse(B479.Text, Nothing) = False Then
            B479.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B479
            End If
        Else
            B479.Text = String.Format("{0:###,###,###,##0}", CDec(B479.Text))
        End If
        B480.Text = StrConv(B480.Text, VbStrConv.Narrow, 0)
        ' B480 is copied into B481, and B487 adds B481 to B486, the B482 to B485 group. Like B231,
        ' it stays outside B226 and B256.
        If Decimal.TryParse(B480.Text, Nothing) = False Then
            B480.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B480
            End If
        Else
            B480.Text = String.Format("{0:###,###,###,##0}", CDec(B480.Text))
        End If
        B75.Text = StrConv(B75.Text, VbStrConv.Narrow, 0)
        ' B75 is added to B80 directly, next to the B74 subtotal, while B84 joins one step later
        ' in B85. Both reach B256 with the same weight.
        If Decimal.TryParse(B75.Text, Nothing) = False Then
            B75.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B75
            End If
        Else
            B75.Text = String.Format("{0:###,###,###,##0}", CDec(B75.Text))
        End If
        B30.Text = StrConv(B30.Text, VbStrConv.Narrow, 0)
        ' B30 is the second term of B226 and has no subtotal of its own, so a rejected B30 lowers
        ' B226, B40 and B41 by its whole amount.
        If Decimal.TryParse(B30.Text, Nothing) = False Then
            B30.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B30
            End If
        Else
            B30.Text = String.Format("{0:###,###,###,##0}", CDec(B30.Text))
        End If
        B246.Text = StrConv(B246.Text, VbStrConv.Narrow, 0)
        ' B246 is checked here but is the eighth and last term of B80. It is read only after every
        ' box, including B77, B78 and B79, has been normalized.
        If Decimal.TryParse(B246.Text, Nothing) = False Then
            B246.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B246
            End If
        Else
            B246.Text = String.Format("{0:###,###,###,##0}", CDec(B246.Text))
        End If
        B293.Text = StrConv(B293.Text, VbStrConv.Narrow, 0)
        ' B293 is the first term of B299 (B293 + B297 + B298 + B207), and B299 is the third term
        ' of B226.
        If Decimal.TryParse(B293.Text, Nothing) = False Then
            B293.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B293
            End If
        Else
            B293.Text = String.Format("{0:###,###,###,##0}", CDec(B293.Text))
        End If
        B152.Text = StrConv(B152.Text, VbStrConv.Narrow, 0)
        ' B152 is a direct term of B80. Example: with B74 = 500, B75 = 100, B152 = 50 and every
        ' other term 0, B80 is "650" and B85 is 650 plus B84.
        If Decimal.TryParse(B152.Text, Nothing) = False Then
            B152.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B152
            End If
        Else
            B152.Text = String.Format("{0:###,###,###,##0}", CDec(B152.Text))
        End If
        B294.Text = StrConv(B294.Text, VbStrConv.Narrow, 0)
        ' B294 opens the B297 group with B295, B296 and B473. B297 is a subtotal of a subtotal and
        ' reaches B226 only through B299.
        If Decimal.TryParse(B294.Text, Nothing) = False Then
            B294.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B294
            End If
        Else
            B294.Text = String.Format("{0:###,###,###,##0}", CDec(B294.Text))
        End If
        B154.Text = StrConv(B154.Text, VbStrConv.Narrow, 0)
        ' B154 is another direct term of B80, added right after B152.
        If Decimal.TryParse(B154.Text, Nothing) = False Then
            B154.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B154
            End If
        Else
            B154.Text = String.Format("{0:###,###,###,##0}", CDec(B154.Text))
        End If
        B295.Text = StrConv(B295.Text, VbStrConv.Narrow, 0)
        ' B295 is the second term of B297.
        If Decimal.TryParse(B295.Text, Nothing) = False Then
            B295.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B295
            End If
        Else
            B295.Text = String.Format("{0:###,###,###,##0}", CDec(B295.Text))
        End If
        B77.Text = StrConv(B77.Text, VbStrConv.Narrow, 0)
        ' B77, B78 and B79 are the fifth to seventh terms of B80 and reach B256 through B85.
        If Decimal.TryParse(B77.Text, Nothing) = False Then
            B77.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B77
            End If
        Else
            B77.Text = String.Format("{0:###,###,###,##0}", CDec(B77.Text))
        End If
        B296.Text = StrConv(B296.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B296.Text, Nothing) = False Then
            B296.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B296
            End If
        Else
            B296.Text = String.Format("{0:###,###,###,##0}", CDec(B296.Text))
        End If
        B78.Text = StrConv(B78.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B78.Text, Nothing) = False Then
            B78.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B78
            End If
        Else
            B78.Text = String.Format("{0:###,###,###,##0}", CDec(B78.Text))
        End If
        B473.Text = StrConv(B473.Text, VbStrConv.Narrow, 0)
        ' B473 completes B297. It is checked after B78, but the sum that reads it runs only after
        ' the last check, so its position decides only the focus order.
        If Decimal.TryParse(B473.Text, Nothing) = False Then
            B473.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B473
            End If
        Else
            B473.Text = String.Format("{0:###,###,###,##0}", CDec(B473.Text))
        End If
        B79.Text = StrConv(B79.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B79.Text, Nothing) = False Then
            B79.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B79
            End If
        Else
            B79.Text = String.Format("{0:###,###,###,##0}", CDec(B79.Text))
        End If
        B298.Text = StrConv(B298.Text, VbStrConv.Narrow, 0)
        ' B298 is added into B299 beside the B297 subtotal, so it reaches B226 through B299
        ' without passing through B297.
        If Decimal.TryParse(B298.Text, Nothing) = False Then
            B298.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B298
            End If
        Else
            B298.Text = String.Format("{0:###,###,###,##0}", CDec(B298.Text))
        End If
        B84.Text = StrConv(B84.Text, VbStrConv.Narrow, 0)
        ' B84 is the only term besides B80 in B85, which is the second term of B256. A rejected
        ' B84 becomes 0 and leaves B85 equal to B80.
        If Decimal.TryParse(B84.Text, Nothing) = False Then
            B84.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B84
            End If
        Else
            B84.Text = String.Format("{0:###,###,###,##0}", CDec(B84.Text))
        End If
        B207.Text = StrConv(B207.Text, VbStrConv.Narrow, 0)
        ' B207 is the fourth and last term of B299.
        If Decimal.TryParse(B207.Text, Nothing) = False Then
            B207.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B207
            End If
        Else
            B207.Text = String.Format("{0:###,###,###,##0}", CDec(B207.Text))
        End If
        B309.Text = StrConv(B309.Text, VbStrConv.Narrow, 0)
        ' B309 opens B314 with B312, B313 and B488. B488 is checked much later, but B314 is
        ' computed only after every check has run.
        If Decimal.TryParse(B309.Text, Nothing) = False Then
            B309.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B309
            End If
        Else
            B309.Text = String.Format("{0:###,###,###,##0}", CDec(B309.Text))
        End If
        B33.Text = StrConv(B33.Text, VbStrConv.Narrow, 0)
        ' B33 is a direct term of B226, added between the B299 and B300 subtotals, so it raises
        ' B40 and B41 one for one.
        If Decimal.TryParse(B33.Text, Nothing) = False Then
            B33.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B33
            End If
        Else
            B33.Text = String.Format("{0:###,###,###,##0}", CDec(B33.Text))
        End If
        B312.Text = StrConv(B312.Text, VbStrConv.Narrow, 0)
        ' B312 is the second term of B314.
        If Decimal.TryParse(B312.Text, Nothing) = False Then
            B312.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B312
            End If
        Else
            B312.Text = String.Format("{0:###,###,###,##0}", CDec(B312.Text))
        End If
        B320.Text = StrConv(B320.Text, VbStrConv.Narrow, 0)
        ' B320 is copied into B321, and B260 adds B321 to B259. No other figure reads B320.
        If Decimal.TryParse(B320.Text, Nothing) = False Then
            B320.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B320
            End If
        Else
            B320.Text = String.Format("{0:###,###,###,##0}", CDec(B320.Text))
        End If
        B208.Text = StrConv(B208.Text, VbStrConv.Narrow, 0)
        ' B208 is the first of the eight terms of B300. Those terms are spread across the check
        ' order: B208, B209, B474, YB4_2, B476, YB5_2, YB6_2 and B35.
        If Decimal.TryParse(B208.Text, Nothing) = False Then
            B208.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B208
            End If
        Else
            B208.Text = String.Format("{0:###,###,###,##0}", CDec(B208.Text))
        End If
        B301.Text = StrConv(B301.Text, VbStrConv.Narrow, 0)
        ' B301 opens B303 (B301 + B302 + B475 + B477), and B244 is the only figure that reads
        ' B303.
        If Decimal.TryParse(B301.Text, Nothing) = False Then
            B301.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B301
            End If
        Else
            B301.Text = String.Format("{0:###,###,###,##0}", CDec(B301.Text))
        End If
        B210.Text = StrConv(B210.Text, VbStrConv.Narrow, 0)
        ' B210 is the first of the three terms of B304, together with B211 and B478.
        If Decimal.TryParse(B210.Text, Nothing) = False Then
            B210.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B210
            End If
        Else
            B210.Text = String.Format("{0:###,###,###,##0}", CDec(B210.Text))
        End If
        B482.Text = StrConv(B482.Text, VbStrConv.Narrow, 0)
        ' B482 is the first of the four terms of B486, which B487 adds to B481.
        If Decimal.TryParse(B482.Text, Nothing) = False Then
            B482.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B482
            End If
        Else
            B482.Text = String.Format("{0:###,###,###,##0}", CDec(B482.Text))
        End If
        B313.Text = StrConv(B313.Text, VbStrConv.Narrow, 0)
        ' B313 is the third term of B314.
        If Decimal.TryParse(B313.Text, Nothing) = False Then
            B313.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B313
            End If
        Else
            B313.Text = String.Format("{0:###,###,###,##0}", CDec(B313.Text))
        End If
        B322.Text = StrConv(B322.Text, VbStrConv.Narrow, 0)
        ' B322 is copied into B323, and B257 adds B323 to B201.
        If Decimal.TryParse(B322.Text, Nothing) = False Then
            B322.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B322
            End If
        Else
            B322.Text = String.Format("{0:###,###,###,##0}", CDec(B322.Text))
        End If
        B209.Text = StrConv(B209.Text, VbStrConv.Narrow, 0)
        ' B209 is the second term of B300 and reaches B41 through B226 and B40.
        If Decimal.TryParse(B209.Text, Nothing) = False Then
            B209.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B209
            End If
        Else
            B209.Text = String.Format("{0:###,###,###,##0}", CDec(B209.Text))
        End If
        B302.Text = StrConv(B302.Text, VbStrConv.Narrow, 0)
        ' B302 is the second term of B303.
        If Decimal.TryParse(B302.Text, Nothing) = False Then
            B302.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B302
            End If
        Else
            B302.Text = String.Format("{0:###,###,###,##0}", CDec(B302.Text))
        End If
        B211.Text = StrConv(B211.Text, VbStrConv.Narrow, 0)
        ' B211 is the second term of B304.
        If Decimal.TryParse(B211.Text, Nothing) = False Then
            B211.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B211
            End If
        Else
            B211.Text = String.Format("{0:###,###,###,##0}", CDec(B211.Text))
        End If
        B483.Text = StrConv(B483.Text, VbStrConv.Narrow, 0)
        ' B483 is the second term of B486.
        If Decimal.TryParse(B483.Text, Nothing) = False Then
            B483.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B483
            End If
        Else
            B483.Text = String.Format("{0:###,###,###,##0}", CDec(B483.Text))
        End If
        B488.Text = StrConv(B488.Text, VbStrConv.Narrow, 0)
        ' B488 belongs to B314, not to the B482 to B485 group checked around it, so it reaches
        ' B256 and lowers B41.
        If Decimal.TryParse(B488.Text, Nothing) = False Then
            B488.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B488
            End If
        Else
            B488.Text = String.Format("{0:###,###,###,##0}", CDec(B488.Text))
        End If
        B489.Text = StrConv(B489.Text, VbStrConv.Narrow, 0)
        ' B489 is copied into B490, which B492 adds to B491.
        If Decimal.TryParse(B489.Text, Nothing) = False Then
            B489.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B489
            End If
        Else
            B489.Text = String.Format("{0:###,###,###,##0}", CDec(B489.Text))
        End If
        B474.Text = StrConv(B474.Text, VbStrConv.Narrow, 0)
        ' B474 goes into B300, while B475, checked next, goes into B303. Adjacent boxes here often
        ' feed different subtotals, so the formulas below, not the check order, show where a box
        ' is counted.
        If Decimal.TryParse(B474.Text, Nothing) = False Then
            B474.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B474
            End If
        Else
            B474.Text = String.Format("{0:###,###,###,##0}", CDec(B474.Text))
        End If
        B475.Text = StrConv(B475.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B475.Text, Nothing) = False Then
            B475.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B475
            End If
        Else
            B475.Text = String.Format("{0:###,###,###,##0}", CDec(B475.Text))
        End If
        B484.Text = StrConv(B484.Text, VbStrConv.Narrow, 0)
        ' B484 is the third term of B486.
        If Decimal.TryParse(B484.Text, Nothing) = False Then
            B484.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B484
            End If
        Else
            B484.Text = String.Format("{0:###,###,###,##0}", CDec(B484.Text))
        End If
        ' YB4_2 follows the same rule as the B fields and is one of the eight terms of B300.
        YB4_2.Text = StrConv(YB4_2.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(YB4_2.Text, Nothing) = False Then
            YB4_2.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = YB4_2
            End If
        Else
            YB4_2.Text = String.Format("{0:###,###,###,##0}", CDec(YB4_2.Text))
        End If
        B315.Text = StrConv(B315.Text, VbStrConv.Narrow, 0)
        ' B315 is a direct term of B256, added between the B314 and B316 subtotals, so it lowers
        ' B41 one for one.
        If Decimal.TryParse(B315.Text, Nothing) = False Then
            B315.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B315
            End If
        Else
            B315.Text = String.Format("{0:###,###,###,##0}", CDec(B315.Text))
        End If
        B476.Text = StrConv(B476.Text, VbStrConv.Narrow, 0)
        ' B476 joins B300, while B477 and B478 just below go to B303 and B304.
        If Decimal.TryParse(B476.Text, Nothing) = False Then
            B476.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B476
            End If
        Else
            B476.Text = String.Format("{0:###,###,###,##0}", CDec(B476.Text))
        End If
        B477.Text = StrConv(B477.Text, VbStrConv.Narrow, 0)
        ' B477 is the fourth and last term of B303.
        If Decimal.TryParse(B477.Text, Nothing) = False Then
            B477.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B477
            End If
        Else
            B477.Text = String.Format("{0:###,###,###,##0}", CDec(B477.Text))
        End If
        B478.Text = StrConv(B478.Text, VbStrConv.Narrow, 0)
        ' B478 is the last term of B304.
        If Decimal.TryParse(B478.Text, Nothing) = False Then
            B478.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B478
            End If
        Else
            B478.Text = String.Format("{0:###,###,###,##0}", CDec(B478.Text))
        End If
        B485.Text = StrConv(B485.Text, VbStrConv.Narrow, 0)
        ' B485 completes B486. Example: B482 = 10, B483 = 20, B484 = 30 and B485 = 40 give B486 =
        ' "100".
        If Decimal.TryParse(B485.Text, Nothing) = False Then
            B485.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B485
            End If
        Else
            B485.Text = String.Format("{0:###,###,###,##0}", CDec(B485.Text))
        End If
        B90.Text = StrConv(B90.Text, VbStrConv.Narrow, 0)
        ' B90 is the first term of B316 (B90 + B254 + B255).
        If Decimal.TryParse(B90.Text, Nothing) = False Then
            B90.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B90
            End If
        Else
            B90.Text = String.Format("{0:###,###,###,##0}", CDec(B90.Text))
        End If
        YB5_2.Text = StrConv(YB5_2.Text, VbStrConv.Narrow, 0)
        ' YB5_2 is the sixth term of B300, and YB6_2, two checks later, is the seventh.
        If Decimal.TryParse(YB5_2.Text, Nothing) = False Then
            YB5_2.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = YB5_2
            End If
        Else
            YB5_2.Text = String.Format("{0:###,###,###,##0}", CDec(YB5_2.Text))
        End If
        B254.Text = StrConv(B254.Text, VbStrConv.Narrow, 0)
        ' B254 is the second term of B316, and B255 further down is the third.
        If Decimal.TryParse(B254.Text, Nothing) = False Then
            B254.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B254
            End If
        Else
            B254.Text = String.Format("{0:###,###,###,##0}", CDec(B254.Text))
        End If
        YB6_2.Text = StrConv(YB6_2.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(YB6_2.Text, Nothing) = False Then
            YB6_2.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = YB6_2
            End If
        Else
            YB6_2.Text = String.Format("{0:###,###,###,##0}", CDec(YB6_2.Text))
        End If
        B255.Text = StrConv(B255.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B255.Text, Nothing) = False Then
            B255.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B255
            End If
        Else
            B255.Text = String.Format("{0:###,###,###,##0}", CDec(B255.Text))
        End If
        B35.Text = StrConv(B35.Text, VbStrConv.Narrow, 0)
        ' B35 is the eighth and last term of B300.
        If Decimal.TryParse(B35.Text, Nothing) = False Then
            B35.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B35
            End If
        Else
            B35.Text = String.Format("{0:###,###,###,##0}", CDec(B35.Text))
        End If
        B317.Text = StrConv(B317.Text, VbStrConv.Narrow, 0)
        ' B317 is a direct term of B256, added after B316.
        If Decimal.TryParse(B317.Text, Nothing) = False Then
            B317.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B317
            End If
        Else
            B317.Text = String.Format("{0:###,###,###,##0}", CDec(B317.Text))
        End If
        B91.Text = StrConv(B91.Text, VbStrConv.Narrow, 0)
        ' B91 and B93 are the seventh and eighth terms of B256.
        If Decimal.TryParse(B91.Text, Nothing) = False Then
            B91.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B91
            End If
        Else
            B91.Text = String.Format("{0:###,###,###,##0}", CDec(B91.Text))
        End If
        B37.Text = StrConv(B37.Text, VbStrConv.Narrow, 0)
        ' B37 is the sixth term of B226, so it raises B40 and B41.
        If Decimal.TryParse(B37.Text, Nothing) = False Then
            B37.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B37
            End If
        Else
            B37.Text = String.Format("{0:###,###,###,##0}", CDec(B37.Text))
        End If
        B93.Text = StrConv(B93.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B93.Text, Nothing) = False Then
            B93.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B93
            End If
        Else
            B93.Text = String.Format("{0:###,###,###,##0}", CDec(B93.Text))
        End If
        B259.Text = StrConv(B259.Text, VbStrConv.Narrow, 0)
        ' B259 is added to B321, the mirror of B320, to give B260. Example: B320 = 300 and B259 =
        ' 45 give "345".
        If Decimal.TryParse(B259.Text, Nothing) = False Then
            B259.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B259
            End If
        Else
            B259.Text = String.Format("{0:###,###,###,##0}", CDec(B259.Text))
        End If
        B201.Text = StrConv(B201.Text, VbStrConv.Narrow, 0)
        ' B201 pairs with B323, the mirror of B322, in B257.
        If Decimal.TryParse(B201.Text, Nothing) = False Then
            B201.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B201
            End If
        Else
            B201.Text = String.Format("{0:###,###,###,##0}", CDec(B201.Text))
        End If
        B491.Text = StrConv(B491.Text, VbStrConv.Narrow, 0)
        ' B491 pairs with B490, the mirror of B489, in B492.
        If Decimal.TryParse(B491.Text, Nothing) = False Then
            B491.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B491
            End If
        Else
            B491.Text = String.Format("{0:###,###,###,##0}", CDec(B491.Text))
        End If
        B39.Text = StrConv(B39.Text, VbStrConv.Narrow, 0)
        ' B39 is the seventh and last term of B226.
        If Decimal.TryParse(B39.Text, Nothing) = False Then
            B39.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B39
            End If
        Else
            B39.Text = String.Format("{0:###,###,###,##0}", CDec(B39.Text))
        End If
        B36.Text = StrConv(B36.Text, VbStrConv.Narrow, 0)
        ' B36 and B38 are added to B226 to form B40, so they raise B41 without being part of B226
        ' itself.
        If Decimal.TryParse(B36.Text, Nothing) = False Then
            B36.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B36
            End If
        Else
            B36.Text = String.Format("{0:###,###,###,##0}", CDec(B36.Text))
        End If
        B185.Text = StrConv(B185.Text, VbStrConv.Narrow, 0)
        ' B185, B94 and B92 are added to B256 to form B95. They are not part of B256, but they
        ' lower B41 in the same way.
        If Decimal.TryParse(B185.Text, Nothing) = False Then
            B185.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B185
            End If
        Else
            B185.Text = String.Format("{0:###,###,###,##0}", CDec(B185.Text))
        End If
        B38.Text = StrConv(B38.Text, VbStrConv.Narrow, 0)
        ' B38 is the third term of B40, after B226 and B36.
        If Decimal.TryParse(B38.Text, Nothing) = False Then
            B38.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B38
            End If
        Else
            B38.Text = String.Format("{0:###,###,###,##0}", CDec(B38.Text))
        End If
        B94.Text = StrConv(B94.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B94.Text, Nothing) = False Then
            B94.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B94
            End If
        Else
            B94.Text = String.Format("{0:###,###,###,##0}", CDec(B94.Text))
        End If
        B92.Text = StrConv(B92.Text, VbStrConv.Narrow, 0)
        ' B92 is the fourth and last term of B95.
        If Decimal.TryParse(B92.Text, Nothing) = False Then
            B92.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B92
            End If
        Else
            B92.Text = String.Format("{0:###,###,###,##0}", CDec(B92.Text))
        End If
        B325.Text = StrConv(B325.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B325.Text, Nothing) = False Then
            B325.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B325
            End If
        Else
            B325.Text = String.Format("{0:###,###,###,##0}", CDec(B325.Text))
        End If
        ' B44 is the base of B42, which adds a stored figure looked up with 前月. A rejected entry
        ' here still lets that lookup run, with B44 counted as 0.
        B44.Text = StrConv(B44.Text, VbStrConv.Narrow, 0)
        ' A negative B44 carries its sign into B42 and from there into B43. In the condition text
        ' built for B42, NENDO and 前月 are placed in quotes with each quote doubled, while TCD and
        ' HCD pass through Val, so text that Val cannot read is used as 0.
        If Decimal.TryParse(B44.Text, Nothing) = False Then
            B44.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B44
            End If
        Else
            B44.Text = String.Format("{0:###,###,###,##0}", CDec(B44.Text))
        End If
        ' B96 feeds B100, B108 and the B率1 denominator. A rejected entry becomes 0, which can make
        ' B96 - B101 zero and so force B率1 to 0.00.
        B96.Text = StrConv(B96.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B96.Text, Nothing) = False Then
            B96.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B96
            End If
        Else
            B96.Text = String.Format("{0:###,###,###,##0}", CDec(B96.Text))
        End If
        B97.Text = StrConv(B97.Text, VbStrConv.Narrow, 0)
        ' B97 is subtracted in B100, added into B109, and is the numerator of B率1.
        If Decimal.TryParse(B97.Text, Nothing) = False Then
            B97.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B97
            End If
        Else
            B97.Text = String.Format("{0:###,###,###,##0}", CDec(B97.Text))
        End If
        B98.Text = StrConv(B98.Text, VbStrConv.Narrow, 0)
        ' B98 enters no difference and no ratio; within this method it is read only by B110,
        ' together with B104.
        If Decimal.TryParse(B98.Text, Nothing) = False Then
            B98.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B98
            End If
        Else
            B98.Text = String.Format("{0:###,###,###,##0}", CDec(B98.Text))
        End If
        B99.Text = StrConv(B99.Text, VbStrConv.Narrow, 0)
        ' B99 is subtracted in B100 and added into B111 with B105.
        If Decimal.TryParse(B99.Text, Nothing) = False Then
            B99.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B99
            End If
        Else
            B99.Text = String.Format("{0:###,###,###,##0}", CDec(B99.Text))
        End If
        ' B101 is subtracted in the B率1 denominator and added into B113, which is subtracted in
        ' the B率3 denominator.
        B101.Text = StrConv(B101.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B101.Text, Nothing) = False Then
            B101.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B101
            End If
        Else
            B101.Text = String.Format("{0:###,###,###,##0}", CDec(B101.Text))
        End If
        ' B102 feeds B106, B108 and the B率2 denominator. A zero here together with a zero B107
        ' gives a B率2 of 0.00.
        B102.Text = StrConv(B102.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B102.Text, Nothing) = False Then
            B102.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B102
            End If
        Else
            B102.Text = String.Format("{0:###,###,###,##0}", CDec(B102.Text))
        End If
        B103.Text = StrConv(B103.Text, VbStrConv.Narrow, 0)
        ' B103 is subtracted in B106, added into B109, and is the numerator of B率2.
        If Decimal.TryParse(B103.Text, Nothing) = False Then
            B103.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B103
            End If
        Else
            B103.Text = String.Format("{0:###,###,###,##0}", CDec(B103.Text))
        End If
        B104.Text = StrConv(B104.Text, VbStrConv.Narrow, 0)
        ' B104, like B98, is read only by B110.
        If Decimal.TryParse(B104.Text, Nothing) = False Then
            B104.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B104
            End If
        Else
            B104.Text = String.Format("{0:###,###,###,##0}", CDec(B104.Text))
        End If
        B105.Text = StrConv(B105.Text, VbStrConv.Narrow, 0)
        ' B105 is subtracted in B106 and joins B99 in B111.
        If Decimal.TryParse(B105.Text, Nothing) = False Then
            B105.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B105
            End If
        Else
            B105.Text = String.Format("{0:###,###,###,##0}", CDec(B105.Text))
        End If
        B107.Text = StrConv(B107.Text, VbStrConv.Narrow, 0)
        ' B107 is subtracted in the B率2 denominator and added into B113. Example: B102 = 600 and
        ' B107 = 600 make that denominator 0, so B率2 is forced to 0.00.
        If Decimal.TryParse(B107.Text, Nothing) = False Then
            B107.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B107
            End If
        Else
            B107.Text = String.Format("{0:###,###,###,##0}", CDec(B107.Text))
        End If
        B114.Text = StrConv(B114.Text, VbStrConv.Narrow, 0)
        ' B114 to B117 feed only B118. Eight such rows follow, each summing four boxes into one
        ' figure: B118, B123, B128, B133, B138, B282, B163 and B143.
        If Decimal.TryParse(B114.Text, Nothing) = False Then
            B114.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B114
            End If
        Else
            B114.Text = String.Format("{0:###,###,###,##0}", CDec(B114.Text))
        End If
        B115.Text = StrConv(B115.Text, VbStrConv.Narrow, 0)
        ' B115 is the only subtracted box of its row, so a B115 larger than the other three
        ' combined gives a negative B118, shown with a minus sign.
        If Decimal.TryParse(B115.Text, Nothing) = False Then
            B115.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B115
            End If
        Else
            B115.Text = String.Format("{0:###,###,###,##0}", CDec(B115.Text))
        End If
        B116.Text = StrConv(B116.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B116.Text, Nothing) = False Then
            B116.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B116
            End If
        Else
            B116.Text = String.Format("{0:###,###,###,##0}", CDec(B116.Text))
        End If
        B117.Text = StrConv(B117.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B117.Text, Nothing) = False Then
            B117.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B117
            End If
        Else
            B117.Text = String.Format("{0:###,###,###,##0}", CDec(B117.Text))
        End If
        B119.Text = StrConv(B119.Text, VbStrConv.Narrow, 0)
        ' B119 to B122 form B123 by the same first - second + third + fourth rule.
        If Decimal.TryParse(B119.Text, Nothing) = False Then
            B119.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B119
            End If
        Else
            B119.Text = String.Format("{0:###,###,###,##0}", CDec(B119.Text))
        End If
        B120.Text = StrConv(B120.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B120.Text, Nothing) = False Then
            B120.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B120
            End If
        Else
            B120.Text = String.Format("{0:###,###,###,##0}", CDec(B120.Text))
        End If
        B121.Text = StrConv(B121.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B121.Text, Nothing) = False Then
            B121.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B121
            End If
        Else
            B121.Text = String.Format("{0:###,###,###,##0}", CDec(B121.Text))
        End If
        B122.Text = StrConv(B122.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B122.Text, Nothing) = False Then
            B122.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B122
            End If
        Else
            B122.Text = String.Format("{0:###,###,###,##0}", CDec(B122.Text))
        End If
        B124.Text = StrConv(B124.Text, VbStrConv.Narrow, 0)
        ' B124 to B127 form B128 by the same rule.
        If Decimal.TryParse(B124.Text, Nothing) = False Then
            B124.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B124
            End If
        Else
            B124.Text = String.Format("{0:###,###,###,##0}", CDec(B124.Text))
        End If
        B125.Text = StrConv(B125.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B125.Text, Nothing) = False Then
            B125.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B125
            End If
        Else
            B125.Text = String.Format("{0:###,###,###,##0}", CDec(B125.Text))
        End If
        B126.Text = StrConv(B126.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B126.Text, Nothing) = False Then
            B126.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B126
            End If
        Else
            B126.Text = String.Format("{0:###,###,###,##0}", CDec(B126.Text))
        End If
        B127.Text = StrConv(B127.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B127.Text, Nothing) = False Then
            B127.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B127
            End If
        Else
            B127.Text = String.Format("{0:###,###,###,##0}", CDec(B127.Text))
        End If
        B129.Text = StrConv(B129.Text, VbStrConv.Narrow, 0)
        ' B129 to B132 form B133 by the same rule.
        If Decimal.TryParse(B129.Text, Nothing) = False Then
            B129.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B129
            End If
        Else
            B129.Text = String.Format("{0:###,###,###,##0}", CDec(B129.Text))
        End If
        B130.Text = StrConv(B130.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B130.Text, Nothing) = False Then
            B130.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B130
            End If
        Else
            B130.Text = String.Format("{0:###,###,###,##0}", CDec(B130.Text))
        End If
        B131.Text = StrConv(B131.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B131.Text, Nothing) = False Then
            B131.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B131
            End If
        Else
            B131.Text = String.Format("{0:###,###,###,##0}", CDec(B131.Text))
        End If
        B132.Text = StrConv(B132.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B132.Text, Nothing) = False Then
            B132.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B132
            End If
        Else
            B132.Text = String.Format("{0:###,###,###,##0}", CDec(B132.Text))
        End If
        B134.Text = StrConv(B134.Text, VbStrConv.Narrow, 0)
        ' B134 to B137 form B138 by the same rule.
        If Decimal.TryParse(B134.Text, Nothing) = False Then
            B134.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B134
            End If
        Else
            B134.Text = String.Format("{0:###,###,###,##0}", CDec(B134.Text))
        End If
        B135.Text = StrConv(B135.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B135.Text, Nothing) = False Then
            B135.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B135
            End If
        Else
            B135.Text = String.Format("{0:###,###,###,##0}", CDec(B135.Text))
        End If
        B136.Text = StrConv(B136.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B136.Text, Nothing) = False Then
            B136.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B136
            End If
        Else
            B136.Text = String.Format("{0:###,###,###,##0}", CDec(B136.Text))
        End If
        B137.Text = StrConv(B137.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B137.Text, Nothing) = False Then
            B137.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B137
            End If
        Else
            B137.Text = String.Format("{0:###,###,###,##0}", CDec(B137.Text))
        End If
        B278.Text = StrConv(B278.Text, VbStrConv.Narrow, 0)
        ' B278 to B281 form B282. This row is checked after B134 to B137 and before B159 to B162.
        If Decimal.TryParse(B278.Text, Nothing) = False Then
            B278.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B278
            End If
        Else
            B278.Text = String.Format("{0:###,###,###,##0}", CDec(B278.Text))
        End If
        B279.Text = StrConv(B279.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B279.Text, Nothing) = False Then
            B279.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B279
            End If
        Else
            B279.Text = String.Format("{0:###,###,###,##0}", CDec(B279.Text))
        End If
        B280.Text = StrConv(B280.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B280.Text, Nothing) = False Then
            B280.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B280
            End If
        Else
            B280.Text = String.Format("{0:###,###,###,##0}", CDec(B280.Text))
        End If
        B281.Text = StrConv(B281.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B281.Text, Nothing) = False Then
            B281.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B281
            End If
        Else
            B281.Text = String.Format("{0:###,###,###,##0}", CDec(B281.Text))
        End If
        B159.Text = StrConv(B159.Text, VbStrConv.Narrow, 0)
        ' B159 to B162 form B163.
        If Decimal.TryParse(B159.Text, Nothing) = False Then
            B159.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B159
            End If
        Else
            B159.Text = String.Format("{0:###,###,###,##0}", CDec(B159.Text))
        End If
        B160.Text = StrConv(B160.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B160.Text, Nothing) = False Then
            B160.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B160
            End If
        Else
            B160.Text = String.Format("{0:###,###,###,##0}", CDec(B160.Text))
        End If
        B161.Text = StrConv(B161.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B161.Text, Nothing) = False Then
            B161.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B161
            End If
        Else
            B161.Text = String.Format("{0:###,###,###,##0}", CDec(B161.Text))
        End If
        B162.Text = StrConv(B162.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B162.Text, Nothing) = False Then
            B162.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B162
            End If
        Else
            B162.Text = String.Format("{0:###,###,###,##0}", CDec(B162.Text))
        End If
        B139.Text = StrConv(B139.Text, VbStrConv.Narrow, 0)
        ' B139 to B142 form B143. Their boxes are checked after the B159 group, although B143 is
        ' computed last of all the rows.
        If Decimal.TryParse(B139.Text, Nothing) = False Then
            B139.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B139
            End If
        Else
            B139.Text = String.Format("{0:###,###,###,##0}", CDec(B139.Text))
        End If
        B140.Text = StrConv(B140.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B140.Text, Nothing) = False Then
            B140.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B140
            End If
        Else
            B140.Text = String.Format("{0:###,###,###,##0}", CDec(B140.Text))
        End If
        B141.Text = StrConv(B141.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B141.Text, Nothing) = False Then
            B141.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B141
            End If
        Else
            B141.Text = String.Format("{0:###,###,###,##0}", CDec(B141.Text))
        End If
        B142.Text = StrConv(B142.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(B142.Text, Nothing) = False Then
            B142.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = B142
            End If
        Else
            B142.Text = String.Format("{0:###,###,###,##0}", CDec(B142.Text))
        End If
        YB7_1.Text = StrConv(YB7_1.Text, VbStrConv.Narrow, 0)
        ' The YB7_1 to YB9_1 boxes are checked last, so one of them takes focus only when every
        ' earlier box passed.
        If Decimal.TryParse(YB7_1.Text, Nothing) = False Then
            YB7_1.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = YB7_1
            End If
        Else
            YB7_1.Text = String.Format("{0:###,###,###,##0}", CDec(YB7_1.Text))
        End If
        YB7_2.Text = StrConv(YB7_2.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(YB7_2.Text, Nothing) = False Then
            YB7_2.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = YB7_2
            End If
        Else
            YB7_2.Text = String.Format("{0:###,###,###,##0}", CDec(YB7_2.Text))
        End If
        YB8_1.Text = StrConv(YB8_1.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(YB8_1.Text, Nothing) = False Then
            YB8_1.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = YB8_1
            End If
        Else
            YB8_1.Text = String.Format("{0:###,###,###,##0}", CDec(YB8_1.Text))
        End If
        YB8_2.Text = StrConv(YB8_2.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(YB8_2.Text, Nothing) = False Then
            YB8_2.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = YB8_2
            End If
        Else
            YB8_2.Text = String.Format("{0:###,###,###,##0}", CDec(YB8_2.Text))
        End If
        YB9_1.Text = StrConv(YB9_1.Text, VbStrConv.Narrow, 0)
        If Decimal.TryParse(YB9_1.Text, Nothing) = False Then
            YB9_1.Text = 0
            If oneFocusFlg = False Then
                oneFocusFlg = True
                objFocusObj = YB9_1
            End If
        Else
            YB9_1.Text = String.Format("{0:###,###,###,##0}", CDec(YB9_1.Text))
        End If
        '絶対サイズでカット
        '備考01
        備考01.Text = cm.StrCut(備考01.Text, 備考01.MaxLength)
        '備考02
        備考02.Text = cm.StrCut(備考02.Text, 備考02.MaxLength)
        '備考03
        備考03.Text = cm.StrCut(備考03.Text, 備考03.MaxLength)

        '建物構造計計算
        B74.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Parse(B72.Text), Decimal.Parse(B73.Text)))
        '建物－非木造計計算
        B23.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(B174.Text), Decimal.Parse(B220.Text)), Decimal.Parse(B175.Text)), Decimal.Parse(B479.Text)))
        ' B235 only mirrors B231 in the same grouped form. B244 below reads B235, not B231, so
        ' this line must run first.
        B235.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B231.Text))
        '建物－木造計計算
        B190.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B186.Text))
        ' B481 mirrors B480 and is read by B487 below.
        B481.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B480.Text))
        '建物共通面積計計算
        B297.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(B294.Text), Decimal.Parse(B295.Text)), Decimal.Parse(B296.Text)), Decimal.Parse(B473.Text)))
        '合計計算
        B80.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(B74.Text), Decimal.Parse(B75.Text)), Decimal.Parse(B152.Text)), Decimal.Parse(B154.Text)), Decimal.Parse(B77.Text)), Decimal.Parse(B78.Text)), Decimal.Parse(B79.Text)), Decimal.Parse(B246.Text)))
        ' B85 = B80 + B84, so B80 on the line above must be computed first. B80 in turn reads B74,
        ' which is built from B72 and B73.
        B85.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Parse(B80.Text), Decimal.Parse(B84.Text)))
        ' B299 reads B297, the total computed a few lines above. Moving this line earlier would
        ' make it use the text left in B297 from the previous request.
        B299.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(B293.Text), Decimal.Parse(B297.Text)), Decimal.Parse(B298.Text)), Decimal.Parse(B207.Text)))
        ' B314 = B309 + B312 + B313 + B488, and it feeds B256 below. Example: 100 + 200 + 300 + 50
        ' = "650".
        B314.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(B309.Text), Decimal.Parse(B312.Text)), Decimal.Parse(B313.Text)), Decimal.Parse(B488.Text)))
        ' B321, B323 and B490 each mirror a single field. They are read by B260, B257 and B492
        ' below, so these lines must come first.
        B321.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B320.Text))
        B323.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B322.Text))
        B490.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(B489.Text))
        ' B316 = B90 + B254 + B255, and it feeds B256.
        B316.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Parse(B90.Text), Decimal.Parse(B254.Text)), Decimal.Parse(B255.Text)))
        ' B300 sums eight fields, including YB4_2, YB5_2 and YB6_2, and feeds B226. All eight must
        ' have passed through the check above so that each holds a number.
        B300.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(B208.Text), Decimal.Parse(B209.Text)), Decimal.Parse(B474.Text)), Decimal.Parse(YB4_2.Text)), Decimal.Parse(B476.Text)), Decimal.Parse(YB5_2.Text)), Decimal.Parse(YB6_2.Text)), Decimal.Parse(B35.Text)))
        ' B303 feeds B244, and B304 on the next line feeds B229.
        B303.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(B301.Text), Decimal.Parse(B302.Text)), Decimal.Parse(B475.Text)), Decimal.Parse(B477.Text)))
        ' Example: B210 = 100, B211 = 40 and B478 = 10 give B304 = "150".
        B304.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Parse(B210.Text), Decimal.Parse(B211.Text)), Decimal.Parse(B478.Text)))
        ' B486 = B482 + B483 + B484 + B485, and it feeds B487.
        B486.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(B482.Text), Decimal.Parse(B483.Text)), Decimal.Parse(B484.Text)), Decimal.Parse(B485.Text)))

        '3.4.5.の計算
        B226.Text = String.Format("{0:#,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(B23.Text), Decimal.Parse(B30.Text)), Decimal.Parse(B299.Text)), Decimal.Parse(B33.Text)), Decimal.Parse(B300.Text)), Decimal.Parse(B37.Text)), Decimal.Parse(B39.Text)))
        ' Each of these three adds a subtotal from above to another: B235 + B303, B190 + B304 and
        ' B481 + B486. All of those operands must be computed before this point.
        B244.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Parse(B235.Text), Decimal.Parse(B303.Text)))
        ' Example: B190 = 2,000 and B304 = 150 give B229 = "2,150".
        B229.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Parse(B190.Text), Decimal.Parse(B304.Text)))
        ' Example: B481 = 900 and B486 = 100 give B487 = "1,000".
        B487.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Parse(B481.Text), Decimal.Parse(B486.Text)))
        '6の計算
        B256.Text = String.Format("{0:#,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(B71.Text), Decimal.Parse(B85.Text)), Decimal.Parse(B314.Text)), Decimal.Parse(B315.Text)), Decimal.Parse(B316.Text)), Decimal.Parse(B317.Text)), Decimal.Parse(B91.Text)), Decimal.Parse(B93.Text)))
        ' B260, B257 and B492 each add a single-field mirror to a direct entry: B321 + B259, B323
        ' + B201 and B490 + B491.
        B260.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Parse(B321.Text), Decimal.Parse(B259.Text)))
        ' Example: B323 = 1,000 and B201 = 250 give B257 = "1,250".
        B257.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Parse(B323.Text), Decimal.Parse(B201.Text)))
        ' Example: B490 = 70 and B491 = 30 give B492 = "100".
        B492.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Parse(B490.Text), Decimal.Parse(B491.Text)))
        '7の計算
        B40.Text = String.Format("{0:#,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Parse(B226.Text), Decimal.Parse(B36.Text)), Decimal.Parse(B38.Text)))
        ' B95 depends on B256, which must be finished above, just as B40 on the line before
        ' depends on B226. The longer "#,###,###,###,##0" pattern prints the same text as the
        ' shorter one. Neither pattern limits the number of digits; larger values still print in
        ' full, grouped by three.
        B95.Text = String.Format("{0:#,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(B256.Text), Decimal.Parse(B185.Text)), Decimal.Parse(B94.Text)), Decimal.Parse(B92.Text)))
        '8の計算
        B41.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Parse(B40.Text), Decimal.Parse(B95.Text)))
        '9の計算
        B42.Text = String.Format("{0:###,###,###,##0}", Convert.ToDouble(Decimal.Parse(B44.Text)) + CDbl(cm.Refer("GETUB0", "G0B042", "NENDO='" & NENDO.Text.Replace("'", "''") & "' And TUKI='" & 前月.Text.Replace("'", "''") & "' And TCD=" & Val(TCD.Text) & " And HCD=" & Val(HCD.Text), "")))
        ' B43 is B41 plus B42, so both must already be set. B42, computed just above, adds B44 to
        ' a stored figure looked up by NENDO, 前月, TCD and HCD. There is one exception. When the
        ' first four characters of NENDO and TUKI differ and characters six and seven of TUKI are
        ' "05", a negative B41 makes B43 zero instead of the sum. Only the sign of B41 is tested,
        ' not the sum. With B41 = -300 and B42 = 1,000, the result is 0 in that case and 700
        ' otherwise. NENDO must hold at least four characters and TUKI at least seven, or
        ' Substring throws. And evaluates both comparisons, so that length rule holds even when
        ' the first comparison is already false.
        B43.Text = String.Format("{0:###,###,###,##0}", If(NENDO.Text.Substring(0, 4) <> TUKI.Text.Substring(0, 4) And TUKI.Text.Substring(5, 2) = "05", If(Decimal.Compare(Decimal.Parse(B41.Text), 0D) < 0, 0D, Decimal.Add(Decimal.Parse(B41.Text), Decimal.Parse(B42.Text))), Decimal.Add(Decimal.Parse(B41.Text), Decimal.Parse(B42.Text))))

        ' B100 = B96 - B97 - B99; B98 is not part of it. Example: 1,000 - 200 - 50 = "750". A
        ' negative result is kept with its minus sign.
        B100.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(B96.Text), Decimal.Parse(B97.Text)), Decimal.Parse(B99.Text)))
        ' B106 = B102 - B103 - B105, the same shape as B100; B104 is left out.
        B106.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(B102.Text), Decimal.Parse(B103.Text)), Decimal.Parse(B105.Text)))
        ' B108 to B113 add the two columns entry by entry (B96 + B102, B97 + B103, and so on).
        ' B112 adds the derived B100 and B106, so those two lines must run first. B率3 reads B108,
        ' B109 and B113.
        B108.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Parse(B96.Text), Decimal.Parse(B102.Text)))
        ' Example: B97 = 200 and B103 = 90 give B109 = "290", the numerator of B率3.
        B109.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Parse(B97.Text), Decimal.Parse(B103.Text)))
        ' B110 pairs B98 and B104, the two boxes left out of B100 and B106; no ratio reads it.
        B110.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Parse(B98.Text), Decimal.Parse(B104.Text)))
        ' B111 pairs B99 and B105, the boxes subtracted last in B100 and B106.
        B111.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Parse(B99.Text), Decimal.Parse(B105.Text)))
        ' B112 sums the two derived differences, not raw entries. It equals B108 - B109 - B111
        ' whenever the inputs are whole numbers.
        B112.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Parse(B100.Text), Decimal.Parse(B106.Text)))
        ' B113 pairs B101 and B107, the amounts removed from the B率1 and B率2 denominators.
        ' Example: B108 = 1,700, B113 = 250 and B109 = 290 give B率3 = 290 / 1,450 * 100 = "20.00".
        ' A blank or non-numeric HCD reads as 0 through Val, so all three ratios show 0.00 in that
        ' case.
        B113.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Parse(B101.Text), Decimal.Parse(B107.Text)))
        ' Each of these rows is first - second + third + fourth, with only the second term
        ' subtracted. Example: 500 - 120 + 30 + 10 = "420".
        B118.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Subtract(Decimal.Parse(B114.Text), Decimal.Parse(B115.Text)), Decimal.Parse(B116.Text)), Decimal.Parse(B117.Text)))
        ' Example for this row: B119 = 800, B120 = 300, B121 = 0 and B122 = 25 give B123 = "525".
        B123.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Subtract(Decimal.Parse(B119.Text), Decimal.Parse(B120.Text)), Decimal.Parse(B121.Text)), Decimal.Parse(B122.Text)))
        B128.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Subtract(Decimal.Parse(B124.Text), Decimal.Parse(B125.Text)), Decimal.Parse(B126.Text)), Decimal.Parse(B127.Text)))
        B133.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Subtract(Decimal.Parse(B129.Text), Decimal.Parse(B130.Text)), Decimal.Parse(B131.Text)), Decimal.Parse(B132.Text)))
        B138.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Subtract(Decimal.Parse(B134.Text), Decimal.Parse(B135.Text)), Decimal.Parse(B136.Text)), Decimal.Parse(B137.Text)))
        B282.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Subtract(Decimal.Parse(B278.Text), Decimal.Parse(B279.Text)), Decimal.Parse(B280.Text)), Decimal.Parse(B281.Text)))
        ' Each row uses only its own four boxes, so a rejected box changes just that one result.
        ' In the ratios that follow, a negative value no larger than 999.99 in size keeps its
        ' sign: B97 = -50 over B96 - B101 = 400 gives B率1 = "-12.50".
        B163.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Subtract(Decimal.Parse(B159.Text), Decimal.Parse(B160.Text)), Decimal.Parse(B161.Text)), Decimal.Parse(B162.Text)))
        ' B143 follows the same first - second + third + fourth rule on B139 to B142.
        B143.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Subtract(Decimal.Parse(B139.Text), Decimal.Parse(B140.Text)), Decimal.Parse(B141.Text)), Decimal.Parse(B142.Text)))
        ' The ratio is B97 / (B96 - B101) * 100, printed with two decimals. It is 0.00 when HCD is
        ' 0, 888 or 999, or when B96 equals B101. Val stops reading at the first comma, so the
        ' thousands separators added above are stripped first; without the Replace, "1,100" would
        ' read as 1. Example: B97 = 250, B96 = 1,100 and B101 = 100 give 250 / 1,000 * 100 =
        ' "25.00". The inner test compares the value rounded to two places, so a positive result
        ' over 999.99 becomes 999.99.
        B率1.Text = String.Format("{0:##0.00}", IIf(Val(HCD.Text.Replace(",", "")) = 0 Or Val(HCD.Text.Replace(",", "")) = 888 Or Val(HCD.Text.Replace(",", "")) = 999, 0, IIf(Val(B96.Text.Replace(",", "")) - Val(B101.Text.Replace(",", "")) = 0, 0, IIf(CDbl((Val(B97.Text.Replace(",", "")) / (Val(B96.Text.Replace(",", "")) - Val(B101.Text.Replace(",", ""))) * 100).ToString("000000000000.00")) > 999.99, 999.99, Val(B97.Text.Replace(",", "")) / (Val(B96.Text.Replace(",", "")) - Val(B101.Text.Replace(",", ""))) * 100))))
        ' The inner cap only catches large positive ratios, while this pass checks the magnitude.
        ' So any result beyond 999.99 of either sign ends up as the text "999.99", e.g. -1,500.00
        ' is shown as "999.99". The "##0.00" text has no group separator, so Val reads it whole
        ' here.
        B率1.Text = IIf(Math.Abs(Val(B率1.Text)) > 999.99, "999.99", B率1.Text)
        ' Same rule as B率1, using B103 / (B102 - B107) * 100. It is zero for HCD 0, 888 or 999, or
        ' when B102 equals B107. Example: 90 / (600 - 150) * 100 = "20.00".
        B率2.Text = String.Format("{0:##0.00}", IIf(Val(HCD.Text.Replace(",", "")) = 0 Or Val(HCD.Text.Replace(",", "")) = 888 Or Val(HCD.Text.Replace(",", "")) = 999, 0, IIf(Val(B102.Text.Replace(",", "")) - Val(B107.Text.Replace(",", "")) = 0, 0, IIf(CDbl((Val(B103.Text.Replace(",", "")) / (Val(B102.Text.Replace(",", "")) - Val(B107.Text.Replace(",", ""))) * 100).ToString("000000000000.00")) > 999.99, 999.99, Val(B103.Text.Replace(",", "")) / (Val(B102.Text.Replace(",", "")) - Val(B107.Text.Replace(",", ""))) * 100))))
        ' Same magnitude cap as for B率1, applied after formatting.
        B率2.Text = IIf(Math.Abs(Val(B率2.Text)) > 999.99, "999.99", B率2.Text)
        ' Same rule on the combined columns, B109 / (B108 - B113) * 100. B108, B109 and B113 must
        ' therefore be recomputed above before this line runs.
        B率3.Text = String.Format("{0:##0.00}", IIf(Val(HCD.Text.Replace(",", "")) = 0 Or Val(HCD.Text.Replace(",", "")) = 888 Or Val(HCD.Text.Replace(",", "")) = 999, 0, IIf(Val(B108.Text.Replace(",", "")) - Val(B113.Text.Replace(",", "")) = 0, 0, IIf(CDbl((Val(B109.Text.Replace(",", "")) / (Val(B108.Text.Replace(",", "")) - Val(B113.Text.Replace(",", ""))) * 100).ToString("000000000000.00")) > 999.99, 999.99, Val(B109.Text.Replace(",", "")) / (Val(B108.Text.Replace(",", "")) - Val(B113.Text.Replace(",", ""))) * 100))))
        ' Same magnitude cap as for B率1 and B率2.
        B率3.Text = IIf(Math.Abs(Val(B率3.Text)) > 999.99, "999.99", B率3.Text)
        ' Reached only after every field has been normalized and every total recomputed. The page
        ' therefore shows updated totals even on failure, with the failing fields counted as 0.
        ' True is returned only when no field failed.
        If oneFocusFlg = True Then
            ' Both arguments are fixed strings, so the message does not depend on which boxes
            ' failed or how many did.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Focus goes to the first failing field recorded above; the message is shown once
            ' however many fields failed.
            objFocusObj.Focus()
        Else
            ' This is the only assignment of True; the failure branch keeps the False assigned
            ' when the method began.
            Gamen_Check = True
        End If
    End Function
End Class
