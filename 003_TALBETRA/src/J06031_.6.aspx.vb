' Checks and normalises the numeric text boxes of a Web Forms page. Gamen_Check walks a fixed list
' of boxes in code order. For each box it narrows full-width characters and tests the text with
' the page's own IsNumeric, a Decimal.TryParse wrapper that hides VB's IsNumeric inside this
' class. It then rewrites the text either as a formatted whole number or as 0. The locals flg and
' obj are shared only across that walk: the first failing box is remembered, every box is still
' processed, and only at the end does the method report, focus that box and return False.
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms
Partial Public Class J06031画
    Inherits System.Web.UI.Page

#Region "Gamen_Check"
    ''' <summary>
    ''' Returns True only when every listed box held text that Decimal.TryParse could read. Whether
    ''' it passes or fails, each box leaves this method rewritten, so callers see normalised text
    ''' either way. The checks run strictly top to bottom, and that order, not the layout of the
    ''' page, decides which box gets focus on failure.
    ''' </summary>
    Private Function Gamen_Check() As Boolean

        ' Set by the first box that fails and never cleared during the call. It is the only input
        ' to the final decision, so one bad box anywhere makes the whole method return False.
        Dim flg As Boolean = False
        ' Holds the first failing box so it can be focused at the end. It stays Nothing when every
        ' box passes, which does no harm: it is read only under flg = True, and flg and obj are
        ' always set together.
        Dim obj As TextBox = Nothing


        '数値以外のデータがある場合の入力チェック
        J0011.Text = StrConv(J0011.Text, VbStrConv.Narrow)
        ' The narrowing on the line above runs first so that full-width digits such as '１２３' reach
        ' the test as '123' and pass. Empty text fails the test, so a blank box counts as an error
        ' and becomes 0 rather than being skipped.
        If Not IsNumeric(J0011.Text) Then
            ' An Integer assigned to Text becomes the string "0" through implicit conversion. The
            ' box shows 0 from now on, even though the method will return False because of it.
            J0011.Text = 0
            ' This guard keeps obj on the earliest failure. For example, if J0011 and J0024 are
            ' both bad, J0024 is also reset to 0, but focus still goes to J0011.
            If Not flg Then
                flg = True
                obj = J0011
            End If
        Else
            ' The value is rounded to a whole number with group separators, so '1234567.8' becomes
            ' '1,234,568'. Custom numeric formats round midpoints away from zero, so '2.5' shows
            ' as '3' and '-2.5' as '-3'. Digits beyond the pattern's placeholders are still
            ' printed and grouped: 12345678901234 becomes '12,345,678,901,234'.
            J0011.Text = String.Format("{0:###,###,###,##0}", CDec(J0011.Text))
        End If

        ' J0019 goes through the same narrow, test and reset steps as the other boxes; only its
        ' output format in the Else branch differs.
        J0019.Text = StrConv(J0019.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0019.Text) Then
            J0019.Text = 0
            If Not flg Then
                flg = True
                obj = J0019
            End If
        Else
            ' '#0' also rounds to a whole number but adds no group separators, so '1234.6' becomes
            ' '1235'. Zero still shows as '0' because of the final 0 placeholder.
            J0019.Text = String.Format("{0:#0}", CDec(J0019.Text))
        End If

        J0015.Text = StrConv(J0015.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0015.Text) Then
            J0015.Text = 0
            If Not flg Then
                flg = True
                obj = J0015
            End If
        Else
            ' After this rewrite the text may contain commas, as in '5,000'. On the next call it
            ' still counts as numeric, because Decimal.TryParse with default number styles accepts
            ' group separators. Running Gamen_Check twice on the same box therefore gives the same
            ' text.
            J0015.Text = String.Format("{0:###,###,###,##0}", CDec(J0015.Text))
        End If

        ' J0020 is the second of the first five boxes that is shown without separators; J0011,
        ' J0015 and J0024 use the grouped pattern.
        J0020.Text = StrConv(J0020.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0020.Text) Then
            J0020.Text = 0
            If Not flg Then
                flg = True
                obj = J0020
            End If
        Else
            ' '0' gives the same text as '#0' above for any value: a whole number with at least
            ' one digit and no separators. So '7.49' gives '7' and '7.5' gives '8'.
            J0020.Text = String.Format("{0:0}", CDec(J0020.Text))
        End If

        ' Negative input is kept and grouped: '-1500' becomes '-1,500'. No range or sign limit is
        ' applied anywhere in this method; only whether the text parses is checked.
        J0024.Text = StrConv(J0024.Text, VbStrConv.Narrow)
        If Not IsNumeric(J0024.Text) Then
            J0024.Text = 0
            If Not flg Then
                flg = True
                obj = J0024
            End If
        Else
            J0024.Text = String.Format("{0:###,###,###,##0}", CDec(J0024.Text))
        End If

        ' From here the boxes come in blocks. For each suffix starting at 01 there are three boxes
        ' whose names differ only in the 42, 47 or 48 part, checked in that order, and each group
        ' ends with three closing boxes. Every block uses the same grouped format and the same
        ' reset-and-flag rule as J0011.
        J104201.Text = StrConv(J104201.Text, VbStrConv.Narrow)
        If Not IsNumeric(J104201.Text) Then
            J104201.Text = 0
            If Not flg Then
                flg = True
                obj = J104201
            End If
        Else
            J104201.Text = String.Format("{0:###,###,###,##0}", CDec(J104201.Text))
        End If

        J104701.Text = StrConv(J104701.Text, VbStrConv.Narrow)
        If Not IsNumeric(J104701.Text) Then
            J104701.Text = 0
            If Not flg Then
                flg = True
                obj = J104701
            End If
        Else
            J104701.Text = String.Format("{0:###,###,###,##0}", CDec(J104701.Text))
        End If

        J104801.Text = StrConv(J104801.Text, VbStrConv.Narrow)
        ' Text whose value is outside Decimal's range, such as a 40-digit number, fails TryParse.
        ' It is reset to 0 like any other non-numeric input, so CDec below never sees it.
        If Not IsNumeric(J104801.Text) Then
            J104801.Text = 0
            If Not flg Then
                flg = True
                obj = J104801
            End If
        Else
            J104801.Text = String.Format("{0:###,###,###,##0}", CDec(J104801.Text))
        End If

        J104202.Text = StrConv(J104202.Text, VbStrConv.Narrow)
        If Not IsNumeric(J104202.Text) Then
            J104202.Text = 0
            If Not flg Then
                flg = True
                obj = J104202
            End If
        Else
            J104202.Text = String.Format("{0:###,###,###,##0}", CDec(J104202.Text))
        End If

        J104702.Text = StrConv(J104702.Text, VbStrConv.Narrow)
        If Not IsNumeric(J104702.Text) Then
            J104702.Text = 0
            If Not flg Then
                flg = True
                obj = J104702
            End If
        Else
            J104702.Text = String.Format("{0:###,###,###,##0}", CDec(J104702.Text))
        End If

        J104802.Text = StrConv(J104802.Text, VbStrConv.Narrow)
        If Not IsNumeric(J104802.Text) Then
            J104802.Text = 0
            If Not flg Then
                flg = True
                obj = J104802
            End If
        Else
            J104802.Text = String.Format("{0:###,###,###,##0}", CDec(J104802.Text))
        End If

        J104203.Text = StrConv(J104203.Text, VbStrConv.Narrow)
        ' Leading and trailing spaces are accepted by the test, so ' 12 ' passes and is stored
        ' back as '12' without the spaces.
        If Not IsNumeric(J104203.Text) Then
            J104203.Text = 0
            If Not flg Then
                flg = True
                obj = J104203
            End If
        Else
            J104203.Text = String.Format("{0:###,###,###,##0}", CDec(J104203.Text))
        End If

        J104703.Text = StrConv(J104703.Text, VbStrConv.Narrow)
        If Not IsNumeric(J104703.Text) Then
            J104703.Text = 0
            If Not flg Then
                flg = True
                obj = J104703
            End If
        Else
            J104703.Text = String.Format("{0:###,###,###,##0}", CDec(J104703.Text))
        End If

        J104803.Text = StrConv(J104803.Text, VbStrConv.Narrow)
        If Not IsNumeric(J104803.Text) Then
            J104803.Text = 0
            If Not flg Then
                flg = True
                obj = J104803
            End If
        Else
            J104803.Text = String.Format("{0:###,###,###,##0}", CDec(J104803.Text))
        End If

        J104204.Text = StrConv(J104204.Text, VbStrConv.Narrow)
        If Not IsNumeric(J104204.Text) Then
            J104204.Text = 0
            If Not flg Then
                flg = True
                obj = J104204
            End If
        Else
            J104204.Text = String.Format("{0:###,###,###,##0}", CDec(J104204.Text))
        End If

        J104704.Text = StrConv(J104704.Text, VbStrConv.Narrow)
        If Not IsNumeric(J104704.Text) Then
            J104704.Text = 0
            If Not flg Then
                flg = True
                obj = J104704
            End If
        Else
            J104704.Text = String.Format("{0:###,###,###,##0}", CDec(J104704.Text))
        End If

        J104804.Text = StrConv(J104804.Text, VbStrConv.Narrow)
        If Not IsNumeric(J104804.Text) Then
            J104804.Text = 0
            If Not flg Then
                flg = True
                obj = J104804
            End If
        Else
            J104804.Text = String.Format("{0:###,###,###,##0}", CDec(J104804.Text))
        End If

        ' Decimal parsing does not check where group separators sit, so '1,2,3' passes as 123 and
        ' is rewritten as '123'.
        J104205.Text = StrConv(J104205.Text, VbStrConv.Narrow)
        If Not IsNumeric(J104205.Text) Then
            J104205.Text = 0
            If Not flg Then
                flg = True
                obj = J104205
            End If
        Else
            J104205.Text = String.Format("{0:###,###,###,##0}", CDec(J104205.Text))
        End If

        J104705.Text = StrConv(J104705.Text, VbStrConv.Narrow)
        If Not IsNumeric(J104705.Text) Then
            J104705.Text = 0
            If Not flg Then
                flg = True
                obj = J104705
            End If
        Else
            J104705.Text = String.Format("{0:###,###,###,##0}", CDec(J104705.Text))
        End If

        J104805.Text = StrConv(J104805.Text, VbStrConv.Narrow)
        If Not IsNumeric(J104805.Text) Then
            J104805.Text = 0
            If Not flg Then
                flg = True
                obj = J104805
            End If
        Else
            J104805.Text = String.Format("{0:###,###,###,##0}", CDec(J104805.Text))
        End If

        J104206.Text = StrConv(J104206.Text, VbStrConv.Narrow)
        If Not IsNumeric(J104206.Text) Then
            J104206.Text = 0
            If Not flg Then
                flg = True
                obj = J104206
            End If
        Else
            J104206.Text = String.Format("{0:###,###,###,##0}", CDec(J104206.Text))
        End If

        J104706.Text = StrConv(J104706.Text, VbStrConv.Narrow)
        If Not IsNumeric(J104706.Text) Then
            J104706.Text = 0
            If Not flg Then
                flg = True
                obj = J104706
            End If
        Else
            J104706.Text = String.Format("{0:###,###,###,##0}", CDec(J104706.Text))
        End If

        J104806.Text = StrConv(J104806.Text, VbStrConv.Narrow)
        If Not IsNumeric(J104806.Text) Then
            J104806.Text = 0
            If Not flg Then
                flg = True
                obj = J104806
            End If
        Else
            J104806.Text = String.Format("{0:###,###,###,##0}", CDec(J104806.Text))
        End If

        J104207.Text = StrConv(J104207.Text, VbStrConv.Narrow)
        If Not IsNumeric(J104207.Text) Then
            J104207.Text = 0
            If Not flg Then
                flg = True
                obj = J104207
            End If
        Else
            J104207.Text = String.Format("{0:###,###,###,##0}", CDec(J104207.Text))
        End If

        J104707.Text = StrConv(J104707.Text, VbStrConv.Narrow)
        If Not IsNumeric(J104707.Text) Then
            J104707.Text = 0
            If Not flg Then
                flg = True
                obj = J104707
            End If
        Else
            J104707.Text = String.Format("{0:###,###,###,##0}", CDec(J104707.Text))
        End If

        J104807.Text = StrConv(J104807.Text, VbStrConv.Narrow)
        If Not IsNumeric(J104807.Text) Then
            J104807.Text = 0
            If Not flg Then
                flg = True
                obj = J104807
            End If
        Else
            J104807.Text = String.Format("{0:###,###,###,##0}", CDec(J104807.Text))
        End If

        ' The default number styles also allow a trailing sign, so '5-' passes as minus five and
        ' is stored back as '-5'.
        J104208.Text = StrConv(J104208.Text, VbStrConv.Narrow)
        If Not IsNumeric(J104208.Text) Then
            J104208.Text = 0
            If Not flg Then
                flg = True
                obj = J104208
            End If
        Else
            J104208.Text = String.Format("{0:###,###,###,##0}", CDec(J104208.Text))
        End If

        J104708.Text = StrConv(J104708.Text, VbStrConv.Narrow)
        If Not IsNumeric(J104708.Text) Then
            J104708.Text = 0
            If Not flg Then
                flg = True
                obj = J104708
            End If
        Else
            J104708.Text = String.Format("{0:###,###,###,##0}", CDec(J104708.Text))
        End If

        J104808.Text = StrConv(J104808.Text, VbStrConv.Narrow)
        If Not IsNumeric(J104808.Text) Then
            J104808.Text = 0
            If Not flg Then
                flg = True
                obj = J104808
            End If
        Else
            J104808.Text = String.Format("{0:###,###,###,##0}", CDec(J104808.Text))
        End If

        J104209.Text = StrConv(J104209.Text, VbStrConv.Narrow)
        If Not IsNumeric(J104209.Text) Then
            J104209.Text = 0
            If Not flg Then
                flg = True
                obj = J104209
            End If
        Else
            J104209.Text = String.Format("{0:###,###,###,##0}", CDec(J104209.Text))
        End If

        J104709.Text = StrConv(J104709.Text, VbStrConv.Narrow)
        If Not IsNumeric(J104709.Text) Then
            J104709.Text = 0
            If Not flg Then
                flg = True
                obj = J104709
            End If
        Else
            J104709.Text = String.Format("{0:###,###,###,##0}", CDec(J104709.Text))
        End If

        J104809.Text = StrConv(J104809.Text, VbStrConv.Narrow)
        If Not IsNumeric(J104809.Text) Then
            J104809.Text = 0
            If Not flg Then
                flg = True
                obj = J104809
            End If
        Else
            J104809.Text = String.Format("{0:###,###,###,##0}", CDec(J104809.Text))
        End If

        ' J1212, J1217 and J1218 close the first group after the suffix-09 boxes. A failure among
        ' them gets focus only when no box above it has failed.
        J1212.Text = StrConv(J1212.Text, VbStrConv.Narrow)
        If Not IsNumeric(J1212.Text) Then
            J1212.Text = 0
            If Not flg Then
                flg = True
                obj = J1212
            End If
        Else
            J1212.Text = String.Format("{0:###,###,###,##0}", CDec(J1212.Text))
        End If

        J1217.Text = StrConv(J1217.Text, VbStrConv.Narrow)
        If Not IsNumeric(J1217.Text) Then
            J1217.Text = 0
            If Not flg Then
                flg = True
                obj = J1217
            End If
        Else
            J1217.Text = String.Format("{0:###,###,###,##0}", CDec(J1217.Text))
        End If

        J1218.Text = StrConv(J1218.Text, VbStrConv.Narrow)
        If Not IsNumeric(J1218.Text) Then
            J1218.Text = 0
            If Not flg Then
                flg = True
                obj = J1218
            End If
        Else
            J1218.Text = String.Format("{0:###,###,###,##0}", CDec(J1218.Text))
        End If

        ' The second group repeats the first group's layout with the leading digit 2: suffixes 01
        ' to 09 for the 42, 47 and 48 boxes, then J2212, J2217 and J2218.
        J204201.Text = StrConv(J204201.Text, VbStrConv.Narrow)
        If Not IsNumeric(J204201.Text) Then
            J204201.Text = 0
            If Not flg Then
                flg = True
                obj = J204201
            End If
        Else
            J204201.Text = String.Format("{0:###,###,###,##0}", CDec(J204201.Text))
        End If

        J204701.Text = StrConv(J204701.Text, VbStrConv.Narrow)
        If Not IsNumeric(J204701.Text) Then
            J204701.Text = 0
            If Not flg Then
                flg = True
                obj = J204701
            End If
        Else
            J204701.Text = String.Format("{0:###,###,###,##0}", CDec(J204701.Text))
        End If

        J204801.Text = StrConv(J204801.Text, VbStrConv.Narrow)
        If Not IsNumeric(J204801.Text) Then
            J204801.Text = 0
            If Not flg Then
                flg = True
                obj = J204801
            End If
        Else
            J204801.Text = String.Format("{0:###,###,###,##0}", CDec(J204801.Text))
        End If

        ' A failure here loses focus to any failure in the first group. If J104805 and J204202 are
        ' both bad, J104805 is focused, but J204202 is still reset to 0 so both show the reset.
        J204202.Text = StrConv(J204202.Text, VbStrConv.Narrow)
        If Not IsNumeric(J204202.Text) Then
            J204202.Text = 0
            If Not flg Then
                flg = True
                obj = J204202
            End If
        Else
            J204202.Text = String.Format("{0:###,###,###,##0}", CDec(J204202.Text))
        End If

        J204702.Text = StrConv(J204702.Text, VbStrConv.Narrow)
        If Not IsNumeric(J204702.Text) Then
            J204702.Text = 0
            If Not flg Then
                flg = True
                obj = J204702
            End If
        Else
            J204702.Text = String.Format("{0:###,###,###,##0}", CDec(J204702.Text))
        End If

        J204802.Text = StrConv(J204802.Text, VbStrConv.Narrow)
        If Not IsNumeric(J204802.Text) Then
            J204802.Text = 0
            If Not flg Then
                flg = True
                obj = J204802
            End If
        Else
            J204802.Text = String.Format("{0:###,###,###,##0}", CDec(J204802.Text))
        End If

        J204203.Text = StrConv(J204203.Text, VbStrConv.Narrow)
        If Not IsNumeric(J204203.Text) Then
            J204203.Text = 0
            If Not flg Then
                flg = True
                obj = J204203
            End If
        Else
            J204203.Text = String.Format("{0:###,###,###,##0}", CDec(J204203.Text))
        End If

        J204703.Text = StrConv(J204703.Text, VbStrConv.Narrow)
        If Not IsNumeric(J204703.Text) Then
            J204703.Text = 0
            If Not flg Then
                flg = True
                obj = J204703
            End If
        Else
            J204703.Text = String.Format("{0:###,###,###,##0}", CDec(J204703.Text))
        End If

        J204803.Text = StrConv(J204803.Text, VbStrConv.Narrow)
        If Not IsNumeric(J204803.Text) Then
            J204803.Text = 0
            If Not flg Then
                flg = True
                obj = J204803
            End If
        Else
            J204803.Text = String.Format("{0:###,###,###,##0}", CDec(J204803.Text))
        End If

        J204204.Text = StrConv(J204204.Text, VbStrConv.Narrow)
        If Not IsNumeric(J204204.Text) Then
            J204204.Text = 0
            If Not flg Then
                flg = True
                obj = J204204
            End If
        Else
            J204204.Text = String.Format("{0:###,###,###,##0}", CDec(J204204.Text))
        End If

        J204704.Text = StrConv(J204704.Text, VbStrConv.Narrow)
        If Not IsNumeric(J204704.Text) Then
            J204704.Text = 0
            If Not flg Then
                flg = True
                obj = J204704
            End If
        Else
            J204704.Text = String.Format("{0:###,###,###,##0}", CDec(J204704.Text))
        End If

        J204804.Text = StrConv(J204804.Text, VbStrConv.Narrow)
        If Not IsNumeric(J204804.Text) Then
            J204804.Text = 0
            If Not flg Then
                flg = True
                obj = J204804
            End If
        Else
            J204804.Text = String.Format("{0:###,###,###,##0}", CDec(J204804.Text))
        End If

        J204205.Text = StrConv(J204205.Text, VbStrConv.Narrow)
        If Not IsNumeric(J204205.Text) Then
            J204205.Text = 0
            If Not flg Then
                flg = True
                obj = J204205
            End If
        Else
            J204205.Text = String.Format("{0:###,###,###,##0}", CDec(J204205.Text))
        End If

        J204705.Text = StrConv(J204705.Text, VbStrConv.Narrow)
        If Not IsNumeric(J204705.Text) Then
            J204705.Text = 0
            If Not flg Then
                flg = True
                obj = J204705
            End If
        Else
            J204705.Text = String.Format("{0:###,###,###,##0}", CDec(J204705.Text))
        End If

        J204805.Text = StrConv(J204805.Text, VbStrConv.Narrow)
        If Not IsNumeric(J204805.Text) Then
            J204805.Text = 0
            If Not flg Then
                flg = True
                obj = J204805
            End If
        Else
            J204805.Text = String.Format("{0:###,###,###,##0}", CDec(J204805.Text))
        End If

        ' The test accepts fractions, but the display does not keep them: '0.4' passes and is
        ' shown as '0'. After this method the box no longer holds the fraction the user typed.
        J204206.Text = StrConv(J204206.Text, VbStrConv.Narrow)
        If Not IsNumeric(J204206.Text) Then
            J204206.Text = 0
            If Not flg Then
                flg = True
                obj = J204206
            End If
        Else
            J204206.Text = String.Format("{0:###,###,###,##0}", CDec(J204206.Text))
        End If

        J204706.Text = StrConv(J204706.Text, VbStrConv.Narrow)
        If Not IsNumeric(J204706.Text) Then
            J204706.Text = 0
            If Not flg Then
                flg = True
                obj = J204706
            End If
        Else
            J204706.Text = String.Format("{0:###,###,###,##0}", CDec(J204706.Text))
        End If

        J204806.Text = StrConv(J204806.Text, VbStrConv.Narrow)
        If Not IsNumeric(J204806.Text) Then
            J204806.Text = 0
            If Not flg Then
                flg = True
                obj = J204806
            End If
        Else
            J204806.Text = String.Format("{0:###,###,###,##0}", CDec(J204806.Text))
        End If

        J204207.Text = StrConv(J204207.Text, VbStrConv.Narrow)
        If Not IsNumeric(J204207.Text) Then
            J204207.Text = 0
            If Not flg Then
                flg = True
                obj = J204207
            End If
        Else
            J204207.Text = String.Format("{0:###,###,###,##0}", CDec(J204207.Text))
        End If

        J204707.Text = StrConv(J204707.Text, VbStrConv.Narrow)
        If Not IsNumeric(J204707.Text) Then
            J204707.Text = 0
            If Not flg Then
                flg = True
                obj = J204707
            End If
        Else
            J204707.Text = String.Format("{0:###,###,###,##0}", CDec(J204707.Text))
        End If

        J204807.Text = StrConv(J204807.Text, VbStrConv.Narrow)
        If Not IsNumeric(J204807.Text) Then
            J204807.Text = 0
            If Not flg Then
                flg = True
                obj = J204807
            End If
        Else
            J204807.Text = String.Format("{0:###,###,###,##0}", CDec(J204807.Text))
        End If

        J204208.Text = StrConv(J204208.Text, VbStrConv.Narrow)
        If Not IsNumeric(J204208.Text) Then
            J204208.Text = 0
            If Not flg Then
                flg = True
                obj = J204208
            End If
        Else
            J204208.Text = String.Format("{0:###,###,###,##0}", CDec(J204208.Text))
        End If

        ' Each block names its box six times, including the obj assignment. When a block is copied
        ' for a new box, a name left unchanged there would reformat or focus the wrong control.
        J204708.Text = StrConv(J204708.Text, VbStrConv.Narrow)
        If Not IsNumeric(J204708.Text) Then
            J204708.Text = 0
            If Not flg Then
                flg = True
                obj = J204708
            End If
        Else
            J204708.Text = String.Format("{0:###,###,###,##0}", CDec(J204708.Text))
        End If

        J204808.Text = StrConv(J204808.Text, VbStrConv.Narrow)
        If Not IsNumeric(J204808.Text) Then
            J204808.Text = 0
            If Not flg Then
                flg = True
                obj = J204808
            End If
        Else
            J204808.Text = String.Format("{0:###,###,###,##0}", CDec(J204808.Text))
        End If

        J204209.Text = StrConv(J204209.Text, VbStrConv.Narrow)
        If Not IsNumeric(J204209.Text) Then
            J204209.Text = 0
            If Not flg Then
                flg = True
                obj = J204209
            End If
        Else
            J204209.Text = String.Format("{0:###,###,###,##0}", CDec(J204209.Text))
        End If

        J204709.Text = StrConv(J204709.Text, VbStrConv.Narrow)
        If Not IsNumeric(J204709.Text) Then
            J204709.Text = 0
            If Not flg Then
                flg = True
                obj = J204709
            End If
        Else
            J204709.Text = String.Format("{0:###,###,###,##0}", CDec(J204709.Text))
        End If

        J204809.Text = StrConv(J204809.Text, VbStrConv.Narrow)
        If Not IsNumeric(J204809.Text) Then
            J204809.Text = 0
            If Not flg Then
                flg = True
                obj = J204809
            End If
        Else
            J204809.Text = String.Format("{0:###,###,###,##0}", CDec(J204809.Text))
        End If

        J2212.Text = StrConv(J2212.Text, VbStrConv.Narrow)
        If Not IsNumeric(J2212.Text) Then
            J2212.Text = 0
            If Not flg Then
                flg = True
                obj = J2212
            End If
        Else
            J2212.Text = String.Format("{0:###,###,###,##0}", CDec(J2212.Text))
        End If

        J2217.Text = StrConv(J2217.Text, VbStrConv.Narrow)
        If Not IsNumeric(J2217.Text) Then
            J2217.Text = 0
            If Not flg Then
                flg = True
                obj = J2217
            End If
        Else
            J2217.Text = String.Format("{0:###,###,###,##0}", CDec(J2217.Text))
        End If

        J2218.Text = StrConv(J2218.Text, VbStrConv.Narrow)
        If Not IsNumeric(J2218.Text) Then
            J2218.Text = 0
            If Not flg Then
                flg = True
                obj = J2218
            End If
        Else
            J2218.Text = String.Format("{0:###,###,###,##0}", CDec(J2218.Text))
        End If

        ' The third group covers suffixes 01 to 07 only, so it holds fewer boxes than the first
        ' two groups. Its closing boxes J3212, J3217 and J3218 follow the suffix-07 entries.
        J304201.Text = StrConv(J304201.Text, VbStrConv.Narrow)
        If Not IsNumeric(J304201.Text) Then
            J304201.Text = 0
            If Not flg Then
                flg = True
                obj = J304201
            End If
        Else
            J304201.Text = String.Format("{0:###,###,###,##0}", CDec(J304201.Text))
        End If

        J304701.Text = StrConv(J304701.Text, VbStrConv.Narrow)
        If Not IsNumeric(J304701.Text) Then
            J304701.Text = 0
            If Not flg Then
                flg = True
                obj = J304701
            End If
        Else
            J304701.Text = String.Format("{0:###,###,###,##0}", CDec(J304701.Text))
        End If

        J304801.Text = StrConv(J304801.Text, VbStrConv.Narrow)
        If Not IsNumeric(J304801.Text) Then
            J304801.Text = 0
            If Not flg Then
                flg = True
                obj = J304801
            End If
        Else
            J304801.Text = String.Format("{0:###,###,###,##0}", CDec(J304801.Text))
        End If

        J304202.Text = StrConv(J304202.Text, VbStrConv.Narrow)
        If Not IsNumeric(J304202.Text) Then
            J304202.Text = 0
            If Not flg Then
                flg = True
                obj = J304202
            End If
        Else
            J304202.Text = String.Format("{0:###,###,###,##0}", CDec(J304202.Text))
        End If

        J304702.Text = StrConv(J304702.Text, VbStrConv.Narrow)
        If Not IsNumeric(J304702.Text) Then
            J304702.Text = 0
            If Not flg Then
                flg = True
                obj = J304702
            End If
        Else
            J304702.Text = String.Format("{0:###,###,###,##0}", CDec(J304702.Text))
        End If

        J304802.Text = StrConv(J304802.Text, VbStrConv.Narrow)
        If Not IsNumeric(J304802.Text) Then
            J304802.Text = 0
            If Not flg Then
                flg = True
                obj = J304802
            End If
        Else
            J304802.Text = String.Format("{0:###,###,###,##0}", CDec(J304802.Text))
        End If

        ' Each block reads and writes only its own box, and no box's value feeds another here.
        ' Reordering blocks therefore changes only which failing box gets focus, not any displayed
        ' value.
        J304203.Text = StrConv(J304203.Text, VbStrConv.Narrow)
        If Not IsNumeric(J304203.Text) Then
            J304203.Text = 0
            If Not flg Then
                flg = True
                obj = J304203
            End If
        Else
            J304203.Text = String.Format("{0:###,###,###,##0}", CDec(J304203.Text))
        End If

        J304703.Text = StrConv(J304703.Text, VbStrConv.Narrow)
        If Not IsNumeric(J304703.Text) Then
            J304703.Text = 0
            If Not flg Then
                flg = True
                obj = J304703
            End If
        Else
            J304703.Text = String.Format("{0:###,###,###,##0}", CDec(J304703.Text))
        End If

        J304803.Text = StrConv(J304803.Text, VbStrConv.Narrow)
        If Not IsNumeric(J304803.Text) Then
            J304803.Text = 0
            If Not flg Then
                flg = True
                obj = J304803
            End If
        Else
            J304803.Text = String.Format("{0:###,###,###,##0}", CDec(J304803.Text))
        End If

        J304204.Text = StrConv(J304204.Text, VbStrConv.Narrow)
        If Not IsNumeric(J304204.Text) Then
            J304204.Text = 0
            If Not flg Then
                flg = True
                obj = J304204
            End If
        Else
            J304204.Text = String.Format("{0:###,###,###,##0}", CDec(J304204.Text))
        End If

        J304704.Text = StrConv(J304704.Text, VbStrConv.Narrow)
        If Not IsNumeric(J304704.Text) Then
            J304704.Text = 0
            If Not flg Then
                flg = True
                obj = J304704
            End If
        Else
            J304704.Text = String.Format("{0:###,###,###,##0}", CDec(J304704.Text))
        End If

        J304804.Text = StrConv(J304804.Text, VbStrConv.Narrow)
        If Not IsNumeric(J304804.Text) Then
            J304804.Text = 0
            If Not flg Then
                flg = True
                obj = J304804
            End If
        Else
            J304804.Text = String.Format("{0:###,###,###,##0}", CDec(J304804.Text))
        End If

        J304205.Text = StrConv(J304205.Text, VbStrConv.Narrow)
        If Not IsNumeric(J304205.Text) Then
            J304205.Text = 0
            If Not flg Then
                flg = True
                obj = J304205
            End If
        Else
            J304205.Text = String.Format("{0:###,###,###,##0}", CDec(J304205.Text))
        End If

        J304705.Text = StrConv(J304705.Text, VbStrConv.Narrow)
        If Not IsNumeric(J304705.Text) Then
            J304705.Text = 0
            If Not flg Then
                flg = True
                obj = J304705
            End If
        Else
            J304705.Text = String.Format("{0:###,###,###,##0}", CDec(J304705.Text))
        End If

        J304805.Text = StrConv(J304805.Text, VbStrConv.Narrow)
        If Not IsNumeric(J304805.Text) Then
            J304805.Text = 0
            If Not flg Then
                flg = True
                obj = J304805
            End If
        Else
            J304805.Text = String.Format("{0:###,###,###,##0}", CDec(J304805.Text))
        End If

        J304206.Text = StrConv(J304206.Text, VbStrConv.Narrow)
        If Not IsNumeric(J304206.Text) Then
            J304206.Text = 0
            If Not flg Then
                flg = True
                obj = J304206
            End If
        Else
            J304206.Text = String.Format("{0:###,###,###,##0}", CDec(J304206.Text))
        End If

        J304706.Text = StrConv(J304706.Text, VbStrConv.Narrow)
        If Not IsNumeric(J304706.Text) Then
            J304706.Text = 0
            If Not flg Then
                flg = True
                obj = J304706
            End If
        Else
            J304706.Text = String.Format("{0:###,###,###,##0}", CDec(J304706.Text))
        End If

        J304806.Text = StrConv(J304806.Text, VbStrConv.Narrow)
        If Not IsNumeric(J304806.Text) Then
            J304806.Text = 0
            If Not flg Then
                flg = True
                obj = J304806
            End If
        Else
            J304806.Text = String.Format("{0:###,###,###,##0}", CDec(J304806.Text))
        End If

        J304207.Text = StrConv(J304207.Text, VbStrConv.Narrow)
        If Not IsNumeric(J304207.Text) Then
            J304207.Text = 0
            If Not flg Then
                flg = True
                obj = J304207
            End If
        Else
            J304207.Text = String.Format("{0:###,###,###,##0}", CDec(J304207.Text))
        End If

        J304707.Text = StrConv(J304707.Text, VbStrConv.Narrow)
        If Not IsNumeric(J304707.Text) Then
            J304707.Text = 0
            If Not flg Then
                flg = True
                obj = J304707
            End If
        Else
            J304707.Text = String.Format("{0:###,###,###,##0}", CDec(J304707.Text))
        End If

        J304807.Text = StrConv(J304807.Text, VbStrConv.Narrow)
        If Not IsNumeric(J304807.Text) Then
            J304807.Text = 0
            If Not flg Then
                flg = True
                obj = J304807
            End If
        Else
            J304807.Text = String.Format("{0:###,###,###,##0}", CDec(J304807.Text))
        End If

        J3212.Text = StrConv(J3212.Text, VbStrConv.Narrow)
        If Not IsNumeric(J3212.Text) Then
            J3212.Text = 0
            If Not flg Then
                flg = True
                obj = J3212
            End If
        Else
            J3212.Text = String.Format("{0:###,###,###,##0}", CDec(J3212.Text))
        End If

        J3217.Text = StrConv(J3217.Text, VbStrConv.Narrow)
        If Not IsNumeric(J3217.Text) Then
            J3217.Text = 0
            If Not flg Then
                flg = True
                obj = J3217
            End If
        Else
            J3217.Text = String.Format("{0:###,###,###,##0}", CDec(J3217.Text))
        End If

        J3218.Text = StrConv(J3218.Text, VbStrConv.Narrow)
        If Not IsNumeric(J3218.Text) Then
            J3218.Text = 0
            If Not flg Then
                flg = True
                obj = J3218
            End If
        Else
            J3218.Text = String.Format("{0:###,###,###,##0}", CDec(J3218.Text))
        End If

        ' The fourth group has the same shape as the third: suffixes 01 to 07, then J4212, J4217
        ' and J4218, the last boxes checked before the result is decided.
        J404201.Text = StrConv(J404201.Text, VbStrConv.Narrow)
        If Not IsNumeric(J404201.Text) Then
            J404201.Text = 0
            If Not flg Then
                flg = True
                obj = J404201
            End If
        Else
            J404201.Text = String.Format("{0:###,###,###,##0}", CDec(J404201.Text))
        End If

        J404701.Text = StrConv(J404701.Text, VbStrConv.Narrow)
        If Not IsNumeric(J404701.Text) Then
            J404701.Text = 0
            If Not flg Then
                flg = True
                obj = J404701
            End If
        Else
            J404701.Text = String.Format("{0:###,###,###,##0}", CDec(J404701.Text))
        End If

        J404801.Text = StrConv(J404801.Text, VbStrConv.Narrow)
        If Not IsNumeric(J404801.Text) Then
            J404801.Text = 0
            If Not flg Then
                flg = True
                obj = J404801
            End If
        Else
            J404801.Text = String.Format("{0:###,###,###,##0}", CDec(J404801.Text))
        End If

        J404202.Text = StrConv(J404202.Text, VbStrConv.Narrow)
        If Not IsNumeric(J404202.Text) Then
            J404202.Text = 0
            If Not flg Then
                flg = True
                obj = J404202
            End If
        Else
            J404202.Text = String.Format("{0:###,###,###,##0}", CDec(J404202.Text))
        End If

        J404702.Text = StrConv(J404702.Text, VbStrConv.Narrow)
        If Not IsNumeric(J404702.Text) Then
            J404702.Text = 0
            If Not flg Then
                flg = True
                obj = J404702
            End If
        Else
            J404702.Text = String.Format("{0:###,###,###,##0}", CDec(J404702.Text))
        End If

        J404802.Text = StrConv(J404802.Text, VbStrConv.Narrow)
        If Not IsNumeric(J404802.Text) Then
            J404802.Text = 0
            If Not flg Then
                flg = True
                obj = J404802
            End If
        Else
            J404802.Text = String.Format("{0:###,###,###,##0}", CDec(J404802.Text))
        End If

        ' The reset value 0 is itself numeric. A box that failed on this call passes on the next
        ' one unless the user edits it, and the format step then shows it as '0'.
        J404203.Text = StrConv(J404203.Text, VbStrConv.Narrow)
        If Not IsNumeric(J404203.Text) Then
            J404203.Text = 0
            If Not flg Then
                flg = True
                obj = J404203
            End If
        Else
            J404203.Text = String.Format("{0:###,###,###,##0}", CDec(J404203.Text))
        End If

        J404703.Text = StrConv(J404703.Text, VbStrConv.Narrow)
        If Not IsNumeric(J404703.Text) Then
            J404703.Text = 0
            If Not flg Then
                flg = True
                obj = J404703
            End If
        Else
            J404703.Text = String.Format("{0:###,###,###,##0}", CDec(J404703.Text))
        End If

        J404803.Text = StrConv(J404803.Text, VbStrConv.Narrow)
        If Not IsNumeric(J404803.Text) Then
            J404803.Text = 0
            If Not flg Then
                flg = True
                obj = J404803
            End If
        Else
            J404803.Text = String.Format("{0:###,###,###,##0}", CDec(J404803.Text))
        End If

        J404204.Text = StrConv(J404204.Text, VbStrConv.Narrow)
        If Not IsNumeric(J404204.Text) Then
            J404204.Text = 0
            If Not flg Then
                flg = True
                obj = J404204
            End If
        Else
            J404204.Text = String.Format("{0:###,###,###,##0}", CDec(J404204.Text))
        End If

        J404704.Text = StrConv(J404704.Text, VbStrConv.Narrow)
        If Not IsNumeric(J404704.Text) Then
            J404704.Text = 0
            If Not flg Then
                flg = True
                obj = J404704
            End If
        Else
            J404704.Text = String.Format("{0:###,###,###,##0}", CDec(J404704.Text))
        End If

        J404804.Text = StrConv(J404804.Text, VbStrConv.Narrow)
        If Not IsNumeric(J404804.Text) Then
            J404804.Text = 0
            If Not flg Then
                flg = True
                obj = J404804
            End If
        Else
            J404804.Text = String.Format("{0:###,###,###,##0}", CDec(J404804.Text))
        End If

        J404205.Text = StrConv(J404205.Text, VbStrConv.Narrow)
        If Not IsNumeric(J404205.Text) Then
            J404205.Text = 0
            If Not flg Then
                flg = True
                obj = J404205
            End If
        Else
            J404205.Text = String.Format("{0:###,###,###,##0}", CDec(J404205.Text))
        End If

        J404705.Text = StrConv(J404705.Text, VbStrConv.Narrow)
        If Not IsNumeric(J404705.Text) Then
            J404705.Text = 0
            If Not flg Then
                flg = True
                obj = J404705
            End If
        Else
            J404705.Text = String.Format("{0:###,###,###,##0}", CDec(J404705.Text))
        End If

        J404805.Text = StrConv(J404805.Text, VbStrConv.Narrow)
        If Not IsNumeric(J404805.Text) Then
            J404805.Text = 0
            If Not flg Then
                flg = True
                obj = J404805
            End If
        Else
            J404805.Text = String.Format("{0:###,###,###,##0}", CDec(J404805.Text))
        End If

        J404206.Text = StrConv(J404206.Text, VbStrConv.Narrow)
        If Not IsNumeric(J404206.Text) Then
            J404206.Text = 0
            If Not flg Then
                flg = True
                obj = J404206
            End If
        Else
            J404206.Text = String.Format("{0:###,###,###,##0}", CDec(J404206.Text))
        End If

        J404706.Text = StrConv(J404706.Text, VbStrConv.Narrow)
        If Not IsNumeric(J404706.Text) Then
            J404706.Text = 0
            If Not flg Then
                flg = True
                obj = J404706
            End If
        Else
            J404706.Text = String.Format("{0:###,###,###,##0}", CDec(J404706.Text))
        End If

        J404806.Text = StrConv(J404806.Text, VbStrConv.Narrow)
        If Not IsNumeric(J404806.Text) Then
            J404806.Text = 0
            If Not flg Then
                flg = True
                obj = J404806
            End If
        Else
            J404806.Text = String.Format("{0:###,###,###,##0}", CDec(J404806.Text))
        End If

        J404207.Text = StrConv(J404207.Text, VbStrConv.Narrow)
        If Not IsNumeric(J404207.Text) Then
            J404207.Text = 0
            If Not flg Then
                flg = True
                obj = J404207
            End If
        Else
            J404207.Text = String.Format("{0:###,###,###,##0}", CDec(J404207.Text))
        End If

        J404707.Text = StrConv(J404707.Text, VbStrConv.Narrow)
        If Not IsNumeric(J404707.Text) Then
            J404707.Text = 0
            If Not flg Then
                flg = True
                obj = J404707
            End If
        Else
            J404707.Text = String.Format("{0:###,###,###,##0}", CDec(J404707.Text))
        End If

        J404807.Text = StrConv(J404807.Text, VbStrConv.Narrow)
        If Not IsNumeric(J404807.Text) Then
            J404807.Text = 0
            If Not flg Then
                flg = True
                obj = J404807
            End If
        Else
            J404807.Text = String.Format("{0:###,###,###,##0}", CDec(J404807.Text))
        End If

        J4212.Text = StrConv(J4212.Text, VbStrConv.Narrow)
        If Not IsNumeric(J4212.Text) Then
            J4212.Text = 0
            If Not flg Then
                flg = True
                obj = J4212
            End If
        Else
            J4212.Text = String.Format("{0:###,###,###,##0}", CDec(J4212.Text))
        End If

        J4217.Text = StrConv(J4217.Text, VbStrConv.Narrow)
        If Not IsNumeric(J4217.Text) Then
            J4217.Text = 0
            If Not flg Then
                flg = True
                obj = J4217
            End If
        Else
            J4217.Text = String.Format("{0:###,###,###,##0}", CDec(J4217.Text))
        End If

        ' J4218 is checked last, so it can become obj only when it is the only failing box in the
        ' whole method.
        J4218.Text = StrConv(J4218.Text, VbStrConv.Narrow)
        If Not IsNumeric(J4218.Text) Then
            J4218.Text = 0
            If Not flg Then
                flg = True
                obj = J4218
            End If
        Else
            J4218.Text = String.Format("{0:###,###,###,##0}", CDec(J4218.Text))
        End If

        ' This point is reached only after every box has been narrowed and then reset or
        ' reformatted. The report therefore covers the whole form in one round trip instead of
        ' stopping at the first bad box.
        If flg = True Then
            ' JMsgBox gets a title meaning data check and a message asking the user to check the
            ' input. The message names no box, so the focus set next is the only pointer to the
            ' box at fault.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' obj is not Nothing here, because it is assigned in the same branch that first sets
            ' flg.
            obj.Focus()
            ' The rewritten texts, including the 0 placeholders, stay in the controls when False
            ' is returned.
            Return False
        End If

        ' Reached only when no box failed. At this point every box holds formatted whole-number
        ' text instead of the raw input.
        Return True

    End Function

    ''' <summary>
    ''' Within this page, a field counts as numeric only when Decimal.Parse can read it, so the
    ''' reformat step in Gamen_Check never receives text it cannot parse.
    ''' </summary>
    Private Function IsNumeric(ByVal value As String) As Boolean
        ' Holds the parsed value only because TryParse requires it. The value is thrown away, and
        ' Gamen_Check parses the text again with CDec.
        Dim d As Decimal
        ' Uses the current culture and default number styles. Leading and trailing spaces, a
        ' leading or trailing sign, one decimal separator and group separators are accepted.
        ' Currency symbols, exponents such as '1e3' and parentheses such as '(5)' make it return
        ' False, and so does empty text. The decimal separator follows the current culture, so
        ' whether '1.5' passes depends on it.
        Return Decimal.TryParse(value, d)
    End Function
#End Region

End Class
