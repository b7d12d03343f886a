' Validates twelve amount boxes on a web page and builds one SQL UPDATE statement from many other
' boxes on the same page. Gamen_Check converts each of its boxes to half-width text and resets
' unparseable ones to 0. It regroups valid ones with thousands separators, then shows one message
' and focuses the first bad box. Sql_Update_Set_01 reads numeric and text boxes plus the shared
' values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gupdchk, and returns the statement text without
' running it. The two methods do not call each other, and the statement changes a row only while
' that row's stored UPDCHK still equals gupdchk(1).
Imports System.Web.UI.WebControls

Partial Public Class J060111画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True only when all twelve boxes J1191 to J4791 hold parseable numbers. It rewrites
    ''' every box's text either way, so a failed check still leaves the page showing normalised or
    ''' zeroed values.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        ' The result stays False on every path except the final assignment after the error test,
        ' including the early Return.
        Gamen_Check = False


        ' Set by the first failing box and never cleared. It decides the result and also stops
        ' later failures from replacing the focus target.
        Dim sErr As Boolean = False
        ' Stays Nothing unless some box fails. It is dereferenced only inside the sErr branch, so
        ' it is always set when it is used.
        Dim sFocus As TextBox = Nothing


        ' StrConv with Narrow turns full-width characters into half-width ones, for example
        ' "１，２３４" into "1,234", so IME-entered digits and commas can parse.
        J1191.Text = StrConv(J1191.Text, VbStrConv.Narrow)
        ' Passing Nothing makes VB supply a temporary for the ByRef result, so only success or
        ' failure is used. The parse uses the current culture with NumberStyles.Number, so text
        ' already grouped as "1,234" by an earlier pass parses again, while "" or "abc" fails.
        If Not Decimal.TryParse(J1191.Text, Nothing) Then
            ' The integer 0 converts to the text "0", so an invalid entry is replaced and the
            ' user's original input is lost from the box.
            J1191.Text = 0
            ' Only the first failure in this method's fixed order records the focus target. Later
            ' failures are still reset to 0 but leave sFocus unchanged.
            If sErr = False Then
                sErr = True
                sFocus = J1191
            End If
        Else
            ' The custom pattern groups thousands and keeps no decimals. 1234567 becomes
            ' "1,234,567", 1234.6 rounds to "1,235", -1200 becomes "-1,200", and 0 stays "0"
            ' because the last placeholder is 0. Integers longer than the pattern still print in
            ' full.
            J1191.Text = String.Format("{0:###,###,###,##0}", CDec(J1191.Text))
        End If

        ' The check order is J1191, J2191, J3191, J4191, then the x491 boxes, then the x791 boxes.
        ' If J2491 and J1791 are both invalid, J2491 receives focus.
        J2191.Text = StrConv(J2191.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J2191.Text, Nothing) Then
            J2191.Text = 0
            If sErr = False Then
                sErr = True
                sFocus = J2191
            End If
        Else
            J2191.Text = String.Format("{0:###,###,###,##0}", CDec(J2191.Text))
        End If

        J3191.Text = StrConv(J3191.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J3191.Text, Nothing) Then
            J3191.Text = 0
            If sErr = False Then
                sErr = True
                sFocus = J3191
            End If
        Else
            J3191.Text = String.Format("{0:###,###,###,##0}", CDec(J3191.Text))
        End If

        J4191.Text = StrConv(J4191.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4191.Text, Nothing) Then
            J4191.Text = 0
            If sErr = False Then
                sErr = True
                sFocus = J4191
            End If
        Else
            J4191.Text = String.Format("{0:###,###,###,##0}", CDec(J4191.Text))
        End If
        ' Same normalise, parse and regroup steps for the second set of four boxes. Its failures
        ' can take focus only if none of the x191 boxes failed.
        J1491.Text = StrConv(J1491.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J1491.Text, Nothing) Then
            J1491.Text = 0
            If sErr = False Then
                sErr = True
                sFocus = J1491
            End If
        Else
            J1491.Text = String.Format("{0:###,###,###,##0}", CDec(J1491.Text))
        End If

        J2491.Text = StrConv(J2491.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J2491.Text, Nothing) Then
            J2491.Text = 0
            If sErr = False Then
                sErr = True
                sFocus = J2491
            End If
        Else
            J2491.Text = String.Format("{0:###,###,###,##0}", CDec(J2491.Text))
        End If

        J3491.Text = StrConv(J3491.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J3491.Text, Nothing) Then
            J3491.Text = 0
            If sErr = False Then
                sErr = True
                sFocus = J3491
            End If
        Else
            J3491.Text = String.Format("{0:###,###,###,##0}", CDec(J3491.Text))
        End If

        J4491.Text = StrConv(J4491.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4491.Text, Nothing) Then
            J4491.Text = 0
            If sErr = False Then
                sErr = True
                sFocus = J4491
            End If
        Else
            J4491.Text = String.Format("{0:###,###,###,##0}", CDec(J4491.Text))
        End If
        ' Third set of four boxes, checked last, so any earlier failure keeps focus ahead of
        ' these.
        J1791.Text = StrConv(J1791.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J1791.Text, Nothing) Then
            J1791.Text = 0
            If sErr = False Then
                sErr = True
                sFocus = J1791
            End If
        Else
            J1791.Text = String.Format("{0:###,###,###,##0}", CDec(J1791.Text))
        End If

        J2791.Text = StrConv(J2791.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J2791.Text, Nothing) Then
            J2791.Text = 0
            If sErr = False Then
                sErr = True
                sFocus = J2791
            End If
        Else
            J2791.Text = String.Format("{0:###,###,###,##0}", CDec(J2791.Text))
        End If

        J3791.Text = StrConv(J3791.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J3791.Text, Nothing) Then
            J3791.Text = 0
            If sErr = False Then
                sErr = True
                sFocus = J3791
            End If
        Else
            J3791.Text = String.Format("{0:###,###,###,##0}", CDec(J3791.Text))
        End If

        J4791.Text = StrConv(J4791.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4791.Text, Nothing) Then
            J4791.Text = 0
            If sErr = False Then
                sErr = True
                sFocus = J4791
            End If
        Else
            J4791.Text = String.Format("{0:###,###,###,##0}", CDec(J4791.Text))
        End If

        ' Reached only after all twelve boxes are processed. Every invalid box has already been
        ' reset before the user sees the message.
        If sErr = True Then

            ' JMsgBox is called with the title "データチェック" (data check) and a message asking the
            ' user to check their input. A single message is raised however many boxes failed.
            Call JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Focus goes to the earliest failing box in the check order, not necessarily the one
            ' nearest the top of the page.
            sFocus.Focus()
            ' Returning here skips the success assignment below, leaving the preset False result.
            Return False
        End If

        ' Reached only when no box failed.
        Gamen_Check = True

    End Function
    ''' <summary>
    ''' Assembles a single UPDATE statement as text by repeatedly appending to the function's own
    ''' return variable, and returns it without executing it. Every numeric box read here must hold
    ''' parseable text: Decimal.Parse throws FormatException on empty or non-numeric input, and this
    ''' method has no handler. The boxes checked by Gamen_Check are not among those read here.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String

        ' The table name and SET keyword start the string. Each later piece appends one "column =
        ' value" pair.
        Sql_Update_Set_01 = "UPDATE JISY07011 SET "

        ' This first pair is the only one without a leading comma, so it must stay first or the
        ' SET list becomes malformed. Parsing then calling ToString drops grouping, so a box
        ' showing "1,234" is written as the plain literal 1234.
        Sql_Update_Set_01 = Sql_Update_Set_01 & " J1021 =  " & Decimal.Parse(J1021.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J1321 =  " & Decimal.Parse(J1321.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J1621 =  " & Decimal.Parse(J1621.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J1031 =  " & Decimal.Parse(J1031.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J1331 =  " & Decimal.Parse(J1331.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J1631 =  " & Decimal.Parse(J1631.Text).ToString

        ' Text columns are written as single-quoted string literals, and the box text passes
        ' through cm.SanitizeSQL before quoting. Numeric columns such as the next one are written
        ' unquoted.
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104001 = '" & cm.SanitizeSQL(J104001.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104401 =  " & Decimal.Parse(J104401.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104101 =  " & Decimal.Parse(J104101.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104501 =  " & Decimal.Parse(J104501.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J134101 =  " & Decimal.Parse(J134101.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J134501 =  " & Decimal.Parse(J134501.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J164101 =  " & Decimal.Parse(J164101.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J164501 =  " & Decimal.Parse(J164501.Text).ToString

        ' The eight-column row pattern repeats with suffixes 01 through 09. Each row has one
        ' quoted text column followed by seven numeric columns.
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104002 = '" & cm.SanitizeSQL(J104002.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104402 =  " & Decimal.Parse(J104402.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104102 =  " & Decimal.Parse(J104102.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104502 =  " & Decimal.Parse(J104502.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J134102 =  " & Decimal.Parse(J134102.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J134502 =  " & Decimal.Parse(J134502.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J164102 =  " & Decimal.Parse(J164102.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J164502 =  " & Decimal.Parse(J164502.Text).ToString

        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104003 = '" & cm.SanitizeSQL(J104003.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104403 =  " & Decimal.Parse(J104403.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104103 =  " & Decimal.Parse(J104103.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104503 =  " & Decimal.Parse(J104503.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J134103 =  " & Decimal.Parse(J134103.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J134503 =  " & Decimal.Parse(J134503.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J164103 =  " & Decimal.Parse(J164103.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J164503 =  " & Decimal.Parse(J164503.Text).ToString

        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104004 = '" & cm.SanitizeSQL(J104004.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104404 =  " & Decimal.Parse(J104404.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104104 =  " & Decimal.Parse(J104104.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104504 =  " & Decimal.Parse(J104504.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J134104 =  " & Decimal.Parse(J134104.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J134504 =  " & Decimal.Parse(J134504.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J164104 =  " & Decimal.Parse(J164104.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J164504 =  " & Decimal.Parse(J164504.Text).ToString

        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104005 = '" & cm.SanitizeSQL(J104005.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104405 =  " & Decimal.Parse(J104405.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104105 =  " & Decimal.Parse(J104105.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104505 =  " & Decimal.Parse(J104505.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J134105 =  " & Decimal.Parse(J134105.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J134505 =  " & Decimal.Parse(J134505.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J164105 =  " & Decimal.Parse(J164105.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J164505 =  " & Decimal.Parse(J164505.Text).ToString

        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104006 = '" & cm.SanitizeSQL(J104006.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104406 =  " & Decimal.Parse(J104406.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104106 =  " & Decimal.Parse(J104106.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104506 =  " & Decimal.Parse(J104506.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J134106 =  " & Decimal.Parse(J134106.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J134506 =  " & Decimal.Parse(J134506.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J164106 =  " & Decimal.Parse(J164106.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J164506 =  " & Decimal.Parse(J164506.Text).ToString

        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104007 = '" & cm.SanitizeSQL(J104007.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104407 =  " & Decimal.Parse(J104407.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104107 =  " & Decimal.Parse(J104107.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104507 =  " & Decimal.Parse(J104507.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J134107 =  " & Decimal.Parse(J134107.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J134507 =  " & Decimal.Parse(J134507.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J164107 =  " & Decimal.Parse(J164107.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J164507 =  " & Decimal.Parse(J164507.Text).ToString

        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104008 = '" & cm.SanitizeSQL(J104008.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104408 =  " & Decimal.Parse(J104408.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104108 =  " & Decimal.Parse(J104108.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104508 =  " & Decimal.Parse(J104508.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J134108 =  " & Decimal.Parse(J134108.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J134508 =  " & Decimal.Parse(J134508.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J164108 =  " & Decimal.Parse(J164108.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J164508 =  " & Decimal.Parse(J164508.Text).ToString

        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104009 = '" & cm.SanitizeSQL(J104009.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104409 =  " & Decimal.Parse(J104409.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104109 =  " & Decimal.Parse(J104109.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J104509 =  " & Decimal.Parse(J104509.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J134109 =  " & Decimal.Parse(J134109.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J134509 =  " & Decimal.Parse(J134509.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J164109 =  " & Decimal.Parse(J164109.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J164509 =  " & Decimal.Parse(J164509.Text).ToString

        ' Twelve further numeric columns for the first group, paired by the 01/05 and 11/15
        ' endings across the 12, 15 and 18 prefixes.
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J1201 =  " & Decimal.Parse(J1201.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J1205 =  " & Decimal.Parse(J1205.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J1501 =  " & Decimal.Parse(J1501.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J1505 =  " & Decimal.Parse(J1505.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J1801 =  " & Decimal.Parse(J1801.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J1805 =  " & Decimal.Parse(J1805.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J1211 =  " & Decimal.Parse(J1211.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J1215 =  " & Decimal.Parse(J1215.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J1511 =  " & Decimal.Parse(J1511.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J1515 =  " & Decimal.Parse(J1515.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J1811 =  " & Decimal.Parse(J1811.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J1815 =  " & Decimal.Parse(J1815.Text).ToString

        ' The second group mirrors the first with a J2 prefix in place of J1, starting with the
        ' same six leading numeric columns.
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J2021 =  " & Decimal.Parse(J2021.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J2321 =  " & Decimal.Parse(J2321.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J2621 =  " & Decimal.Parse(J2621.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J2031 =  " & Decimal.Parse(J2031.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J2331 =  " & Decimal.Parse(J2331.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J2631 =  " & Decimal.Parse(J2631.Text).ToString

        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204001 = '" & cm.SanitizeSQL(J204001.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204401 =  " & Decimal.Parse(J204401.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204101 =  " & Decimal.Parse(J204101.Text).ToString
        ' Rows in the second group carry an extra quoted text column, J2001nn. Each of their nine
        ' rows therefore writes nine columns instead of eight.
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J200101 = '" & cm.SanitizeSQL(J200101.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204501 =  " & Decimal.Parse(J204501.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J234101 =  " & Decimal.Parse(J234101.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J234501 =  " & Decimal.Parse(J234501.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J264101 =  " & Decimal.Parse(J264101.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J264501 =  " & Decimal.Parse(J264501.Text).ToString

        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204002 = '" & cm.SanitizeSQL(J204002.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204402 =  " & Decimal.Parse(J204402.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204102 =  " & Decimal.Parse(J204102.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J200102 = '" & cm.SanitizeSQL(J200102.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204502 =  " & Decimal.Parse(J204502.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J234102 =  " & Decimal.Parse(J234102.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J234502 =  " & Decimal.Parse(J234502.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J264102 =  " & Decimal.Parse(J264102.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J264502 =  " & Decimal.Parse(J264502.Text).ToString

        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204003 = '" & cm.SanitizeSQL(J204003.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204403 =  " & Decimal.Parse(J204403.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204103 =  " & Decimal.Parse(J204103.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J200103 = '" & cm.SanitizeSQL(J200103.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204503 =  " & Decimal.Parse(J204503.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J234103 =  " & Decimal.Parse(J234103.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J234503 =  " & Decimal.Parse(J234503.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J264103 =  " & Decimal.Parse(J264103.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J264503 =  " & Decimal.Parse(J264503.Text).ToString

        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204004 = '" & cm.SanitizeSQL(J204004.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204404 =  " & Decimal.Parse(J204404.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204104 =  " & Decimal.Parse(J204104.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J200104 = '" & cm.SanitizeSQL(J200104.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204504 =  " & Decimal.Parse(J204504.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J234104 =  " & Decimal.Parse(J234104.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J234504 =  " & Decimal.Parse(J234504.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J264104 =  " & Decimal.Parse(J264104.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J264504 =  " & Decimal.Parse(J264504.Text).ToString

        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204005 = '" & cm.SanitizeSQL(J204005.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204405 =  " & Decimal.Parse(J204405.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204105 =  " & Decimal.Parse(J204105.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J200105 = '" & cm.SanitizeSQL(J200105.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204505 =  " & Decimal.Parse(J204505.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J234105 =  " & Decimal.Parse(J234105.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J234505 =  " & Decimal.Parse(J234505.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J264105 =  " & Decimal.Parse(J264105.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J264505 =  " & Decimal.Parse(J264505.Text).ToString

        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204006 = '" & cm.SanitizeSQL(J204006.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204406 =  " & Decimal.Parse(J204406.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204106 =  " & Decimal.Parse(J204106.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J200106 = '" & cm.SanitizeSQL(J200106.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204506 =  " & Decimal.Parse(J204506.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J234106 =  " & Decimal.Parse(J234106.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J234506 =  " & Decimal.Parse(J234506.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J264106 =  " & Decimal.Parse(J264106.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J264506 =  " & Decimal.Parse(J264506.Text).ToString

        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204007 = '" & cm.SanitizeSQL(J204007.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204407 =  " & Decimal.Parse(J204407.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204107 =  " & Decimal.Parse(J204107.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J200107 = '" & cm.SanitizeSQL(J200107.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204507 =  " & Decimal.Parse(J204507.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J234107 =  " & Decimal.Parse(J234107.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J234507 =  " & Decimal.Parse(J234507.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J264107 =  " & Decimal.Parse(J264107.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J264507 =  " & Decimal.Parse(J264507.Text).ToString

        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204008 = '" & cm.SanitizeSQL(J204008.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204408 =  " & Decimal.Parse(J204408.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204108 =  " & Decimal.Parse(J204108.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J200108 = '" & cm.SanitizeSQL(J200108.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204508 =  " & Decimal.Parse(J204508.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J234108 =  " & Decimal.Parse(J234108.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J234508 =  " & Decimal.Parse(J234508.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J264108 =  " & Decimal.Parse(J264108.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J264508 =  " & Decimal.Parse(J264508.Text).ToString

        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204009 = '" & cm.SanitizeSQL(J204009.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204409 =  " & Decimal.Parse(J204409.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204109 =  " & Decimal.Parse(J204109.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J200109 = '" & cm.SanitizeSQL(J200109.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204509 =  " & Decimal.Parse(J204509.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J234109 =  " & Decimal.Parse(J234109.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J234509 =  " & Decimal.Parse(J234509.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J264109 =  " & Decimal.Parse(J264109.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J264509 =  " & Decimal.Parse(J264509.Text).ToString

        ' These twelve closing numeric columns of the second group match the twelve at the end of
        ' the first group.
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J2201 =  " & Decimal.Parse(J2201.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J2205 =  " & Decimal.Parse(J2205.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J2501 =  " & Decimal.Parse(J2501.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J2505 =  " & Decimal.Parse(J2505.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J2801 =  " & Decimal.Parse(J2801.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J2805 =  " & Decimal.Parse(J2805.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J2211 =  " & Decimal.Parse(J2211.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J2215 =  " & Decimal.Parse(J2215.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J2511 =  " & Decimal.Parse(J2511.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J2515 =  " & Decimal.Parse(J2515.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J2811 =  " & Decimal.Parse(J2811.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J2815 =  " & Decimal.Parse(J2815.Text).ToString

        ' Writes gupdchk(0) as the row's new UPDCHK value. This is the value the WHERE test below
        ' would need to match on the next update of the same row.
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",UPDCHK = '" & gupdchk(0) & "'"

        ' NENDO is compared as a quoted string, while TCD and HCD are written unquoted from
        ' ToString as numbers. The HCD range is inclusive: 300 and 887 can match, but 299 or 888
        ' cannot, so the statement affects no row for them. DIV is compared with the unquoted
        ' literal 03, which SQL reads as the number 3.
        Sql_Update_Set_01 = Sql_Update_Set_01 & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   DIV = 03"
        ' The row is matched only while its stored UPDCHK equals gupdchk(1). If that value has
        ' changed since it was read, the statement updates nothing instead of overwriting. The
        ' trailing semicolon ends the statement inside the returned text.
        Sql_Update_Set_01 = Sql_Update_Set_01 & " AND UPDCHK = '" & gupdchk(1) & "';"

    End Function

End Class
