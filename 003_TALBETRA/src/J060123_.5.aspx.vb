' Code-behind for a data-entry page that checks four numeric boxes and saves the page's values to
' JISY07011 and JISY07012 in one ODBC transaction. The register handler runs Gamen_Check and then,
' on one connection, Data_Update, two ClsKousin steps and Data_Set, and commits. Both UPDATE
' builders write gupdchk(0) into UPDCHK and only match rows whose UPDCHK still equals gupdchk(1)
' or gupdchk(2). On any failure the saved tokens are restored into Session and the work is rolled
' back. A successful save clears the return button's OnClientClick, which later decides whether
' leaving the page deletes in-progress rows.
Partial Public Class J060123画
    Inherits System.Web.UI.Page

    '----------------------------------------------
    '　入力値チェック
    '----------------------------------------------
    Private Function Gamen_Check() As Boolean
        ' errFlg marks that some box failed, and errText holds only the first failing box, so
        ' focus later lands on the earliest bad entry in check order.
        Dim errFlg As Boolean = False
        Dim errText As System.Web.UI.WebControls.TextBox = Nothing

        ' Full-width digits are narrowed first so that Decimal.TryParse accepts them, e.g. "１２３" becomes
        ' "123".
        J2191.Text = StrConv(J2191.Text, VbStrConv.Narrow)
        ' Decimal.TryParse uses the current culture with thousands separators allowed, so text
        ' this method formatted earlier, such as "1,234", still passes on a later postback.
        If Not Decimal.TryParse(J2191.Text, Nothing) Then
            ' A box that fails is reset to 0 so that its later Decimal.Parse in Sql_Update_Set_02
            ' reads "0" rather than throwing.
            J2191.Text = CStr(0)
            ' Later failures keep errText pointing at the first failing box.
            If Not errFlg Then
                errFlg = True
                errText = J2191
            End If
        Else
            ' Valid input is rewritten with group separators and no decimal places, e.g. "1234567"
            ' becomes "1,234,567" and "0" stays "0".
            J2191.Text = String.Format("{0:###,###,###,##0}", CDec(J2191.Text))
        End If

        ' Same narrow, check, zero-or-format steps as J2191; only these four boxes are handled
        ' here, and every other numeric box read by the SQL builders must already hold text that
        ' Decimal.Parse accepts.
        J3191.Text = StrConv(J3191.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J3191.Text, Nothing) Then
            J3191.Text = CStr(0)
            If Not errFlg Then
                errFlg = True
                errText = J3191
            End If
        Else
            J3191.Text = String.Format("{0:###,###,###,##0}", CDec(J3191.Text))
        End If

        J2491.Text = StrConv(J2491.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J2491.Text, Nothing) Then
            J2491.Text = CStr(0)
            If Not errFlg Then
                errFlg = True
                errText = J2491
            End If
        Else
            J2491.Text = String.Format("{0:###,###,###,##0}", CDec(J2491.Text))
        End If

        J3491.Text = StrConv(J3491.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J3491.Text, Nothing) Then
            J3491.Text = CStr(0)
            If Not errFlg Then
                errFlg = True
                errText = J3491
            End If
        Else
            J3491.Text = String.Format("{0:###,###,###,##0}", CDec(J3491.Text))
        End If

        ' Any failure shows a single alert, whatever the number of bad boxes, and moves focus to
        ' the first bad one.
        If errFlg Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            errText.Focus()
            ' False makes 登録ボタン_Click skip the whole database step.
            Gamen_Check = False
        Else
            Gamen_Check = True
        End If
    End Function

    '----------------------------------------------
    '　更新用SQL文（Update）
    '　様式６－１（その２－３）総括表
    '----------------------------------------------
    '----------------------------------------------
    '【JISY07011】（内部計算書）
    '----------------------------------------------
    Private Function Sql_Update_Set_01() As String
        ' Builds one UPDATE statement by appending column = value pairs; numeric boxes go through
        ' Decimal.Parse(...).ToString, which drops group separators, e.g. "12,000" is written as
        ' 12000, and text boxes are quoted after cm.SanitizeSQL.
        Sql_Update_Set_01 = "UPDATE JISY07011 SET "

        ' Only the first pair lacks a leading comma, so any pair added later must start with ","
        ' to keep the SET list valid.
        Sql_Update_Set_01 += " J2021 =  " & Decimal.Parse(J2021.Text).ToString
        Sql_Update_Set_01 += ",J2321 =  " & Decimal.Parse(J2321.Text).ToString
        Sql_Update_Set_01 += ",J2621 =  " & Decimal.Parse(J2621.Text).ToString
        Sql_Update_Set_01 += ",J2031 =  " & Decimal.Parse(J2031.Text).ToString
        Sql_Update_Set_01 += ",J2331 =  " & Decimal.Parse(J2331.Text).ToString
        Sql_Update_Set_01 += ",J2631 =  " & Decimal.Parse(J2631.Text).ToString
        ' Text columns are wrapped in single quotes; their values are not parsed as numbers.
        Sql_Update_Set_01 += ",J204001 = '" & cm.SanitizeSQL(J204001.Text) & "'"
        Sql_Update_Set_01 += ",J204401 =  " & Decimal.Parse(J204401.Text).ToString
        Sql_Update_Set_01 += ",J204101 =  " & Decimal.Parse(J204101.Text).ToString
        Sql_Update_Set_01 += ",J204501 =  " & Decimal.Parse(J204501.Text).ToString
        Sql_Update_Set_01 += ",J234101 =  " & Decimal.Parse(J234101.Text).ToString
        Sql_Update_Set_01 += ",J234501 =  " & Decimal.Parse(J234501.Text).ToString
        Sql_Update_Set_01 += ",J264101 =  " & Decimal.Parse(J264101.Text).ToString
        Sql_Update_Set_01 += ",J264501 =  " & Decimal.Parse(J264501.Text).ToString
        Sql_Update_Set_01 += ",J204002 = '" & cm.SanitizeSQL(J204002.Text) & "'"
        Sql_Update_Set_01 += ",J204402 =  " & Decimal.Parse(J204402.Text).ToString
        Sql_Update_Set_01 += ",J204102 =  " & Decimal.Parse(J204102.Text).ToString
        Sql_Update_Set_01 += ",J204502 =  " & Decimal.Parse(J204502.Text).ToString
        Sql_Update_Set_01 += ",J234102 =  " & Decimal.Parse(J234102.Text).ToString
        Sql_Update_Set_01 += ",J234502 =  " & Decimal.Parse(J234502.Text).ToString
        Sql_Update_Set_01 += ",J264102 =  " & Decimal.Parse(J264102.Text).ToString
        Sql_Update_Set_01 += ",J264502 =  " & Decimal.Parse(J264502.Text).ToString
        Sql_Update_Set_01 += ",J204003 = '" & cm.SanitizeSQL(J204003.Text) & "'"
        Sql_Update_Set_01 += ",J204403 =  " & Decimal.Parse(J204403.Text).ToString
        Sql_Update_Set_01 += ",J204103 =  " & Decimal.Parse(J204103.Text).ToString
        Sql_Update_Set_01 += ",J204503 =  " & Decimal.Parse(J204503.Text).ToString
        Sql_Update_Set_01 += ",J234103 =  " & Decimal.Parse(J234103.Text).ToString
        Sql_Update_Set_01 += ",J234503 =  " & Decimal.Parse(J234503.Text).ToString
        Sql_Update_Set_01 += ",J264103 =  " & Decimal.Parse(J264103.Text).ToString
        Sql_Update_Set_01 += ",J264503 =  " & Decimal.Parse(J264503.Text).ToString
        Sql_Update_Set_01 += ",J204004 = '" & cm.SanitizeSQL(J204004.Text) & "'"
        Sql_Update_Set_01 += ",J204404 =  " & Decimal.Parse(J204404.Text).ToString
        Sql_Update_Set_01 += ",J204104 =  " & Decimal.Parse(J204104.Text).ToString
        Sql_Update_Set_01 += ",J204504 =  " & Decimal.Parse(J204504.Text).ToString
        Sql_Update_Set_01 += ",J234104 =  " & Decimal.Parse(J234104.Text).ToString
        Sql_Update_Set_01 += ",J234504 =  " & Decimal.Parse(J234504.Text).ToString
        Sql_Update_Set_01 += ",J264104 =  " & Decimal.Parse(J264104.Text).ToString
        Sql_Update_Set_01 += ",J264504 =  " & Decimal.Parse(J264504.Text).ToString
        Sql_Update_Set_01 += ",J204005 = '" & cm.SanitizeSQL(J204005.Text) & "'"
        Sql_Update_Set_01 += ",J204405 =  " & Decimal.Parse(J204405.Text).ToString
        Sql_Update_Set_01 += ",J204105 =  " & Decimal.Parse(J204105.Text).ToString
        Sql_Update_Set_01 += ",J204505 =  " & Decimal.Parse(J204505.Text).ToString
        Sql_Update_Set_01 += ",J234105 =  " & Decimal.Parse(J234105.Text).ToString
        Sql_Update_Set_01 += ",J234505 =  " & Decimal.Parse(J234505.Text).ToString
        Sql_Update_Set_01 += ",J264105 =  " & Decimal.Parse(J264105.Text).ToString
        Sql_Update_Set_01 += ",J264505 =  " & Decimal.Parse(J264505.Text).ToString
        Sql_Update_Set_01 += ",J204006 = '" & cm.SanitizeSQL(J204006.Text) & "'"
        Sql_Update_Set_01 += ",J204406 =  " & Decimal.Parse(J204406.Text).ToString
        Sql_Update_Set_01 += ",J204106 =  " & Decimal.Parse(J204106.Text).ToString
        Sql_Update_Set_01 += ",J204506 =  " & Decimal.Parse(J204506.Text).ToString
        Sql_Update_Set_01 += ",J234106 =  " & Decimal.Parse(J234106.Text).ToString
        Sql_Update_Set_01 += ",J234506 =  " & Decimal.Parse(J234506.Text).ToString
        Sql_Update_Set_01 += ",J264106 =  " & Decimal.Parse(J264106.Text).ToString
        Sql_Update_Set_01 += ",J264506 =  " & Decimal.Parse(J264506.Text).ToString
        Sql_Update_Set_01 += ",J204007 = '" & cm.SanitizeSQL(J204007.Text) & "'"
        Sql_Update_Set_01 += ",J204407 =  " & Decimal.Parse(J204407.Text).ToString
        Sql_Update_Set_01 += ",J204107 =  " & Decimal.Parse(J204107.Text).ToString
        Sql_Update_Set_01 += ",J204507 =  " & Decimal.Parse(J204507.Text).ToString
        Sql_Update_Set_01 += ",J234107 =  " & Decimal.Parse(J234107.Text).ToString
        Sql_Update_Set_01 += ",J234507 =  " & Decimal.Parse(J234507.Text).ToString
        Sql_Update_Set_01 += ",J264107 =  " & Decimal.Parse(J264107.Text).ToString
        Sql_Update_Set_01 += ",J264507 =  " & Decimal.Parse(J264507.Text).ToString
        ' Unlike the other numeric columns above, these twelve columns have no text column beside
        ' them in the list.
        Sql_Update_Set_01 += ",J2201 =  " & Decimal.Parse(J2201.Text).ToString
        Sql_Update_Set_01 += ",J2205 =  " & Decimal.Parse(J2205.Text).ToString
        Sql_Update_Set_01 += ",J2501 =  " & Decimal.Parse(J2501.Text).ToString
        Sql_Update_Set_01 += ",J2505 =  " & Decimal.Parse(J2505.Text).ToString
        Sql_Update_Set_01 += ",J2801 =  " & Decimal.Parse(J2801.Text).ToString
        Sql_Update_Set_01 += ",J2805 =  " & Decimal.Parse(J2805.Text).ToString
        Sql_Update_Set_01 += ",J2211 =  " & Decimal.Parse(J2211.Text).ToString
        Sql_Update_Set_01 += ",J2215 =  " & Decimal.Parse(J2215.Text).ToString
        Sql_Update_Set_01 += ",J2511 =  " & Decimal.Parse(J2511.Text).ToString
        Sql_Update_Set_01 += ",J2515 =  " & Decimal.Parse(J2515.Text).ToString
        Sql_Update_Set_01 += ",J2811 =  " & Decimal.Parse(J2811.Text).ToString
        Sql_Update_Set_01 += ",J2815 =  " & Decimal.Parse(J2815.Text).ToString

        ' UPDCHK receives the new token gupdchk(0), so a later save compares against this value.
        Sql_Update_Set_01 += ",UPDCHK = '" & gupdchk(0) & "'"

        ' The row is chosen by gﾈﾝﾄﾞ, TCD and HCD, and is matched only when HCD lies between 300
        ' and 887 and DIV is 11; a row outside that range is not changed.
        Sql_Update_Set_01 +=
            "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
            "  and   HCD between 300 and 887 " &
            "  and   DIV = 11"
        ' The stored UPDCHK must still equal gupdchk(1); if another save changed it in between, no
        ' row matches. The JISY07012 statement uses gupdchk(2) instead.
        Sql_Update_Set_01 += " AND UPDCHK = '" & gupdchk(1) & "';"
    End Function

    '----------------------------------------------
    '【JISY07012】（本会計）歳出、給与費明細書
    '----------------------------------------------
    Private Function Sql_Update_Set_02() As String
        ' Builds the JISY07012 UPDATE with the same pair rules as Sql_Update_Set_01, plus the J5
        ' columns and the 91-suffixed columns.
        Sql_Update_Set_02 = "UPDATE JISY07012 SET "

        Sql_Update_Set_02 += " J3021 =  " & Decimal.Parse(J3021.Text).ToString
        Sql_Update_Set_02 += ",J3321 =  " & Decimal.Parse(J3321.Text).ToString
        Sql_Update_Set_02 += ",J3621 =  " & Decimal.Parse(J3621.Text).ToString
        Sql_Update_Set_02 += ",J3031 =  " & Decimal.Parse(J3031.Text).ToString
        Sql_Update_Set_02 += ",J3331 =  " & Decimal.Parse(J3331.Text).ToString
        Sql_Update_Set_02 += ",J3631 =  " & Decimal.Parse(J3631.Text).ToString
        Sql_Update_Set_02 += ",J304001 = '" & cm.SanitizeSQL(J304001.Text) & "'"
        Sql_Update_Set_02 += ",J304401 =  " & Decimal.Parse(J304401.Text).ToString
        Sql_Update_Set_02 += ",J304101 =  " & Decimal.Parse(J304101.Text).ToString
        Sql_Update_Set_02 += ",J304501 =  " & Decimal.Parse(J304501.Text).ToString
        Sql_Update_Set_02 += ",J334101 =  " & Decimal.Parse(J334101.Text).ToString
        Sql_Update_Set_02 += ",J334501 =  " & Decimal.Parse(J334501.Text).ToString
        Sql_Update_Set_02 += ",J364101 =  " & Decimal.Parse(J364101.Text).ToString
        Sql_Update_Set_02 += ",J364501 =  " & Decimal.Parse(J364501.Text).ToString
        Sql_Update_Set_02 += ",J304002 = '" & cm.SanitizeSQL(J304002.Text) & "'"
        Sql_Update_Set_02 += ",J304402 =  " & Decimal.Parse(J304402.Text).ToString
        Sql_Update_Set_02 += ",J304102 =  " & Decimal.Parse(J304102.Text).ToString
        Sql_Update_Set_02 += ",J304502 =  " & Decimal.Parse(J304502.Text).ToString
        Sql_Update_Set_02 += ",J334102 =  " & Decimal.Parse(J334102.Text).ToString
        Sql_Update_Set_02 += ",J334502 =  " & Decimal.Parse(J334502.Text).ToString
        Sql_Update_Set_02 += ",J364102 =  " & Decimal.Parse(J364102.Text).ToString
        Sql_Update_Set_02 += ",J364502 =  " & Decimal.Parse(J364502.Text).ToString
        Sql_Update_Set_02 += ",J304003 = '" & cm.SanitizeSQL(J304003.Text) & "'"
        Sql_Update_Set_02 += ",J304403 =  " & Decimal.Parse(J304403.Text).ToString
        Sql_Update_Set_02 += ",J304103 =  " & Decimal.Parse(J304103.Text).ToString
        Sql_Update_Set_02 += ",J304503 =  " & Decimal.Parse(J304503.Text).ToString
        Sql_Update_Set_02 += ",J334103 =  " & Decimal.Parse(J334103.Text).ToString
        Sql_Update_Set_02 += ",J334503 =  " & Decimal.Parse(J334503.Text).ToString
        Sql_Update_Set_02 += ",J364103 =  " & Decimal.Parse(J364103.Text).ToString
        Sql_Update_Set_02 += ",J364503 =  " & Decimal.Parse(J364503.Text).ToString
        Sql_Update_Set_02 += ",J304004 = '" & cm.SanitizeSQL(J304004.Text) & "'"
        Sql_Update_Set_02 += ",J304404 =  " & Decimal.Parse(J304404.Text).ToString
        Sql_Update_Set_02 += ",J304104 =  " & Decimal.Parse(J304104.Text).ToString
        Sql_Update_Set_02 += ",J304504 =  " & Decimal.Parse(J304504.Text).ToString
        Sql_Update_Set_02 += ",J334104 =  " & Decimal.Parse(J334104.Text).ToString
        Sql_Update_Set_02 += ",J334504 =  " & Decimal.Parse(J334504.Text).ToString
        Sql_Update_Set_02 += ",J364104 =  " & Decimal.Parse(J364104.Text).ToString
        Sql_Update_Set_02 += ",J364504 =  " & Decimal.Parse(J364504.Text).ToString
        Sql_Update_Set_02 += ",J304005 = '" & cm.SanitizeSQL(J304005.Text) & "'"
        Sql_Update_Set_02 += ",J304405 =  " & Decimal.Parse(J304405.Text).ToString
        Sql_Update_Set_02 += ",J304105 =  " & Decimal.Parse(J304105.Text).ToString
        Sql_Update_Set_02 += ",J304505 =  " & Decimal.Parse(J304505.Text).ToString
        Sql_Update_Set_02 += ",J334105 =  " & Decimal.Parse(J334105.Text).ToString
        Sql_Update_Set_02 += ",J334505 =  " & Decimal.Parse(J334505.Text).ToString
        Sql_Update_Set_02 += ",J364105 =  " & Decimal.Parse(J364105.Text).ToString
        Sql_Update_Set_02 += ",J364505 =  " & Decimal.Parse(J364505.Text).ToString
        Sql_Update_Set_02 += ",J304006 = '" & cm.SanitizeSQL(J304006.Text) & "'"
        Sql_Update_Set_02 += ",J304406 =  " & Decimal.Parse(J304406.Text).ToString
        Sql_Update_Set_02 += ",J304106 =  " & Decimal.Parse(J304106.Text).ToString
        Sql_Update_Set_02 += ",J304506 =  " & Decimal.Parse(J304506.Text).ToString
        Sql_Update_Set_02 += ",J334106 =  " & Decimal.Parse(J334106.Text).ToString
        Sql_Update_Set_02 += ",J334506 =  " & Decimal.Parse(J334506.Text).ToString
        Sql_Update_Set_02 += ",J364106 =  " & Decimal.Parse(J364106.Text).ToString
        Sql_Update_Set_02 += ",J364506 =  " & Decimal.Parse(J364506.Text).ToString
        Sql_Update_Set_02 += ",J304007 = '" & cm.SanitizeSQL(J304007.Text) & "'"
        Sql_Update_Set_02 += ",J304407 =  " & Decimal.Parse(J304407.Text).ToString
        Sql_Update_Set_02 += ",J304107 =  " & Decimal.Parse(J304107.Text).ToString
        Sql_Update_Set_02 += ",J304507 =  " & Decimal.Parse(J304507.Text).ToString
        Sql_Update_Set_02 += ",J334107 =  " & Decimal.Parse(J334107.Text).ToString
        Sql_Update_Set_02 += ",J334507 =  " & Decimal.Parse(J334507.Text).ToString
        Sql_Update_Set_02 += ",J364107 =  " & Decimal.Parse(J364107.Text).ToString
        Sql_Update_Set_02 += ",J364507 =  " & Decimal.Parse(J364507.Text).ToString
        Sql_Update_Set_02 += ",J3201 =  " & Decimal.Parse(J3201.Text).ToString
        Sql_Update_Set_02 += ",J3205 =  " & Decimal.Parse(J3205.Text).ToString
        Sql_Update_Set_02 += ",J3501 =  " & Decimal.Parse(J3501.Text).ToString
        Sql_Update_Set_02 += ",J3505 =  " & Decimal.Parse(J3505.Text).ToString
        Sql_Update_Set_02 += ",J3801 =  " & Decimal.Parse(J3801.Text).ToString
        Sql_Update_Set_02 += ",J3805 =  " & Decimal.Parse(J3805.Text).ToString
        Sql_Update_Set_02 += ",J3211 =  " & Decimal.Parse(J3211.Text).ToString
        Sql_Update_Set_02 += ",J3215 =  " & Decimal.Parse(J3215.Text).ToString
        Sql_Update_Set_02 += ",J3511 =  " & Decimal.Parse(J3511.Text).ToString
        Sql_Update_Set_02 += ",J3515 =  " & Decimal.Parse(J3515.Text).ToString
        Sql_Update_Set_02 += ",J3811 =  " & Decimal.Parse(J3811.Text).ToString
        Sql_Update_Set_02 += ",J3815 =  " & Decimal.Parse(J3815.Text).ToString
        Sql_Update_Set_02 += ",J5211 =  " & Decimal.Parse(J5211.Text).ToString
        Sql_Update_Set_02 += ",J5215 =  " & Decimal.Parse(J5215.Text).ToString
        Sql_Update_Set_02 += ",J5511 =  " & Decimal.Parse(J5511.Text).ToString
        Sql_Update_Set_02 += ",J5515 =  " & Decimal.Parse(J5515.Text).ToString
        Sql_Update_Set_02 += ",J5811 =  " & Decimal.Parse(J5811.Text).ToString
        Sql_Update_Set_02 += ",J5815 =  " & Decimal.Parse(J5815.Text).ToString
        ' J2191, J3191, J2491 and J3491 are the boxes Gamen_Check resets or formats; J5191, J2791,
        ' J3791, J5791 and J5491 are not checked there.
        Sql_Update_Set_02 += ",J2191 =  " & Decimal.Parse(J2191.Text).ToString
        Sql_Update_Set_02 += ",J3191 =  " & Decimal.Parse(J3191.Text).ToString
        Sql_Update_Set_02 += ",J5191 =  " & Decimal.Parse(J5191.Text).ToString
        Sql_Update_Set_02 += ",J2491 =  " & Decimal.Parse(J2491.Text).ToString
        Sql_Update_Set_02 += ",J3491 =  " & Decimal.Parse(J3491.Text).ToString
        Sql_Update_Set_02 += ",J5491 =  " & Decimal.Parse(J5491.Text).ToString
        Sql_Update_Set_02 += ",J2791 =  " & Decimal.Parse(J2791.Text).ToString
        Sql_Update_Set_02 += ",J3791 =  " & Decimal.Parse(J3791.Text).ToString
        Sql_Update_Set_02 += ",J5791 =  " & Decimal.Parse(J5791.Text).ToString

        Sql_Update_Set_02 += ",UPDCHK = '" & gupdchk(0) & "'"

        Sql_Update_Set_02 +=
            "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" &
            "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
            "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
            "  and   HCD between 300 and 887 " &
            "  and   DIV = 11"
        ' Compares against gupdchk(2), the token slot for this table, while the new value is the
        ' same gupdchk(0) written to JISY07011.
        Sql_Update_Set_02 += " AND UPDCHK = '" & gupdchk(2) & "';"
    End Function

    ''' <summary>
    ''' Check button only delegates to Data_Check; it neither opens a connection nor saves anything.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Call Data_Check()
    End Sub

    ''' <summary>
    ''' Register button: validates the page, then runs every update on one connection inside one
    ''' transaction, and either commits or restores the tokens and rolls back.
    ''' </summary>
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 登録ボタン.Click

        Dim db_access As OdbcDbIf = New OdbcDbIf
        ' UpdChkBack(8) has nine slots (0 to 8), matching the nine elements copied; gupdchk must
        ' hold at least nine elements or Array.Copy throws.
        Dim UpdChkBack(8) As String
        ' Acc holds this method's name, which serves as the alert title and as the method field of
        ' the error log.
        Dim Acc As String = Reflection.MethodBase.GetCurrentMethod().Name

        ' When Gamen_Check fails it has already shown its alert, and no connection is opened.
        If Gamen_Check() Then
            'エラーの場合、復元する為、格納しておく
            Array.Copy(gupdchk, UpdChkBack, 9)

            '前段のチェックをクリア後
            'DB更新処理
            Try
                'DB接続
                Call db_access.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)

                'トランザクション開始
                Call db_access.BeginTransaction()

                '-----------------------------------------------------------------
                ' 様式６－１（その２－３）総括表 関連更新
                '-----------------------------------------------------------------
                Call Data_Update(db_access)

                ' ClsKousin is handed the same db_access, and its three key fields are copied from
                ' this page's values.
                Dim bJikkou As ClsKousin = New ClsKousin(db_access) With {
                    .gﾈﾝﾄﾞ = gﾈﾝﾄﾞ,
                    .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                    .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                }
                ' These steps run after Data_Update and before Data_Set, all before the commit,
                ' and an exception from any of them sends control to the Catch block.
                Call bJikkou.J060123更51(0)
                Call bJikkou.J060123更52(0)

                '-----------------------------------------------------------------
                ' 実績明細データテーブル更新
                '-----------------------------------------------------------------
                Call Data_Set(db_access)


                'トランザクション終了
                Call db_access.CommitTransaction()
                戻るボタン.OnClientClick = ""

                'メッセージ表示
                Call JMsgBox("データ登録", "入力したデータを登録しました。")
                戻るボタン.Focus()

            Catch ex As Exception

                '復元
                Array.Copy(UpdChkBack, gupdchk, 9)
                ' After the nine tokens are restored, slot 0, the value the builders write into
                ' UPDCHK, is emptied, and the array is stored in Session under "UpdChk".
                gupdchk(0) = String.Empty
                Session.Item("UpdChk") = gupdchk

                ' Rollback discards everything done on db_access since BeginTransaction, including
                ' the Data_Update, ClsKousin and Data_Set work.
                Call db_access.RollbackTransaction()

                ' The log entry combines client host, browser name and version, user id, page
                ' name, method name, exception source and message through
                ' cm.ErrorLogMessageFormat.
                Dim strHost As String = System.Web.HttpContext.Current.Request.UserHostAddress
                Dim strBrowser As String = Request.Browser.Browser & Request.Browser.Version
                Call cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strHost, strBrowser, guserid, "J060123画", Acc, ex.Source, ex.Message))
                'メッセージ表示
                Call JMsgBox(Acc, ex.Message)

            Finally
                ' Disconnect runs after commit, after rollback, and also when Connect or
                ' BeginTransaction throws.
                Call db_access.Disconnect()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The file name embeds gﾈﾝﾄﾞ formatted as a four-digit year, so each year needs its own PDF
    ''' under the PDF folder.
    ''' </summary>
    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 仕様ボタン.Click
        Dim FName As String = "PDF/J0601023_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf"
        Window_Open(FName, "計算式表示")
    End Sub

    ''' <summary>
    ''' Return button: after a successful save it goes back to the 個表 menu, otherwise it may delete
    ''' the rows being created, and it always ends in a redirect.
    ''' </summary>
    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 戻るボタン.Click

        'メニューバーから呼び出されている時はメニューに戻る
        If pm.gLock = 1 Then
            ' With pm.gLock equal to 1 the redirect happens here; Response.Redirect(String) ends
            ' the response, so the code below does not run.
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        'ページ戻る時
        If 戻るボタン.OnClientClick = "" Then

            '個表メニューへ
            Dim jan As New ClsJan
            ' An empty OnClientClick means a save succeeded in this page's life, because only
            ' 登録ボタン_Click clears it; the 300 and 887 passed here match the HCD range used in both
            ' UPDATE statements.
            Call jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)

            'ログ
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６－１（その２－３）", "")

        Else
            '次へ進む時総括表へ作成中であればデータ削除をして戻る
            Dim db As New OdbcDbIf
            ' The two DELETE statements remove the DIV 11 rows for the current keys from both
            ' tables and are joined into one string separated by semicolons.
            Dim Del_SQL As String = "Delete From JISY07011 Where NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = 11 And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            Del_SQL += "Delete From JISY07012 Where NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = 11  And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' Rows are deleted only when cm.Refer2 returns 0 for FLG356 of 実績有無表 for these keys;
            ' otherwise the stored data is kept.
            If cm.Refer2("実績有無表", "FLG356", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                Call db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
                Try
                    ' The delete is not wrapped in a transaction on this connection.
                    Call db.ExecuteSql5(Del_SQL, -1)
                Finally
                    Call db.Disconnect()
                    ' Disconnect and Dispose run whether or not ExecuteSql5 throws; Connect sits
                    ' before the Try, so a failed connect skips both.
                    Call db.Dispose()
                End Try
            End If

            'ログ
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６－１（その２－３）（キャンセル）", "")
        End If

        ' Both branches end here, going to gmenu or to JMENU1.aspx when gmenu is empty.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    ''' <summary>
    ''' Registers a startup script that opens pName in a new 900x750 window named by pTitle.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim rand As New Random
        Dim key As Integer

        ' Random.Next(99999) returns 0 to 99998, formatted to five digits, e.g. 42 gives the key
        ' "Key00042"; a distinct key lets several windows be registered, since a repeated key is
        ' ignored.
        key = rand.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & key.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    '----------------------------------------------
    '　メッセージ編集
    '----------------------------------------------
    'pMsg1:処理名
    'pMsg2:メッセージ

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' CR, LF and both quote characters are removed because the text is placed inside a
        ' single-quoted JavaScript string, e.g. "can't" becomes "cant".
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'"c, "").Replace(""""c, "")
        ' The key "Mess1" is fixed, so in one request only the first JMsgBox call registers a
        ' script and later calls are ignored; "\n" reaches the browser as a JavaScript escape that
        ' separates title and message.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub

End Class
