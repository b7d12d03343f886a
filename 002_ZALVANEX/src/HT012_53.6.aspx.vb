' Cleans and checks a page of amount text boxes, then rewrites the subtotal and total boxes from
' them in a single pass. Each input box is narrowed to half-width and tested as a decimal. It is
' then either reset to "0" or rewritten with thousands separators, while a shared flag and a focus
' target remember the first box that failed. Once every input box is rewritten, subtotals are
' summed into their own boxes and then parsed back to build the grand totals, so the steps pass
' data to each other only through box text. The checks must run before the sums, and each subtotal
' must be written before the total that reads it. The method returns False after a message and a
' focus change when any input failed, and True otherwise.
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls

Partial Public Class HT012画53
    Inherits System.Web.UI.Page

#Region "Gamen_Check"
    ''' <summary>
    ''' 入力チェック
    ''' </summary>
    ''' <returns></returns>
    Private Function Gamen_Check() As Boolean

        ' Every amount box is rewritten in place on each call, valid or not, and the subtotal and
        ' total boxes are then recomputed from the rewritten text. Because of this, the page shows
        ' cleaned values and fresh totals on the same round trip even when the method returns
        ' False.
        Dim blnLog As Boolean = False
        ' This holds only the first box that fails, in the order the blocks run below. It is
        ' assigned in the same branch that first sets blnLog, so it is never Nothing while blnLog
        ' is True.
        Dim objFocusCtl As TextBox = Nothing

        '①金額部分チェック
        H181.Text = StrConv(H181.Text, VbStrConv.Narrow, 0)
        ' Each box is first narrowed, so full-width input such as "１２３４" becomes "1234" before
        ' Decimal.TryParse sees it. Empty or whitespace-only text is not numeric, so a blank box counts
        ' as invalid: it is reset to zero and triggers the warning. Text already formatted on an
        ' earlier post, such as "1,234,567", still passes, so resubmitting an unchanged page
        ' works.
        If Not Decimal.TryParse(H181.Text, Nothing) Then
            ' The integer 0 becomes the text "0" when assigned. This guarantees that every checked
            ' box holds parseable text before the calculation block runs, so an invalid entry adds
            ' nothing to the totals.
            H181.Text = 0 ' "0"
            ' The guard keeps the first failing box in check order rather than the last one.
            ' Reordering these blocks changes which box receives focus.
            If Not blnLog Then
                blnLog = True
                ' Holding the control itself rather than its name lets the final step call Focus
                ' on it directly, with no lookup.
                objFocusCtl = H181
            End If
        Else
            ' Decimal.Parse with its default style accepts thousands separators, a leading sign
            ' and a decimal point, so values formatted here parse again on later posts and in the
            ' totals below. The pattern has no decimal places, so any fraction is rounded to a
            ' whole number. For example, 1234567 gives "1,234,567", -5000 gives "-5,000", and 0
            ' gives "0" because the last placeholder is a 0.
            H181.Text = String.Format("{0:###,###,##0}", CDec(H181.Text))
        End If
        ' H182 reaches the displayed totals in two steps: it is one of the three terms of H212,
        ' and H212 is one of the two terms of H252. Full-width input with a full-width comma, such
        ' as "１，０００", narrows to "1,000" and passes.
        H182.Text = StrConv(H182.Text, VbStrConv.Narrow, 0)
        ' Passing Nothing as the result discards the parsed value, so only the success flag is
        ' used here, and the number is converted again in the Else branch. This check and the
        ' later Decimal.Parse calls both follow the thread's current culture, so that culture
        ' decides which thousands separator and decimal point are accepted.
        If Not Decimal.TryParse(H182.Text, Nothing) Then
            ' Partly numeric text is not salvaged: "12a" and "1.2.3" both fail the test and become
            ' "0" rather than keeping their leading digits.
            H182.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H182
            End If
        Else
            ' The longer pattern produces the same text as the shorter one for every value. Extra
            ' # groups do not cap the number of digits, and separators appear every three digits
            ' either way. For example, 12345678901 gives "12,345,678,901" under both patterns.
            H182.Text = String.Format("{0:###,###,###,##0}", CDec(H182.Text))
        End If
        ' H183 feeds the third subtotal, H213, and H253 then adds three more input boxes to it.
        ' That makes H253 the widest sum in the first block.
        H183.Text = StrConv(H183.Text, VbStrConv.Narrow, 0)
        ' Decimal.TryParse with its default style tolerates leading and trailing white space and a
        ' leading minus sign, but it rejects exponent notation. So "1e3" is reset to "0" here
        ' rather than read as 1000.
        If Not Decimal.TryParse(H183.Text, Nothing) Then
            H183.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H183
            End If
        Else
            ' The totals later read this rewritten text, not the original input, so any fraction
            ' is rounded before it is summed. For example, "0.4" in H183, H193 and H203 shows as
            ' "0" in each box, and H213 becomes "0", not "1".
            H183.Text = String.Format("{0:###,###,###,##0}", CDec(H183.Text))
        End If

        '②金額部分チェック
        H191.Text = StrConv(H191.Text, VbStrConv.Narrow, 0)
        ' H191 is the middle term of H211, so it reaches H251 only through that subtotal and never
        ' directly.
        If Not Decimal.TryParse(H191.Text, Nothing) Then
            H191.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H191
            End If
        Else
            ' Decimal.Parse reads this formatted text when H211 is built. String.Format and
            ' Decimal.Parse both use the current culture, so the separator written here is the one
            ' the later parse expects, and the round trip holds.
            H191.Text = String.Format("{0:###,###,##0}", CDec(H191.Text))
        End If
        H192.Text = StrConv(H192.Text, VbStrConv.Narrow, 0)
        ' H192 is the second term of H212. An entry like "２５００" narrows to "2500", passes, and is
        ' shown as "2,500" before H212 adds it.
        If Not Decimal.TryParse(H192.Text, Nothing) Then
            H192.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H192
            End If
        Else
            H192.Text = String.Format("{0:###,###,###,##0}", CDec(H192.Text))
        End If
        H193.Text = StrConv(H193.Text, VbStrConv.Narrow, 0)
        ' H193 is summed into H213 with H183 and H203. A blank H193 becomes "0", so H213 equals
        ' H183 plus H203, yet the page still reports an error for this box.
        If Not Decimal.TryParse(H193.Text, Nothing) Then
            H193.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H193
            End If
        Else
            H193.Text = String.Format("{0:###,###,###,##0}", CDec(H193.Text))
        End If

        '③金額部分チェック
        H201.Text = StrConv(H201.Text, VbStrConv.Narrow, 0)
        ' H201 completes the first subtotal. With H181 "abc", H191 "100" and H201 "200", H181 is
        ' reset to "0" and H211 becomes "300", while the method still returns False.
        If Not Decimal.TryParse(H201.Text, Nothing) Then
            H201.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H201
            End If
        Else
            H201.Text = String.Format("{0:###,###,##0}", CDec(H201.Text))
        End If
        H202.Text = StrConv(H202.Text, VbStrConv.Narrow, 0)
        ' H202 is the last term of H212. A negative entry such as "-500" passes, and it lowers
        ' H212 and, through it, H252.
        If Not Decimal.TryParse(H202.Text, Nothing) Then
            H202.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H202
            End If
        Else
            H202.Text = String.Format("{0:###,###,###,##0}", CDec(H202.Text))
        End If
        H203.Text = StrConv(H203.Text, VbStrConv.Narrow, 0)
        ' H203 closes the H213 sum, which H253 then reads back as text.
        If Not Decimal.TryParse(H203.Text, Nothing) Then
            H203.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H203
            End If
        Else
            H203.Text = String.Format("{0:###,###,###,##0}", CDec(H203.Text))
        End If

        '④金額部分チェック
        H221.Text = StrConv(H221.Text, VbStrConv.Narrow, 0)
        ' H221 skips the subtotal stage. H251 adds it directly to H211 and H241, so it counts in
        ' the grand total but not in H211.
        If Not Decimal.TryParse(H221.Text, Nothing) Then
            H221.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H221
            End If
        Else
            H221.Text = String.Format("{0:###,###,##0}", CDec(H221.Text))
        End If
        H222.Text = StrConv(H222.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H222.Text, Nothing) Then
            H222.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H222
            End If
        Else
            H222.Text = String.Format("{0:###,###,###,##0}", CDec(H222.Text))
        End If
        ' H223 is added straight into H253, beside H213, H233 and H243.
        H223.Text = StrConv(H223.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H223.Text, Nothing) Then
            H223.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H223
            End If
        Else
            H223.Text = String.Format("{0:###,###,###,##0}", CDec(H223.Text))
        End If

        '⑥金額部分チェック
        H231.Text = StrConv(H231.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H231.Text, Nothing) Then
            H231.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H231
            End If
        Else
            H231.Text = String.Format("{0:###,###,##0}", CDec(H231.Text))
        End If
        H232.Text = StrConv(H232.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H232.Text, Nothing) Then
            H232.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H232
            End If
        Else
            H232.Text = String.Format("{0:###,###,###,##0}", CDec(H232.Text))
        End If
        ' H233 is one of the four terms of H253.
        H233.Text = StrConv(H233.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H233.Text, Nothing) Then
            H233.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H233
            End If
        Else
            H233.Text = String.Format("{0:###,###,###,##0}", CDec(H233.Text))
        End If

        '⑦金額部分チェック
        H241.Text = StrConv(H241.Text, VbStrConv.Narrow, 0)
        ' H241 is the last term of H251. For example, H211 "300", H221 "50" and H241 "25" give
        ' H251 "375".
        If Not Decimal.TryParse(H241.Text, Nothing) Then
            H241.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H241
            End If
        Else
            H241.Text = String.Format("{0:###,###,##0}", CDec(H241.Text))
        End If
        ' H242 is the one input box that H252 adds to the subtotal H212. A full-width "５００" is
        ' narrowed to "500" here first.
        H242.Text = StrConv(H242.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H242.Text, Nothing) Then
            H242.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H242
            End If
        Else
            H242.Text = String.Format("{0:###,###,###,##0}", CDec(H242.Text))
        End If
        ' H243 is the fourth and last term of H253.
        H243.Text = StrConv(H243.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H243.Text, Nothing) Then
            H243.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H243
            End If
        Else
            H243.Text = String.Format("{0:###,###,###,##0}", CDec(H243.Text))
        End If

        '①金額部分チェック
        H1181.Text = StrConv(H1181.Text, VbStrConv.Narrow, 0)
        ' This group follows the same narrow, check, then format rule as the first group. Since
        ' all groups share one blnLog, a bad value in any earlier box, for example H181, takes
        ' focus before a bad H1181.
        If Not Decimal.TryParse(H1181.Text, Nothing) Then
            H1181.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H1181
            End If
        Else
            H1181.Text = String.Format("{0:###,###,##0}", CDec(H1181.Text))
        End If
        H1182.Text = StrConv(H1182.Text, VbStrConv.Narrow, 0)
        ' H1182 plays the role of H182 in this block: it is a term of H1212, which H1252 then
        ' carries forward.
        If Not Decimal.TryParse(H1182.Text, Nothing) Then
            H1182.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H1182
            End If
        Else
            H1182.Text = String.Format("{0:###,###,###,##0}", CDec(H1182.Text))
        End If
        H1183.Text = StrConv(H1183.Text, VbStrConv.Narrow, 0)
        ' H1183 feeds H1213 and, through it, H1253.
        If Not Decimal.TryParse(H1183.Text, Nothing) Then
            H1183.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H1183
            End If
        Else
            H1183.Text = String.Format("{0:###,###,###,##0}", CDec(H1183.Text))
        End If

        '②金額部分チェック
        H1191.Text = StrConv(H1191.Text, VbStrConv.Narrow, 0)
        ' H1191 is the middle term of H1211.
        If Not Decimal.TryParse(H1191.Text, Nothing) Then
            H1191.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H1191
            End If
        Else
            H1191.Text = String.Format("{0:###,###,##0}", CDec(H1191.Text))
        End If
        H1192.Text = StrConv(H1192.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H1192.Text, Nothing) Then
            H1192.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H1192
            End If
        Else
            H1192.Text = String.Format("{0:###,###,###,##0}", CDec(H1192.Text))
        End If
        H1193.Text = StrConv(H1193.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H1193.Text, Nothing) Then
            H1193.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H1193
            End If
        Else
            H1193.Text = String.Format("{0:###,###,###,##0}", CDec(H1193.Text))
        End If

        '③金額部分チェック
        H1201.Text = StrConv(H1201.Text, VbStrConv.Narrow, 0)
        ' H1201 completes H1211. An invalid value here is reset to "0" before H1211 is summed, so
        ' the subtotal is still produced.
        If Not Decimal.TryParse(H1201.Text, Nothing) Then
            H1201.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H1201
            End If
        Else
            H1201.Text = String.Format("{0:###,###,##0}", CDec(H1201.Text))
        End If
        H1202.Text = StrConv(H1202.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H1202.Text, Nothing) Then
            H1202.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H1202
            End If
        Else
            H1202.Text = String.Format("{0:###,###,###,##0}", CDec(H1202.Text))
        End If
        H1203.Text = StrConv(H1203.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H1203.Text, Nothing) Then
            H1203.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H1203
            End If
        Else
            H1203.Text = String.Format("{0:###,###,###,##0}", CDec(H1203.Text))
        End If

        '④金額部分チェック
        H1221.Text = StrConv(H1221.Text, VbStrConv.Narrow, 0)
        ' H1221 is added directly into H1251, not into H1211.
        If Not Decimal.TryParse(H1221.Text, Nothing) Then
            H1221.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H1221
            End If
        Else
            H1221.Text = String.Format("{0:###,###,##0}", CDec(H1221.Text))
        End If
        H1222.Text = StrConv(H1222.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H1222.Text, Nothing) Then
            H1222.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H1222
            End If
        Else
            H1222.Text = String.Format("{0:###,###,###,##0}", CDec(H1222.Text))
        End If
        H1223.Text = StrConv(H1223.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H1223.Text, Nothing) Then
            H1223.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H1223
            End If
        Else
            H1223.Text = String.Format("{0:###,###,###,##0}", CDec(H1223.Text))
        End If

        '⑥金額部分チェック
        H1231.Text = StrConv(H1231.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H1231.Text, Nothing) Then
            H1231.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H1231
            End If
        Else
            H1231.Text = String.Format("{0:###,###,##0}", CDec(H1231.Text))
        End If
        H1232.Text = StrConv(H1232.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H1232.Text, Nothing) Then
            H1232.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H1232
            End If
        Else
            H1232.Text = String.Format("{0:###,###,###,##0}", CDec(H1232.Text))
        End If
        H1233.Text = StrConv(H1233.Text, VbStrConv.Narrow, 0)
        ' H1233 is a direct term of H1253.
        If Not Decimal.TryParse(H1233.Text, Nothing) Then
            H1233.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H1233
            End If
        Else
            H1233.Text = String.Format("{0:###,###,###,##0}", CDec(H1233.Text))
        End If

        '⑦金額部分チェック
        H1241.Text = StrConv(H1241.Text, VbStrConv.Narrow, 0)
        ' H1241 is the last term of H1251.
        If Not Decimal.TryParse(H1241.Text, Nothing) Then
            H1241.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H1241
            End If
        Else
            H1241.Text = String.Format("{0:###,###,##0}", CDec(H1241.Text))
        End If
        H1242.Text = StrConv(H1242.Text, VbStrConv.Narrow, 0)
        ' H1242 pairs with H1212 to make H1252.
        If Not Decimal.TryParse(H1242.Text, Nothing) Then
            H1242.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H1242
            End If
        Else
            H1242.Text = String.Format("{0:###,###,###,##0}", CDec(H1242.Text))
        End If
        H1243.Text = StrConv(H1243.Text, VbStrConv.Narrow, 0)
        ' H1243 is the fourth term of H1253.
        If Not Decimal.TryParse(H1243.Text, Nothing) Then
            H1243.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H1243
            End If
        Else
            H1243.Text = String.Format("{0:###,###,###,##0}", CDec(H1243.Text))
        End If

        '①金額部分チェック
        H761.Text = StrConv(H761.Text, VbStrConv.Narrow, 0)
        ' These boxes feed the H79x to H99x totals rather than H21x to H25x. They are still
        ' checked in one pass, so a single message covers every section on the page.
        If Not Decimal.TryParse(H761.Text, Nothing) Then
            ' Focus follows check order, not name order. Every box of the H118x to H124x group
            ' runs before this one, so a bad H1243 takes focus over a bad H761.
            H761.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H761
            End If
        Else
            H761.Text = String.Format("{0:###,###,##0}", CDec(H761.Text))
        End If
        H762.Text = StrConv(H762.Text, VbStrConv.Narrow, 0)
        ' H762 feeds H792, and H832 then adds H822 to that subtotal.
        If Not Decimal.TryParse(H762.Text, Nothing) Then
            H762.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H762
            End If
        Else
            H762.Text = String.Format("{0:###,###,###,##0}", CDec(H762.Text))
        End If
        H763.Text = StrConv(H763.Text, VbStrConv.Narrow, 0)
        ' H763 feeds H793 and, through it, H833.
        If Not Decimal.TryParse(H763.Text, Nothing) Then
            H763.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H763
            End If
        Else
            H763.Text = String.Format("{0:###,###,###,##0}", CDec(H763.Text))
        End If

        '②金額部分チェック
        H771.Text = StrConv(H771.Text, VbStrConv.Narrow, 0)
        ' H771 is the middle term of H791.
        If Not Decimal.TryParse(H771.Text, Nothing) Then
            H771.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H771
            End If
        Else
            H771.Text = String.Format("{0:###,###,##0}", CDec(H771.Text))
        End If
        H772.Text = StrConv(H772.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H772.Text, Nothing) Then
            H772.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H772
            End If
        Else
            H772.Text = String.Format("{0:###,###,###,##0}", CDec(H772.Text))
        End If
        H773.Text = StrConv(H773.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H773.Text, Nothing) Then
            H773.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H773
            End If
        Else
            H773.Text = String.Format("{0:###,###,###,##0}", CDec(H773.Text))
        End If

        '③金額部分チェック
        H781.Text = StrConv(H781.Text, VbStrConv.Narrow, 0)
        ' H781 is the last term of H791.
        If Not Decimal.TryParse(H781.Text, Nothing) Then
            H781.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H781
            End If
        Else
            H781.Text = String.Format("{0:###,###,##0}", CDec(H781.Text))
        End If
        H782.Text = StrConv(H782.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H782.Text, Nothing) Then
            H782.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H782
            End If
        Else
            H782.Text = String.Format("{0:###,###,###,##0}", CDec(H782.Text))
        End If
        H783.Text = StrConv(H783.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H783.Text, Nothing) Then
            H783.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H783
            End If
        Else
            H783.Text = String.Format("{0:###,###,###,##0}", CDec(H783.Text))
        End If

        '①金額部分チェック
        H801.Text = StrConv(H801.Text, VbStrConv.Narrow, 0)
        ' H801 bypasses the subtotal: H831 adds it directly to H791 and H821.
        If Not Decimal.TryParse(H801.Text, Nothing) Then
            H801.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H801
            End If
        Else
            H801.Text = String.Format("{0:###,###,##0}", CDec(H801.Text))
        End If
        H802.Text = StrConv(H802.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H802.Text, Nothing) Then
            H802.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H802
            End If
        Else
            H802.Text = String.Format("{0:###,###,###,##0}", CDec(H802.Text))
        End If
        H803.Text = StrConv(H803.Text, VbStrConv.Narrow, 0)
        ' H803 is a direct term of H833.
        If Not Decimal.TryParse(H803.Text, Nothing) Then
            H803.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H803
            End If
        Else
            H803.Text = String.Format("{0:###,###,###,##0}", CDec(H803.Text))
        End If

        '②金額部分チェック
        H811.Text = StrConv(H811.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H811.Text, Nothing) Then
            H811.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H811
            End If
        Else
            H811.Text = String.Format("{0:###,###,##0}", CDec(H811.Text))
        End If
        H812.Text = StrConv(H812.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H812.Text, Nothing) Then
            H812.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H812
            End If
        Else
            H812.Text = String.Format("{0:###,###,###,##0}", CDec(H812.Text))
        End If
        H813.Text = StrConv(H813.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H813.Text, Nothing) Then
            H813.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H813
            End If
        Else
            H813.Text = String.Format("{0:###,###,###,##0}", CDec(H813.Text))
        End If

        '③金額部分チェック
        H821.Text = StrConv(H821.Text, VbStrConv.Narrow, 0)
        ' H821 is the last term of H831. For example, H791 "1,000", H801 "0" and H821 "250" give
        ' H831 "1,250".
        If Not Decimal.TryParse(H821.Text, Nothing) Then
            H821.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H821
            End If
        Else
            H821.Text = String.Format("{0:###,###,##0}", CDec(H821.Text))
        End If
        H822.Text = StrConv(H822.Text, VbStrConv.Narrow, 0)
        ' H822 is the one input box that H832 adds to H792.
        If Not Decimal.TryParse(H822.Text, Nothing) Then
            H822.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H822
            End If
        Else
            H822.Text = String.Format("{0:###,###,###,##0}", CDec(H822.Text))
        End If
        H823.Text = StrConv(H823.Text, VbStrConv.Narrow, 0)
        ' H823 is the fourth term of H833.
        If Not Decimal.TryParse(H823.Text, Nothing) Then
            H823.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H823
            End If
        Else
            H823.Text = String.Format("{0:###,###,###,##0}", CDec(H823.Text))
        End If

        '①金額部分チェック
        H841.Text = StrConv(H841.Text, VbStrConv.Narrow, 0)
        ' H841 opens the subtotal H871, which H911 reads back. It follows the same reset-or-format
        ' rule as every box above.
        If Not Decimal.TryParse(H841.Text, Nothing) Then
            H841.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H841
            End If
        Else
            H841.Text = String.Format("{0:###,###,##0}", CDec(H841.Text))
        End If
        H842.Text = StrConv(H842.Text, VbStrConv.Narrow, 0)
        ' H842 feeds H872 and, through it, H912.
        If Not Decimal.TryParse(H842.Text, Nothing) Then
            H842.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H842
            End If
        Else
            H842.Text = String.Format("{0:###,###,###,##0}", CDec(H842.Text))
        End If
        H843.Text = StrConv(H843.Text, VbStrConv.Narrow, 0)
        ' H843 feeds H873 and, through it, H913.
        If Not Decimal.TryParse(H843.Text, Nothing) Then
            H843.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H843
            End If
        Else
            H843.Text = String.Format("{0:###,###,###,##0}", CDec(H843.Text))
        End If

        '②金額部分チェック
        H851.Text = StrConv(H851.Text, VbStrConv.Narrow, 0)
        ' H851 is the middle term of H871.
        If Not Decimal.TryParse(H851.Text, Nothing) Then
            H851.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H851
            End If
        Else
            H851.Text = String.Format("{0:###,###,##0}", CDec(H851.Text))
        End If
        H852.Text = StrConv(H852.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H852.Text, Nothing) Then
            H852.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H852
            End If
        Else
            H852.Text = String.Format("{0:###,###,###,##0}", CDec(H852.Text))
        End If
        H853.Text = StrConv(H853.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H853.Text, Nothing) Then
            H853.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H853
            End If
        Else
            H853.Text = String.Format("{0:###,###,###,##0}", CDec(H853.Text))
        End If

        '③金額部分チェック
        H861.Text = StrConv(H861.Text, VbStrConv.Narrow, 0)
        ' H861 is the last term of H871.
        If Not Decimal.TryParse(H861.Text, Nothing) Then
            H861.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H861
            End If
        Else
            H861.Text = String.Format("{0:###,###,##0}", CDec(H861.Text))
        End If
        H862.Text = StrConv(H862.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H862.Text, Nothing) Then
            H862.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H862
            End If
        Else
            H862.Text = String.Format("{0:###,###,###,##0}", CDec(H862.Text))
        End If
        H863.Text = StrConv(H863.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H863.Text, Nothing) Then
            H863.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H863
            End If
        Else
            H863.Text = String.Format("{0:###,###,###,##0}", CDec(H863.Text))
        End If

        '①金額部分チェック
        H881.Text = StrConv(H881.Text, VbStrConv.Narrow, 0)
        ' H881 is added directly into H911, beside H871 and H901.
        If Not Decimal.TryParse(H881.Text, Nothing) Then
            H881.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H881
            End If
        Else
            H881.Text = String.Format("{0:###,###,##0}", CDec(H881.Text))
        End If
        H882.Text = StrConv(H882.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H882.Text, Nothing) Then
            H882.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H882
            End If
        Else
            H882.Text = String.Format("{0:###,###,###,##0}", CDec(H882.Text))
        End If
        H883.Text = StrConv(H883.Text, VbStrConv.Narrow, 0)
        ' H883 is a direct term of H913.
        If Not Decimal.TryParse(H883.Text, Nothing) Then
            H883.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H883
            End If
        Else
            H883.Text = String.Format("{0:###,###,###,##0}", CDec(H883.Text))
        End If

        '②金額部分チェック
        H891.Text = StrConv(H891.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H891.Text, Nothing) Then
            H891.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H891
            End If
        Else
            H891.Text = String.Format("{0:###,###,##0}", CDec(H891.Text))
        End If
        H892.Text = StrConv(H892.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H892.Text, Nothing) Then
            H892.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H892
            End If
        Else
            H892.Text = String.Format("{0:###,###,###,##0}", CDec(H892.Text))
        End If
        H893.Text = StrConv(H893.Text, VbStrConv.Narrow, 0)
        ' H893 is another direct term of H913.
        If Not Decimal.TryParse(H893.Text, Nothing) Then
            H893.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H893
            End If
        Else
            H893.Text = String.Format("{0:###,###,###,##0}", CDec(H893.Text))
        End If

        '③金額部分チェック
        H901.Text = StrConv(H901.Text, VbStrConv.Narrow, 0)
        ' H901 is the last term of H911.
        If Not Decimal.TryParse(H901.Text, Nothing) Then
            H901.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H901
            End If
        Else
            H901.Text = String.Format("{0:###,###,##0}", CDec(H901.Text))
        End If
        H902.Text = StrConv(H902.Text, VbStrConv.Narrow, 0)
        ' H902 is added to H872 to make H912.
        If Not Decimal.TryParse(H902.Text, Nothing) Then
            H902.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H902
            End If
        Else
            H902.Text = String.Format("{0:###,###,###,##0}", CDec(H902.Text))
        End If
        H903.Text = StrConv(H903.Text, VbStrConv.Narrow, 0)
        ' H903 is the fourth term of H913.
        If Not Decimal.TryParse(H903.Text, Nothing) Then
            H903.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H903
            End If
        Else
            H903.Text = String.Format("{0:###,###,###,##0}", CDec(H903.Text))
        End If

        '①金額部分チェック
        H921.Text = StrConv(H921.Text, VbStrConv.Narrow, 0)
        ' H921 opens the subtotal H951, which H991 reads back.
        If Not Decimal.TryParse(H921.Text, Nothing) Then
            H921.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H921
            End If
        Else
            H921.Text = String.Format("{0:###,###,##0}", CDec(H921.Text))
        End If
        H922.Text = StrConv(H922.Text, VbStrConv.Narrow, 0)
        ' H922 feeds H952 and, through it, H992.
        If Not Decimal.TryParse(H922.Text, Nothing) Then
            H922.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H922
            End If
        Else
            H922.Text = String.Format("{0:###,###,###,##0}", CDec(H922.Text))
        End If
        H923.Text = StrConv(H923.Text, VbStrConv.Narrow, 0)
        ' H923 feeds H953 and, through it, H993.
        If Not Decimal.TryParse(H923.Text, Nothing) Then
            H923.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H923
            End If
        Else
            H923.Text = String.Format("{0:###,###,###,##0}", CDec(H923.Text))
        End If

        '③金額部分チェック
        H931.Text = StrConv(H931.Text, VbStrConv.Narrow, 0)
        ' H931 is the middle term of H951.
        If Not Decimal.TryParse(H931.Text, Nothing) Then
            H931.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H931
            End If
        Else
            H931.Text = String.Format("{0:###,###,##0}", CDec(H931.Text))
        End If
        H932.Text = StrConv(H932.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H932.Text, Nothing) Then
            H932.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H932
            End If
        Else
            H932.Text = String.Format("{0:###,###,###,##0}", CDec(H932.Text))
        End If
        H933.Text = StrConv(H933.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H933.Text, Nothing) Then
            H933.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H933
            End If
        Else
            H933.Text = String.Format("{0:###,###,###,##0}", CDec(H933.Text))
        End If

        '④金額部分チェック
        H941.Text = StrConv(H941.Text, VbStrConv.Narrow, 0)
        ' H941 is the last term of H951.
        If Not Decimal.TryParse(H941.Text, Nothing) Then
            H941.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H941
            End If
        Else
            H941.Text = String.Format("{0:###,###,##0}", CDec(H941.Text))
        End If
        H942.Text = StrConv(H942.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H942.Text, Nothing) Then
            H942.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H942
            End If
        Else
            H942.Text = String.Format("{0:###,###,###,##0}", CDec(H942.Text))
        End If
        H943.Text = StrConv(H943.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H943.Text, Nothing) Then
            H943.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H943
            End If
        Else
            H943.Text = String.Format("{0:###,###,###,##0}", CDec(H943.Text))
        End If

        '⑥金額部分チェック
        H961.Text = StrConv(H961.Text, VbStrConv.Narrow, 0)
        ' H961 is added directly into H991, beside H951 and H981.
        If Not Decimal.TryParse(H961.Text, Nothing) Then
            H961.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H961
            End If
        Else
            H961.Text = String.Format("{0:###,###,##0}", CDec(H961.Text))
        End If
        H962.Text = StrConv(H962.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H962.Text, Nothing) Then
            H962.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H962
            End If
        Else
            H962.Text = String.Format("{0:###,###,###,##0}", CDec(H962.Text))
        End If
        H963.Text = StrConv(H963.Text, VbStrConv.Narrow, 0)
        ' H963 is a direct term of H993.
        If Not Decimal.TryParse(H963.Text, Nothing) Then
            H963.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H963
            End If
        Else
            H963.Text = String.Format("{0:###,###,###,##0}", CDec(H963.Text))
        End If

        '①金額部分チェック
        H971.Text = StrConv(H971.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H971.Text, Nothing) Then
            H971.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H971
            End If
        Else
            H971.Text = String.Format("{0:###,###,##0}", CDec(H971.Text))
        End If
        H972.Text = StrConv(H972.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H972.Text, Nothing) Then
            H972.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H972
            End If
        Else
            H972.Text = String.Format("{0:###,###,###,##0}", CDec(H972.Text))
        End If
        H973.Text = StrConv(H973.Text, VbStrConv.Narrow, 0)
        ' H973 is a direct term of H993.
        If Not Decimal.TryParse(H973.Text, Nothing) Then
            H973.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H973
            End If
        Else
            H973.Text = String.Format("{0:###,###,###,##0}", CDec(H973.Text))
        End If

        '③金額部分チェック
        H981.Text = StrConv(H981.Text, VbStrConv.Narrow, 0)
        ' H981 is the last term of H991.
        If Not Decimal.TryParse(H981.Text, Nothing) Then
            H981.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H981
            End If
        Else
            H981.Text = String.Format("{0:###,###,##0}", CDec(H981.Text))
        End If
        H982.Text = StrConv(H982.Text, VbStrConv.Narrow, 0)
        ' H982 is added to H952 to make H992.
        If Not Decimal.TryParse(H982.Text, Nothing) Then
            H982.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H982
            End If
        Else
            H982.Text = String.Format("{0:###,###,###,##0}", CDec(H982.Text))
        End If
        H983.Text = StrConv(H983.Text, VbStrConv.Narrow, 0)
        ' H983 is the last box checked. If it is the only invalid one, it receives focus, and it
        ' is the fourth term of H993.
        If Not Decimal.TryParse(H983.Text, Nothing) Then
            H983.Text = 0 ' "0"
            If Not blnLog Then
                blnLog = True
                objFocusCtl = H983
            End If
        Else
            H983.Text = String.Format("{0:###,###,###,##0}", CDec(H983.Text))
        End If

        '計算
        H211.Text = String.Format("{0:###,###,##0}", Decimal.Parse(H181.Text) + Decimal.Parse(H191.Text) + Decimal.Parse(H201.Text))
        ' Every box read in this block has already been reduced to either formatted digits or "0"
        ' by the checks above. For example, H182 "1,000", H192 "2,500" and H202 "0" give H212
        ' "3,500".
        H212.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H182.Text) + Decimal.Parse(H192.Text) + Decimal.Parse(H202.Text))
        ' With H183 "1,000", H193 "0" and H203 "0", H213 becomes "1,000". It is written before
        ' H253 reads it.
        H213.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H183.Text) + Decimal.Parse(H193.Text) + Decimal.Parse(H203.Text))

        ' This line reads the H211 text written just above, so the subtotal lines must stay before
        ' it. Moved after, it would add the value shown before this postback instead of the new
        ' subtotal. The subtotal is formatted text, and it is parsed back here; this relies on the
        ' separators being accepted by Decimal.Parse.
        H251.Text = String.Format("{0:###,###,##0}", Decimal.Parse(H211.Text) + Decimal.Parse(H221.Text) + Decimal.Parse(H241.Text))
        ' Only two terms are summed here, unlike the three- and four-term totals beside it. For
        ' example, H212 "3,500" plus H242 "500" gives "4,000".
        H252.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H212.Text) + Decimal.Parse(H242.Text))
        ' This adds four terms: the subtotal H213 plus three input boxes. For example, "1,000" +
        ' "200" + "300" + "0" gives "1,500".
        H253.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H213.Text) + Decimal.Parse(H223.Text) + Decimal.Parse(H233.Text) + Decimal.Parse(H243.Text))

        ' These lines use the same row layout as H211 to H213, applied to the H118x to H120x
        ' boxes.
        H1211.Text = String.Format("{0:###,###,##0}", Decimal.Parse(H1181.Text) + Decimal.Parse(H1191.Text) + Decimal.Parse(H1201.Text))
        ' Within this method, H1211 to H1213 are written before anything reads them, so whatever
        ' text they held on arrival is discarded and replaced.
        H1212.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H1182.Text) + Decimal.Parse(H1192.Text) + Decimal.Parse(H1202.Text))
        H1213.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H1183.Text) + Decimal.Parse(H1193.Text) + Decimal.Parse(H1203.Text))

        ' This line depends on H1211 to H1213 being computed first, just as H251 depends on H211.
        H1251.Text = String.Format("{0:###,###,##0}", Decimal.Parse(H1211.Text) + Decimal.Parse(H1221.Text) + Decimal.Parse(H1241.Text))
        ' Like H252, this sums only a subtotal and one input box, here H1212 and H1242.
        H1252.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H1212.Text) + Decimal.Parse(H1242.Text))
        ' This adds the subtotal H1213 to H1223, H1233 and H1243.
        H1253.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H1213.Text) + Decimal.Parse(H1223.Text) + Decimal.Parse(H1233.Text) + Decimal.Parse(H1243.Text))

        ' These are subtotals of the H76x to H78x boxes. H831 to H833 below read them back, so
        ' they must run first.
        H791.Text = String.Format("{0:###,###,##0}", Decimal.Parse(H761.Text) + Decimal.Parse(H771.Text) + Decimal.Parse(H781.Text))
        ' These subtotals are computed only from input boxes on each call. Changing H761 from
        ' "100" to "150" moves H791 by 50, and the next block moves H831 by the same 50.
        H792.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H762.Text) + Decimal.Parse(H772.Text) + Decimal.Parse(H782.Text))
        H793.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H763.Text) + Decimal.Parse(H773.Text) + Decimal.Parse(H783.Text))

        ' This line depends on the H791 to H793 text written just above.
        H831.Text = String.Format("{0:###,###,##0}", Decimal.Parse(H791.Text) + Decimal.Parse(H801.Text) + Decimal.Parse(H821.Text))
        ' This adds H792 and H822 only.
        H832.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H792.Text) + Decimal.Parse(H822.Text))
        ' This adds the subtotal H793 to three input boxes: H803, H813 and H823.
        H833.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H793.Text) + Decimal.Parse(H803.Text) + Decimal.Parse(H813.Text) + Decimal.Parse(H823.Text))

        ' These are subtotals of the H84x to H86x boxes. H911 to H913 below read them back.
        H871.Text = String.Format("{0:###,###,##0}", Decimal.Parse(H841.Text) + Decimal.Parse(H851.Text) + Decimal.Parse(H861.Text))
        ' H871 to H873 follow the same three-box subtotal shape as H791 to H793.
        H872.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H842.Text) + Decimal.Parse(H852.Text) + Decimal.Parse(H862.Text))
        H873.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H843.Text) + Decimal.Parse(H853.Text) + Decimal.Parse(H863.Text))

        ' This line depends on the H871 to H873 text written just above.
        H911.Text = String.Format("{0:###,###,##0}", Decimal.Parse(H871.Text) + Decimal.Parse(H881.Text) + Decimal.Parse(H901.Text))
        ' This adds H872 and H902 only.
        H912.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H872.Text) + Decimal.Parse(H902.Text))
        ' This adds the subtotal H873 to H883, H893 and H903.
        H913.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H873.Text) + Decimal.Parse(H883.Text) + Decimal.Parse(H893.Text) + Decimal.Parse(H903.Text))

        ' These are subtotals of the H92x to H94x boxes. H991 to H993 below read them back.
        H951.Text = String.Format("{0:###,###,##0}", Decimal.Parse(H921.Text) + Decimal.Parse(H931.Text) + Decimal.Parse(H941.Text))
        ' H951 to H953 repeat the same three-box subtotal shape for the H92x to H94x boxes.
        H952.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H922.Text) + Decimal.Parse(H932.Text) + Decimal.Parse(H942.Text))
        H953.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H923.Text) + Decimal.Parse(H933.Text) + Decimal.Parse(H943.Text))

        ' This line depends on the H951 to H953 text written just above.
        H991.Text = String.Format("{0:###,###,##0}", Decimal.Parse(H951.Text) + Decimal.Parse(H961.Text) + Decimal.Parse(H981.Text))
        ' This adds H952 and H982 only.
        H992.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H952.Text) + Decimal.Parse(H982.Text))
        ' This is the last total written, so every amount and total box has been rewritten before
        ' the flag is tested below. This adds the subtotal H953 to H963, H973 and H983.
        H993.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H953.Text) + Decimal.Parse(H963.Text) + Decimal.Parse(H973.Text) + Decimal.Parse(H983.Text))

        'チェック
        If blnLog Then
            ' One message is shown no matter how many boxes were invalid. The user learns which
            ' box to look at only through the focus set next.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Focus lands on the first invalid box in check order, which is not necessarily the
            ' first one on screen.
            objFocusCtl.Focus()
            ' False means the input was not accepted, yet the invalid boxes now hold "0". A second
            ' submit without edits therefore passes and returns True, with zero stored in each of
            ' those boxes.
            Return False
        End If

        ' This point is reached only when every checked box held numeric text after narrowing. By
        ' then, every amount and total box has been reformatted.
        Return True

    End Function
#End Region

End Class
