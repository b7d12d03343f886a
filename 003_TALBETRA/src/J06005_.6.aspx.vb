' Code-behind for a data-entry page that checks numeric input, builds UPDATE statements for tables
' JISY07001A and JISY07002A from the page's text boxes, and handles the check, register, spec and
' back buttons. On register, Gamen_Check must pass before a connection is opened. Data_Update, the
' two ClsKousin calls and Data_Set then run on one ODBC connection inside one transaction, which
' is committed only if all of them succeed. The shared array gupdchk holds UPDCHK tokens: index 0
' is the value written by both UPDATE builders, and indexes 1 and 2 are the values each table's
' row must still hold. The key values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ select the same rows
' in every statement. The back button either keeps the saved rows or deletes both tables' rows for
' the key, depending on whether a successful save has cleared its OnClientClick.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J06005画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 画面チェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Gamen_Check() As Boolean

        ' blnErr turns True at the first invalid field and stays True, so the later fields are
        ' still normalized but cannot steal the focus target.
        Dim blnErr As Boolean = False
        ' Holds the first box that failed, in the order J1191, J2191, J3191, J4191. It is used
        ' only when blnErr is True, so it is never dereferenced while still Nothing.
        Dim FocusTargetControl As TextBox = Nothing

        ' The Finally block is empty and there is no Catch, so an exception thrown here reaches
        ' the caller unchanged.
        Try

            '入力項目値チェック (J1191)
            J1191.Text = StrConv(J1191.Text, VbStrConv.Narrow)                      '半角
            ' Every field is narrowed and checked even after an error, so all invalid fields are
            ' zeroed in one pass. Full-width digits are narrowed first so Decimal.TryParse accepts them.
            If Not Decimal.TryParse(J1191.Text, Nothing) Then
                ' A failed parse leaves the box showing 0, which the user sees after the alert.
                ' For example, full-width "１２ａ" narrows to "12a", fails TryParse and becomes "0".
                ' The Integer 0 is turned into the string "0" by VB's implicit conversion on
                ' assignment to Text.
                J1191.Text = 0  '値が無いときはゼロ補完
                ' In a single-line If, both colon-separated statements belong to the Then part, so
                ' the focus target and the error flag are set together, and only for the first
                ' failure.
                If Not blnErr Then FocusTargetControl = J1191 : blnErr = True
            Else
                ' The format adds thousands separators and shows no decimals. 1234567 becomes
                ' "1,234,567", 0 stays "0" because of the final 0 placeholder, and 12.6 is rounded
                ' to "13". TryParse accepts thousands separators under its default number style,
                ' so a value that is already formatted passes this check again on a later
                ' postback.
                J1191.Text = String.Format("{0:###,###,###,##0}", CDec(J1191.Text))
            End If

            '入力項目値チェック (J2191)
            J2191.Text = StrConv(J2191.Text, VbStrConv.Narrow)                      '半角
            ' Same narrow, parse and format steps as J1191. This field only takes the focus when
            ' J1191 passed.
            If Not Decimal.TryParse(J2191.Text, Nothing) Then
                J2191.Text = 0  '値が無いときはゼロ補完
                If Not blnErr Then FocusTargetControl = J2191 : blnErr = True
            Else
                J2191.Text = String.Format("{0:###,###,###,##0}", CDec(J2191.Text))
            End If

            '入力項目値チェック (J3191)
            J3191.Text = StrConv(J3191.Text, VbStrConv.Narrow)                      '半角
            ' Same handling for J3191. The focus moves here only when J1191 and J2191 were both
            ' valid.
            If Not Decimal.TryParse(J3191.Text, Nothing) Then
                J3191.Text = 0  '値が無いときはゼロ補完
                If Not blnErr Then FocusTargetControl = J3191 : blnErr = True
            Else
                J3191.Text = String.Format("{0:###,###,###,##0}", CDec(J3191.Text))
            End If

            '入力項目値チェック (J4191)
            J4191.Text = StrConv(J4191.Text, VbStrConv.Narrow)                      '半角
            ' Same handling for J4191, the last of the four fields this check covers.
            If Not Decimal.TryParse(J4191.Text, Nothing) Then
                J4191.Text = 0  '値が無いときはゼロ補完
                If Not blnErr Then FocusTargetControl = J4191 : blnErr = True
            Else
                J4191.Text = String.Format("{0:###,###,###,##0}", CDec(J4191.Text))
            End If

            ' Every field has been normalized before this point, so the alert reports all problems
            ' at once while the focus lands on the first bad field.
            If blnErr Then
                ' JMsgBox only registers a client script, so the alert appears when the page is
                ' rendered back to the browser, not at this moment.
                JMsgBox("データチェック", "入力内容を確認して下さい。")
                FocusTargetControl.Focus()
                ' Exit Function without an assignment returns the Boolean default, False, which
                ' makes 登録ボタン_Click stop before opening a connection.
                Exit Function
            End If

            ' Reached only when all four fields parsed, so each now holds a comma-formatted number
            ' that Decimal.Parse can read back.
            Return True

        Finally

        End Try
    End Function

