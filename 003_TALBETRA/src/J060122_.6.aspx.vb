' Validates, saves and cancels one input screen whose values live in tables JISY07011 and
' JISY07012, keyed by NENDO, TCD and HCD with DIV 08. The register button first runs Gamen_Check.
' It then opens one ODBC transaction that Data_Update, two ClsKousin methods and Data_Set all
' share, so they commit or roll back together. The two UPDATE builders rely on the shared gupdchk
' array: element 0 is written as the new UPDCHK, and element 1 or 2 must match the stored one. The
' return button either finishes normally or, for an unsaved screen, deletes the key's rows before
' redirecting to the menu.
Imports System.Web
Imports System.Web.UI.WebControls

Partial Public Class J060122画
    Inherits System.Web.UI.Page

#Region "データチェック"
    ''' <summary>
    ''' Checks the four fields J2191, J3191, J2491 and J3491 in turn. Each field is narrowed and
    ''' parsed. Invalid text becomes 0, and valid text is rewritten with thousands separators, so
    ''' the page keeps these normalised values even when the check fails.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        ' The result stays False unless every field parses; only the last statement sets True.
        Gamen_Check = False

        'エラーの時の処理
        Dim erflg As Boolean = False 'エラー有りフラグ
        ' Holds the first invalid textbox only; later failures leave it unchanged because erflg is
        ' already True.
        Dim erobj As TextBox = Nothing

        '実績数を３桁セパレート 2012.04.06↓
        J2191.Text = StrConv(J2191.Text, vbNarrow)
        ' StrConv with vbNarrow turns full-width digits into half-width ones first, so "１２３"
        ' passes Decimal.TryParse and is saved as 123.
        If Not Decimal.TryParse(J2191.Text, Nothing) Then
            ' Assigning the integer 0 stores the text "0", so after the alert the user sees 0 in
            ' place of what they typed.
            J2191.Text = 0
            '入力不正の場合
            If erflg = False Then
                ' Only the first failing field is recorded, and focus later returns to it.
                erflg = True : erobj = J2191
            End If
        Else
            ' The pattern has no decimal places, so values are rounded to whole numbers. For
            ' example, 1234567 shows as "1,234,567", and the final 0 placeholder makes zero show
            ' as "0". Decimal.TryParse accepts the commas, so pressing the button again on
            ' formatted text still passes.
            J2191.Text = String.Format("{0:" & "###,###,###,##0" & "}", CDec(J2191.Text))
        End If

        ' Same normalise, validate and format sequence as above. It runs even after an earlier
        ' field failed, so every bad field is reset to 0, not just the first.
        J3191.Text = StrConv(J3191.Text, vbNarrow)
        If Not Decimal.TryParse(J3191.Text, Nothing) Then
            J3191.Text = 0
            '入力不正の場合
            If erflg = False Then
                erflg = True : erobj = J3191
            End If
        Else
            J3191.Text = String.Format("{0:" & "###,###,###,##0" & "}", CDec(J3191.Text))
        End If

        J2491.Text = StrConv(J2491.Text, vbNarrow)
        If Not Decimal.TryParse(J2491.Text, Nothing) Then
            J2491.Text = 0
            '入力不正の場合
            If erflg = False Then
                erflg = True : erobj = J2491
            End If
        Else
            J2491.Text = String.Format("{0:" & "###,###,###,##0" & "}", CDec(J2491.Text))
        End If

        J3491.Text = StrConv(J3491.Text, vbNarrow)
        If Not Decimal.TryParse(J3491.Text, Nothing) Then
            J3491.Text = 0
            '入力不正の場合
            If erflg = False Then
                erflg = True : erobj = J3491
            End If
        Else
            J3491.Text = String.Format("{0:" & "###,###,###,##0" & "}", CDec(J3491.Text))
        End If
        '実績数を３桁セパレート 2012.04.06↑

        If erflg Then
            ' JMsgBox only registers script, so the alert appears when the page is rendered back
            ' to the browser.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' erobj is set whenever erflg is True, so this never dereferences Nothing.
            erobj.Focus()
            Return False
        End If

        Gamen_Check = True
    End Function
