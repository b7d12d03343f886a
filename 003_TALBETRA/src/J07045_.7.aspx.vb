' Checks and normalises 47 numeric text boxes on the page in one fixed pass, from J0011 through
' J0177. For each box, Gamen_Check converts the text to half-width and tries to parse it as a
' Decimal. A box that parses is rewritten with thousands separators, and one that does not is
' reset to "0". A shared flag and a focus reference record only the first box that failed, so the
' order of the blocks decides which box gets focus. At the end, one message box is raised and
' False is returned if any box failed, otherwise True, and every box's text has been rewritten
' either way.
Partial Public Class J07045画
    Inherits System.Web.UI.Page

    '**********************************************************************
    ' 処理内容 : 入力チェック
    '**********************************************************************
    Private Function Gamen_Check() As Boolean
        ' Starts False and is only ever set to True, never back, so once any box fails it stays
        ' True for the rest of the pass. It then decides both whether later failures may take
        ' focus and what the function returns.
        Dim flg As Boolean = False      'ブレイクフラグ
        ' Set in the same branch that first sets flg, so it is non-Nothing exactly when flg is
        ' True. That pairing is what makes the Focus call at the end reachable only with a real
        ' box.
        Dim objFocus As Global.System.Web.UI.WebControls.TextBox = Nothing

        '数値チェック(整数)
        J0011.Text = StrConv(J0011.Text, VbStrConv.Narrow, 0)
        ' The narrowing above has to run first, because Decimal.TryParse does not treat full-width digits
        ' as a number. "１２３" passes only after it has become "123". An empty or blank box is not
        ' numeric, so it is reset to 0 and counted as an error.
        If Not Decimal.TryParse(J0011.Text, Nothing) Then
            ' The bad text is replaced, not kept, so the user sees "0" in place of what was typed.
            ' A later call will accept this box as zero unless the user edits it again.
            J0011.Text = CStr(0)
            ' Only the first failing box in block order is remembered, so later bad boxes leave
            ' both the flag and the focus target unchanged.
            If flg = False Then
                flg = True
                objFocus = J0011
            End If
        Else
            ' Worked value: "1234567" becomes 1234567 and is shown as "1,234,567". "0" stays "0"
            ' because the last placeholder is a 0, and a fractional entry such as "12.5" is shown
            ' with no decimal places. The commas do not break a second pass, because the default
            ' Decimal parse accepts group separators.
            J0011.Text = String.Format("{0:###,###,###,##0}", CDec(J0011.Text))
        End If
        '数値チェック(整数)
        J0012.Text = StrConv(J0012.Text, VbStrConv.Narrow, 0)
        ' Same pattern as J0011. Because this block runs after J0011, J0012 can take focus only
        ' when J0011 passed.
        If Not Decimal.TryParse(J0012.Text, Nothing) Then
            J0012.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0012
            End If
        Else
            ' Parsing twice, once in TryParse and again in CDec, uses the same current culture, so
            ' text that passed the check converts to the same value here.
            J0012.Text = String.Format("{0:###,###,###,##0}", CDec(J0012.Text))
        End If
        '数値チェック(整数)
        J0015.Text = StrConv(J0015.Text, VbStrConv.Narrow, 0)
        ' J0015 follows J0012 directly; the boxes in this first row end in 1, 2, 5, 6 and 7.
        If Not Decimal.TryParse(J0015.Text, Nothing) Then
            J0015.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0015
            End If
        Else
            J0015.Text = String.Format("{0:###,###,###,##0}", CDec(J0015.Text))
        End If
        '数値チェック(整数)
        J0016.Text = StrConv(J0016.Text, VbStrConv.Narrow, 0)
        ' Each box is narrowed, tested and rewritten independently, so one bad box never stops the
        ' remaining boxes from being normalised.
        If Not Decimal.TryParse(J0016.Text, Nothing) Then
            J0016.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0016
            End If
        Else
            J0016.Text = String.Format("{0:###,###,###,##0}", CDec(J0016.Text))
        End If
        '数値チェック(整数)
        J0017.Text = StrConv(J0017.Text, VbStrConv.Narrow, 0)
        ' J0017 closes the first row of five boxes; the next block starts the row beginning at
        ' J0031.
        If Not Decimal.TryParse(J0017.Text, Nothing) Then
            J0017.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0017
            End If
        Else
            J0017.Text = String.Format("{0:###,###,###,##0}", CDec(J0017.Text))
        End If
        '数値チェック(整数)
        J0031.Text = StrConv(J0031.Text, VbStrConv.Narrow, 0)
        ' Second row of five boxes (J0031, J0032, J0035, J0036, J0037), checked with the same
        ' narrow-parse-format steps.
        If Not Decimal.TryParse(J0031.Text, Nothing) Then
            J0031.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0031
            End If
        Else
            J0031.Text = String.Format("{0:###,###,###,##0}", CDec(J0031.Text))
        End If
        '数値チェック(整数)
        J0032.Text = StrConv(J0032.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0032.Text, Nothing) Then
            J0032.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0032
            End If
        Else
            J0032.Text = String.Format("{0:###,###,###,##0}", CDec(J0032.Text))
        End If
        '数値チェック(整数)
        J0035.Text = StrConv(J0035.Text, VbStrConv.Narrow, 0)
        ' If several boxes in this row are bad, only one that is reached while flg is still False
        ' gets recorded for focus.
        If Not Decimal.TryParse(J0035.Text, Nothing) Then
            J0035.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0035
            End If
        Else
            J0035.Text = String.Format("{0:###,###,###,##0}", CDec(J0035.Text))
        End If
        '数値チェック(整数)
        J0036.Text = StrConv(J0036.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0036.Text, Nothing) Then
            J0036.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0036
            End If
        Else
            J0036.Text = String.Format("{0:###,###,###,##0}", CDec(J0036.Text))
        End If
        '数値チェック(整数)
        J0037.Text = StrConv(J0037.Text, VbStrConv.Narrow, 0)
        ' J0037 is the last box of the J003x row; J0051 begins the next row of five.
        If Not Decimal.TryParse(J0037.Text, Nothing) Then
            J0037.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0037
            End If
        Else
            J0037.Text = String.Format("{0:###,###,###,##0}", CDec(J0037.Text))
        End If
        '数値チェック(整数)
        J0051.Text = StrConv(J0051.Text, VbStrConv.Narrow, 0)
        ' Third row of five boxes, from J0051 to J0057.
        If Not Decimal.TryParse(J0051.Text, Nothing) Then
            J0051.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0051
            End If
        Else
            J0051.Text = String.Format("{0:###,###,###,##0}", CDec(J0051.Text))
        End If
        '数値チェック(整数)
        J0052.Text = StrConv(J0052.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0052.Text, Nothing) Then
            J0052.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0052
            End If
        Else
            J0052.Text = String.Format("{0:###,###,###,##0}", CDec(J0052.Text))
        End If
        '数値チェック(整数)
        J0055.Text = StrConv(J0055.Text, VbStrConv.Narrow, 0)
        ' A blank J0055 is not numeric, so it comes back as "0" and counts as a failure.
        If Not Decimal.TryParse(J0055.Text, Nothing) Then
            J0055.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0055
            End If
        Else
            J0055.Text = String.Format("{0:###,###,###,##0}", CDec(J0055.Text))
        End If
        '数値チェック(整数)
        J0056.Text = StrConv(J0056.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0056.Text, Nothing) Then
            J0056.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0056
            End If
        Else
            J0056.Text = String.Format("{0:###,###,###,##0}", CDec(J0056.Text))
        End If
        '数値チェック(整数)
        J0057.Text = StrConv(J0057.Text, VbStrConv.Narrow, 0)
        ' J0057 ends the J005x row; the three rows that follow check only four boxes each.
        If Not Decimal.TryParse(J0057.Text, Nothing) Then
            J0057.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0057
            End If
        Else
            J0057.Text = String.Format("{0:###,###,###,##0}", CDec(J0057.Text))
        End If
        '数値チェック(整数)
        J0071.Text = StrConv(J0071.Text, VbStrConv.Narrow, 0)
        ' From here, the rows starting at J0071, J0091 and J0111 check the boxes ending in 1, 2, 5
        ' and 6, with no fifth box.
        If Not Decimal.TryParse(J0071.Text, Nothing) Then
            J0071.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0071
            End If
        Else
            J0071.Text = String.Format("{0:###,###,###,##0}", CDec(J0071.Text))
        End If
        '数値チェック(整数)
        J0072.Text = StrConv(J0072.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0072.Text, Nothing) Then
            J0072.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0072
            End If
        Else
            J0072.Text = String.Format("{0:###,###,###,##0}", CDec(J0072.Text))
        End If
        '数値チェック(整数)
        J0075.Text = StrConv(J0075.Text, VbStrConv.Narrow, 0)
        ' Within the J007x row, J0075 and J0076 follow J0071 and J0072 in the same fixed order.
        If Not Decimal.TryParse(J0075.Text, Nothing) Then
            J0075.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0075
            End If
        Else
            J0075.Text = String.Format("{0:###,###,###,##0}", CDec(J0075.Text))
        End If
        '数値チェック(整数)
        J0076.Text = StrConv(J0076.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0076.Text, Nothing) Then
            J0076.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0076
            End If
        Else
            J0076.Text = String.Format("{0:###,###,###,##0}", CDec(J0076.Text))
        End If
        '数値チェック(整数)
        J0091.Text = StrConv(J0091.Text, VbStrConv.Narrow, 0)
        ' Second four-box row: J0091, J0092, J0095 and J0096.
        If Not Decimal.TryParse(J0091.Text, Nothing) Then
            J0091.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0091
            End If
        Else
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))
        End If
        '数値チェック(整数)
        J0092.Text = StrConv(J0092.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0092.Text, Nothing) Then
            J0092.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0092
            End If
        Else
            J0092.Text = String.Format("{0:###,###,###,##0}", CDec(J0092.Text))
        End If
        '数値チェック(整数)
        J0095.Text = StrConv(J0095.Text, VbStrConv.Narrow, 0)
        ' A full-width entry such as "１２" is narrowed first, then passes and is rewritten as "12".
        If Not Decimal.TryParse(J0095.Text, Nothing) Then
            J0095.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0095
            End If
        Else
            J0095.Text = String.Format("{0:###,###,###,##0}", CDec(J0095.Text))
        End If
        '数値チェック(整数)
        J0096.Text = StrConv(J0096.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0096.Text, Nothing) Then
            J0096.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0096
            End If
        Else
            J0096.Text = String.Format("{0:###,###,###,##0}", CDec(J0096.Text))
        End If
        '数値チェック(整数)
        J0111.Text = StrConv(J0111.Text, VbStrConv.Narrow, 0)
        ' Third four-box row: J0111, J0112, J0115 and J0116.
        If Not Decimal.TryParse(J0111.Text, Nothing) Then
            J0111.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0111
            End If
        Else
            J0111.Text = String.Format("{0:###,###,###,##0}", CDec(J0111.Text))
        End If
        '数値チェック(整数)
        J0112.Text = StrConv(J0112.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0112.Text, Nothing) Then
            J0112.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0112
            End If
        Else
            J0112.Text = String.Format("{0:###,###,###,##0}", CDec(J0112.Text))
        End If
        '数値チェック(整数)
        J0115.Text = StrConv(J0115.Text, VbStrConv.Narrow, 0)
        ' Out-of-range input here, such as a number longer than Decimal can hold, fails TryParse
        ' and is reset to "0" like any other bad text.
        If Not Decimal.TryParse(J0115.Text, Nothing) Then
            J0115.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0115
            End If
        Else
            J0115.Text = String.Format("{0:###,###,###,##0}", CDec(J0115.Text))
        End If
        '数値チェック(整数)
        J0116.Text = StrConv(J0116.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0116.Text, Nothing) Then
            J0116.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0116
            End If
        Else
            J0116.Text = String.Format("{0:###,###,###,##0}", CDec(J0116.Text))
        End If
        '数値チェック(整数)
        J0131.Text = StrConv(J0131.Text, VbStrConv.Narrow, 0)
        ' Rows of five boxes resume here with J0131 to J0137.
        If Not Decimal.TryParse(J0131.Text, Nothing) Then
            J0131.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0131
            End If
        Else
            J0131.Text = String.Format("{0:###,###,###,##0}", CDec(J0131.Text))
        End If
        '数値チェック(整数)
        J0132.Text = StrConv(J0132.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0132.Text, Nothing) Then
            J0132.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0132
            End If
        Else
            J0132.Text = String.Format("{0:###,###,###,##0}", CDec(J0132.Text))
        End If
        '数値チェック(整数)
        J0135.Text = StrConv(J0135.Text, VbStrConv.Narrow, 0)
        ' As with the other rows, a failure in J0135 takes focus only if no earlier block has
        ' already set flg.
        If Not Decimal.TryParse(J0135.Text, Nothing) Then
            J0135.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0135
            End If
        Else
            J0135.Text = String.Format("{0:###,###,###,##0}", CDec(J0135.Text))
        End If
        '数値チェック(整数)
        J0136.Text = StrConv(J0136.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0136.Text, Nothing) Then
            J0136.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0136
            End If
        Else
            J0136.Text = String.Format("{0:###,###,###,##0}", CDec(J0136.Text))
        End If
        '数値チェック(整数)
        J0137.Text = StrConv(J0137.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0137.Text, Nothing) Then
            J0137.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0137
            End If
        Else
            J0137.Text = String.Format("{0:###,###,###,##0}", CDec(J0137.Text))
        End If
        '数値チェック(整数)
        J0141.Text = StrConv(J0141.Text, VbStrConv.Narrow, 0)
        ' The J014x row (J0141, J0142, J0145, J0146, J0147) is checked with the same five-box
        ' layout.
        If Not Decimal.TryParse(J0141.Text, Nothing) Then
            J0141.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0141
            End If
        Else
            J0141.Text = String.Format("{0:###,###,###,##0}", CDec(J0141.Text))
        End If
        '数値チェック(整数)
        J0142.Text = StrConv(J0142.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0142.Text, Nothing) Then
            J0142.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0142
            End If
        Else
            J0142.Text = String.Format("{0:###,###,###,##0}", CDec(J0142.Text))
        End If
        '数値チェック(整数)
        J0145.Text = StrConv(J0145.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0145.Text, Nothing) Then
            J0145.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0145
            End If
        Else
            J0145.Text = String.Format("{0:###,###,###,##0}", CDec(J0145.Text))
        End If
        '数値チェック(整数)
        J0146.Text = StrConv(J0146.Text, VbStrConv.Narrow, 0)
        ' Even when flg is already True, this box is still converted and rewritten, so the whole
        ' page is normalised in one pass.
        If Not Decimal.TryParse(J0146.Text, Nothing) Then
            J0146.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0146
            End If
        Else
            J0146.Text = String.Format("{0:###,###,###,##0}", CDec(J0146.Text))
        End If
        '数値チェック(整数)
        J0147.Text = StrConv(J0147.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0147.Text, Nothing) Then
            J0147.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0147
            End If
        Else
            J0147.Text = String.Format("{0:###,###,###,##0}", CDec(J0147.Text))
        End If
        '数値チェック(整数)
        J0161.Text = StrConv(J0161.Text, VbStrConv.Narrow, 0)
        ' The J016x row of five boxes starts here.
        If Not Decimal.TryParse(J0161.Text, Nothing) Then
            J0161.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0161
            End If
        Else
            J0161.Text = String.Format("{0:###,###,###,##0}", CDec(J0161.Text))
        End If
        '数値チェック(整数)
        J0162.Text = StrConv(J0162.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0162.Text, Nothing) Then
            J0162.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0162
            End If
        Else
            J0162.Text = String.Format("{0:###,###,###,##0}", CDec(J0162.Text))
        End If
        '数値チェック(整数)
        J0165.Text = StrConv(J0165.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0165.Text, Nothing) Then
            J0165.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0165
            End If
        Else
            J0165.Text = String.Format("{0:###,###,###,##0}", CDec(J0165.Text))
        End If
        '数値チェック(整数)
        J0166.Text = StrConv(J0166.Text, VbStrConv.Narrow, 0)
        ' J0166 is rewritten with separators just like the others, for example "50000" becomes
        ' "50,000".
        If Not Decimal.TryParse(J0166.Text, Nothing) Then
            J0166.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0166
            End If
        Else
            J0166.Text = String.Format("{0:###,###,###,##0}", CDec(J0166.Text))
        End If
        '数値チェック(整数)
        J0167.Text = StrConv(J0167.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0167.Text, Nothing) Then
            J0167.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0167
            End If
        Else
            J0167.Text = String.Format("{0:###,###,###,##0}", CDec(J0167.Text))
        End If
        '数値チェック(整数)
        J0171.Text = StrConv(J0171.Text, VbStrConv.Narrow, 0)
        ' The last row of five boxes, J0171 to J0177, is checked here.
        If Not Decimal.TryParse(J0171.Text, Nothing) Then
            J0171.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0171
            End If
        Else
            J0171.Text = String.Format("{0:###,###,###,##0}", CDec(J0171.Text))
        End If
        '数値チェック(整数)
        J0172.Text = StrConv(J0172.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0172.Text, Nothing) Then
            J0172.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0172
            End If
        Else
            J0172.Text = String.Format("{0:###,###,###,##0}", CDec(J0172.Text))
        End If
        '数値チェック(整数)
        J0175.Text = StrConv(J0175.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0175.Text, Nothing) Then
            J0175.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0175
            End If
        Else
            J0175.Text = String.Format("{0:###,###,###,##0}", CDec(J0175.Text))
        End If
        '数値チェック(整数)
        J0176.Text = StrConv(J0176.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0176.Text, Nothing) Then
            J0176.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0176
            End If
        Else
            J0176.Text = String.Format("{0:###,###,###,##0}", CDec(J0176.Text))
        End If
        '数値チェック(整数)
        J0177.Text = StrConv(J0177.Text, VbStrConv.Narrow, 0)
        ' J0177 is the final box in the pass, so it can take focus only if every one of the other
        ' 46 boxes passed.
        If Not Decimal.TryParse(J0177.Text, Nothing) Then
            J0177.Text = CStr(0)
            If flg = False Then
                flg = True
                objFocus = J0177
            End If
        Else
            J0177.Text = String.Format("{0:###,###,###,##0}", CDec(J0177.Text))
        End If

        ' The result is decided only after all 47 boxes have been processed, so a failure never
        ' leaves later boxes unnormalised.
        If flg = True Then
            ' One message, with the title "data check" and a request to review the input, is
            ' raised for the whole pass, however many boxes failed.
            Call JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' This is safe to reach because flg and objFocus were set together. Focus goes to the
            ' first failing box in block order, not to the last one.
            objFocus.Focus()
            ' The result is returned by assigning to the function name; the function then falls
            ' through to End Function with no early exit.
            Gamen_Check = False
        Else
            ' True means every box parsed. Each box now holds formatted digits that a later
            ' Decimal parse in the same culture will accept.
            Gamen_Check = True
        End If

    End Function

End Class