#Region "JISY07001A"
    ''' <summary>
    ''' Update文作成
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Sql_Update_Set_01() As String
        ' Builds one UPDATE for JISY07001A that covers two groups of boxes: J1, with 15 detail
        ' rows, and J2, with 9 detail rows. Each detail row has one text column and three numeric
        ' columns. The statement is only returned here; executing it is up to the caller.
        Dim Sql_Str As String
        Dim Sql_Where As String

        ' No Catch, so a parse failure on any box surfaces as an exception and no partial SQL is
        ' returned.
        Try
            '【JISY07001A】
            Sql_Str = "UPDATE JISY07001A SET "
            ' Numeric columns are written as unquoted literals. Decimal.Parse accepts the
            ' thousands separators the page displays, so "1,234" is written as 1234. Empty or
            ' non-numeric text throws a FormatException.
            Sql_Str = Sql_Str & " J1021 =  " & Decimal.Parse(J1021.Text).ToString           '補助率（分子）
            Sql_Str = Sql_Str & ",J1031 =  " & Decimal.Parse(J1031.Text).ToString           '補助率（分母）
            ' The 事業費抜粋 columns are text. Their value passes through cm.SanitizeSQL and is
            ' enclosed in single quotes, unlike the numeric columns around them.
            Sql_Str = Sql_Str & ",J104001 = '" & cm.SanitizeSQL(J104001.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J104101 =  " & Decimal.Parse(J104101.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J104401 =  " & Decimal.Parse(J104401.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J104501 =  " & Decimal.Parse(J104501.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J104002 = '" & cm.SanitizeSQL(J104002.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J104102 =  " & Decimal.Parse(J104102.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J104402 =  " & Decimal.Parse(J104402.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J104502 =  " & Decimal.Parse(J104502.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J104003 = '" & cm.SanitizeSQL(J104003.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J104103 =  " & Decimal.Parse(J104103.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J104403 =  " & Decimal.Parse(J104403.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J104503 =  " & Decimal.Parse(J104503.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J104004 = '" & cm.SanitizeSQL(J104004.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J104104 =  " & Decimal.Parse(J104104.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J104404 =  " & Decimal.Parse(J104404.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J104504 =  " & Decimal.Parse(J104504.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J104005 = '" & cm.SanitizeSQL(J104005.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J104105 =  " & Decimal.Parse(J104105.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J104405 =  " & Decimal.Parse(J104405.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J104505 =  " & Decimal.Parse(J104505.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J104006 = '" & cm.SanitizeSQL(J104006.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J104106 =  " & Decimal.Parse(J104106.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J104406 =  " & Decimal.Parse(J104406.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J104506 =  " & Decimal.Parse(J104506.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J104007 = '" & cm.SanitizeSQL(J104007.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J104107 =  " & Decimal.Parse(J104107.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J104407 =  " & Decimal.Parse(J104407.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J104507 =  " & Decimal.Parse(J104507.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J104008 = '" & cm.SanitizeSQL(J104008.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J104108 =  " & Decimal.Parse(J104108.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J104408 =  " & Decimal.Parse(J104408.Text).ToString          '繰入額
            Sql_Str = Sql_Str & ",J104508 =  " & Decimal.Parse(J104508.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J104009 = '" & cm.SanitizeSQL(J104009.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J104109 =  " & Decimal.Parse(J104109.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J104409 =  " & Decimal.Parse(J104409.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J104509 =  " & Decimal.Parse(J104509.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J104010 = '" & cm.SanitizeSQL(J104010.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J104110 =  " & Decimal.Parse(J104110.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J104410 =  " & Decimal.Parse(J104410.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J104510 =  " & Decimal.Parse(J104510.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J104011 = '" & cm.SanitizeSQL(J104011.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J104111 =  " & Decimal.Parse(J104111.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J104411 =  " & Decimal.Parse(J104411.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J104511 =  " & Decimal.Parse(J104511.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J104012 = '" & cm.SanitizeSQL(J104012.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J104112 =  " & Decimal.Parse(J104112.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J104412 =  " & Decimal.Parse(J104412.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J104512 =  " & Decimal.Parse(J104512.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J104013 = '" & cm.SanitizeSQL(J104013.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J104113 =  " & Decimal.Parse(J104113.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J104413 =  " & Decimal.Parse(J104413.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J104513 =  " & Decimal.Parse(J104513.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J104014 = '" & cm.SanitizeSQL(J104014.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J104114 =  " & Decimal.Parse(J104114.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J104414 =  " & Decimal.Parse(J104414.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J104514 =  " & Decimal.Parse(J104514.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J104015 = '" & cm.SanitizeSQL(J104015.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J104115 =  " & Decimal.Parse(J104115.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J104415 =  " & Decimal.Parse(J104415.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J104515 =  " & Decimal.Parse(J104515.Text).ToString           '都道府県負担所要額
            ' These four J1 columns follow the 15 detail rows. They are written from their own
            ' boxes as they stand and are not recomputed from the rows here.
            Sql_Str = Sql_Str & ",J1201 =  " & Decimal.Parse(J1201.Text).ToString           'その他国庫負担所要額合計 摘要１
            Sql_Str = Sql_Str & ",J1205 =  " & Decimal.Parse(J1205.Text).ToString           '繰入額　摘要１
            Sql_Str = Sql_Str & ",J1211 =  " & Decimal.Parse(J1211.Text).ToString           '都道府県負担所要額（計）摘要１
            Sql_Str = Sql_Str & ",J1215 =  " & Decimal.Parse(J1215.Text).ToString           'その他都道府県負担所要額合計 摘要１
            ' The J2 group is written to the same JISY07001A row. Its detail rows stop at 09, not
            ' at 15 as in J1.
            Sql_Str = Sql_Str & ",J2021 =  " & Decimal.Parse(J2021.Text).ToString         '補助率（分子）
            Sql_Str = Sql_Str & ",J2031 =  " & Decimal.Parse(J2031.Text).ToString         '補助率（分母）
            Sql_Str = Sql_Str & ",J204001 = '" & cm.SanitizeSQL(J204001.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J204101 =  " & Decimal.Parse(J204101.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J204401 =  " & Decimal.Parse(J204401.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J204501 =  " & Decimal.Parse(J204501.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J204002 = '" & cm.SanitizeSQL(J204002.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J204102 =  " & Decimal.Parse(J204102.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J204402 =  " & Decimal.Parse(J204402.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J204502 =  " & Decimal.Parse(J204502.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J204003 = '" & cm.SanitizeSQL(J204003.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J204103 =  " & Decimal.Parse(J204103.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J204403 =  " & Decimal.Parse(J204403.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J204503 =  " & Decimal.Parse(J204503.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J204004 = '" & cm.SanitizeSQL(J204004.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J204104 =  " & Decimal.Parse(J204104.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J204404 =  " & Decimal.Parse(J204404.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J204504 =  " & Decimal.Parse(J204504.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J204005 = '" & cm.SanitizeSQL(J204005.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J204105 =  " & Decimal.Parse(J204105.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J204405 =  " & Decimal.Parse(J204405.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J204505 =  " & Decimal.Parse(J204505.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J204006 = '" & cm.SanitizeSQL(J204006.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J204106 =  " & Decimal.Parse(J204106.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J204406 =  " & Decimal.Parse(J204406.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J204506 =  " & Decimal.Parse(J204506.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J204007 = '" & cm.SanitizeSQL(J204007.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J204107 =  " & Decimal.Parse(J204107.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J204407 =  " & Decimal.Parse(J204407.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J204507 =  " & Decimal.Parse(J204507.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J204008 = '" & cm.SanitizeSQL(J204008.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J204108 =  " & Decimal.Parse(J204108.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J204408 =  " & Decimal.Parse(J204408.Text).ToString          '繰入額
            Sql_Str = Sql_Str & ",J204508 =  " & Decimal.Parse(J204508.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J204009 = '" & cm.SanitizeSQL(J204009.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J204109 =  " & Decimal.Parse(J204109.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J204409 =  " & Decimal.Parse(J204409.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J204509 =  " & Decimal.Parse(J204509.Text).ToString           '都道府県負担所要額
            ' These totals for the J2 group are written the same way as J1201 to J1215.
            Sql_Str = Sql_Str & ",J2201 =  " & Decimal.Parse(J2201.Text).ToString           'その他国庫負担所要額合計 摘要１
            Sql_Str = Sql_Str & ",J2205 =  " & Decimal.Parse(J2205.Text).ToString           '繰入額　摘要１
            Sql_Str = Sql_Str & ",J2211 =  " & Decimal.Parse(J2211.Text).ToString           '都道府県負担所要額（計）摘要１
            Sql_Str = Sql_Str & ",J2215 =  " & Decimal.Parse(J2215.Text).ToString           'その他都道府県負担所要額合計 摘要１
            ' gupdchk(0) is the new token stored with the row. Sql_Update_Set_02 writes the same
            ' value to JISY07002A.
            Sql_Str = Sql_Str & ",UPDCHK = '" & gupdchk(0) & "'"
            ' TCD and HCD are written as unquoted numbers and NENDO as a quoted string. The
            ' BETWEEN clause limits the match to HCD 1 through 299, since 001 is read as the
            ' number 1. For example, with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 300 no row matches.
            Sql_Where = "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
                        "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & _
                        "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & _
                        "  and   HCD between 001 and 299"
            ' The row is changed only if its UPDCHK still equals gupdchk(1). If another save has
            ' written a different token since, the statement matches zero rows.
            Sql_Where = Sql_Where & " AND UPDCHK = '" & gupdchk(1) & "';"
            ' The trailing semicolon ends the WHERE fragment, so the result is a complete single
            ' statement.
            Sql_Update_Set_01 = Sql_Str & Sql_Where
            ' Exit Function returns the value already assigned to the function name.
            Exit Function
        Finally
        End Try
    End Function
#End Region

#Region "JISY07002A"
    ''' <summary>
    ''' Update文作成
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Sql_Update_Set_02() As String
        ' Builds the UPDATE for JISY07002A: the J3 and J4 groups with 9 detail rows each, their
        ' totals, the J5211 and J5215 columns, and the five J?191 columns. The row key and the
        ' UPDCHK rules match Sql_Update_Set_01.
        Dim Sql_Str As String
        Dim Sql_Where As String

        ' As in Sql_Update_Set_01, any box that fails Decimal.Parse raises an exception out of
        ' this function.
        Try

            ' Column values are built exactly as in Sql_Update_Set_01: unquoted numbers, and
            ' quoted text passed through cm.SanitizeSQL for the 事業費抜粋 columns.
            Sql_Str = "UPDATE JISY07002A SET "
            Sql_Str = Sql_Str & " J3021 =  " & Decimal.Parse(J3021.Text).ToString           '補助率（分子）
            Sql_Str = Sql_Str & ",J3031 =  " & Decimal.Parse(J3031.Text).ToString           '補助率（分母）
            Sql_Str = Sql_Str & ",J304001 = '" & cm.SanitizeSQL(J304001.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J304101 =  " & Decimal.Parse(J304101.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J304401 =  " & Decimal.Parse(J304401.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J304501 =  " & Decimal.Parse(J304501.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J304002 = '" & cm.SanitizeSQL(J304002.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J304102 =  " & Decimal.Parse(J304102.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J304402 =  " & Decimal.Parse(J304402.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J304502 =  " & Decimal.Parse(J304502.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J304003 = '" & cm.SanitizeSQL(J304003.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J304103 =  " & Decimal.Parse(J304103.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J304403 =  " & Decimal.Parse(J304403.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J304503 =  " & Decimal.Parse(J304503.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J304004 = '" & cm.SanitizeSQL(J304004.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J304104 =  " & Decimal.Parse(J304104.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J304404 =  " & Decimal.Parse(J304404.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J304504 =  " & Decimal.Parse(J304504.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J304005 = '" & cm.SanitizeSQL(J304005.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J304105 =  " & Decimal.Parse(J304105.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J304405 =  " & Decimal.Parse(J304405.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J304505 =  " & Decimal.Parse(J304505.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J304006 = '" & cm.SanitizeSQL(J304006.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J304106 =  " & Decimal.Parse(J304106.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J304406 =  " & Decimal.Parse(J304406.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J304506 =  " & Decimal.Parse(J304506.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J304007 = '" & cm.SanitizeSQL(J304007.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J304107 =  " & Decimal.Parse(J304107.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J304407 =  " & Decimal.Parse(J304407.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J304507 =  " & Decimal.Parse(J304507.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J304008 = '" & cm.SanitizeSQL(J304008.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J304108 =  " & Decimal.Parse(J304108.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J304408 =  " & Decimal.Parse(J304408.Text).ToString          '繰入額
            Sql_Str = Sql_Str & ",J304508 =  " & Decimal.Parse(J304508.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J304009 = '" & cm.SanitizeSQL(J304009.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J304109 =  " & Decimal.Parse(J304109.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J304409 =  " & Decimal.Parse(J304409.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J304509 =  " & Decimal.Parse(J304509.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J3201 =  " & Decimal.Parse(J3201.Text).ToString           'その他国庫負担所要額合計 摘要１
            Sql_Str = Sql_Str & ",J3205 =  " & Decimal.Parse(J3205.Text).ToString           '繰入額　摘要１
            Sql_Str = Sql_Str & ",J3211 =  " & Decimal.Parse(J3211.Text).ToString           '都道府県負担所要額（計）摘要１
            Sql_Str = Sql_Str & ",J3215 =  " & Decimal.Parse(J3215.Text).ToString           'その他都道府県負担所要額合計 摘要１
            ' The J4 group shares this statement with J3 and targets the same JISY07002A row.
            Sql_Str = Sql_Str & ",J4021 =  " & Decimal.Parse(J4021.Text).ToString         '補助率（分子）
            Sql_Str = Sql_Str & ",J4031 =  " & Decimal.Parse(J4031.Text).ToString         '補助率（分母）
            Sql_Str = Sql_Str & ",J404001 = '" & cm.SanitizeSQL(J404001.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J404101 =  " & Decimal.Parse(J404101.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J404401 =  " & Decimal.Parse(J404401.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J404501 =  " & Decimal.Parse(J404501.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J404002 = '" & cm.SanitizeSQL(J404002.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J404102 =  " & Decimal.Parse(J404102.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J404402 =  " & Decimal.Parse(J404402.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J404502 =  " & Decimal.Parse(J404502.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J404003 = '" & cm.SanitizeSQL(J404003.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J404103 =  " & Decimal.Parse(J404103.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J404403 =  " & Decimal.Parse(J404403.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J404503 =  " & Decimal.Parse(J404503.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J404004 = '" & cm.SanitizeSQL(J404004.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J404104 =  " & Decimal.Parse(J404104.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J404404 =  " & Decimal.Parse(J404404.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J404504 =  " & Decimal.Parse(J404504.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J404005 = '" & cm.SanitizeSQL(J404005.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J404105 =  " & Decimal.Parse(J404105.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J404405 =  " & Decimal.Parse(J404405.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J404505 =  " & Decimal.Parse(J404505.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J404006 = '" & cm.SanitizeSQL(J404006.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J404106 =  " & Decimal.Parse(J404106.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J404406 =  " & Decimal.Parse(J404406.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J404506 =  " & Decimal.Parse(J404506.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J404007 = '" & cm.SanitizeSQL(J404007.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J404107 =  " & Decimal.Parse(J404107.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J404407 =  " & Decimal.Parse(J404407.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J404507 =  " & Decimal.Parse(J404507.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J404008 = '" & cm.SanitizeSQL(J404008.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J404108 =  " & Decimal.Parse(J404108.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J404408 =  " & Decimal.Parse(J404408.Text).ToString          '繰入額
            Sql_Str = Sql_Str & ",J404508 =  " & Decimal.Parse(J404508.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J404009 = '" & cm.SanitizeSQL(J404009.Text) & "'"   '事業費抜粋
            Sql_Str = Sql_Str & ",J404109 =  " & Decimal.Parse(J404109.Text).ToString           '国庫負担所要額
            Sql_Str = Sql_Str & ",J404409 =  " & Decimal.Parse(J404409.Text).ToString           '繰入額
            Sql_Str = Sql_Str & ",J404509 =  " & Decimal.Parse(J404509.Text).ToString           '都道府県負担所要額
            Sql_Str = Sql_Str & ",J4201 =  " & Decimal.Parse(J4201.Text).ToString           'その他国庫負担所要額合計 摘要１
            Sql_Str = Sql_Str & ",J4205 =  " & Decimal.Parse(J4205.Text).ToString           '繰入額　摘要１
            Sql_Str = Sql_Str & ",J4211 =  " & Decimal.Parse(J4211.Text).ToString           '都道府県負担所要額（計）摘要１
            Sql_Str = Sql_Str & ",J4215 =  " & Decimal.Parse(J4215.Text).ToString           'その他都道府県負担所要額合計 摘要１
            ' J5211, J5215 and J5191 are parsed here straight from their boxes. They are not among
            ' the four fields that Gamen_Check normalizes.
            Sql_Str = Sql_Str & ",J5211 =  " & Decimal.Parse(J5211.Text).ToString
            Sql_Str = Sql_Str & ",J5215 =  " & Decimal.Parse(J5215.Text).ToString
            ' When Gamen_Check has run first, these four boxes hold comma-formatted numbers or
            ' "0", both of which Decimal.Parse reads.
            Sql_Str = Sql_Str & ",J1191 =  " & Decimal.Parse(J1191.Text).ToString
            Sql_Str = Sql_Str & ",J2191 =  " & Decimal.Parse(J2191.Text).ToString
            Sql_Str = Sql_Str & ",J3191 =  " & Decimal.Parse(J3191.Text).ToString
            Sql_Str = Sql_Str & ",J4191 =  " & Decimal.Parse(J4191.Text).ToString
            Sql_Str = Sql_Str & ",J5191 =  " & Decimal.Parse(J5191.Text).ToString
            ' Writes the same new token, gupdchk(0), as the JISY07001A update, so both rows end up
            ' carrying one value.
            Sql_Str = Sql_Str & ",UPDCHK = '" & gupdchk(0) & "'"
            Sql_Where = "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
                      "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & _
                      "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & _
                      "  and   HCD between 001 and 299"
            ' This table is compared against gupdchk(2), while JISY07001A is compared against
            ' gupdchk(1). Each row keeps its own expected token.
            Sql_Where = Sql_Where & " AND UPDCHK = '" & gupdchk(2) & "';"
            Sql_Update_Set_02 = Sql_Str & Sql_Where
            Exit Function
        Finally
        End Try
    End Function
#End Region


    ''' <summary>
    ''' データチェックボタン押下
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                                                                   Handles ﾁｪｯｸボタン.Click
        ' Only delegates to Data_Check; this handler opens no connection and changes no state.
        Data_Check()
    End Sub

    ''' <summary>
    ''' 登録ボタン押下
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                                                                    Handles 登録ボタン.Click

        ' Created before the Try so that the Finally block can call Disconnect on every path past
        ' validation.
        Dim cn As OdbcDbIf = New OdbcDbIf
        ' A local snapshot of gupdchk, filled only after validation passes. The Catch block uses
        ' it to put the shared array back.
        Dim UpdChk() As String = {String.Empty, String.Empty, String.Empty}
        ' Resolves to the handler's own name, "登録ボタン_Click". It serves as the alert title and as a
        ' field in the error log.
        Dim msgTitle As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim msgErr As String

        '------------------------------------------------------------------------------
        '画面　ﾃﾞｰﾀﾁｪｯｸ
        '------------------------------------------------------------------------------
        If Not Gamen_Check() Then Exit Sub

        ' Copied before anything in the transaction runs, so the values are the ones that held
        ' when the save began.
        UpdChk(0) = gupdchk(0)
        UpdChk(1) = gupdchk(1)
        UpdChk(2) = gupdchk(2)

#If True Then  'ADD 2013/09/02
        ' Validation sits outside this Try. A failed check returns early without connecting or
        ' logging anything.
        Try
#End If
            '---------------------------------------------
            'データベース接続
            '---------------------------------------------
            cn.Connect("kokuho", "kokuho", "kokuho")
            ' Data_Update, the ClsKousin calls and Data_Set all use cn after this point, so their
            ' database work commits or rolls back together.
            cn.BeginTransaction()

            ' 更新処理
            Data_Update(cn)

            'JISY07003AスキップレコードUPDATE処理
            Dim ckn As ClsKousin = New ClsKousin(cn)
            ' ckn is given the key values before its update methods are called, so that it
            ' addresses the same year and codes as this page.
            ckn.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            ckn.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ckn.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

            ' Both calls run on the ckn built around cn, after Data_Update and before Data_Set.
            ckn.J06005更51(0)     'ADD 2013/06/12
            ckn.J06005更52(0)     'ADD 2013/06/12

            'データ読込処理
            Data_Set(cn)

            ' Reached only if every earlier step completed without an exception. Otherwise control
            ' jumps to the Catch and nothing is committed.
            cn.CommitTransaction()
            戻るボタン.OnClientClick = ""

            ' The OnClientClick cleared just above is what makes 戻るボタン_Click keep the rows instead
            ' of deleting them.
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

#If True Then  'ADD 2013/09/02
        Catch ex As Exception
            ' Index 0 is cleared and indexes 1 and 2 are restored from the snapshot, so a retry
            ' checks the rows against the tokens that held before this attempt.
            gupdchk(0) = String.Empty
            gupdchk(1) = UpdChk(1)
            gupdchk(2) = UpdChk(2)
            ' The same array is stored back in the session under "UpdChk", carrying the restored
            ' tokens to the next request.
            Session("UpdChk") = gupdchk
            ' Undoes every change made through cn since BeginTransaction, including anything done
            ' by the ClsKousin calls and Data_Set.
            cn.RollbackTransaction()
            ' The log line is filled from cm.ErrorLogMessageFormat with seven values: client
            ' address, browser name with version, user id, page name, handler name, exception
            ' source and exception message.
            Dim IPAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim Browser As String = Request.Browser.Browser & Request.Browser.Version
            msgErr = String.Format(cm.ErrorLogMessageFormat, IPAddress, Browser, _
            guserid, "J06005画", msgTitle, ex.Source, ex.Message)
            cm.LogWrite(msgErr)
            ' The user sees the raw exception message. JMsgBox strips quotes and line breaks from
            ' it so that it fits inside the JavaScript string.
            JMsgBox(msgTitle, ex.Message)
        Finally
            ' Runs after either the commit or the rollback, so the connection is released on both
            ' outcomes.
            cn.Disconnect()
        End Try
#End If
    End Sub
    ''' <summary>
    ''' 仕様ボタン押下
    ''' </summary>
    ''' <param name="sender">
    ''' </param>
    ''' <param name="e">
    ''' </param>
    ''' <remarks></remarks>
    Protected Sub 仕様ボタン_Click(ByVal sender As Object, _
                               ByVal e As System.EventArgs) Handles 仕様ボタン.Click

        ' gﾈﾝﾄﾞ is formatted with "yyyy", so only its four-digit year chooses the file. A value in
        ' year YYYY opens PDF/J060005_YYYY.pdf in a window named 計算式表示.
        Window_Open("PDF/J060005_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", _
                    "計算式表示")

    End Sub

    ''' <summary>
    ''' 戻るボタン押下
    ''' </summary>
    ''' <param name="sender">
    ''' </param>
    ''' <param name="e">
    ''' </param>
    ''' <remarks></remarks>
    Protected Sub 戻るボタン_Click(ByVal sender As Object, _
                                   ByVal e As System.EventArgs) Handles 戻るボタン.Click
        ' cn is created only on the delete path, so the other paths never open a connection.
        Dim cn As OdbcDbIf
        Dim Sql_Str As String
        Dim wCnt As Decimal


        '******事業主体にしろ画面起動時の照会だけの場合にはログアウトしない*** start 20200525
        If pm.gLock = 1 Then
            ' Response.Redirect with one argument ends the response, so when pm.gLock is 1 none of
            ' the code below runs: nothing is deleted or logged.
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        '******事業主体にしろ画面起動時の照会だけの場合にはログアウトしない*** end 20200525
        If 戻るボタン.OnClientClick = "" Then
            ' This branch runs when OnClientClick is empty, which 登録ボタン_Click sets after
            ' the commit. The rows are kept and only the follow-up call and log entry are made.
            Dim cls_Gamen As ClsJan = New ClsJan()
            ' If JS画 throws, the log line below and the final redirect are skipped.
            cls_Gamen.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６（５）", "")
        Else
            ' Reached while OnClientClick is still non-empty, meaning no successful 登録ボタン_Click
            ' has cleared it. The rows for this key are treated as unsaved and removed.
            cn = New OdbcDbIf

            ' Both DELETE statements are joined with semicolons and sent in one call. Unlike the
            ' updates, they have no HCD range and no UPDCHK condition, so every row for the key
            ' goes.
            Sql_Str = "Delete From JISY07001A Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & _
                      " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            Sql_Str = Sql_Str & "Delete From JISY07002A Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & _
                      " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' FLG67 is read from 実績有無表 for the same key, and the rows are deleted only when that
            ' value is 0.
            wCnt = cm.Refer2("実績有無表", "FLG67", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & _
                             " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
            If wCnt = 0 Then
                ' The connection is opened only when deletion is needed, and no transaction is
                ' begun around the two statements.
                cn.Connect("kokuho", "kokuho", "kokuho")
                ' The Finally block disconnects and disposes even if ExecuteSql5 throws. The
                ' exception still escapes, which skips the log line and the redirect.
                Try
                    cn.ExecuteSql5(Sql_Str)
                Finally
                    cn.Disconnect()
                    cn.Dispose()
                End Try
            End If

            ' The cancel entry is logged on this branch whether or not the FLG67 check allowed the
            ' delete.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６（５）（キャンセル）", "")
        End If

        ' An empty gmenu falls back to JMENU1.aspx. Otherwise the stored return address is used.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    ''' <summary>
    ''' ウィンドウオープンスクリプトの作成
    ''' </summary>
    ''' <param name="pName"></param>
    ''' <param name="pTitle"></param>
    ''' <remarks></remarks>
    Private Sub Window_Open(ByVal pName As String, _
                            Optional ByVal pTitle As String = "印刷画面")

        'ウィンドウをオープンするスクリプトの生成
        Dim flg As Integer = New Random().Next(99999) 'システム日付のミリ秒を乱数の種にする
        ' The key gets a random number so that several opens in one request do not collide.
        ' Next(99999) gives 0 to 99998, and the "00000" format pads it, so 42 becomes "Key00042".
        ' pTitle becomes the window name passed to window.open, so calls with the same title load
        ' into the same browser window.
        ClientScript.RegisterStartupScript(Me.GetType(), _
                                           "Key" & flg.ToString("00000"), _
                                           "<script type='text/javascript'>" & _
                                           "window.open('" & pName & "','" & pTitle & _
                                           "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" & _
                                           "<" & "/script>")

    End Sub
    ''' <summary>
    ''' メッセージボックス表示
    ''' </summary>
    ''' <param name="pMsg1">エラーメッセージタイトル</param>
    ''' <param name="pMsg2">エラーメッセージ本文</param>
    ''' <remarks></remarks>
    Private Sub JMsgBox(ByVal pMsg1 As String, _
                        ByVal pMsg2 As String)
        '制御文字を取り除く
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(&H22), "")

        ' The key "Mess1" is fixed, so only the first JMsgBox registered in a request is emitted
        ' and later ones with the same type and key are ignored. The VB string "\n" reaches
        ' JavaScript as an escape, which puts pMsg1 and pMsg2 on separate lines of the alert.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), _
                                                "Mess1", _
                                                "<script type='text/javascript'>" & _
                                                "alert('" & _
                                                pMsg1 & "\n" & pMsg2 & _
                                                "'); " & _
                                                "</script>")
    End Sub

End Class
