' Normalizes and checks the numeric text boxes of an entry page, then rebuilds the page's total
' boxes from them. Gamen_Check walks five groups of input boxes in a fixed order and rewrites each
' one in place. Text that parses as a decimal is reformatted with digit grouping; anything else is
' replaced by "0" and marks the check as failed. Once every input box holds parseable text, it
' sums the boxes into subtotal boxes, and each group's grand totals read subtotals written a few
' lines earlier. Three message boxes are then passed through cm.StrCut, and the function reports
' failure, with focus on the first bad box, or success.
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls

Partial Public Class GC0画53
    Inherits System.Web.UI.Page

    '---------------------------------------------------------------------------
    '   Check  内部変数異常値セット（セットした場合、項目へ遷移）
    '---------------------------------------------------------------------------
    Private Function Gamen_Check() As Boolean

        ' Errsw turns True at the first box that fails to parse and is never reset, so it ends
        ' True if any numeric box failed. It is the function's only error flag and alone decides
        ' the return value and whether the message is raised at the end.
        Dim Errsw As Boolean = False
        ' ErrFcs keeps only the first failing box, because each failure block assigns it only
        ' while Errsw is still False. C075 is checked first and C506 last, so a bad C075 wins over
        ' a bad C506. It is set in the same step as Errsw, so it is non-null whenever Errsw is
        ' True, which the Focus call at the end relies on.
        Dim ErrFcs As TextBox = Nothing

        '1. 数値項目未入力の場合、ゼロをセット

        C075.Text = StrConv(C075.Text, VbStrConv.Narrow) + ""
        ' The narrow conversion runs first so that full-width input can pass Decimal.TryParse. For
        ' example, "１，２３４" becomes "1,234", which Decimal.TryParse accepts and Decimal.Parse reads as
        ' 1234 under a culture that groups digits with commas. An empty box fails Decimal.TryParse, so a
        ' blank field is both set to "0" and counted as an error.
        If Decimal.TryParse(C075.Text, Nothing) = False Then
            '数値変換
            C075.Text = 0
            ' Only the first failure is recorded. Later bad boxes are still zeroed but leave Errsw
            ' and ErrFcs untouched, so checking carries on through every box instead of stopping
            ' at the first error.
            If Errsw = False Then
                Errsw = True
                ErrFcs = C075
            End If
        Else
            ' Parsed text is rewritten as a grouped whole number. The pattern has no decimal part,
            ' so fractions are rounded in the stored text itself: 1234.6 is stored as "1,235", and
            ' that rounded text, not the typed value, is what the totals read later. The trailing
            ' zero placeholder makes a value of zero show as "0", and a negative value keeps its
            ' sign, so -1234 becomes "-1,234".
            C075.Text = String.Format("{0:###,###,##0}", CDec(C075.Text))
        End If
        ' The second and third boxes of each triple use the longer pattern. Both patterns group
        ' digits in threes, and neither caps the number of digits, because integer digits beyond
        ' the placeholders are still printed. So 1234567890 comes out as "1,234,567,890" under
        ' either pattern.
        C076.Text = StrConv(C076.Text, VbStrConv.Narrow) + ""
        ' Decimal.TryParse uses the current culture and accepts surrounding spaces, a leading or
        ' trailing sign, one decimal point and group separators. Text already formatted by an
        ' earlier run, such as "12,345", therefore parses again and stays the same when the check
        ' runs a second time. Letters, a second decimal point or a lone sign make it fail.
        If Decimal.TryParse(C076.Text, Nothing) = False Then
            '数値変換
            C076.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C076
            End If
        Else
            C076.Text = String.Format("{0:###,###,###,##0}", CDec(C076.Text))
        End If
        ' C075, C076 and C077 form the first triple of the first group. Each position of the
        ' triple feeds its own subtotal further down: the first into C084, the second into C085
        ' and the third into C086.
        C077.Text = StrConv(C077.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C077.Text, Nothing) = False Then
            '数値変換
            C077.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C077
            End If
        Else
            C077.Text = String.Format("{0:###,###,###,##0}", CDec(C077.Text))
        End If
        ' This is the second triple of the first group. C078 joins C075 and C081 in C084, C079
        ' joins C076 and C082 in C085, and C080 joins C077 and C083 in C086.
        C078.Text = StrConv(C078.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C078.Text, Nothing) = False Then
            '数値変換
            C078.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C078
            End If
        Else
            C078.Text = String.Format("{0:###,###,##0}", CDec(C078.Text))
        End If
        ' Full-width input such as "１２．７" narrows to "12.7", parses, and is stored as "13". Any
        ' later arithmetic on C079 sees 13, not 12.7.
        C079.Text = StrConv(C079.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C079.Text, Nothing) = False Then
            '数値変換
            C079.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C079
            End If
        Else
            C079.Text = String.Format("{0:###,###,###,##0}", CDec(C079.Text))
        End If
        C080.Text = StrConv(C080.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C080.Text, Nothing) = False Then
            '数値変換
            C080.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C080
            End If
        Else
            C080.Text = String.Format("{0:###,###,###,##0}", CDec(C080.Text))
        End If
        ' This is the third triple of the first group. After it, C084 to C086 have all their
        ' inputs, but the sums are not taken until every numeric box in the function has been
        ' normalized.
        C081.Text = StrConv(C081.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C081.Text, Nothing) = False Then
            '数値変換
            C081.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C081
            End If
        Else
            C081.Text = String.Format("{0:###,###,##0}", CDec(C081.Text))
        End If
        ' Traced failure: a typed "12a" fails TryParse here, so C082 is set to "0". If no earlier
        ' box failed, C082 also becomes the box that receives focus.
        C082.Text = StrConv(C082.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C082.Text, Nothing) = False Then
            '数値変換
            C082.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C082
            End If
        Else
            C082.Text = String.Format("{0:###,###,###,##0}", CDec(C082.Text))
        End If
        C083.Text = StrConv(C083.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C083.Text, Nothing) = False Then
            '数値変換
            C083.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C083
            End If
        Else
            C083.Text = String.Format("{0:###,###,###,##0}", CDec(C083.Text))
        End If
        ' C087 to C089 and the boxes after them feed the second-stage totals C090 to C092 rather
        ' than the subtotals. C087 is added into C090 and C089 into C092.
        C087.Text = StrConv(C087.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C087.Text, Nothing) = False Then
            '数値変換
            C087.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C087
            End If
        Else
            C087.Text = String.Format("{0:###,###,##0}", CDec(C087.Text))
        End If
        C088.Text = StrConv(C088.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C088.Text, Nothing) = False Then
            '数値変換
            C088.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C088
            End If
        Else
            C088.Text = String.Format("{0:###,###,###,##0}", CDec(C088.Text))
        End If
        C089.Text = StrConv(C089.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C089.Text, Nothing) = False Then
            '数値変換
            C089.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C089
            End If
        Else
            C089.Text = String.Format("{0:###,###,###,##0}", CDec(C089.Text))
        End If
        ' C107 to C112 continue the first group out of numeric sequence, checked after C089 and
        ' before the C603 group. In the totals, C109 goes into C092, C110 into C090, C111 into
        ' C091 and C112 into C092.
        C107.Text = StrConv(C107.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C107.Text, Nothing) = False Then
            '数値変換
            C107.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C107
            End If
        Else
            C107.Text = String.Format("{0:###,###,##0}", CDec(C107.Text))
        End If
        C108.Text = StrConv(C108.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C108.Text, Nothing) = False Then
            '数値変換
            C108.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C108
            End If
        Else
            C108.Text = String.Format("{0:###,###,###,##0}", CDec(C108.Text))
        End If
        C109.Text = StrConv(C109.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C109.Text, Nothing) = False Then
            '数値変換
            C109.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C109
            End If
        Else
            C109.Text = String.Format("{0:###,###,###,##0}", CDec(C109.Text))
        End If
        C110.Text = StrConv(C110.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C110.Text, Nothing) = False Then
            '数値変換
            C110.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C110
            End If
        Else
            C110.Text = String.Format("{0:###,###,##0}", CDec(C110.Text))
        End If
        C111.Text = StrConv(C111.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C111.Text, Nothing) = False Then
            '数値変換
            C111.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C111
            End If
        Else
            C111.Text = String.Format("{0:###,###,###,##0}", CDec(C111.Text))
        End If
        C112.Text = StrConv(C112.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C112.Text, Nothing) = False Then
            '数値変換
            C112.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C112
            End If
        Else
            C112.Text = String.Format("{0:###,###,###,##0}", CDec(C112.Text))
        End If
        ' The second group starts here and repeats the first group's layout with contiguous
        ' numbers. Triples C603–C605, C606–C608 and C609–C611 feed subtotals C612–C614, and C615
        ' to C623 feed totals C624–C626. Its boxes are checked after all of the first group's, so
        ' a failure here takes focus only when the first group parsed without error.
        C603.Text = StrConv(C603.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C603.Text, Nothing) = False Then
            '数値変換
            C603.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C603
            End If
        Else
            C603.Text = String.Format("{0:###,###,##0}", CDec(C603.Text))
        End If
        C604.Text = StrConv(C604.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C604.Text, Nothing) = False Then
            '数値変換
            C604.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C604
            End If
        Else
            C604.Text = String.Format("{0:###,###,###,##0}", CDec(C604.Text))
        End If
        C605.Text = StrConv(C605.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C605.Text, Nothing) = False Then
            '数値変換
            C605.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C605
            End If
        Else
            C605.Text = String.Format("{0:###,###,###,##0}", CDec(C605.Text))
        End If
        C606.Text = StrConv(C606.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C606.Text, Nothing) = False Then
            '数値変換
            C606.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C606
            End If
        Else
            C606.Text = String.Format("{0:###,###,##0}", CDec(C606.Text))
        End If
        C607.Text = StrConv(C607.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C607.Text, Nothing) = False Then
            '数値変換
            C607.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C607
            End If
        Else
            C607.Text = String.Format("{0:###,###,###,##0}", CDec(C607.Text))
        End If
        C608.Text = StrConv(C608.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C608.Text, Nothing) = False Then
            '数値変換
            C608.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C608
            End If
        Else
            C608.Text = String.Format("{0:###,###,###,##0}", CDec(C608.Text))
        End If
        C609.Text = StrConv(C609.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C609.Text, Nothing) = False Then
            '数値変換
            C609.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C609
            End If
        Else
            C609.Text = String.Format("{0:###,###,##0}", CDec(C609.Text))
        End If
        C610.Text = StrConv(C610.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C610.Text, Nothing) = False Then
            '数値変換
            C610.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C610
            End If
        Else
            C610.Text = String.Format("{0:###,###,###,##0}", CDec(C610.Text))
        End If
        C611.Text = StrConv(C611.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C611.Text, Nothing) = False Then
            '数値変換
            C611.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C611
            End If
        Else
            C611.Text = String.Format("{0:###,###,###,##0}", CDec(C611.Text))
        End If
        ' C615 to C617 play the part that C087 to C089 play in the first group. C615 goes into
        ' C624 and C617 into C626.
        C615.Text = StrConv(C615.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C615.Text, Nothing) = False Then
            '数値変換
            C615.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C615
            End If
        Else
            C615.Text = String.Format("{0:###,###,##0}", CDec(C615.Text))
        End If
        C616.Text = StrConv(C616.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C616.Text, Nothing) = False Then
            '数値変換
            C616.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C616
            End If
        Else
            C616.Text = String.Format("{0:###,###,###,##0}", CDec(C616.Text))
        End If
        C617.Text = StrConv(C617.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C617.Text, Nothing) = False Then
            '数値変換
            C617.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C617
            End If
        Else
            C617.Text = String.Format("{0:###,###,###,##0}", CDec(C617.Text))
        End If
        ' C618 to C620 sit where C107 to C109 sit in the first group, and C620 goes into C626.
        C618.Text = StrConv(C618.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C618.Text, Nothing) = False Then
            '数値変換
            C618.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C618
            End If
        Else
            C618.Text = String.Format("{0:###,###,##0}", CDec(C618.Text))
        End If
        C619.Text = StrConv(C619.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C619.Text, Nothing) = False Then
            '数値変換
            C619.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C619
            End If
        Else
            C619.Text = String.Format("{0:###,###,###,##0}", CDec(C619.Text))
        End If
        C620.Text = StrConv(C620.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C620.Text, Nothing) = False Then
            '数値変換
            C620.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C620
            End If
        Else
            C620.Text = String.Format("{0:###,###,###,##0}", CDec(C620.Text))
        End If
        ' C621 to C623 line up with C110 to C112: C621 goes into C624, C622 into C625 and C623
        ' into C626.
        C621.Text = StrConv(C621.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C621.Text, Nothing) = False Then
            '数値変換
            C621.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C621
            End If
        Else
            C621.Text = String.Format("{0:###,###,##0}", CDec(C621.Text))
        End If
        C622.Text = StrConv(C622.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C622.Text, Nothing) = False Then
            '数値変換
            C622.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C622
            End If
        Else
            C622.Text = String.Format("{0:###,###,###,##0}", CDec(C622.Text))
        End If
        C623.Text = StrConv(C623.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C623.Text, Nothing) = False Then
            '数値変換
            C623.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C623
            End If
        Else
            C623.Text = String.Format("{0:###,###,###,##0}", CDec(C623.Text))
        End If
        ' The third group is checked after the C603 group even though its numbers are lower. C438
        ' to C446 feed subtotals C447–C449, and C450 to C458 feed totals C459–C461. Check order,
        ' not box number, decides which failing box receives focus, so a bad C603 wins over a bad
        ' C438.
        C438.Text = StrConv(C438.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C438.Text, Nothing) = False Then
            '数値変換
            C438.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C438
            End If
        Else
            C438.Text = String.Format("{0:###,###,##0}", CDec(C438.Text))
        End If
        C439.Text = StrConv(C439.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C439.Text, Nothing) = False Then
            '数値変換
            C439.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C439
            End If
        Else
            C439.Text = String.Format("{0:###,###,###,##0}", CDec(C439.Text))
        End If
        C440.Text = StrConv(C440.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C440.Text, Nothing) = False Then
            '数値変換
            C440.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C440
            End If
        Else
            C440.Text = String.Format("{0:###,###,###,##0}", CDec(C440.Text))
        End If
        C441.Text = StrConv(C441.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C441.Text, Nothing) = False Then
            '数値変換
            C441.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C441
            End If
        Else
            C441.Text = String.Format("{0:###,###,##0}", CDec(C441.Text))
        End If
        C442.Text = StrConv(C442.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C442.Text, Nothing) = False Then
            '数値変換
            C442.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C442
            End If
        Else
            C442.Text = String.Format("{0:###,###,###,##0}", CDec(C442.Text))
        End If
        C443.Text = StrConv(C443.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C443.Text, Nothing) = False Then
            '数値変換
            C443.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C443
            End If
        Else
            C443.Text = String.Format("{0:###,###,###,##0}", CDec(C443.Text))
        End If
        C444.Text = StrConv(C444.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C444.Text, Nothing) = False Then
            '数値変換
            C444.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C444
            End If
        Else
            C444.Text = String.Format("{0:###,###,##0}", CDec(C444.Text))
        End If
        C445.Text = StrConv(C445.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C445.Text, Nothing) = False Then
            '数値変換
            C445.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C445
            End If
        Else
            C445.Text = String.Format("{0:###,###,###,##0}", CDec(C445.Text))
        End If
        C446.Text = StrConv(C446.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C446.Text, Nothing) = False Then
            '数値変換
            C446.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C446
            End If
        Else
            C446.Text = String.Format("{0:###,###,###,##0}", CDec(C446.Text))
        End If
        C450.Text = StrConv(C450.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C450.Text, Nothing) = False Then
            '数値変換
            C450.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C450
            End If
        Else
            C450.Text = String.Format("{0:###,###,##0}", CDec(C450.Text))
        End If
        C451.Text = StrConv(C451.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C451.Text, Nothing) = False Then
            '数値変換
            C451.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C451
            End If
        Else
            C451.Text = String.Format("{0:###,###,###,##0}", CDec(C451.Text))
        End If
        C452.Text = StrConv(C452.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C452.Text, Nothing) = False Then
            '数値変換
            C452.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C452
            End If
        Else
            C452.Text = String.Format("{0:###,###,###,##0}", CDec(C452.Text))
        End If
        C453.Text = StrConv(C453.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C453.Text, Nothing) = False Then
            '数値変換
            C453.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C453
            End If
        Else
            C453.Text = String.Format("{0:###,###,##0}", CDec(C453.Text))
        End If
        C454.Text = StrConv(C454.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C454.Text, Nothing) = False Then
            '数値変換
            C454.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C454
            End If
        Else
            C454.Text = String.Format("{0:###,###,###,##0}", CDec(C454.Text))
        End If
        C455.Text = StrConv(C455.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C455.Text, Nothing) = False Then
            '数値変換
            C455.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C455
            End If
        Else
            C455.Text = String.Format("{0:###,###,###,##0}", CDec(C455.Text))
        End If
        C456.Text = StrConv(C456.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C456.Text, Nothing) = False Then
            '数値変換
            C456.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C456
            End If
        Else
            C456.Text = String.Format("{0:###,###,##0}", CDec(C456.Text))
        End If
        C457.Text = StrConv(C457.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C457.Text, Nothing) = False Then
            '数値変換
            C457.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C457
            End If
        Else
            C457.Text = String.Format("{0:###,###,###,##0}", CDec(C457.Text))
        End If
        C458.Text = StrConv(C458.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C458.Text, Nothing) = False Then
            '数値変換
            C458.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C458
            End If
        Else
            C458.Text = String.Format("{0:###,###,###,##0}", CDec(C458.Text))
        End If
        ' The fourth group has the same shape as the groups before it. C462 to C470 feed subtotals
        ' C471–C473, and C474 to C482 feed totals C483–C485.
        C462.Text = StrConv(C462.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C462.Text, Nothing) = False Then
            '数値変換
            C462.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C462
            End If
        Else
            C462.Text = String.Format("{0:###,###,##0}", CDec(C462.Text))
        End If
        C463.Text = StrConv(C463.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C463.Text, Nothing) = False Then
            '数値変換
            C463.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C463
            End If
        Else
            C463.Text = String.Format("{0:###,###,###,##0}", CDec(C463.Text))
        End If
        C464.Text = StrConv(C464.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C464.Text, Nothing) = False Then
            '数値変換
            C464.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C464
            End If
        Else
            C464.Text = String.Format("{0:###,###,###,##0}", CDec(C464.Text))
        End If
        C465.Text = StrConv(C465.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C465.Text, Nothing) = False Then
            '数値変換
            C465.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C465
            End If
        Else
            C465.Text = String.Format("{0:###,###,##0}", CDec(C465.Text))
        End If
        C466.Text = StrConv(C466.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C466.Text, Nothing) = False Then
            '数値変換
            C466.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C466
            End If
        Else
            C466.Text = String.Format("{0:###,###,###,##0}", CDec(C466.Text))
        End If
        C467.Text = StrConv(C467.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C467.Text, Nothing) = False Then
            '数値変換
            C467.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C467
            End If
        Else
            C467.Text = String.Format("{0:###,###,###,##0}", CDec(C467.Text))
        End If
        C468.Text = StrConv(C468.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C468.Text, Nothing) = False Then
            '数値変換
            C468.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C468
            End If
        Else
            C468.Text = String.Format("{0:###,###,##0}", CDec(C468.Text))
        End If
        C469.Text = StrConv(C469.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C469.Text, Nothing) = False Then
            '数値変換
            C469.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C469
            End If
        Else
            C469.Text = String.Format("{0:###,###,###,##0}", CDec(C469.Text))
        End If
        C470.Text = StrConv(C470.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C470.Text, Nothing) = False Then
            '数値変換
            C470.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C470
            End If
        Else
            C470.Text = String.Format("{0:###,###,###,##0}", CDec(C470.Text))
        End If
        C474.Text = StrConv(C474.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C474.Text, Nothing) = False Then
            '数値変換
            C474.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C474
            End If
        Else
            C474.Text = String.Format("{0:###,###,##0}", CDec(C474.Text))
        End If
        C475.Text = StrConv(C475.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C475.Text, Nothing) = False Then
            '数値変換
            C475.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C475
            End If
        Else
            C475.Text = String.Format("{0:###,###,###,##0}", CDec(C475.Text))
        End If
        C476.Text = StrConv(C476.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C476.Text, Nothing) = False Then
            '数値変換
            C476.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C476
            End If
        Else
            C476.Text = String.Format("{0:###,###,###,##0}", CDec(C476.Text))
        End If
        C477.Text = StrConv(C477.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C477.Text, Nothing) = False Then
            '数値変換
            C477.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C477
            End If
        Else
            C477.Text = String.Format("{0:###,###,##0}", CDec(C477.Text))
        End If
        C478.Text = StrConv(C478.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C478.Text, Nothing) = False Then
            '数値変換
            C478.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C478
            End If
        Else
            C478.Text = String.Format("{0:###,###,###,##0}", CDec(C478.Text))
        End If
        C479.Text = StrConv(C479.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C479.Text, Nothing) = False Then
            '数値変換
            C479.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C479
            End If
        Else
            C479.Text = String.Format("{0:###,###,###,##0}", CDec(C479.Text))
        End If
        C480.Text = StrConv(C480.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C480.Text, Nothing) = False Then
            '数値変換
            C480.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C480
            End If
        Else
            C480.Text = String.Format("{0:###,###,##0}", CDec(C480.Text))
        End If
        C481.Text = StrConv(C481.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C481.Text, Nothing) = False Then
            '数値変換
            C481.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C481
            End If
        Else
            C481.Text = String.Format("{0:###,###,###,##0}", CDec(C481.Text))
        End If
        C482.Text = StrConv(C482.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C482.Text, Nothing) = False Then
            '数値変換
            C482.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C482
            End If
        Else
            C482.Text = String.Format("{0:###,###,###,##0}", CDec(C482.Text))
        End If
        ' The fifth and last group follows the same shape. C486 to C494 feed subtotals C495–C497,
        ' and C498 to C506 feed totals C507–C509.
        C486.Text = StrConv(C486.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C486.Text, Nothing) = False Then
            '数値変換
            C486.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C486
            End If
        Else
            C486.Text = String.Format("{0:###,###,##0}", CDec(C486.Text))
        End If
        C487.Text = StrConv(C487.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C487.Text, Nothing) = False Then
            '数値変換
            C487.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C487
            End If
        Else
            C487.Text = String.Format("{0:###,###,###,##0}", CDec(C487.Text))
        End If
        C488.Text = StrConv(C488.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C488.Text, Nothing) = False Then
            '数値変換
            C488.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C488
            End If
        Else
            C488.Text = String.Format("{0:###,###,###,##0}", CDec(C488.Text))
        End If
        C489.Text = StrConv(C489.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C489.Text, Nothing) = False Then
            '数値変換
            C489.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C489
            End If
        Else
            C489.Text = String.Format("{0:###,###,##0}", CDec(C489.Text))
        End If
        C490.Text = StrConv(C490.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C490.Text, Nothing) = False Then
            '数値変換
            C490.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C490
            End If
        Else
            C490.Text = String.Format("{0:###,###,###,##0}", CDec(C490.Text))
        End If
        C491.Text = StrConv(C491.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C491.Text, Nothing) = False Then
            '数値変換
            C491.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C491
            End If
        Else
            C491.Text = String.Format("{0:###,###,###,##0}", CDec(C491.Text))
        End If
        C492.Text = StrConv(C492.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C492.Text, Nothing) = False Then
            '数値変換
            C492.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C492
            End If
        Else
            C492.Text = String.Format("{0:###,###,##0}", CDec(C492.Text))
        End If
        C493.Text = StrConv(C493.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C493.Text, Nothing) = False Then
            '数値変換
            C493.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C493
            End If
        Else
            C493.Text = String.Format("{0:###,###,###,##0}", CDec(C493.Text))
        End If
        C494.Text = StrConv(C494.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C494.Text, Nothing) = False Then
            '数値変換
            C494.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C494
            End If
        Else
            C494.Text = String.Format("{0:###,###,###,##0}", CDec(C494.Text))
        End If
        C498.Text = StrConv(C498.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C498.Text, Nothing) = False Then
            '数値変換
            C498.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C498
            End If
        Else
            C498.Text = String.Format("{0:###,###,##0}", CDec(C498.Text))
        End If
        C499.Text = StrConv(C499.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C499.Text, Nothing) = False Then
            '数値変換
            C499.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C499
            End If
        Else
            C499.Text = String.Format("{0:###,###,###,##0}", CDec(C499.Text))
        End If
        C500.Text = StrConv(C500.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C500.Text, Nothing) = False Then
            '数値変換
            C500.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C500
            End If
        Else
            C500.Text = String.Format("{0:###,###,###,##0}", CDec(C500.Text))
        End If
        C501.Text = StrConv(C501.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C501.Text, Nothing) = False Then
            '数値変換
            C501.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C501
            End If
        Else
            C501.Text = String.Format("{0:###,###,##0}", CDec(C501.Text))
        End If
        C502.Text = StrConv(C502.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C502.Text, Nothing) = False Then
            '数値変換
            C502.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C502
            End If
        Else
            C502.Text = String.Format("{0:###,###,###,##0}", CDec(C502.Text))
        End If
        C503.Text = StrConv(C503.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C503.Text, Nothing) = False Then
            '数値変換
            C503.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C503
            End If
        Else
            C503.Text = String.Format("{0:###,###,###,##0}", CDec(C503.Text))
        End If
        C504.Text = StrConv(C504.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C504.Text, Nothing) = False Then
            '数値変換
            C504.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C504
            End If
        Else
            C504.Text = String.Format("{0:###,###,##0}", CDec(C504.Text))
        End If
        C505.Text = StrConv(C505.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C505.Text, Nothing) = False Then
            '数値変換
            C505.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C505
            End If
        Else
            C505.Text = String.Format("{0:###,###,###,##0}", CDec(C505.Text))
        End If
        ' C506 is the last box checked, so it can receive focus only when every other numeric box
        ' parsed. After this block, each input box holds either "0" or text this function
        ' formatted, which is why the Decimal.Parse calls below can run without a TryParse guard.
        C506.Text = StrConv(C506.Text, VbStrConv.Narrow) + ""
        If Decimal.TryParse(C506.Text, Nothing) = False Then
            '数値変換
            C506.Text = 0
            If Errsw = False Then
                Errsw = True
                ErrFcs = C506
            End If
        Else
            C506.Text = String.Format("{0:###,###,###,##0}", CDec(C506.Text))
        End If

        '---入力項目計 --------------------------------------------------
        C084.Text = String.Format("{0:###,###,##0}", Decimal.Parse(C075.Text) + Decimal.Parse(C078.Text) + Decimal.Parse(C081.Text)) + ""
        ' The subtotals read back the formatted text, so a failed box counts as 0 and a fractional
        ' entry counts at its rounded value. For example, C076 "1,000", C079 "250" and C082 "0"
        ' give C085 "1,250". Decimal.Parse uses the current culture, which matches the group
        ' separator String.Format just wrote.
        C085.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(C076.Text) + Decimal.Parse(C079.Text) + Decimal.Parse(C082.Text)) + ""
        ' The totals are computed even when Errsw is True, so after a failed check the page still
        ' shows totals in which every bad box counts as zero.
        C086.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(C077.Text) + Decimal.Parse(C080.Text) + Decimal.Parse(C083.Text)) + ""
        ' C090 reads C084, written just above, so the subtotal lines must stay ahead of the
        ' grand-total lines. Moved above them, this line would sum whatever C084 held from the
        ' previous check. With C084 "1,250", C087 "30" and C110 "20", C090 becomes "1,300".
        C090.Text = String.Format("{0:###,###,##0}", Decimal.Parse(C084.Text) + Decimal.Parse(C087.Text) + Decimal.Parse(C110.Text)) + ""
        ' The middle total has only two terms: subtotal C085 plus C111. For example, "1,250" plus
        ' "5" gives "1,255".
        C091.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(C085.Text) + Decimal.Parse(C111.Text)) + ""
        ' The third total has four terms: C086 plus C089, C109 and C112. Any box added to these
        ' sums must first be normalized in the checks above. Otherwise Decimal.Parse would see raw
        ' input and throw a FormatException on text such as a blank box.
        C092.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(C086.Text) + Decimal.Parse(C089.Text) + Decimal.Parse(C109.Text) + Decimal.Parse(C112.Text)) + ""

        ' The second group's subtotals use the same position-by-position sums as C084 to C086. For
        ' example, C603 "100", C606 "2,000" and C609 "0" give C612 "2,100".
        C612.Text = String.Format("{0:###,###,##0}", Decimal.Parse(C603.Text) + Decimal.Parse(C606.Text) + Decimal.Parse(C609.Text)) + ""
        ' Results keep the same pattern as the input boxes of the same position: short for the
        ' first position, wide for the second and third.
        C613.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(C604.Text) + Decimal.Parse(C607.Text) + Decimal.Parse(C610.Text)) + ""
        C614.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(C605.Text) + Decimal.Parse(C608.Text) + Decimal.Parse(C611.Text)) + ""
        ' This line depends on C612 written just above and mirrors C090: the subtotal plus C615
        ' and C621.
        C624.Text = String.Format("{0:###,###,##0}", Decimal.Parse(C612.Text) + Decimal.Parse(C615.Text) + Decimal.Parse(C621.Text)) + ""
        ' This mirrors C091 with two terms only: subtotal C613 plus C622.
        C625.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(C613.Text) + Decimal.Parse(C622.Text)) + ""
        ' This mirrors C092 with four terms: subtotal C614 plus C617, C620 and C623.
        C626.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(C614.Text) + Decimal.Parse(C617.Text) + Decimal.Parse(C620.Text) + Decimal.Parse(C623.Text)) + ""
        ' These are the third group's subtotals, built from C438 to C446 in the same
        ' three-position pattern as the groups above.
        C447.Text = String.Format("{0:###,###,##0}", Decimal.Parse(C438.Text) + Decimal.Parse(C441.Text) + Decimal.Parse(C444.Text)) + ""
        C448.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(C439.Text) + Decimal.Parse(C442.Text) + Decimal.Parse(C445.Text)) + ""
        C449.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(C440.Text) + Decimal.Parse(C443.Text) + Decimal.Parse(C446.Text)) + ""
        ' This needs C447 from just above and adds C450 and C456 to it, like C090 does for the
        ' first group.
        C459.Text = String.Format("{0:###,###,##0}", Decimal.Parse(C447.Text) + Decimal.Parse(C450.Text) + Decimal.Parse(C456.Text)) + ""
        C460.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(C448.Text) + Decimal.Parse(C457.Text)) + ""
        ' This has four terms, like C092: subtotal C449 plus C452, C455 and C458.
        C461.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(C449.Text) + Decimal.Parse(C452.Text) + Decimal.Parse(C455.Text) + Decimal.Parse(C458.Text)) + ""

        ' Negative entries pass the check and subtract here. For example, C462 "5", C465 "-2" and
        ' C468 "0" give C471 "3".
        C471.Text = String.Format("{0:###,###,##0}", Decimal.Parse(C462.Text) + Decimal.Parse(C465.Text) + Decimal.Parse(C468.Text)) + ""
        C472.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(C463.Text) + Decimal.Parse(C466.Text) + Decimal.Parse(C469.Text)) + ""
        C473.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(C464.Text) + Decimal.Parse(C467.Text) + Decimal.Parse(C470.Text)) + ""
        ' This needs C471 from just above and adds C474 and C480, following the same three-term
        ' rule as the other first-position totals.
        C483.Text = String.Format("{0:###,###,##0}", Decimal.Parse(C471.Text) + Decimal.Parse(C474.Text) + Decimal.Parse(C480.Text)) + ""
        C484.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(C472.Text) + Decimal.Parse(C481.Text)) + ""
        C485.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(C473.Text) + Decimal.Parse(C476.Text) + Decimal.Parse(C479.Text) + Decimal.Parse(C482.Text)) + ""

        ' These are the fifth group's subtotals, built from C486 to C494 by position.
        C495.Text = String.Format("{0:###,###,##0}", Decimal.Parse(C486.Text) + Decimal.Parse(C489.Text) + Decimal.Parse(C492.Text)) + ""
        C496.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(C487.Text) + Decimal.Parse(C490.Text) + Decimal.Parse(C493.Text)) + ""
        C497.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(C488.Text) + Decimal.Parse(C491.Text) + Decimal.Parse(C494.Text)) + ""
        ' This is the last total chain. No sum is checked against a limit, so an addition that
        ' exceeds the range of Decimal raises an OverflowException here instead of returning
        ' False.
        C507.Text = String.Format("{0:###,###,##0}", Decimal.Parse(C495.Text) + Decimal.Parse(C498.Text) + Decimal.Parse(C504.Text)) + ""
        C508.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(C496.Text) + Decimal.Parse(C505.Text)) + ""
        ' This has four terms, like the other third-position totals: C497 plus C500, C503 and
        ' C506.
        C509.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(C497.Text) + Decimal.Parse(C500.Text) + Decimal.Parse(C503.Text) + Decimal.Parse(C506.Text)) + ""

        '------------ メッセージバイト数チェック
        MSG301.Text = cm.StrCut(MSG301.Text, MSG301.MaxLength)
        ' Each message box is passed through cm.StrCut together with its own MaxLength, and the
        ' returned string replaces its text. These boxes never touch Errsw, so they cannot make
        ' the check fail.
        MSG302.Text = cm.StrCut(MSG302.Text, MSG302.MaxLength)
        ' This step runs whether or not a numeric box failed, so the message boxes are rewritten
        ' on both outcomes.
        MSG303.Text = cm.StrCut(MSG303.Text, MSG303.MaxLength)

        ' Errsw alone decides the result. A single bad box returns False, even though every other
        ' box was normalized and every total recomputed above.
        If Errsw = True Then
            ' JMsgBox is called once per check, not once per bad box. Its two string arguments
            ' read as a "data check" title and a request to review the entered content.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' ErrFcs is non-null here because it was assigned in the same block that set Errsw.
            ' Focus on an ASP.NET control asks the rendered page to put the cursor in that box
            ' when it loads.
            ErrFcs.Focus()
            ' Assigning to the function name sets the return value without leaving the function,
            ' so both branches fall through to End Function.
            Gamen_Check = False
        Else
            ' True means every numeric box parsed and all totals were rebuilt from the normalized
            ' text.
            Gamen_Check = True
        End If
    End Function
End Class
