' Handles one data-entry page for two tables, JISY07011 and JISY07012, keyed by gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ with DIV = 05. The register handler runs Gamen_Check first and,
' only when it passes, calls Data_Update, two ClsKousin methods and Data_Set on one connection
' inside one transaction, then commits or rolls back. The two Sql_Update_Set builders read the
' form's text boxes and the shared gupdchk array, whose three slots act as update-check tokens
' across postbacks. After a commit the register handler empties the back button's OnClientClick,
' and the back handler uses that empty value to choose its branch. The other branch deletes the
' keyed rows from both tables. JMsgBox and Window_Open emit client script to show alerts and open
' windows.
Imports System.Data.Odbc
Imports KlCommon2.Constants
Partial Public Class J060121画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True only when all six boxes J2191, J3191, J2491, J3491, J2791 and J3791 hold
    ''' numbers. Each box is still normalized when another box fails: a valid value is rewritten
    ''' with thousands separators and no decimals, so "1234567" becomes "1,234,567", while an
    ''' invalid one is reset to "0". Focus goes to the first failing box in that order.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        Gamen_Check = False

        Dim ErrFLG As Boolean = False
        Dim ErrOBJ As TextBox = Nothing

        ' Narrowing turns full-width digits into ASCII, e.g. "１２３４" becomes "1234", so Decimal.TryParse
        ' and Decimal.Parse accept them.
        J2191.Text = StrConv(J2191.Text, VbStrConv.Narrow)
        ' An empty box also fails TryParse, so a blank field counts as an error and is shown as 0
        ' after the postback.
        If Decimal.TryParse(J2191.Text, Nothing) = False Then
            J2191.Text = 0
            ' ErrFLG gates this so that ErrOBJ keeps the first failing box; a later failure does
            ' not move the focus target.
            If ErrFLG = False Then
                ErrFLG = True
                ErrOBJ = J2191
            End If
        Else
            ' The "##0" tail makes zero display as "0" instead of an empty string. A fractional
            ' input is rounded to a whole number, so 12.4 shows as 12. Decimal.Parse in
            ' Sql_Update_Set_02 reads the separators back, so "1,234,567" is written to SQL as
            ' 1234567.
            J2191.Text = String.Format("{0:###,###,###,##0}", CDec(J2191.Text))
        End If

        J3191.Text = StrConv(J3191.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J3191.Text, Nothing) = False Then
            J3191.Text = 0
            If ErrFLG = False Then
                ErrFLG = True
                ErrOBJ = J3191
            End If
        Else
            J3191.Text = String.Format("{0:###,###,###,##0}", CDec(J3191.Text))
        End If

        J2491.Text = StrConv(J2491.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J2491.Text, Nothing) = False Then
            J2491.Text = 0
            If ErrFLG = False Then
                ErrFLG = True
                ErrOBJ = J2491
            End If
        Else
            J2491.Text = String.Format("{0:###,###,###,##0}", CDec(J2491.Text))
        End If

        J3491.Text = StrConv(J3491.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J3491.Text, Nothing) = False Then
            J3491.Text = 0
            If ErrFLG = False Then
                ErrFLG = True
                ErrOBJ = J3491
            End If
        Else
            J3491.Text = String.Format("{0:###,###,###,##0}", CDec(J3491.Text))
        End If

        J2791.Text = StrConv(J2791.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J2791.Text, Nothing) = False Then
            J2791.Text = 0
            If ErrFLG = False Then
                ErrFLG = True
                ErrOBJ = J2791
            End If
        Else
            J2791.Text = String.Format("{0:###,###,###,##0}", CDec(J2791.Text))
        End If

        J3791.Text = StrConv(J3791.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J3791.Text, Nothing) = False Then
            J3791.Text = 0
            If ErrFLG = False Then
                ErrFLG = True
                ErrOBJ = J3791
            End If
        Else
            J3791.Text = String.Format("{0:###,###,###,##0}", CDec(J3791.Text))
        End If

        ' ErrOBJ is only non-Nothing when ErrFLG is True, so calling Focus here cannot hit a null
        ' box.
        If ErrFLG = True Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ErrOBJ.Focus()
            Gamen_Check = False
            Exit Function
        End If

        Gamen_Check = True

    End Function


    ''' <summary>
    ''' Builds one UPDATE statement for JISY07011 as plain text. The first assignment has no leading
    ''' comma and each later one adds its own. The seven J20400n columns go in as quoted strings
    ''' after cm.SanitizeSQL, and every other column goes in as a numeric literal from
    ''' Decimal.Parse. None of these boxes is normalized by Gamen_Check, so a blank or non-numeric
    ''' value makes Decimal.Parse throw before any SQL is returned.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String

        Sql_Update_Set_01 = "UPDATE JISY07011 SET "
        '*** Update Set
        Sql_Update_Set_01 = Sql_Update_Set_01 & " J2021 =  " & Decimal.Parse(J2021.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J2321 =  " & Decimal.Parse(J2321.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J2621 =  " & Decimal.Parse(J2621.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J2031 =  " & Decimal.Parse(J2031.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J2331 =  " & Decimal.Parse(J2331.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J2631 =  " & Decimal.Parse(J2631.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204001 = '" & cm.SanitizeSQL(J204001.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204401 =  " & Decimal.Parse(J204401.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204101 =  " & Decimal.Parse(J204101.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204501 =  " & Decimal.Parse(J204501.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J234101 =  " & Decimal.Parse(J234101.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J234501 =  " & Decimal.Parse(J234501.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J264101 =  " & Decimal.Parse(J264101.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J264501 =  " & Decimal.Parse(J264501.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204002 = '" & cm.SanitizeSQL(J204002.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204402 =  " & Decimal.Parse(J204402.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204102 =  " & Decimal.Parse(J204102.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204502 =  " & Decimal.Parse(J204502.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J234102 =  " & Decimal.Parse(J234102.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J234502 =  " & Decimal.Parse(J234502.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J264102 =  " & Decimal.Parse(J264102.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J264502 =  " & Decimal.Parse(J264502.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204003 = '" & cm.SanitizeSQL(J204003.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204403 =  " & Decimal.Parse(J204403.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204103 =  " & Decimal.Parse(J204103.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204503 =  " & Decimal.Parse(J204503.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J234103 =  " & Decimal.Parse(J234103.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J234503 =  " & Decimal.Parse(J234503.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J264103 =  " & Decimal.Parse(J264103.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J264503 =  " & Decimal.Parse(J264503.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204004 = '" & cm.SanitizeSQL(J204004.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204404 =  " & Decimal.Parse(J204404.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204104 =  " & Decimal.Parse(J204104.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204504 =  " & Decimal.Parse(J204504.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J234104 =  " & Decimal.Parse(J234104.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J234504 =  " & Decimal.Parse(J234504.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J264104 =  " & Decimal.Parse(J264104.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J264504 =  " & Decimal.Parse(J264504.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204005 = '" & cm.SanitizeSQL(J204005.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204405 =  " & Decimal.Parse(J204405.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204105 =  " & Decimal.Parse(J204105.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204505 =  " & Decimal.Parse(J204505.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J234105 =  " & Decimal.Parse(J234105.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J234505 =  " & Decimal.Parse(J234505.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J264105 =  " & Decimal.Parse(J264105.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J264505 =  " & Decimal.Parse(J264505.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204006 = '" & cm.SanitizeSQL(J204006.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204406 =  " & Decimal.Parse(J204406.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204106 =  " & Decimal.Parse(J204106.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204506 =  " & Decimal.Parse(J204506.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J234106 =  " & Decimal.Parse(J234106.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J234506 =  " & Decimal.Parse(J234506.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J264106 =  " & Decimal.Parse(J264106.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J264506 =  " & Decimal.Parse(J264506.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204007 = '" & cm.SanitizeSQL(J204007.Text) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204407 =  " & Decimal.Parse(J204407.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204107 =  " & Decimal.Parse(J204107.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J204507 =  " & Decimal.Parse(J204507.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J234107 =  " & Decimal.Parse(J234107.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J234507 =  " & Decimal.Parse(J234507.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J264107 =  " & Decimal.Parse(J264107.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J264507 =  " & Decimal.Parse(J264507.Text).ToString
        ' Twelve summary columns follow in pairs ending in 01/05 and 11/15 for the J22, J25 and
        ' J28 groups.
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

        ' Writes the new token from gupdchk(0), while the WHERE clause below matches on the old
        ' token in gupdchk(1). The row is therefore changed only if its stored UPDCHK still equals
        ' the value this page last read.
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",UPDCHK = '" & gupdchk(0) & "'"

        '*** Update Where
        Sql_Update_Set_01 = Sql_Update_Set_01 & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
                                              "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                                              "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & _
                                              "  and   HCD between 300 and 887   and   DIV = 05"

        ' The statement ends with a semicolon, so it can be joined with the second statement into
        ' one batch. Because HCD must also lie between 300 and 887, a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of 250 matches
        ' no row, even with correct keys.
        Sql_Update_Set_01 = Sql_Update_Set_01 & " AND UPDCHK = '" & gupdchk(1) & "';"

    End Function
    ''' <summary>
    ''' Builds the matching UPDATE for JISY07012 in the same way, with J3 columns in place of J2. It
    ''' adds the J52/J55/J58 summary pairs and nine J?191, J?491 and J?791 totals.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String

        Sql_Update_Set_02 = "UPDATE JISY07012 SET "
        '*** Update Set
        Sql_Update_Set_02 = Sql_Update_Set_02 & " J3021 =  " & Decimal.Parse(J3021.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3321 =  " & Decimal.Parse(J3321.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3621 =  " & Decimal.Parse(J3621.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3031 =  " & Decimal.Parse(J3031.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3331 =  " & Decimal.Parse(J3331.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3631 =  " & Decimal.Parse(J3631.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J304001 = '" & cm.SanitizeSQL(J304001.Text) & "'"
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J304401 =  " & Decimal.Parse(J304401.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J304101 =  " & Decimal.Parse(J304101.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J304501 =  " & Decimal.Parse(J304501.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J334101 =  " & Decimal.Parse(J334101.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J334501 =  " & Decimal.Parse(J334501.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J364101 =  " & Decimal.Parse(J364101.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J364501 =  " & Decimal.Parse(J364501.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J304002 = '" & cm.SanitizeSQL(J304002.Text) & "'"
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J304402 =  " & Decimal.Parse(J304402.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J304102 =  " & Decimal.Parse(J304102.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J304502 =  " & Decimal.Parse(J304502.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J334102 =  " & Decimal.Parse(J334102.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J334502 =  " & Decimal.Parse(J334502.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J364102 =  " & Decimal.Parse(J364102.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J364502 =  " & Decimal.Parse(J364502.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J304003 = '" & cm.SanitizeSQL(J304003.Text) & "'"
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J304403 =  " & Decimal.Parse(J304403.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J304103 =  " & Decimal.Parse(J304103.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J304503 =  " & Decimal.Parse(J304503.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J334103 =  " & Decimal.Parse(J334103.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J334503 =  " & Decimal.Parse(J334503.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J364103 =  " & Decimal.Parse(J364103.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J364503 =  " & Decimal.Parse(J364503.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J304004 = '" & cm.SanitizeSQL(J304004.Text) & "'"
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J304404 =  " & Decimal.Parse(J304404.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J304104 =  " & Decimal.Parse(J304104.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J304504 =  " & Decimal.Parse(J304504.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J334104 =  " & Decimal.Parse(J334104.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J334504 =  " & Decimal.Parse(J334504.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J364104 =  " & Decimal.Parse(J364104.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J364504 =  " & Decimal.Parse(J364504.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J304005 = '" & cm.SanitizeSQL(J304005.Text) & "'"
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J304405 =  " & Decimal.Parse(J304405.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J304105 =  " & Decimal.Parse(J304105.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J304505 =  " & Decimal.Parse(J304505.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J334105 =  " & Decimal.Parse(J334105.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J334505 =  " & Decimal.Parse(J334505.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J364105 =  " & Decimal.Parse(J364105.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J364505 =  " & Decimal.Parse(J364505.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J304006 = '" & cm.SanitizeSQL(J304006.Text) & "'"
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J304406 =  " & Decimal.Parse(J304406.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J304106 =  " & Decimal.Parse(J304106.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J304506 =  " & Decimal.Parse(J304506.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J334106 =  " & Decimal.Parse(J334106.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J334506 =  " & Decimal.Parse(J334506.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J364106 =  " & Decimal.Parse(J364106.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J364506 =  " & Decimal.Parse(J364506.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J304007 = '" & cm.SanitizeSQL(J304007.Text) & "'"
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J304407 =  " & Decimal.Parse(J304407.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J304107 =  " & Decimal.Parse(J304107.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J304507 =  " & Decimal.Parse(J304507.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J334107 =  " & Decimal.Parse(J334107.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J334507 =  " & Decimal.Parse(J334507.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J364107 =  " & Decimal.Parse(J364107.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J364507 =  " & Decimal.Parse(J364507.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3201 =  " & Decimal.Parse(J3201.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3205 =  " & Decimal.Parse(J3205.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3501 =  " & Decimal.Parse(J3501.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3505 =  " & Decimal.Parse(J3505.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3801 =  " & Decimal.Parse(J3801.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3805 =  " & Decimal.Parse(J3805.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3211 =  " & Decimal.Parse(J3211.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3215 =  " & Decimal.Parse(J3215.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3511 =  " & Decimal.Parse(J3511.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3515 =  " & Decimal.Parse(J3515.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3811 =  " & Decimal.Parse(J3811.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3815 =  " & Decimal.Parse(J3815.Text).ToString
        ' The J52, J55 and J58 columns have no counterpart in the JISY07011 statement.
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J5211 =  " & Decimal.Parse(J5211.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J5215 =  " & Decimal.Parse(J5215.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J5511 =  " & Decimal.Parse(J5511.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J5515 =  " & Decimal.Parse(J5515.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J5811 =  " & Decimal.Parse(J5811.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J5815 =  " & Decimal.Parse(J5815.Text).ToString
        ' Of these nine, only the J2 and J3 boxes were checked and reformatted by Gamen_Check;
        ' J5191, J5491 and J5791 must already hold parseable numbers.
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2191 =  " & Decimal.Parse(J2191.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3191 =  " & Decimal.Parse(J3191.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J5191 =  " & Decimal.Parse(J5191.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2491 =  " & Decimal.Parse(J2491.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3491 =  " & Decimal.Parse(J3491.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J5491 =  " & Decimal.Parse(J5491.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J2791 =  " & Decimal.Parse(J2791.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J3791 =  " & Decimal.Parse(J3791.Text).ToString
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",J5791 =  " & Decimal.Parse(J5791.Text).ToString

        ' The new token is the same gupdchk(0) as in statement 01, but the old token is compared
        ' against gupdchk(2), so each table keeps its own expected value.
        Sql_Update_Set_02 = Sql_Update_Set_02 & ",UPDCHK = '" & gupdchk(0) & "'"

        '*** Update Where
        Sql_Update_Set_02 = Sql_Update_Set_02 & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
                                              "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                                              "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & _
                                              "  and   HCD between 300 and 887   and   DIV = 05"

        ' Uses gupdchk(2) where statement 01 uses gupdchk(1); the register handler's rollback
        ' restores both slots separately.
        Sql_Update_Set_02 = Sql_Update_Set_02 & " AND UPDCHK = '" & gupdchk(2) & "';"


    End Function

    ''' <summary>
    ''' Passes straight to Data_Check; no connection or transaction is opened here.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()
    End Sub

    ''' <summary>
    ''' Validates, then saves. Data_Update, the two ClsKousin calls and Data_Set share one
    ''' transaction, so a throw from any of them undoes the earlier ones.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        Dim db_DBAccess As New OdbcDbIf
        ' Holds a copy of all three gupdchk slots taken before the transaction, so the catch block
        ' can put the old tokens back.
        Dim udpkey(2) As String
        Dim Mname As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        udpkey(0) = String.Empty
        udpkey(1) = String.Empty
        udpkey(2) = String.Empty

        ' When validation fails the handler does nothing more: no connection is opened and the
        ' tokens stay as they were.
        If Gamen_Check() Then
            udpkey(0) = gupdchk(0)
            udpkey(1) = gupdchk(1)
            udpkey(2) = gupdchk(2)

            Try
                db_DBAccess.Connect("kokuho", "kokuho", "<db-password>", -1)
                ' The transaction must begin before Data_Update so that everything up to
                ' CommitTransaction can be rolled back as one unit.
                db_DBAccess.BeginTransaction()

                Data_Update(db_DBAccess)

                ' ClsKousin receives the same db_DBAccess object and copies of the three key
                ' values, so its methods run against the connection already inside the
                ' transaction.
                Dim dbCheck As New ClsKousin(db_DBAccess) With {
                    .gﾈﾝﾄﾞ = gﾈﾝﾄﾞ,
                    .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                    .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                }
                ' The two calls run in this order, after Data_Update and before Data_Set; both get
                ' the argument 0.
                dbCheck.J060121更51(0)
                dbCheck.J060121更52(0)

                Data_Set(db_DBAccess)

                ' After the commit, the back button's client-side script is emptied. 戻るボタン_Click
                ' reads that empty OnClientClick as the sign of a saved registration.
                db_DBAccess.CommitTransaction()
                戻るボタン.OnClientClick = ""

                JMsgBox("データ登録", "入力したデータを登録しました。")

                '処理終了
                戻るボタン.Focus()

            Catch ex As Exception

                'データベースロールバック
                gupdchk(0) = String.Empty
                ' Slot 0 is cleared and slots 1 and 2 get back their values from before this
                ' attempt; the array is then stored in Session("UpdChk"), so a retry compares
                ' against the same old tokens.
                gupdchk(1) = udpkey(1)
                gupdchk(2) = udpkey(2)
                Session("UpdChk") = gupdchk
                ' Session is updated before the rollback, so the restored tokens stay in place
                ' even if RollbackTransaction itself throws.
                db_DBAccess.RollbackTransaction()

                '例外が発生した時の処理
                Dim ipadr As String = System.Web.HttpContext.Current.Request.UserHostAddress
                ' Browser name and version are joined with no separator, for example "IE" and
                ' "11.0" give "IE11.0".
                Dim browser As String = Request.Browser.Browser + Request.Browser.Version

                ' The log line is built from cm.ErrorLogMessageFormat with client address,
                ' browser, guserid, page name, method name, and the exception's source and
                ' message.
                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ipadr, browser, guserid, "J060121画", Mname, ex.Source, ex.Message))  'ログ出力

                ' The exception message goes to JMsgBox, which strips line breaks and quotes so
                ' the text fits inside the alert's string literal.
                JMsgBox(Mname, ex.Message)

                ' Exit Sub inside Try still runs the Finally block, so the connection is closed on
                ' both the success and the failure path.
                Exit Sub

            Finally

                'コネクションクローズ
                db_DBAccess.Disconnect()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Opens the spec PDF in a new window. The file name carries the four-digit year of gﾈﾝﾄﾞ,
    ''' formatted with "yyyy", so each fiscal year has its own file.
    ''' </summary>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        Window_Open("PDF/J0601021_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
    End Sub

    ''' <summary>
    ''' Leaves the page. Either it keeps the entered data, calling ClsJan.JS画, or it deletes the
    ''' keyed rows from both tables, depending on whether a registration was committed.
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' Menu
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick is what the register handler leaves after a commit, so this
        ' branch runs after a saved registration.
        If 戻るボタン.OnClientClick = "" Then
            ' JS画 gets the three keys, two zeros and the bounds 300 and 887, the same HCD range
            ' used in the update statements.
            Dim dbCheck As New ClsJan
            ' WORK→本テーブル
            dbCheck.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            ' The log entry for a normal exit carries the screen label without the cancel suffix
            ' used in the other branch.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６－１（２－１）", "")
        Else
            Dim dbAccess As New OdbcDbIf
            Dim SQLText As String

            ' Two DELETE statements are joined into one batch, one per table, each ended by a
            ' semicolon. Unlike the updates, these match on NENDO, DIV, TCD and HCD without the
            ' 300 to 887 range.
            SQLText = "Delete From JISY07011 " &
                "Where NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = 05 " &
                " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            SQLText = SQLText & "Delete From JISY07012 " &
                "Where NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = 05 " &
                " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' Reads FLG247 from 実績有無表 for the same year, TCD and HCD; the rows are deleted only
            ' when this value is 0.
            Dim journal As Decimal = cm.Refer2("実績有無表", "FLG247", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
            If journal = 0 Then
                dbAccess.Connect("kokuho", "kokuho", "<db-password>", -1)
                Try
                    ' Both DELETE statements are sent in a single ExecuteSql5 call.
                    dbAccess.ExecuteSql5(SQLText, -1)
                Finally
                    ' Finally disconnects and disposes the connection whether or not the delete
                    ' throws; the exception itself still propagates.
                    dbAccess.Disconnect()
                    dbAccess.Dispose()
                End Try
            End If

            ' Logged whether or not the delete ran, so the cancel entry is written even when
            ' FLG247 blocked the delete.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６－１（２－１）（キャンセル）", "")
        End If

        ' Menu
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub
    ''' <summary>
    ''' window.open
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        ' Next(99999) returns 0 to 99998, and the value is padded to five digits, so 42 gives the
        ' key "Key00042". RegisterStartupScript ignores a second script with the same type and
        ' key, so a fresh key per call lets several windows open in one response.
        Dim oRandom As New System.Random()
        Dim keyDate As Integer = oRandom.Next(99999)
        ' pName and pTitle are placed directly into the JavaScript literals, so a single quote in
        ' either would end the string early.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" + keyDate.ToString("00000"), "<script type='text/javascript'>window.open('" + pName + "','" + pTitle + "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    ''' <summary>
    ''' メッセージボックス表示
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        ' Removes CR, LF, single quotes and double quotes from the second part, so "Can't save"
        ' becomes "Cant save" and the alert's single-quoted literal stays intact. pMsg1 is not
        ' filtered.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "")
        ' The fixed key "Mess1" means that within one response only the first JMsgBox call
        ' registers a script; later calls with the same type and key are ignored.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" + pMsg1 + "\n" + pMsg2 + "'); </script>")
    End Sub

End Class
