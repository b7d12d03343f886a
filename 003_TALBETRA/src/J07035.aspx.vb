' Validates and normalizes a set of numeric text boxes on an ASP.NET page, changing each box's
' text in place. Gamen_Check visits every box in a fixed order. It narrows the text, tests it with
' Decimal.TryParse, and then either rewrites it as a grouped whole number or replaces it with 0,
' remembering the first box that failed. After all boxes are processed, one message is shown and
' focus moves to that remembered box. The Boolean result tells the caller whether every value
' parsed, but the boxes are rewritten either way.
Imports System.Web.UI.WebControls

Partial Public Class J07035画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These controls are declared WithEvents as page fields. Gamen_Check reads and overwrites
    ''' their Text, so whatever it writes is what the page shows after the check.
    ''' </summary>
    Protected WithEvents J0011 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0012 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0015 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0016 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents J0017 As Global.System.Web.UI.WebControls.TextBox

    ''' <summary>
    ''' Returns True only when every checked box parses as a Decimal after narrowing. Otherwise it
    ''' returns False after the message and focus change. Successful boxes are reformatted too, and
    ''' calling it twice gives the same text, because a grouped value such as "12,345" parses again
    ''' under the number style TryParse uses.
    ''' </summary>
    Private Function Gamen_Check() As Boolean

        ' Set by the first failing box and never cleared. It decides the return value and also
        ' guards iFocusTarget, so later failures cannot overwrite the target.
        Dim iFlgErr As Boolean = False
        ' Stays Nothing unless some box fails. It is assigned in the same branch that sets
        ' iFlgErr, so it is non-null whenever the error test near the end dereferences it.
        Dim iFocusTarget As TextBox = Nothing


        ' Full-width input is converted to half-width before any test, so Decimal.TryParse and
        ' Decimal.Parse only see the narrowed text. For example, "１２３４５" becomes "12345" here and
        ' "12,345" after formatting.
        J0011.Text = StrConv(J0011.Text, VbStrConv.Narrow)
        ' TryParse receives Nothing for its ByRef result, so only the success flag is used, and
        ' CDec parses the text again below. Empty or all-space text fails here, so a blank box
        ' counts as an error and becomes 0.
        If Not Decimal.TryParse(J0011.Text, Nothing) Then
            ' The integer 0 is converted to the string "0" on assignment. This replaces the
            ' rejected text, and "0" parses cleanly the next time the check runs.
            J0011.Text = 0
            ' Only the first failure in block order claims the focus target. Every later block
            ' still runs its own reset to 0.
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0011
            End If
        Else
            ' The format has no decimal places, so fractions are rounded to a whole number and
            ' lost from the box: 1234.5 becomes "1,235" and -1234.4 becomes "-1,234". The leading
            ' # placeholders drop unused positions, the final 0 keeps "0" for a zero value, and
            ' longer numbers are still written in full.
            J0011.Text = String.Format("{0:###,###,###,##0}", CDec(J0011.Text))
        End If
        ' Same narrow, test and reformat sequence as the block above. Each block touches only its
        ' own box, so reordering blocks changes only which failing box gets focus.
        J0012.Text = StrConv(J0012.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0012.Text, Nothing) Then
            J0012.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0012
            End If
        Else
            J0012.Text = String.Format("{0:###,###,###,##0}", CDec(J0012.Text))
        End If
        J0015.Text = StrConv(J0015.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0015.Text, Nothing) Then
            J0015.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0015
            End If
        Else
            J0015.Text = String.Format("{0:###,###,###,##0}", CDec(J0015.Text))
        End If
        J0016.Text = StrConv(J0016.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0016.Text, Nothing) Then
            J0016.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0016
            End If
        Else
            J0016.Text = String.Format("{0:###,###,###,##0}", CDec(J0016.Text))
        End If
        J0017.Text = StrConv(J0017.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0017.Text, Nothing) Then
            J0017.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0017
            End If
        Else
            J0017.Text = String.Format("{0:###,###,###,##0}", CDec(J0017.Text))
        End If
        ' The pattern continues through the higher-numbered groups. The order of these blocks, and
        ' nothing else, decides which failing box receives focus.
        J0031.Text = StrConv(J0031.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0031.Text, Nothing) Then
            J0031.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0031
            End If
        Else
            J0031.Text = String.Format("{0:###,###,###,##0}", CDec(J0031.Text))
        End If
        J0032.Text = StrConv(J0032.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0032.Text, Nothing) Then
            J0032.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0032
            End If
        Else
            J0032.Text = String.Format("{0:###,###,###,##0}", CDec(J0032.Text))
        End If
        J0035.Text = StrConv(J0035.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0035.Text, Nothing) Then
            J0035.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0035
            End If
        Else
            J0035.Text = String.Format("{0:###,###,###,##0}", CDec(J0035.Text))
        End If
        J0036.Text = StrConv(J0036.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0036.Text, Nothing) Then
            J0036.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0036
            End If
        Else
            J0036.Text = String.Format("{0:###,###,###,##0}", CDec(J0036.Text))
        End If
        J0037.Text = StrConv(J0037.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0037.Text, Nothing) Then
            J0037.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0037
            End If
        Else
            J0037.Text = String.Format("{0:###,###,###,##0}", CDec(J0037.Text))
        End If
        ' TryParse and CDec read with the current culture, and String.Format writes with it. The
        ' group separator written here is therefore the one accepted on the next check.
        J0051.Text = StrConv(J0051.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0051.Text, Nothing) Then
            J0051.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0051
            End If
        Else
            J0051.Text = String.Format("{0:###,###,###,##0}", CDec(J0051.Text))
        End If
        J0052.Text = StrConv(J0052.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0052.Text, Nothing) Then
            J0052.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0052
            End If
        Else
            J0052.Text = String.Format("{0:###,###,###,##0}", CDec(J0052.Text))
        End If
        J0055.Text = StrConv(J0055.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0055.Text, Nothing) Then
            J0055.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0055
            End If
        Else
            J0055.Text = String.Format("{0:###,###,###,##0}", CDec(J0055.Text))
        End If
        J0056.Text = StrConv(J0056.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0056.Text, Nothing) Then
            J0056.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0056
            End If
        Else
            J0056.Text = String.Format("{0:###,###,###,##0}", CDec(J0056.Text))
        End If
        J0057.Text = StrConv(J0057.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0057.Text, Nothing) Then
            J0057.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0057
            End If
        Else
            J0057.Text = String.Format("{0:###,###,###,##0}", CDec(J0057.Text))
        End If
        J0071.Text = StrConv(J0071.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0071.Text, Nothing) Then
            J0071.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0071
            End If
        Else
            J0071.Text = String.Format("{0:###,###,###,##0}", CDec(J0071.Text))
        End If
        J0072.Text = StrConv(J0072.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0072.Text, Nothing) Then
            J0072.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0072
            End If
        Else
            J0072.Text = String.Format("{0:###,###,###,##0}", CDec(J0072.Text))
        End If
        J0075.Text = StrConv(J0075.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0075.Text, Nothing) Then
            J0075.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0075
            End If
        Else
            J0075.Text = String.Format("{0:###,###,###,##0}", CDec(J0075.Text))
        End If
        J0076.Text = StrConv(J0076.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0076.Text, Nothing) Then
            J0076.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0076
            End If
        Else
            J0076.Text = String.Format("{0:###,###,###,##0}", CDec(J0076.Text))
        End If
        ' After J0076 the checks continue with J0091. The J007x, J009x and J011x groups have
        ' blocks for endings 1, 2, 5 and 6, while J001x, J003x, J005x, J013x, J014x, J016x and
        ' J017x also check ending 7, giving 47 boxes in all.
        J0091.Text = StrConv(J0091.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0091.Text, Nothing) Then
            J0091.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0091
            End If
        Else
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))
        End If
        J0092.Text = StrConv(J0092.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0092.Text, Nothing) Then
            J0092.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0092
            End If
        Else
            J0092.Text = String.Format("{0:###,###,###,##0}", CDec(J0092.Text))
        End If
        J0095.Text = StrConv(J0095.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0095.Text, Nothing) Then
            J0095.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0095
            End If
        Else
            J0095.Text = String.Format("{0:###,###,###,##0}", CDec(J0095.Text))
        End If
        J0096.Text = StrConv(J0096.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0096.Text, Nothing) Then
            J0096.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0096
            End If
        Else
            J0096.Text = String.Format("{0:###,###,###,##0}", CDec(J0096.Text))
        End If
        J0111.Text = StrConv(J0111.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0111.Text, Nothing) Then
            J0111.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0111
            End If
        Else
            J0111.Text = String.Format("{0:###,###,###,##0}", CDec(J0111.Text))
        End If
        J0112.Text = StrConv(J0112.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0112.Text, Nothing) Then
            J0112.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0112
            End If
        Else
            J0112.Text = String.Format("{0:###,###,###,##0}", CDec(J0112.Text))
        End If
        J0115.Text = StrConv(J0115.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0115.Text, Nothing) Then
            J0115.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0115
            End If
        Else
            J0115.Text = String.Format("{0:###,###,###,##0}", CDec(J0115.Text))
        End If
        J0116.Text = StrConv(J0116.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0116.Text, Nothing) Then
            J0116.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0116
            End If
        Else
            J0116.Text = String.Format("{0:###,###,###,##0}", CDec(J0116.Text))
        End If
        J0131.Text = StrConv(J0131.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0131.Text, Nothing) Then
            J0131.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0131
            End If
        Else
            J0131.Text = String.Format("{0:###,###,###,##0}", CDec(J0131.Text))
        End If
        J0132.Text = StrConv(J0132.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0132.Text, Nothing) Then
            J0132.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0132
            End If
        Else
            J0132.Text = String.Format("{0:###,###,###,##0}", CDec(J0132.Text))
        End If
        J0135.Text = StrConv(J0135.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0135.Text, Nothing) Then
            J0135.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0135
            End If
        Else
            J0135.Text = String.Format("{0:###,###,###,##0}", CDec(J0135.Text))
        End If
        J0136.Text = StrConv(J0136.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0136.Text, Nothing) Then
            J0136.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0136
            End If
        Else
            J0136.Text = String.Format("{0:###,###,###,##0}", CDec(J0136.Text))
        End If
        J0137.Text = StrConv(J0137.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0137.Text, Nothing) Then
            J0137.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0137
            End If
        Else
            J0137.Text = String.Format("{0:###,###,###,##0}", CDec(J0137.Text))
        End If
        J0141.Text = StrConv(J0141.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0141.Text, Nothing) Then
            J0141.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0141
            End If
        Else
            J0141.Text = String.Format("{0:###,###,###,##0}", CDec(J0141.Text))
        End If
        J0142.Text = StrConv(J0142.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0142.Text, Nothing) Then
            J0142.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0142
            End If
        Else
            J0142.Text = String.Format("{0:###,###,###,##0}", CDec(J0142.Text))
        End If
        J0145.Text = StrConv(J0145.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0145.Text, Nothing) Then
            J0145.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0145
            End If
        Else
            J0145.Text = String.Format("{0:###,###,###,##0}", CDec(J0145.Text))
        End If
        J0146.Text = StrConv(J0146.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0146.Text, Nothing) Then
            J0146.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0146
            End If
        Else
            J0146.Text = String.Format("{0:###,###,###,##0}", CDec(J0146.Text))
        End If
        J0147.Text = StrConv(J0147.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0147.Text, Nothing) Then
            J0147.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0147
            End If
        Else
            J0147.Text = String.Format("{0:###,###,###,##0}", CDec(J0147.Text))
        End If
        ' Full-width signs and commas are narrowed along with digits, so input such as "－１，０００"
        ' reaches TryParse as "-1,000" and is written back as "-1,000".
        J0161.Text = StrConv(J0161.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0161.Text, Nothing) Then
            J0161.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0161
            End If
        Else
            J0161.Text = String.Format("{0:###,###,###,##0}", CDec(J0161.Text))
        End If
        J0162.Text = StrConv(J0162.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0162.Text, Nothing) Then
            J0162.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0162
            End If
        Else
            J0162.Text = String.Format("{0:###,###,###,##0}", CDec(J0162.Text))
        End If
        J0165.Text = StrConv(J0165.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0165.Text, Nothing) Then
            J0165.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0165
            End If
        Else
            J0165.Text = String.Format("{0:###,###,###,##0}", CDec(J0165.Text))
        End If
        J0166.Text = StrConv(J0166.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0166.Text, Nothing) Then
            J0166.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0166
            End If
        Else
            J0166.Text = String.Format("{0:###,###,###,##0}", CDec(J0166.Text))
        End If
        J0167.Text = StrConv(J0167.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0167.Text, Nothing) Then
            J0167.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0167
            End If
        Else
            J0167.Text = String.Format("{0:###,###,###,##0}", CDec(J0167.Text))
        End If
        J0171.Text = StrConv(J0171.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0171.Text, Nothing) Then
            J0171.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0171
            End If
        Else
            J0171.Text = String.Format("{0:###,###,###,##0}", CDec(J0171.Text))
        End If
        J0172.Text = StrConv(J0172.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0172.Text, Nothing) Then
            J0172.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0172
            End If
        Else
            J0172.Text = String.Format("{0:###,###,###,##0}", CDec(J0172.Text))
        End If
        J0175.Text = StrConv(J0175.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0175.Text, Nothing) Then
            J0175.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0175
            End If
        Else
            J0175.Text = String.Format("{0:###,###,###,##0}", CDec(J0175.Text))
        End If
        J0176.Text = StrConv(J0176.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0176.Text, Nothing) Then
            J0176.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0176
            End If
        Else
            J0176.Text = String.Format("{0:###,###,###,##0}", CDec(J0176.Text))
        End If
        ' This is the last box checked. A new box needs its own block above the error test, or a
        ' bad value in it would not affect the result or the focus.
        J0177.Text = StrConv(J0177.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0177.Text, Nothing) Then
            J0177.Text = 0
            If iFlgErr = False Then
                iFlgErr = True
                iFocusTarget = J0177
            End If
        Else
            J0177.Text = String.Format("{0:###,###,###,##0}", CDec(J0177.Text))
        End If


        ' Tested only after every box has been normalized, so the user sees all bad boxes reset to
        ' 0 at once with a single message, not one message per box.
        If iFlgErr = True Then
            ' The title and text passed to JMsgBox read roughly as "Data check" and "Please check
            ' the input". The message does not name the failing box, so the focus move is the only
            ' pointer to it.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Focus goes to the first failing box in block order. For example, if J0015 and J0131
            ' both fail, J0015 gets focus and J0131 simply shows 0.
            iFocusTarget.Focus()
            ' Assigning to the function name sets the return value, and Exit Function then skips
            ' the True assignment below.
            Gamen_Check = False
            Exit Function
        End If

        ' Reached only when no box failed, so every checked box now holds grouped whole-number
        ' text.
        Gamen_Check = True
    End Function

End Class
