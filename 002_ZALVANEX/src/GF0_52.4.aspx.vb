' Validates and recalculates a numeric entry screen on a web page. Gamen_Check visits every
' numeric text box in a fixed order. Each box is narrowed to half-width characters, reset to 0 if
' it does not parse, or otherwise rewritten as a whole number with thousands separators. It then
' adds those boxes into subtotals and grand totals in two separate blocks, writes each result back
' as formatted text, and cuts three remark boxes to their MaxLength. The first box that failed is
' remembered so that one warning can be shown, focus moved there, and False returned.
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Imports BL = ZALVANEX.BL0001
Imports CM = ZALVANEX.CMM

Partial Public Class GF0画52
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True only when every numeric box parsed. A bad box does not stop the pass: every box
    ''' is still normalised and every total recomputed, with bad entries counted as 0, even when the
    ''' result is False. The checks must come before the sums, because the sums call Decimal.Parse
    ''' on the box texts and rely on each one already holding a parseable number.
    ''' </summary>
    Private Function Gamen_Check() As Boolean

        ' Set by the first failed box and never cleared afterwards, so at the end it tells whether
        ' any box in the whole pass was rejected.
        Dim dataNothing As Boolean = False
        ' Holds the first failing box in check order, which is the box that later receives focus.
        ' It stays Nothing until a failure occurs and is only read when dataNothing is True.
        Dim txtH As TextBox = Nothing

        ' Narrowing first lets full-width digits, commas and signs pass Decimal.TryParse and
        ' Decimal.Parse. Without it, digits typed in full-width mode would be rejected as invalid.
        F65.Text = StrConv(F65.Text, VbStrConv.Narrow)
        ' An empty or blank box fails Decimal.TryParse too, so a cleared field is reset to 0 and reported
        ' like any other bad entry.
        If (Decimal.TryParse(F65.Text, Nothing) = False) Then
            ' Assigning the Integer 0 to Text relies on implicit conversion, so the box shows "0".
            ' That text parses cleanly when the totals below call Decimal.Parse on it.
            F65.Text = 0
            ' Only the first failure is recorded. Later failures are still reset to 0 but leave
            ' txtH pointing at the earlier box.
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F65
            End If
        Else
            ' The custom pattern has no decimal point, so fractions are rounded away: 1234.6
            ' becomes "1,235" and -5 stays "-5". Zero still shows "0" because of the final 0
            ' placeholder. The commas are accepted again by Decimal.Parse in the totals, so the
            ' text survives being parsed a second time.
            F65.Text = String.Format("{0:###,###,##0}", CDec(F65.Text))
        End If
        ' F71 joins F72 and F73 in the F74 subtotal. Its longer pattern gives the same text as the
        ' shorter one, because .NET keeps grouping integer digits beyond the placeholders:
        ' 1234567890 shows as "1,234,567,890" with either pattern.
        F71.Text = StrConv(F71.Text, VbStrConv.Narrow)
        ' Decimal.TryParse with no style argument accepts a leading sign, thousands separators and
        ' a decimal point in the current culture. This means a value already reformatted on an
        ' earlier pass, such as "1,234", parses again on the next one.
        If (Decimal.TryParse(F71.Text, Nothing) = False) Then
            F71.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F71
            End If
        Else
            F71.Text = String.Format("{0:###,###,###,##0}", CDec(F71.Text))
        End If

        ' F77, F78 and F79 are summed into F80, which in turn is one input of F82.
        F77.Text = StrConv(F77.Text, VbStrConv.Narrow)
        ' A rejected entry such as "12a" is not partly kept: the whole box becomes 0, and that 0
        ' is what the totals add.
        If (Decimal.TryParse(F77.Text, Nothing) = False) Then
            F77.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F77
            End If
        Else
            F77.Text = String.Format("{0:###,###,###,##0}", CDec(F77.Text))
        End If
        ' F83, F84 and F85 form the F86 subtotal, which F88 then builds on.
        F83.Text = StrConv(F83.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F83.Text, Nothing) = False) Then
            F83.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F83
            End If
        Else
            F83.Text = String.Format("{0:###,###,##0}", CDec(F83.Text))
        End If
        ' F90, F91 and F92 sum to F93, and F93 plus F130 gives F95.
        F90.Text = StrConv(F90.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F90.Text, Nothing) = False) Then
            F90.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F90
            End If
        Else
            F90.Text = String.Format("{0:###,###,###,##0}", CDec(F90.Text))
        End If
        ' F97, F98 and F99 sum to F100, the base of the F102 total.
        F97.Text = StrConv(F97.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F97.Text, Nothing) = False) Then
            F97.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F97
            End If
        Else
            F97.Text = String.Format("{0:###,###,###,##0}", CDec(F97.Text))
        End If
        ' F66, and the F72, F78, F84, F91 and F98 boxes that follow, are the second members of the
        ' six three-box subtotals F68, F74, F80, F86, F93 and F100.
        F66.Text = StrConv(F66.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F66.Text, Nothing) = False) Then
            F66.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F66
            End If
        Else
            F66.Text = String.Format("{0:###,###,##0}", CDec(F66.Text))
        End If
        F72.Text = StrConv(F72.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F72.Text, Nothing) = False) Then
            F72.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F72
            End If
        Else
            F72.Text = String.Format("{0:###,###,###,##0}", CDec(F72.Text))
        End If

        F78.Text = StrConv(F78.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F78.Text, Nothing) = False) Then
            F78.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F78
            End If
        Else
            F78.Text = String.Format("{0:###,###,###,##0}", CDec(F78.Text))
        End If
        F84.Text = StrConv(F84.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F84.Text, Nothing) = False) Then
            F84.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F84
            End If
        Else
            F84.Text = String.Format("{0:###,###,##0}", CDec(F84.Text))
        End If
        F91.Text = StrConv(F91.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F91.Text, Nothing) = False) Then
            F91.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F91
            End If
        Else
            F91.Text = String.Format("{0:###,###,###,##0}", CDec(F91.Text))
        End If
        F98.Text = StrConv(F98.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F98.Text, Nothing) = False) Then
            F98.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F98
            End If
        Else
            F98.Text = String.Format("{0:###,###,###,##0}", CDec(F98.Text))
        End If
        ' F67 and the boxes that follow up to F99 are the third members of those same six
        ' subtotals, so each subtotal is complete once this run has been checked.
        F67.Text = StrConv(F67.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F67.Text, Nothing) = False) Then
            F67.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F67
            End If
        Else
            F67.Text = String.Format("{0:###,###,##0}", CDec(F67.Text))
        End If
        F73.Text = StrConv(F73.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F73.Text, Nothing) = False) Then
            F73.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F73
            End If
        Else
            F73.Text = String.Format("{0:###,###,###,##0}", CDec(F73.Text))
        End If

        F79.Text = StrConv(F79.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F79.Text, Nothing) = False) Then
            F79.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F79
            End If
        Else
            F79.Text = String.Format("{0:###,###,###,##0}", CDec(F79.Text))
        End If
        F85.Text = StrConv(F85.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F85.Text, Nothing) = False) Then
            F85.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F85
            End If
        Else
            F85.Text = String.Format("{0:###,###,##0}", CDec(F85.Text))
        End If
        F92.Text = StrConv(F92.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F92.Text, Nothing) = False) Then
            F92.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F92
            End If
        Else
            F92.Text = String.Format("{0:###,###,###,##0}", CDec(F92.Text))
        End If
        F99.Text = StrConv(F99.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F99.Text, Nothing) = False) Then
            F99.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F99
            End If
        Else
            F99.Text = String.Format("{0:###,###,###,##0}", CDec(F99.Text))
        End If

        ' F69 is added straight into F70 alongside the F68 subtotal. F81, F87 and F101, checked
        ' just after, feed F82, F88 and F102 in the same direct way.
        F69.Text = StrConv(F69.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F69.Text, Nothing) = False) Then
            F69.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F69
            End If
        Else
            F69.Text = String.Format("{0:###,###,##0}", CDec(F69.Text))
        End If
        F75.Text = StrConv(F75.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F75.Text, Nothing) = False) Then
            F75.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F75
            End If
        Else
            F75.Text = String.Format("{0:###,###,###,##0}", CDec(F75.Text))
        End If

        F81.Text = StrConv(F81.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F81.Text, Nothing) = False) Then
            F81.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F81
            End If
        Else
            F81.Text = String.Format("{0:###,###,###,##0}", CDec(F81.Text))
        End If
        F87.Text = StrConv(F87.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F87.Text, Nothing) = False) Then
            F87.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F87
            End If
        Else
            F87.Text = String.Format("{0:###,###,##0}", CDec(F87.Text))
        End If
        F94.Text = StrConv(F94.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F94.Text, Nothing) = False) Then
            F94.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F94
            End If
        Else
            F94.Text = String.Format("{0:###,###,###,##0}", CDec(F94.Text))
        End If
        F101.Text = StrConv(F101.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F101.Text, Nothing) = False) Then
            F101.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F101
            End If
        Else
            F101.Text = String.Format("{0:###,###,###,##0}", CDec(F101.Text))
        End If

        ' Of the F120 to F122 triple, only F122 is read by the totals, where it is added into F82.
        F120.Text = StrConv(F120.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F120.Text, Nothing) = False) Then
            F120.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F120
            End If
        Else
            F120.Text = String.Format("{0:###,###,##0}", CDec(F120.Text))
        End If
        F121.Text = StrConv(F121.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F121.Text, Nothing) = False) Then
            F121.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F121
            End If
        Else
            F121.Text = String.Format("{0:###,###,###,##0}", CDec(F121.Text))
        End If
        F122.Text = StrConv(F122.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F122.Text, Nothing) = False) Then
            F122.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F122
            End If
        Else
            F122.Text = String.Format("{0:###,###,###,##0}", CDec(F122.Text))
        End If

        ' From the F123 to F125 triple, F125 is added into F102.
        F123.Text = StrConv(F123.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F123.Text, Nothing) = False) Then
            F123.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F123
            End If
        Else
            F123.Text = String.Format("{0:###,###,##0}", CDec(F123.Text))
        End If
        F124.Text = StrConv(F124.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F124.Text, Nothing) = False) Then
            F124.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F124
            End If
        Else
            F124.Text = String.Format("{0:###,###,###,##0}", CDec(F124.Text))
        End If
        F125.Text = StrConv(F125.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F125.Text, Nothing) = False) Then
            F125.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F125
            End If
        Else
            F125.Text = String.Format("{0:###,###,###,##0}", CDec(F125.Text))
        End If

        ' F126, F127 and F128 are added into F70, F76 and F82 respectively. F76 has no other input
        ' besides the F74 subtotal.
        F126.Text = StrConv(F126.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F126.Text, Nothing) = False) Then
            F126.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F126
            End If
        Else
            F126.Text = String.Format("{0:###,###,##0}", CDec(F126.Text))
        End If
        F127.Text = StrConv(F127.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F127.Text, Nothing) = False) Then
            F127.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F127
            End If
        Else
            F127.Text = String.Format("{0:###,###,###,##0}", CDec(F127.Text))
        End If
        F128.Text = StrConv(F128.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F128.Text, Nothing) = False) Then
            F128.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F128
            End If
        Else
            F128.Text = String.Format("{0:###,###,###,##0}", CDec(F128.Text))
        End If


        ' F129, F130 and F131 are the last inputs of F88, F95 and F102.
        F129.Text = StrConv(F129.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F129.Text, Nothing) = False) Then
            F129.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F129
            End If
        Else
            F129.Text = String.Format("{0:###,###,##0}", CDec(F129.Text))
        End If
        F130.Text = StrConv(F130.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F130.Text, Nothing) = False) Then
            F130.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F130
            End If
        Else
            F130.Text = String.Format("{0:###,###,###,##0}", CDec(F130.Text))
        End If
        F131.Text = StrConv(F131.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F131.Text, Nothing) = False) Then
            F131.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F131
            End If
        Else
            F131.Text = String.Format("{0:###,###,###,##0}", CDec(F131.Text))
        End If


        ' The F516 to F538 boxes form a second block with totals of their own. F516, F517 and F518
        ' sum to F519, which F523 then builds on.
        F516.Text = StrConv(F516.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F516.Text, Nothing) = False) Then
            F516.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F516
            End If
        Else
            F516.Text = String.Format("{0:###,###,##0}", CDec(F516.Text))
        End If
        ' F524, F525 and F526 sum to F527, which F531 then builds on.
        F524.Text = StrConv(F524.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F524.Text, Nothing) = False) Then
            F524.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F524
            End If
        Else
            F524.Text = String.Format("{0:###,###,###,##0}", CDec(F524.Text))
        End If
        ' F532, F533 and F534 sum to F535, the base of F539.
        F532.Text = StrConv(F532.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F532.Text, Nothing) = False) Then
            F532.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F532
            End If
        Else
            F532.Text = String.Format("{0:###,###,###,##0}", CDec(F532.Text))
        End If

        F517.Text = StrConv(F517.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F517.Text, Nothing) = False) Then
            F517.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F517
            End If
        Else
            F517.Text = String.Format("{0:###,###,##0}", CDec(F517.Text))
        End If
        F525.Text = StrConv(F525.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F525.Text, Nothing) = False) Then
            F525.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F525
            End If
        Else
            F525.Text = String.Format("{0:###,###,###,##0}", CDec(F525.Text))
        End If
        F533.Text = StrConv(F533.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F533.Text, Nothing) = False) Then
            F533.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F533
            End If
        Else
            F533.Text = String.Format("{0:###,###,###,##0}", CDec(F533.Text))
        End If

        F518.Text = StrConv(F518.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F518.Text, Nothing) = False) Then
            F518.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F518
            End If
        Else
            F518.Text = String.Format("{0:###,###,##0}", CDec(F518.Text))
        End If
        F526.Text = StrConv(F526.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F526.Text, Nothing) = False) Then
            F526.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F526
            End If
        Else
            F526.Text = String.Format("{0:###,###,###,##0}", CDec(F526.Text))
        End If
        F534.Text = StrConv(F534.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F534.Text, Nothing) = False) Then
            F534.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F534
            End If
        Else
            F534.Text = String.Format("{0:###,###,###,##0}", CDec(F534.Text))
        End If

        ' F520 is added into F523, and F536, checked just after, is added into F539.
        F520.Text = StrConv(F520.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F520.Text, Nothing) = False) Then
            F520.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F520
            End If
        Else
            F520.Text = String.Format("{0:###,###,##0}", CDec(F520.Text))
        End If
        F528.Text = StrConv(F528.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F528.Text, Nothing) = False) Then
            F528.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F528
            End If
        Else
            F528.Text = String.Format("{0:###,###,###,##0}", CDec(F528.Text))
        End If
        F536.Text = StrConv(F536.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F536.Text, Nothing) = False) Then
            F536.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F536
            End If
        Else
            F536.Text = String.Format("{0:###,###,###,##0}", CDec(F536.Text))
        End If

        ' Of this triple, F537 is added into F539.
        F521.Text = StrConv(F521.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F521.Text, Nothing) = False) Then
            F521.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F521
            End If
        Else
            F521.Text = String.Format("{0:###,###,##0}", CDec(F521.Text))
        End If
        F529.Text = StrConv(F529.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F529.Text, Nothing) = False) Then
            F529.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F529
            End If
        Else
            F529.Text = String.Format("{0:###,###,###,##0}", CDec(F529.Text))
        End If
        F537.Text = StrConv(F537.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F537.Text, Nothing) = False) Then
            F537.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F537
            End If
        Else
            F537.Text = String.Format("{0:###,###,###,##0}", CDec(F537.Text))
        End If

        ' F522 is the last input of F523. F530 is added to F527 to give F531, and F538 is the last
        ' input of F539.
        F522.Text = StrConv(F522.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F522.Text, Nothing) = False) Then
            F522.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F522
            End If
        Else
            F522.Text = String.Format("{0:###,###,##0}", CDec(F522.Text))
        End If
        F530.Text = StrConv(F530.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F530.Text, Nothing) = False) Then
            F530.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F530
            End If
        Else
            F530.Text = String.Format("{0:###,###,###,##0}", CDec(F530.Text))
        End If
        F538.Text = StrConv(F538.Text, VbStrConv.Narrow)
        If (Decimal.TryParse(F538.Text, Nothing) = False) Then
            F538.Text = 0
            If (dataNothing = False) Then
                dataNothing = True
                txtH = F538
            End If
        Else
            F538.Text = String.Format("{0:###,###,###,##0}", CDec(F538.Text))
        End If


        ' The totals parse the already rounded text, not the typed values. If 1.4 is typed into
        ' each of F65, F66 and F67, each shows "1" and F68 becomes "3" rather than "4", so every
        ' subtotal matches the figures visible on screen.
        F68.Text = String.Format("{0:###,###,##0}", Decimal.Parse(F65.Text) + Decimal.Parse(F66.Text) + Decimal.Parse(F67.Text))
        F74.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(F71.Text) + Decimal.Parse(F72.Text) + Decimal.Parse(F73.Text))
        F80.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(F77.Text) + Decimal.Parse(F78.Text) + Decimal.Parse(F79.Text))
        F86.Text = String.Format("{0:###,###,##0}", Decimal.Parse(F83.Text) + Decimal.Parse(F84.Text) + Decimal.Parse(F85.Text))
        F93.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(F90.Text) + Decimal.Parse(F91.Text) + Decimal.Parse(F92.Text))
        F100.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(F97.Text) + Decimal.Parse(F98.Text) + Decimal.Parse(F99.Text))

        ' These second-level totals read F68, F74, F80, F86, F93 and F100 from their Text, so they
        ' must run after the lines above. Moved earlier, they would add whatever those boxes held
        ' before this pass. For example, F70 with F68 = "3", F69 = "10" and F126 = "2" becomes
        ' "15".
        F70.Text = String.Format("{0:###,###,##0}", Decimal.Parse(F68.Text) + Decimal.Parse(F69.Text) + Decimal.Parse(F126.Text))
        F76.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(F74.Text) + Decimal.Parse(F127.Text))
        F82.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(F80.Text) + Decimal.Parse(F81.Text) + Decimal.Parse(F122.Text) + Decimal.Parse(F128.Text))
        F88.Text = String.Format("{0:###,###,##0}", Decimal.Parse(F86.Text) + Decimal.Parse(F87.Text) + Decimal.Parse(F129.Text))
        F95.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(F93.Text) + Decimal.Parse(F130.Text))
        F102.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(F100.Text) + Decimal.Parse(F101.Text) + Decimal.Parse(F125.Text) + Decimal.Parse(F131.Text))

        ' The same order rule holds in the second block: F519, F527 and F535 are written here
        ' before F523, F531 and F539 read them.
        F519.Text = String.Format("{0:###,###,##0}", Decimal.Parse(F516.Text) + Decimal.Parse(F517.Text) + Decimal.Parse(F518.Text))
        F527.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(F524.Text) + Decimal.Parse(F525.Text) + Decimal.Parse(F526.Text))
        F535.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(F532.Text) + Decimal.Parse(F533.Text) + Decimal.Parse(F534.Text))
        ' For example, with F519 = "1,200", F520 = "30" and F522 = "5", F523 becomes "1,235".
        F523.Text = String.Format("{0:###,###,##0}", Decimal.Parse(F519.Text) + Decimal.Parse(F520.Text) + Decimal.Parse(F522.Text))
        F531.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(F527.Text) + Decimal.Parse(F530.Text))
        F539.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(F535.Text) + Decimal.Parse(F536.Text) + Decimal.Parse(F537.Text) + Decimal.Parse(F538.Text))
        備考１01.Text = cm.StrCut(備考１01.Text, 備考１01.MaxLength)
        備考１02.Text = cm.StrCut(備考１02.Text, 備考１02.MaxLength)
        備考１03.Text = cm.StrCut(備考１03.Text, 備考１03.MaxLength)

        ' The warning is reported once for the whole pass, however many boxes failed. By then the
        ' totals and remark boxes have already been updated, so the user sees the zeroed entries
        ' and the recalculated totals next to the message.
        If dataNothing = True Then
            ' The title reads "data check" and the body asks the user to check what was entered.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Focus goes to the first failing box in the order of the checks above, starting at
            ' F65 and ending at F538, rather than to the last one the user touched.
            txtH.Focus()
            Return False
        End If

        ' Reached only when no box was reset to 0 during this pass.
        Return True

    End Function

End Class
