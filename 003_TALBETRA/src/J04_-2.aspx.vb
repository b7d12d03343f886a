' Normalizes and validates the numeric text boxes of this page before the data is registered,
' rewriting each box's Text in place. Gamen_Check walks twenty rows with suffixes 01 to 20 and
' then one last box, J0210. In each row the 0010, 0012, 0013 and 0015 boxes are only passed
' through cm.StrCut with their MaxLength. The 0011, 0014, 0016 and 0018 boxes are narrowed to
' half-width, parsed as Decimal and reformatted; a box that fails is set to "0", and the first
' failing box in source order is remembered. When all boxes are done, one message is shown, the
' remembered box takes focus and False is returned; otherwise True, and whatever reads the boxes
' afterwards sees the rewritten text.
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Web.UI

Partial Public Class J04画
    Inherits System.Web.UI.Page


#Region "  << 画面入力チェック >> "
    ''' <summary>
    ''' 画面入力チェック（登録前のチェック）
    ''' </summary>
    ''' <returns>True=OK／False=入力エラー</returns>
    Private Function Gamen_Check() As Boolean

        ' Sets the function's return variable to False as a default. Both ways out of the method
        ' use an explicit Return, and that value is what the caller receives.
        Gamen_Check = False
        ' Becomes True at the first numeric box that fails to parse and is never set back. It does
        ' two jobs: it keeps later failures from taking the focus target, and it decides the
        ' result at the end.
        Dim flg = False
        ' Holds the first failing box in the order the checks run: row 01 before row 02, and
        ' within a row 11xx, then 14xx, 16xx and 18xx. It is assigned only when flg turns True, so
        ' it is never Nothing when flg is True at the end.
        Dim ctlFocus As System.Web.UI.WebControls.TextBox = Nothing


        '学科

        J001001.Text = cm.StrCut(J001001.Text, J001001.MaxLength)  '男子定員
        ' Narrow turns full-width digits, commas, periods and signs into half-width forms, so
        ' "１，２３４" typed with a Japanese IME becomes "1,234" before parsing. Decimal parsing reads
        ' only ASCII digits, so without this step such input would fail and be reset.
        J001101.Text = StrConv(J001101.Text, VbStrConv.Narrow)
        ' Decimal.TryParse("") is False, so an empty field counts as invalid: it is reset to "0" and can
        ' take the focus. Text this method formatted earlier, such as "1,234", passes this test
        ' and Decimal.Parse again under the same culture, so checking the page a second time
        ' leaves the values unchanged.
        If Decimal.TryParse(J001101.Text, Nothing) = False Then
            ' With implicit conversion the Integer 0 becomes the string "0". The reset happens
            ' even though the method will then return False, so the user sees 0 where their text
            ' was.
            J001101.Text = 0
            ' Only the first failure sets the focus target. A later failing box is still reset to
            ' "0" but leaves ctlFocus pointing at the earlier one.
            If flg = False Then
                flg = True
                ctlFocus = J001101
            End If
        Else
            ' The pattern adds group separators and drops decimal places, rounding to a whole
            ' number: "1234.6" becomes "1,235", "+12" becomes "12", and "-12" stays "-12" because
            ' a leading sign is accepted.
            J001101.Text = String.Format("{0:##,##0}", CDec(J001101.Text))
        End If

        ' J001201 and J001301, like J001001, only go through cm.StrCut and are stored back. They
        ' get no numeric test, so nothing typed in them can set flg or change the result.
        J001201.Text = cm.StrCut(J001201.Text, J001201.MaxLength)   '女子定員
        J001301.Text = cm.StrCut(J001301.Text, J001301.MaxLength)   '定員充足率
        J001401.Text = StrConv(J001401.Text, VbStrConv.Narrow)
        ' TryParse reads the text under the current culture with the default number style. Leading
        ' or trailing spaces, a sign, a decimal point and group separators pass; letters, an
        ' exponent such as "1e3" or parentheses make the box fail.
        If Decimal.TryParse(J001401.Text, Nothing) = False Then
            J001401.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001401
            End If
        Else
            ' "#,##0" produces the same text as "##,##0", because extra # positions never limit
            ' the digit count: 98765 becomes "98,765" and 0.4 becomes "0".
            J001401.Text = String.Format("{0:#,##0}", CDec(J001401.Text))
        End If

        ' J001501 is only passed through cm.StrCut with its MaxLength and is never parsed, so it
        ' is never reset and never takes the focus.
        J001501.Text = cm.StrCut(J001501.Text, J001501.MaxLength)   '志願倍率
        J001601.Text = StrConv(J001601.Text, VbStrConv.Narrow)
        ' The 16xx boxes are checked like the others, but they are the only numeric boxes whose
        ' format keeps a decimal place.
        If Decimal.TryParse(J001601.Text, Nothing) = False Then
            J001601.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001601
            End If
        Else
            ' "#0.0" keeps exactly one decimal and has no group separator: "12.34" becomes "12.3",
            ' "7" becomes "7.0" and "1,234.56" becomes "1234.6". The result parses again on a
            ' later check and comes out unchanged.
            J001601.Text = String.Format("{0:#0.0}", CDec(J001601.Text))
        End If

        ' No cm.StrCut call precedes the 18xx boxes. Their text is only narrowed, parsed and
        ' rewritten by the format below.
        J001801.Text = StrConv(J001801.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001801.Text, Nothing) = False Then
            J001801.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001801
            End If
        Else
            ' The pattern groups digits in threes and rounds to a whole number: "1234567" becomes
            ' "1,234,567" and "2500000.7" becomes "2,500,001". A value with more digits than the
            ' pattern is still printed in full, because the leftmost # takes any extra digits.
            J001801.Text = String.Format("{0:###,###,###,##0}", CDec(J001801.Text))
        End If

        ' Row 02 repeats row 01 box for box: cm.StrCut on the 00, 12, 13 and 15 boxes, and the
        ' same parse and formats for the 11, 14, 16 and 18 boxes. A failure here takes the focus
        ' only when nothing in row 01 failed.
        J001002.Text = cm.StrCut(J001002.Text, J001002.MaxLength)  '男子定員
        J001102.Text = StrConv(J001102.Text, VbStrConv.Narrow)
        ' A number beyond the Decimal range, such as thirty nines in a row, makes TryParse return
        ' False, so the box is reset to "0" and CDec below is never reached for it.
        If Decimal.TryParse(J001102.Text, Nothing) = False Then
            J001102.Text = 0
            ' When flg is already True from an earlier box, this branch is skipped and the reset
            ' to "0" is the only effect.
            If flg = False Then
                flg = True
                ctlFocus = J001102
            End If
        Else
            ' CDec converts the text again; the value TryParse produced is not kept.
            J001102.Text = String.Format("{0:##,##0}", CDec(J001102.Text))
        End If

        ' As in row 01, the 12xx and 13xx boxes of row 02 are only passed through cm.StrCut.
        J001202.Text = cm.StrCut(J001202.Text, J001202.MaxLength)   '女子定員
        J001302.Text = cm.StrCut(J001302.Text, J001302.MaxLength)   '定員充足率
        J001402.Text = StrConv(J001402.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001402.Text, Nothing) = False Then
            J001402.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001402
            End If
        Else
            ' For example "１，０００" is narrowed to "1,000", parses as 1000 and is written back as
            ' "1,000".
            J001402.Text = String.Format("{0:#,##0}", CDec(J001402.Text))
        End If

        J001502.Text = cm.StrCut(J001502.Text, J001502.MaxLength)   '志願倍率
        J001602.Text = StrConv(J001602.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001602.Text, Nothing) = False Then
            J001602.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001602
            End If
        Else
            ' Input "3.14159" parses and is rounded to one place, giving "3.1".
            J001602.Text = String.Format("{0:#0.0}", CDec(J001602.Text))
        End If

        J001802.Text = StrConv(J001802.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001802.Text, Nothing) = False Then
            J001802.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001802
            End If
        Else
            ' Running the check a second time over "1,234,567" parses it as 1234567 and writes the
            ' same text back.
            J001802.Text = String.Format("{0:###,###,###,##0}", CDec(J001802.Text))
        End If


        ' Row 03 follows the same pattern. If both J001403 and J001105 fail, J001403 takes the
        ' focus, because the checks run in row order.
        J001003.Text = cm.StrCut(J001003.Text, J001003.MaxLength)  '男子定員
        J001103.Text = StrConv(J001103.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001103.Text, Nothing) = False Then
            J001103.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001103
            End If
        Else
            J001103.Text = String.Format("{0:##,##0}", CDec(J001103.Text))
        End If

        J001203.Text = cm.StrCut(J001203.Text, J001203.MaxLength)   '女子定員
        J001303.Text = cm.StrCut(J001303.Text, J001303.MaxLength)   '定員充足率
        J001403.Text = StrConv(J001403.Text, VbStrConv.Narrow)
        ' A trailing sign is accepted by the default number style: "12-" parses as -12 and is
        ' written back as "-12".
        If Decimal.TryParse(J001403.Text, Nothing) = False Then
            J001403.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001403
            End If
        Else
            J001403.Text = String.Format("{0:#,##0}", CDec(J001403.Text))
        End If

        J001503.Text = cm.StrCut(J001503.Text, J001503.MaxLength)   '志願倍率
        J001603.Text = StrConv(J001603.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001603.Text, Nothing) = False Then
            J001603.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001603
            End If
        Else
            ' Input ".5" parses as 0.5 and is written as "0.5", since the 0 before the point in
            ' the pattern always prints a digit.
            J001603.Text = String.Format("{0:#0.0}", CDec(J001603.Text))
        End If

        J001803.Text = StrConv(J001803.Text, VbStrConv.Narrow)
        ' Text such as "12a" fails the parse, so the box becomes "0" and, if it is the first
        ' failure, the focus target.
        If Decimal.TryParse(J001803.Text, Nothing) = False Then
            J001803.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001803
            End If
        Else
            J001803.Text = String.Format("{0:###,###,###,##0}", CDec(J001803.Text))
        End If


        ' Row 04 differs from the other rows only in its suffix. A change to one row's rules or
        ' formats has to be repeated in all twenty rows to keep them alike.
        J001004.Text = cm.StrCut(J001004.Text, J001004.MaxLength)  '男子定員
        J001104.Text = StrConv(J001104.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001104.Text, Nothing) = False Then
            J001104.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001104
            End If
        Else
            J001104.Text = String.Format("{0:##,##0}", CDec(J001104.Text))
        End If

        J001204.Text = cm.StrCut(J001204.Text, J001204.MaxLength)   '女子定員
        J001304.Text = cm.StrCut(J001304.Text, J001304.MaxLength)   '定員充足率
        J001404.Text = StrConv(J001404.Text, VbStrConv.Narrow)
        ' Spaces around the number are allowed, so " 15 " parses and is written back as "15"
        ' without the spaces.
        If Decimal.TryParse(J001404.Text, Nothing) = False Then
            J001404.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001404
            End If
        Else
            J001404.Text = String.Format("{0:#,##0}", CDec(J001404.Text))
        End If

        J001504.Text = cm.StrCut(J001504.Text, J001504.MaxLength)   '志願倍率
        J001604.Text = StrConv(J001604.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001604.Text, Nothing) = False Then
            J001604.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001604
            End If
        Else
            ' A group separator is accepted on input here too, but the format drops it: "1,234.5"
            ' becomes "1234.5".
            J001604.Text = String.Format("{0:#0.0}", CDec(J001604.Text))
        End If

        J001804.Text = StrConv(J001804.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001804.Text, Nothing) = False Then
            J001804.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001804
            End If
        Else
            J001804.Text = String.Format("{0:###,###,###,##0}", CDec(J001804.Text))
        End If


        ' Row 05: the cm.StrCut results are written back before any numeric box of the row is
        ' tested, and the order of the assignments inside the row does not change the result.
        J001005.Text = cm.StrCut(J001005.Text, J001005.MaxLength)  '男子定員
        J001105.Text = StrConv(J001105.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001105.Text, Nothing) = False Then
            J001105.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001105
            End If
        Else
            J001105.Text = String.Format("{0:##,##0}", CDec(J001105.Text))
        End If

        J001205.Text = cm.StrCut(J001205.Text, J001205.MaxLength)   '女子定員
        J001305.Text = cm.StrCut(J001305.Text, J001305.MaxLength)   '定員充足率
        J001405.Text = StrConv(J001405.Text, VbStrConv.Narrow)
        ' A full-width minus sign is narrowed with the digits, so "－５" becomes "-5" and is written
        ' as "-5".
        If Decimal.TryParse(J001405.Text, Nothing) = False Then
            J001405.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001405
            End If
        Else
            J001405.Text = String.Format("{0:#,##0}", CDec(J001405.Text))
        End If

        J001505.Text = cm.StrCut(J001505.Text, J001505.MaxLength)   '志願倍率
        J001605.Text = StrConv(J001605.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001605.Text, Nothing) = False Then
            J001605.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001605
            End If
        Else
            J001605.Text = String.Format("{0:#0.0}", CDec(J001605.Text))
        End If

        J001805.Text = StrConv(J001805.Text, VbStrConv.Narrow)
        ' Input with an exponent such as "2E3" fails under the default number style and is reset
        ' to "0" rather than read as 2000.
        If Decimal.TryParse(J001805.Text, Nothing) = False Then
            J001805.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001805
            End If
        Else
            J001805.Text = String.Format("{0:###,###,###,##0}", CDec(J001805.Text))
        End If



        ' Row 06. A box that was reset to "0" on an earlier check parses on the next one, so if
        ' the user submits again without editing, the zero is formatted and no longer counts as a
        ' failure.
        J001006.Text = cm.StrCut(J001006.Text, J001006.MaxLength)  '男子定員
        J001106.Text = StrConv(J001106.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001106.Text, Nothing) = False Then
            J001106.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001106
            End If
        Else
            J001106.Text = String.Format("{0:##,##0}", CDec(J001106.Text))
        End If

        J001206.Text = cm.StrCut(J001206.Text, J001206.MaxLength)   '女子定員
        J001306.Text = cm.StrCut(J001306.Text, J001306.MaxLength)   '定員充足率
        J001406.Text = StrConv(J001406.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001406.Text, Nothing) = False Then
            J001406.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001406
            End If
        Else
            J001406.Text = String.Format("{0:#,##0}", CDec(J001406.Text))
        End If

        J001506.Text = cm.StrCut(J001506.Text, J001506.MaxLength)   '志願倍率
        J001606.Text = StrConv(J001606.Text, VbStrConv.Narrow)
        ' The 16xx box of row 06 takes the same narrowing and one-decimal format as every other
        ' 16xx box.
        If Decimal.TryParse(J001606.Text, Nothing) = False Then
            J001606.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001606
            End If
        Else
            J001606.Text = String.Format("{0:#0.0}", CDec(J001606.Text))
        End If

        J001806.Text = StrConv(J001806.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001806.Text, Nothing) = False Then
            J001806.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001806
            End If
        Else
            J001806.Text = String.Format("{0:###,###,###,##0}", CDec(J001806.Text))
        End If


        ' Row 07 repeats the same steps; each numeric box still goes through the parse even after
        ' an earlier box has failed, so every box on the page is normalized in one pass.
        J001007.Text = cm.StrCut(J001007.Text, J001007.MaxLength)  '男子定員
        J001107.Text = StrConv(J001107.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001107.Text, Nothing) = False Then
            J001107.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001107
            End If
        Else
            J001107.Text = String.Format("{0:##,##0}", CDec(J001107.Text))
        End If

        J001207.Text = cm.StrCut(J001207.Text, J001207.MaxLength)   '女子定員
        J001307.Text = cm.StrCut(J001307.Text, J001307.MaxLength)   '定員充足率
        J001407.Text = StrConv(J001407.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001407.Text, Nothing) = False Then
            J001407.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001407
            End If
        Else
            ' Input "0" is written back as "0", since the last 0 in the pattern always prints one
            ' digit.
            J001407.Text = String.Format("{0:#,##0}", CDec(J001407.Text))
        End If

        J001507.Text = cm.StrCut(J001507.Text, J001507.MaxLength)   '志願倍率
        J001607.Text = StrConv(J001607.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001607.Text, Nothing) = False Then
            J001607.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001607
            End If
        Else
            J001607.Text = String.Format("{0:#0.0}", CDec(J001607.Text))
        End If

        J001807.Text = StrConv(J001807.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001807.Text, Nothing) = False Then
            J001807.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001807
            End If
        Else
            J001807.Text = String.Format("{0:###,###,###,##0}", CDec(J001807.Text))
        End If


        ' Row 08 follows the same pattern; its focus position comes after every box of rows 01 to
        ' 07.
        J001008.Text = cm.StrCut(J001008.Text, J001008.MaxLength)  '男子定員
        J001108.Text = StrConv(J001108.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001108.Text, Nothing) = False Then
            J001108.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001108
            End If
        Else
            J001108.Text = String.Format("{0:##,##0}", CDec(J001108.Text))
        End If

        J001208.Text = cm.StrCut(J001208.Text, J001208.MaxLength)   '女子定員
        J001308.Text = cm.StrCut(J001308.Text, J001308.MaxLength)   '定員充足率
        J001408.Text = StrConv(J001408.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001408.Text, Nothing) = False Then
            J001408.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001408
            End If
        Else
            J001408.Text = String.Format("{0:#,##0}", CDec(J001408.Text))
        End If

        J001508.Text = cm.StrCut(J001508.Text, J001508.MaxLength)   '志願倍率
        J001608.Text = StrConv(J001608.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001608.Text, Nothing) = False Then
            J001608.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001608
            End If
        Else
            ' "99.95" would sit on a rounding boundary, but any value is reduced to exactly one
            ' decimal here before it is stored back.
            J001608.Text = String.Format("{0:#0.0}", CDec(J001608.Text))
        End If

        J001808.Text = StrConv(J001808.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001808.Text, Nothing) = False Then
            J001808.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001808
            End If
        Else
            J001808.Text = String.Format("{0:###,###,###,##0}", CDec(J001808.Text))
        End If


        ' Row 09, same pattern as row 01.
        J001009.Text = cm.StrCut(J001009.Text, J001009.MaxLength)  '男子定員
        J001109.Text = StrConv(J001109.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001109.Text, Nothing) = False Then
            J001109.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001109
            End If
        Else
            J001109.Text = String.Format("{0:##,##0}", CDec(J001109.Text))
        End If

        J001209.Text = cm.StrCut(J001209.Text, J001209.MaxLength)   '女子定員
        J001309.Text = cm.StrCut(J001309.Text, J001309.MaxLength)   '定員充足率
        J001409.Text = StrConv(J001409.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001409.Text, Nothing) = False Then
            J001409.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001409
            End If
        Else
            J001409.Text = String.Format("{0:#,##0}", CDec(J001409.Text))
        End If

        J001509.Text = cm.StrCut(J001509.Text, J001509.MaxLength)   '志願倍率
        J001609.Text = StrConv(J001609.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001609.Text, Nothing) = False Then
            J001609.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001609
            End If
        Else
            J001609.Text = String.Format("{0:#0.0}", CDec(J001609.Text))
        End If

        J001809.Text = StrConv(J001809.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001809.Text, Nothing) = False Then
            J001809.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001809
            End If
        Else
            ' The 18xx pattern and the 11xx pattern round the same way; they differ only in how
            ' many # positions they spell out, which does not change the output.
            J001809.Text = String.Format("{0:###,###,###,##0}", CDec(J001809.Text))
        End If


        ' Row 10, same pattern as row 01.
        J001010.Text = cm.StrCut(J001010.Text, J001010.MaxLength)  '男子定員
        J001110.Text = StrConv(J001110.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001110.Text, Nothing) = False Then
            J001110.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001110
            End If
        Else
            J001110.Text = String.Format("{0:##,##0}", CDec(J001110.Text))
        End If

        J001210.Text = cm.StrCut(J001210.Text, J001210.MaxLength)   '女子定員
        J001310.Text = cm.StrCut(J001310.Text, J001310.MaxLength)   '定員充足率
        J001410.Text = StrConv(J001410.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001410.Text, Nothing) = False Then
            J001410.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001410
            End If
        Else
            ' Input "１２３４５" is narrowed to "12345" and written back as "12,345".
            J001410.Text = String.Format("{0:#,##0}", CDec(J001410.Text))
        End If

        J001510.Text = cm.StrCut(J001510.Text, J001510.MaxLength)   '志願倍率
        J001610.Text = StrConv(J001610.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001610.Text, Nothing) = False Then
            J001610.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001610
            End If
        Else
            J001610.Text = String.Format("{0:#0.0}", CDec(J001610.Text))
        End If

        J001810.Text = StrConv(J001810.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001810.Text, Nothing) = False Then
            J001810.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001810
            End If
        Else
            J001810.Text = String.Format("{0:###,###,###,##0}", CDec(J001810.Text))
        End If


        ' Row 11, same pattern as row 01.
        J001011.Text = cm.StrCut(J001011.Text, J001011.MaxLength)  '男子定員
        J001111.Text = StrConv(J001111.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001111.Text, Nothing) = False Then
            J001111.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001111
            End If
        Else
            J001111.Text = String.Format("{0:##,##0}", CDec(J001111.Text))
        End If

        J001211.Text = cm.StrCut(J001211.Text, J001211.MaxLength)   '女子定員
        J001311.Text = cm.StrCut(J001311.Text, J001311.MaxLength)   '定員充足率
        J001411.Text = StrConv(J001411.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001411.Text, Nothing) = False Then
            J001411.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001411
            End If
        Else
            J001411.Text = String.Format("{0:#,##0}", CDec(J001411.Text))
        End If

        J001511.Text = cm.StrCut(J001511.Text, J001511.MaxLength)   '志願倍率
        J001611.Text = StrConv(J001611.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001611.Text, Nothing) = False Then
            J001611.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001611
            End If
        Else
            ' Input "-1.25" keeps its sign and is cut to one decimal place.
            J001611.Text = String.Format("{0:#0.0}", CDec(J001611.Text))
        End If

        J001811.Text = StrConv(J001811.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001811.Text, Nothing) = False Then
            J001811.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001811
            End If
        Else
            J001811.Text = String.Format("{0:###,###,###,##0}", CDec(J001811.Text))
        End If


        ' Row 12, same pattern as row 01.
        J001012.Text = cm.StrCut(J001012.Text, J001012.MaxLength)  '男子定員
        J001112.Text = StrConv(J001112.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001112.Text, Nothing) = False Then
            J001112.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001112
            End If
        Else
            J001112.Text = String.Format("{0:##,##0}", CDec(J001112.Text))
        End If

        J001212.Text = cm.StrCut(J001212.Text, J001212.MaxLength)   '女子定員
        J001312.Text = cm.StrCut(J001312.Text, J001312.MaxLength)   '定員充足率
        J001412.Text = StrConv(J001412.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001412.Text, Nothing) = False Then
            J001412.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001412
            End If
        Else
            J001412.Text = String.Format("{0:#,##0}", CDec(J001412.Text))
        End If

        J001512.Text = cm.StrCut(J001512.Text, J001512.MaxLength)   '志願倍率
        J001612.Text = StrConv(J001612.Text, VbStrConv.Narrow)
        ' Parentheses around a number, as in "(5)", fail the parse, so the box is reset to "0".
        If Decimal.TryParse(J001612.Text, Nothing) = False Then
            J001612.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001612
            End If
        Else
            J001612.Text = String.Format("{0:#0.0}", CDec(J001612.Text))
        End If

        J001812.Text = StrConv(J001812.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001812.Text, Nothing) = False Then
            J001812.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001812
            End If
        Else
            J001812.Text = String.Format("{0:###,###,###,##0}", CDec(J001812.Text))
        End If


        ' Row 13, same pattern as row 01.
        J001013.Text = cm.StrCut(J001013.Text, J001013.MaxLength)  '男子定員
        J001113.Text = StrConv(J001113.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001113.Text, Nothing) = False Then
            J001113.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001113
            End If
        Else
            J001113.Text = String.Format("{0:##,##0}", CDec(J001113.Text))
        End If

        J001213.Text = cm.StrCut(J001213.Text, J001213.MaxLength)   '女子定員
        J001313.Text = cm.StrCut(J001313.Text, J001313.MaxLength)   '定員充足率
        J001413.Text = StrConv(J001413.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001413.Text, Nothing) = False Then
            J001413.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001413
            End If
        Else
            J001413.Text = String.Format("{0:#,##0}", CDec(J001413.Text))
        End If

        J001513.Text = cm.StrCut(J001513.Text, J001513.MaxLength)   '志願倍率
        J001613.Text = StrConv(J001613.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001613.Text, Nothing) = False Then
            J001613.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001613
            End If
        Else
            J001613.Text = String.Format("{0:#0.0}", CDec(J001613.Text))
        End If

        J001813.Text = StrConv(J001813.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001813.Text, Nothing) = False Then
            J001813.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001813
            End If
        Else
            J001813.Text = String.Format("{0:###,###,###,##0}", CDec(J001813.Text))
        End If


        ' Row 14, same pattern as row 01.
        J001014.Text = cm.StrCut(J001014.Text, J001014.MaxLength)  '男子定員
        J001114.Text = StrConv(J001114.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001114.Text, Nothing) = False Then
            J001114.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001114
            End If
        Else
            J001114.Text = String.Format("{0:##,##0}", CDec(J001114.Text))
        End If

        J001214.Text = cm.StrCut(J001214.Text, J001214.MaxLength)   '女子定員
        J001314.Text = cm.StrCut(J001314.Text, J001314.MaxLength)   '定員充足率
        J001414.Text = StrConv(J001414.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001414.Text, Nothing) = False Then
            J001414.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001414
            End If
        Else
            J001414.Text = String.Format("{0:#,##0}", CDec(J001414.Text))
        End If

        J001514.Text = cm.StrCut(J001514.Text, J001514.MaxLength)   '志願倍率
        J001614.Text = StrConv(J001614.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001614.Text, Nothing) = False Then
            J001614.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001614
            End If
        Else
            J001614.Text = String.Format("{0:#0.0}", CDec(J001614.Text))
        End If

        J001814.Text = StrConv(J001814.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001814.Text, Nothing) = False Then
            J001814.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001814
            End If
        Else
            J001814.Text = String.Format("{0:###,###,###,##0}", CDec(J001814.Text))
        End If

        ' Row 15, same pattern as row 01.
        J001015.Text = cm.StrCut(J001015.Text, J001015.MaxLength)  '男子定員
        J001115.Text = StrConv(J001115.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001115.Text, Nothing) = False Then
            J001115.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001115
            End If
        Else
            J001115.Text = String.Format("{0:##,##0}", CDec(J001115.Text))
        End If

        J001215.Text = cm.StrCut(J001215.Text, J001215.MaxLength)   '女子定員
        J001315.Text = cm.StrCut(J001315.Text, J001315.MaxLength)   '定員充足率
        J001415.Text = StrConv(J001415.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001415.Text, Nothing) = False Then
            J001415.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001415
            End If
        Else
            J001415.Text = String.Format("{0:#,##0}", CDec(J001415.Text))
        End If

        J001515.Text = cm.StrCut(J001515.Text, J001515.MaxLength)   '志願倍率
        J001615.Text = StrConv(J001615.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001615.Text, Nothing) = False Then
            J001615.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001615
            End If
        Else
            J001615.Text = String.Format("{0:#0.0}", CDec(J001615.Text))
        End If

        J001815.Text = StrConv(J001815.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001815.Text, Nothing) = False Then
            J001815.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001815
            End If
        Else
            J001815.Text = String.Format("{0:###,###,###,##0}", CDec(J001815.Text))
        End If


        ' Row 16, same pattern as row 01.
        J001016.Text = cm.StrCut(J001016.Text, J001016.MaxLength)  '男子定員
        J001116.Text = StrConv(J001116.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001116.Text, Nothing) = False Then
            J001116.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001116
            End If
        Else
            J001116.Text = String.Format("{0:##,##0}", CDec(J001116.Text))
        End If

        J001216.Text = cm.StrCut(J001216.Text, J001216.MaxLength)   '女子定員
        J001316.Text = cm.StrCut(J001316.Text, J001316.MaxLength)   '定員充足率
        J001416.Text = StrConv(J001416.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001416.Text, Nothing) = False Then
            J001416.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001416
            End If
        Else
            J001416.Text = String.Format("{0:#,##0}", CDec(J001416.Text))
        End If

        J001516.Text = cm.StrCut(J001516.Text, J001516.MaxLength)   '志願倍率
        J001616.Text = StrConv(J001616.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001616.Text, Nothing) = False Then
            J001616.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001616
            End If
        Else
            J001616.Text = String.Format("{0:#0.0}", CDec(J001616.Text))
        End If

        J001816.Text = StrConv(J001816.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001816.Text, Nothing) = False Then
            J001816.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001816
            End If
        Else
            J001816.Text = String.Format("{0:###,###,###,##0}", CDec(J001816.Text))
        End If


        ' Row 17, same pattern as row 01.
        J001017.Text = cm.StrCut(J001017.Text, J001017.MaxLength)  '男子定員
        J001117.Text = StrConv(J001117.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001117.Text, Nothing) = False Then
            J001117.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001117
            End If
        Else
            J001117.Text = String.Format("{0:##,##0}", CDec(J001117.Text))
        End If

        J001217.Text = cm.StrCut(J001217.Text, J001217.MaxLength)   '女子定員
        J001317.Text = cm.StrCut(J001317.Text, J001317.MaxLength)   '定員充足率
        J001417.Text = StrConv(J001417.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001417.Text, Nothing) = False Then
            J001417.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001417
            End If
        Else
            J001417.Text = String.Format("{0:#,##0}", CDec(J001417.Text))
        End If

        J001517.Text = cm.StrCut(J001517.Text, J001517.MaxLength)   '志願倍率
        J001617.Text = StrConv(J001617.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001617.Text, Nothing) = False Then
            J001617.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001617
            End If
        Else
            J001617.Text = String.Format("{0:#0.0}", CDec(J001617.Text))
        End If

        J001817.Text = StrConv(J001817.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001817.Text, Nothing) = False Then
            J001817.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001817
            End If
        Else
            J001817.Text = String.Format("{0:###,###,###,##0}", CDec(J001817.Text))
        End If


        ' Row 18, same pattern as row 01.
        J001018.Text = cm.StrCut(J001018.Text, J001018.MaxLength)  '男子定員
        J001118.Text = StrConv(J001118.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001118.Text, Nothing) = False Then
            J001118.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001118
            End If
        Else
            J001118.Text = String.Format("{0:##,##0}", CDec(J001118.Text))
        End If

        J001218.Text = cm.StrCut(J001218.Text, J001218.MaxLength)   '女子定員
        J001318.Text = cm.StrCut(J001318.Text, J001318.MaxLength)   '定員充足率
        J001418.Text = StrConv(J001418.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001418.Text, Nothing) = False Then
            J001418.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001418
            End If
        Else
            J001418.Text = String.Format("{0:#,##0}", CDec(J001418.Text))
        End If

        J001518.Text = cm.StrCut(J001518.Text, J001518.MaxLength)   '志願倍率
        J001618.Text = StrConv(J001618.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001618.Text, Nothing) = False Then
            J001618.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001618
            End If
        Else
            J001618.Text = String.Format("{0:#0.0}", CDec(J001618.Text))
        End If

        J001818.Text = StrConv(J001818.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001818.Text, Nothing) = False Then
            J001818.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001818
            End If
        Else
            J001818.Text = String.Format("{0:###,###,###,##0}", CDec(J001818.Text))
        End If


        ' Row 19, same pattern as row 01.
        J001019.Text = cm.StrCut(J001019.Text, J001019.MaxLength)  '男子定員
        J001119.Text = StrConv(J001119.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001119.Text, Nothing) = False Then
            J001119.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001119
            End If
        Else
            J001119.Text = String.Format("{0:##,##0}", CDec(J001119.Text))
        End If

        J001219.Text = cm.StrCut(J001219.Text, J001219.MaxLength)   '女子定員
        J001319.Text = cm.StrCut(J001319.Text, J001319.MaxLength)   '定員充足率
        J001419.Text = StrConv(J001419.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001419.Text, Nothing) = False Then
            J001419.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001419
            End If
        Else
            J001419.Text = String.Format("{0:#,##0}", CDec(J001419.Text))
        End If

        J001519.Text = cm.StrCut(J001519.Text, J001519.MaxLength)   '志願倍率
        J001619.Text = StrConv(J001619.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001619.Text, Nothing) = False Then
            J001619.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001619
            End If
        Else
            J001619.Text = String.Format("{0:#0.0}", CDec(J001619.Text))
        End If

        J001819.Text = StrConv(J001819.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001819.Text, Nothing) = False Then
            J001819.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001819
            End If
        Else
            J001819.Text = String.Format("{0:###,###,###,##0}", CDec(J001819.Text))
        End If


        ' Row 20 is the last row; after it only J0210 is checked before the result is decided.
        J001020.Text = cm.StrCut(J001020.Text, J001020.MaxLength)  '男子定員
        J001120.Text = StrConv(J001120.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001120.Text, Nothing) = False Then
            J001120.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001120
            End If
        Else
            J001120.Text = String.Format("{0:##,##0}", CDec(J001120.Text))
        End If

        J001220.Text = cm.StrCut(J001220.Text, J001220.MaxLength)   '女子定員
        J001320.Text = cm.StrCut(J001320.Text, J001320.MaxLength)   '定員充足率
        J001420.Text = StrConv(J001420.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001420.Text, Nothing) = False Then
            J001420.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001420
            End If
        Else
            J001420.Text = String.Format("{0:#,##0}", CDec(J001420.Text))
        End If

        J001520.Text = cm.StrCut(J001520.Text, J001520.MaxLength)   '志願倍率
        J001620.Text = StrConv(J001620.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001620.Text, Nothing) = False Then
            J001620.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001620
            End If
        Else
            J001620.Text = String.Format("{0:#0.0}", CDec(J001620.Text))
        End If

        J001820.Text = StrConv(J001820.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J001820.Text, Nothing) = False Then
            J001820.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J001820
            End If
        Else
            ' This is the last numeric box of the rows. A failure here takes the focus only when
            ' every earlier box parsed.
            J001820.Text = String.Format("{0:###,###,###,##0}", CDec(J001820.Text))
        End If


        '在籍者数（内書き外国人数）
        J0210.Text = StrConv(J0210.Text, VbStrConv.Narrow)
        ' J0210 is narrowed and checked like an 11xx box, and as the last check it takes the focus
        ' only when no other box failed.
        If Decimal.TryParse(J0210.Text, Nothing) = False Then
            J0210.Text = 0
            If flg = False Then
                flg = True
                ctlFocus = J0210
            End If
        Else
            ' It uses the same whole-number, grouped format as the 11xx boxes: "2048" becomes
            ' "2,048".
            J0210.Text = String.Format("{0:##,##0}", CDec(J0210.Text))
        End If


        ' flg is True when at least one numeric box failed. The boxes have already been rewritten
        ' by then, whichever way this branch goes.
        If flg = True Then
            ' One message is shown for all failures together; which boxes failed is shown only by
            ' the zeros they now hold and by the focus.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' ctlFocus was set together with flg, so it holds the first failing box.
            ctlFocus.Focus()
            ' The failed boxes keep "0" and the valid ones keep their reformatted text, so a later
            ' call on the unchanged page returns True.
            Return False
        End If

        ' True means every 11xx, 14xx, 16xx and 18xx box and J0210 parsed. The boxes that only go
        ' through cm.StrCut never affect this result.
        Return True

    End Function
#End Region
End Class
