' Normalises and validates 162 amount text boxes of the page in one pass, and reports through a
' Boolean whether every one of them held a number. Gamen_Check visits five yearly totals, then
' seventeen rows of five boxes and eighteen rows of four, always in that order. Each box goes
' through the same steps on its own Text: full-width characters are narrowed to half-width, the
' result is tested with Decimal.TryParse, and the box is then overwritten either with 0 or with
' the value as a comma-grouped whole number. The only state carried from box to box is a local
' failure flag and the first failing box. After the pass, those two decide whether a message is
' raised, which box gets focus and what is returned.
Partial Public Class J07043F画
    Inherits System.Web.UI.Page

    '-------------------------------------------------------------------------------
    '　機能：画面チェック関数
    '　引数：なし
    '　戻値：True(OK)　False(NG)
    '-------------------------------------------------------------------------------
    Private Function Gamen_Check() As Boolean

        ' Every amount field on the screen is checked one at a time. No check is made across
        ' fields: totals are not compared with the monthly rows, and deductions are not compared
        ' with pay. The method rewrites the Text of every field even when it returns True. A
        ' caller that reads the text afterwards gets comma-grouped whole numbers, not what was
        ' typed.
        Dim errflg As Boolean   'エラーフラグ
        ' errflg only ever changes from False to True and never back. After the last block it says
        ' whether any field at all failed, even though errObj still points only at the first one.
        errflg = False
        ' Holds the first failing text box in check order. The order is the yearly totals, then
        ' rows one to thirty-five. Within a row it is the pay amount, statutory deduction,
        ' deduction total, amount after deduction, and then the taxable allowance where the row
        ' has one. Reordering the blocks below changes which field receives focus when several are
        ' invalid.
        Dim errObj As Web.UI.WebControls.TextBox    'エラーフォーカスオブジェクト
        ' Stays Nothing when every field is valid. The focus call at the end runs only inside the
        ' error branch, so it is never reached with Nothing.
        errObj = Nothing

        '-----------------------------------------------
        '全項目
        '----------------------------------------------
        '年計-支給額
        J001101.Text = StrConv(J001101.Text, VbStrConv.Narrow, 0)
        ' Decimal.TryParse accepts the comma-grouped text that this routine writes back. Running the
        ' check again on a later postback therefore leaves an already formatted "1,234,567" as it
        ' is instead of flagging it. The StrConv narrowing just above must stay ahead of this test
        ' and the parse below. With it, both see half-width digits, commas and minus signs, and
        ' the text stored back is half-width. Example: "１，０００" narrows to "1,000", passes, and is
        ' stored as "1,000".
        If Not Decimal.TryParse(J001101.Text, Nothing) Then
            ' Blank input fails Decimal.TryParse too. An empty field is treated as an error, reset and
            ' can take focus, the same as text with letters in it. What the user typed is
            ' overwritten, so the field then shows 0 rather than the rejected entry. The integer
            ' assigned here becomes the text "0", the same string the format below produces for a
            ' valid zero.
            J001101.Text = 0
            ' Only the first failure records errObj, because the "If errflg = False" guard stops
            ' later failures from moving the focus target. Every later field is still narrowed,
            ' checked and reset or formatted. One call therefore cleans the whole screen, and the
            ' user sees every bad field already set to 0, not just the one that gets focus.
            If errflg = False Then errflg = True : errObj = J001101
        Else
            ' The format rounds to a whole number and inserts the current culture's group
            ' separators. The final "0" placeholder makes a zero value print as "0" rather than an
            ' empty string. Examples: full-width "１２３４５６７" is stored as "1,234,567", "1234.6"
            ' becomes "1,235", and "-500" keeps its sign as "-500". Decimal.Parse reads the commas
            ' back with the same culture, so formatting an already formatted value gives the same
            ' text again.
            J001101.Text = String.Format("{0:###,###,###,##0}", CDec(J001101.Text))
        End If
        '年計-法定控除額
        J001201.Text = StrConv(J001201.Text, VbStrConv.Narrow, 0)
        ' Each yearly field is validated alone. A statutory deduction larger than the pay amount,
        ' or a negative value, still passes as long as the text is numeric.
        If Not Decimal.TryParse(J001201.Text, Nothing) Then
            ' Once this assignment runs, the rejected text is gone and the method keeps no copy of
            ' it. After the call, a "0" in this box cannot be told apart from a 0 the user typed,
            ' a blank entry or letters. Text too large for Decimal also ends up here. Decimal
            ' holds at most 79,228,162,514,264,337,593,543,950,335, so a thirty-digit entry fails
            ' TryParse and is reset like any other.
            J001201.Text = 0
            ' Both statements after the colon belong to the Then part of this single-line If. The
            ' flag and the focus target are therefore set together, and only while the flag is
            ' still False. If this were rewritten as a block If with the errObj assignment placed
            ' after End If, every failure would overwrite errObj, and focus would move to the last
            ' invalid box instead of the first.
            If errflg = False Then errflg = True : errObj = J001201
        Else
            ' TryParse above receives Nothing as its output argument, so the value it parsed is
            ' discarded and CDec converts the narrowed text a second time here. This branch is
            ' entered only after TryParse has accepted that same text. The right-hand side is
            ' evaluated before the assignment, so CDec reads the narrowed entry and the Text
            ' property then receives the formatted string.
            J001201.Text = String.Format("{0:###,###,###,##0}", CDec(J001201.Text))
        End If
        '年計-控除計
        J001401.Text = StrConv(J001401.Text, VbStrConv.Narrow, 0)
        ' With no style argument, Decimal.TryParse uses NumberStyles.Number. That style allows
        ' white space before and after the number, one sign either in front or at the end, a
        ' decimal point and group separators. A trailing sign therefore passes: "500-" is read as
        ' minus 500 and the format stores it as "-500". A leading plus is accepted too, so "+500"
        ' is stored as "500" without its sign.
        If Not Decimal.TryParse(J001401.Text, Nothing) Then
            ' Entries outside that style are reset even when a reader would see a number in them.
            ' "1E3" uses an exponent, "(500)" writes a negative in parentheses, "10%" carries a
            ' percent sign and "1.2.3" has two decimal points. Each of these fails here, and the
            ' box is left reading "0".
            J001401.Text = 0
            If errflg = False Then errflg = True : errObj = J001401
        Else
            ' Parsing checks only that group separators fall in the integer part, not where they
            ' fall, so a misplaced comma is accepted and regrouped rather than rejected. Example:
            ' "12,34" is read as 1234 and written back as "1,234", and "1,0,0,0" becomes "1,000".
            ' If "12,34" was meant as 12.34, the box still ends up with 1,234 and no error is
            ' raised.
            J001401.Text = String.Format("{0:###,###,###,##0}", CDec(J001401.Text))
        End If
        '年計-控除後の額
        J001501.Text = StrConv(J001501.Text, VbStrConv.Narrow, 0)
        ' The amount after deduction is not computed from pay minus deductions. Whatever the user
        ' entered is only narrowed, checked and regrouped, so a mismatch with the other yearly
        ' fields is kept as typed.
        If Not Decimal.TryParse(J001501.Text, Nothing) Then
            ' An amount typed with a unit or a currency sign still fails after narrowing, because
            ' neither is part of the number style. Example: "1000円" and "￥1,000" both fail. The
            ' whole entry is replaced by "0" rather than trimmed down to the number, so the amount
            ' has to be typed again.
            J001501.Text = 0
            If errflg = False Then errflg = True : errObj = J001501
        Else
            ' The pattern has twelve digit placeholders but does not cap the length. A comma
            ' between placeholders only switches on grouping, and any extra integer digits are
            ' still printed and grouped the same way. Example: 1234567890123 is stored as
            ' "1,234,567,890,123" and is not cut to twelve digits.
            J001501.Text = String.Format("{0:###,###,###,##0}", CDec(J001501.Text))
        End If
        '年計-課税対象手当
        J001601.Text = StrConv(J001601.Text, VbStrConv.Narrow, 0)
        ' This is the last yearly field. If every yearly field is valid, focus can only go to the
        ' first failing monthly field, starting with row one's pay amount.
        If Not Decimal.TryParse(J001601.Text, Nothing) Then
            ' Text with no digit in it fails even when each of its characters is one the style
            ' allows. A lone "-", a lone ".", a run of commas or only spaces each fail here and
            ' are reset to "0". If no earlier box failed, this box also becomes the focus target.
            J001601.Text = 0
            If errflg = False Then errflg = True : errObj = J001601
        Else
            ' Rounding works on the whole decimal value and sends midpoints away from zero.
            ' Examples: "0.49" becomes "0", "0.5" becomes "1", "2.5" becomes "3" and "-2.5"
            ' becomes "-3". Only the rounded text is kept, so code that reads this box later
            ' cannot get the fraction back.
            J001601.Text = String.Format("{0:###,###,###,##0}", CDec(J001601.Text))
        End If

        '-----------------------------------------------
        '一行目
        '----------------------------------------------
        '1月-支給額
        J001102.Text = StrConv(J001102.Text, VbStrConv.Narrow, 0)
        ' The last two digits of each control name are the row number plus one, with 01 used for
        ' the yearly totals. Row one ends in 02, and row thirty-five ends in 36, for example
        ' J001136. Rows one to seventeen each check five fields, ending with the J0016 taxable
        ' allowance.
        If Not Decimal.TryParse(J001102.Text, Nothing) Then
            ' These boxes are Web Forms TextBox controls, which render their current Text into the
            ' page sent back after the postback. The reset here and the format below are therefore
            ' what the user sees in the box afterwards, in place of what was typed.
            J001102.Text = 0
            If errflg = False Then errflg = True : errObj = J001102
        Else
            J001102.Text = String.Format("{0:###,###,###,##0}", CDec(J001102.Text))
        End If
        '1月-法定控除額
        J001202.Text = StrConv(J001202.Text, VbStrConv.Narrow, 0)
        ' Leading zeros are accepted and vanish in the format. Examples: "000750" is stored as
        ' "750", "0,001" is read as 1 and stored as "1", and "0.0" is stored as "0".
        If Not Decimal.TryParse(J001202.Text, Nothing) Then
            J001202.Text = 0
            If errflg = False Then errflg = True : errObj = J001202
        Else
            ' A box that an earlier call reset to "0" holds valid text from then on. If the page
            ' is submitted again without touching it, the box passes here and keeps "0". An entry
            ' that was once rejected therefore no longer fails or takes focus on later calls
            ' unless new unreadable text is typed into it.
            J001202.Text = String.Format("{0:###,###,###,##0}", CDec(J001202.Text))
        End If
        '1月-控除計
        J001402.Text = StrConv(J001402.Text, VbStrConv.Narrow, 0)
        ' TryParse here and the String.Format below both follow the thread's current culture, so
        ' that culture decides which characters count as the decimal point and the group
        ' separator. The narrowed forms of full-width "，" and "．" match only where the culture
        ' uses "," and ".". Under such a culture, "１，２３４．５" narrows to "1,234.5" and is stored as
        ' "1,235".
        If Not Decimal.TryParse(J001402.Text, Nothing) Then
            J001402.Text = 0
            If errflg = False Then errflg = True : errObj = J001402
        Else
            J001402.Text = String.Format("{0:###,###,###,##0}", CDec(J001402.Text))
        End If
        '1月-控除後の額
        J001502.Text = StrConv(J001502.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001502.Text, Nothing) Then
            J001502.Text = 0
            If errflg = False Then errflg = True : errObj = J001502
        Else
            ' Every block names its box seven times: twice when narrowing, once in the parse, once
            ' in the reset, once in errObj and twice in the format. All seven must name the same
            ' box. If the format read another box's Text, that value would be copied into this
            ' one. If errObj named another box, focus would land on a field that may be valid.
            J001502.Text = String.Format("{0:###,###,###,##0}", CDec(J001502.Text))
        End If
        '1月-課税対象手当
        J001602.Text = StrConv(J001602.Text, VbStrConv.Narrow, 0)
        ' The white space allowed around the number includes tabs and line breaks. Text pasted
        ' with a trailing line break, for example "4500" followed by a newline, therefore passes
        ' here and is stored as "4500" without it.
        If Not Decimal.TryParse(J001602.Text, Nothing) Then
            J001602.Text = 0
            If errflg = False Then errflg = True : errObj = J001602
        Else
            J001602.Text = String.Format("{0:###,###,###,##0}", CDec(J001602.Text))
        End If

        '-----------------------------------------------
        '二行目
        '----------------------------------------------
        '2月-支給額
        J001103.Text = StrConv(J001103.Text, VbStrConv.Narrow, 0)
        ' Row two follows the same five-field pattern with suffix 03. A failure here takes focus
        ' only if no yearly field and no row-one field failed first.
        If Not Decimal.TryParse(J001103.Text, Nothing) Then
            J001103.Text = 0
            ' errObj keeps a reference to the control itself, not to its text. The reset to "0"
            ' just above does not change where focus goes, and the Focus call at the end still
            ' targets this box.
            If errflg = False Then errflg = True : errObj = J001103
        Else
            J001103.Text = String.Format("{0:###,###,###,##0}", CDec(J001103.Text))
        End If
        '2月-法定控除額
        J001203.Text = StrConv(J001203.Text, VbStrConv.Narrow, 0)
        ' Group separators are accepted only before the decimal point. Under a culture that uses
        ' "." for the decimal point, an entry written the other way round, such as "1.000,50",
        ' fails here and becomes "0" instead of being read as one thousand.
        If Not Decimal.TryParse(J001203.Text, Nothing) Then
            J001203.Text = 0
            If errflg = False Then errflg = True : errObj = J001203
        Else
            J001203.Text = String.Format("{0:###,###,###,##0}", CDec(J001203.Text))
        End If
        '2月-控除計
        J001403.Text = StrConv(J001403.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001403.Text, Nothing) Then
            J001403.Text = 0
            If errflg = False Then errflg = True : errObj = J001403
        Else
            J001403.Text = String.Format("{0:###,###,###,##0}", CDec(J001403.Text))
        End If
        '2月-控除後の額
        J001503.Text = StrConv(J001503.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001503.Text, Nothing) Then
            J001503.Text = 0
            If errflg = False Then errflg = True : errObj = J001503
        Else
            J001503.Text = String.Format("{0:###,###,###,##0}", CDec(J001503.Text))
        End If
        '2月-課税対象手当
        J001603.Text = StrConv(J001603.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001603.Text, Nothing) Then
            J001603.Text = 0
            If errflg = False Then errflg = True : errObj = J001603
        Else
            J001603.Text = String.Format("{0:###,###,###,##0}", CDec(J001603.Text))
        End If

        '-----------------------------------------------
        '三行目
        '----------------------------------------------
        '3月-支給額
        J001104.Text = StrConv(J001104.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001104.Text, Nothing) Then
            J001104.Text = 0
            If errflg = False Then errflg = True : errObj = J001104
        Else
            ' The parse keeps the fraction exactly, within Decimal's 28 to 29 significant digits,
            ' and rounding happens only once, in this format. Example: "1234567.999" is read as
            ' 1234567.999 and printed as "1,234,568". Nothing is truncated before this point, so
            ' "1234567.4999" is printed as "1,234,567".
            J001104.Text = String.Format("{0:###,###,###,##0}", CDec(J001104.Text))
        End If
        '3月-法定控除額
        J001204.Text = StrConv(J001204.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001204.Text, Nothing) Then
            J001204.Text = 0
            If errflg = False Then errflg = True : errObj = J001204
        Else
            J001204.Text = String.Format("{0:###,###,###,##0}", CDec(J001204.Text))
        End If
        '3月-控除計
        J001404.Text = StrConv(J001404.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001404.Text, Nothing) Then
            ' Narrowing changes only the width of characters, so kanji numerals are left as they
            ' are and fail the parse. Example: "五千", or "１万" narrowed to "1万", is replaced by "0"
            ' and is not read as an amount.
            J001404.Text = 0
            If errflg = False Then errflg = True : errObj = J001404
        Else
            J001404.Text = String.Format("{0:###,###,###,##0}", CDec(J001404.Text))
        End If
        '3月-控除後の額
        J001504.Text = StrConv(J001504.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001504.Text, Nothing) Then
            J001504.Text = 0
            If errflg = False Then errflg = True : errObj = J001504
        Else
            J001504.Text = String.Format("{0:###,###,###,##0}", CDec(J001504.Text))
        End If
        '3月-課税対象手当
        J001604.Text = StrConv(J001604.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001604.Text, Nothing) Then
            J001604.Text = 0
            If errflg = False Then errflg = True : errObj = J001604
        Else
            J001604.Text = String.Format("{0:###,###,###,##0}", CDec(J001604.Text))
        End If

        '-----------------------------------------------
        '四行目
        '----------------------------------------------
        '4月-支給額
        J001105.Text = StrConv(J001105.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001105.Text, Nothing) Then
            J001105.Text = 0
            If errflg = False Then errflg = True : errObj = J001105
        Else
            ' The TryParse test has to stay in front of this conversion. CDec raises
            ' InvalidCastException for text it cannot read, such as "" or "abc". Moving this
            ' format out of the Else branch would turn an empty box into an exception during the
            ' postback instead of a reset to "0".
            J001105.Text = String.Format("{0:###,###,###,##0}", CDec(J001105.Text))
        End If
        '4月-法定控除額
        J001205.Text = StrConv(J001205.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001205.Text, Nothing) Then
            J001205.Text = 0
            ' Example trace: all earlier boxes are valid, this box holds "abc" and J001110 further
            ' down holds "x". This guard is reached first while errflg is still False, so errObj
            ' becomes J001205. When J001110 fails later, its guard finds errflg True and skips.
            ' Both boxes end up reading "0", and focus lands here.
            If errflg = False Then errflg = True : errObj = J001205
        Else
            J001205.Text = String.Format("{0:###,###,###,##0}", CDec(J001205.Text))
        End If
        '4月-控除計
        J001405.Text = StrConv(J001405.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001405.Text, Nothing) Then
            J001405.Text = 0
            If errflg = False Then errflg = True : errObj = J001405
        Else
            J001405.Text = String.Format("{0:###,###,###,##0}", CDec(J001405.Text))
        End If
        '4月-控除後の額
        J001505.Text = StrConv(J001505.Text, VbStrConv.Narrow, 0)
        ' A decimal point with digits on only one side still parses. ".5" is read as 0.5 and
        ' stored as "1" under the away-from-zero rounding, and "1." is stored as "1".
        If Not Decimal.TryParse(J001505.Text, Nothing) Then
            J001505.Text = 0
            If errflg = False Then errflg = True : errObj = J001505
        Else
            J001505.Text = String.Format("{0:###,###,###,##0}", CDec(J001505.Text))
        End If
        '4月-課税対象手当
        J001605.Text = StrConv(J001605.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001605.Text, Nothing) Then
            J001605.Text = 0
            If errflg = False Then errflg = True : errObj = J001605
        Else
            J001605.Text = String.Format("{0:###,###,###,##0}", CDec(J001605.Text))
        End If

        '-----------------------------------------------
        '五行目
        '----------------------------------------------
        '5月-支給額
        J001106.Text = StrConv(J001106.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001106.Text, Nothing) Then
            J001106.Text = 0
            If errflg = False Then errflg = True : errObj = J001106
        Else
            J001106.Text = String.Format("{0:###,###,###,##0}", CDec(J001106.Text))
        End If
        '5月-法定控除額
        J001206.Text = StrConv(J001206.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001206.Text, Nothing) Then
            J001206.Text = 0
            If errflg = False Then errflg = True : errObj = J001206
        Else
            ' Grouping begins at four digits and is placed after any sign. Examples: "999" stays
            ' "999", "1000" becomes "1,000" and "-1234567" becomes "-1,234,567".
            J001206.Text = String.Format("{0:###,###,###,##0}", CDec(J001206.Text))
        End If
        '5月-控除計
        J001406.Text = StrConv(J001406.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001406.Text, Nothing) Then
            J001406.Text = 0
            If errflg = False Then errflg = True : errObj = J001406
        Else
            J001406.Text = String.Format("{0:###,###,###,##0}", CDec(J001406.Text))
        End If
        '5月-控除後の額
        J001506.Text = StrConv(J001506.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001506.Text, Nothing) Then
            J001506.Text = 0
            If errflg = False Then errflg = True : errObj = J001506
        Else
            J001506.Text = String.Format("{0:###,###,###,##0}", CDec(J001506.Text))
        End If
        '5月-課税対象手当
        J001606.Text = StrConv(J001606.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001606.Text, Nothing) Then
            J001606.Text = 0
            If errflg = False Then errflg = True : errObj = J001606
        Else
            J001606.Text = String.Format("{0:###,###,###,##0}", CDec(J001606.Text))
        End If

        '-----------------------------------------------
        '六行目
        '----------------------------------------------
        '6月-支給額
        J001107.Text = StrConv(J001107.Text, VbStrConv.Narrow, 0)
        ' Only one sign is allowed. "-500-" and "--500" both fail and are reset to "0", while
        ' "-500" and "500-" both pass as minus 500.
        If Not Decimal.TryParse(J001107.Text, Nothing) Then
            J001107.Text = 0
            If errflg = False Then errflg = True : errObj = J001107
        Else
            J001107.Text = String.Format("{0:###,###,###,##0}", CDec(J001107.Text))
        End If
        '6月-法定控除額
        J001207.Text = StrConv(J001207.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001207.Text, Nothing) Then
            J001207.Text = 0
            If errflg = False Then errflg = True : errObj = J001207
        Else
            J001207.Text = String.Format("{0:###,###,###,##0}", CDec(J001207.Text))
        End If
        '6月-控除計
        J001407.Text = StrConv(J001407.Text, VbStrConv.Narrow, 0)
        ' Narrowing also turns full-width letters into half-width ones, so a letter typed in place
        ' of a digit still fails. Example: "１２Ｏ" with the letter O narrows to "12O", fails the
        ' parse and is replaced by "0".
        If Not Decimal.TryParse(J001407.Text, Nothing) Then
            J001407.Text = 0
            If errflg = False Then errflg = True : errObj = J001407
        Else
            J001407.Text = String.Format("{0:###,###,###,##0}", CDec(J001407.Text))
        End If
        '6月-控除後の額
        J001507.Text = StrConv(J001507.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001507.Text, Nothing) Then
            J001507.Text = 0
            If errflg = False Then errflg = True : errObj = J001507
        Else
            J001507.Text = String.Format("{0:###,###,###,##0}", CDec(J001507.Text))
        End If
        '6月-課税対象手当
        J001607.Text = StrConv(J001607.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001607.Text, Nothing) Then
            J001607.Text = 0
            If errflg = False Then errflg = True : errObj = J001607
        Else
            J001607.Text = String.Format("{0:###,###,###,##0}", CDec(J001607.Text))
        End If

        '-----------------------------------------------
        '七行目
        '----------------------------------------------
        '7月-支給額
        J001108.Text = StrConv(J001108.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001108.Text, Nothing) Then
            J001108.Text = 0
            If errflg = False Then errflg = True : errObj = J001108
        Else
            J001108.Text = String.Format("{0:###,###,###,##0}", CDec(J001108.Text))
        End If
        '7月-法定控除額
        J001208.Text = StrConv(J001208.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001208.Text, Nothing) Then
            J001208.Text = 0
            If errflg = False Then errflg = True : errObj = J001208
        Else
            J001208.Text = String.Format("{0:###,###,###,##0}", CDec(J001208.Text))
        End If
        '7月-控除計
        J001408.Text = StrConv(J001408.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001408.Text, Nothing) Then
            J001408.Text = 0
            If errflg = False Then errflg = True : errObj = J001408
        Else
            J001408.Text = String.Format("{0:###,###,###,##0}", CDec(J001408.Text))
        End If
        '7月-控除後の額
        J001508.Text = StrConv(J001508.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001508.Text, Nothing) Then
            J001508.Text = 0
            If errflg = False Then errflg = True : errObj = J001508
        Else
            J001508.Text = String.Format("{0:###,###,###,##0}", CDec(J001508.Text))
        End If
        '7月-課税対象手当
        J001608.Text = StrConv(J001608.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001608.Text, Nothing) Then
            J001608.Text = 0
            If errflg = False Then errflg = True : errObj = J001608
        Else
            J001608.Text = String.Format("{0:###,###,###,##0}", CDec(J001608.Text))
        End If

        '-----------------------------------------------
        '八行目
        '----------------------------------------------
        '8月-支給額
        J001109.Text = StrConv(J001109.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001109.Text, Nothing) Then
            J001109.Text = 0
            If errflg = False Then errflg = True : errObj = J001109
        Else
            J001109.Text = String.Format("{0:###,###,###,##0}", CDec(J001109.Text))
        End If
        '8月-法定控除額
        J001209.Text = StrConv(J001209.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001209.Text, Nothing) Then
            J001209.Text = 0
            If errflg = False Then errflg = True : errObj = J001209
        Else
            J001209.Text = String.Format("{0:###,###,###,##0}", CDec(J001209.Text))
        End If
        '8月-控除計
        J001409.Text = StrConv(J001409.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001409.Text, Nothing) Then
            J001409.Text = 0
            If errflg = False Then errflg = True : errObj = J001409
        Else
            J001409.Text = String.Format("{0:###,###,###,##0}", CDec(J001409.Text))
        End If
        '8月-控除後の額
        J001509.Text = StrConv(J001509.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001509.Text, Nothing) Then
            J001509.Text = 0
            If errflg = False Then errflg = True : errObj = J001509
        Else
            J001509.Text = String.Format("{0:###,###,###,##0}", CDec(J001509.Text))
        End If
        '8月-課税対象手当
        J001609.Text = StrConv(J001609.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001609.Text, Nothing) Then
            J001609.Text = 0
            If errflg = False Then errflg = True : errObj = J001609
        Else
            J001609.Text = String.Format("{0:###,###,###,##0}", CDec(J001609.Text))
        End If

        '-----------------------------------------------
        '九行目
        '----------------------------------------------
        '9月-支給額
        J001110.Text = StrConv(J001110.Text, VbStrConv.Narrow, 0)
        ' Hexadecimal forms such as "&H10" are outside NumberStyles.Number, so they fail here and
        ' the box is reset to "0". The CDec in the format branch never sees them.
        If Not Decimal.TryParse(J001110.Text, Nothing) Then
            J001110.Text = 0
            If errflg = False Then errflg = True : errObj = J001110
        Else
            J001110.Text = String.Format("{0:###,###,###,##0}", CDec(J001110.Text))
        End If
        '9月-法定控除額
        J001210.Text = StrConv(J001210.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001210.Text, Nothing) Then
            J001210.Text = 0
            If errflg = False Then errflg = True : errObj = J001210
        Else
            J001210.Text = String.Format("{0:###,###,###,##0}", CDec(J001210.Text))
        End If
        '9月-控除計
        J001410.Text = StrConv(J001410.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001410.Text, Nothing) Then
            J001410.Text = 0
            If errflg = False Then errflg = True : errObj = J001410
        Else
            J001410.Text = String.Format("{0:###,###,###,##0}", CDec(J001410.Text))
        End If
        '9月-控除後の額
        J001510.Text = StrConv(J001510.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001510.Text, Nothing) Then
            J001510.Text = 0
            If errflg = False Then errflg = True : errObj = J001510
        Else
            J001510.Text = String.Format("{0:###,###,###,##0}", CDec(J001510.Text))
        End If
        '9月-課税対象手当
        J001610.Text = StrConv(J001610.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001610.Text, Nothing) Then
            J001610.Text = 0
            If errflg = False Then errflg = True : errObj = J001610
        Else
            J001610.Text = String.Format("{0:###,###,###,##0}", CDec(J001610.Text))
        End If

        '-----------------------------------------------
        '十行目
        '----------------------------------------------
        '10月-支給額
        J001111.Text = StrConv(J001111.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001111.Text, Nothing) Then
            J001111.Text = 0
            If errflg = False Then errflg = True : errObj = J001111
        Else
            J001111.Text = String.Format("{0:###,###,###,##0}", CDec(J001111.Text))
        End If
        '10月-法定控除額
        J001211.Text = StrConv(J001211.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001211.Text, Nothing) Then
            J001211.Text = 0
            If errflg = False Then errflg = True : errObj = J001211
        Else
            J001211.Text = String.Format("{0:###,###,###,##0}", CDec(J001211.Text))
        End If
        '10月-控除計
        J001411.Text = StrConv(J001411.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001411.Text, Nothing) Then
            J001411.Text = 0
            If errflg = False Then errflg = True : errObj = J001411
        Else
            J001411.Text = String.Format("{0:###,###,###,##0}", CDec(J001411.Text))
        End If
        '10月-控除後の額
        J001511.Text = StrConv(J001511.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001511.Text, Nothing) Then
            J001511.Text = 0
            If errflg = False Then errflg = True : errObj = J001511
        Else
            J001511.Text = String.Format("{0:###,###,###,##0}", CDec(J001511.Text))
        End If
        '10月-課税対象手当
        J001611.Text = StrConv(J001611.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001611.Text, Nothing) Then
            J001611.Text = 0
            If errflg = False Then errflg = True : errObj = J001611
        Else
            J001611.Text = String.Format("{0:###,###,###,##0}", CDec(J001611.Text))
        End If

        '-----------------------------------------------
        '十一行目
        '----------------------------------------------
        '11月-支給額
        J001112.Text = StrConv(J001112.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001112.Text, Nothing) Then
            J001112.Text = 0
            If errflg = False Then errflg = True : errObj = J001112
        Else
            J001112.Text = String.Format("{0:###,###,###,##0}", CDec(J001112.Text))
        End If
        '11月-法定控除額
        J001212.Text = StrConv(J001212.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001212.Text, Nothing) Then
            J001212.Text = 0
            If errflg = False Then errflg = True : errObj = J001212
        Else
            J001212.Text = String.Format("{0:###,###,###,##0}", CDec(J001212.Text))
        End If
        '11月-控除計
        J001412.Text = StrConv(J001412.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001412.Text, Nothing) Then
            J001412.Text = 0
            If errflg = False Then errflg = True : errObj = J001412
        Else
            J001412.Text = String.Format("{0:###,###,###,##0}", CDec(J001412.Text))
        End If
        '11月-控除後の額
        J001512.Text = StrConv(J001512.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001512.Text, Nothing) Then
            J001512.Text = 0
            If errflg = False Then errflg = True : errObj = J001512
        Else
            J001512.Text = String.Format("{0:###,###,###,##0}", CDec(J001512.Text))
        End If
        '11月-課税対象手当
        J001612.Text = StrConv(J001612.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001612.Text, Nothing) Then
            J001612.Text = 0
            If errflg = False Then errflg = True : errObj = J001612
        Else
            J001612.Text = String.Format("{0:###,###,###,##0}", CDec(J001612.Text))
        End If

        '-----------------------------------------------
        '十二行目
        '----------------------------------------------
        '12月-支給額
        J001113.Text = StrConv(J001113.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001113.Text, Nothing) Then
            J001113.Text = 0
            If errflg = False Then errflg = True : errObj = J001113
        Else
            J001113.Text = String.Format("{0:###,###,###,##0}", CDec(J001113.Text))
        End If
        '12月-法定控除額
        J001213.Text = StrConv(J001213.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001213.Text, Nothing) Then
            J001213.Text = 0
            If errflg = False Then errflg = True : errObj = J001213
        Else
            J001213.Text = String.Format("{0:###,###,###,##0}", CDec(J001213.Text))
        End If
        '12月-控除計
        J001413.Text = StrConv(J001413.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001413.Text, Nothing) Then
            J001413.Text = 0
            If errflg = False Then errflg = True : errObj = J001413
        Else
            J001413.Text = String.Format("{0:###,###,###,##0}", CDec(J001413.Text))
        End If
        '12月-控除後の額
        J001513.Text = StrConv(J001513.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001513.Text, Nothing) Then
            J001513.Text = 0
            If errflg = False Then errflg = True : errObj = J001513
        Else
            J001513.Text = String.Format("{0:###,###,###,##0}", CDec(J001513.Text))
        End If
        '12月-課税対象手当
        J001613.Text = StrConv(J001613.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001613.Text, Nothing) Then
            J001613.Text = 0
            If errflg = False Then errflg = True : errObj = J001613
        Else
            J001613.Text = String.Format("{0:###,###,###,##0}", CDec(J001613.Text))
        End If

        '-----------------------------------------------
        '十三行目
        '----------------------------------------------
        '01月-支給額
        J001114.Text = StrConv(J001114.Text, VbStrConv.Narrow, 0)
        ' The month labels restart at January here, so a month label alone does not identify a
        ' field. The row number and the control suffix, here 14, are what tell the rows apart.
        If Not Decimal.TryParse(J001114.Text, Nothing) Then
            J001114.Text = 0
            If errflg = False Then errflg = True : errObj = J001114
        Else
            J001114.Text = String.Format("{0:###,###,###,##0}", CDec(J001114.Text))
        End If
        '01月-法定控除額
        J001214.Text = StrConv(J001214.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001214.Text, Nothing) Then
            J001214.Text = 0
            If errflg = False Then errflg = True : errObj = J001214
        Else
            J001214.Text = String.Format("{0:###,###,###,##0}", CDec(J001214.Text))
        End If
        '01月-控除計
        J001414.Text = StrConv(J001414.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001414.Text, Nothing) Then
            J001414.Text = 0
            If errflg = False Then errflg = True : errObj = J001414
        Else
            J001414.Text = String.Format("{0:###,###,###,##0}", CDec(J001414.Text))
        End If
        '01月-控除後の額
        J001514.Text = StrConv(J001514.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001514.Text, Nothing) Then
            J001514.Text = 0
            If errflg = False Then errflg = True : errObj = J001514
        Else
            J001514.Text = String.Format("{0:###,###,###,##0}", CDec(J001514.Text))
        End If
        '01月-課税対象手当
        J001614.Text = StrConv(J001614.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001614.Text, Nothing) Then
            J001614.Text = 0
            If errflg = False Then errflg = True : errObj = J001614
        Else
            J001614.Text = String.Format("{0:###,###,###,##0}", CDec(J001614.Text))
        End If

        '-----------------------------------------------
        '十四行目
        '----------------------------------------------
        '02月-支給額
        J001115.Text = StrConv(J001115.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001115.Text, Nothing) Then
            J001115.Text = 0
            If errflg = False Then errflg = True : errObj = J001115
        Else
            J001115.Text = String.Format("{0:###,###,###,##0}", CDec(J001115.Text))
        End If
        '02月-法定控除額
        J001215.Text = StrConv(J001215.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001215.Text, Nothing) Then
            J001215.Text = 0
            If errflg = False Then errflg = True : errObj = J001215
        Else
            J001215.Text = String.Format("{0:###,###,###,##0}", CDec(J001215.Text))
        End If
        '02月-控除計
        J001415.Text = StrConv(J001415.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001415.Text, Nothing) Then
            J001415.Text = 0
            If errflg = False Then errflg = True : errObj = J001415
        Else
            J001415.Text = String.Format("{0:###,###,###,##0}", CDec(J001415.Text))
        End If
        '02月-控除後の額
        J001515.Text = StrConv(J001515.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001515.Text, Nothing) Then
            J001515.Text = 0
            If errflg = False Then errflg = True : errObj = J001515
        Else
            J001515.Text = String.Format("{0:###,###,###,##0}", CDec(J001515.Text))
        End If
        '02月-課税対象手当
        J001615.Text = StrConv(J001615.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001615.Text, Nothing) Then
            J001615.Text = 0
            If errflg = False Then errflg = True : errObj = J001615
        Else
            J001615.Text = String.Format("{0:###,###,###,##0}", CDec(J001615.Text))
        End If

        '-----------------------------------------------
        '十五行目
        '----------------------------------------------
        '03月-支給額
        J001116.Text = StrConv(J001116.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001116.Text, Nothing) Then
            J001116.Text = 0
            If errflg = False Then errflg = True : errObj = J001116
        Else
            J001116.Text = String.Format("{0:###,###,###,##0}", CDec(J001116.Text))
        End If
        '03月-法定控除額
        J001216.Text = StrConv(J001216.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001216.Text, Nothing) Then
            J001216.Text = 0
            If errflg = False Then errflg = True : errObj = J001216
        Else
            J001216.Text = String.Format("{0:###,###,###,##0}", CDec(J001216.Text))
        End If
        '03月-控除計
        J001416.Text = StrConv(J001416.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001416.Text, Nothing) Then
            J001416.Text = 0
            If errflg = False Then errflg = True : errObj = J001416
        Else
            J001416.Text = String.Format("{0:###,###,###,##0}", CDec(J001416.Text))
        End If
        '03月-控除後の額
        J001516.Text = StrConv(J001516.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001516.Text, Nothing) Then
            J001516.Text = 0
            If errflg = False Then errflg = True : errObj = J001516
        Else
            J001516.Text = String.Format("{0:###,###,###,##0}", CDec(J001516.Text))
        End If
        '03月-課税対象手当
        J001616.Text = StrConv(J001616.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001616.Text, Nothing) Then
            J001616.Text = 0
            If errflg = False Then errflg = True : errObj = J001616
        Else
            J001616.Text = String.Format("{0:###,###,###,##0}", CDec(J001616.Text))
        End If

        '-----------------------------------------------
        '十六行目
        '----------------------------------------------
        '04月-支給額
        J001117.Text = StrConv(J001117.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001117.Text, Nothing) Then
            J001117.Text = 0
            If errflg = False Then errflg = True : errObj = J001117
        Else
            J001117.Text = String.Format("{0:###,###,###,##0}", CDec(J001117.Text))
        End If
        '04月-法定控除額
        J001217.Text = StrConv(J001217.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001217.Text, Nothing) Then
            J001217.Text = 0
            If errflg = False Then errflg = True : errObj = J001217
        Else
            J001217.Text = String.Format("{0:###,###,###,##0}", CDec(J001217.Text))
        End If
        '04月-控除計
        J001417.Text = StrConv(J001417.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001417.Text, Nothing) Then
            J001417.Text = 0
            If errflg = False Then errflg = True : errObj = J001417
        Else
            J001417.Text = String.Format("{0:###,###,###,##0}", CDec(J001417.Text))
        End If
        '04月-控除後の額
        J001517.Text = StrConv(J001517.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001517.Text, Nothing) Then
            J001517.Text = 0
            If errflg = False Then errflg = True : errObj = J001517
        Else
            J001517.Text = String.Format("{0:###,###,###,##0}", CDec(J001517.Text))
        End If
        '04月-課税対象手当
        J001617.Text = StrConv(J001617.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001617.Text, Nothing) Then
            J001617.Text = 0
            If errflg = False Then errflg = True : errObj = J001617
        Else
            J001617.Text = String.Format("{0:###,###,###,##0}", CDec(J001617.Text))
        End If

        '-----------------------------------------------
        '十七行目
        '----------------------------------------------
        '05月-支給額
        J001118.Text = StrConv(J001118.Text, VbStrConv.Narrow, 0)
        ' Row seventeen, suffix 18, is the last row that includes a taxable allowance field,
        ' J001618.
        If Not Decimal.TryParse(J001118.Text, Nothing) Then
            J001118.Text = 0
            If errflg = False Then errflg = True : errObj = J001118
        Else
            J001118.Text = String.Format("{0:###,###,###,##0}", CDec(J001118.Text))
        End If
        '05月-法定控除額
        J001218.Text = StrConv(J001218.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001218.Text, Nothing) Then
            J001218.Text = 0
            If errflg = False Then errflg = True : errObj = J001218
        Else
            J001218.Text = String.Format("{0:###,###,###,##0}", CDec(J001218.Text))
        End If
        '05月-控除計
        J001418.Text = StrConv(J001418.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001418.Text, Nothing) Then
            J001418.Text = 0
            If errflg = False Then errflg = True : errObj = J001418
        Else
            J001418.Text = String.Format("{0:###,###,###,##0}", CDec(J001418.Text))
        End If
        '05月-控除後の額
        J001518.Text = StrConv(J001518.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001518.Text, Nothing) Then
            J001518.Text = 0
            If errflg = False Then errflg = True : errObj = J001518
        Else
            J001518.Text = String.Format("{0:###,###,###,##0}", CDec(J001518.Text))
        End If
        '05月-課税対象手当
        J001618.Text = StrConv(J001618.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001618.Text, Nothing) Then
            J001618.Text = 0
            If errflg = False Then errflg = True : errObj = J001618
        Else
            J001618.Text = String.Format("{0:###,###,###,##0}", CDec(J001618.Text))
        End If

        '-----------------------------------------------
        '十八行目
        '----------------------------------------------
        '06月-支給額
        J001119.Text = StrConv(J001119.Text, VbStrConv.Narrow, 0)
        ' From this row on there is no taxable allowance field, so each row checks four fields. A
        ' row's focus candidates end with the amount after deduction, suffix 5 followed by the row
        ' number plus one, for example J001519 here.
        If Not Decimal.TryParse(J001119.Text, Nothing) Then
            J001119.Text = 0
            If errflg = False Then errflg = True : errObj = J001119
        Else
            J001119.Text = String.Format("{0:###,###,###,##0}", CDec(J001119.Text))
        End If
        '06月-法定控除額
        J001219.Text = StrConv(J001219.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001219.Text, Nothing) Then
            J001219.Text = 0
            If errflg = False Then errflg = True : errObj = J001219
        Else
            J001219.Text = String.Format("{0:###,###,###,##0}", CDec(J001219.Text))
        End If
        '06月-控除計
        J001419.Text = StrConv(J001419.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001419.Text, Nothing) Then
            J001419.Text = 0
            ' Example trace: every box up to the end of row seventeen is valid, this box holds "x"
            ' and the very last box, J001536, holds "y". This guard is the first to run with
            ' errflg False, so errObj becomes J001419. The later failure resets J001536 to "0" but
            ' leaves errObj pointing here.
            If errflg = False Then errflg = True : errObj = J001419
        Else
            J001419.Text = String.Format("{0:###,###,###,##0}", CDec(J001419.Text))
        End If
        '06月-控除後の額
        J001519.Text = StrConv(J001519.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001519.Text, Nothing) Then
            J001519.Text = 0
            If errflg = False Then errflg = True : errObj = J001519
        Else
            J001519.Text = String.Format("{0:###,###,###,##0}", CDec(J001519.Text))
        End If

        '-----------------------------------------------
        '十九行目
        '----------------------------------------------
        '07月-支給額
        J001120.Text = StrConv(J001120.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001120.Text, Nothing) Then
            J001120.Text = 0
            If errflg = False Then errflg = True : errObj = J001120
        Else
            J001120.Text = String.Format("{0:###,###,###,##0}", CDec(J001120.Text))
        End If
        '07月-法定控除額
        J001220.Text = StrConv(J001220.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001220.Text, Nothing) Then
            J001220.Text = 0
            If errflg = False Then errflg = True : errObj = J001220
        Else
            J001220.Text = String.Format("{0:###,###,###,##0}", CDec(J001220.Text))
        End If
        '07月-控除計
        J001420.Text = StrConv(J001420.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001420.Text, Nothing) Then
            J001420.Text = 0
            If errflg = False Then errflg = True : errObj = J001420
        Else
            J001420.Text = String.Format("{0:###,###,###,##0}", CDec(J001420.Text))
        End If
        '07月-控除後の額
        J001520.Text = StrConv(J001520.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001520.Text, Nothing) Then
            J001520.Text = 0
            If errflg = False Then errflg = True : errObj = J001520
        Else
            J001520.Text = String.Format("{0:###,###,###,##0}", CDec(J001520.Text))
        End If

        '-----------------------------------------------
        '二十行目
        '----------------------------------------------
        '08月-支給額
        J001121.Text = StrConv(J001121.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001121.Text, Nothing) Then
            J001121.Text = 0
            If errflg = False Then errflg = True : errObj = J001121
        Else
            J001121.Text = String.Format("{0:###,###,###,##0}", CDec(J001121.Text))
        End If
        '08月-法定控除額
        J001221.Text = StrConv(J001221.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001221.Text, Nothing) Then
            J001221.Text = 0
            If errflg = False Then errflg = True : errObj = J001221
        Else
            J001221.Text = String.Format("{0:###,###,###,##0}", CDec(J001221.Text))
        End If
        '08月-控除計
        J001421.Text = StrConv(J001421.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001421.Text, Nothing) Then
            J001421.Text = 0
            If errflg = False Then errflg = True : errObj = J001421
        Else
            J001421.Text = String.Format("{0:###,###,###,##0}", CDec(J001421.Text))
        End If
        '08月-控除後の額
        J001521.Text = StrConv(J001521.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001521.Text, Nothing) Then
            J001521.Text = 0
            If errflg = False Then errflg = True : errObj = J001521
        Else
            J001521.Text = String.Format("{0:###,###,###,##0}", CDec(J001521.Text))
        End If

        '-----------------------------------------------
        '二十一行目
        '----------------------------------------------
        '09月-支給額
        J001122.Text = StrConv(J001122.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001122.Text, Nothing) Then
            J001122.Text = 0
            If errflg = False Then errflg = True : errObj = J001122
        Else
            J001122.Text = String.Format("{0:###,###,###,##0}", CDec(J001122.Text))
        End If
        '09月-法定控除額
        J001222.Text = StrConv(J001222.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001222.Text, Nothing) Then
            J001222.Text = 0
            If errflg = False Then errflg = True : errObj = J001222
        Else
            J001222.Text = String.Format("{0:###,###,###,##0}", CDec(J001222.Text))
        End If
        '09月-控除計
        J001422.Text = StrConv(J001422.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001422.Text, Nothing) Then
            J001422.Text = 0
            If errflg = False Then errflg = True : errObj = J001422
        Else
            J001422.Text = String.Format("{0:###,###,###,##0}", CDec(J001422.Text))
        End If
        '09月-控除後の額
        J001522.Text = StrConv(J001522.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001522.Text, Nothing) Then
            J001522.Text = 0
            If errflg = False Then errflg = True : errObj = J001522
        Else
            J001522.Text = String.Format("{0:###,###,###,##0}", CDec(J001522.Text))
        End If

        '-----------------------------------------------
        '二十二行目
        '----------------------------------------------
        '10月-支給額
        J001123.Text = StrConv(J001123.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001123.Text, Nothing) Then
            J001123.Text = 0
            If errflg = False Then errflg = True : errObj = J001123
        Else
            J001123.Text = String.Format("{0:###,###,###,##0}", CDec(J001123.Text))
        End If
        '10月-法定控除額
        J001223.Text = StrConv(J001223.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001223.Text, Nothing) Then
            J001223.Text = 0
            If errflg = False Then errflg = True : errObj = J001223
        Else
            J001223.Text = String.Format("{0:###,###,###,##0}", CDec(J001223.Text))
        End If
        '10月-控除計
        J001423.Text = StrConv(J001423.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001423.Text, Nothing) Then
            J001423.Text = 0
            If errflg = False Then errflg = True : errObj = J001423
        Else
            J001423.Text = String.Format("{0:###,###,###,##0}", CDec(J001423.Text))
        End If
        '10月-控除後の額
        J001523.Text = StrConv(J001523.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001523.Text, Nothing) Then
            J001523.Text = 0
            If errflg = False Then errflg = True : errObj = J001523
        Else
            J001523.Text = String.Format("{0:###,###,###,##0}", CDec(J001523.Text))
        End If

        '-----------------------------------------------
        '二十三行目
        '----------------------------------------------
        '11月-支給額
        J001124.Text = StrConv(J001124.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001124.Text, Nothing) Then
            J001124.Text = 0
            If errflg = False Then errflg = True : errObj = J001124
        Else
            J001124.Text = String.Format("{0:###,###,###,##0}", CDec(J001124.Text))
        End If
        '11月-法定控除額
        J001224.Text = StrConv(J001224.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001224.Text, Nothing) Then
            J001224.Text = 0
            If errflg = False Then errflg = True : errObj = J001224
        Else
            J001224.Text = String.Format("{0:###,###,###,##0}", CDec(J001224.Text))
        End If
        '11月-控除計
        J001424.Text = StrConv(J001424.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001424.Text, Nothing) Then
            J001424.Text = 0
            If errflg = False Then errflg = True : errObj = J001424
        Else
            J001424.Text = String.Format("{0:###,###,###,##0}", CDec(J001424.Text))
        End If
        '11月-控除後の額
        J001524.Text = StrConv(J001524.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001524.Text, Nothing) Then
            J001524.Text = 0
            If errflg = False Then errflg = True : errObj = J001524
        Else
            J001524.Text = String.Format("{0:###,###,###,##0}", CDec(J001524.Text))
        End If

        '-----------------------------------------------
        '二十四行目
        '----------------------------------------------
        '12月-支給額
        J001125.Text = StrConv(J001125.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001125.Text, Nothing) Then
            J001125.Text = 0
            If errflg = False Then errflg = True : errObj = J001125
        Else
            J001125.Text = String.Format("{0:###,###,###,##0}", CDec(J001125.Text))
        End If
        '12月-法定控除額
        J001225.Text = StrConv(J001225.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001225.Text, Nothing) Then
            J001225.Text = 0
            If errflg = False Then errflg = True : errObj = J001225
        Else
            J001225.Text = String.Format("{0:###,###,###,##0}", CDec(J001225.Text))
        End If
        '12月-控除計
        J001425.Text = StrConv(J001425.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001425.Text, Nothing) Then
            J001425.Text = 0
            If errflg = False Then errflg = True : errObj = J001425
        Else
            J001425.Text = String.Format("{0:###,###,###,##0}", CDec(J001425.Text))
        End If
        '12月-控除後の額
        J001525.Text = StrConv(J001525.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001525.Text, Nothing) Then
            J001525.Text = 0
            If errflg = False Then errflg = True : errObj = J001525
        Else
            J001525.Text = String.Format("{0:###,###,###,##0}", CDec(J001525.Text))
        End If

        '-----------------------------------------------
        '二十五行目
        '----------------------------------------------
        '01月-支給額
        J001126.Text = StrConv(J001126.Text, VbStrConv.Narrow, 0)
        ' The month labels restart at January a second time. Controls are still numbered by row,
        ' so this row uses suffix 26 whatever its label says.
        If Not Decimal.TryParse(J001126.Text, Nothing) Then
            J001126.Text = 0
            If errflg = False Then errflg = True : errObj = J001126
        Else
            ' Mixed widths within one entry are handled, because narrowing works character by
            ' character. Example: "1２,３45" narrows to "12,345", passes and is stored as "12,345".
            J001126.Text = String.Format("{0:###,###,###,##0}", CDec(J001126.Text))
        End If
        '01月-法定控除額
        J001226.Text = StrConv(J001226.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001226.Text, Nothing) Then
            J001226.Text = 0
            If errflg = False Then errflg = True : errObj = J001226
        Else
            J001226.Text = String.Format("{0:###,###,###,##0}", CDec(J001226.Text))
        End If
        '01月-控除計
        J001426.Text = StrConv(J001426.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001426.Text, Nothing) Then
            J001426.Text = 0
            If errflg = False Then errflg = True : errObj = J001426
        Else
            J001426.Text = String.Format("{0:###,###,###,##0}", CDec(J001426.Text))
        End If
        '01月-控除後の額
        J001526.Text = StrConv(J001526.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001526.Text, Nothing) Then
            J001526.Text = 0
            If errflg = False Then errflg = True : errObj = J001526
        Else
            J001526.Text = String.Format("{0:###,###,###,##0}", CDec(J001526.Text))
        End If

        '-----------------------------------------------
        '二十六行目
        '----------------------------------------------
        '02月-支給額
        J001127.Text = StrConv(J001127.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001127.Text, Nothing) Then
            J001127.Text = 0
            If errflg = False Then errflg = True : errObj = J001127
        Else
            J001127.Text = String.Format("{0:###,###,###,##0}", CDec(J001127.Text))
        End If
        '02月-法定控除額
        J001227.Text = StrConv(J001227.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001227.Text, Nothing) Then
            J001227.Text = 0
            If errflg = False Then errflg = True : errObj = J001227
        Else
            J001227.Text = String.Format("{0:###,###,###,##0}", CDec(J001227.Text))
        End If
        '02月-控除計
        J001427.Text = StrConv(J001427.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001427.Text, Nothing) Then
            J001427.Text = 0
            If errflg = False Then errflg = True : errObj = J001427
        Else
            J001427.Text = String.Format("{0:###,###,###,##0}", CDec(J001427.Text))
        End If
        '02月-控除後の額
        J001527.Text = StrConv(J001527.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001527.Text, Nothing) Then
            J001527.Text = 0
            If errflg = False Then errflg = True : errObj = J001527
        Else
            J001527.Text = String.Format("{0:###,###,###,##0}", CDec(J001527.Text))
        End If

        '-----------------------------------------------
        '二十七行目
        '----------------------------------------------
        '03月-支給額
        J001128.Text = StrConv(J001128.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001128.Text, Nothing) Then
            J001128.Text = 0
            If errflg = False Then errflg = True : errObj = J001128
        Else
            J001128.Text = String.Format("{0:###,###,###,##0}", CDec(J001128.Text))
        End If
        '03月-法定控除額
        J001228.Text = StrConv(J001228.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001228.Text, Nothing) Then
            J001228.Text = 0
            If errflg = False Then errflg = True : errObj = J001228
        Else
            J001228.Text = String.Format("{0:###,###,###,##0}", CDec(J001228.Text))
        End If
        '03月-控除計
        J001428.Text = StrConv(J001428.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001428.Text, Nothing) Then
            J001428.Text = 0
            If errflg = False Then errflg = True : errObj = J001428
        Else
            J001428.Text = String.Format("{0:###,###,###,##0}", CDec(J001428.Text))
        End If
        '03月-控除後の額
        J001528.Text = StrConv(J001528.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001528.Text, Nothing) Then
            J001528.Text = 0
            If errflg = False Then errflg = True : errObj = J001528
        Else
            J001528.Text = String.Format("{0:###,###,###,##0}", CDec(J001528.Text))
        End If

        '-----------------------------------------------
        '二十八行目
        '----------------------------------------------
        '04月-支給額
        J001129.Text = StrConv(J001129.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001129.Text, Nothing) Then
            J001129.Text = 0
            If errflg = False Then errflg = True : errObj = J001129
        Else
            J001129.Text = String.Format("{0:###,###,###,##0}", CDec(J001129.Text))
        End If
        '04月-法定控除額
        J001229.Text = StrConv(J001229.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001229.Text, Nothing) Then
            J001229.Text = 0
            If errflg = False Then errflg = True : errObj = J001229
        Else
            J001229.Text = String.Format("{0:###,###,###,##0}", CDec(J001229.Text))
        End If
        '04月-控除計
        J001429.Text = StrConv(J001429.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001429.Text, Nothing) Then
            J001429.Text = 0
            If errflg = False Then errflg = True : errObj = J001429
        Else
            J001429.Text = String.Format("{0:###,###,###,##0}", CDec(J001429.Text))
        End If
        '04月-控除後の額
        J001529.Text = StrConv(J001529.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001529.Text, Nothing) Then
            J001529.Text = 0
            If errflg = False Then errflg = True : errObj = J001529
        Else
            J001529.Text = String.Format("{0:###,###,###,##0}", CDec(J001529.Text))
        End If

        '-----------------------------------------------
        '二十九行目
        '----------------------------------------------
        '05月-支給額
        J001130.Text = StrConv(J001130.Text, VbStrConv.Narrow, 0)
        ' The katakana long vowel mark "ー" is not turned into a minus sign by narrowing, so "ー500"
        ' typed with it fails here and becomes "0". "－５００" typed with a full-width hyphen-minus
        ' narrows to "-500" and passes.
        If Not Decimal.TryParse(J001130.Text, Nothing) Then
            J001130.Text = 0
            If errflg = False Then errflg = True : errObj = J001130
        Else
            J001130.Text = String.Format("{0:###,###,###,##0}", CDec(J001130.Text))
        End If
        '05月-法定控除額
        J001230.Text = StrConv(J001230.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001230.Text, Nothing) Then
            J001230.Text = 0
            If errflg = False Then errflg = True : errObj = J001230
        Else
            J001230.Text = String.Format("{0:###,###,###,##0}", CDec(J001230.Text))
        End If
        '05月-控除計
        J001430.Text = StrConv(J001430.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001430.Text, Nothing) Then
            J001430.Text = 0
            If errflg = False Then errflg = True : errObj = J001430
        Else
            J001430.Text = String.Format("{0:###,###,###,##0}", CDec(J001430.Text))
        End If
        '05月-控除後の額
        J001530.Text = StrConv(J001530.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001530.Text, Nothing) Then
            J001530.Text = 0
            If errflg = False Then errflg = True : errObj = J001530
        Else
            J001530.Text = String.Format("{0:###,###,###,##0}", CDec(J001530.Text))
        End If

        '-----------------------------------------------
        '三十行目
        '----------------------------------------------
        '06月-支給額
        J001131.Text = StrConv(J001131.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001131.Text, Nothing) Then
            J001131.Text = 0
            If errflg = False Then errflg = True : errObj = J001131
        Else
            J001131.Text = String.Format("{0:###,###,###,##0}", CDec(J001131.Text))
        End If
        '06月-法定控除額
        J001231.Text = StrConv(J001231.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001231.Text, Nothing) Then
            J001231.Text = 0
            If errflg = False Then errflg = True : errObj = J001231
        Else
            J001231.Text = String.Format("{0:###,###,###,##0}", CDec(J001231.Text))
        End If
        '06月-控除計
        J001431.Text = StrConv(J001431.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001431.Text, Nothing) Then
            J001431.Text = 0
            If errflg = False Then errflg = True : errObj = J001431
        Else
            J001431.Text = String.Format("{0:###,###,###,##0}", CDec(J001431.Text))
        End If
        '06月-控除後の額
        J001531.Text = StrConv(J001531.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001531.Text, Nothing) Then
            J001531.Text = 0
            If errflg = False Then errflg = True : errObj = J001531
        Else
            J001531.Text = String.Format("{0:###,###,###,##0}", CDec(J001531.Text))
        End If

        '-----------------------------------------------
        '三十一行目
        '----------------------------------------------
        '07月-支給額
        J001132.Text = StrConv(J001132.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001132.Text, Nothing) Then
            J001132.Text = 0
            If errflg = False Then errflg = True : errObj = J001132
        Else
            J001132.Text = String.Format("{0:###,###,###,##0}", CDec(J001132.Text))
        End If
        '07月-法定控除額
        J001232.Text = StrConv(J001232.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001232.Text, Nothing) Then
            J001232.Text = 0
            If errflg = False Then errflg = True : errObj = J001232
        Else
            J001232.Text = String.Format("{0:###,###,###,##0}", CDec(J001232.Text))
        End If
        '07月-控除計
        J001432.Text = StrConv(J001432.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001432.Text, Nothing) Then
            J001432.Text = 0
            If errflg = False Then errflg = True : errObj = J001432
        Else
            J001432.Text = String.Format("{0:###,###,###,##0}", CDec(J001432.Text))
        End If
        '07月-控除後の額
        J001532.Text = StrConv(J001532.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001532.Text, Nothing) Then
            J001532.Text = 0
            If errflg = False Then errflg = True : errObj = J001532
        Else
            J001532.Text = String.Format("{0:###,###,###,##0}", CDec(J001532.Text))
        End If

        '-----------------------------------------------
        '三十二行目
        '----------------------------------------------
        '08月-支給額
        J001133.Text = StrConv(J001133.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001133.Text, Nothing) Then
            J001133.Text = 0
            If errflg = False Then errflg = True : errObj = J001133
        Else
            ' Group separators and a fraction can appear together. The separators are dropped in
            ' parsing and rebuilt by the format. Example: "1,000,000.00" is stored as "1,000,000",
            ' and "1,234,567.5" rounds up to "1,234,568".
            J001133.Text = String.Format("{0:###,###,###,##0}", CDec(J001133.Text))
        End If
        '08月-法定控除額
        J001233.Text = StrConv(J001233.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001233.Text, Nothing) Then
            J001233.Text = 0
            If errflg = False Then errflg = True : errObj = J001233
        Else
            J001233.Text = String.Format("{0:###,###,###,##0}", CDec(J001233.Text))
        End If
        '08月-控除計
        J001433.Text = StrConv(J001433.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001433.Text, Nothing) Then
            J001433.Text = 0
            If errflg = False Then errflg = True : errObj = J001433
        Else
            J001433.Text = String.Format("{0:###,###,###,##0}", CDec(J001433.Text))
        End If
        '08月-控除後の額
        J001533.Text = StrConv(J001533.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001533.Text, Nothing) Then
            J001533.Text = 0
            If errflg = False Then errflg = True : errObj = J001533
        Else
            J001533.Text = String.Format("{0:###,###,###,##0}", CDec(J001533.Text))
        End If

        '-----------------------------------------------
        '三十三行目
        '----------------------------------------------
        '09月-支給額
        J001134.Text = StrConv(J001134.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001134.Text, Nothing) Then
            J001134.Text = 0
            If errflg = False Then errflg = True : errObj = J001134
        Else
            J001134.Text = String.Format("{0:###,###,###,##0}", CDec(J001134.Text))
        End If
        '09月-法定控除額
        J001234.Text = StrConv(J001234.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001234.Text, Nothing) Then
            J001234.Text = 0
            If errflg = False Then errflg = True : errObj = J001234
        Else
            J001234.Text = String.Format("{0:###,###,###,##0}", CDec(J001234.Text))
        End If
        '09月-控除計
        J001434.Text = StrConv(J001434.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001434.Text, Nothing) Then
            J001434.Text = 0
            If errflg = False Then errflg = True : errObj = J001434
        Else
            J001434.Text = String.Format("{0:###,###,###,##0}", CDec(J001434.Text))
        End If
        '09月-控除後の額
        J001534.Text = StrConv(J001534.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001534.Text, Nothing) Then
            J001534.Text = 0
            If errflg = False Then errflg = True : errObj = J001534
        Else
            J001534.Text = String.Format("{0:###,###,###,##0}", CDec(J001534.Text))
        End If

        '-----------------------------------------------
        '三十四行目
        '----------------------------------------------
        '10月-支給額
        J001135.Text = StrConv(J001135.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001135.Text, Nothing) Then
            J001135.Text = 0
            If errflg = False Then errflg = True : errObj = J001135
        Else
            J001135.Text = String.Format("{0:###,###,###,##0}", CDec(J001135.Text))
        End If
        '10月-法定控除額
        J001235.Text = StrConv(J001235.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001235.Text, Nothing) Then
            J001235.Text = 0
            If errflg = False Then errflg = True : errObj = J001235
        Else
            J001235.Text = String.Format("{0:###,###,###,##0}", CDec(J001235.Text))
        End If
        '10月-控除計
        J001435.Text = StrConv(J001435.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001435.Text, Nothing) Then
            J001435.Text = 0
            If errflg = False Then errflg = True : errObj = J001435
        Else
            J001435.Text = String.Format("{0:###,###,###,##0}", CDec(J001435.Text))
        End If
        '10月-控除後の額
        J001535.Text = StrConv(J001535.Text, VbStrConv.Narrow, 0)
        ' The check order comes only from where the blocks sit in this method; there is no list of
        ' boxes to extend. A box added to a row needs its own block placed at the matching point,
        ' or it will neither be normalised nor be able to take focus.
        If Not Decimal.TryParse(J001535.Text, Nothing) Then
            J001535.Text = 0
            If errflg = False Then errflg = True : errObj = J001535
        Else
            J001535.Text = String.Format("{0:###,###,###,##0}", CDec(J001535.Text))
        End If

        '-----------------------------------------------
        '三十五行目
        '----------------------------------------------
        '11月-支給額
        J001136.Text = StrConv(J001136.Text, VbStrConv.Narrow, 0)
        ' This is the final row, suffix 36. A failure here takes focus only when every earlier
        ' field in the order was valid.
        If Not Decimal.TryParse(J001136.Text, Nothing) Then
            J001136.Text = 0
            If errflg = False Then errflg = True : errObj = J001136
        Else
            ' Small amounts can round to zero and then look like a reset. Example: "0.3" passes
            ' and is stored as "0", the same text a rejected entry gets, but it does not set
            ' errflg or take focus.
            J001136.Text = String.Format("{0:###,###,###,##0}", CDec(J001136.Text))
        End If
        '11月-法定控除額
        J001236.Text = StrConv(J001236.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001236.Text, Nothing) Then
            J001236.Text = 0
            If errflg = False Then errflg = True : errObj = J001236
        Else
            J001236.Text = String.Format("{0:###,###,###,##0}", CDec(J001236.Text))
        End If
        '11月-控除計
        J001436.Text = StrConv(J001436.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J001436.Text, Nothing) Then
            J001436.Text = 0
            If errflg = False Then errflg = True : errObj = J001436
        Else
            J001436.Text = String.Format("{0:###,###,###,##0}", CDec(J001436.Text))
        End If
        '11月-控除後の額
        J001536.Text = StrConv(J001536.Text, VbStrConv.Narrow, 0)
        ' This is the last field checked. After this block, every field on the screen holds either
        ' "0" or a comma-grouped whole number, whether or not any check failed.
        If Not Decimal.TryParse(J001536.Text, Nothing) Then
            J001536.Text = 0
            If errflg = False Then errflg = True : errObj = J001536
        Else
            J001536.Text = String.Format("{0:###,###,###,##0}", CDec(J001536.Text))
        End If

        ' The message is shown once per call, however many fields were reset.
        If errflg = True Then
            ' The title and message passed here are fixed strings that name no box and no count of
            ' failures. The focus request that follows is the only thing that singles out a field.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' errObj is never Nothing here. It is assigned on the same line that first sets
            ' errflg, so a True flag always comes with a text box. Focus goes to the first invalid
            ' field in check order, not the last, because later failures skip the assignment.
            errObj.Focus()
            ' On False, the fields keep their reset and reformatted text, so the next submit
            ' checks the cleaned values and any remaining zeros rather than the original input.
            Gamen_Check = False
        Else
            ' True means every field passed IsNumeric and has been rewritten as a grouped whole
            ' number. Any fractional part has been rounded away in the text, for example "99.7"
            ' now reads "100".
            Gamen_Check = True
        End If
    End Function

End Class