#End Region

#Region "ＳＱＬ"

#Region "更新／変更処理"
    ''' <summary>
    ''' Builds one UPDATE statement for JISY07011 from the screen. For each of rows 01 to 07 it
    ''' writes one quoted text column and seven numeric columns, then six pairs of single columns.
    ''' Decimal.Parse throws FormatException on empty or non-numeric text, and then no statement is
    ''' returned.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim Res As String
        Res = "UPDATE JISY07011 SET "
        ' Parsing and then calling ToString turns the text into a bare number before it is spliced
        ' in unquoted. For example, "1,200" becomes 1200.
        Res &= " J2021 =  " & Decimal.Parse(J2021.Text).ToString & ""
        Res &= ",J2321 =  " & Decimal.Parse(J2321.Text).ToString & ""
        Res &= ",J2621 =  " & Decimal.Parse(J2621.Text).ToString & ""
        Res &= ",J2031 =  " & Decimal.Parse(J2031.Text).ToString & ""
        Res &= ",J2331 =  " & Decimal.Parse(J2331.Text).ToString & ""
        Res &= ",J2631 =  " & Decimal.Parse(J2631.Text).ToString & ""

        ' Text columns are the only values quoted, and they pass through cm.SanitizeSQL first.
        Res &= ",J204001 = '" & cm.SanitizeSQL(J204001.Text) & "'"
        Res &= ",J204401 =  " & Decimal.Parse(J204401.Text).ToString & ""
        Res &= ",J204101 =  " & Decimal.Parse(J204101.Text).ToString & ""
        Res &= ",J204501 =  " & Decimal.Parse(J204501.Text).ToString & ""
        Res &= ",J234101 =  " & Decimal.Parse(J234101.Text).ToString & ""
        Res &= ",J234501 =  " & Decimal.Parse(J234501.Text).ToString & ""
        Res &= ",J264101 =  " & Decimal.Parse(J264101.Text).ToString & ""
        Res &= ",J264501 =  " & Decimal.Parse(J264501.Text).ToString & ""

        Res &= ",J204002 = '" & cm.SanitizeSQL(J204002.Text) & "'"
        Res &= ",J204402 =  " & Decimal.Parse(J204402.Text).ToString & ""
        Res &= ",J204102 =  " & Decimal.Parse(J204102.Text).ToString & ""
        Res &= ",J204502 =  " & Decimal.Parse(J204502.Text).ToString & ""
        Res &= ",J234102 =  " & Decimal.Parse(J234102.Text).ToString & ""
        Res &= ",J234502 =  " & Decimal.Parse(J234502.Text).ToString & ""
        Res &= ",J264102 =  " & Decimal.Parse(J264102.Text).ToString & ""
        Res &= ",J264502 =  " & Decimal.Parse(J264502.Text).ToString & ""

        Res &= ",J204003 = '" & cm.SanitizeSQL(J204003.Text) & "'"
        Res &= ",J204403 =  " & Decimal.Parse(J204403.Text).ToString & ""
        Res &= ",J204103 =  " & Decimal.Parse(J204103.Text).ToString & ""
        Res &= ",J204503 =  " & Decimal.Parse(J204503.Text).ToString & ""
        Res &= ",J234103 =  " & Decimal.Parse(J234103.Text).ToString & ""
        Res &= ",J234503 =  " & Decimal.Parse(J234503.Text).ToString & ""
        Res &= ",J264103 =  " & Decimal.Parse(J264103.Text).ToString & ""
        Res &= ",J264503 =  " & Decimal.Parse(J264503.Text).ToString & ""

        Res &= ",J204004 = '" & cm.SanitizeSQL(J204004.Text) & "'"
        Res &= ",J204404 =  " & Decimal.Parse(J204404.Text).ToString & ""
        Res &= ",J204104 =  " & Decimal.Parse(J204104.Text).ToString & ""
        Res &= ",J204504 =  " & Decimal.Parse(J204504.Text).ToString & ""
        Res &= ",J234104 =  " & Decimal.Parse(J234104.Text).ToString & ""
        Res &= ",J234504 =  " & Decimal.Parse(J234504.Text).ToString & ""
        Res &= ",J264104 =  " & Decimal.Parse(J264104.Text).ToString & ""
        Res &= ",J264504 =  " & Decimal.Parse(J264504.Text).ToString & ""

        Res &= ",J204005 = '" & cm.SanitizeSQL(J204005.Text) & "'"
        Res &= ",J204405 =  " & Decimal.Parse(J204405.Text).ToString & ""
        Res &= ",J204105 =  " & Decimal.Parse(J204105.Text).ToString & ""
        Res &= ",J204505 =  " & Decimal.Parse(J204505.Text).ToString & ""
        Res &= ",J234105 =  " & Decimal.Parse(J234105.Text).ToString & ""
        Res &= ",J234505 =  " & Decimal.Parse(J234505.Text).ToString & ""
        Res &= ",J264105 =  " & Decimal.Parse(J264105.Text).ToString & ""
        Res &= ",J264505 =  " & Decimal.Parse(J264505.Text).ToString & ""

        Res &= ",J204006 = '" & cm.SanitizeSQL(J204006.Text) & "'"
        Res &= ",J204406 =  " & Decimal.Parse(J204406.Text).ToString & ""
        Res &= ",J204106 =  " & Decimal.Parse(J204106.Text).ToString & ""
        Res &= ",J204506 =  " & Decimal.Parse(J204506.Text).ToString & ""
        Res &= ",J234106 =  " & Decimal.Parse(J234106.Text).ToString & ""
        Res &= ",J234506 =  " & Decimal.Parse(J234506.Text).ToString & ""
        Res &= ",J264106 =  " & Decimal.Parse(J264106.Text).ToString & ""
        Res &= ",J264506 =  " & Decimal.Parse(J264506.Text).ToString & ""

        Res &= ",J204007 = '" & cm.SanitizeSQL(J204007.Text) & "'"
        Res &= ",J204407 =  " & Decimal.Parse(J204407.Text).ToString & ""
        Res &= ",J204107 =  " & Decimal.Parse(J204107.Text).ToString & ""
        Res &= ",J204507 =  " & Decimal.Parse(J204507.Text).ToString & ""
        Res &= ",J234107 =  " & Decimal.Parse(J234107.Text).ToString & ""
        Res &= ",J234507 =  " & Decimal.Parse(J234507.Text).ToString & ""
        Res &= ",J264107 =  " & Decimal.Parse(J264107.Text).ToString & ""
        Res &= ",J264507 =  " & Decimal.Parse(J264507.Text).ToString & ""

        Res &= ",J2201 =  " & Decimal.Parse(J2201.Text).ToString & ""
        Res &= ",J2205 =  " & Decimal.Parse(J2205.Text).ToString & ""

        Res &= ",J2501 =  " & Decimal.Parse(J2501.Text).ToString & ""
        Res &= ",J2505 =  " & Decimal.Parse(J2505.Text).ToString & ""

        Res &= ",J2801 =  " & Decimal.Parse(J2801.Text).ToString & ""
        Res &= ",J2805 =  " & Decimal.Parse(J2805.Text).ToString & ""

        Res &= ",J2211 =  " & Decimal.Parse(J2211.Text).ToString & ""
        Res &= ",J2215 =  " & Decimal.Parse(J2215.Text).ToString & ""

        Res &= ",J2511 =  " & Decimal.Parse(J2511.Text).ToString & ""
        Res &= ",J2515 =  " & Decimal.Parse(J2515.Text).ToString & ""

        Res &= ",J2811 =  " & Decimal.Parse(J2811.Text).ToString & ""
        Res &= ",J2815 =  " & Decimal.Parse(J2815.Text).ToString & ""

        ' The new check token comes from gupdchk(0) and replaces whatever UPDCHK the row held.
        Res &= ",UPDCHK = '" & gupdchk(0) & "'"

        ' The row is located by year, TCD and HCD. The extra range test means a key whose HCD is
        ' outside 300 to 887 matches no row and nothing is updated.
        Res &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
             & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" _
             & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" _
             & "  and   HCD between 300 and 887" _
             & "   and   DIV = 08"

        ' The row is changed only if its stored UPDCHK still equals gupdchk(1). If another save
        ' has already replaced it, the statement affects zero rows.
        Res &= " AND UPDCHK = '" & gupdchk(1) & "';"

        Sql_Update_Set_01 = Res
    End Function

    ''' <summary>
    ''' Builds the matching UPDATE for JISY07012. It has the same row structure, adds the J52, J55
    ''' and J58 pairs, and includes the fields Gamen_Check formatted.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String
        Dim Res As String
        Res = "UPDATE JISY07012 SET "
        Res &= " J3021 =  " & Decimal.Parse(J3021.Text).ToString & ""
        Res &= ",J3321 =  " & Decimal.Parse(J3321.Text).ToString & ""
        Res &= ",J3621 =  " & Decimal.Parse(J3621.Text).ToString & ""
        Res &= ",J3031 =  " & Decimal.Parse(J3031.Text).ToString & ""
        Res &= ",J3331 =  " & Decimal.Parse(J3331.Text).ToString & ""
        Res &= ",J3631 =  " & Decimal.Parse(J3631.Text).ToString & ""

        Res &= ",J304001 = '" & cm.SanitizeSQL(J304001.Text) & "'"
        Res &= ",J304401 =  " & Decimal.Parse(J304401.Text).ToString & ""
        Res &= ",J304101 =  " & Decimal.Parse(J304101.Text).ToString & ""
        Res &= ",J304501 =  " & Decimal.Parse(J304501.Text).ToString & ""
        Res &= ",J334101 =  " & Decimal.Parse(J334101.Text).ToString & ""
        Res &= ",J334501 =  " & Decimal.Parse(J334501.Text).ToString & ""
        Res &= ",J364101 =  " & Decimal.Parse(J364101.Text).ToString & ""
        Res &= ",J364501 =  " & Decimal.Parse(J364501.Text).ToString & ""

        Res &= ",J304002 = '" & cm.SanitizeSQL(J304002.Text) & "'"
        Res &= ",J304402 =  " & Decimal.Parse(J304402.Text).ToString & ""
        Res &= ",J304102 =  " & Decimal.Parse(J304102.Text).ToString & ""
        Res &= ",J304502 =  " & Decimal.Parse(J304502.Text).ToString & ""
        Res &= ",J334102 =  " & Decimal.Parse(J334102.Text).ToString & ""
        Res &= ",J334502 =  " & Decimal.Parse(J334502.Text).ToString & ""
        Res &= ",J364102 =  " & Decimal.Parse(J364102.Text).ToString & ""
        Res &= ",J364502 =  " & Decimal.Parse(J364502.Text).ToString & ""

        Res &= ",J304003 = '" & cm.SanitizeSQL(J304003.Text) & "'"
        Res &= ",J304403 =  " & Decimal.Parse(J304403.Text).ToString & ""
        Res &= ",J304103 =  " & Decimal.Parse(J304103.Text).ToString & ""
        Res &= ",J304503 =  " & Decimal.Parse(J304503.Text).ToString & ""
        Res &= ",J334103 =  " & Decimal.Parse(J334103.Text).ToString & ""
        Res &= ",J334503 =  " & Decimal.Parse(J334503.Text).ToString & ""
        Res &= ",J364103 =  " & Decimal.Parse(J364103.Text).ToString & ""
        Res &= ",J364503 =  " & Decimal.Parse(J364503.Text).ToString & ""

        Res &= ",J304004 = '" & cm.SanitizeSQL(J304004.Text) & "'"
        Res &= ",J304404 =  " & Decimal.Parse(J304404.Text).ToString & ""
        Res &= ",J304104 =  " & Decimal.Parse(J304104.Text).ToString & ""
        Res &= ",J304504 =  " & Decimal.Parse(J304504.Text).ToString & ""
        Res &= ",J334104 =  " & Decimal.Parse(J334104.Text).ToString & ""
        Res &= ",J334504 =  " & Decimal.Parse(J334504.Text).ToString & ""
        Res &= ",J364104 =  " & Decimal.Parse(J364104.Text).ToString & ""
        Res &= ",J364504 =  " & Decimal.Parse(J364504.Text).ToString & ""

        Res &= ",J304005 = '" & cm.SanitizeSQL(J304005.Text) & "'"
        Res &= ",J304405 =  " & Decimal.Parse(J304405.Text).ToString & ""
        Res &= ",J304105 =  " & Decimal.Parse(J304105.Text).ToString & ""
        Res &= ",J304505 =  " & Decimal.Parse(J304505.Text).ToString & ""
        Res &= ",J334105 =  " & Decimal.Parse(J334105.Text).ToString & ""
        Res &= ",J334505 =  " & Decimal.Parse(J334505.Text).ToString & ""
        Res &= ",J364105 =  " & Decimal.Parse(J364105.Text).ToString & ""
        Res &= ",J364505 =  " & Decimal.Parse(J364505.Text).ToString & ""

        Res &= ",J304006 = '" & cm.SanitizeSQL(J304006.Text) & "'"
        Res &= ",J304406 =  " & Decimal.Parse(J304406.Text).ToString & ""
        Res &= ",J304106 =  " & Decimal.Parse(J304106.Text).ToString & ""
        Res &= ",J304506 =  " & Decimal.Parse(J304506.Text).ToString & ""
        Res &= ",J334106 =  " & Decimal.Parse(J334106.Text).ToString & ""
        Res &= ",J334506 =  " & Decimal.Parse(J334506.Text).ToString & ""
        Res &= ",J364106 =  " & Decimal.Parse(J364106.Text).ToString & ""
        Res &= ",J364506 =  " & Decimal.Parse(J364506.Text).ToString & ""

        Res &= ",J304007 = '" & cm.SanitizeSQL(J304007.Text) & "'"
        Res &= ",J304407 =  " & Decimal.Parse(J304407.Text).ToString & ""
        Res &= ",J304107 =  " & Decimal.Parse(J304107.Text).ToString & ""
        Res &= ",J304507 =  " & Decimal.Parse(J304507.Text).ToString & ""
        Res &= ",J334107 =  " & Decimal.Parse(J334107.Text).ToString & ""
        Res &= ",J334507 =  " & Decimal.Parse(J334507.Text).ToString & ""
        Res &= ",J364107 =  " & Decimal.Parse(J364107.Text).ToString & ""
        Res &= ",J364507 =  " & Decimal.Parse(J364507.Text).ToString & ""

        Res &= ",J3201 =  " & Decimal.Parse(J3201.Text).ToString & ""
        Res &= ",J3205 =  " & Decimal.Parse(J3205.Text).ToString & ""

        Res &= ",J3501 =  " & Decimal.Parse(J3501.Text).ToString & ""
        Res &= ",J3505 =  " & Decimal.Parse(J3505.Text).ToString & ""

        Res &= ",J3801 =  " & Decimal.Parse(J3801.Text).ToString & ""
        Res &= ",J3805 =  " & Decimal.Parse(J3805.Text).ToString & ""

        Res &= ",J3211 =  " & Decimal.Parse(J3211.Text).ToString & ""
        Res &= ",J3215 =  " & Decimal.Parse(J3215.Text).ToString & ""

        Res &= ",J3511 =  " & Decimal.Parse(J3511.Text).ToString & ""
        Res &= ",J3515 =  " & Decimal.Parse(J3515.Text).ToString & ""

        Res &= ",J3811 =  " & Decimal.Parse(J3811.Text).ToString & ""
        Res &= ",J3815 =  " & Decimal.Parse(J3815.Text).ToString & ""

        Res &= ",J5211 =  " & Decimal.Parse(J5211.Text).ToString & ""
        Res &= ",J5215 =  " & Decimal.Parse(J5215.Text).ToString & ""

        Res &= ",J5511 =  " & Decimal.Parse(J5511.Text).ToString & ""
        Res &= ",J5515 =  " & Decimal.Parse(J5515.Text).ToString & ""

        Res &= ",J5811 =  " & Decimal.Parse(J5811.Text).ToString & ""
        Res &= ",J5815 =  " & Decimal.Parse(J5815.Text).ToString & ""

        ' J2191 and J3191 carry the comma formatting applied by Gamen_Check. Decimal.Parse accepts
        ' the separators, so "1,234" is stored as 1234.
        Res &= ",J2191 =  " & Decimal.Parse(J2191.Text).ToString & ""
        Res &= ",J3191 =  " & Decimal.Parse(J3191.Text).ToString & ""
        Res &= ",J5191 =  " & Decimal.Parse(J5191.Text).ToString & ""

        Res &= ",J2491 =  " & Decimal.Parse(J2491.Text).ToString & ""
        Res &= ",J3491 =  " & Decimal.Parse(J3491.Text).ToString & ""
        Res &= ",J5491 =  " & Decimal.Parse(J5491.Text).ToString & ""

        Res &= ",J2791 =  " & Decimal.Parse(J2791.Text).ToString & ""
        Res &= ",J3791 =  " & Decimal.Parse(J3791.Text).ToString & ""
        Res &= ",J5791 =  " & Decimal.Parse(J5791.Text).ToString & ""

        Res &= ",UPDCHK = '" & gupdchk(0) & "'"

        Res &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
             & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" _
             & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" _
             & "  and   HCD between 300 and 887" _
             & "   and   DIV = 08"

        ' This table has its own expected token, gupdchk(2), so each table's row is guarded
        ' separately.
        Res &= " AND UPDCHK = '" & gupdchk(2) & "';"

        Sql_Update_Set_02 = Res
    End Function

