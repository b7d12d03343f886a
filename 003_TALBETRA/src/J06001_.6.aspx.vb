' Normalises and checks 163 numeric text boxes on one page in a single server-side pass, and
' returns whether every one of them held a number. Each box in turn is narrowed from full-width to
' half-width characters, tested as a Decimal, and then either rewritten with digit grouping or
' reset to "0". Two locals are shared by all the blocks: errf records that some box failed, and
' errc keeps the first failing box in block order, while later failures only reset their own text.
' After the last box, a failure shows a single message and moves the focus to that first box
' before False is returned. The imported namespace supplies the TextBox type of errc.
Imports System.Web.UI.WebControls

Partial Public Class J06001画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 入力チェック
    ''' </summary>
    ''' <returns>チェック結果(True:問題なし)</returns>
    Private Function Gamen_Check() As Boolean

        ' Not only a check: every listed box is rewritten whatever the result. Valid boxes get
        ' grouped text and invalid ones get "0". The flag is set on the first invalid field and
        ' never cleared, so the result is False if any field failed.
        Dim errf = False
        ' Stays Nothing while errf is False. Both are set together in the same branch, so errc is
        ' never Nothing once errf is True, and the Focus call at the end depends on that.
        Dim errc As TextBox = Nothing


        ' Narrowing must come first and is written back to the box, so that the check and the
        ' parse both see half-width digits. In the other order, full-width digits would be
        ' rejected. For example, "１，２３４" becomes "1,234" here and is then shown as "1,234".
        J0011.Text = StrConv(J0011.Text, VbStrConv.Narrow) '全角を半角変換
        ' The test runs on the narrowed text, so "１２３" passes as "123" while letters or mixed text
        ' fail. Like Decimal.Parse below, it reads separators from the current culture.
        If Not Decimal.TryParse(J0011.Text, Nothing) Then
            ' Assigning the Integer 0 to Text relies on implicit conversion to "0", which compiles
            ' only with Option Strict Off. The entry the user typed is replaced here, so the box
            ' that gets the focus shows "0", not the bad input. An empty box also fails Decimal.TryParse,
            ' so a blank field counts as invalid and is filled with "0".
            J0011.Text = 0
            ' Only the first invalid field in block order is kept. Later invalid fields are still
            ' reset to "0" but do not change the focus target. Checking goes on after an error so
            ' that every box is normalised in one pass. The order of the blocks in this method,
            ' not the layout of the screen, decides which box gets the focus.
            If errf = False Then
                ' The branch tests errf, not whether errc is Nothing, and that is what keeps the
                ' first failure. Once this branch has run, every later block finds errf True and
                ' skips it, so errc is written at most once per call. Both locals belong to this
                ' call, so each postback starts with no error and the focus target is chosen again
                ' from scratch.
                errf = True
                ' errc keeps a reference to the TextBox control, not a copy of its text, so the
                ' later Focus call acts on this box even though its Text was just replaced with
                ' "0". Any box assigned here must be a control on the page that can take focus,
                ' because the end of the method calls Focus on whatever errc holds.
                errc = J0011
            End If
        Else
            ' The pattern has no decimal point, so any fraction is rounded away from zero for
            ' display. For example, "1234.5" is shown as "1,235". The commas in the pattern only
            ' switch on digit grouping, and the count of # does not cap the digits, so
            ' "12345678901234" becomes "12,345,678,901,234". The group separator and group size
            ' come from the current culture. Decimal keeps large whole amounts exact, so every
            ' digit is printed as typed.
            J0011.Text = String.Format("{0:###,###,###,##0}", CDec(J0011.Text))
        End If

        ' Each block repeats the same four steps for one box. The box name must match in every
        ' place in the block, including the errc assignment, or a failure would reset one box and
        ' focus another.
        J0015.Text = StrConv(J0015.Text, VbStrConv.Narrow) '全角を半角変換
        ' Worked case: full-width "０１２" narrows to "012", passes the test and is rewritten as
        ' "12". The pattern prints no leading zeros, and its single final 0 placeholder is what
        ' makes a value of zero show as "0" rather than as an empty string.
        If Not Decimal.TryParse(J0015.Text, Nothing) Then
            ' If J0011 has already failed, this reset to "0" still happens but the branch below is
            ' skipped, so J0011 keeps the focus even though this box is also wrong.
            J0015.Text = 0
            If errf = False Then
                errf = True
                errc = J0015
            End If
        Else
            ' Decimal.TryParse with its default number style accepts group separators. A box that
            ' already shows "1,234" from an earlier postback therefore passes again and is
            ' rewritten to the same "1,234", and running the check on an unchanged page leaves
            ' every valid box as it was.
            J0015.Text = String.Format("{0:###,###,###,##0}", CDec(J0015.Text))
        End If

        ' J0022 is the last of the three boxes checked ahead of the groups whose names start with
        ' J1 through J4. A failure in any of J0011, J0015 or J0022 therefore takes the focus ahead
        ' of every box below.
        J0022.Text = StrConv(J0022.Text, VbStrConv.Narrow) '全角を半角変換
        ' Signs follow the default number style of Decimal.TryParse. "-500" and "+500" pass, and a
        ' trailing sign as in "500-" is also read as -500, while "(500)" fails because parentheses
        ' are not part of that style. A full-width minus is narrowed to "-" first, so "－５００" is
        ' accepted.
        If Not Decimal.TryParse(J0022.Text, Nothing) Then
            ' Overflow ends here rather than in an exception. A run of twenty-nine 9s already
            ' exceeds Decimal.MaxValue, so TryParse returns False for it and the box is reset to
            ' "0" like any other bad entry.
            J0022.Text = 0
            If errf = False Then
                errf = True
                errc = J0022
            End If
        Else
            ' Grouping example: 1234567 becomes "1,234,567" and -1234567 becomes "-1,234,567". 999
            ' gets no separator, because a separator is only placed once there are more than three
            ' integer digits.
            J0022.Text = String.Format("{0:###,###,###,##0}", CDec(J0022.Text))
        End If

        ' Blocks run top to bottom. Moving a block changes which invalid box gets the focus when
        ' several fail.
        J104201.Text = StrConv(J104201.Text, VbStrConv.Narrow) '全角を半角変換
        ' From here the J1 group runs as fifteen rows of three boxes. The first row is J104201,
        ' J104701 and J104801, then the same three names ending in 02, and so on up to 15. Within
        ' a row the boxes are checked in that order, so the first of the row's three takes the
        ' focus when more than one of them fails and nothing earlier did.
        If Not Decimal.TryParse(J104201.Text, Nothing) Then
            ' Exponent notation is outside the default style of Decimal.TryParse. "1e3" therefore
            ' fails and is reset to "0" instead of being read as 1000.
            J104201.Text = 0
            If errf = False Then
                errf = True
                errc = J104201
            End If
        Else
            ' Whitespace at either end is allowed by the parse and dropped by the rewrite, so "
            ' 250 " becomes "250". A full-width space is first narrowed to an ordinary space and
            ' is trimmed the same way.
            J104201.Text = String.Format("{0:###,###,###,##0}", CDec(J104201.Text))
        End If

        J104701.Text = StrConv(J104701.Text, VbStrConv.Narrow) '全角を半角変換
        ' An entry with no digits, such as a lone "." or "-", fails here, and so does a doubled
        ' sign such as "--5". Each of these is reset to "0".
        If Not Decimal.TryParse(J104701.Text, Nothing) Then
            J104701.Text = 0
            If errf = False Then
                errf = True
                errc = J104701
            End If
        Else
            ' A decimal point typed as full-width "．" is narrowed to "." first, so "１２．４" is read
            ' as 12.4 and shown as "12". From the rewritten text alone, a later reader cannot tell
            ' that a fraction was entered.
            J104701.Text = String.Format("{0:###,###,###,##0}", CDec(J104701.Text))
        End If

        J104801.Text = StrConv(J104801.Text, VbStrConv.Narrow) '全角を半角変換
        ' A box that held 0.4 passes here and is shown as "0", the same text an invalid box
        ' receives. Only the invalid one sets errf, so the returned flag, not the displayed value,
        ' tells the two apart.
        If Not Decimal.TryParse(J104801.Text, Nothing) Then
            J104801.Text = 0
            If errf = False Then
                errf = True
                errc = J104801
            End If
        Else
            ' Midpoint values are rounded away from zero in both directions. 2.5 is shown as "3"
            ' and -2.5 as "-3", and 0.5 becomes "1" rather than "0".
            J104801.Text = String.Format("{0:###,###,###,##0}", CDec(J104801.Text))
        End If

        ' The second row of the J1 group starts here. No block passes anything to the next except
        ' errf and errc, so the text each box ends with depends only on its own entry. The block
        ' order matters only for which box gets the focus.
        J104202.Text = StrConv(J104202.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J104202.Text, Nothing) Then
            J104202.Text = 0
            If errf = False Then
                errf = True
                errc = J104202
            End If
        Else
            J104202.Text = String.Format("{0:###,###,###,##0}", CDec(J104202.Text))
        End If

        J104702.Text = StrConv(J104702.Text, VbStrConv.Narrow) '全角を半角変換
        ' Example with two failures: J104202 holds "abc" and this box holds "x". Both become "0",
        ' errf turns True in the J104202 block, and this block leaves errc on J104202.
        If Not Decimal.TryParse(J104702.Text, Nothing) Then
            J104702.Text = 0
            If errf = False Then
                errf = True
                errc = J104702
            End If
        Else
            ' The pattern prints no decimal separator, so every box that passes ends up holding a
            ' whole number in its text, whatever fraction was typed.
            J104702.Text = String.Format("{0:###,###,###,##0}", CDec(J104702.Text))
        End If

        J104802.Text = StrConv(J104802.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J104802.Text, Nothing) Then
            J104802.Text = 0
            If errf = False Then
                errf = True
                errc = J104802
            End If
        Else
            J104802.Text = String.Format("{0:###,###,###,##0}", CDec(J104802.Text))
        End If

        J104203.Text = StrConv(J104203.Text, VbStrConv.Narrow) '全角を半角変換
        ' StrConv narrows letters as well as digits. Full-width "１２ａ" becomes "12a", which still
        ' fails and is reset to "0", so narrowing never turns a non-number into a number.
        If Not Decimal.TryParse(J104203.Text, Nothing) Then
            J104203.Text = 0
            If errf = False Then
                errf = True
                errc = J104203
            End If
        Else
            ' Worked case: "１２３４５６" narrows to "123456", parses, and is shown as "123,456" with
            ' one separator between the two groups of three.
            J104203.Text = String.Format("{0:###,###,###,##0}", CDec(J104203.Text))
        End If

        J104703.Text = StrConv(J104703.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J104703.Text, Nothing) Then
            J104703.Text = 0
            If errf = False Then
                errf = True
                errc = J104703
            End If
        Else
            J104703.Text = String.Format("{0:###,###,###,##0}", CDec(J104703.Text))
        End If

        J104803.Text = StrConv(J104803.Text, VbStrConv.Narrow) '全角を半角変換
        ' A box holding only spaces fails just as an empty one does. "   " narrows and trims to
        ' nothing, so it is reset to "0" and becomes the focus target if no earlier box failed.
        If Not Decimal.TryParse(J104803.Text, Nothing) Then
            J104803.Text = 0
            If errf = False Then
                errf = True
                errc = J104803
            End If
        Else
            J104803.Text = String.Format("{0:###,###,###,##0}", CDec(J104803.Text))
        End If

        J104204.Text = StrConv(J104204.Text, VbStrConv.Narrow) '全角を半角変換
        ' The parsed value is thrown away. Nothing is passed for the ByRef result, so VB passes a
        ' temporary and only the Boolean is used. The Else branch then parses the same text a
        ' second time with CDec.
        If Not Decimal.TryParse(J104204.Text, Nothing) Then
            J104204.Text = 0
            If errf = False Then
                errf = True
                errc = J104204
            End If
        Else
            ' CDec runs only after TryParse accepted the identical text, since nothing between the
            ' test and this line changes the box.
            J104204.Text = String.Format("{0:###,###,###,##0}", CDec(J104204.Text))
        End If

        J104704.Text = StrConv(J104704.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J104704.Text, Nothing) Then
            J104704.Text = 0
            If errf = False Then
                errf = True
                errc = J104704
            End If
        Else
            J104704.Text = String.Format("{0:###,###,###,##0}", CDec(J104704.Text))
        End If

        J104804.Text = StrConv(J104804.Text, VbStrConv.Narrow) '全角を半角変換
        ' Example within one row: only J104804 fails in row 04. J104204 and J104704 keep their
        ' grouped values, while J104804 becomes "0" and takes the focus if no earlier box failed.
        If Not Decimal.TryParse(J104804.Text, Nothing) Then
            J104804.Text = 0
            If errf = False Then
                errf = True
                errc = J104804
            End If
        Else
            J104804.Text = String.Format("{0:###,###,###,##0}", CDec(J104804.Text))
        End If

        J104205.Text = StrConv(J104205.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J104205.Text, Nothing) Then
            J104205.Text = 0
            If errf = False Then
                errf = True
                errc = J104205
            End If
        Else
            J104205.Text = String.Format("{0:###,###,###,##0}", CDec(J104205.Text))
        End If

        J104705.Text = StrConv(J104705.Text, VbStrConv.Narrow) '全角を半角変換
        ' Spaces inside the number, as in "1 000", are not allowed by the default style. Such an
        ' entry fails and is reset to "0", even though spaces at either end are accepted.
        If Not Decimal.TryParse(J104705.Text, Nothing) Then
            J104705.Text = 0
            If errf = False Then
                errf = True
                errc = J104705
            End If
        Else
            J104705.Text = String.Format("{0:###,###,###,##0}", CDec(J104705.Text))
        End If

        J104805.Text = StrConv(J104805.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J104805.Text, Nothing) Then
            J104805.Text = 0
            If errf = False Then
                errf = True
                errc = J104805
            End If
        Else
            ' Worked case: "１，０００．５０" narrows to "1,000.50", parses as 1000.50, and is shown as
            ' "1,001" after rounding and regrouping.
            J104805.Text = String.Format("{0:###,###,###,##0}", CDec(J104805.Text))
        End If

        J104206.Text = StrConv(J104206.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J104206.Text, Nothing) Then
            J104206.Text = 0
            If errf = False Then
                errf = True
                errc = J104206
            End If
        Else
            J104206.Text = String.Format("{0:###,###,###,##0}", CDec(J104206.Text))
        End If

        J104706.Text = StrConv(J104706.Text, VbStrConv.Narrow) '全角を半角変換
        ' An amount typed with a currency symbol fails, because the default style of
        ' Decimal.TryParse does not allow one, and the box is reset to "0".
        If Not Decimal.TryParse(J104706.Text, Nothing) Then
            J104706.Text = 0
            If errf = False Then
                errf = True
                errc = J104706
            End If
        Else
            ' Leading zeros are dropped and separators are redone: "0001,000" parses as 1000 and
            ' is shown as "1,000".
            J104706.Text = String.Format("{0:###,###,###,##0}", CDec(J104706.Text))
        End If

        J104806.Text = StrConv(J104806.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J104806.Text, Nothing) Then
            J104806.Text = 0
            If errf = False Then
                errf = True
                errc = J104806
            End If
        Else
            J104806.Text = String.Format("{0:###,###,###,##0}", CDec(J104806.Text))
        End If

        J104207.Text = StrConv(J104207.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J104207.Text, Nothing) Then
            J104207.Text = 0
            If errf = False Then
                errf = True
                errc = J104207
            End If
        Else
            J104207.Text = String.Format("{0:###,###,###,##0}", CDec(J104207.Text))
        End If

        J104707.Text = StrConv(J104707.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J104707.Text, Nothing) Then
            J104707.Text = 0
            If errf = False Then
                errf = True
                errc = J104707
            End If
        Else
            J104707.Text = String.Format("{0:###,###,###,##0}", CDec(J104707.Text))
        End If

        J104807.Text = StrConv(J104807.Text, VbStrConv.Narrow) '全角を半角変換
        ' Example reaching deep into the group: rows 01 to 06 are valid and this box holds "7a".
        ' errf is still False when this block runs, so errc is set to this box, and every later
        ' failure, even in the J2 group, leaves it here.
        If Not Decimal.TryParse(J104807.Text, Nothing) Then
            J104807.Text = 0
            If errf = False Then
                errf = True
                errc = J104807
            End If
        Else
            J104807.Text = String.Format("{0:###,###,###,##0}", CDec(J104807.Text))
        End If

        J104208.Text = StrConv(J104208.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J104208.Text, Nothing) Then
            J104208.Text = 0
            If errf = False Then
                errf = True
                errc = J104208
            End If
        Else
            J104208.Text = String.Format("{0:###,###,###,##0}", CDec(J104208.Text))
        End If

        J104708.Text = StrConv(J104708.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J104708.Text, Nothing) Then
            J104708.Text = 0
            If errf = False Then
                errf = True
                errc = J104708
            End If
        Else
            J104708.Text = String.Format("{0:###,###,###,##0}", CDec(J104708.Text))
        End If

        J104808.Text = StrConv(J104808.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J104808.Text, Nothing) Then
            J104808.Text = 0
            If errf = False Then
                errf = True
                errc = J104808
            End If
        Else
            ' A large whole number keeps every digit: "12345678901234567890" is shown as
            ' "12,345,678,901,234,567,890", because Decimal holds it exactly and the pattern does
            ' not cap the integer digits.
            J104808.Text = String.Format("{0:###,###,###,##0}", CDec(J104808.Text))
        End If

        J104209.Text = StrConv(J104209.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J104209.Text, Nothing) Then
            J104209.Text = 0
            If errf = False Then
                errf = True
                errc = J104209
            End If
        Else
            J104209.Text = String.Format("{0:###,###,###,##0}", CDec(J104209.Text))
        End If

        J104709.Text = StrConv(J104709.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J104709.Text, Nothing) Then
            J104709.Text = 0
            If errf = False Then
                errf = True
                errc = J104709
            End If
        Else
            J104709.Text = String.Format("{0:###,###,###,##0}", CDec(J104709.Text))
        End If

        J104809.Text = StrConv(J104809.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J104809.Text, Nothing) Then
            J104809.Text = 0
            If errf = False Then
                errf = True
                errc = J104809
            End If
        Else
            J104809.Text = String.Format("{0:###,###,###,##0}", CDec(J104809.Text))
        End If

        ' Rows 10 to 15 follow the same three-box pattern. The last row of the J1 group ends with
        ' J104815, after which J1212, J1217 and J1218 are checked.
        J104210.Text = StrConv(J104210.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J104210.Text, Nothing) Then
            J104210.Text = 0
            If errf = False Then
                errf = True
                errc = J104210
            End If
        Else
            J104210.Text = String.Format("{0:###,###,###,##0}", CDec(J104210.Text))
        End If

        J104710.Text = StrConv(J104710.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J104710.Text, Nothing) Then
            J104710.Text = 0
            If errf = False Then
                errf = True
                errc = J104710
            End If
        Else
            J104710.Text = String.Format("{0:###,###,###,##0}", CDec(J104710.Text))
        End If

        J104810.Text = StrConv(J104810.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J104810.Text, Nothing) Then
            J104810.Text = 0
            If errf = False Then
                errf = True
                errc = J104810
            End If
        Else
            J104810.Text = String.Format("{0:###,###,###,##0}", CDec(J104810.Text))
        End If

        J104211.Text = StrConv(J104211.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J104211.Text, Nothing) Then
            J104211.Text = 0
            If errf = False Then
                errf = True
                errc = J104211
            End If
        Else
            J104211.Text = String.Format("{0:###,###,###,##0}", CDec(J104211.Text))
        End If

        J104711.Text = StrConv(J104711.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J104711.Text, Nothing) Then
            J104711.Text = 0
            If errf = False Then
                errf = True
                errc = J104711
            End If
        Else
            J104711.Text = String.Format("{0:###,###,###,##0}", CDec(J104711.Text))
        End If

        J104811.Text = StrConv(J104811.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J104811.Text, Nothing) Then
            J104811.Text = 0
            If errf = False Then
                errf = True
                errc = J104811
            End If
        Else
            J104811.Text = String.Format("{0:###,###,###,##0}", CDec(J104811.Text))
        End If

        J104212.Text = StrConv(J104212.Text, VbStrConv.Narrow) '全角を半角変換
        ' A value like 3.99 is accepted and shown as "4". The displayed text is rounded, not
        ' truncated, so it can be larger than what was typed.
        If Not Decimal.TryParse(J104212.Text, Nothing) Then
            J104212.Text = 0
            If errf = False Then
                errf = True
                errc = J104212
            End If
        Else
            J104212.Text = String.Format("{0:###,###,###,##0}", CDec(J104212.Text))
        End If

        J104712.Text = StrConv(J104712.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J104712.Text, Nothing) Then
            J104712.Text = 0
            If errf = False Then
                errf = True
                errc = J104712
            End If
        Else
            J104712.Text = String.Format("{0:###,###,###,##0}", CDec(J104712.Text))
        End If

        J104812.Text = StrConv(J104812.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J104812.Text, Nothing) Then
            J104812.Text = 0
            If errf = False Then
                errf = True
                errc = J104812
            End If
        Else
            J104812.Text = String.Format("{0:###,###,###,##0}", CDec(J104812.Text))
        End If

        J104213.Text = StrConv(J104213.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J104213.Text, Nothing) Then
            J104213.Text = 0
            If errf = False Then
                errf = True
                errc = J104213
            End If
        Else
            J104213.Text = String.Format("{0:###,###,###,##0}", CDec(J104213.Text))
        End If

        J104713.Text = StrConv(J104713.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J104713.Text, Nothing) Then
            J104713.Text = 0
            If errf = False Then
                errf = True
                errc = J104713
            End If
        Else
            J104713.Text = String.Format("{0:###,###,###,##0}", CDec(J104713.Text))
        End If

        J104813.Text = StrConv(J104813.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J104813.Text, Nothing) Then
            J104813.Text = 0
            If errf = False Then
                errf = True
                errc = J104813
            End If
        Else
            J104813.Text = String.Format("{0:###,###,###,##0}", CDec(J104813.Text))
        End If

        J104214.Text = StrConv(J104214.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J104214.Text, Nothing) Then
            J104214.Text = 0
            If errf = False Then
                errf = True
                errc = J104214
            End If
        Else
            J104214.Text = String.Format("{0:###,###,###,##0}", CDec(J104214.Text))
        End If

        J104714.Text = StrConv(J104714.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J104714.Text, Nothing) Then
            J104714.Text = 0
            If errf = False Then
                errf = True
                errc = J104714
            End If
        Else
            J104714.Text = String.Format("{0:###,###,###,##0}", CDec(J104714.Text))
        End If

        ' J104814 and J104815 close the rows, so a failure this far down takes the focus only when
        ' every earlier box of the J1 rows and the three leading boxes are valid.
        J104814.Text = StrConv(J104814.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J104814.Text, Nothing) Then
            J104814.Text = 0
            If errf = False Then
                errf = True
                errc = J104814
            End If
        Else
            J104814.Text = String.Format("{0:###,###,###,##0}", CDec(J104814.Text))
        End If

        J104215.Text = StrConv(J104215.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J104215.Text, Nothing) Then
            J104215.Text = 0
            If errf = False Then
                errf = True
                errc = J104215
            End If
        Else
            J104215.Text = String.Format("{0:###,###,###,##0}", CDec(J104215.Text))
        End If

        J104715.Text = StrConv(J104715.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J104715.Text, Nothing) Then
            J104715.Text = 0
            If errf = False Then
                errf = True
                errc = J104715
            End If
        Else
            J104715.Text = String.Format("{0:###,###,###,##0}", CDec(J104715.Text))
        End If

        J104815.Text = StrConv(J104815.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J104815.Text, Nothing) Then
            J104815.Text = 0
            If errf = False Then
                errf = True
                errc = J104815
            End If
        Else
            J104815.Text = String.Format("{0:###,###,###,##0}", CDec(J104815.Text))
        End If

        ' J1212, J1217 and J1218 come after all 45 boxes of the J1 rows, so one of them takes the
        ' focus only when those rows are all valid. They are checked exactly like the row boxes,
        ' with nothing in this method tying their values to the rows.
        J1212.Text = StrConv(J1212.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J1212.Text, Nothing) Then
            J1212.Text = 0
            If errf = False Then
                errf = True
                errc = J1212
            End If
        Else
            J1212.Text = String.Format("{0:###,###,###,##0}", CDec(J1212.Text))
        End If

        J1217.Text = StrConv(J1217.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J1217.Text, Nothing) Then
            J1217.Text = 0
            If errf = False Then
                errf = True
                errc = J1217
            End If
        Else
            J1217.Text = String.Format("{0:###,###,###,##0}", CDec(J1217.Text))
        End If

        J1218.Text = StrConv(J1218.Text, VbStrConv.Narrow) '全角を半角変換
        ' Worked case: "７，５００" narrows to "7,500", passes with its separator, and is written back
        ' unchanged as "7,500".
        If Not Decimal.TryParse(J1218.Text, Nothing) Then
            J1218.Text = 0
            If errf = False Then
                errf = True
                errc = J1218
            End If
        Else
            J1218.Text = String.Format("{0:###,###,###,##0}", CDec(J1218.Text))
        End If

        ' The J2 group starts here and repeats the J1 layout: fifteen rows of three boxes, then
        ' J2212, J2217 and J2218. Any failure in the J1 group or in the three leading boxes keeps
        ' the focus ahead of anything here.
        J204201.Text = StrConv(J204201.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204201.Text, Nothing) Then
            J204201.Text = 0
            If errf = False Then
                errf = True
                errc = J204201
            End If
        Else
            J204201.Text = String.Format("{0:###,###,###,##0}", CDec(J204201.Text))
        End If

        J204701.Text = StrConv(J204701.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204701.Text, Nothing) Then
            J204701.Text = 0
            If errf = False Then
                errf = True
                errc = J204701
            End If
        Else
            J204701.Text = String.Format("{0:###,###,###,##0}", CDec(J204701.Text))
        End If

        J204801.Text = StrConv(J204801.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204801.Text, Nothing) Then
            J204801.Text = 0
            If errf = False Then
                errf = True
                errc = J204801
            End If
        Else
            J204801.Text = String.Format("{0:###,###,###,##0}", CDec(J204801.Text))
        End If

        J204202.Text = StrConv(J204202.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204202.Text, Nothing) Then
            J204202.Text = 0
            If errf = False Then
                errf = True
                errc = J204202
            End If
        Else
            J204202.Text = String.Format("{0:###,###,###,##0}", CDec(J204202.Text))
        End If

        J204702.Text = StrConv(J204702.Text, VbStrConv.Narrow) '全角を半角変換
        ' A negative fraction is rounded away from zero too: "-0.6" is shown as "-1".
        If Not Decimal.TryParse(J204702.Text, Nothing) Then
            J204702.Text = 0
            If errf = False Then
                errf = True
                errc = J204702
            End If
        Else
            J204702.Text = String.Format("{0:###,###,###,##0}", CDec(J204702.Text))
        End If

        J204802.Text = StrConv(J204802.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204802.Text, Nothing) Then
            J204802.Text = 0
            If errf = False Then
                errf = True
                errc = J204802
            End If
        Else
            J204802.Text = String.Format("{0:###,###,###,##0}", CDec(J204802.Text))
        End If

        J204203.Text = StrConv(J204203.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204203.Text, Nothing) Then
            J204203.Text = 0
            If errf = False Then
                errf = True
                errc = J204203
            End If
        Else
            J204203.Text = String.Format("{0:###,###,###,##0}", CDec(J204203.Text))
        End If

        J204703.Text = StrConv(J204703.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204703.Text, Nothing) Then
            J204703.Text = 0
            If errf = False Then
                errf = True
                errc = J204703
            End If
        Else
            J204703.Text = String.Format("{0:###,###,###,##0}", CDec(J204703.Text))
        End If

        J204803.Text = StrConv(J204803.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204803.Text, Nothing) Then
            J204803.Text = 0
            If errf = False Then
                errf = True
                errc = J204803
            End If
        Else
            J204803.Text = String.Format("{0:###,###,###,##0}", CDec(J204803.Text))
        End If

        J204204.Text = StrConv(J204204.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204204.Text, Nothing) Then
            J204204.Text = 0
            If errf = False Then
                errf = True
                errc = J204204
            End If
        Else
            J204204.Text = String.Format("{0:###,###,###,##0}", CDec(J204204.Text))
        End If

        J204704.Text = StrConv(J204704.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204704.Text, Nothing) Then
            J204704.Text = 0
            If errf = False Then
                errf = True
                errc = J204704
            End If
        Else
            J204704.Text = String.Format("{0:###,###,###,##0}", CDec(J204704.Text))
        End If

        J204804.Text = StrConv(J204804.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204804.Text, Nothing) Then
            J204804.Text = 0
            If errf = False Then
                errf = True
                errc = J204804
            End If
        Else
            J204804.Text = String.Format("{0:###,###,###,##0}", CDec(J204804.Text))
        End If

        J204205.Text = StrConv(J204205.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204205.Text, Nothing) Then
            J204205.Text = 0
            If errf = False Then
                errf = True
                errc = J204205
            End If
        Else
            J204205.Text = String.Format("{0:###,###,###,##0}", CDec(J204205.Text))
        End If

        J204705.Text = StrConv(J204705.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204705.Text, Nothing) Then
            J204705.Text = 0
            If errf = False Then
                errf = True
                errc = J204705
            End If
        Else
            J204705.Text = String.Format("{0:###,###,###,##0}", CDec(J204705.Text))
        End If

        ' A row in the J2 group can be fully valid while another row is not. Only the failing
        ' boxes are reset, so the valid rows keep their grouped values for the next postback.
        J204805.Text = StrConv(J204805.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204805.Text, Nothing) Then
            J204805.Text = 0
            If errf = False Then
                errf = True
                errc = J204805
            End If
        Else
            J204805.Text = String.Format("{0:###,###,###,##0}", CDec(J204805.Text))
        End If

        J204206.Text = StrConv(J204206.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204206.Text, Nothing) Then
            J204206.Text = 0
            If errf = False Then
                errf = True
                errc = J204206
            End If
        Else
            J204206.Text = String.Format("{0:###,###,###,##0}", CDec(J204206.Text))
        End If

        J204706.Text = StrConv(J204706.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204706.Text, Nothing) Then
            J204706.Text = 0
            If errf = False Then
                errf = True
                errc = J204706
            End If
        Else
            J204706.Text = String.Format("{0:###,###,###,##0}", CDec(J204706.Text))
        End If

        J204806.Text = StrConv(J204806.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204806.Text, Nothing) Then
            J204806.Text = 0
            If errf = False Then
                errf = True
                errc = J204806
            End If
        Else
            J204806.Text = String.Format("{0:###,###,###,##0}", CDec(J204806.Text))
        End If

        J204207.Text = StrConv(J204207.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204207.Text, Nothing) Then
            J204207.Text = 0
            If errf = False Then
                errf = True
                errc = J204207
            End If
        Else
            J204207.Text = String.Format("{0:###,###,###,##0}", CDec(J204207.Text))
        End If

        J204707.Text = StrConv(J204707.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204707.Text, Nothing) Then
            J204707.Text = 0
            If errf = False Then
                errf = True
                errc = J204707
            End If
        Else
            J204707.Text = String.Format("{0:###,###,###,##0}", CDec(J204707.Text))
        End If

        J204807.Text = StrConv(J204807.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204807.Text, Nothing) Then
            J204807.Text = 0
            If errf = False Then
                errf = True
                errc = J204807
            End If
        Else
            J204807.Text = String.Format("{0:###,###,###,##0}", CDec(J204807.Text))
        End If

        J204208.Text = StrConv(J204208.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204208.Text, Nothing) Then
            J204208.Text = 0
            If errf = False Then
                errf = True
                errc = J204208
            End If
        Else
            J204208.Text = String.Format("{0:###,###,###,##0}", CDec(J204208.Text))
        End If

        J204708.Text = StrConv(J204708.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204708.Text, Nothing) Then
            J204708.Text = 0
            If errf = False Then
                errf = True
                errc = J204708
            End If
        Else
            J204708.Text = String.Format("{0:###,###,###,##0}", CDec(J204708.Text))
        End If

        J204808.Text = StrConv(J204808.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204808.Text, Nothing) Then
            J204808.Text = 0
            If errf = False Then
                errf = True
                errc = J204808
            End If
        Else
            J204808.Text = String.Format("{0:###,###,###,##0}", CDec(J204808.Text))
        End If

        J204209.Text = StrConv(J204209.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204209.Text, Nothing) Then
            J204209.Text = 0
            If errf = False Then
                errf = True
                errc = J204209
            End If
        Else
            J204209.Text = String.Format("{0:###,###,###,##0}", CDec(J204209.Text))
        End If

        J204709.Text = StrConv(J204709.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204709.Text, Nothing) Then
            J204709.Text = 0
            If errf = False Then
                errf = True
                errc = J204709
            End If
        Else
            J204709.Text = String.Format("{0:###,###,###,##0}", CDec(J204709.Text))
        End If

        J204809.Text = StrConv(J204809.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204809.Text, Nothing) Then
            J204809.Text = 0
            If errf = False Then
                errf = True
                errc = J204809
            End If
        Else
            J204809.Text = String.Format("{0:###,###,###,##0}", CDec(J204809.Text))
        End If

        J204210.Text = StrConv(J204210.Text, VbStrConv.Narrow) '全角を半角変換
        ' Example across groups: J104210 and J204210 both fail. Both become "0", but the J1 box
        ' was checked first, so errc stays on J104210 and this block only resets its own text.
        If Not Decimal.TryParse(J204210.Text, Nothing) Then
            J204210.Text = 0
            If errf = False Then
                errf = True
                errc = J204210
            End If
        Else
            J204210.Text = String.Format("{0:###,###,###,##0}", CDec(J204210.Text))
        End If

        J204710.Text = StrConv(J204710.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204710.Text, Nothing) Then
            J204710.Text = 0
            If errf = False Then
                errf = True
                errc = J204710
            End If
        Else
            J204710.Text = String.Format("{0:###,###,###,##0}", CDec(J204710.Text))
        End If

        J204810.Text = StrConv(J204810.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204810.Text, Nothing) Then
            J204810.Text = 0
            If errf = False Then
                errf = True
                errc = J204810
            End If
        Else
            J204810.Text = String.Format("{0:###,###,###,##0}", CDec(J204810.Text))
        End If

        J204211.Text = StrConv(J204211.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204211.Text, Nothing) Then
            J204211.Text = 0
            If errf = False Then
                errf = True
                errc = J204211
            End If
        Else
            J204211.Text = String.Format("{0:###,###,###,##0}", CDec(J204211.Text))
        End If

        J204711.Text = StrConv(J204711.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204711.Text, Nothing) Then
            J204711.Text = 0
            If errf = False Then
                errf = True
                errc = J204711
            End If
        Else
            J204711.Text = String.Format("{0:###,###,###,##0}", CDec(J204711.Text))
        End If

        J204811.Text = StrConv(J204811.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204811.Text, Nothing) Then
            J204811.Text = 0
            If errf = False Then
                errf = True
                errc = J204811
            End If
        Else
            J204811.Text = String.Format("{0:###,###,###,##0}", CDec(J204811.Text))
        End If

        J204212.Text = StrConv(J204212.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204212.Text, Nothing) Then
            J204212.Text = 0
            If errf = False Then
                errf = True
                errc = J204212
            End If
        Else
            J204212.Text = String.Format("{0:###,###,###,##0}", CDec(J204212.Text))
        End If

        J204712.Text = StrConv(J204712.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204712.Text, Nothing) Then
            J204712.Text = 0
            If errf = False Then
                errf = True
                errc = J204712
            End If
        Else
            J204712.Text = String.Format("{0:###,###,###,##0}", CDec(J204712.Text))
        End If

        J204812.Text = StrConv(J204812.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204812.Text, Nothing) Then
            J204812.Text = 0
            If errf = False Then
                errf = True
                errc = J204812
            End If
        Else
            J204812.Text = String.Format("{0:###,###,###,##0}", CDec(J204812.Text))
        End If

        J204213.Text = StrConv(J204213.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204213.Text, Nothing) Then
            J204213.Text = 0
            If errf = False Then
                errf = True
                errc = J204213
            End If
        Else
            J204213.Text = String.Format("{0:###,###,###,##0}", CDec(J204213.Text))
        End If

        J204713.Text = StrConv(J204713.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204713.Text, Nothing) Then
            J204713.Text = 0
            If errf = False Then
                errf = True
                errc = J204713
            End If
        Else
            J204713.Text = String.Format("{0:###,###,###,##0}", CDec(J204713.Text))
        End If

        J204813.Text = StrConv(J204813.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204813.Text, Nothing) Then
            J204813.Text = 0
            If errf = False Then
                errf = True
                errc = J204813
            End If
        Else
            J204813.Text = String.Format("{0:###,###,###,##0}", CDec(J204813.Text))
        End If

        ' Entries already containing separators are regrouped by value, not kept as typed. Any
        ' entry TryParse accepts is rewritten from the number, so its separators always come out
        ' in groups of three.
        J204214.Text = StrConv(J204214.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204214.Text, Nothing) Then
            J204214.Text = 0
            If errf = False Then
                errf = True
                errc = J204214
            End If
        Else
            J204214.Text = String.Format("{0:###,###,###,##0}", CDec(J204214.Text))
        End If

        J204714.Text = StrConv(J204714.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204714.Text, Nothing) Then
            J204714.Text = 0
            If errf = False Then
                errf = True
                errc = J204714
            End If
        Else
            J204714.Text = String.Format("{0:###,###,###,##0}", CDec(J204714.Text))
        End If

        J204814.Text = StrConv(J204814.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204814.Text, Nothing) Then
            J204814.Text = 0
            If errf = False Then
                errf = True
                errc = J204814
            End If
        Else
            J204814.Text = String.Format("{0:###,###,###,##0}", CDec(J204814.Text))
        End If

        J204215.Text = StrConv(J204215.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204215.Text, Nothing) Then
            J204215.Text = 0
            If errf = False Then
                errf = True
                errc = J204215
            End If
        Else
            J204215.Text = String.Format("{0:###,###,###,##0}", CDec(J204215.Text))
        End If

        J204715.Text = StrConv(J204715.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204715.Text, Nothing) Then
            J204715.Text = 0
            If errf = False Then
                errf = True
                errc = J204715
            End If
        Else
            J204715.Text = String.Format("{0:###,###,###,##0}", CDec(J204715.Text))
        End If

        J204815.Text = StrConv(J204815.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J204815.Text, Nothing) Then
            J204815.Text = 0
            If errf = False Then
                errf = True
                errc = J204815
            End If
        Else
            J204815.Text = String.Format("{0:###,###,###,##0}", CDec(J204815.Text))
        End If

        ' J2212, J2217 and J2218 close the J2 group after its 45 row boxes, in the same place the
        ' J1 group puts its three trailing boxes.
        J2212.Text = StrConv(J2212.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J2212.Text, Nothing) Then
            J2212.Text = 0
            If errf = False Then
                errf = True
                errc = J2212
            End If
        Else
            J2212.Text = String.Format("{0:###,###,###,##0}", CDec(J2212.Text))
        End If

        J2217.Text = StrConv(J2217.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J2217.Text, Nothing) Then
            J2217.Text = 0
            If errf = False Then
                errf = True
                errc = J2217
            End If
        Else
            J2217.Text = String.Format("{0:###,###,###,##0}", CDec(J2217.Text))
        End If

        J2218.Text = StrConv(J2218.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J2218.Text, Nothing) Then
            J2218.Text = 0
            If errf = False Then
                errf = True
                errc = J2218
            End If
        Else
            J2218.Text = String.Format("{0:###,###,###,##0}", CDec(J2218.Text))
        End If

        ' The J3 group has only nine rows, ending at J304809, so 27 row boxes are checked here
        ' before its three trailing ones instead of 45.
        J304201.Text = StrConv(J304201.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J304201.Text, Nothing) Then
            J304201.Text = 0
            If errf = False Then
                errf = True
                errc = J304201
            End If
        Else
            J304201.Text = String.Format("{0:###,###,###,##0}", CDec(J304201.Text))
        End If

        J304701.Text = StrConv(J304701.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J304701.Text, Nothing) Then
            J304701.Text = 0
            If errf = False Then
                errf = True
                errc = J304701
            End If
        Else
            J304701.Text = String.Format("{0:###,###,###,##0}", CDec(J304701.Text))
        End If

        J304801.Text = StrConv(J304801.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J304801.Text, Nothing) Then
            J304801.Text = 0
            If errf = False Then
                errf = True
                errc = J304801
            End If
        Else
            J304801.Text = String.Format("{0:###,###,###,##0}", CDec(J304801.Text))
        End If

        J304202.Text = StrConv(J304202.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J304202.Text, Nothing) Then
            J304202.Text = 0
            If errf = False Then
                errf = True
                errc = J304202
            End If
        Else
            J304202.Text = String.Format("{0:###,###,###,##0}", CDec(J304202.Text))
        End If

        J304702.Text = StrConv(J304702.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J304702.Text, Nothing) Then
            J304702.Text = 0
            If errf = False Then
                errf = True
                errc = J304702
            End If
        Else
            J304702.Text = String.Format("{0:###,###,###,##0}", CDec(J304702.Text))
        End If

        J304802.Text = StrConv(J304802.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J304802.Text, Nothing) Then
            J304802.Text = 0
            If errf = False Then
                errf = True
                errc = J304802
            End If
        Else
            J304802.Text = String.Format("{0:###,###,###,##0}", CDec(J304802.Text))
        End If

        J304203.Text = StrConv(J304203.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J304203.Text, Nothing) Then
            J304203.Text = 0
            If errf = False Then
                errf = True
                errc = J304203
            End If
        Else
            J304203.Text = String.Format("{0:###,###,###,##0}", CDec(J304203.Text))
        End If

        J304703.Text = StrConv(J304703.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J304703.Text, Nothing) Then
            J304703.Text = 0
            If errf = False Then
                errf = True
                errc = J304703
            End If
        Else
            J304703.Text = String.Format("{0:###,###,###,##0}", CDec(J304703.Text))
        End If

        J304803.Text = StrConv(J304803.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J304803.Text, Nothing) Then
            J304803.Text = 0
            If errf = False Then
                errf = True
                errc = J304803
            End If
        Else
            J304803.Text = String.Format("{0:###,###,###,##0}", CDec(J304803.Text))
        End If

        ' Worked case: "４００．４９" narrows to "400.49", passes, and is shown as "400", since the
        ' fraction is below the midpoint.
        J304204.Text = StrConv(J304204.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J304204.Text, Nothing) Then
            J304204.Text = 0
            If errf = False Then
                errf = True
                errc = J304204
            End If
        Else
            J304204.Text = String.Format("{0:###,###,###,##0}", CDec(J304204.Text))
        End If

        J304704.Text = StrConv(J304704.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J304704.Text, Nothing) Then
            J304704.Text = 0
            If errf = False Then
                errf = True
                errc = J304704
            End If
        Else
            J304704.Text = String.Format("{0:###,###,###,##0}", CDec(J304704.Text))
        End If

        J304804.Text = StrConv(J304804.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J304804.Text, Nothing) Then
            J304804.Text = 0
            If errf = False Then
                errf = True
                errc = J304804
            End If
        Else
            J304804.Text = String.Format("{0:###,###,###,##0}", CDec(J304804.Text))
        End If

        J304205.Text = StrConv(J304205.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J304205.Text, Nothing) Then
            J304205.Text = 0
            If errf = False Then
                errf = True
                errc = J304205
            End If
        Else
            J304205.Text = String.Format("{0:###,###,###,##0}", CDec(J304205.Text))
        End If

        J304705.Text = StrConv(J304705.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J304705.Text, Nothing) Then
            J304705.Text = 0
            If errf = False Then
                errf = True
                errc = J304705
            End If
        Else
            J304705.Text = String.Format("{0:###,###,###,##0}", CDec(J304705.Text))
        End If

        J304805.Text = StrConv(J304805.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J304805.Text, Nothing) Then
            J304805.Text = 0
            If errf = False Then
                errf = True
                errc = J304805
            End If
        Else
            J304805.Text = String.Format("{0:###,###,###,##0}", CDec(J304805.Text))
        End If

        J304206.Text = StrConv(J304206.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J304206.Text, Nothing) Then
            J304206.Text = 0
            If errf = False Then
                errf = True
                errc = J304206
            End If
        Else
            J304206.Text = String.Format("{0:###,###,###,##0}", CDec(J304206.Text))
        End If

        J304706.Text = StrConv(J304706.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J304706.Text, Nothing) Then
            J304706.Text = 0
            If errf = False Then
                errf = True
                errc = J304706
            End If
        Else
            J304706.Text = String.Format("{0:###,###,###,##0}", CDec(J304706.Text))
        End If

        J304806.Text = StrConv(J304806.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J304806.Text, Nothing) Then
            J304806.Text = 0
            If errf = False Then
                errf = True
                errc = J304806
            End If
        Else
            J304806.Text = String.Format("{0:###,###,###,##0}", CDec(J304806.Text))
        End If

        J304207.Text = StrConv(J304207.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J304207.Text, Nothing) Then
            J304207.Text = 0
            If errf = False Then
                errf = True
                errc = J304207
            End If
        Else
            J304207.Text = String.Format("{0:###,###,###,##0}", CDec(J304207.Text))
        End If

        J304707.Text = StrConv(J304707.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J304707.Text, Nothing) Then
            J304707.Text = 0
            If errf = False Then
                errf = True
                errc = J304707
            End If
        Else
            J304707.Text = String.Format("{0:###,###,###,##0}", CDec(J304707.Text))
        End If

        J304807.Text = StrConv(J304807.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J304807.Text, Nothing) Then
            J304807.Text = 0
            If errf = False Then
                errf = True
                errc = J304807
            End If
        Else
            J304807.Text = String.Format("{0:###,###,###,##0}", CDec(J304807.Text))
        End If

        J304208.Text = StrConv(J304208.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J304208.Text, Nothing) Then
            J304208.Text = 0
            If errf = False Then
                errf = True
                errc = J304208
            End If
        Else
            J304208.Text = String.Format("{0:###,###,###,##0}", CDec(J304208.Text))
        End If

        J304708.Text = StrConv(J304708.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J304708.Text, Nothing) Then
            J304708.Text = 0
            If errf = False Then
                errf = True
                errc = J304708
            End If
        Else
            J304708.Text = String.Format("{0:###,###,###,##0}", CDec(J304708.Text))
        End If

        J304808.Text = StrConv(J304808.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J304808.Text, Nothing) Then
            J304808.Text = 0
            If errf = False Then
                errf = True
                errc = J304808
            End If
        Else
            J304808.Text = String.Format("{0:###,###,###,##0}", CDec(J304808.Text))
        End If

        J304209.Text = StrConv(J304209.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J304209.Text, Nothing) Then
            J304209.Text = 0
            If errf = False Then
                errf = True
                errc = J304209
            End If
        Else
            J304209.Text = String.Format("{0:###,###,###,##0}", CDec(J304209.Text))
        End If

        J304709.Text = StrConv(J304709.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J304709.Text, Nothing) Then
            J304709.Text = 0
            If errf = False Then
                errf = True
                errc = J304709
            End If
        Else
            J304709.Text = String.Format("{0:###,###,###,##0}", CDec(J304709.Text))
        End If

        J304809.Text = StrConv(J304809.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J304809.Text, Nothing) Then
            J304809.Text = 0
            If errf = False Then
                errf = True
                errc = J304809
            End If
        Else
            J304809.Text = String.Format("{0:###,###,###,##0}", CDec(J304809.Text))
        End If

        ' J3212, J3217 and J3218 are checked straight after row 09 of the J3 group, since that
        ' group has no rows 10 to 15.
        J3212.Text = StrConv(J3212.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J3212.Text, Nothing) Then
            J3212.Text = 0
            If errf = False Then
                errf = True
                errc = J3212
            End If
        Else
            J3212.Text = String.Format("{0:###,###,###,##0}", CDec(J3212.Text))
        End If

        J3217.Text = StrConv(J3217.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J3217.Text, Nothing) Then
            J3217.Text = 0
            If errf = False Then
                errf = True
                errc = J3217
            End If
        Else
            J3217.Text = String.Format("{0:###,###,###,##0}", CDec(J3217.Text))
        End If

        J3218.Text = StrConv(J3218.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J3218.Text, Nothing) Then
            J3218.Text = 0
            If errf = False Then
                errf = True
                errc = J3218
            End If
        Else
            J3218.Text = String.Format("{0:###,###,###,##0}", CDec(J3218.Text))
        End If

        ' The J4 group, like J3, runs only rows 01 to 09 and then checks J4212, J4217 and J4218.
        J404201.Text = StrConv(J404201.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J404201.Text, Nothing) Then
            J404201.Text = 0
            If errf = False Then
                errf = True
                errc = J404201
            End If
        Else
            J404201.Text = String.Format("{0:###,###,###,##0}", CDec(J404201.Text))
        End If

        J404701.Text = StrConv(J404701.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J404701.Text, Nothing) Then
            J404701.Text = 0
            If errf = False Then
                errf = True
                errc = J404701
            End If
        Else
            J404701.Text = String.Format("{0:###,###,###,##0}", CDec(J404701.Text))
        End If

        J404801.Text = StrConv(J404801.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J404801.Text, Nothing) Then
            J404801.Text = 0
            If errf = False Then
                errf = True
                errc = J404801
            End If
        Else
            J404801.Text = String.Format("{0:###,###,###,##0}", CDec(J404801.Text))
        End If

        J404202.Text = StrConv(J404202.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J404202.Text, Nothing) Then
            J404202.Text = 0
            If errf = False Then
                errf = True
                errc = J404202
            End If
        Else
            J404202.Text = String.Format("{0:###,###,###,##0}", CDec(J404202.Text))
        End If

        J404702.Text = StrConv(J404702.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J404702.Text, Nothing) Then
            J404702.Text = 0
            If errf = False Then
                errf = True
                errc = J404702
            End If
        Else
            J404702.Text = String.Format("{0:###,###,###,##0}", CDec(J404702.Text))
        End If

        J404802.Text = StrConv(J404802.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J404802.Text, Nothing) Then
            J404802.Text = 0
            If errf = False Then
                errf = True
                errc = J404802
            End If
        Else
            J404802.Text = String.Format("{0:###,###,###,##0}", CDec(J404802.Text))
        End If

        J404203.Text = StrConv(J404203.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J404203.Text, Nothing) Then
            J404203.Text = 0
            If errf = False Then
                errf = True
                errc = J404203
            End If
        Else
            J404203.Text = String.Format("{0:###,###,###,##0}", CDec(J404203.Text))
        End If

        J404703.Text = StrConv(J404703.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J404703.Text, Nothing) Then
            J404703.Text = 0
            If errf = False Then
                errf = True
                errc = J404703
            End If
        Else
            J404703.Text = String.Format("{0:###,###,###,##0}", CDec(J404703.Text))
        End If

        J404803.Text = StrConv(J404803.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J404803.Text, Nothing) Then
            J404803.Text = 0
            If errf = False Then
                errf = True
                errc = J404803
            End If
        Else
            J404803.Text = String.Format("{0:###,###,###,##0}", CDec(J404803.Text))
        End If

        J404204.Text = StrConv(J404204.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J404204.Text, Nothing) Then
            J404204.Text = 0
            If errf = False Then
                errf = True
                errc = J404204
            End If
        Else
            J404204.Text = String.Format("{0:###,###,###,##0}", CDec(J404204.Text))
        End If

        J404704.Text = StrConv(J404704.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J404704.Text, Nothing) Then
            J404704.Text = 0
            If errf = False Then
                errf = True
                errc = J404704
            End If
        Else
            J404704.Text = String.Format("{0:###,###,###,##0}", CDec(J404704.Text))
        End If

        J404804.Text = StrConv(J404804.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J404804.Text, Nothing) Then
            J404804.Text = 0
            If errf = False Then
                errf = True
                errc = J404804
            End If
        Else
            J404804.Text = String.Format("{0:###,###,###,##0}", CDec(J404804.Text))
        End If

        J404205.Text = StrConv(J404205.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J404205.Text, Nothing) Then
            J404205.Text = 0
            ' A failure this late takes the focus only if all of the three leading boxes and the
            ' J1, J2 and J3 groups passed. Otherwise the focus stays earlier and this box only
            ' shows "0".
            If errf = False Then
                errf = True
                errc = J404205
            End If
        Else
            J404205.Text = String.Format("{0:###,###,###,##0}", CDec(J404205.Text))
        End If

        J404705.Text = StrConv(J404705.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J404705.Text, Nothing) Then
            J404705.Text = 0
            If errf = False Then
                errf = True
                errc = J404705
            End If
        Else
            J404705.Text = String.Format("{0:###,###,###,##0}", CDec(J404705.Text))
        End If

        J404805.Text = StrConv(J404805.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J404805.Text, Nothing) Then
            J404805.Text = 0
            If errf = False Then
                errf = True
                errc = J404805
            End If
        Else
            J404805.Text = String.Format("{0:###,###,###,##0}", CDec(J404805.Text))
        End If

        J404206.Text = StrConv(J404206.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J404206.Text, Nothing) Then
            J404206.Text = 0
            If errf = False Then
                errf = True
                errc = J404206
            End If
        Else
            J404206.Text = String.Format("{0:###,###,###,##0}", CDec(J404206.Text))
        End If

        J404706.Text = StrConv(J404706.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J404706.Text, Nothing) Then
            J404706.Text = 0
            If errf = False Then
                errf = True
                errc = J404706
            End If
        Else
            J404706.Text = String.Format("{0:###,###,###,##0}", CDec(J404706.Text))
        End If

        J404806.Text = StrConv(J404806.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J404806.Text, Nothing) Then
            J404806.Text = 0
            If errf = False Then
                errf = True
                errc = J404806
            End If
        Else
            J404806.Text = String.Format("{0:###,###,###,##0}", CDec(J404806.Text))
        End If

        J404207.Text = StrConv(J404207.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J404207.Text, Nothing) Then
            J404207.Text = 0
            If errf = False Then
                errf = True
                errc = J404207
            End If
        Else
            J404207.Text = String.Format("{0:###,###,###,##0}", CDec(J404207.Text))
        End If

        J404707.Text = StrConv(J404707.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J404707.Text, Nothing) Then
            J404707.Text = 0
            If errf = False Then
                errf = True
                errc = J404707
            End If
        Else
            J404707.Text = String.Format("{0:###,###,###,##0}", CDec(J404707.Text))
        End If

        J404807.Text = StrConv(J404807.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J404807.Text, Nothing) Then
            J404807.Text = 0
            If errf = False Then
                errf = True
                errc = J404807
            End If
        Else
            J404807.Text = String.Format("{0:###,###,###,##0}", CDec(J404807.Text))
        End If

        J404208.Text = StrConv(J404208.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J404208.Text, Nothing) Then
            J404208.Text = 0
            If errf = False Then
                errf = True
                errc = J404208
            End If
        Else
            J404208.Text = String.Format("{0:###,###,###,##0}", CDec(J404208.Text))
        End If

        J404708.Text = StrConv(J404708.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J404708.Text, Nothing) Then
            J404708.Text = 0
            If errf = False Then
                errf = True
                errc = J404708
            End If
        Else
            J404708.Text = String.Format("{0:###,###,###,##0}", CDec(J404708.Text))
        End If

        J404808.Text = StrConv(J404808.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J404808.Text, Nothing) Then
            J404808.Text = 0
            If errf = False Then
                errf = True
                errc = J404808
            End If
        Else
            J404808.Text = String.Format("{0:###,###,###,##0}", CDec(J404808.Text))
        End If

        J404209.Text = StrConv(J404209.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J404209.Text, Nothing) Then
            J404209.Text = 0
            If errf = False Then
                errf = True
                errc = J404209
            End If
        Else
            J404209.Text = String.Format("{0:###,###,###,##0}", CDec(J404209.Text))
        End If

        J404709.Text = StrConv(J404709.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J404709.Text, Nothing) Then
            J404709.Text = 0
            If errf = False Then
                errf = True
                errc = J404709
            End If
        Else
            J404709.Text = String.Format("{0:###,###,###,##0}", CDec(J404709.Text))
        End If

        J404809.Text = StrConv(J404809.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J404809.Text, Nothing) Then
            J404809.Text = 0
            If errf = False Then
                errf = True
                errc = J404809
            End If
        Else
            J404809.Text = String.Format("{0:###,###,###,##0}", CDec(J404809.Text))
        End If

        ' J4212, J4217 and J4218 are the last group boxes checked, ahead of only the four boxes
        ' ending in 191.
        J4212.Text = StrConv(J4212.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J4212.Text, Nothing) Then
            J4212.Text = 0
            If errf = False Then
                errf = True
                errc = J4212
            End If
        Else
            J4212.Text = String.Format("{0:###,###,###,##0}", CDec(J4212.Text))
        End If

        J4217.Text = StrConv(J4217.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J4217.Text, Nothing) Then
            J4217.Text = 0
            If errf = False Then
                errf = True
                errc = J4217
            End If
        Else
            J4217.Text = String.Format("{0:###,###,###,##0}", CDec(J4217.Text))
        End If

        J4218.Text = StrConv(J4218.Text, VbStrConv.Narrow) '全角を半角変換
        If Not Decimal.TryParse(J4218.Text, Nothing) Then
            J4218.Text = 0
            If errf = False Then
                errf = True
                errc = J4218
            End If
        Else
            J4218.Text = String.Format("{0:###,###,###,##0}", CDec(J4218.Text))
        End If

        ' These four boxes are checked last, so they get the focus only when every box above them
        ' is valid.
        J1191.Text = StrConv(J1191.Text, VbStrConv.Narrow) '全角を半角変換
        ' J1191 is checked after every J4 box, not beside the other J1 boxes. If J1191 and J4218
        ' both fail, the focus goes to J4218.
        If Not Decimal.TryParse(J1191.Text, Nothing) Then
            J1191.Text = 0
            If errf = False Then
                errf = True
                errc = J1191
            End If
        Else
            J1191.Text = String.Format("{0:###,###,###,##0}", CDec(J1191.Text))
        End If

        J2191.Text = StrConv(J2191.Text, VbStrConv.Narrow) '全角を半角変換
        ' J2191, like J1191, is checked apart from its group, so its place in the focus order
        ' depends on this block's position, not on the J2 group's.
        If Not Decimal.TryParse(J2191.Text, Nothing) Then
            J2191.Text = 0
            If errf = False Then
                errf = True
                errc = J2191
            End If
        Else
            J2191.Text = String.Format("{0:###,###,###,##0}", CDec(J2191.Text))
        End If

        J3191.Text = StrConv(J3191.Text, VbStrConv.Narrow) '全角を半角変換
        ' Worked case: "３，０００" narrows to "3,000", passes with its separator, and is written back
        ' as "3,000".
        If Not Decimal.TryParse(J3191.Text, Nothing) Then
            J3191.Text = 0
            If errf = False Then
                errf = True
                errc = J3191
            End If
        Else
            J3191.Text = String.Format("{0:###,###,###,##0}", CDec(J3191.Text))
        End If

        J4191.Text = StrConv(J4191.Text, VbStrConv.Narrow) '全角を半角変換
        ' J4191 is the last box checked. It gets the focus only when it is the only failing box of
        ' all 163, and errf is final once this block is done.
        If Not Decimal.TryParse(J4191.Text, Nothing) Then
            J4191.Text = 0
            If errf = False Then
                errf = True
                errc = J4191
            End If
        Else
            ' After this line every valid box holds grouped whole-number text, and every invalid
            ' box holds "0", before the result is reported.
            J4191.Text = String.Format("{0:###,###,###,##0}", CDec(J4191.Text))
        End If


        'エラーの場合は、戻る
        If errf Then
            ' One message covers all failed fields however many there are. Only the first of them
            ' gets the focus, and the others can be found by their "0" values.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Focus on a server control takes effect when the page is rendered back to the
            ' browser, so the box is focused after the postback completes, not at this point.
            errc.Focus()
            ' The boxes keep their rewritten values on this path too, so the next submit sends the
            ' narrowed and zeroed text, not what was first typed.
            Return False
        End If

        ' On success every listed box holds grouped text such as "1,234" rather than a plain
        ' number. Code that reads Text afterwards must parse with thousands separators allowed.
        Return True

    End Function


End Class
