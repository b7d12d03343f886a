' Checks and reformats a page of numeric text boxes, fills in the row totals, and reports whether
' every checked box held a number. Gamen_Check takes the boxes in a fixed order. For each one it
' converts wide characters to narrow, tests the text with Decimal.TryParse, then either rewrites
' it with thousands separators or resets it to zero. The err flag and objErrTextBox are shared
' across the whole sequence, so only the first failing box in that order is remembered for focus.
' The totals are built only after every box has been rewritten, because they read the boxes' own
' text back with Decimal.Parse. The three message boxes then go through cm.StrCut, a dialog
' appears on failure, and the Boolean result tells the caller whether the screen's data can be
' used.
Imports System.Web.UI.WebControls

Partial Public Class GC0画52
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True only when every box in the check sequence parsed. On False, the dialog has
    ''' already been shown and focus has been moved. The side effects remain in both cases: each box
    ''' is rewritten, a rejected box shows "0", and all totals are recomputed. So a False result
    ''' redisplays the page with the normalized text, not with what the user typed.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        ' The function name serves as the return variable. Starting it at False means the method
        ' reports failure unless the final If reaches its Else branch.
        Gamen_Check = False
        ' err records whether any box has failed so far, and objErrTextBox holds the first box
        ' that failed. Both are assigned in the same guarded block and only while err is still
        ' False, so a later failure never replaces the first one. objErrTextBox is still Nothing
        ' exactly when err is still False. That is why the Focus call at the end sits inside the
        ' err branch.
        Dim err As Boolean = False
        Dim objErrTextBox As TextBox = Nothing

        '明細部のチェック
        C031.Text = StrConv(C031.Text, VbStrConv.Narrow)
        ' Passing Nothing as the result argument means only the success flag is used here; the
        ' Else branch reads the value again with CDec. The test follows the current culture's
        ' number rules. These accept a leading sign, a decimal point and group separators. They
        ' reject an empty box, a box holding only spaces, and text such as "(500)". A blank box
        ' therefore counts as an error and is reset like any other rejected entry.
        If (Decimal.TryParse(C031.Text, Nothing) = False) Then
            ' The invalid entry is overwritten with zero rather than left as typed, because the
            ' totals below call Decimal.Parse on every field and would throw on text that failed
            ' Decimal.TryParse. The user's original entry is therefore lost, and the zero is counted in
            ' the row total.
            C031.Text = 0
            ' Only the first failure sets the flag and records its box. The check sequence follows
            ' the order of these blocks, not the numeric order of the box names. For example, if
            ' C035 and C559 are both invalid, C559 is checked first, because its block sits
            ' between C034 and C035. C559 is then the box that receives focus at the end.
            If (err = False) Then
                err = True
                objErrTextBox = C031
            End If
        Else
            ' Rewrites the value as a whole number with thousands separators. For example, 1234567
            ' becomes "1,234,567" and 1234567.8 is rounded to "1,234,568". Zero shows as "0"
            ' because of the trailing 0 in the pattern, and a negative value keeps its sign, as in
            ' "-1,500". Because Decimal.Parse and Decimal.TryParse both accept group separators, a value
            ' that was already formatted on an earlier postback, such as "1,234", passes again and
            ' comes out unchanged.
            C031.Text = String.Format("{0:###,###,###,##0}", CDec(C031.Text))
        End If
        ' Every box goes through the same steps as C031: narrowing, the TryParse test, then either
        ' the zero reset with first-error capture or the separator rewrite. StrConv with
        ' VbStrConv.Narrow replaces full-width characters with their half-width forms. So a value
        ' typed in full-width digits, such as "１２３４", reaches TryParse as "1234", passes, and is
        ' shown as "1,234".
        C032.Text = StrConv(C032.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C032.Text, Nothing) = False) Then
            ' Assigning the Integer 0 to the Text property relies on implicit conversion, so the
            ' box shows "0". That text parses without trouble when the totals are computed.
            C032.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C032
            End If
        Else
            ' The box keeps the rounded whole number, not the typed value, so the totals add the
            ' rounded figures. For example, if C031 and C032 each hold 1.4, both show "1" and C036
            ' becomes "2". Rounding the true sum of 2.8 would have given "3".
            C032.Text = String.Format("{0:###,###,###,##0}", CDec(C032.Text))
        End If
        C033.Text = StrConv(C033.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C033.Text, Nothing) = False) Then
            C033.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C033
            End If
        Else
            C033.Text = String.Format("{0:###,###,###,##0}", CDec(C033.Text))
        End If
        C034.Text = StrConv(C034.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C034.Text, Nothing) = False) Then
            C034.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C034
            End If
        Else
            C034.Text = String.Format("{0:###,###,###,##0}", CDec(C034.Text))
        End If
        ' C559 is checked between C034 and C035, and C560 right after C035. Both still belong to
        ' the seven boxes added into C036, together with C031 through C035.
        C559.Text = StrConv(C559.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C559.Text, Nothing) = False) Then
            C559.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C559
            End If
        Else
            C559.Text = String.Format("{0:###,###,###,##0}", CDec(C559.Text))
        End If
        C035.Text = StrConv(C035.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C035.Text, Nothing) = False) Then
            C035.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C035
            End If
        Else
            C035.Text = String.Format("{0:###,###,###,##0}", CDec(C035.Text))
        End If
        C560.Text = StrConv(C560.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C560.Text, Nothing) = False) Then
            C560.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C560
            End If
        Else
            C560.Text = String.Format("{0:###,###,###,##0}", CDec(C560.Text))
        End If
        C561.Text = StrConv(C561.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C561.Text, Nothing) = False) Then
            C561.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C561
            End If
        Else
            C561.Text = String.Format("{0:###,###,###,##0}", CDec(C561.Text))
        End If
        ' This block starts the group summed into C048: C043 through C047, plus C562 and C563,
        ' which are checked in among them.
        C043.Text = StrConv(C043.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C043.Text, Nothing) = False) Then
            C043.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C043
            End If
        Else
            C043.Text = String.Format("{0:###,###,###,##0}", CDec(C043.Text))
        End If
        C044.Text = StrConv(C044.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C044.Text, Nothing) = False) Then
            C044.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C044
            End If
        Else
            C044.Text = String.Format("{0:###,###,###,##0}", CDec(C044.Text))
        End If
        C045.Text = StrConv(C045.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C045.Text, Nothing) = False) Then
            C045.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C045
            End If
        Else
            C045.Text = String.Format("{0:###,###,###,##0}", CDec(C045.Text))
        End If
        C046.Text = StrConv(C046.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C046.Text, Nothing) = False) Then
            C046.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C046
            End If
        Else
            C046.Text = String.Format("{0:###,###,###,##0}", CDec(C046.Text))
        End If
        C562.Text = StrConv(C562.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C562.Text, Nothing) = False) Then
            C562.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C562
            End If
        Else
            C562.Text = String.Format("{0:###,###,###,##0}", CDec(C562.Text))
        End If
        C047.Text = StrConv(C047.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C047.Text, Nothing) = False) Then
            C047.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C047
            End If
        Else
            C047.Text = String.Format("{0:###,###,###,##0}", CDec(C047.Text))
        End If
        C563.Text = StrConv(C563.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C563.Text, Nothing) = False) Then
            C563.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C563
            End If
        Else
            C563.Text = String.Format("{0:###,###,###,##0}", CDec(C563.Text))
        End If
        C564.Text = StrConv(C564.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C564.Text, Nothing) = False) Then
            C564.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C564
            End If
        Else
            C564.Text = String.Format("{0:###,###,###,##0}", CDec(C564.Text))
        End If
        ' C565 through C571 are checked in one unbroken run, and these seven boxes are exactly the
        ' ones added into C572.
        C565.Text = StrConv(C565.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C565.Text, Nothing) = False) Then
            C565.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C565
            End If
        Else
            C565.Text = String.Format("{0:###,###,###,##0}", CDec(C565.Text))
        End If
        C566.Text = StrConv(C566.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C566.Text, Nothing) = False) Then
            C566.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C566
            End If
        Else
            C566.Text = String.Format("{0:###,###,###,##0}", CDec(C566.Text))
        End If
        C567.Text = StrConv(C567.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C567.Text, Nothing) = False) Then
            C567.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C567
            End If
        Else
            C567.Text = String.Format("{0:###,###,###,##0}", CDec(C567.Text))
        End If
        C568.Text = StrConv(C568.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C568.Text, Nothing) = False) Then
            C568.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C568
            End If
        Else
            C568.Text = String.Format("{0:###,###,###,##0}", CDec(C568.Text))
        End If
        C569.Text = StrConv(C569.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C569.Text, Nothing) = False) Then
            C569.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C569
            End If
        Else
            C569.Text = String.Format("{0:###,###,###,##0}", CDec(C569.Text))
        End If
        C570.Text = StrConv(C570.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C570.Text, Nothing) = False) Then
            C570.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C570
            End If
        Else
            C570.Text = String.Format("{0:###,###,###,##0}", CDec(C570.Text))
        End If
        C571.Text = StrConv(C571.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C571.Text, Nothing) = False) Then
            C571.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C571
            End If
        Else
            C571.Text = String.Format("{0:###,###,###,##0}", CDec(C571.Text))
        End If
        ' C573 through C579 form the next unbroken run and are the seven boxes added into C580.
        C573.Text = StrConv(C573.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C573.Text, Nothing) = False) Then
            C573.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C573
            End If
        Else
            C573.Text = String.Format("{0:###,###,###,##0}", CDec(C573.Text))
        End If
        C574.Text = StrConv(C574.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C574.Text, Nothing) = False) Then
            C574.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C574
            End If
        Else
            C574.Text = String.Format("{0:###,###,###,##0}", CDec(C574.Text))
        End If
        C575.Text = StrConv(C575.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C575.Text, Nothing) = False) Then
            C575.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C575
            End If
        Else
            C575.Text = String.Format("{0:###,###,###,##0}", CDec(C575.Text))
        End If
        C576.Text = StrConv(C576.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C576.Text, Nothing) = False) Then
            C576.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C576
            End If
        Else
            C576.Text = String.Format("{0:###,###,###,##0}", CDec(C576.Text))
        End If
        C577.Text = StrConv(C577.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C577.Text, Nothing) = False) Then
            C577.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C577
            End If
        Else
            C577.Text = String.Format("{0:###,###,###,##0}", CDec(C577.Text))
        End If
        C578.Text = StrConv(C578.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C578.Text, Nothing) = False) Then
            C578.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C578
            End If
        Else
            C578.Text = String.Format("{0:###,###,###,##0}", CDec(C578.Text))
        End If
        C579.Text = StrConv(C579.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C579.Text, Nothing) = False) Then
            C579.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C579
            End If
        Else
            C579.Text = String.Format("{0:###,###,###,##0}", CDec(C579.Text))
        End If
        ' The boxes for C379 are checked in alternating order: C375, C376, C581, C377, C582, C378,
        ' C583. Position in this sequence matters only for deciding which failure gets focus. It
        ' does not affect the sum.
        C375.Text = StrConv(C375.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C375.Text, Nothing) = False) Then
            C375.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C375
            End If
        Else
            C375.Text = String.Format("{0:###,###,###,##0}", CDec(C375.Text))
        End If
        C376.Text = StrConv(C376.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C376.Text, Nothing) = False) Then
            C376.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C376
            End If
        Else
            C376.Text = String.Format("{0:###,###,###,##0}", CDec(C376.Text))
        End If
        C581.Text = StrConv(C581.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C581.Text, Nothing) = False) Then
            C581.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C581
            End If
        Else
            C581.Text = String.Format("{0:###,###,###,##0}", CDec(C581.Text))
        End If
        C377.Text = StrConv(C377.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C377.Text, Nothing) = False) Then
            C377.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C377
            End If
        Else
            C377.Text = String.Format("{0:###,###,###,##0}", CDec(C377.Text))
        End If
        C582.Text = StrConv(C582.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C582.Text, Nothing) = False) Then
            C582.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C582
            End If
        Else
            C582.Text = String.Format("{0:###,###,###,##0}", CDec(C582.Text))
        End If
        C378.Text = StrConv(C378.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C378.Text, Nothing) = False) Then
            C378.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C378
            End If
        Else
            C378.Text = String.Format("{0:###,###,###,##0}", CDec(C378.Text))
        End If
        C583.Text = StrConv(C583.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C583.Text, Nothing) = False) Then
            C583.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C583
            End If
        Else
            C583.Text = String.Format("{0:###,###,###,##0}", CDec(C583.Text))
        End If
        ' The seven boxes for C395 follow the same alternating pattern: C391, C392, C584, C393,
        ' C585, C394, C586.
        C391.Text = StrConv(C391.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C391.Text, Nothing) = False) Then
            C391.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C391
            End If
        Else
            C391.Text = String.Format("{0:###,###,###,##0}", CDec(C391.Text))
        End If
        C392.Text = StrConv(C392.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C392.Text, Nothing) = False) Then
            C392.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C392
            End If
        Else
            C392.Text = String.Format("{0:###,###,###,##0}", CDec(C392.Text))
        End If
        C584.Text = StrConv(C584.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C584.Text, Nothing) = False) Then
            C584.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C584
            End If
        Else
            C584.Text = String.Format("{0:###,###,###,##0}", CDec(C584.Text))
        End If
        C393.Text = StrConv(C393.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C393.Text, Nothing) = False) Then
            C393.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C393
            End If
        Else
            C393.Text = String.Format("{0:###,###,###,##0}", CDec(C393.Text))
        End If
        C585.Text = StrConv(C585.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C585.Text, Nothing) = False) Then
            C585.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C585
            End If
        Else
            C585.Text = String.Format("{0:###,###,###,##0}", CDec(C585.Text))
        End If
        C394.Text = StrConv(C394.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C394.Text, Nothing) = False) Then
            C394.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C394
            End If
        Else
            C394.Text = String.Format("{0:###,###,###,##0}", CDec(C394.Text))
        End If
        C586.Text = StrConv(C586.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C586.Text, Nothing) = False) Then
            C586.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C586
            End If
        Else
            C586.Text = String.Format("{0:###,###,###,##0}", CDec(C586.Text))
        End If
        ' The seven boxes for C403 are C399, C400, C587, C401, C588, C402, C589, checked in that
        ' order.
        C399.Text = StrConv(C399.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C399.Text, Nothing) = False) Then
            C399.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C399
            End If
        Else
            C399.Text = String.Format("{0:###,###,###,##0}", CDec(C399.Text))
        End If
        C400.Text = StrConv(C400.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C400.Text, Nothing) = False) Then
            C400.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C400
            End If
        Else
            C400.Text = String.Format("{0:###,###,###,##0}", CDec(C400.Text))
        End If
        C587.Text = StrConv(C587.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C587.Text, Nothing) = False) Then
            C587.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C587
            End If
        Else
            C587.Text = String.Format("{0:###,###,###,##0}", CDec(C587.Text))
        End If
        C401.Text = StrConv(C401.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C401.Text, Nothing) = False) Then
            C401.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C401
            End If
        Else
            C401.Text = String.Format("{0:###,###,###,##0}", CDec(C401.Text))
        End If
        C588.Text = StrConv(C588.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C588.Text, Nothing) = False) Then
            C588.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C588
            End If
        Else
            C588.Text = String.Format("{0:###,###,###,##0}", CDec(C588.Text))
        End If
        C402.Text = StrConv(C402.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C402.Text, Nothing) = False) Then
            C402.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C402
            End If
        Else
            C402.Text = String.Format("{0:###,###,###,##0}", CDec(C402.Text))
        End If
        C589.Text = StrConv(C589.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C589.Text, Nothing) = False) Then
            C589.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C589
            End If
        Else
            C589.Text = String.Format("{0:###,###,###,##0}", CDec(C589.Text))
        End If
        ' The seven boxes for C419 are C415, C416, C590, C417, C591, C418, C592, checked in that
        ' order.
        C415.Text = StrConv(C415.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C415.Text, Nothing) = False) Then
            C415.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C415
            End If
        Else
            C415.Text = String.Format("{0:###,###,###,##0}", CDec(C415.Text))
        End If
        C416.Text = StrConv(C416.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C416.Text, Nothing) = False) Then
            C416.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C416
            End If
        Else
            C416.Text = String.Format("{0:###,###,###,##0}", CDec(C416.Text))
        End If
        C590.Text = StrConv(C590.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C590.Text, Nothing) = False) Then
            C590.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C590
            End If
        Else
            C590.Text = String.Format("{0:###,###,###,##0}", CDec(C590.Text))
        End If
        C417.Text = StrConv(C417.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C417.Text, Nothing) = False) Then
            C417.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C417
            End If
        Else
            C417.Text = String.Format("{0:###,###,###,##0}", CDec(C417.Text))
        End If
        C591.Text = StrConv(C591.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C591.Text, Nothing) = False) Then
            C591.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C591
            End If
        Else
            C591.Text = String.Format("{0:###,###,###,##0}", CDec(C591.Text))
        End If
        C418.Text = StrConv(C418.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C418.Text, Nothing) = False) Then
            C418.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C418
            End If
        Else
            C418.Text = String.Format("{0:###,###,###,##0}", CDec(C418.Text))
        End If
        C592.Text = StrConv(C592.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C592.Text, Nothing) = False) Then
            C592.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C592
            End If
        Else
            C592.Text = String.Format("{0:###,###,###,##0}", CDec(C592.Text))
        End If
        ' The boxes for C425 are C420 through C423, then C593, C424 and C594.
        C420.Text = StrConv(C420.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C420.Text, Nothing) = False) Then
            C420.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C420
            End If
        Else
            C420.Text = String.Format("{0:###,###,###,##0}", CDec(C420.Text))
        End If
        C421.Text = StrConv(C421.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C421.Text, Nothing) = False) Then
            C421.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C421
            End If
        Else
            C421.Text = String.Format("{0:###,###,###,##0}", CDec(C421.Text))
        End If
        C422.Text = StrConv(C422.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C422.Text, Nothing) = False) Then
            C422.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C422
            End If
        Else
            C422.Text = String.Format("{0:###,###,###,##0}", CDec(C422.Text))
        End If
        C423.Text = StrConv(C423.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C423.Text, Nothing) = False) Then
            C423.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C423
            End If
        Else
            C423.Text = String.Format("{0:###,###,###,##0}", CDec(C423.Text))
        End If
        C593.Text = StrConv(C593.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C593.Text, Nothing) = False) Then
            C593.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C593
            End If
        Else
            C593.Text = String.Format("{0:###,###,###,##0}", CDec(C593.Text))
        End If
        C424.Text = StrConv(C424.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C424.Text, Nothing) = False) Then
            C424.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C424
            End If
        Else
            C424.Text = String.Format("{0:###,###,###,##0}", CDec(C424.Text))
        End If
        C594.Text = StrConv(C594.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C594.Text, Nothing) = False) Then
            C594.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C594
            End If
        Else
            C594.Text = String.Format("{0:###,###,###,##0}", CDec(C594.Text))
        End If
        ' The boxes for C437 are C432 through C435, then C595, C436 and C596.
        C432.Text = StrConv(C432.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C432.Text, Nothing) = False) Then
            C432.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C432
            End If
        Else
            C432.Text = String.Format("{0:###,###,###,##0}", CDec(C432.Text))
        End If
        C433.Text = StrConv(C433.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C433.Text, Nothing) = False) Then
            C433.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C433
            End If
        Else
            C433.Text = String.Format("{0:###,###,###,##0}", CDec(C433.Text))
        End If
        C434.Text = StrConv(C434.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C434.Text, Nothing) = False) Then
            C434.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C434
            End If
        Else
            C434.Text = String.Format("{0:###,###,###,##0}", CDec(C434.Text))
        End If
        C435.Text = StrConv(C435.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C435.Text, Nothing) = False) Then
            C435.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C435
            End If
        Else
            C435.Text = String.Format("{0:###,###,###,##0}", CDec(C435.Text))
        End If
        C595.Text = StrConv(C595.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C595.Text, Nothing) = False) Then
            C595.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C595
            End If
        Else
            C595.Text = String.Format("{0:###,###,###,##0}", CDec(C595.Text))
        End If
        C436.Text = StrConv(C436.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C436.Text, Nothing) = False) Then
            C436.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C436
            End If
        Else
            C436.Text = String.Format("{0:###,###,###,##0}", CDec(C436.Text))
        End If
        C596.Text = StrConv(C596.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C596.Text, Nothing) = False) Then
            C596.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C596
            End If
        Else
            C596.Text = String.Format("{0:###,###,###,##0}", CDec(C596.Text))
        End If
        C064.Text = StrConv(C064.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C064.Text, Nothing) = False) Then
            C064.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C064
            End If
        Else
            C064.Text = String.Format("{0:###,###,###,##0}", CDec(C064.Text))
        End If
        C597.Text = StrConv(C597.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C597.Text, Nothing) = False) Then
            C597.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C597
            End If
        Else
            C597.Text = String.Format("{0:###,###,###,##0}", CDec(C597.Text))
        End If
        C598.Text = StrConv(C598.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C598.Text, Nothing) = False) Then
            C598.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C598
            End If
        Else
            C598.Text = String.Format("{0:###,###,###,##0}", CDec(C598.Text))
        End If
        ' From here the totals use five boxes each. C105, C066, C599, C600 and C068 are the ones
        ' added into C069.
        C105.Text = StrConv(C105.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C105.Text, Nothing) = False) Then
            C105.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C105
            End If
        Else
            C105.Text = String.Format("{0:###,###,###,##0}", CDec(C105.Text))
        End If
        C066.Text = StrConv(C066.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C066.Text, Nothing) = False) Then
            C066.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C066
            End If
        Else
            C066.Text = String.Format("{0:###,###,###,##0}", CDec(C066.Text))
        End If
        C599.Text = StrConv(C599.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C599.Text, Nothing) = False) Then
            C599.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C599
            End If
        Else
            C599.Text = String.Format("{0:###,###,###,##0}", CDec(C599.Text))
        End If
        C600.Text = StrConv(C600.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C600.Text, Nothing) = False) Then
            C600.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C600
            End If
        Else
            C600.Text = String.Format("{0:###,###,###,##0}", CDec(C600.Text))
        End If
        C068.Text = StrConv(C068.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C068.Text, Nothing) = False) Then
            C068.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C068
            End If
        Else
            C068.Text = String.Format("{0:###,###,###,##0}", CDec(C068.Text))
        End If
        ' C106, C071, C601, C602 and C073 are the five boxes added into C074.
        C106.Text = StrConv(C106.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C106.Text, Nothing) = False) Then
            C106.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C106
            End If
        Else
            C106.Text = String.Format("{0:###,###,###,##0}", CDec(C106.Text))
        End If
        C071.Text = StrConv(C071.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C071.Text, Nothing) = False) Then
            C071.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C071
            End If
        Else
            C071.Text = String.Format("{0:###,###,###,##0}", CDec(C071.Text))
        End If
        C601.Text = StrConv(C601.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C601.Text, Nothing) = False) Then
            C601.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C601
            End If
        Else
            C601.Text = String.Format("{0:###,###,###,##0}", CDec(C601.Text))
        End If
        C602.Text = StrConv(C602.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C602.Text, Nothing) = False) Then
            C602.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C602
            End If
        Else
            C602.Text = String.Format("{0:###,###,###,##0}", CDec(C602.Text))
        End If
        ' C073 is the last box checked. After its block, every box in the sequence holds either
        ' separator-formatted text or "0". The Decimal.Parse calls in the totals below depend on
        ' that.
        C073.Text = StrConv(C073.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(C073.Text, Nothing) = False) Then
            C073.Text = 0
            If (err = False) Then
                err = True
                objErrTextBox = C073
            End If
        Else
            C073.Text = String.Format("{0:###,###,###,##0}", CDec(C073.Text))
        End If

        '合計部散布
        C036.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(C031.Text) + Decimal.Parse(C032.Text) _
            + Decimal.Parse(C033.Text) + Decimal.Parse(C034.Text) + Decimal.Parse(C035.Text) + Decimal.Parse(C559.Text) + Decimal.Parse(C560.Text))

        ' Each total parses the formatted text of its boxes again. Decimal.Parse accepts the group
        ' separators written above, and reset boxes read as 0. As a result, a box that failed its
        ' own check cannot make a total throw. For example, C043 "1,000", C044 "2,500" and the
        ' other five boxes at "0" give 3,500, shown as "3,500". The totals are computed whether or
        ' not err has been set.
        C048.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(C043.Text) + Decimal.Parse(C044.Text) _
            + Decimal.Parse(C045.Text) + Decimal.Parse(C046.Text) + Decimal.Parse(C047.Text) + Decimal.Parse(C562.Text) + Decimal.Parse(C563.Text))

        ' C572 adds a straight run of seven boxes, C565 through C571. C580 below does the same for
        ' C573 through C579.
        C572.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(C565.Text) + Decimal.Parse(C566.Text) _
            + Decimal.Parse(C567.Text) + Decimal.Parse(C568.Text) + Decimal.Parse(C569.Text) + Decimal.Parse(C570.Text) + Decimal.Parse(C571.Text))

        ' A negative entry lowers the total. For example, C573 at 5,000 and C574 at -1,200, with
        ' the other five boxes at "0", give "3,800". A total can therefore be negative and keeps
        ' its minus sign in the same format.
        C580.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(C573.Text) + Decimal.Parse(C574.Text) _
            + Decimal.Parse(C575.Text) + Decimal.Parse(C576.Text) + Decimal.Parse(C577.Text) + Decimal.Parse(C578.Text) + Decimal.Parse(C579.Text))

        ' C379 combines two numbering ranges: C375 through C378 and C581 through C583. Nothing
        ' links a box's check block to the total it feeds. A box added to a row must be given its
        ' own check block above and also be added to this expression, or its value will not reach
        ' the total.
        C379.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(C375.Text) + Decimal.Parse(C376.Text) _
            + Decimal.Parse(C377.Text) + Decimal.Parse(C378.Text) + Decimal.Parse(C581.Text) + Decimal.Parse(C582.Text) + Decimal.Parse(C583.Text))

        ' C395 combines C391 through C394 with C584 through C586. This is the same mix of ranges
        ' as C379, one row further on.
        C395.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(C391.Text) + Decimal.Parse(C392.Text) _
            + Decimal.Parse(C393.Text) + Decimal.Parse(C394.Text) + Decimal.Parse(C584.Text) + Decimal.Parse(C585.Text) + Decimal.Parse(C586.Text))

        ' C403 combines C399 through C402 with C587 through C589.
        C403.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(C399.Text) + Decimal.Parse(C400.Text) _
            + Decimal.Parse(C401.Text) + Decimal.Parse(C402.Text) + Decimal.Parse(C587.Text) + Decimal.Parse(C588.Text) + Decimal.Parse(C589.Text))

        ' C419 combines C415 through C418 with C590 through C592.
        C419.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(C415.Text) + Decimal.Parse(C416.Text) _
            + Decimal.Parse(C417.Text) + Decimal.Parse(C418.Text) + Decimal.Parse(C590.Text) + Decimal.Parse(C591.Text) + Decimal.Parse(C592.Text))

        ' C425 combines C420 through C424 with C593 and C594. This is five boxes from the first
        ' range and two from the second, unlike the four-and-three split of the rows above.
        C425.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(C420.Text) + Decimal.Parse(C421.Text) _
            + Decimal.Parse(C422.Text) + Decimal.Parse(C423.Text) + Decimal.Parse(C424.Text) + Decimal.Parse(C593.Text) + Decimal.Parse(C594.Text))

        ' C437 combines C432 through C436 with C595 and C596, the same five-and-two split as C425.
        C437.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(C432.Text) + Decimal.Parse(C433.Text) _
            + Decimal.Parse(C434.Text) + Decimal.Parse(C435.Text) + Decimal.Parse(C436.Text) + Decimal.Parse(C595.Text) + Decimal.Parse(C596.Text))

        ' C069 and C074 each add five boxes instead of seven. For example, C105 "10,000", C066
        ' "250" and the other three boxes at "0" make C069 show "10,250".
        C069.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(C105.Text) + Decimal.Parse(C066.Text) _
            + Decimal.Parse(C068.Text) + Decimal.Parse(C599.Text) + Decimal.Parse(C600.Text))

        C074.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(C106.Text) + Decimal.Parse(C071.Text) _
            + Decimal.Parse(C073.Text) + Decimal.Parse(C601.Text) + Decimal.Parse(C602.Text))

        ' The three message boxes are not numeric and are not part of the check sequence. Each
        ' box's text is passed to cm.StrCut together with that box's own MaxLength, and the text
        ' is replaced by the result. This runs on every call, including when err is set, so it has
        ' already happened before any dialog appears.
        MSG201.Text = cm.StrCut(MSG201.Text, MSG201.MaxLength)
        MSG202.Text = cm.StrCut(MSG202.Text, MSG202.MaxLength)
        MSG203.Text = cm.StrCut(MSG203.Text, MSG203.MaxLength)

        ' Only err decides the outcome. The totals and the message-box processing above have
        ' already run in both branches, so the page looks the same apart from the dialog and the
        ' focus.
        If (err = True) Then
            ' JMsgBox receives a title and a general request to check the input. It is not told
            ' which box failed, so the focus set on the next line is the only pointer to the
            ' rejected entry.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' objErrTextBox cannot be Nothing here, because it is assigned in the same step that
            ' first sets err. Focus goes to the first failing box in check order. By now that box
            ' shows "0" instead of the rejected text.
            objErrTextBox.Focus()
            Gamen_Check = False
        Else
            ' This branch is reached only when every box in the sequence passed. Each input box
            ' then holds separator-formatted text, and each total matches the boxes it adds.
            Gamen_Check = True
        End If
    End Function

End Class
