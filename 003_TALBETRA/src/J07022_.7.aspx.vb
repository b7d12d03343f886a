' Checks a fixed sequence of numeric text boxes and reformats each one in place, returning True
' only when every box in the sequence holds a number. Gamen_Check processes each box the same way:
' it narrows full-width characters, tests the text with Decimal.TryParse, and then either rewrites
' the text with thousands separators or replaces it with "0". The locals Err_Flag and Err_Ctrl
' record only the first box that fails, so later failures are still reset to "0" but do not change
' which box is recorded. After all 47 boxes are processed, one JMsgBox call is made and focus
' moves to that first failing box, so the user gets one message however many boxes were wrong.
Partial Public Class J07022画
    Inherits System.Web.UI.Page

    ' 画面入力チェック処理
    Private Function Gamen_Check() As Boolean
        ' Holds the return value. Both branches of the final If assign it, so it is never read
        ' before it is set.
        Dim Result As Boolean                           '処理結果
        ' Becomes True at the first invalid box and is never set back to False. It also acts as
        ' the guard that lets only that first failure be stored in Err_Ctrl.
        Dim Err_Flag As Boolean = False                 '入力エラーフラグ
        ' Stays Nothing until the first failure. It is always assigned in the same block that sets
        ' Err_Flag, so the closing Focus call has a control whenever the error branch runs.
        Dim Err_Ctrl As Global.System.Web.UI.WebControls.TextBox = Nothing               '入力エラー項目

        ' Narrow turns full-width characters into half-width ones, so "１２，３４５" typed through an
        ' IME becomes "12,345". This has to happen before parsing because Decimal.TryParse accepts
        ' only ASCII digits. The narrowed text is written back even when parsing then fails.
        J0011.Text = StrConv(J0011.Text, VbStrConv.Narrow)
        ' Only the success flag is used here. Passing Nothing to the ByRef result argument makes
        ' VB use a throwaway temporary. The default number style accepts group separators, a
        ' leading sign, a decimal point and surrounding spaces, so "1,234" left by an earlier pass
        ' parses again. Empty text, letters, or a value too large for Decimal fail and take this
        ' branch.
        If Not (Decimal.TryParse(J0011.Text, Nothing)) Then
            ' The rejected text is thrown away and replaced by "0", so the box that gets focus
            ' shows zero rather than what was typed.
            J0011.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                ' Runs only for the first failure in the sequence. For example, if J0011 is valid
                ' but J0012 and J0015 both fail, both are reset to "0" and Err_Ctrl ends as J0012.
                Err_Flag = True
                Err_Ctrl = J0011
            End If
        Else
            ' CDec repeats a conversion that TryParse has just shown will succeed. The custom
            ' format adds a group separator every three digits, always shows at least the last 0,
            ' and has no decimal places. So "1234567" becomes "1,234,567", "0" stays "0", "-5000"
            ' becomes "-5,000", and "12.4" is rounded to "12".
            J0011.Text = String.Format("{0:###,###,###,##0}", CDec(J0011.Text))
        End If
        ' Each box below repeats the narrow, test, then reset-or-format steps used for J0011, and
        ' only the control changes. A change to the rule therefore has to be copied into every
        ' block.
        J0012.Text = StrConv(J0012.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0012.Text, Nothing)) Then
            J0012.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0012
            End If
        Else
            J0012.Text = String.Format("{0:###,###,###,##0}", CDec(J0012.Text))
        End If

        ' Completes the first group of five boxes (J0011, J0012, J0015, J0016, J0017). Boxes are
        ' checked strictly in code order, and that order decides which failure receives focus.
        J0015.Text = StrConv(J0015.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0015.Text, Nothing)) Then
            J0015.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0015
            End If
        Else
            J0015.Text = String.Format("{0:###,###,###,##0}", CDec(J0015.Text))
        End If
        J0016.Text = StrConv(J0016.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0016.Text, Nothing)) Then
            J0016.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0016
            End If
        Else
            J0016.Text = String.Format("{0:###,###,###,##0}", CDec(J0016.Text))
        End If
        J0017.Text = StrConv(J0017.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0017.Text, Nothing)) Then
            J0017.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0017
            End If
        Else
            J0017.Text = String.Format("{0:###,###,###,##0}", CDec(J0017.Text))
        End If

        ' Second group of five boxes. A failure here becomes the focus target only if all five
        ' boxes of the first group were valid.
        J0031.Text = StrConv(J0031.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0031.Text, Nothing)) Then
            J0031.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0031
            End If
        Else
            J0031.Text = String.Format("{0:###,###,###,##0}", CDec(J0031.Text))
        End If
        ' Same handling as J0031. A valid box is rewritten on every call, so text the user typed
        ' without separators, such as "8000", comes back as "8,000" even when another box fails.
        J0032.Text = StrConv(J0032.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0032.Text, Nothing)) Then
            J0032.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0032
            End If
        Else
            J0032.Text = String.Format("{0:###,###,###,##0}", CDec(J0032.Text))
        End If
        J0035.Text = StrConv(J0035.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0035.Text, Nothing)) Then
            J0035.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0035
            End If
        Else
            J0035.Text = String.Format("{0:###,###,###,##0}", CDec(J0035.Text))
        End If
        J0036.Text = StrConv(J0036.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0036.Text, Nothing)) Then
            J0036.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0036
            End If
        Else
            J0036.Text = String.Format("{0:###,###,###,##0}", CDec(J0036.Text))
        End If
        J0037.Text = StrConv(J0037.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0037.Text, Nothing)) Then
            J0037.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0037
            End If
        Else
            J0037.Text = String.Format("{0:###,###,###,##0}", CDec(J0037.Text))
        End If

        ' Third group. Err_Flag is never cleared, so any box here can still be reset to "0". Focus
        ' lands here only if the ten boxes before it all parsed.
        J0051.Text = StrConv(J0051.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0051.Text, Nothing)) Then
            J0051.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0051
            End If
        Else
            J0051.Text = String.Format("{0:###,###,###,##0}", CDec(J0051.Text))
        End If
        J0052.Text = StrConv(J0052.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0052.Text, Nothing)) Then
            J0052.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0052
            End If
        Else
            J0052.Text = String.Format("{0:###,###,###,##0}", CDec(J0052.Text))
        End If
        ' A box holding only spaces narrows to spaces, fails TryParse like an empty box, and is
        ' reset to "0" with the error raised.
        J0055.Text = StrConv(J0055.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0055.Text, Nothing)) Then
            J0055.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0055
            End If
        Else
            J0055.Text = String.Format("{0:###,###,###,##0}", CDec(J0055.Text))
        End If
        J0056.Text = StrConv(J0056.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0056.Text, Nothing)) Then
            J0056.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0056
            End If
        Else
            J0056.Text = String.Format("{0:###,###,###,##0}", CDec(J0056.Text))
        End If
        J0057.Text = StrConv(J0057.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0057.Text, Nothing)) Then
            J0057.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0057
            End If
        Else
            J0057.Text = String.Format("{0:###,###,###,##0}", CDec(J0057.Text))
        End If

        ' This group checks four boxes: J0071, J0072, J0075 and J0076.
        J0071.Text = StrConv(J0071.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0071.Text, Nothing)) Then
            J0071.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0071
            End If
        Else
            J0071.Text = String.Format("{0:###,###,###,##0}", CDec(J0071.Text))
        End If
        J0072.Text = StrConv(J0072.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0072.Text, Nothing)) Then
            J0072.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0072
            End If
        Else
            J0072.Text = String.Format("{0:###,###,###,##0}", CDec(J0072.Text))
        End If
        ' A value with a sign and a fraction, such as "-1234.56", passes TryParse and is shown as
        ' "-1,235". Only the display is rounded, and the stored decimal digits are lost from the
        ' box.
        J0075.Text = StrConv(J0075.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0075.Text, Nothing)) Then
            J0075.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0075
            End If
        Else
            J0075.Text = String.Format("{0:###,###,###,##0}", CDec(J0075.Text))
        End If
        J0076.Text = StrConv(J0076.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0076.Text, Nothing)) Then
            J0076.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0076
            End If
        Else
            J0076.Text = String.Format("{0:###,###,###,##0}", CDec(J0076.Text))
        End If

        J0091.Text = StrConv(J0091.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0091.Text, Nothing)) Then
            J0091.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0091
            End If
        Else
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))
        End If
        J0092.Text = StrConv(J0092.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0092.Text, Nothing)) Then
            J0092.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0092
            End If
        Else
            J0092.Text = String.Format("{0:###,###,###,##0}", CDec(J0092.Text))
        End If
        J0095.Text = StrConv(J0095.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0095.Text, Nothing)) Then
            J0095.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0095
            End If
        Else
            J0095.Text = String.Format("{0:###,###,###,##0}", CDec(J0095.Text))
        End If
        J0096.Text = StrConv(J0096.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0096.Text, Nothing)) Then
            J0096.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0096
            End If
        Else
            J0096.Text = String.Format("{0:###,###,###,##0}", CDec(J0096.Text))
        End If


        ' Four boxes, J0111 to J0116. Text with more digits than Decimal can hold, such as thirty
        ' 9s, fails TryParse and is reset like any other invalid entry.
        J0111.Text = StrConv(J0111.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0111.Text, Nothing)) Then
            J0111.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0111
            End If
        Else
            J0111.Text = String.Format("{0:###,###,###,##0}", CDec(J0111.Text))
        End If
        J0112.Text = StrConv(J0112.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0112.Text, Nothing)) Then
            J0112.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0112
            End If
        Else
            J0112.Text = String.Format("{0:###,###,###,##0}", CDec(J0112.Text))
        End If
        J0115.Text = StrConv(J0115.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0115.Text, Nothing)) Then
            J0115.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0115
            End If
        Else
            J0115.Text = String.Format("{0:###,###,###,##0}", CDec(J0115.Text))
        End If
        J0116.Text = StrConv(J0116.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0116.Text, Nothing)) Then
            J0116.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0116
            End If
        Else
            J0116.Text = String.Format("{0:###,###,###,##0}", CDec(J0116.Text))
        End If

        ' Five boxes. Running the check twice leaves a valid box unchanged: "12,345" from the
        ' previous pass parses and formats back to "12,345".
        J0131.Text = StrConv(J0131.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0131.Text, Nothing)) Then
            J0131.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0131
            End If
        Else
            J0131.Text = String.Format("{0:###,###,###,##0}", CDec(J0131.Text))
        End If
        J0132.Text = StrConv(J0132.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0132.Text, Nothing)) Then
            J0132.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0132
            End If
        Else
            J0132.Text = String.Format("{0:###,###,###,##0}", CDec(J0132.Text))
        End If
        J0135.Text = StrConv(J0135.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0135.Text, Nothing)) Then
            J0135.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0135
            End If
        Else
            J0135.Text = String.Format("{0:###,###,###,##0}", CDec(J0135.Text))
        End If
        J0136.Text = StrConv(J0136.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0136.Text, Nothing)) Then
            J0136.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0136
            End If
        Else
            J0136.Text = String.Format("{0:###,###,###,##0}", CDec(J0136.Text))
        End If
        J0137.Text = StrConv(J0137.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0137.Text, Nothing)) Then
            J0137.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0137
            End If
        Else
            J0137.Text = String.Format("{0:###,###,###,##0}", CDec(J0137.Text))
        End If

        ' Five boxes. The format pattern has twelve digit placeholders, but longer integers are
        ' not cut off: "12345678901234" is shown as "12,345,678,901,234", with grouping continued
        ' to the left.
        J0141.Text = StrConv(J0141.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0141.Text, Nothing)) Then
            J0141.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0141
            End If
        Else
            J0141.Text = String.Format("{0:###,###,###,##0}", CDec(J0141.Text))
        End If
        J0142.Text = StrConv(J0142.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0142.Text, Nothing)) Then
            J0142.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0142
            End If
        Else
            J0142.Text = String.Format("{0:###,###,###,##0}", CDec(J0142.Text))
        End If
        J0145.Text = StrConv(J0145.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0145.Text, Nothing)) Then
            J0145.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0145
            End If
        Else
            J0145.Text = String.Format("{0:###,###,###,##0}", CDec(J0145.Text))
        End If
        J0146.Text = StrConv(J0146.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0146.Text, Nothing)) Then
            J0146.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0146
            End If
        Else
            J0146.Text = String.Format("{0:###,###,###,##0}", CDec(J0146.Text))
        End If
        J0147.Text = StrConv(J0147.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0147.Text, Nothing)) Then
            J0147.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0147
            End If
        Else
            J0147.Text = String.Format("{0:###,###,###,##0}", CDec(J0147.Text))
        End If


        ' Five boxes. A box left empty is not silently taken as zero. It fails TryParse, is filled
        ' with "0", and counts as an error.
        J0161.Text = StrConv(J0161.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0161.Text, Nothing)) Then
            J0161.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0161
            End If
        Else
            J0161.Text = String.Format("{0:###,###,###,##0}", CDec(J0161.Text))
        End If
        J0162.Text = StrConv(J0162.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0162.Text, Nothing)) Then
            J0162.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0162
            End If
        Else
            J0162.Text = String.Format("{0:###,###,###,##0}", CDec(J0162.Text))
        End If
        J0165.Text = StrConv(J0165.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0165.Text, Nothing)) Then
            J0165.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0165
            End If
        Else
            J0165.Text = String.Format("{0:###,###,###,##0}", CDec(J0165.Text))
        End If
        J0166.Text = StrConv(J0166.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0166.Text, Nothing)) Then
            J0166.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0166
            End If
        Else
            J0166.Text = String.Format("{0:###,###,###,##0}", CDec(J0166.Text))
        End If
        J0167.Text = StrConv(J0167.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0167.Text, Nothing)) Then
            J0167.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0167
            End If
        Else
            J0167.Text = String.Format("{0:###,###,###,##0}", CDec(J0167.Text))
        End If


        ' Last group of five. After J0177 has been processed, every box in the sequence holds
        ' either formatted text or "0", and the closing check relies on that.
        J0171.Text = StrConv(J0171.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0171.Text, Nothing)) Then
            J0171.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0171
            End If
        Else
            J0171.Text = String.Format("{0:###,###,###,##0}", CDec(J0171.Text))
        End If
        J0172.Text = StrConv(J0172.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0172.Text, Nothing)) Then
            J0172.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0172
            End If
        Else
            J0172.Text = String.Format("{0:###,###,###,##0}", CDec(J0172.Text))
        End If
        J0175.Text = StrConv(J0175.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0175.Text, Nothing)) Then
            J0175.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0175
            End If
        Else
            J0175.Text = String.Format("{0:###,###,###,##0}", CDec(J0175.Text))
        End If
        J0176.Text = StrConv(J0176.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0176.Text, Nothing)) Then
            J0176.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0176
            End If
        Else
            J0176.Text = String.Format("{0:###,###,###,##0}", CDec(J0176.Text))
        End If
        J0177.Text = StrConv(J0177.Text, VbStrConv.Narrow)
        If Not (Decimal.TryParse(J0177.Text, Nothing)) Then
            J0177.Text = CStr(0)
            '呼び出し元コントロールの設定
            If Err_Flag = False Then
                Err_Flag = True
                Err_Ctrl = J0177
            End If
        Else
            J0177.Text = String.Format("{0:###,###,###,##0}", CDec(J0177.Text))
        End If


        ' Evaluated only after all boxes have been processed, so one message covers every failure
        ' found above.
        If Err_Flag = True Then
            ' Called at most once per check, and only on the error path, before focus is moved.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            '項目設定処理
            Err_Ctrl.Focus()
            ' Focus has just been requested on Err_Ctrl, which is the first failing box in check
            ' order, not necessarily the last one reset.
            Result = False
        Else
            ' Reached only when all 47 boxes parsed, and each one now shows its formatted value.
            Result = True
        End If

        ' Assigning to the function name sets the return value. The boxes were rewritten before
        ' this point, so a False result still leaves every box showing normalized text.
        Gamen_Check = Result

    End Function


End Class
