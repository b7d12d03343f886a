' Code-behind for an ASP.NET data-entry page that checks four numeric inputs, writes the page's
' values into JISY07011 and JISY07012, and then closes or cancels. The two UPDATE builders use
' gupdchk as a version check: each writes gupdchk(0) as the new UPDCHK and matches only a row
' whose UPDCHK still equals gupdchk(1) or gupdchk(2). On register, the page validates, saves a
' copy of gupdchk, runs the update, the two ClsKousin steps and the reload in one transaction, and
' then commits. If any step fails, it rolls back and restores gupdchk. Registering also clears the
' back button's OnClientClick, and the back handler reads that value to choose between finishing
' the entry and cancelling it, which deletes the rows.
Imports System.Data.Odbc
Imports System.Math
Partial Public Class J060114画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True only when each of J1191, J2191, J3191 and J4191 holds a number. As a side
    ''' effect it rewrites every box, either to a grouped number or to 0, so the boxes can later be
    ''' read back by Decimal.Parse.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        ' ChkSw records whether any box has failed, and ErrCtrl holds the first failing box so
        ' focus can be moved to it.
        Dim ChkSw As Boolean = False
        Dim ErrCtrl As TextBox = Nothing
        '入力項目チェック
        '01
        J1191.Text = StrConv(J1191.Text, VbStrConv.Narrow)
        ' Empty or non-numeric text fails Decimal.TryParse and is replaced by 0. Only the first failing
        ' field is kept for focus, because ChkSw is already set for the later ones.
        If Not Decimal.TryParse(J1191.Text, Nothing) Then
            ' The Integer 0 is converted implicitly to the text "0". This keeps the box parseable
            ' for the SQL builder even though the check reports an error.
            J1191.Text = 0
            If ChkSw = False Then
                ChkSw = True
                ErrCtrl = J1191
            End If
        Else
            ' Whole-number grouping, e.g. 1234567 becomes "1,234,567". The trailing 0 placeholder
            ' makes zero display as "0" rather than an empty string. Decimal.Parse accepts
            ' thousands separators by default, so the SQL builder can read this text back.
            J1191.Text = String.Format("{0:###,###,###,##0}", CDec(J1191.Text))
        End If
        ' StrConv Narrow converts full-width characters to half-width, e.g. "１２３" becomes "123",
        ' so that TryParse accepts digits typed in full-width form.
        J2191.Text = StrConv(J2191.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J2191.Text, Nothing) Then
            J2191.Text = 0
            If ChkSw = False Then
                ChkSw = True
                ErrCtrl = J2191
            End If
        Else
            J2191.Text = String.Format("{0:###,###,###,##0}", CDec(J2191.Text))
        End If
        J3191.Text = StrConv(J3191.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J3191.Text, Nothing) Then
            J3191.Text = 0
            If ChkSw = False Then
                ChkSw = True
                ErrCtrl = J3191
            End If
        Else
            J3191.Text = String.Format("{0:###,###,###,##0}", CDec(J3191.Text))
        End If
        J4191.Text = StrConv(J4191.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4191.Text, Nothing) Then
            J4191.Text = 0
            If ChkSw = False Then
                ChkSw = True
                ErrCtrl = J4191
            End If
        Else
            J4191.Text = String.Format("{0:###,###,###,##0}", CDec(J4191.Text))
        End If
        'エラーがあったか調べる
        If ChkSw Then
            ' The alert is sent to the browser and the method returns False. The caller then stops
            ' before opening any database connection.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' ErrCtrl cannot be Nothing here, because every branch that sets ChkSw also sets
            ' ErrCtrl.
            ErrCtrl.Focus()
            ' The result is assigned through the function name rather than with Return. The effect
            ' is the same, since End Function follows.
            Gamen_Check = False
        Else
            Gamen_Check = True
        End If
    End Function
    'データ更新用SQL－（１）
    Private Function Sql_Update_Set_01() As String
        ' Builds the UPDATE for JISY07011 from the page's boxes. Text columns are quoted after
        ' passing through SanitizeSQL, and numeric columns go through Decimal.Parse. Any empty or
        ' non-numeric box makes Decimal.Parse throw, and no SQL is returned.
        Dim WSQL As String   '
        WSQL = "UPDATE JISY07011 SET "
        ' Decimal.Parse followed by ToString drops the grouping, so "1,234" is emitted as 1234 and
        ' no comma can split the SET list.
        WSQL = WSQL & " J1021 =  " & Decimal.Parse(J1021.Text).ToString()
        WSQL = WSQL & ",J1031 =  " & Decimal.Parse(J1031.Text).ToString()
        WSQL = WSQL & ",J104001 = '" & (SanitizeSQL(J104001.Text)) & "'"
        WSQL = WSQL & ",J104401 =  " & Decimal.Parse(J104401.Text).ToString()
        WSQL = WSQL & ",J104101 =  " & Decimal.Parse(J104101.Text).ToString()
        WSQL = WSQL & ",J104501 =  " & Decimal.Parse(J104501.Text).ToString()
        WSQL = WSQL & ",J104002 = '" & (SanitizeSQL(J104002.Text)) & "'"
        WSQL = WSQL & ",J104402 =  " & Decimal.Parse(J104402.Text).ToString()
        WSQL = WSQL & ",J104102 =  " & Decimal.Parse(J104102.Text).ToString()
        WSQL = WSQL & ",J104502 =  " & Decimal.Parse(J104502.Text).ToString()
        WSQL = WSQL & ",J104003 = '" & (SanitizeSQL(J104003.Text)) & "'"
        WSQL = WSQL & ",J104403 =  " & Decimal.Parse(J104403.Text).ToString()
        WSQL = WSQL & ",J104103 =  " & Decimal.Parse(J104103.Text).ToString()
        WSQL = WSQL & ",J104503 =  " & Decimal.Parse(J104503.Text).ToString()
        WSQL = WSQL & ",J104004 = '" & (SanitizeSQL(J104004.Text)) & "'"
        WSQL = WSQL & ",J104404 =  " & Decimal.Parse(J104404.Text).ToString()
        WSQL = WSQL & ",J104104 =  " & Decimal.Parse(J104104.Text).ToString()
        WSQL = WSQL & ",J104504 =  " & Decimal.Parse(J104504.Text).ToString()
        WSQL = WSQL & ",J104005 = '" & (SanitizeSQL(J104005.Text)) & "'"
        WSQL = WSQL & ",J104405 =  " & Decimal.Parse(J104405.Text).ToString()
        WSQL = WSQL & ",J104105 =  " & Decimal.Parse(J104105.Text).ToString()
        WSQL = WSQL & ",J104505 =  " & Decimal.Parse(J104505.Text).ToString()
        WSQL = WSQL & ",J104006 = '" & (SanitizeSQL(J104006.Text)) & "'"
        WSQL = WSQL & ",J104406 =  " & Decimal.Parse(J104406.Text).ToString()
        WSQL = WSQL & ",J104106 =  " & Decimal.Parse(J104106.Text).ToString()
        WSQL = WSQL & ",J104506 =  " & Decimal.Parse(J104506.Text).ToString()
        WSQL = WSQL & ",J104007 = '" & (SanitizeSQL(J104007.Text)) & "'"
        WSQL = WSQL & ",J104407 =  " & Decimal.Parse(J104407.Text).ToString()
        WSQL = WSQL & ",J104107 =  " & Decimal.Parse(J104107.Text).ToString()
        WSQL = WSQL & ",J104507 =  " & Decimal.Parse(J104507.Text).ToString()
        WSQL = WSQL & ",J104008 = '" & (SanitizeSQL(J104008.Text)) & "'"
        WSQL = WSQL & ",J104408 =  " & Decimal.Parse(J104408.Text).ToString()
        WSQL = WSQL & ",J104108 =  " & Decimal.Parse(J104108.Text).ToString()
        WSQL = WSQL & ",J104508 =  " & Decimal.Parse(J104508.Text).ToString()
        WSQL = WSQL & ",J104009 = '" & (SanitizeSQL(J104009.Text)) & "'"
        WSQL = WSQL & ",J104409 =  " & Decimal.Parse(J104409.Text).ToString()
        WSQL = WSQL & ",J104109 =  " & Decimal.Parse(J104109.Text).ToString()
        WSQL = WSQL & ",J104509 =  " & Decimal.Parse(J104509.Text).ToString()
        WSQL = WSQL & ",J1201 =  " & Decimal.Parse(J1201.Text).ToString()
        WSQL = WSQL & ",J1205 =  " & Decimal.Parse(J1205.Text).ToString()
        WSQL = WSQL & ",J1211 =  " & Decimal.Parse(J1211.Text).ToString()
        WSQL = WSQL & ",J1215 =  " & Decimal.Parse(J1215.Text).ToString()
        WSQL = WSQL & ",J2021 =  " & Decimal.Parse(J2021.Text).ToString()
        WSQL = WSQL & ",J2031 =  " & Decimal.Parse(J2031.Text).ToString()
        ' Unlike the J1 group, each J2 row also carries a J2001nn text column alongside its
        ' J2044nn and J2041nn numbers.
        WSQL = WSQL & ",J204001 = '" & (SanitizeSQL(J204001.Text)) & "'"
        WSQL = WSQL & ",J204401 =  " & Decimal.Parse(J204401.Text).ToString()
        WSQL = WSQL & ",J204101 =  " & Decimal.Parse(J204101.Text).ToString()
        WSQL = WSQL & ",J200101 = '" & (SanitizeSQL(J200101.Text)) & "'"
        WSQL = WSQL & ",J204501 =  " & Decimal.Parse(J204501.Text).ToString()
        WSQL = WSQL & ",J204002 = '" & (SanitizeSQL(J204002.Text)) & "'"
        WSQL = WSQL & ",J204402 =  " & Decimal.Parse(J204402.Text).ToString()
        WSQL = WSQL & ",J204102 =  " & Decimal.Parse(J204102.Text).ToString()
        WSQL = WSQL & ",J200102 = '" & (SanitizeSQL(J200102.Text)) & "'"
        WSQL = WSQL & ",J204502 =  " & Decimal.Parse(J204502.Text).ToString()
        WSQL = WSQL & ",J204003 = '" & (SanitizeSQL(J204003.Text)) & "'"
        WSQL = WSQL & ",J204403 =  " & Decimal.Parse(J204403.Text).ToString()
        WSQL = WSQL & ",J204103 =  " & Decimal.Parse(J204103.Text).ToString()
        WSQL = WSQL & ",J200103 = '" & (SanitizeSQL(J200103.Text)) & "'"
        WSQL = WSQL & ",J204503 =  " & Decimal.Parse(J204503.Text).ToString()
        WSQL = WSQL & ",J204004 = '" & (SanitizeSQL(J204004.Text)) & "'"
        WSQL = WSQL & ",J204404 =  " & Decimal.Parse(J204404.Text).ToString()
        WSQL = WSQL & ",J204104 =  " & Decimal.Parse(J204104.Text).ToString()
        WSQL = WSQL & ",J200104 = '" & (SanitizeSQL(J200104.Text)) & "'"
        WSQL = WSQL & ",J204504 =  " & Decimal.Parse(J204504.Text).ToString()
        WSQL = WSQL & ",J204005 = '" & (SanitizeSQL(J204005.Text)) & "'"
        WSQL = WSQL & ",J204405 =  " & Decimal.Parse(J204405.Text).ToString()
        WSQL = WSQL & ",J204105 =  " & Decimal.Parse(J204105.Text).ToString()
        WSQL = WSQL & ",J200105 = '" & (SanitizeSQL(J200105.Text)) & "'"
        WSQL = WSQL & ",J204505 =  " & Decimal.Parse(J204505.Text).ToString()
        WSQL = WSQL & ",J204006 = '" & (SanitizeSQL(J204006.Text)) & "'"
        WSQL = WSQL & ",J204406 =  " & Decimal.Parse(J204406.Text).ToString()
        WSQL = WSQL & ",J204106 =  " & Decimal.Parse(J204106.Text).ToString()
        WSQL = WSQL & ",J200106 = '" & (SanitizeSQL(J200106.Text)) & "'"
        WSQL = WSQL & ",J204506 =  " & Decimal.Parse(J204506.Text).ToString()
        WSQL = WSQL & ",J204007 = '" & (SanitizeSQL(J204007.Text)) & "'"
        WSQL = WSQL & ",J204407 =  " & Decimal.Parse(J204407.Text).ToString()
        WSQL = WSQL & ",J204107 =  " & Decimal.Parse(J204107.Text).ToString()
        WSQL = WSQL & ",J200107 = '" & (SanitizeSQL(J200107.Text)) & "'"
        WSQL = WSQL & ",J204507 =  " & Decimal.Parse(J204507.Text).ToString()
        WSQL = WSQL & ",J204008 = '" & (SanitizeSQL(J204008.Text)) & "'"
        WSQL = WSQL & ",J204408 =  " & Decimal.Parse(J204408.Text).ToString()
        WSQL = WSQL & ",J204108 =  " & Decimal.Parse(J204108.Text).ToString()
        WSQL = WSQL & ",J200108 = '" & (SanitizeSQL(J200108.Text)) & "'"
        WSQL = WSQL & ",J204508 =  " & Decimal.Parse(J204508.Text).ToString()
        WSQL = WSQL & ",J204009 = '" & (SanitizeSQL(J204009.Text)) & "'"
        WSQL = WSQL & ",J204409 =  " & Decimal.Parse(J204409.Text).ToString()
        WSQL = WSQL & ",J204109 =  " & Decimal.Parse(J204109.Text).ToString()
        WSQL = WSQL & ",J200109 = '" & (SanitizeSQL(J200109.Text)) & "'"
        WSQL = WSQL & ",J204509 =  " & Decimal.Parse(J204509.Text).ToString()
        WSQL = WSQL & ",J2201 =  " & Decimal.Parse(J2201.Text).ToString()
        WSQL = WSQL & ",J2205 =  " & Decimal.Parse(J2205.Text).ToString()
        WSQL = WSQL & ",J2211 =  " & Decimal.Parse(J2211.Text).ToString()
        WSQL = WSQL & ",J2215 =  " & Decimal.Parse(J2215.Text).ToString()
        ' gupdchk(0) becomes the row's new version stamp once the update succeeds.
        WSQL = WSQL & ",UPDCHK = '" & gupdchk(0) & "'"
        ' The key is year, TCD and HCD, with DIV fixed at 12 and HCD limited to 300–887. gﾈﾝﾄﾞ is
        ' quoted, while the two numbers are inserted unquoted.
        WSQL = WSQL & "  where NENDO = " & " '" & gﾈﾝﾄﾞ & "' " &
                      "  and   TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " &
                      "  and   HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() &
                      "  and   HCD between 300 and 887 " &
                      "  and   DIV = 12"
        ' The row is matched only if its UPDCHK still equals the stamp in gupdchk(1). If another
        ' session has already changed the row, zero rows are updated.
        WSQL = WSQL & " AND UPDCHK = '" & gupdchk(1) & "';"
        Return WSQL
    End Function
    'データ更新用SQL－（２）
    Private Function Sql_Update_Set_02() As String
        ' Builds the UPDATE for JISY07012 using the same pattern, key and version scheme as
        ' Sql_Update_Set_01, covering groups J3 and J4 plus the per-group totals.
        Dim WSQL As String   '
        WSQL = "UPDATE JISY07012 SET "
        WSQL = WSQL & " J3021 =  " & Decimal.Parse(J3021.Text).ToString()
        WSQL = WSQL & ",J3031 =  " & Decimal.Parse(J3031.Text).ToString()
        WSQL = WSQL & ",J304001 = '" & (SanitizeSQL(J304001.Text)) & "'"
        WSQL = WSQL & ",J304401 =  " & Decimal.Parse(J304401.Text).ToString()
        WSQL = WSQL & ",J304101 =  " & Decimal.Parse(J304101.Text).ToString()
        WSQL = WSQL & ",J304501 =  " & Decimal.Parse(J304501.Text).ToString()
        WSQL = WSQL & ",J304002 = '" & (SanitizeSQL(J304002.Text)) & "'"
        WSQL = WSQL & ",J304402 =  " & Decimal.Parse(J304402.Text).ToString()
        WSQL = WSQL & ",J304102 =  " & Decimal.Parse(J304102.Text).ToString()
        WSQL = WSQL & ",J304502 =  " & Decimal.Parse(J304502.Text).ToString()
        WSQL = WSQL & ",J304003 = '" & (SanitizeSQL(J304003.Text)) & "'"
        WSQL = WSQL & ",J304403 =  " & Decimal.Parse(J304403.Text).ToString()
        WSQL = WSQL & ",J304103 =  " & Decimal.Parse(J304103.Text).ToString()
        WSQL = WSQL & ",J304503 =  " & Decimal.Parse(J304503.Text).ToString()
        WSQL = WSQL & ",J304004 = '" & (SanitizeSQL(J304004.Text)) & "'"
        WSQL = WSQL & ",J304404 =  " & Decimal.Parse(J304404.Text).ToString()
        WSQL = WSQL & ",J304104 =  " & Decimal.Parse(J304104.Text).ToString()
        WSQL = WSQL & ",J304504 =  " & Decimal.Parse(J304504.Text).ToString()
        WSQL = WSQL & ",J304005 = '" & (SanitizeSQL(J304005.Text)) & "'"
        WSQL = WSQL & ",J304405 =  " & Decimal.Parse(J304405.Text).ToString()
        WSQL = WSQL & ",J304105 =  " & Decimal.Parse(J304105.Text).ToString()
        WSQL = WSQL & ",J304505 =  " & Decimal.Parse(J304505.Text).ToString()
        WSQL = WSQL & ",J304006 = '" & (SanitizeSQL(J304006.Text)) & "'"
        WSQL = WSQL & ",J304406 =  " & Decimal.Parse(J304406.Text).ToString()
        WSQL = WSQL & ",J304106 =  " & Decimal.Parse(J304106.Text).ToString()
        WSQL = WSQL & ",J304506 =  " & Decimal.Parse(J304506.Text).ToString()
        WSQL = WSQL & ",J304007 = '" & (SanitizeSQL(J304007.Text)) & "'"
        WSQL = WSQL & ",J304407 =  " & Decimal.Parse(J304407.Text).ToString()
        WSQL = WSQL & ",J304107 =  " & Decimal.Parse(J304107.Text).ToString()
        WSQL = WSQL & ",J304507 =  " & Decimal.Parse(J304507.Text).ToString()
        ' In the J3 and J4 groups the detail rows run only to 07. The J1 and J2 groups go to 09.
        WSQL = WSQL & ",J3201 =  " & Decimal.Parse(J3201.Text).ToString()
        WSQL = WSQL & ",J3205 =  " & Decimal.Parse(J3205.Text).ToString()
        WSQL = WSQL & ",J3211 =  " & Decimal.Parse(J3211.Text).ToString()
        WSQL = WSQL & ",J3215 =  " & Decimal.Parse(J3215.Text).ToString()
        WSQL = WSQL & ",J4021 =  " & Decimal.Parse(J4021.Text).ToString()
        WSQL = WSQL & ",J4031 =  " & Decimal.Parse(J4031.Text).ToString()
        WSQL = WSQL & ",J404001 = '" & (SanitizeSQL(J404001.Text)) & "'"
        WSQL = WSQL & ",J404401 =  " & Decimal.Parse(J404401.Text).ToString()
        WSQL = WSQL & ",J404101 =  " & Decimal.Parse(J404101.Text).ToString()
        WSQL = WSQL & ",J404501 =  " & Decimal.Parse(J404501.Text).ToString()
        WSQL = WSQL & ",J404002 = '" & (SanitizeSQL(J404002.Text)) & "'"
        WSQL = WSQL & ",J404402 =  " & Decimal.Parse(J404402.Text).ToString()
        WSQL = WSQL & ",J404102 =  " & Decimal.Parse(J404102.Text).ToString()
        WSQL = WSQL & ",J404502 =  " & Decimal.Parse(J404502.Text).ToString()
        WSQL = WSQL & ",J404003 = '" & (SanitizeSQL(J404003.Text)) & "'"
        WSQL = WSQL & ",J404403 =  " & Decimal.Parse(J404403.Text).ToString()
        WSQL = WSQL & ",J404103 =  " & Decimal.Parse(J404103.Text).ToString()
        WSQL = WSQL & ",J404503 =  " & Decimal.Parse(J404503.Text).ToString()
        WSQL = WSQL & ",J404004 = '" & (SanitizeSQL(J404004.Text)) & "'"
        WSQL = WSQL & ",J404404 =  " & Decimal.Parse(J404404.Text).ToString()
        WSQL = WSQL & ",J404104 =  " & Decimal.Parse(J404104.Text).ToString()
        WSQL = WSQL & ",J404504 =  " & Decimal.Parse(J404504.Text).ToString()
        WSQL = WSQL & ",J404005 = '" & (SanitizeSQL(J404005.Text)) & "'"
        WSQL = WSQL & ",J404405 =  " & Decimal.Parse(J404405.Text).ToString()
        WSQL = WSQL & ",J404105 =  " & Decimal.Parse(J404105.Text).ToString()
        WSQL = WSQL & ",J404505 =  " & Decimal.Parse(J404505.Text).ToString()
        WSQL = WSQL & ",J404006 = '" & (SanitizeSQL(J404006.Text)) & "'"
        WSQL = WSQL & ",J404406 =  " & Decimal.Parse(J404406.Text).ToString()
        WSQL = WSQL & ",J404106 =  " & Decimal.Parse(J404106.Text).ToString()
        WSQL = WSQL & ",J404506 =  " & Decimal.Parse(J404506.Text).ToString()
        WSQL = WSQL & ",J404007 = '" & (SanitizeSQL(J404007.Text)) & "'"
        WSQL = WSQL & ",J404407 =  " & Decimal.Parse(J404407.Text).ToString()
        WSQL = WSQL & ",J404107 =  " & Decimal.Parse(J404107.Text).ToString()
        WSQL = WSQL & ",J404507 =  " & Decimal.Parse(J404507.Text).ToString()
        WSQL = WSQL & ",J4201 =  " & Decimal.Parse(J4201.Text).ToString()
        WSQL = WSQL & ",J4205 =  " & Decimal.Parse(J4205.Text).ToString()
        WSQL = WSQL & ",J4211 =  " & Decimal.Parse(J4211.Text).ToString()
        WSQL = WSQL & ",J4215 =  " & Decimal.Parse(J4215.Text).ToString()
        ' J5211, J5215 and J5191 are parsed as they stand. Gamen_Check does not rewrite them, so
        ' they must already hold numbers.
        WSQL = WSQL & ",J5211 =  " & Decimal.Parse(J5211.Text).ToString()
        WSQL = WSQL & ",J5215 =  " & Decimal.Parse(J5215.Text).ToString()
        ' These read back the formatted text that Gamen_Check wrote, e.g. "1,234,567" is parsed to
        ' 1234567.
        WSQL = WSQL & ",J1191 =  " & Decimal.Parse(J1191.Text).ToString()
        WSQL = WSQL & ",J2191 =  " & Decimal.Parse(J2191.Text).ToString()
        WSQL = WSQL & ",J3191 =  " & Decimal.Parse(J3191.Text).ToString()
        WSQL = WSQL & ",J4191 =  " & Decimal.Parse(J4191.Text).ToString()
        WSQL = WSQL & ",J5191 =  " & Decimal.Parse(J5191.Text).ToString()
        WSQL = WSQL & ",UPDCHK = '" & gupdchk(0) & "'"
        WSQL = WSQL & "  where NENDO = " & " '" & gﾈﾝﾄﾞ & "' " &
                      "  and   TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " &
                      "  and   HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() &
                      "  and   HCD between 300 and 887 " &
                      "  and   DIV = 12"
        ' The version check for this table uses gupdchk(2), so each table is checked against its
        ' own stored stamp.
        WSQL = WSQL & " AND UPDCHK = '" & gupdchk(2) & "';"
        Return WSQL
    End Function

    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' Runs Data_Check only. Nothing is written to the database.
        Call Data_Check()
    End Sub

    ''' <summary>
    ''' Saves the page inside one transaction. If any step throws, everything is rolled back and the
    ''' page's version stamps are put back as they were.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim Jdb As New OdbcDbIf
        ' UC(8) has nine elements, matching the nine copied from gupdchk at both the save and the
        ' restore. gupdchk must therefore have at least nine elements.
        Dim UC(8) As String
        Dim strMethodName = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim Snp As String
        ' Validation runs before the connection opens, so a failed check costs no database work.
        If Gamen_Check() = False Then Exit Sub
        ' Copies gupdchk aside so it can be restored if the transaction fails.
        System.Array.Copy(gupdchk, UC, 9)
        Try
            '登録時排他処理
            Jdb.Connect("kokuho", "kokuho", "kokuho", -1) : Jdb.BeginTransaction()
            'データ更新処理
            Data_Update(Jdb)
            ' The object initializer gives ClsKousin the same year, TCD and HCD keys that the page
            ' uses in its WHERE clauses.
            Dim objClsKousin As New ClsKousin(Jdb) With {.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ, .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ}
            ' Both ClsKousin steps use the open Jdb and run inside the same transaction, so they
            ' commit or roll back together with Data_Update.
            objClsKousin.J060114更51(0)
            objClsKousin.J060114更52(0)
            '再読込み
            Data_Set(Jdb)
            Jdb.CommitTransaction()   ' コミット
            ' 仕様ボタンクリック時排他制御
            戻るボタン.OnClientClick = ""
            JMsgBox("データ登録", "入力したデータを登録しました。") : 戻るボタン.Focus()
        Catch ex As Exception
            ' Puts back the stamps that were in use before the attempt, undoing any change made
            ' during the failed transaction.
            System.Array.Copy(UC, gupdchk, 9)
            ' Element 0 is cleared and the array is stored in Session under "UpdChk".
            gupdchk(0) = String.Empty
            Session("UpdChk") = gupdchk
            ' Undoes Data_Update and both ClsKousin steps together.
            Jdb.RollbackTransaction()
            Snp = HttpContext.Current.Request.UserHostAddress
            ' Writes the client address, browser name and version, user id, page name, method name
            ' and exception source and message to the log through ErrorLogMessageFormat.
            Call LogWrite(String.Format(ErrorLogMessageFormat, Snp, Request.Browser.Browser +
                                                    Request.Browser.Version,
                                                    guserid,
                                                    "J060114画",
                                                    strMethodName,
                                                    ex.Source,
                                                    ex.Message))
            ' The exception message passes through JMsgBox, which strips quotes and line breaks
            ' before placing it in the alert.
            JMsgBox(strMethodName, ex.Message)
            ' Exit Sub inside Catch still runs Finally, so the connection is closed on the error
            ' path as well.
            Exit Sub
        Finally
            ' データベース関連の処理を終了する
            Jdb.Disconnect()
        End Try
    End Sub
    ' 仕様
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        '計算式用PDF画像表示用
        Window_Open("PDF/J0601014_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub
    ' 戻る（閉じる）
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' When pm.gLock is 1, the page redirects right away. Response.Redirect ends the response
        ' by default, so the completion and cancel branches below are skipped.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        ' An empty OnClientClick means a registration on this page succeeded. A non-empty value is
        ' treated as a cancel.
        If 戻るボタン.OnClientClick = "" Then
            Dim clsJan_obj As New ClsJan
            ' Runs ClsJan.JS画 for this year and these TCD and HCD keys. The bounds 300 and 887
            ' match the HCD range used by the update statements.
            clsJan_obj.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６－１（その１－４）", "")

        Else
            'DELETESQL発行
            Dim Sc As New OdbcDbIf
            Dim Wstr As String
            ' Both DELETE statements are joined into one string separated by semicolons, and
            ' ExecuteSql5 sends them in a single call. Both delete by year, TCD, HCD and DIV 12.
            Wstr = "Delete From JISY07011 " & "Where NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = 12  And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            Wstr = Wstr & "Delete From JISY07012 " & "Where NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = 12  And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' The rows are deleted only when Refer2 returns 0 for FLG373 in 実績有無表 under the same
            ' keys. For any other result both tables are left as they are.
            If Refer2("実績有無表", "FLG373", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                Sc.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    Sc.ExecuteSql5(Wstr, -1)
                Finally
                    ' Finally closes and disposes the connection even if ExecuteSql5 throws. The
                    ' exception still propagates, so the cancel log line and the redirect below do
                    ' not run in that case.
                    Sc.Disconnect() : Sc.Dispose()
                End Try
            End If
            Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６－１（その１－４）（キャンセル）", "")
        End If
        ' Either branch ends by going to gmenu, or to JMENU1.aspx when gmenu is empty.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    'JavaScript
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' Registers a startup script that opens pName in a new window of 900 by 750 pixels. pTitle
        ' is used as the window name.
        Dim s As String
        Dim t As New Random
        ' Random.Next(99999) returns a value from 0 to 99998. With "00000" formatting this gives
        ' keys such as "Key00042", so several calls in one request usually get distinct keys and
        ' are not dropped as duplicates.
        Dim n As Integer = t.Next(99999)

        s = "<script type='text/javascript'>"
        s = s & "window.open('" & pName & "','" & pTitle & "'"
        s = s & ",'scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')"
        s = s & "</script>"
        ClientScript.RegisterStartupScript(Page.GetType, "Key" & n.ToString("00000"), s)
    End Sub

    ''' <summary>
    ''' Shows pMsg1 and pMsg2 on two lines of a browser alert by emitting a script block that calls
    ''' alert.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim s As String
        ' pMsg2 is inserted into a single-quoted JavaScript literal, so raw line breaks and quotes
        ' are removed to keep the literal unbroken.
        pMsg2 = pMsg2.Replace(vbCr, "")             ' 改行キャラクタの削除
        pMsg2 = pMsg2.Replace(vbLf, "")             ' 改行キャラクタの削除
        pMsg2 = pMsg2.Replace("'", "")              ' 「'」の削除
        pMsg2 = pMsg2.Replace("""", "")             ' 「"」の削除
        s = "<script type='text/javascript'>"
        s = s & "alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>"
        ' The key "Mess1" is fixed. Within one request only the first registered message is
        ' emitted, and later calls with the same type and key are ignored.
        ClientScript.RegisterClientScriptBlock(Page.GetType, "Mess1", s)
    End Sub
End Class
