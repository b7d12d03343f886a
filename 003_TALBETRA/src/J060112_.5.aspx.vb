' Validates a group of numeric text boxes on a web page and builds the SQL UPDATE text that writes
' a large set of the page's field values into table JISY07011. Gamen_Check normalizes eight text
' boxes in place, turns any box that does not parse into "0", and moves focus to the first such
' box. Sql_Update_Set_01 reads a different, much larger set of boxes and only returns one UPDATE
' string; it does not run it. The statement's WHERE clause finds the row through the page-level
' values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and through a stored check value. Because the SET
' clause replaces that check value, the update changes a row only while it still holds gupdchk(1).
Imports System.Data.SqlClient
Imports System.Web.Services
Imports System.Web.UI.WebControls
Imports System.Drawing.Printing
Imports System.Web.Script.Serialization

Partial Public Class J060112画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True when all eight boxes hold numbers and False otherwise. It rewrites every box's
    ''' Text as a side effect, so the user sees the corrected values even when it returns False. The
    ''' other boxes are still processed after a failure, so every bad box is set to "0", not just
    ''' the first one.
    ''' </summary>
    Private Function Gamen_Check() As Boolean

        ' The condition is constant, so this block always runs. It only groups the checks that
        ' share headerF and headerTextBox.
        If True Then
            ' headerF records that at least one box failed. headerTextBox holds the first failing
            ' box, which later receives focus.
            Dim headerF As Boolean = False
            Dim headerTextBox As TextBox = Nothing

            '数値チェック
            J1191.Text = StrConv(J1191.Text, VbStrConv.Narrow, 0)
            ' StrConv with VbStrConv.Narrow has already turned full-width digits and signs into
            ' half-width ones, so "１２３" parses here as 123. TryParse uses the current culture's
            ' default number style, which accepts group separators. This means a value formatted
            ' by an earlier pass, such as "1,234", still passes. Empty text fails and is set to
            ' "0".
            If Not Decimal.TryParse(J1191.Text, Nothing) Then
                ' A value that does not parse is not kept. The box is set to "0" so the page shows
                ' a number, and the failure is reported once after all the boxes are checked.
                J1191.Text = "0"
                ' The guard keeps the first failing box as the focus target; later failures do not
                ' replace it. Each of the seven blocks below repeats this pattern for its own box.
                If headerF = False Then
                    headerF = True
                    headerTextBox = J1191
                End If
            Else
                ' The custom format adds group separators and drops the fraction by rounding. For
                ' example, 1234567.6 becomes "1,234,568", -1500 becomes "-1,500", and 0 becomes
                ' "0" because the last placeholder is a 0.
                J1191.Text = String.Format("{0:###,###,###,##0}", CDec(J1191.Text))
            End If
            ' The same narrow, parse and zero-or-format steps as above, applied to J2191.
            J2191.Text = StrConv(J2191.Text, VbStrConv.Narrow, 0)
            If Not Decimal.TryParse(J2191.Text, Nothing) Then
                J2191.Text = "0"
                If headerF = False Then
                    headerF = True
                    headerTextBox = J2191
                End If
            Else
                J2191.Text = String.Format("{0:###,###,###,##0}", CDec(J2191.Text))
            End If
            J3191.Text = StrConv(J3191.Text, VbStrConv.Narrow, 0)
            If Not Decimal.TryParse(J3191.Text, Nothing) Then
                J3191.Text = "0"
                If headerF = False Then
                    headerF = True
                    headerTextBox = J3191
                End If
            Else
                J3191.Text = String.Format("{0:###,###,###,##0}", CDec(J3191.Text))
            End If
            ' The fourth box in the first row. The next four blocks check the boxes that follow in
            ' the same way.
            J4191.Text = StrConv(J4191.Text, VbStrConv.Narrow, 0)
            If Not Decimal.TryParse(J4191.Text, Nothing) Then
                J4191.Text = "0"
                If headerF = False Then
                    headerF = True
                    headerTextBox = J4191
                End If
            Else
                J4191.Text = String.Format("{0:###,###,###,##0}", CDec(J4191.Text))
            End If
            ' Same steps for J1491; focus goes here only if the four boxes above all parsed.
            J1491.Text = StrConv(J1491.Text, VbStrConv.Narrow, 0)
            If Not Decimal.TryParse(J1491.Text, Nothing) Then
                J1491.Text = "0"
                If headerF = False Then
                    headerF = True
                    headerTextBox = J1491
                End If
            Else
                J1491.Text = String.Format("{0:###,###,###,##0}", CDec(J1491.Text))
            End If
            J2491.Text = StrConv(J2491.Text, VbStrConv.Narrow, 0)
            If Not Decimal.TryParse(J2491.Text, Nothing) Then
                J2491.Text = "0"
                If headerF = False Then
                    headerF = True
                    headerTextBox = J2491
                End If
            Else
                J2491.Text = String.Format("{0:###,###,###,##0}", CDec(J2491.Text))
            End If
            J3491.Text = StrConv(J3491.Text, VbStrConv.Narrow, 0)
            If Not Decimal.TryParse(J3491.Text, Nothing) Then
                J3491.Text = "0"
                If headerF = False Then
                    headerF = True
                    headerTextBox = J3491
                End If
            Else
                J3491.Text = String.Format("{0:###,###,###,##0}", CDec(J3491.Text))
            End If
            ' This is the last box checked, so it becomes the focus target only when it is the
            ' only failing box.
            J4491.Text = StrConv(J4491.Text, VbStrConv.Narrow, 0)
            If Not Decimal.TryParse(J4491.Text, Nothing) Then
                J4491.Text = "0"
                If headerF = False Then
                    headerF = True
                    headerTextBox = J4491
                End If
            Else
                J4491.Text = String.Format("{0:###,###,###,##0}", CDec(J4491.Text))
            End If

            ' One message covers any number of failures. The user is sent to the first failing box
            ' in check order, and the caller gets False before the success assignment below runs.
            If headerF Then
                Call JMsgBox("データチェック", "入力内容を確認して下さい。")
                ' headerTextBox is always set whenever headerF is True, so this Focus call cannot
                ' be made on Nothing.
                headerTextBox.Focus()
                Gamen_Check = False
                Exit Function
            End If
        End If

        'OK
        Gamen_Check = True

    End Function

    ''' <summary>
    ''' Builds one UPDATE statement by concatenating SET assignments in a fixed column order. Each
    ''' numeric box goes through Decimal.Parse, so an empty or non-numeric Text throws a
    ''' FormatException and no string is returned. The caller must make sure these boxes hold
    ''' numbers before calling it. Gamen_Check does not check these controls.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        ' Every assignment after this first one starts with a comma, so the SET list stays well
        ' formed only while J1021 is the first column listed.
        Dim Wsql As String = "UPDATE JISY07011 SET "
        ' Parsing and then calling ToString turns display text into a plain literal: for example,
        ' "1,234" from a formatted box becomes 1234 in the SQL. The literal is unquoted, so the
        ' value is written as a number.
        Wsql += " J1021 =  " & Decimal.Parse(J1021.Text).ToString
        Wsql += ",J1321 =  " & Decimal.Parse(J1321.Text).ToString
        Wsql += ",J1621 =  " & Decimal.Parse(J1621.Text).ToString
        Wsql += ",J1031 =  " & Decimal.Parse(J1031.Text).ToString
        Wsql += ",J1331 =  " & Decimal.Parse(J1331.Text).ToString
        Wsql += ",J1631 =  " & Decimal.Parse(J1631.Text).ToString
        ' Text columns are the only values put in single quotes. They are passed through
        ' cm.SanitizeSQL before being placed between the quotes, while the numeric columns rely on
        ' Decimal.Parse to allow only numbers through.
        Wsql += ",J104001 = '" & cm.SanitizeSQL(J104001.Text) & "'"
        ' Each numbered group from 01 to 09 follows the same layout: one quoted text column, then
        ' seven numeric columns. This keeps the group's column names in step with the box names of
        ' the same name.
        Wsql += ",J104401 =  " & Decimal.Parse(J104401.Text).ToString
        Wsql += ",J104101 =  " & Decimal.Parse(J104101.Text).ToString
        Wsql += ",J104501 =  " & Decimal.Parse(J104501.Text).ToString
        Wsql += ",J134101 =  " & Decimal.Parse(J134101.Text).ToString
        Wsql += ",J134501 =  " & Decimal.Parse(J134501.Text).ToString
        Wsql += ",J164101 =  " & Decimal.Parse(J164101.Text).ToString
        Wsql += ",J164501 =  " & Decimal.Parse(J164501.Text).ToString
        Wsql += ",J104002 = '" & cm.SanitizeSQL(J104002.Text) & "'"
        Wsql += ",J104402 =  " & Decimal.Parse(J104402.Text).ToString
        Wsql += ",J104102 =  " & Decimal.Parse(J104102.Text).ToString
        Wsql += ",J104502 =  " & Decimal.Parse(J104502.Text).ToString
        Wsql += ",J134102 =  " & Decimal.Parse(J134102.Text).ToString
        Wsql += ",J134502 =  " & Decimal.Parse(J134502.Text).ToString
        Wsql += ",J164102 =  " & Decimal.Parse(J164102.Text).ToString
        Wsql += ",J164502 =  " & Decimal.Parse(J164502.Text).ToString
        Wsql += ",J104003 = '" & cm.SanitizeSQL(J104003.Text) & "'"
        Wsql += ",J104403 =  " & Decimal.Parse(J104403.Text).ToString
        Wsql += ",J104103 =  " & Decimal.Parse(J104103.Text).ToString
        Wsql += ",J104503 =  " & Decimal.Parse(J104503.Text).ToString
        Wsql += ",J134103 =  " & Decimal.Parse(J134103.Text).ToString
        Wsql += ",J134503 =  " & Decimal.Parse(J134503.Text).ToString
        Wsql += ",J164103 =  " & Decimal.Parse(J164103.Text).ToString
        Wsql += ",J164503 =  " & Decimal.Parse(J164503.Text).ToString
        Wsql += ",J104004 = '" & cm.SanitizeSQL(J104004.Text) & "'"
        Wsql += ",J104404 =  " & Decimal.Parse(J104404.Text).ToString
        Wsql += ",J104104 =  " & Decimal.Parse(J104104.Text).ToString
        Wsql += ",J104504 =  " & Decimal.Parse(J104504.Text).ToString
        Wsql += ",J134104 =  " & Decimal.Parse(J134104.Text).ToString
        Wsql += ",J134504 =  " & Decimal.Parse(J134504.Text).ToString
        Wsql += ",J164104 =  " & Decimal.Parse(J164104.Text).ToString
        Wsql += ",J164504 =  " & Decimal.Parse(J164504.Text).ToString
        Wsql += ",J104005 = '" & cm.SanitizeSQL(J104005.Text) & "'"
        Wsql += ",J104405 =  " & Decimal.Parse(J104405.Text).ToString
        Wsql += ",J104105 =  " & Decimal.Parse(J104105.Text).ToString
        Wsql += ",J104505 =  " & Decimal.Parse(J104505.Text).ToString
        Wsql += ",J134105 =  " & Decimal.Parse(J134105.Text).ToString
        Wsql += ",J134505 =  " & Decimal.Parse(J134505.Text).ToString
        Wsql += ",J164105 =  " & Decimal.Parse(J164105.Text).ToString
        Wsql += ",J164505 =  " & Decimal.Parse(J164505.Text).ToString
        Wsql += ",J104006 = '" & cm.SanitizeSQL(J104006.Text) & "'"
        Wsql += ",J104406 =  " & Decimal.Parse(J104406.Text).ToString
        Wsql += ",J104106 =  " & Decimal.Parse(J104106.Text).ToString
        Wsql += ",J104506 =  " & Decimal.Parse(J104506.Text).ToString
        Wsql += ",J134106 =  " & Decimal.Parse(J134106.Text).ToString
        Wsql += ",J134506 =  " & Decimal.Parse(J134506.Text).ToString
        Wsql += ",J164106 =  " & Decimal.Parse(J164106.Text).ToString
        Wsql += ",J164506 =  " & Decimal.Parse(J164506.Text).ToString
        Wsql += ",J104007 = '" & cm.SanitizeSQL(J104007.Text) & "'"
        Wsql += ",J104407 =  " & Decimal.Parse(J104407.Text).ToString
        Wsql += ",J104107 =  " & Decimal.Parse(J104107.Text).ToString
        Wsql += ",J104507 =  " & Decimal.Parse(J104507.Text).ToString
        Wsql += ",J134107 =  " & Decimal.Parse(J134107.Text).ToString
        Wsql += ",J134507 =  " & Decimal.Parse(J134507.Text).ToString
        Wsql += ",J164107 =  " & Decimal.Parse(J164107.Text).ToString
        Wsql += ",J164507 =  " & Decimal.Parse(J164507.Text).ToString
        Wsql += ",J104008 = '" & cm.SanitizeSQL(J104008.Text) & "'"
        Wsql += ",J104408 =  " & Decimal.Parse(J104408.Text).ToString
        Wsql += ",J104108 =  " & Decimal.Parse(J104108.Text).ToString
        Wsql += ",J104508 =  " & Decimal.Parse(J104508.Text).ToString
        Wsql += ",J134108 =  " & Decimal.Parse(J134108.Text).ToString
        Wsql += ",J134508 =  " & Decimal.Parse(J134508.Text).ToString
        Wsql += ",J164108 =  " & Decimal.Parse(J164108.Text).ToString
        Wsql += ",J164508 =  " & Decimal.Parse(J164508.Text).ToString
        Wsql += ",J104009 = '" & cm.SanitizeSQL(J104009.Text) & "'"
        Wsql += ",J104409 =  " & Decimal.Parse(J104409.Text).ToString
        Wsql += ",J104109 =  " & Decimal.Parse(J104109.Text).ToString
        Wsql += ",J104509 =  " & Decimal.Parse(J104509.Text).ToString
        Wsql += ",J134109 =  " & Decimal.Parse(J134109.Text).ToString
        Wsql += ",J134509 =  " & Decimal.Parse(J134509.Text).ToString
        Wsql += ",J164109 =  " & Decimal.Parse(J164109.Text).ToString
        Wsql += ",J164509 =  " & Decimal.Parse(J164509.Text).ToString
        ' These twelve numeric columns carry no 01 to 09 group suffix. They are written once per
        ' row, after the ninth group of the first block.
        Wsql += ",J1201 =  " & Decimal.Parse(J1201.Text).ToString
        Wsql += ",J1205 =  " & Decimal.Parse(J1205.Text).ToString
        Wsql += ",J1501 =  " & Decimal.Parse(J1501.Text).ToString
        Wsql += ",J1505 =  " & Decimal.Parse(J1505.Text).ToString
        Wsql += ",J1801 =  " & Decimal.Parse(J1801.Text).ToString
        Wsql += ",J1805 =  " & Decimal.Parse(J1805.Text).ToString
        Wsql += ",J1211 =  " & Decimal.Parse(J1211.Text).ToString
        Wsql += ",J1215 =  " & Decimal.Parse(J1215.Text).ToString
        Wsql += ",J1511 =  " & Decimal.Parse(J1511.Text).ToString
        Wsql += ",J1515 =  " & Decimal.Parse(J1515.Text).ToString
        Wsql += ",J1811 =  " & Decimal.Parse(J1811.Text).ToString
        Wsql += ",J1815 =  " & Decimal.Parse(J1815.Text).ToString
        ' The second block mirrors the first, with 2 in place of 1 in the names, and writes its
        ' own leading six numeric columns.
        Wsql += ",J2021 =  " & Decimal.Parse(J2021.Text).ToString
        Wsql += ",J2321 =  " & Decimal.Parse(J2321.Text).ToString
        Wsql += ",J2621 =  " & Decimal.Parse(J2621.Text).ToString
        Wsql += ",J2031 =  " & Decimal.Parse(J2031.Text).ToString
        Wsql += ",J2331 =  " & Decimal.Parse(J2331.Text).ToString
        Wsql += ",J2631 =  " & Decimal.Parse(J2631.Text).ToString
        Wsql += ",J204001 = '" & cm.SanitizeSQL(J204001.Text) & "'"
        Wsql += ",J204401 =  " & Decimal.Parse(J204401.Text).ToString
        Wsql += ",J204101 =  " & Decimal.Parse(J204101.Text).ToString
        ' In the second block, each group has a second quoted text column here. A group therefore
        ' has two text columns and seven numeric columns, unlike the first block.
        Wsql += ",J200101 = '" & cm.SanitizeSQL(J200101.Text) & "'"
        Wsql += ",J204501 =  " & Decimal.Parse(J204501.Text).ToString
        Wsql += ",J234101 =  " & Decimal.Parse(J234101.Text).ToString
        Wsql += ",J234501 =  " & Decimal.Parse(J234501.Text).ToString
        Wsql += ",J264101 =  " & Decimal.Parse(J264101.Text).ToString
        Wsql += ",J264501 =  " & Decimal.Parse(J264501.Text).ToString
        Wsql += ",J204002 = '" & cm.SanitizeSQL(J204002.Text) & "'"
        Wsql += ",J204402 =  " & Decimal.Parse(J204402.Text).ToString
        Wsql += ",J204102 =  " & Decimal.Parse(J204102.Text).ToString
        Wsql += ",J200102 = '" & cm.SanitizeSQL(J200102.Text) & "'"
        Wsql += ",J204502 =  " & Decimal.Parse(J204502.Text).ToString
        Wsql += ",J234102 =  " & Decimal.Parse(J234102.Text).ToString
        Wsql += ",J234502 =  " & Decimal.Parse(J234502.Text).ToString
        Wsql += ",J264102 =  " & Decimal.Parse(J264102.Text).ToString
        Wsql += ",J264502 =  " & Decimal.Parse(J264502.Text).ToString
        Wsql += ",J204003 = '" & cm.SanitizeSQL(J204003.Text) & "'"
        Wsql += ",J204403 =  " & Decimal.Parse(J204403.Text).ToString
        Wsql += ",J204103 =  " & Decimal.Parse(J204103.Text).ToString
        Wsql += ",J200103 = '" & cm.SanitizeSQL(J200103.Text) & "'"
        Wsql += ",J204503 =  " & Decimal.Parse(J204503.Text).ToString
        Wsql += ",J234103 =  " & Decimal.Parse(J234103.Text).ToString
        Wsql += ",J234503 =  " & Decimal.Parse(J234503.Text).ToString
        Wsql += ",J264103 =  " & Decimal.Parse(J264103.Text).ToString
        Wsql += ",J264503 =  " & Decimal.Parse(J264503.Text).ToString
        Wsql += ",J204004 = '" & cm.SanitizeSQL(J204004.Text) & "'"
        Wsql += ",J204404 =  " & Decimal.Parse(J204404.Text).ToString
        Wsql += ",J204104 =  " & Decimal.Parse(J204104.Text).ToString
        Wsql += ",J200104 = '" & cm.SanitizeSQL(J200104.Text) & "'"
        Wsql += ",J204504 =  " & Decimal.Parse(J204504.Text).ToString
        Wsql += ",J234104 =  " & Decimal.Parse(J234104.Text).ToString
        Wsql += ",J234504 =  " & Decimal.Parse(J234504.Text).ToString
        Wsql += ",J264104 =  " & Decimal.Parse(J264104.Text).ToString
        Wsql += ",J264504 =  " & Decimal.Parse(J264504.Text).ToString
        Wsql += ",J204005 = '" & cm.SanitizeSQL(J204005.Text) & "'"
        Wsql += ",J204405 =  " & Decimal.Parse(J204405.Text).ToString
        Wsql += ",J204105 =  " & Decimal.Parse(J204105.Text).ToString
        Wsql += ",J200105 = '" & cm.SanitizeSQL(J200105.Text) & "'"
        Wsql += ",J204505 =  " & Decimal.Parse(J204505.Text).ToString
        Wsql += ",J234105 =  " & Decimal.Parse(J234105.Text).ToString
        Wsql += ",J234505 =  " & Decimal.Parse(J234505.Text).ToString
        Wsql += ",J264105 =  " & Decimal.Parse(J264105.Text).ToString
        Wsql += ",J264505 =  " & Decimal.Parse(J264505.Text).ToString
        Wsql += ",J204006 = '" & cm.SanitizeSQL(J204006.Text) & "'"
        Wsql += ",J204406 =  " & Decimal.Parse(J204406.Text).ToString
        Wsql += ",J204106 =  " & Decimal.Parse(J204106.Text).ToString
        Wsql += ",J200106 = '" & cm.SanitizeSQL(J200106.Text) & "'"
        Wsql += ",J204506 =  " & Decimal.Parse(J204506.Text).ToString
        Wsql += ",J234106 =  " & Decimal.Parse(J234106.Text).ToString
        Wsql += ",J234506 =  " & Decimal.Parse(J234506.Text).ToString
        Wsql += ",J264106 =  " & Decimal.Parse(J264106.Text).ToString
        Wsql += ",J264506 =  " & Decimal.Parse(J264506.Text).ToString
        Wsql += ",J204007 = '" & cm.SanitizeSQL(J204007.Text) & "'"
        Wsql += ",J204407 =  " & Decimal.Parse(J204407.Text).ToString
        Wsql += ",J204107 =  " & Decimal.Parse(J204107.Text).ToString
        Wsql += ",J200107 = '" & cm.SanitizeSQL(J200107.Text) & "'"
        Wsql += ",J204507 =  " & Decimal.Parse(J204507.Text).ToString
        Wsql += ",J234107 =  " & Decimal.Parse(J234107.Text).ToString
        Wsql += ",J234507 =  " & Decimal.Parse(J234507.Text).ToString
        Wsql += ",J264107 =  " & Decimal.Parse(J264107.Text).ToString
        Wsql += ",J264507 =  " & Decimal.Parse(J264507.Text).ToString
        Wsql += ",J204008 = '" & cm.SanitizeSQL(J204008.Text) & "'"
        Wsql += ",J204408 =  " & Decimal.Parse(J204408.Text).ToString
        Wsql += ",J204108 =  " & Decimal.Parse(J204108.Text).ToString
        Wsql += ",J200108 = '" & cm.SanitizeSQL(J200108.Text) & "'"
        Wsql += ",J204508 =  " & Decimal.Parse(J204508.Text).ToString
        Wsql += ",J234108 =  " & Decimal.Parse(J234108.Text).ToString
        Wsql += ",J234508 =  " & Decimal.Parse(J234508.Text).ToString
        Wsql += ",J264108 =  " & Decimal.Parse(J264108.Text).ToString
        Wsql += ",J264508 =  " & Decimal.Parse(J264508.Text).ToString
        ' The ninth group of the second block. Its two text columns pass through cm.SanitizeSQL in
        ' the same way as the rest.
        Wsql += ",J204009 = '" & cm.SanitizeSQL(J204009.Text) & "'"
        Wsql += ",J204409 =  " & Decimal.Parse(J204409.Text).ToString
        Wsql += ",J204109 =  " & Decimal.Parse(J204109.Text).ToString
        Wsql += ",J200109 = '" & cm.SanitizeSQL(J200109.Text) & "'"
        Wsql += ",J204509 =  " & Decimal.Parse(J204509.Text).ToString
        Wsql += ",J234109 =  " & Decimal.Parse(J234109.Text).ToString
        Wsql += ",J234509 =  " & Decimal.Parse(J234509.Text).ToString
        Wsql += ",J264109 =  " & Decimal.Parse(J264109.Text).ToString
        Wsql += ",J264509 =  " & Decimal.Parse(J264509.Text).ToString
        ' These twelve columns close the second block, matching the twelve columns that close the
        ' first block.
        Wsql += ",J2201 =  " & Decimal.Parse(J2201.Text).ToString
        Wsql += ",J2205 =  " & Decimal.Parse(J2205.Text).ToString
        Wsql += ",J2501 =  " & Decimal.Parse(J2501.Text).ToString
        Wsql += ",J2505 =  " & Decimal.Parse(J2505.Text).ToString
        Wsql += ",J2801 =  " & Decimal.Parse(J2801.Text).ToString
        Wsql += ",J2805 =  " & Decimal.Parse(J2805.Text).ToString
        Wsql += ",J2211 =  " & Decimal.Parse(J2211.Text).ToString
        Wsql += ",J2215 =  " & Decimal.Parse(J2215.Text).ToString
        Wsql += ",J2511 =  " & Decimal.Parse(J2511.Text).ToString
        Wsql += ",J2515 =  " & Decimal.Parse(J2515.Text).ToString
        Wsql += ",J2811 =  " & Decimal.Parse(J2811.Text).ToString
        Wsql += ",J2815 =  " & Decimal.Parse(J2815.Text).ToString
        ' The check column receives the new value gupdchk(0), while the WHERE clause further down
        ' requires the old value gupdchk(1). A second update built with the same old value
        ' therefore matches no row once this one has run.
        Wsql += ",UPDCHK = '" & gupdchk(0) & "'"
        ' NENDO is compared as a quoted string, while TCD and HCD are compared as unquoted numbers
        ' built from the page-level values. The extra range test limits matches to HCD values from
        ' 300 to 887 inclusive. If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ falls outside that range, the statement updates
        ' nothing.
        Wsql += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " _
            & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and   HCD between 300 and 887 " _
            & "  and   DIV = 06"
        ' This condition makes the update conditional on the stored check value. If the row no
        ' longer holds gupdchk(1), the statement affects zero rows instead of overwriting it. The
        ' trailing semicolon ends the string, so anything appended later would form a separate
        ' statement.
        Wsql += " AND UPDCHK = '" & gupdchk(1) & "';"

        ' Only the text is returned. Running it and checking how many rows it changed are left to
        ' the caller.
        Sql_Update_Set_01 = Wsql
    End Function

End Class
