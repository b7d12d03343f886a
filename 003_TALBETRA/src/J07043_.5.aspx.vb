' Checks the amount boxes of a web form page. Each box's text is first converted from full-width
' to half-width characters and then tested as a decimal number. A box that passes is rewritten
' with digit grouping, and a box that fails is reset to 0. The boxes sit under Japanese section
' headings, and each box has its own inline block rather than a loop, so adding a box means adding
' a block in the right place. A single pass covers all the boxes and remembers the first one that
' fails. After the pass, one message is shown and the focus moves to that box, and the Boolean
' result is decided only then.
Imports System.Web.UI.WebControls

Partial Public Class J07043画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Normalizes and checks every amount box, and returns True only when all of them hold a
    ''' number. Every box is rewritten, even after an earlier one has failed, so a False result
    ''' still leaves all valid amounts reformatted and every invalid one reset to 0.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        ' Starts False and is changed only once, after every box is processed. No early Return can
        ' leave a box unformatted, and the result is simply the inverse of chk_err.
        Dim chk_ret As Boolean = False
        ' Becomes True at the first failing box and is never set back to False. That is what stops
        ' later failures from taking over the focus target.
        Dim chk_err As Boolean = False
        ' Holds the first invalid box, for the focus. It stays Nothing when every box is valid.
        Dim chk_obj As TextBox = Nothing
        '-----工事一覧-----'
        J0011.Text = StrConv(J0011.Text, VbStrConv.Narrow)
        ' Decimal.TryParse("") is False, so a box left blank is treated as invalid. It is reset to 0 and
        ' can take the focus like any other bad entry.
        If Not Decimal.TryParse(J0011.Text, Nothing) Then
            ' The integer 0 is assigned as the text "0". That value passes this same check, so
            ' resubmitting without editing the box succeeds and stores zero.
            J0011.Text = 0
            ' Only the first failing box is recorded. The order of these blocks therefore decides
            ' where the focus lands, and moving a block changes which box the user is sent to.
            If chk_err = False Then
                ' The flag and the box are set together so they stay in step. chk_obj is the only
                ' record of which box failed, because the message below names none.
                chk_err = True
                chk_obj = J0011
            End If
        Else
            ' Grouping example: "1234567" becomes "1,234,567". The trailing 0 placeholder makes
            ' zero show as "0" rather than blank. There is no decimal point in the pattern, so
            ' fractions are dropped, e.g. "1234.4" becomes "1,234". The # count does not limit the
            ' length, because grouping repeats for larger values.
            J0011.Text = String.Format("{0:###,###,###,##0}", CDec(J0011.Text))
        End If
        '-----工事一覧-----'
        J0012.Text = StrConv(J0012.Text, VbStrConv.Narrow)
        ' StrConv with VbStrConv.Narrow has already turned full-width characters into half-width
        ' ones, so input such as "１，２３４" reaches this test as "1,234" and passes. Without that
        ' step, full-width digits would fail and be reset to 0.
        If Not Decimal.TryParse(J0012.Text, Nothing) Then
            ' Narrowing runs before this reset, so nothing of the rejected text survives. The user
            ' sees only 0 and has to retype the whole amount.
            J0012.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0012
            End If
        Else
            ' Formatted text such as "1,234" is read back on the next postback. It must still pass
            ' Decimal.TryParse and Decimal.Parse there, and both accept the current culture's group
            ' separator.
            J0012.Text = String.Format("{0:###,###,###,##0}", CDec(J0012.Text))
        End If
        '-----工事一覧-----'
        J0015.Text = StrConv(J0015.Text, VbStrConv.Narrow)
        ' The parse uses the default number style, which allows a leading or trailing sign, so
        ' "-500" is accepted. A negative written in parentheses, such as "(500)", fails and
        ' becomes 0.
        If Not Decimal.TryParse(J0015.Text, Nothing) Then
            J0015.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0015
            End If
        Else
            ' Negative example traced: "-1234567" parses, and the single-section pattern puts the
            ' minus sign before the grouped digits, giving "-1,234,567".
            J0015.Text = String.Format("{0:###,###,###,##0}", CDec(J0015.Text))
        End If
        '-----工事一覧-----'
        J0016.Text = StrConv(J0016.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0016.Text, Nothing) Then
            J0016.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0016
            End If
        Else
            J0016.Text = String.Format("{0:###,###,###,##0}", CDec(J0016.Text))
        End If
        '-----工事一覧-----'
        J0017.Text = StrConv(J0017.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0017.Text, Nothing) Then
            J0017.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0017
            End If
        Else
            J0017.Text = String.Format("{0:###,###,###,##0}", CDec(J0017.Text))
        End If
        '-----業務委託-----'
        J0031.Text = StrConv(J0031.Text, VbStrConv.Narrow)
        ' Leading and trailing spaces are allowed by the parse, so " 250 " passes. A full-width
        ' space is narrowed first, so it is treated the same way, and the formatting below drops
        ' the spaces.
        If Not Decimal.TryParse(J0031.Text, Nothing) Then
            J0031.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0031
            End If
        Else
            ' The text is formatted from the parsed value, not from the typed characters. That is
            ' what discards spaces, a leading "+" and any separators the user typed.
            J0031.Text = String.Format("{0:###,###,###,##0}", CDec(J0031.Text))
        End If
        '-----業務委託-----'
        J0032.Text = StrConv(J0032.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0032.Text, Nothing) Then
            J0032.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0032
            End If
        Else
            J0032.Text = String.Format("{0:###,###,###,##0}", CDec(J0032.Text))
        End If
        '-----業務委託-----'
        J0035.Text = StrConv(J0035.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0035.Text, Nothing) Then
            J0035.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0035
            End If
        Else
            J0035.Text = String.Format("{0:###,###,###,##0}", CDec(J0035.Text))
        End If
        '-----業務委託-----'
        J0036.Text = StrConv(J0036.Text, VbStrConv.Narrow)
        ' Full-width signs are narrowed too, so "－５００" becomes "-500" before the parse and is
        ' accepted as a negative amount.
        If Not Decimal.TryParse(J0036.Text, Nothing) Then
            J0036.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0036
            End If
        Else
            J0036.Text = String.Format("{0:###,###,###,##0}", CDec(J0036.Text))
        End If
        '-----業務委託-----'
        J0037.Text = StrConv(J0037.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0037.Text, Nothing) Then
            J0037.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0037
            End If
        Else
            J0037.Text = String.Format("{0:###,###,###,##0}", CDec(J0037.Text))
        End If
        '-----物品の製造-----'
        J0051.Text = StrConv(J0051.Text, VbStrConv.Narrow)
        ' Text with an exponent such as "1e3", a currency sign, or a value beyond the Decimal
        ' range fails here. The default style allows neither exponents nor currency signs, and an
        ' overflowing value makes TryParse return False, so each case resets the box to 0.
        If Not Decimal.TryParse(J0051.Text, Nothing) Then
            J0051.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0051
            End If
        Else
            ' CDec is reached only for text that TryParse has already accepted. Its value is what
            ' gets formatted, so the box shows the parsed number rather than the typed characters.
            J0051.Text = String.Format("{0:###,###,###,##0}", CDec(J0051.Text))
        End If
        '-----物品の製造-----'
        J0052.Text = StrConv(J0052.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0052.Text, Nothing) Then
            J0052.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0052
            End If
        Else
            J0052.Text = String.Format("{0:###,###,###,##0}", CDec(J0052.Text))
        End If
        '-----物品の製造-----'
        J0055.Text = StrConv(J0055.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0055.Text, Nothing) Then
            J0055.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0055
            End If
        Else
            J0055.Text = String.Format("{0:###,###,###,##0}", CDec(J0055.Text))
        End If
        '-----物品の製造-----'
        J0056.Text = StrConv(J0056.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0056.Text, Nothing) Then
            J0056.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0056
            End If
        Else
            J0056.Text = String.Format("{0:###,###,###,##0}", CDec(J0056.Text))
        End If
        '-----物品の製造-----'
        J0057.Text = StrConv(J0057.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0057.Text, Nothing) Then
            J0057.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0057
            End If
        Else
            J0057.Text = String.Format("{0:###,###,###,##0}", CDec(J0057.Text))
        End If
        '-----物品の販売-----'
        J0071.Text = StrConv(J0071.Text, VbStrConv.Narrow)
        ' Group separators are not checked for position when parsing, so "1,2,3" is read as 123
        ' and rewritten as "123". A misplaced comma is corrected rather than rejected.
        If Not Decimal.TryParse(J0071.Text, Nothing) Then
            J0071.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0071
            End If
        Else
            ' Zero example: "0" or "000" parses to 0, and the trailing 0 in the pattern turns it
            ' into "0". That is the same text a reset box holds, so a valid zero and a reset box
            ' look alike on screen.
            J0071.Text = String.Format("{0:###,###,###,##0}", CDec(J0071.Text))
        End If
        '-----物品の販売-----'
        J0072.Text = StrConv(J0072.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0072.Text, Nothing) Then
            J0072.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0072
            End If
        Else
            J0072.Text = String.Format("{0:###,###,###,##0}", CDec(J0072.Text))
        End If
        '-----物品の販売-----'
        J0075.Text = StrConv(J0075.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0075.Text, Nothing) Then
            J0075.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0075
            End If
        Else
            J0075.Text = String.Format("{0:###,###,###,##0}", CDec(J0075.Text))
        End If
        '-----物品の販売-----'
        J0076.Text = StrConv(J0076.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0076.Text, Nothing) Then
            J0076.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0076
            End If
        Else
            J0076.Text = String.Format("{0:###,###,###,##0}", CDec(J0076.Text))
        End If
        '-----役務の提供等-----'
        J0091.Text = StrConv(J0091.Text, VbStrConv.Narrow)
        ' A box holding only a sign or only separators, such as "-" or ",", has no digits and
        ' fails. It is reset to 0 like an empty box.
        If Not Decimal.TryParse(J0091.Text, Nothing) Then
            J0091.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0091
            End If
        Else
            ' A fraction is rounded to the nearest whole unit rather than cut off when it is above
            ' one half. For example, "99.9" becomes "100" and gains a digit.
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))
        End If
        '-----役務の提供等-----'
        J0092.Text = StrConv(J0092.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0092.Text, Nothing) Then
            J0092.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0092
            End If
        Else
            J0092.Text = String.Format("{0:###,###,###,##0}", CDec(J0092.Text))
        End If
        '-----役務の提供等-----'
        J0095.Text = StrConv(J0095.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0095.Text, Nothing) Then
            J0095.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0095
            End If
        Else
            J0095.Text = String.Format("{0:###,###,###,##0}", CDec(J0095.Text))
        End If
        '-----役務の提供等-----'
        J0096.Text = StrConv(J0096.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0096.Text, Nothing) Then
            J0096.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0096
            End If
        Else
            J0096.Text = String.Format("{0:###,###,###,##0}", CDec(J0096.Text))
        End If
        '-----物品製造等請負-----'
        J0111.Text = StrConv(J0111.Text, VbStrConv.Narrow)
        ' The decimal point accepted here is the current culture's separator. Whether "12.5" is
        ' read as twelve and a half therefore depends on the culture the request runs under.
        If Not Decimal.TryParse(J0111.Text, Nothing) Then
            J0111.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0111
            End If
        Else
            J0111.Text = String.Format("{0:###,###,###,##0}", CDec(J0111.Text))
        End If
        '-----物品製造等請負-----'
        J0112.Text = StrConv(J0112.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0112.Text, Nothing) Then
            J0112.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0112
            End If
        Else
            J0112.Text = String.Format("{0:###,###,###,##0}", CDec(J0112.Text))
        End If
        '-----物品製造等請負-----'
        J0115.Text = StrConv(J0115.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0115.Text, Nothing) Then
            J0115.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0115
            End If
        Else
            J0115.Text = String.Format("{0:###,###,###,##0}", CDec(J0115.Text))
        End If
        '-----物品製造等請負-----'
        J0116.Text = StrConv(J0116.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0116.Text, Nothing) Then
            J0116.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0116
            End If
        Else
            J0116.Text = String.Format("{0:###,###,###,##0}", CDec(J0116.Text))
        End If
        '-----物品の買受-----'
        J0131.Text = StrConv(J0131.Text, VbStrConv.Narrow)
        ' Each block reads and writes only its own box, and no box depends on another's value.
        ' Blocks can be added or removed without touching the others, apart from the change in
        ' focus order.
        If Not Decimal.TryParse(J0131.Text, Nothing) Then
            J0131.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0131
            End If
        Else
            J0131.Text = String.Format("{0:###,###,###,##0}", CDec(J0131.Text))
        End If
        '-----物品の買受-----'
        J0132.Text = StrConv(J0132.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0132.Text, Nothing) Then
            J0132.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0132
            End If
        Else
            J0132.Text = String.Format("{0:###,###,###,##0}", CDec(J0132.Text))
        End If
        '-----物品の買受-----'
        J0135.Text = StrConv(J0135.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0135.Text, Nothing) Then
            J0135.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0135
            End If
        Else
            J0135.Text = String.Format("{0:###,###,###,##0}", CDec(J0135.Text))
        End If
        '-----物品の買受-----'
        J0136.Text = StrConv(J0136.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0136.Text, Nothing) Then
            J0136.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0136
            End If
        Else
            J0136.Text = String.Format("{0:###,###,###,##0}", CDec(J0136.Text))
        End If
        '-----物品の買受-----'
        J0137.Text = StrConv(J0137.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0137.Text, Nothing) Then
            J0137.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0137
            End If
        Else
            J0137.Text = String.Format("{0:###,###,###,##0}", CDec(J0137.Text))
        End If
        '-----物品の売払-----'
        J0141.Text = StrConv(J0141.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0141.Text, Nothing) Then
            J0141.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0141
            End If
        Else
            J0141.Text = String.Format("{0:###,###,###,##0}", CDec(J0141.Text))
        End If
        '-----物品の売払-----'
        J0142.Text = StrConv(J0142.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0142.Text, Nothing) Then
            J0142.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0142
            End If
        Else
            J0142.Text = String.Format("{0:###,###,###,##0}", CDec(J0142.Text))
        End If
        '-----物品の売払-----'
        J0145.Text = StrConv(J0145.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0145.Text, Nothing) Then
            J0145.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0145
            End If
        Else
            J0145.Text = String.Format("{0:###,###,###,##0}", CDec(J0145.Text))
        End If
        '-----物品の売払-----'
        J0146.Text = StrConv(J0146.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0146.Text, Nothing) Then
            J0146.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0146
            End If
        Else
            J0146.Text = String.Format("{0:###,###,###,##0}", CDec(J0146.Text))
        End If
        '-----物品の売払-----'
        J0147.Text = StrConv(J0147.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0147.Text, Nothing) Then
            J0147.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0147
            End If
        Else
            J0147.Text = String.Format("{0:###,###,###,##0}", CDec(J0147.Text))
        End If
        '-----物品の貸付-----'
        J0161.Text = StrConv(J0161.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0161.Text, Nothing) Then
            J0161.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0161
            End If
        Else
            J0161.Text = String.Format("{0:###,###,###,##0}", CDec(J0161.Text))
        End If
        '-----物品の貸付-----'
        J0162.Text = StrConv(J0162.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0162.Text, Nothing) Then
            J0162.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0162
            End If
        Else
            J0162.Text = String.Format("{0:###,###,###,##0}", CDec(J0162.Text))
        End If
        '-----物品の貸付-----'
        J0165.Text = StrConv(J0165.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0165.Text, Nothing) Then
            J0165.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0165
            End If
        Else
            J0165.Text = String.Format("{0:###,###,###,##0}", CDec(J0165.Text))
        End If
        '-----物品の貸付-----'
        J0166.Text = StrConv(J0166.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0166.Text, Nothing) Then
            J0166.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0166
            End If
        Else
            J0166.Text = String.Format("{0:###,###,###,##0}", CDec(J0166.Text))
        End If
        '-----物品の貸付-----'
        J0167.Text = StrConv(J0167.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0167.Text, Nothing) Then
            J0167.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0167
            End If
        Else
            J0167.Text = String.Format("{0:###,###,###,##0}", CDec(J0167.Text))
        End If
        ' The remaining boxes follow the same normalize, check and format rule as the sections
        ' above.
        J0171.Text = StrConv(J0171.Text, VbStrConv.Narrow)
        ' These boxes come last in the checks, so one of them gets the focus only when every
        ' earlier box has passed.
        If Not Decimal.TryParse(J0171.Text, Nothing) Then
            J0171.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0171
            End If
        Else
            J0171.Text = String.Format("{0:###,###,###,##0}", CDec(J0171.Text))
        End If
        J0172.Text = StrConv(J0172.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0172.Text, Nothing) Then
            J0172.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0172
            End If
        Else
            J0172.Text = String.Format("{0:###,###,###,##0}", CDec(J0172.Text))
        End If
        J0175.Text = StrConv(J0175.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0175.Text, Nothing) Then
            J0175.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0175
            End If
        Else
            J0175.Text = String.Format("{0:###,###,###,##0}", CDec(J0175.Text))
        End If
        J0176.Text = StrConv(J0176.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0176.Text, Nothing) Then
            J0176.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0176
            End If
        Else
            J0176.Text = String.Format("{0:###,###,###,##0}", CDec(J0176.Text))
        End If
        ' This is the last box in the order. If it alone fails, the message still appears and the
        ' focus lands here.
        J0177.Text = StrConv(J0177.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0177.Text, Nothing) Then
            J0177.Text = 0
            If chk_err = False Then
                chk_err = True
                chk_obj = J0177
            End If
        Else
            J0177.Text = String.Format("{0:###,###,###,##0}", CDec(J0177.Text))
        End If

        ' chk_err and chk_obj are set together, so chk_obj is never Nothing when this branch runs.
        If chk_err Then
            ' JMsgBox is called once with fixed text, whatever the number of failing boxes. It
            ' cannot tell the user which boxes were reset or how many, so the focus move below and
            ' the 0 values are the only pointers.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Focus on a server control takes effect when the page is rendered. The user lands on
            ' the first reset box, not on the submit button.
            chk_obj.Focus()
            ' False here signals only that something was reset, not that the boxes are still
            ' invalid. After this call every box holds text that would pass.
            chk_ret = False
        Else
            ' True means every box held a parsable number and has already been rewritten in
            ' grouped form. Code that reads the Text values after this call can parse them again.
            chk_ret = True
        End If
        ' The boxes are changed as a side effect in both outcomes. The return value is the only
        ' thing that tells the caller whether any reset happened.
        Return chk_ret
    End Function
End Class