#End Region

#End Region

#Region "ボタン等アクション"
#Region "チェックボタン"
    ''' <summary>
    ''' Runs Data_Check only; nothing is saved and no transaction is opened.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ﾁｪｯｸボタン.Click
        Call Data_Check()
    End Sub

#End Region

#Region "登録ボタン"
    ''' <summary>
    ''' Saves the screen. Validation runs first, then all writes happen in one transaction, and on
    ''' failure the concurrency tokens are restored.
    ''' </summary>
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 登録ボタン.Click
        Dim db As New OdbcDbIf
        ' Nine elements, matching the copy count of 9 below. gupdchk must also hold at least nine,
        ' or Array.Copy throws.
        Dim updchk(8) As String
        Dim sSubName As String = Reflection.MethodBase.GetCurrentMethod.Name
        ' A failed check returns before any connection is opened, so invalid input never reaches
        ' the database.
        If Gamen_Check() = False Then
            Exit Sub
        End If
        ' Snapshot of the tokens as they were before the save, used to restore gupdchk if anything
        ' below throws.
        Array.Copy(gupdchk, updchk, 9)

        'エラーが発生した場合の復帰場所を指定します。
        Try
            'トランザクション開始
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Every later call receives this same db, so all of their statements share this
            ' transaction.
            db.BeginTransaction()

            Call Data_Update(db)

            ' ClsKousin works on the same connection and is given the same year, TCD and HCD key
            ' as the screen before its two update methods run.
            Dim out As New ClsKousin(db)
            out.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            out.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            out.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            out.J060122更51(0)
            out.J060122更52(0)
            ' Data_Set runs after both ClsKousin updates and still inside the transaction.
            Data_Set(db)

            'コミット
            db.CommitTransaction()
            戻るボタン.OnClientClick = ""

            ' Shown only after CommitTransaction succeeded. Just before it, OnClientClick is
            ' cleared, which the return button reads as "saved".
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        Catch ex As Exception
            ' Restores the pre-save tokens, blanks element 0, and writes the array back to
            ' Session("UpdChk") before the rollback.
            Array.Copy(updchk, gupdchk, 9)
            gupdchk(0) = String.Empty
            Session("UpdChk") = gupdchk
            'ロールバック
            db.RollbackTransaction()

            ' The error log line records client address, browser name and version, user id, page,
            ' method name and the exception's source and message.
            Dim hostAddress As String = HttpContext.Current.Request.UserHostAddress
            Dim browser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, hostAddress, browser, guserid, "J060122画", sSubName, ex.Source, ex.Message))
            ' JMsgBox strips quotes and line breaks from ex.Message so it fits inside the script
            ' string.
            JMsgBox(sSubName, ex.Message)
        Finally
            'Discconet
            db.Disconnect()
        End Try

    End Sub
