' Validates and recalculates a grid of numeric text boxes, all within one function. Each input
' field is first converted to half-width characters and tested as a Decimal. A field that passes
' is rewritten with thousands separators; one that fails is reset to 0, and the first such field
' is remembered. The derived fields are then filled in a fixed order: first each row's remainder
' from its own inputs, then section totals that read those remainders back as text. The two phases
' share state only through the controls' Text, so the whole validation pass must finish before any
' derived line runs. On any failure JMsgBox is called and focus moves to the first bad field.
Imports System.Web.UI.WebControls

Partial Public Class HT012画51
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Checks and normalises every input field, then overwrites every derived remainder and total
    ''' field from them. Returns True only when every input was numeric. Otherwise it returns False
    ''' after the warning and focus step at the end.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        '機能：入力チェック
        Gamen_Check = False
        ' Only the first failing field in block order is kept, because later failures see the flag
        ' already set. Reordering the blocks below changes which field gets focus.
        Dim wErrFlag As Boolean = False
        ' Stays Nothing when every field is valid. It is only used when wErrFlag is True, so it is
        ' never Nothing at that point.
        Dim wObj As TextBox = Nothing
        ' The conversion must come before Decimal.TryParse so that full-width digits such as "１２３" are
        ' accepted. The converted text is written back even when the check then fails.
        H011.Text = StrConv(H011.Text, vbNarrow)
        ' Empty text is not numeric, so a blank field is set to 0 and counts as an error like any
        ' other bad entry.
        If Not Decimal.TryParse(H011.Text, Nothing) Then
            ' The Integer 0 becomes the text "0" by implicit conversion. This keeps every later
            ' Decimal.Parse in this method from seeing the bad text. The user's original entry is
            ' discarded and 0 is shown instead.
            H011.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                ' A worked case: with H011 holding "abc" and H013 holding "x", this assignment
                ' runs only for H011. The H013 block finds the flag already True and skips it, so
                ' focus later lands on H011 even though both boxes now show 0.
                wObj = H011
            End If
        Else
            ' The format has no decimal places, so a fraction is rounded away and 12.4 is shown as
            ' 12. All remainders and totals below are computed from this rounded text, not from
            ' what was typed.
            H011.Text = String.Format("{0:###,###,##0}", CDec(H011.Text))
        End If
        ' Every input block below repeats the same steps: narrow the text, test it, then either
        ' replace it with "0" and possibly record the field, or reformat it. The formatted text is
        ' written back into the box, so a value that already carries separators from an earlier
        ' round trip, such as "1,234,567", passes the test again and comes out unchanged.
        H012.Text = StrConv(H012.Text, vbNarrow)
        ' Decimal.TryParse with no style argument uses NumberStyles.Number under the current
        ' culture. Leading and trailing spaces, a leading or trailing sign, one decimal point and
        ' group separators are accepted. So " 500 " becomes "500" and "100-" becomes "-100", while
        ' "(100)", "1e3" or a currency symbol fail and turn into 0.
        If Not Decimal.TryParse(H012.Text, Nothing) Then
            ' The reset comes before the flag check, so every failing field shows 0, not only the
            ' first one that later gets focus. This is also what lets the derived lines read every
            ' box with Decimal.Parse without a failure.
            H012.Text = 0
            ' The flag is never cleared once set, so a single bad field anywhere in the grid makes
            ' the function return False. This holds even when every later field is valid.
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H012
            End If
        Else
            ' This longer pattern prints the same as the shorter one used for the first field of
            ' each row. Under either pattern, leading digits beyond the placeholders are still
            ' printed and grouped, so 1234567890 shows as "1,234,567,890".
            H012.Text = String.Format("{0:###,###,###,##0}", CDec(H012.Text))
        End If
        H013.Text = StrConv(H013.Text, vbNarrow)
        ' A number too large for Decimal, with more than 29 digits, also fails this test and is
        ' reset to 0 and flagged exactly like non-numeric text.
        If Not Decimal.TryParse(H013.Text, Nothing) Then
            H013.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H013
            End If
        Else
            ' Only the rounded text survives in the box. A typed 0.4 therefore shows as "0" and
            ' contributes nothing to H014 or to the column-3 grand total H083 that read this field
            ' later.
            H013.Text = String.Format("{0:###,###,###,##0}", CDec(H013.Text))
        End If
        ' Column 7 is the last input of each row. It is subtracted in the row remainder and also
        ' summed on its own into the column-7 total, which for this row means H014 and H087.
        H017.Text = StrConv(H017.Text, vbNarrow)
        ' The position of group separators is not checked, so "1,2,3" is read as 123 and rewritten
        ' as "123".
        If Not Decimal.TryParse(H017.Text, Nothing) Then
            H017.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H017
            End If
        Else
            ' A negative input keeps its sign, so "-1234" becomes "-1,234". In H014 it then adds
            ' to the remainder instead of reducing it, because the remainder subtracts this field.
            H017.Text = String.Format("{0:###,###,###,##0}", CDec(H017.Text))
        End If
        ' The 30x fields are checked here, between rows 01x and 02x. A bad H301 therefore takes
        ' focus ahead of a bad H021 or anything later. Their derived field H304 is computed
        ' further down, and none of the 08x totals reads a 30x field.
        H301.Text = StrConv(H301.Text, vbNarrow)
        If Not Decimal.TryParse(H301.Text, Nothing) Then
            H301.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H301
            End If
        Else
            H301.Text = String.Format("{0:###,###,##0}", CDec(H301.Text))
        End If
        ' H302, H303 and H307 are read together only in H304. Changing their validation has no
        ' effect on any other derived field in this method.
        H302.Text = StrConv(H302.Text, vbNarrow)
        If Not Decimal.TryParse(H302.Text, Nothing) Then
            H302.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H302
            End If
        Else
            H302.Text = String.Format("{0:###,###,###,##0}", CDec(H302.Text))
        End If
        H303.Text = StrConv(H303.Text, vbNarrow)
        If Not Decimal.TryParse(H303.Text, Nothing) Then
            H303.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H303
            End If
        Else
            H303.Text = String.Format("{0:###,###,###,##0}", CDec(H303.Text))
        End If
        H307.Text = StrConv(H307.Text, vbNarrow)
        If Not Decimal.TryParse(H307.Text, Nothing) Then
            H307.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H307
            End If
        Else
            H307.Text = String.Format("{0:###,###,###,##0}", CDec(H307.Text))
        End If
        ' Row 02x has only three inputs: H021, H023 and H027. H021 is read in one place, the
        ' column-1 grand total H081.
        H021.Text = StrConv(H021.Text, vbNarrow)
        If Not Decimal.TryParse(H021.Text, Nothing) Then
            H021.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H021
            End If
        Else
            H021.Text = String.Format("{0:###,###,##0}", CDec(H021.Text))
        End If
        ' The blocks jump from H021 to H023 because the row has no column-2 field. H023 is
        ' subtracted in the zero-based remainder H024 and added into the column-3 grand total
        ' H083.
        H023.Text = StrConv(H023.Text, vbNarrow)
        If Not Decimal.TryParse(H023.Text, Nothing) Then
            H023.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H023
            End If
        Else
            H023.Text = String.Format("{0:###,###,###,##0}", CDec(H023.Text))
        End If
        ' H027 is read twice below, subtracted in H024 and added into H087. A blank entry here
        ' therefore leaves both at their column-3-only values.
        H027.Text = StrConv(H027.Text, vbNarrow)
        If Not Decimal.TryParse(H027.Text, Nothing) Then
            H027.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H027
            End If
        Else
            H027.Text = String.Format("{0:###,###,###,##0}", CDec(H027.Text))
        End If
        ' Rows 03x, 126x, 127x, 128x, 129x and 04x are validated one after another from here. A
        ' failure in any of their 24 fields is read as 0 both by its row remainder and by the 05x
        ' subtotal.
        H031.Text = StrConv(H031.Text, vbNarrow)
        If Not Decimal.TryParse(H031.Text, Nothing) Then
            H031.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H031
            End If
        Else
            H031.Text = String.Format("{0:###,###,##0}", CDec(H031.Text))
        End If
        H032.Text = StrConv(H032.Text, vbNarrow)
        If Not Decimal.TryParse(H032.Text, Nothing) Then
            H032.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H032
            End If
        Else
            H032.Text = String.Format("{0:###,###,###,##0}", CDec(H032.Text))
        End If
        H033.Text = StrConv(H033.Text, vbNarrow)
        If Not Decimal.TryParse(H033.Text, Nothing) Then
            H033.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H033
            End If
        Else
            H033.Text = String.Format("{0:###,###,###,##0}", CDec(H033.Text))
        End If
        H037.Text = StrConv(H037.Text, vbNarrow)
        If Not Decimal.TryParse(H037.Text, Nothing) Then
            H037.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H037
            End If
        Else
            H037.Text = String.Format("{0:###,###,###,##0}", CDec(H037.Text))
        End If
        ' Block order also decides focus. With both H041 and H1261 invalid, H1261 is checked first
        ' and keeps the focus, even though its name sorts after H041.
        H1261.Text = StrConv(H1261.Text, vbNarrow)
        If Not Decimal.TryParse(H1261.Text, Nothing) Then
            H1261.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1261
            End If
        Else
            H1261.Text = String.Format("{0:###,###,##0}", CDec(H1261.Text))
        End If
        H1262.Text = StrConv(H1262.Text, vbNarrow)
        If Not Decimal.TryParse(H1262.Text, Nothing) Then
            H1262.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1262
            End If
        Else
            H1262.Text = String.Format("{0:###,###,###,##0}", CDec(H1262.Text))
        End If
        H1263.Text = StrConv(H1263.Text, vbNarrow)
        If Not Decimal.TryParse(H1263.Text, Nothing) Then
            H1263.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1263
            End If
        Else
            H1263.Text = String.Format("{0:###,###,###,##0}", CDec(H1263.Text))
        End If
        H1267.Text = StrConv(H1267.Text, vbNarrow)
        If Not Decimal.TryParse(H1267.Text, Nothing) Then
            H1267.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1267
            End If
        Else
            H1267.Text = String.Format("{0:###,###,###,##0}", CDec(H1267.Text))
        End If
        H1271.Text = StrConv(H1271.Text, vbNarrow)
        If Not Decimal.TryParse(H1271.Text, Nothing) Then
            H1271.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1271
            End If
        Else
            H1271.Text = String.Format("{0:###,###,##0}", CDec(H1271.Text))
        End If
        H1272.Text = StrConv(H1272.Text, vbNarrow)
        If Not Decimal.TryParse(H1272.Text, Nothing) Then
            H1272.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1272
            End If
        Else
            H1272.Text = String.Format("{0:###,###,###,##0}", CDec(H1272.Text))
        End If
        H1273.Text = StrConv(H1273.Text, vbNarrow)
        If Not Decimal.TryParse(H1273.Text, Nothing) Then
            H1273.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1273
            End If
        Else
            H1273.Text = String.Format("{0:###,###,###,##0}", CDec(H1273.Text))
        End If
        H1277.Text = StrConv(H1277.Text, vbNarrow)
        If Not Decimal.TryParse(H1277.Text, Nothing) Then
            H1277.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1277
            End If
        Else
            H1277.Text = String.Format("{0:###,###,###,##0}", CDec(H1277.Text))
        End If
        H1281.Text = StrConv(H1281.Text, vbNarrow)
        If Not Decimal.TryParse(H1281.Text, Nothing) Then
            H1281.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1281
            End If
        Else
            H1281.Text = String.Format("{0:###,###,##0}", CDec(H1281.Text))
        End If
        H1282.Text = StrConv(H1282.Text, vbNarrow)
        If Not Decimal.TryParse(H1282.Text, Nothing) Then
            H1282.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1282
            End If
        Else
            H1282.Text = String.Format("{0:###,###,###,##0}", CDec(H1282.Text))
        End If
        H1283.Text = StrConv(H1283.Text, vbNarrow)
        If Not Decimal.TryParse(H1283.Text, Nothing) Then
            H1283.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1283
            End If
        Else
            H1283.Text = String.Format("{0:###,###,###,##0}", CDec(H1283.Text))
        End If
        H1287.Text = StrConv(H1287.Text, vbNarrow)
        If Not Decimal.TryParse(H1287.Text, Nothing) Then
            H1287.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1287
            End If
        Else
            H1287.Text = String.Format("{0:###,###,###,##0}", CDec(H1287.Text))
        End If
        H1291.Text = StrConv(H1291.Text, vbNarrow)
        If Not Decimal.TryParse(H1291.Text, Nothing) Then
            H1291.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1291
            End If
        Else
            H1291.Text = String.Format("{0:###,###,##0}", CDec(H1291.Text))
        End If
        H1292.Text = StrConv(H1292.Text, vbNarrow)
        If Not Decimal.TryParse(H1292.Text, Nothing) Then
            H1292.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1292
            End If
        Else
            H1292.Text = String.Format("{0:###,###,###,##0}", CDec(H1292.Text))
        End If
        H1293.Text = StrConv(H1293.Text, vbNarrow)
        If Not Decimal.TryParse(H1293.Text, Nothing) Then
            H1293.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1293
            End If
        Else
            H1293.Text = String.Format("{0:###,###,###,##0}", CDec(H1293.Text))
        End If
        H1297.Text = StrConv(H1297.Text, vbNarrow)
        If Not Decimal.TryParse(H1297.Text, Nothing) Then
            H1297.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1297
            End If
        Else
            H1297.Text = String.Format("{0:###,###,###,##0}", CDec(H1297.Text))
        End If
        ' Row 04x is the last of the six rows summed into the 05x subtotal. Its remainder H044 is
        ' likewise the last one computed before H051.
        H041.Text = StrConv(H041.Text, vbNarrow)
        If Not Decimal.TryParse(H041.Text, Nothing) Then
            H041.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H041
            End If
        Else
            H041.Text = String.Format("{0:###,###,##0}", CDec(H041.Text))
        End If
        H042.Text = StrConv(H042.Text, vbNarrow)
        If Not Decimal.TryParse(H042.Text, Nothing) Then
            H042.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H042
            End If
        Else
            H042.Text = String.Format("{0:###,###,###,##0}", CDec(H042.Text))
        End If
        H043.Text = StrConv(H043.Text, vbNarrow)
        If Not Decimal.TryParse(H043.Text, Nothing) Then
            H043.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H043
            End If
        Else
            H043.Text = String.Format("{0:###,###,###,##0}", CDec(H043.Text))
        End If
        H047.Text = StrConv(H047.Text, vbNarrow)
        If Not Decimal.TryParse(H047.Text, Nothing) Then
            H047.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H047
            End If
        Else
            H047.Text = String.Format("{0:###,###,###,##0}", CDec(H047.Text))
        End If
        ' Row 07x stands outside the subtotal and is added directly into the 08x grand totals:
        ' H071 into H081, H072 into H082, H073 into H083, H077 into H087 and its remainder H074
        ' into H084.
        H071.Text = StrConv(H071.Text, vbNarrow)
        If Not Decimal.TryParse(H071.Text, Nothing) Then
            H071.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H071
            End If
        Else
            H071.Text = String.Format("{0:###,###,##0}", CDec(H071.Text))
        End If
        H072.Text = StrConv(H072.Text, vbNarrow)
        If Not Decimal.TryParse(H072.Text, Nothing) Then
            H072.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H072
            End If
        Else
            H072.Text = String.Format("{0:###,###,###,##0}", CDec(H072.Text))
        End If
        H073.Text = StrConv(H073.Text, vbNarrow)
        If Not Decimal.TryParse(H073.Text, Nothing) Then
            H073.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H073
            End If
        Else
            H073.Text = String.Format("{0:###,###,###,##0}", CDec(H073.Text))
        End If
        H077.Text = StrConv(H077.Text, vbNarrow)
        If Not Decimal.TryParse(H077.Text, Nothing) Then
            H077.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H077
            End If
        Else
            H077.Text = String.Format("{0:###,###,###,##0}", CDec(H077.Text))
        End If
        ' The 100x to 104x section is validated after row 07x and produces its own totals, H1051
        ' to H1057. None of the 08x grand totals reads them.
        H1001.Text = StrConv(H1001.Text, vbNarrow)
        If Not Decimal.TryParse(H1001.Text, Nothing) Then
            H1001.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1001
            End If
        Else
            H1001.Text = String.Format("{0:###,###,##0}", CDec(H1001.Text))
        End If
        H1002.Text = StrConv(H1002.Text, vbNarrow)
        If Not Decimal.TryParse(H1002.Text, Nothing) Then
            H1002.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1002
            End If
        Else
            H1002.Text = String.Format("{0:###,###,###,##0}", CDec(H1002.Text))
        End If
        H1003.Text = StrConv(H1003.Text, vbNarrow)
        If Not Decimal.TryParse(H1003.Text, Nothing) Then
            H1003.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1003
            End If
        Else
            H1003.Text = String.Format("{0:###,###,###,##0}", CDec(H1003.Text))
        End If
        H1007.Text = StrConv(H1007.Text, vbNarrow)
        If Not Decimal.TryParse(H1007.Text, Nothing) Then
            H1007.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1007
            End If
        Else
            H1007.Text = String.Format("{0:###,###,###,##0}", CDec(H1007.Text))
        End If
        ' Row 101x is validated like the rest, so a bad entry here still sets the flag and can
        ' take focus. Among the derived lines, only its remainder H1014 reads these fields.
        H1011.Text = StrConv(H1011.Text, vbNarrow)
        If Not Decimal.TryParse(H1011.Text, Nothing) Then
            H1011.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1011
            End If
        Else
            H1011.Text = String.Format("{0:###,###,##0}", CDec(H1011.Text))
        End If
        H1012.Text = StrConv(H1012.Text, vbNarrow)
        If Not Decimal.TryParse(H1012.Text, Nothing) Then
            H1012.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1012
            End If
        Else
            H1012.Text = String.Format("{0:###,###,###,##0}", CDec(H1012.Text))
        End If
        H1013.Text = StrConv(H1013.Text, vbNarrow)
        If Not Decimal.TryParse(H1013.Text, Nothing) Then
            H1013.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1013
            End If
        Else
            H1013.Text = String.Format("{0:###,###,###,##0}", CDec(H1013.Text))
        End If
        H1017.Text = StrConv(H1017.Text, vbNarrow)
        If Not Decimal.TryParse(H1017.Text, Nothing) Then
            H1017.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1017
            End If
        Else
            H1017.Text = String.Format("{0:###,###,###,##0}", CDec(H1017.Text))
        End If
        ' Row 102x has no column-2 input. H1021 goes into H1051, while H1023 and H1027 go into
        ' H1053, H1057 and the zero-based remainder H1024.
        H1021.Text = StrConv(H1021.Text, vbNarrow)
        If Not Decimal.TryParse(H1021.Text, Nothing) Then
            H1021.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1021
            End If
        Else
            H1021.Text = String.Format("{0:###,###,##0}", CDec(H1021.Text))
        End If
        H1023.Text = StrConv(H1023.Text, vbNarrow)
        If Not Decimal.TryParse(H1023.Text, Nothing) Then
            H1023.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1023
            End If
        Else
            H1023.Text = String.Format("{0:###,###,###,##0}", CDec(H1023.Text))
        End If
        H1027.Text = StrConv(H1027.Text, vbNarrow)
        If Not Decimal.TryParse(H1027.Text, Nothing) Then
            H1027.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1027
            End If
        Else
            H1027.Text = String.Format("{0:###,###,###,##0}", CDec(H1027.Text))
        End If
        H1031.Text = StrConv(H1031.Text, vbNarrow)
        If Not Decimal.TryParse(H1031.Text, Nothing) Then
            H1031.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1031
            End If
        Else
            H1031.Text = String.Format("{0:###,###,##0}", CDec(H1031.Text))
        End If
        H1032.Text = StrConv(H1032.Text, vbNarrow)
        If Not Decimal.TryParse(H1032.Text, Nothing) Then
            H1032.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1032
            End If
        Else
            H1032.Text = String.Format("{0:###,###,###,##0}", CDec(H1032.Text))
        End If
        H1033.Text = StrConv(H1033.Text, vbNarrow)
        If Not Decimal.TryParse(H1033.Text, Nothing) Then
            H1033.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1033
            End If
        Else
            H1033.Text = String.Format("{0:###,###,###,##0}", CDec(H1033.Text))
        End If
        H1037.Text = StrConv(H1037.Text, vbNarrow)
        If Not Decimal.TryParse(H1037.Text, Nothing) Then
            H1037.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1037
            End If
        Else
            H1037.Text = String.Format("{0:###,###,###,##0}", CDec(H1037.Text))
        End If
        H1041.Text = StrConv(H1041.Text, vbNarrow)
        If Not Decimal.TryParse(H1041.Text, Nothing) Then
            H1041.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1041
            End If
        Else
            H1041.Text = String.Format("{0:###,###,##0}", CDec(H1041.Text))
        End If
        H1042.Text = StrConv(H1042.Text, vbNarrow)
        If Not Decimal.TryParse(H1042.Text, Nothing) Then
            H1042.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1042
            End If
        Else
            H1042.Text = String.Format("{0:###,###,###,##0}", CDec(H1042.Text))
        End If
        H1043.Text = StrConv(H1043.Text, vbNarrow)
        If Not Decimal.TryParse(H1043.Text, Nothing) Then
            H1043.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1043
            End If
        Else
            H1043.Text = String.Format("{0:###,###,###,##0}", CDec(H1043.Text))
        End If
        H1047.Text = StrConv(H1047.Text, vbNarrow)
        If Not Decimal.TryParse(H1047.Text, Nothing) Then
            H1047.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H1047
            End If
        Else
            H1047.Text = String.Format("{0:###,###,###,##0}", CDec(H1047.Text))
        End If
        ' The 31x to 38x section has its own totals, H391 to H397. H311 goes into H391, H312 into
        ' H392, H313 into H393 and H317 into H397, together with the same columns of rows 33x, 36x
        ' and 38x where those rows have them.
        H311.Text = StrConv(H311.Text, vbNarrow)
        If Not Decimal.TryParse(H311.Text, Nothing) Then
            H311.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H311
            End If
        Else
            H311.Text = String.Format("{0:###,###,##0}", CDec(H311.Text))
        End If
        H312.Text = StrConv(H312.Text, vbNarrow)
        If Not Decimal.TryParse(H312.Text, Nothing) Then
            H312.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H312
            End If
        Else
            H312.Text = String.Format("{0:###,###,###,##0}", CDec(H312.Text))
        End If
        H313.Text = StrConv(H313.Text, vbNarrow)
        If Not Decimal.TryParse(H313.Text, Nothing) Then
            H313.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H313
            End If
        Else
            H313.Text = String.Format("{0:###,###,###,##0}", CDec(H313.Text))
        End If
        H317.Text = StrConv(H317.Text, vbNarrow)
        If Not Decimal.TryParse(H317.Text, Nothing) Then
            H317.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H317
            End If
        Else
            H317.Text = String.Format("{0:###,###,###,##0}", CDec(H317.Text))
        End If
        ' Row 32x is validated, so bad text here still sets the flag and can take focus. Among the
        ' derived lines, only H324 reads these fields.
        H321.Text = StrConv(H321.Text, vbNarrow)
        If Not Decimal.TryParse(H321.Text, Nothing) Then
            H321.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H321
            End If
        Else
            H321.Text = String.Format("{0:###,###,##0}", CDec(H321.Text))
        End If
        H322.Text = StrConv(H322.Text, vbNarrow)
        If Not Decimal.TryParse(H322.Text, Nothing) Then
            H322.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H322
            End If
        Else
            H322.Text = String.Format("{0:###,###,###,##0}", CDec(H322.Text))
        End If
        H323.Text = StrConv(H323.Text, vbNarrow)
        If Not Decimal.TryParse(H323.Text, Nothing) Then
            H323.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H323
            End If
        Else
            H323.Text = String.Format("{0:###,###,###,##0}", CDec(H323.Text))
        End If
        H327.Text = StrConv(H327.Text, vbNarrow)
        If Not Decimal.TryParse(H327.Text, Nothing) Then
            H327.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H327
            End If
        Else
            H327.Text = String.Format("{0:###,###,###,##0}", CDec(H327.Text))
        End If
        ' Row 33x has no column-2 field, so after H331 the blocks go straight to H333 and H337.
        ' Both are read by the zero-based remainder H334 and by the 39x totals.
        H331.Text = StrConv(H331.Text, vbNarrow)
        If Not Decimal.TryParse(H331.Text, Nothing) Then
            H331.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H331
            End If
        Else
            H331.Text = String.Format("{0:###,###,##0}", CDec(H331.Text))
        End If
        H333.Text = StrConv(H333.Text, vbNarrow)
        If Not Decimal.TryParse(H333.Text, Nothing) Then
            H333.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H333
            End If
        Else
            H333.Text = String.Format("{0:###,###,###,##0}", CDec(H333.Text))
        End If
        H337.Text = StrConv(H337.Text, vbNarrow)
        If Not Decimal.TryParse(H337.Text, Nothing) Then
            H337.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H337
            End If
        Else
            H337.Text = String.Format("{0:###,###,###,##0}", CDec(H337.Text))
        End If
        H361.Text = StrConv(H361.Text, vbNarrow)
        If Not Decimal.TryParse(H361.Text, Nothing) Then
            H361.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H361
            End If
        Else
            H361.Text = String.Format("{0:###,###,##0}", CDec(H361.Text))
        End If
        H362.Text = StrConv(H362.Text, vbNarrow)
        If Not Decimal.TryParse(H362.Text, Nothing) Then
            H362.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H362
            End If
        Else
            H362.Text = String.Format("{0:###,###,###,##0}", CDec(H362.Text))
        End If
        H363.Text = StrConv(H363.Text, vbNarrow)
        If Not Decimal.TryParse(H363.Text, Nothing) Then
            H363.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H363
            End If
        Else
            H363.Text = String.Format("{0:###,###,###,##0}", CDec(H363.Text))
        End If
        H367.Text = StrConv(H367.Text, vbNarrow)
        If Not Decimal.TryParse(H367.Text, Nothing) Then
            H367.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H367
            End If
        Else
            H367.Text = String.Format("{0:###,###,###,##0}", CDec(H367.Text))
        End If
        H381.Text = StrConv(H381.Text, vbNarrow)
        If Not Decimal.TryParse(H381.Text, Nothing) Then
            H381.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H381
            End If
        Else
            H381.Text = String.Format("{0:###,###,##0}", CDec(H381.Text))
        End If
        H382.Text = StrConv(H382.Text, vbNarrow)
        If Not Decimal.TryParse(H382.Text, Nothing) Then
            H382.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H382
            End If
        Else
            H382.Text = String.Format("{0:###,###,###,##0}", CDec(H382.Text))
        End If
        H383.Text = StrConv(H383.Text, vbNarrow)
        If Not Decimal.TryParse(H383.Text, Nothing) Then
            H383.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H383
            End If
        Else
            H383.Text = String.Format("{0:###,###,###,##0}", CDec(H383.Text))
        End If
        H387.Text = StrConv(H387.Text, vbNarrow)
        If Not Decimal.TryParse(H387.Text, Nothing) Then
            H387.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H387
            End If
        Else
            H387.Text = String.Format("{0:###,###,###,##0}", CDec(H387.Text))
        End If
        ' The 40x to 47x section repeats the 31x pattern, with totals H481 to H487. Row 41x is
        ' validated but left out of those totals, and row 42x has no column-2 field.
        H401.Text = StrConv(H401.Text, vbNarrow)
        If Not Decimal.TryParse(H401.Text, Nothing) Then
            H401.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H401
            End If
        Else
            H401.Text = String.Format("{0:###,###,##0}", CDec(H401.Text))
        End If
        H402.Text = StrConv(H402.Text, vbNarrow)
        If Not Decimal.TryParse(H402.Text, Nothing) Then
            H402.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H402
            End If
        Else
            H402.Text = String.Format("{0:###,###,###,##0}", CDec(H402.Text))
        End If
        H403.Text = StrConv(H403.Text, vbNarrow)
        If Not Decimal.TryParse(H403.Text, Nothing) Then
            H403.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H403
            End If
        Else
            H403.Text = String.Format("{0:###,###,###,##0}", CDec(H403.Text))
        End If
        H407.Text = StrConv(H407.Text, vbNarrow)
        If Not Decimal.TryParse(H407.Text, Nothing) Then
            H407.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H407
            End If
        Else
            H407.Text = String.Format("{0:###,###,###,##0}", CDec(H407.Text))
        End If
        H411.Text = StrConv(H411.Text, vbNarrow)
        If Not Decimal.TryParse(H411.Text, Nothing) Then
            H411.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H411
            End If
        Else
            H411.Text = String.Format("{0:###,###,##0}", CDec(H411.Text))
        End If
        H412.Text = StrConv(H412.Text, vbNarrow)
        If Not Decimal.TryParse(H412.Text, Nothing) Then
            H412.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H412
            End If
        Else
            H412.Text = String.Format("{0:###,###,###,##0}", CDec(H412.Text))
        End If
        H413.Text = StrConv(H413.Text, vbNarrow)
        If Not Decimal.TryParse(H413.Text, Nothing) Then
            H413.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H413
            End If
        Else
            H413.Text = String.Format("{0:###,###,###,##0}", CDec(H413.Text))
        End If
        H417.Text = StrConv(H417.Text, vbNarrow)
        If Not Decimal.TryParse(H417.Text, Nothing) Then
            H417.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H417
            End If
        Else
            H417.Text = String.Format("{0:###,###,###,##0}", CDec(H417.Text))
        End If
        H421.Text = StrConv(H421.Text, vbNarrow)
        If Not Decimal.TryParse(H421.Text, Nothing) Then
            H421.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H421
            End If
        Else
            H421.Text = String.Format("{0:###,###,##0}", CDec(H421.Text))
        End If
        H423.Text = StrConv(H423.Text, vbNarrow)
        If Not Decimal.TryParse(H423.Text, Nothing) Then
            H423.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H423
            End If
        Else
            H423.Text = String.Format("{0:###,###,###,##0}", CDec(H423.Text))
        End If
        H427.Text = StrConv(H427.Text, vbNarrow)
        If Not Decimal.TryParse(H427.Text, Nothing) Then
            H427.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H427
            End If
        Else
            H427.Text = String.Format("{0:###,###,###,##0}", CDec(H427.Text))
        End If
        H451.Text = StrConv(H451.Text, vbNarrow)
        If Not Decimal.TryParse(H451.Text, Nothing) Then
            H451.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H451
            End If
        Else
            H451.Text = String.Format("{0:###,###,##0}", CDec(H451.Text))
        End If
        H452.Text = StrConv(H452.Text, vbNarrow)
        If Not Decimal.TryParse(H452.Text, Nothing) Then
            H452.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H452
            End If
        Else
            H452.Text = String.Format("{0:###,###,###,##0}", CDec(H452.Text))
        End If
        H453.Text = StrConv(H453.Text, vbNarrow)
        If Not Decimal.TryParse(H453.Text, Nothing) Then
            H453.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H453
            End If
        Else
            H453.Text = String.Format("{0:###,###,###,##0}", CDec(H453.Text))
        End If
        H457.Text = StrConv(H457.Text, vbNarrow)
        If Not Decimal.TryParse(H457.Text, Nothing) Then
            H457.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H457
            End If
        Else
            H457.Text = String.Format("{0:###,###,###,##0}", CDec(H457.Text))
        End If
        H471.Text = StrConv(H471.Text, vbNarrow)
        If Not Decimal.TryParse(H471.Text, Nothing) Then
            H471.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H471
            End If
        Else
            H471.Text = String.Format("{0:###,###,##0}", CDec(H471.Text))
        End If
        H472.Text = StrConv(H472.Text, vbNarrow)
        If Not Decimal.TryParse(H472.Text, Nothing) Then
            H472.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H472
            End If
        Else
            H472.Text = String.Format("{0:###,###,###,##0}", CDec(H472.Text))
        End If
        H473.Text = StrConv(H473.Text, vbNarrow)
        If Not Decimal.TryParse(H473.Text, Nothing) Then
            H473.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H473
            End If
        Else
            H473.Text = String.Format("{0:###,###,###,##0}", CDec(H473.Text))
        End If
        H477.Text = StrConv(H477.Text, vbNarrow)
        If Not Decimal.TryParse(H477.Text, Nothing) Then
            H477.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H477
            End If
        Else
            H477.Text = String.Format("{0:###,###,###,##0}", CDec(H477.Text))
        End If
        ' The 49x to 56x section is the last one validated. Its totals are H571 to H577, row 50x
        ' is left out of them, and row 51x has no column-2 field.
        H491.Text = StrConv(H491.Text, vbNarrow)
        If Not Decimal.TryParse(H491.Text, Nothing) Then
            H491.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H491
            End If
        Else
            H491.Text = String.Format("{0:###,###,##0}", CDec(H491.Text))
        End If
        H492.Text = StrConv(H492.Text, vbNarrow)
        If Not Decimal.TryParse(H492.Text, Nothing) Then
            H492.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H492
            End If
        Else
            H492.Text = String.Format("{0:###,###,###,##0}", CDec(H492.Text))
        End If
        H493.Text = StrConv(H493.Text, vbNarrow)
        If Not Decimal.TryParse(H493.Text, Nothing) Then
            H493.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H493
            End If
        Else
            H493.Text = String.Format("{0:###,###,###,##0}", CDec(H493.Text))
        End If
        H497.Text = StrConv(H497.Text, vbNarrow)
        If Not Decimal.TryParse(H497.Text, Nothing) Then
            H497.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H497
            End If
        Else
            H497.Text = String.Format("{0:###,###,###,##0}", CDec(H497.Text))
        End If
        H501.Text = StrConv(H501.Text, vbNarrow)
        If Not Decimal.TryParse(H501.Text, Nothing) Then
            H501.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H501
            End If
        Else
            H501.Text = String.Format("{0:###,###,##0}", CDec(H501.Text))
        End If
        H502.Text = StrConv(H502.Text, vbNarrow)
        If Not Decimal.TryParse(H502.Text, Nothing) Then
            H502.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H502
            End If
        Else
            H502.Text = String.Format("{0:###,###,###,##0}", CDec(H502.Text))
        End If
        H503.Text = StrConv(H503.Text, vbNarrow)
        If Not Decimal.TryParse(H503.Text, Nothing) Then
            H503.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H503
            End If
        Else
            H503.Text = String.Format("{0:###,###,###,##0}", CDec(H503.Text))
        End If
        H507.Text = StrConv(H507.Text, vbNarrow)
        If Not Decimal.TryParse(H507.Text, Nothing) Then
            H507.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H507
            End If
        Else
            H507.Text = String.Format("{0:###,###,###,##0}", CDec(H507.Text))
        End If
        H511.Text = StrConv(H511.Text, vbNarrow)
        If Not Decimal.TryParse(H511.Text, Nothing) Then
            H511.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H511
            End If
        Else
            H511.Text = String.Format("{0:###,###,##0}", CDec(H511.Text))
        End If
        ' H513 and H517 have no column-2 partner. They feed the zero-based remainder H514 and the
        ' totals H573 and H577.
        H513.Text = StrConv(H513.Text, vbNarrow)
        If Not Decimal.TryParse(H513.Text, Nothing) Then
            H513.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H513
            End If
        Else
            H513.Text = String.Format("{0:###,###,###,##0}", CDec(H513.Text))
        End If
        H517.Text = StrConv(H517.Text, vbNarrow)
        If Not Decimal.TryParse(H517.Text, Nothing) Then
            H517.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H517
            End If
        Else
            H517.Text = String.Format("{0:###,###,###,##0}", CDec(H517.Text))
        End If
        H541.Text = StrConv(H541.Text, vbNarrow)
        If Not Decimal.TryParse(H541.Text, Nothing) Then
            H541.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H541
            End If
        Else
            H541.Text = String.Format("{0:###,###,##0}", CDec(H541.Text))
        End If
        H542.Text = StrConv(H542.Text, vbNarrow)
        If Not Decimal.TryParse(H542.Text, Nothing) Then
            H542.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H542
            End If
        Else
            H542.Text = String.Format("{0:###,###,###,##0}", CDec(H542.Text))
        End If
        H543.Text = StrConv(H543.Text, vbNarrow)
        If Not Decimal.TryParse(H543.Text, Nothing) Then
            H543.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H543
            End If
        Else
            H543.Text = String.Format("{0:###,###,###,##0}", CDec(H543.Text))
        End If
        H547.Text = StrConv(H547.Text, vbNarrow)
        If Not Decimal.TryParse(H547.Text, Nothing) Then
            H547.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H547
            End If
        Else
            H547.Text = String.Format("{0:###,###,###,##0}", CDec(H547.Text))
        End If
        H561.Text = StrConv(H561.Text, vbNarrow)
        If Not Decimal.TryParse(H561.Text, Nothing) Then
            H561.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H561
            End If
        Else
            H561.Text = String.Format("{0:###,###,##0}", CDec(H561.Text))
        End If
        H562.Text = StrConv(H562.Text, vbNarrow)
        If Not Decimal.TryParse(H562.Text, Nothing) Then
            H562.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H562
            End If
        Else
            H562.Text = String.Format("{0:###,###,###,##0}", CDec(H562.Text))
        End If
        H563.Text = StrConv(H563.Text, vbNarrow)
        If Not Decimal.TryParse(H563.Text, Nothing) Then
            H563.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H563
            End If
        Else
            H563.Text = String.Format("{0:###,###,###,##0}", CDec(H563.Text))
        End If
        ' H567 is the final input block. After it, each box holds either formatted digits or "0",
        ' which is the state every Decimal.Parse below depends on.
        H567.Text = StrConv(H567.Text, vbNarrow)
        If Not Decimal.TryParse(H567.Text, Nothing) Then
            H567.Text = 0
            If wErrFlag = False Then
                wErrFlag = True
                wObj = H567
            End If
        Else
            H567.Text = String.Format("{0:###,###,###,##0}", CDec(H567.Text))
        End If
        ' Every input block above must run before this point. From here on, fields are read back
        ' with Decimal.Parse, which accepts the commas just inserted, and a failed field now reads
        ' as 0. String.Format and Decimal.Parse both use the current culture, so the separator
        ' written is the one accepted on reading. Each row remainder is column 2 minus column 3
        ' minus column 7. For example, H012 "1,000", H013 "300" and H017 "200" give H014 "500". A
        ' negative result keeps its sign, as in "-150".
        H014.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H012.Text) - Decimal.Parse(H013.Text) - Decimal.Parse(H017.Text)))
        ' H304 is filled from the 30x inputs alone. For example, H302 "2,000", H303 "500" and H307
        ' "0" give "1,500".
        H304.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H302.Text) - Decimal.Parse(H303.Text) - Decimal.Parse(H307.Text)))
        ' This row's remainder starts from 0 instead of a column-2 field, so it is the negative of
        ' column 3 plus column 7. For example, H023 100 and H027 50 give H024 "-150".
        ' Decimal.Parse(0) receives the Integer 0 as the text "0".
        H024.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(0) - Decimal.Parse(H023.Text) - Decimal.Parse(H027.Text)))
        ' The six remainders from here down to H044 must all be written before H054 runs, because
        ' H054 adds their formatted text and does not recompute from the inputs. For example, H032
        ' 400, H033 100 and H037 50 give H034 "250".
        H034.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H032.Text) - Decimal.Parse(H033.Text) - Decimal.Parse(H037.Text)))
        ' A failed input reads as 0 here. With H1262 reset from "abc" to 0, H1263 30 and H1267 20,
        ' H1264 becomes "-50".
        H1264.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H1262.Text) - Decimal.Parse(H1263.Text) - Decimal.Parse(H1267.Text)))
        H1274.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H1272.Text) - Decimal.Parse(H1273.Text) - Decimal.Parse(H1277.Text)))
        H1284.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H1282.Text) - Decimal.Parse(H1283.Text) - Decimal.Parse(H1287.Text)))
        ' H1294 is the last of the four-digit rows. Together with H034, H1264, H1274, H1284 and
        ' H044 it is one of the six terms of H054.
        H1294.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H1292.Text) - Decimal.Parse(H1293.Text) - Decimal.Parse(H1297.Text)))
        H044.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H042.Text) - Decimal.Parse(H043.Text) - Decimal.Parse(H047.Text)))
        ' The subtotal adds six rows: 03x, 126x, 127x, 128x, 129x and 04x. Every one of those rows
        ' has a column-2 field.
        H051.Text = String.Format("{0:###,###,##0}", (Decimal.Parse(H031.Text) + Decimal.Parse(H1261.Text) + Decimal.Parse(H1271.Text) + Decimal.Parse(H1281.Text) + Decimal.Parse(H1291.Text) + Decimal.Parse(H041.Text)))
        ' The column-2 subtotal covers the same six rows as H051. Since each of them has a column
        ' 2, H052 - H053 - H057 equals H054. A row without column 2 would keep that equality only
        ' if its remainder started from 0, as H024 does.
        H052.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H032.Text) + Decimal.Parse(H1262.Text) + Decimal.Parse(H1272.Text) + Decimal.Parse(H1282.Text) + Decimal.Parse(H1292.Text) + Decimal.Parse(H042.Text)))
        ' For example, H033 100, H1263 30, H1273 0, H1283 0, H1293 0 and H043 70 give H053 "200".
        H053.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H033.Text) + Decimal.Parse(H1263.Text) + Decimal.Parse(H1273.Text) + Decimal.Parse(H1283.Text) + Decimal.Parse(H1293.Text) + Decimal.Parse(H043.Text)))
        ' This line adds the row remainders, so all six remainders above must be computed first.
        ' Because each of the six rows has a column 2, the result equals H052 - H053 - H057. For
        ' example, H052 900, H053 200 and H057 100 give H054 "600".
        H054.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H034.Text) + Decimal.Parse(H1264.Text) + Decimal.Parse(H1274.Text) + Decimal.Parse(H1284.Text) + Decimal.Parse(H1294.Text) + Decimal.Parse(H044.Text)))
        ' H057 is computed after H054, but H054 does not read it. The two are independent sums
        ' whose agreement with H052 - H053 rests only on the row formulas above.
        H057.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H037.Text) + Decimal.Parse(H1267.Text) + Decimal.Parse(H1277.Text) + Decimal.Parse(H1287.Text) + Decimal.Parse(H1297.Text) + Decimal.Parse(H047.Text)))
        ' H074 needs only row 07x inputs, but it must stay above H084, which reads it. For
        ' example, H072 1,000, H073 0 and H077 250 give "750".
        H074.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H072.Text) - Decimal.Parse(H073.Text) - Decimal.Parse(H077.Text)))
        ' This line reads the subtotal H051, so it must stay after the subtotal lines. Column 1
        ' includes the row-02 field H021.
        H081.Text = String.Format("{0:###,###,##0}", (Decimal.Parse(H011.Text) + Decimal.Parse(H021.Text) + Decimal.Parse(H051.Text) + Decimal.Parse(H071.Text)))
        ' Column 2 has no row-02 term here, which matches H024 starting from 0.
        H082.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H012.Text) + Decimal.Parse(H052.Text) + Decimal.Parse(H072.Text)))
        ' Column 3 includes H023 although column 2 has no row-02 term, which matches H024 being
        ' negative. For example, H013 100, H023 50, H053 200 and H073 0 give H083 "350".
        H083.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H013.Text) + Decimal.Parse(H023.Text) + Decimal.Parse(H053.Text) + Decimal.Parse(H073.Text)))
        ' H024 starts from 0 and H082 has no row-02 term. So this total equals H082 - H083 - H087,
        ' just as H054 does for its rows. The remainders H014, H024, H054 and H074 must all be
        ' computed above this line.
        H084.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H014.Text) + Decimal.Parse(H024.Text) + Decimal.Parse(H054.Text) + Decimal.Parse(H074.Text)))
        ' This column-7 grand total draws on the same four sources as H083: row 01x, row 02x, the
        ' 05x subtotal and row 07x. It does not read H084, so those two lines do not depend on
        ' each other.
        H087.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H017.Text) + Decimal.Parse(H027.Text) + Decimal.Parse(H057.Text) + Decimal.Parse(H077.Text)))
        ' This section follows the same rule: column 2 minus column 3 minus column 7, written as
        ' formatted text and read back by the totals below.
        H1004.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H1002.Text) - Decimal.Parse(H1003.Text) - Decimal.Parse(H1007.Text)))
        ' H1014 is computed here, but none of H1051 to H1057 reads it. A change to row 101x
        ' therefore alters only this one derived field.
        H1014.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H1012.Text) - Decimal.Parse(H1013.Text) - Decimal.Parse(H1017.Text)))
        ' Like H024, this remainder starts from 0, so H1023 100 and H1027 50 give "-150".
        H1024.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(0) - Decimal.Parse(H1023.Text) - Decimal.Parse(H1027.Text)))
        ' For example, H1032 300, H1033 100 and H1037 30 give H1034 "170".
        H1034.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H1032.Text) - Decimal.Parse(H1033.Text) - Decimal.Parse(H1037.Text)))
        ' This is the last remainder read by H1054, so it must stay above that line.
        H1044.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H1042.Text) - Decimal.Parse(H1043.Text) - Decimal.Parse(H1047.Text)))
        ' The section total adds rows 100x, 102x, 103x and 104x. The column-2 total below leaves
        ' out row 102x, which has no column-2 field in this calculation.
        H1051.Text = String.Format("{0:###,###,##0}", (Decimal.Parse(H1001.Text) + Decimal.Parse(H1021.Text) + Decimal.Parse(H1031.Text) + Decimal.Parse(H1041.Text)))
        ' This adds rows 100x, 103x and 104x only. For example, H1002 500, H1032 300 and H1042 200
        ' give "1,000".
        H1052.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H1002.Text) + Decimal.Parse(H1032.Text) + Decimal.Parse(H1042.Text)))
        ' This includes H1023 from row 102x, paired with the zero-based H1024. Row 101x is absent
        ' here, as it is from every 105x total.
        H1053.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H1003.Text) + Decimal.Parse(H1023.Text) + Decimal.Parse(H1033.Text) + Decimal.Parse(H1043.Text)))
        ' This reads the four remainders computed just above, so it must stay after them. The
        ' result equals H1052 - H1053 - H1057.
        H1054.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H1004.Text) + Decimal.Parse(H1024.Text) + Decimal.Parse(H1034.Text) + Decimal.Parse(H1044.Text)))
        ' For example, H1007 10, H1027 20, H1037 30 and H1047 40 give "100". With H1052 1,000 and
        ' H1053 300, H1054 then comes out as "600".
        H1057.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H1007.Text) + Decimal.Parse(H1027.Text) + Decimal.Parse(H1037.Text) + Decimal.Parse(H1047.Text)))
        ' This section uses the same remainder rule. Rows 31x, 32x, 36x and 38x each get column 2
        ' minus column 3 minus column 7.
        H314.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H312.Text) - Decimal.Parse(H313.Text) - Decimal.Parse(H317.Text)))
        ' H324 is computed with the same rule as the other rows. None of the 39x totals reads it.
        H324.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H322.Text) - Decimal.Parse(H323.Text) - Decimal.Parse(H327.Text)))
        ' This remainder starts from 0, so it is the negative of H333 plus H337.
        H334.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(0) - Decimal.Parse(H333.Text) - Decimal.Parse(H337.Text)))
        ' For example, H362 800, H363 300 and H367 100 give H364 "400".
        H364.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H362.Text) - Decimal.Parse(H363.Text) - Decimal.Parse(H367.Text)))
        ' H384 is the last remainder read by H394, so it must stay above that line.
        H384.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H382.Text) - Decimal.Parse(H383.Text) - Decimal.Parse(H387.Text)))
        ' This total adds rows 311, 331, 361 and 381 only. Row 32x is computed above but is not
        ' added here or in the other 39x totals.
        H391.Text = String.Format("{0:###,###,##0}", (Decimal.Parse(H311.Text) + Decimal.Parse(H331.Text) + Decimal.Parse(H361.Text) + Decimal.Parse(H381.Text)))
        ' This adds only three fields, because row 33x has no column 2 and row 32x is not summed.
        ' For example, H312 100, H362 200 and H382 300 give "600".
        H392.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H312.Text) + Decimal.Parse(H362.Text) + Decimal.Parse(H382.Text)))
        ' H333 is included and paired with the zero-based H334, so H394 comes out equal to H392 -
        ' H393 - H397.
        H393.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H313.Text) + Decimal.Parse(H333.Text) + Decimal.Parse(H363.Text) + Decimal.Parse(H383.Text)))
        ' This reads H314, H334, H364 and H384, so those lines must run first.
        H394.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H314.Text) + Decimal.Parse(H334.Text) + Decimal.Parse(H364.Text) + Decimal.Parse(H384.Text)))
        ' For example, H317 5, H337 10, H367 15 and H387 20 give H397 "50".
        H397.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H317.Text) + Decimal.Parse(H337.Text) + Decimal.Parse(H367.Text) + Decimal.Parse(H387.Text)))
        ' The 40x section follows the same remainder rule.
        H404.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H402.Text) - Decimal.Parse(H403.Text) - Decimal.Parse(H407.Text)))
        ' This is the remainder for row 41x. None of the 48x totals reads it.
        H414.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H412.Text) - Decimal.Parse(H413.Text) - Decimal.Parse(H417.Text)))
        ' This remainder starts from 0, so it is the negative of H423 plus H427.
        H424.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(0) - Decimal.Parse(H423.Text) - Decimal.Parse(H427.Text)))
        H454.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H452.Text) - Decimal.Parse(H453.Text) - Decimal.Parse(H457.Text)))
        ' H474 is the last remainder read by H484, so it must stay above that line.
        H474.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H472.Text) - Decimal.Parse(H473.Text) - Decimal.Parse(H477.Text)))
        ' This total adds rows 401, 421, 451 and 471 only. Row 41x is computed above but is not
        ' added into the 48x totals.
        H481.Text = String.Format("{0:###,###,##0}", (Decimal.Parse(H401.Text) + Decimal.Parse(H421.Text) + Decimal.Parse(H451.Text) + Decimal.Parse(H471.Text)))
        ' This has three terms only: row 42x has no column 2 and row 41x is not summed. For
        ' example, H402 100, H452 50 and H472 25 give "175".
        H482.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H402.Text) + Decimal.Parse(H452.Text) + Decimal.Parse(H472.Text)))
        ' H423 is included and paired with the zero-based H424, so H484 comes out equal to H482 -
        ' H483 - H487.
        H483.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H403.Text) + Decimal.Parse(H423.Text) + Decimal.Parse(H453.Text) + Decimal.Parse(H473.Text)))
        ' This reads the remainders H404, H424, H454 and H474, so those lines must come first.
        H484.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H404.Text) + Decimal.Parse(H424.Text) + Decimal.Parse(H454.Text) + Decimal.Parse(H474.Text)))
        ' For example, H407 1, H427 2, H457 3 and H477 4 give H487 "10".
        H487.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H407.Text) + Decimal.Parse(H427.Text) + Decimal.Parse(H457.Text) + Decimal.Parse(H477.Text)))
        ' The 49x section follows the same remainder rule.
        H494.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H492.Text) - Decimal.Parse(H493.Text) - Decimal.Parse(H497.Text)))
        ' This is the remainder for row 50x. None of H571 to H577 reads it.
        H504.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H502.Text) - Decimal.Parse(H503.Text) - Decimal.Parse(H507.Text)))
        ' This remainder starts from 0, so it is the negative of H513 plus H517.
        H514.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(0) - Decimal.Parse(H513.Text) - Decimal.Parse(H517.Text)))
        H544.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H542.Text) - Decimal.Parse(H543.Text) - Decimal.Parse(H547.Text)))
        ' H564 is the last remainder read by H574, so it must stay above that line.
        H564.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H562.Text) - Decimal.Parse(H563.Text) - Decimal.Parse(H567.Text)))
        ' This total adds rows 491, 511, 541 and 561 only. Row 50x is computed above but is not
        ' added into the 57x totals.
        H571.Text = String.Format("{0:###,###,##0}", (Decimal.Parse(H491.Text) + Decimal.Parse(H511.Text) + Decimal.Parse(H541.Text) + Decimal.Parse(H561.Text)))
        ' This has three terms only: row 51x has no column 2 and row 50x is not summed.
        H572.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H492.Text) + Decimal.Parse(H542.Text) + Decimal.Parse(H562.Text)))
        ' H513 is included and paired with the zero-based H514, so H574 comes out equal to H572 -
        ' H573 - H577.
        H573.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H493.Text) + Decimal.Parse(H513.Text) + Decimal.Parse(H543.Text) + Decimal.Parse(H563.Text)))
        ' This reads the remainders H494, H514, H544 and H564, so those lines must come first.
        H574.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H494.Text) + Decimal.Parse(H514.Text) + Decimal.Parse(H544.Text) + Decimal.Parse(H564.Text)))
        ' This is the final derived line, so every remainder and total now reflects the current
        ' boxes, whether or not an input failed. All sums use Decimal arithmetic, so a result
        ' beyond the Decimal range raises OverflowException instead of reaching the flag check
        ' below.
        H577.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H497.Text) + Decimal.Parse(H517.Text) + Decimal.Parse(H547.Text) + Decimal.Parse(H567.Text)))
        '終了処理
        If wErrFlag = True Then
            ' All remainders and totals have already been rewritten by this point, using 0 for
            ' each failed field, so the page shows them even on failure. Focus goes to the first
            ' failing field in block order. Exit Function then returns the False set at the start.
            JMsgBox("データチェック", "入力内容を確認して下さい。") : wObj.Focus() : Exit Function
        End If
        ' This is reached only when every input passed IsNumeric.
        Gamen_Check = True
    End Function
End Class