#End Region

#Region "仕様ボタン"
    ''' <summary>
    ''' Opens the specification PDF for the record's year. A gﾈﾝﾄﾞ in year YYYY opens
    ''' "PDF/J0601022_YYYY.pdf" in a window titled 計算式表示.
    ''' </summary>
    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 仕様ボタン.Click
        Window_Open("PDF/J0601022_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

#End Region

#Region "戻るボタン"
    ''' <summary>
    ''' Leaves the screen. After a save it finishes through ClsKousin-free JS画 and a log entry;
    ''' otherwise it may delete the rows for this key first.
    ''' </summary>
    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 戻るボタン.Click
        ' When pm.gLock is 1, the redirect happens at once. Response.Redirect with one argument
        ' ends the response, so nothing below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' The register handler clears OnClientClick after a commit, so an empty value here means
        ' the data was saved.
        If 戻るボタン.OnClientClick = "" Then
            Dim jan As New ClsJan
            ' Passes the record key with 0, 0 and the same 300 to 887 HCD bounds the UPDATE
            ' statements use.
            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６－１（その２－２）", "")
        Else
            ' Cancel path: both tables' rows for this year, TCD, HCD and DIV 08 are deleted in one
            ' batch.
            Dim db As New OdbcDbIf
            Dim sql As String = ""
            '更新　J0122
            sql = "Delete From JISY07011" & " Where NENDO ='" & gﾈﾝﾄﾞ & "'" _
                & " And DIV = 08" _
                & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & "" _
                & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            '更新　J1122j
            sql &= "Delete From JISY07012" & " Where NENDO ='" & gﾈﾝﾄﾞ & "'" _
                & " And DIV = 08 " _
                & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & "" _
                & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            '実績ありの時は、削除しない
            If cm.Refer2("実績有無表", "FLG265", "NENDO ='" & gﾈﾝﾄﾞ & "'" _
                         & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & "" _
                         & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & "", "") = 0 Then
                ' The delete runs only when cm.Refer2 returns 0 for FLG265 in 実績有無表 for this key.
                db.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    ' Both DELETE statements are sent in one call, separated by semicolons, with
                    ' no transaction.
                    db.ExecuteSql5(sql, -1)
                Finally
                    ' The connection is closed and disposed even if the delete throws. The
                    ' exception still propagates, so the cancel log and redirect below are then
                    ' skipped.
                    db.Disconnect()
                    db.Dispose()
                End Try
            End If
            ' The cancel entry is logged whether or not the delete ran.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６－１（その２－２）（キャンセル）", "")
        End If
        ' Returns to gmenu, or to JMENU1.aspx when no menu was recorded.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

#End Region

#End Region

#Region "サブルーチン"
#Region "新しいウィンドウオープン"
    ''' <summary>
    ''' Registers a startup script that opens pName in a 900 by 750 window. The random key lets
    ''' several calls in one request each register; for example, 42 gives "Key00042". r.Next(99999)
    ''' returns 0 to 99998, so two calls can rarely share a key, and then the second is ignored.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim r As New Random
        Dim key As Integer = r.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & key.ToString("00000"),
                                           "<script type='text/javascript'>" & "window.open('" & pName & "','" & pTitle & "'," & "'scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" & "</script>")
    End Sub

#End Region

#Region "メッセージ表示(日本語OK)"
    ''' <summary>
    ''' Shows pMsg1 and pMsg2 on two lines of a browser alert. The fixed key "Mess1" means
    ''' ClientScriptManager keeps only the first message registered in a request.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Removes CR, LF, single and double quotes so the text cannot end the JavaScript string
        ' early. For example, "a'b" followed by a line break and "c" becomes "abc".
        pMsg2 = pMsg2.Replace(Chr(13), "").Replace(Chr(10), "").Replace("'", "").Replace("""", "")
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1",
                                               "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

#End Region

#End Region

End Class
