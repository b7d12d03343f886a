' Backs a data-entry page that saves two groups of rows, one to table JISY07001B and one to
' JISY07002B, and shows the results to the user in browser alert boxes. When the user registers,
' Gamen_Check first normalizes and validates four count boxes. The page then connects over ODBC
' and runs Data_Update, the ClsKousin flag updates and Data_Set inside one transaction. The two
' SQL builders write gupdchk(0) into UPDCHK and match the old value in gupdchk(1) or gupdchk(2),
' so this shared array and Session("UpdChk") carry the update-check tokens between requests. The
' back button either just leaves after a successful registration, or deletes the rows for the
' current year and codes first.
Imports TALBETRA.mdl_ﾌﾟｰﾙ

Partial Public Class J06006画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Gamen_Check
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Gamen_Check() As Boolean

        ' errFlag records whether any box failed, and errObj holds the first failing box so focus
        ' can be put back on it afterwards.
        Dim errFlag As Boolean = False
        Dim errObj As System.Web.UI.WebControls.TextBox = Nothing

        ' 欄外
#Region "［１］施設・事業所数"
        ' Narrow turns full-width digits and commas into half-width ones, so "１２３" passes
        ' Decimal.TryParse. The same four steps repeat for J2191, J3191 and J4191.
        J1191.Text = StrConv(J1191.Text, VbStrConv.Narrow)
        ' Only the success or failure of TryParse matters here, and its parsed value is discarded.
        ' A blank box fails, so an empty field is reset to 0 and is also reported as an error.
        If Not Decimal.TryParse(J1191.Text, Nothing) Then
            ' The Integer 0 is converted to the text "0". The user sees 0 on return, and any later
            ' Decimal.Parse of this box succeeds.
            J1191.Text = 0
            ' Both statements after Then run only while errFlag is still False, so errObj keeps
            ' the first failing box in the order J1191, J2191, J3191, J4191.
            If errFlag = False Then errFlag = True : errObj = J1191
        Else
            ' Adds thousands separators and no decimals, e.g. 1234567 becomes "1,234,567" and 0
            ' stays "0". Decimal.TryParse accepts the comma form, so a value that was already formatted
            ' passes again on the next submit.
            J1191.Text = String.Format("{0:###,###,###,##0}", CDec(J1191.Text))
        End If
        ' Every box is processed even after an earlier failure, so one pass resets every invalid
        ' box to 0 rather than stopping at the first one.
        J2191.Text = StrConv(J2191.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J2191.Text, Nothing) Then
            J2191.Text = 0
            If errFlag = False Then errFlag = True : errObj = J2191
        Else
            J2191.Text = String.Format("{0:###,###,###,##0}", CDec(J2191.Text))
        End If
        J3191.Text = StrConv(J3191.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J3191.Text, Nothing) Then
            J3191.Text = 0
            If errFlag = False Then errFlag = True : errObj = J3191
        Else
            J3191.Text = String.Format("{0:###,###,###,##0}", CDec(J3191.Text))
        End If
        J4191.Text = StrConv(J4191.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4191.Text, Nothing) Then
            J4191.Text = 0
            If errFlag = False Then errFlag = True : errObj = J4191
        Else
            J4191.Text = String.Format("{0:###,###,###,##0}", CDec(J4191.Text))
        End If
#End Region

        ' The message and focus are handled once, after all four boxes have been checked.
        If errFlag = True Then
            '      メッセージを表示してください。
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' errObj cannot be Nothing here, because errFlag is only set to True in the same
            ' statement that assigns errObj.
            errObj.Focus()
            ' A False result makes 登録ボタン_Click exit before it opens any database connection.
            Gamen_Check = False
            Exit Function
        End If

        Gamen_Check = True

    End Function

    ''' <summary>
    ''' Builds one UPDATE for JISY07001B from the page boxes. It covers section (1) with rows 1 to
    ''' 15, section (2) with rows 1 to 9, and the total columns of each section. Each row
    ''' contributes one quoted text column and three numeric columns.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String

        Dim iSql As String
        ' The first SET item has no leading comma and every later item starts with one, so the
        ' order of the concatenations must be kept.
        iSql = "UPDATE JISY07001B SET "

        ' J022:70
        ' （１）
        iSql = iSql & " J1021 =  " & CType(Decimal.Parse(J1021.Text), Decimal).ToString
        ' Numeric boxes go through Decimal.Parse and are written back without quotes. For example,
        ' "1,200" becomes 1200, giving ",J1031 =  1200". A blank or non-numeric box throws
        ' FormatException out of this function.
        iSql = iSql & ",J1031 =  " & CType(Decimal.Parse(J1031.Text), Decimal).ToString
        ' 1
        iSql = iSql & ",J104001 = '" & cm.SanitizeSQL(J104001.Text) & "'"
        iSql = iSql & ",J104101 =  " & CType(Decimal.Parse(J104101.Text), Decimal).ToString
        iSql = iSql & ",J104401 =  " & CType(Decimal.Parse(J104401.Text), Decimal).ToString
        iSql = iSql & ",J104501 =  " & CType(Decimal.Parse(J104501.Text), Decimal).ToString
        ' 2
        iSql = iSql & ",J104002 = '" & cm.SanitizeSQL(J104002.Text) & "'"
        iSql = iSql & ",J104102 =  " & CType(Decimal.Parse(J104102.Text), Decimal).ToString
        iSql = iSql & ",J104402 =  " & CType(Decimal.Parse(J104402.Text), Decimal).ToString
        iSql = iSql & ",J104502 =  " & CType(Decimal.Parse(J104502.Text), Decimal).ToString
        ' 3
        iSql = iSql & ",J104003 = '" & cm.SanitizeSQL(J104003.Text) & "'"
        iSql = iSql & ",J104103 =  " & CType(Decimal.Parse(J104103.Text), Decimal).ToString
        iSql = iSql & ",J104403 =  " & CType(Decimal.Parse(J104403.Text), Decimal).ToString
        iSql = iSql & ",J104503 =  " & CType(Decimal.Parse(J104503.Text), Decimal).ToString
        ' 4
        iSql = iSql & ",J104004 = '" & cm.SanitizeSQL(J104004.Text) & "'"
        iSql = iSql & ",J104104 =  " & CType(Decimal.Parse(J104104.Text), Decimal).ToString
        iSql = iSql & ",J104404 =  " & CType(Decimal.Parse(J104404.Text), Decimal).ToString
        iSql = iSql & ",J104504 =  " & CType(Decimal.Parse(J104504.Text), Decimal).ToString
        ' 5
        iSql = iSql & ",J104005 = '" & cm.SanitizeSQL(J104005.Text) & "'"
        iSql = iSql & ",J104105 =  " & CType(Decimal.Parse(J104105.Text), Decimal).ToString
        iSql = iSql & ",J104405 =  " & CType(Decimal.Parse(J104405.Text), Decimal).ToString
        iSql = iSql & ",J104505 =  " & CType(Decimal.Parse(J104505.Text), Decimal).ToString
        ' 6
        iSql = iSql & ",J104006 = '" & cm.SanitizeSQL(J104006.Text) & "'"
        iSql = iSql & ",J104106 =  " & CType(Decimal.Parse(J104106.Text), Decimal).ToString
        iSql = iSql & ",J104406 =  " & CType(Decimal.Parse(J104406.Text), Decimal).ToString
        iSql = iSql & ",J104506 =  " & CType(Decimal.Parse(J104506.Text), Decimal).ToString
        ' 7
        iSql = iSql & ",J104007 = '" & cm.SanitizeSQL(J104007.Text) & "'"
        iSql = iSql & ",J104107 =  " & CType(Decimal.Parse(J104107.Text), Decimal).ToString
        iSql = iSql & ",J104407 =  " & CType(Decimal.Parse(J104407.Text), Decimal).ToString
        iSql = iSql & ",J104507 =  " & CType(Decimal.Parse(J104507.Text), Decimal).ToString
        ' 8
        iSql = iSql & ",J104008 = '" & cm.SanitizeSQL(J104008.Text) & "'"
        iSql = iSql & ",J104108 =  " & CType(Decimal.Parse(J104108.Text), Decimal).ToString
        iSql = iSql & ",J104408 =  " & CType(Decimal.Parse(J104408.Text), Decimal).ToString
        iSql = iSql & ",J104508 =  " & CType(Decimal.Parse(J104508.Text), Decimal).ToString
        ' 9
        iSql = iSql & ",J104009 = '" & cm.SanitizeSQL(J104009.Text) & "'"
        iSql = iSql & ",J104109 =  " & CType(Decimal.Parse(J104109.Text), Decimal).ToString
        iSql = iSql & ",J104409 =  " & CType(Decimal.Parse(J104409.Text), Decimal).ToString
        iSql = iSql & ",J104509 =  " & CType(Decimal.Parse(J104509.Text), Decimal).ToString
        ' 10
        iSql = iSql & ",J104010 = '" & cm.SanitizeSQL(J104010.Text) & "'"
        iSql = iSql & ",J104110 =  " & CType(Decimal.Parse(J104110.Text), Decimal).ToString
        iSql = iSql & ",J104410 =  " & CType(Decimal.Parse(J104410.Text), Decimal).ToString
        iSql = iSql & ",J104510 =  " & CType(Decimal.Parse(J104510.Text), Decimal).ToString
        ' 11
        iSql = iSql & ",J104011 = '" & cm.SanitizeSQL(J104011.Text) & "'"
        iSql = iSql & ",J104111 =  " & CType(Decimal.Parse(J104111.Text), Decimal).ToString
        iSql = iSql & ",J104411 =  " & CType(Decimal.Parse(J104411.Text), Decimal).ToString
        iSql = iSql & ",J104511 =  " & CType(Decimal.Parse(J104511.Text), Decimal).ToString
        ' 12
        iSql = iSql & ",J104012 = '" & cm.SanitizeSQL(J104012.Text) & "'"
        iSql = iSql & ",J104112 =  " & CType(Decimal.Parse(J104112.Text), Decimal).ToString
        iSql = iSql & ",J104412 =  " & CType(Decimal.Parse(J104412.Text), Decimal).ToString
        iSql = iSql & ",J104512 =  " & CType(Decimal.Parse(J104512.Text), Decimal).ToString
        ' 13
        iSql = iSql & ",J104013 = '" & cm.SanitizeSQL(J104013.Text) & "'"
        iSql = iSql & ",J104113 =  " & CType(Decimal.Parse(J104113.Text), Decimal).ToString
        iSql = iSql & ",J104413 =  " & CType(Decimal.Parse(J104413.Text), Decimal).ToString
        iSql = iSql & ",J104513 =  " & CType(Decimal.Parse(J104513.Text), Decimal).ToString
        ' 14
        iSql = iSql & ",J104014 = '" & cm.SanitizeSQL(J104014.Text) & "'"
        iSql = iSql & ",J104114 =  " & CType(Decimal.Parse(J104114.Text), Decimal).ToString
        iSql = iSql & ",J104414 =  " & CType(Decimal.Parse(J104414.Text), Decimal).ToString
        iSql = iSql & ",J104514 =  " & CType(Decimal.Parse(J104514.Text), Decimal).ToString
        ' 15
        iSql = iSql & ",J104015 = '" & cm.SanitizeSQL(J104015.Text) & "'"
        iSql = iSql & ",J104115 =  " & CType(Decimal.Parse(J104115.Text), Decimal).ToString
        iSql = iSql & ",J104415 =  " & CType(Decimal.Parse(J104415.Text), Decimal).ToString
        iSql = iSql & ",J104515 =  " & CType(Decimal.Parse(J104515.Text), Decimal).ToString
        ' 計
        iSql = iSql & ",J1201 =  " & CType(Decimal.Parse(J1201.Text), Decimal).ToString
        iSql = iSql & ",J1205 =  " & CType(Decimal.Parse(J1205.Text), Decimal).ToString
        iSql = iSql & ",J1211 =  " & CType(Decimal.Parse(J1211.Text), Decimal).ToString
        iSql = iSql & ",J1215 =  " & CType(Decimal.Parse(J1215.Text), Decimal).ToString
        ' （２）
        iSql = iSql & ",J2021 =  " & CType(Decimal.Parse(J2021.Text), Decimal).ToString
        iSql = iSql & ",J2031 =  " & CType(Decimal.Parse(J2031.Text), Decimal).ToString
        ' 1
        iSql = iSql & ",J204001 = '" & cm.SanitizeSQL(J204001.Text) & "'"
        iSql = iSql & ",J204101 =  " & CType(Decimal.Parse(J204101.Text), Decimal).ToString
        iSql = iSql & ",J204401 =  " & CType(Decimal.Parse(J204401.Text), Decimal).ToString
        iSql = iSql & ",J204501 =  " & CType(Decimal.Parse(J204501.Text), Decimal).ToString
        ' 2
        iSql = iSql & ",J204002 = '" & cm.SanitizeSQL(J204002.Text) & "'"
        iSql = iSql & ",J204102 =  " & CType(Decimal.Parse(J204102.Text), Decimal).ToString
        iSql = iSql & ",J204402 =  " & CType(Decimal.Parse(J204402.Text), Decimal).ToString
        iSql = iSql & ",J204502 =  " & CType(Decimal.Parse(J204502.Text), Decimal).ToString
        ' 3
        iSql = iSql & ",J204003 = '" & cm.SanitizeSQL(J204003.Text) & "'"
        iSql = iSql & ",J204103 =  " & CType(Decimal.Parse(J204103.Text), Decimal).ToString
        iSql = iSql & ",J204403 =  " & CType(Decimal.Parse(J204403.Text), Decimal).ToString
        iSql = iSql & ",J204503 =  " & CType(Decimal.Parse(J204503.Text), Decimal).ToString
        ' 4
        iSql = iSql & ",J204004 = '" & cm.SanitizeSQL(J204004.Text) & "'"
        iSql = iSql & ",J204104 =  " & CType(Decimal.Parse(J204104.Text), Decimal).ToString
        iSql = iSql & ",J204404 =  " & CType(Decimal.Parse(J204404.Text), Decimal).ToString
        iSql = iSql & ",J204504 =  " & CType(Decimal.Parse(J204504.Text), Decimal).ToString
        ' 5
        iSql = iSql & ",J204005 = '" & cm.SanitizeSQL(J204005.Text) & "'"
        iSql = iSql & ",J204105 =  " & CType(Decimal.Parse(J204105.Text), Decimal).ToString
        iSql = iSql & ",J204405 =  " & CType(Decimal.Parse(J204405.Text), Decimal).ToString
        iSql = iSql & ",J204505 =  " & CType(Decimal.Parse(J204505.Text), Decimal).ToString
        ' 6
        iSql = iSql & ",J204006 = '" & cm.SanitizeSQL(J204006.Text) & "'"
        iSql = iSql & ",J204106 =  " & CType(Decimal.Parse(J204106.Text), Decimal).ToString
        iSql = iSql & ",J204406 =  " & CType(Decimal.Parse(J204406.Text), Decimal).ToString
        iSql = iSql & ",J204506 =  " & CType(Decimal.Parse(J204506.Text), Decimal).ToString
        ' 7
        iSql = iSql & ",J204007 = '" & cm.SanitizeSQL(J204007.Text) & "'"
        iSql = iSql & ",J204107 =  " & CType(Decimal.Parse(J204107.Text), Decimal).ToString
        iSql = iSql & ",J204407 =  " & CType(Decimal.Parse(J204407.Text), Decimal).ToString
        iSql = iSql & ",J204507 =  " & CType(Decimal.Parse(J204507.Text), Decimal).ToString
        ' 8
        iSql = iSql & ",J204008 = '" & cm.SanitizeSQL(J204008.Text) & "'"
        iSql = iSql & ",J204108 =  " & CType(Decimal.Parse(J204108.Text), Decimal).ToString
        iSql = iSql & ",J204408 =  " & CType(Decimal.Parse(J204408.Text), Decimal).ToString
        iSql = iSql & ",J204508 =  " & CType(Decimal.Parse(J204508.Text), Decimal).ToString
        ' 9
        iSql = iSql & ",J204009 = '" & cm.SanitizeSQL(J204009.Text) & "'"
        iSql = iSql & ",J204109 =  " & CType(Decimal.Parse(J204109.Text), Decimal).ToString
        iSql = iSql & ",J204409 =  " & CType(Decimal.Parse(J204409.Text), Decimal).ToString
        iSql = iSql & ",J204509 =  " & CType(Decimal.Parse(J204509.Text), Decimal).ToString
        ' 計
        iSql = iSql & ",J2201 =  " & CType(Decimal.Parse(J2201.Text), Decimal).ToString
        iSql = iSql & ",J2205 =  " & CType(Decimal.Parse(J2205.Text), Decimal).ToString
        iSql = iSql & ",J2211 =  " & CType(Decimal.Parse(J2211.Text), Decimal).ToString
        iSql = iSql & ",J2215 =  " & CType(Decimal.Parse(J2215.Text), Decimal).ToString
        '
        iSql = iSql & ",UPDCHK = '" & gupdchk(0) & "'"
        ' NENDO is compared as a quoted string built from gﾈﾝﾄﾞ's default conversion, while TCD
        ' and HCD are written as unquoted numbers.
        iSql = iSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        iSql = iSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        iSql = iSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' The literals 001 and 299 are read as the numbers 1 and 299. A row whose HCD lies outside
        ' that range is not updated even if it matches gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
        iSql = iSql & "  and   HCD between 001 and 299"
        ' The trailing semicolon ends the statement.
        iSql = iSql & " AND UPDCHK = '" & gupdchk(1) & "';"

        ' SQL文を返します｡
        Sql_Update_Set_01 = iSql

    End Function

    ''' <summary>
    ''' Builds the UPDATE for JISY07002B. It follows the same pattern as Sql_Update_Set_01 for
    ''' sections J3 and J4, with rows 1 to 9 each, and adds J5211, J5215 and the five J?191 counts.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String

        Dim iSql As String
        ' The J1191 to J4191 boxes that Gamen_Check normalizes are stored in this table, not in
        ' JISY07001B.
        iSql = "UPDATE JISY07002B SET "

        ' J022:70
        ' （１）
        iSql = iSql & " J3021 =  " & CType(Decimal.Parse(J3021.Text), Decimal).ToString
        iSql = iSql & ",J3031 =  " & CType(Decimal.Parse(J3031.Text), Decimal).ToString
        ' 1
        iSql = iSql & ",J304001 = '" & cm.SanitizeSQL(J304001.Text) & "'"
        iSql = iSql & ",J304101 =  " & CType(Decimal.Parse(J304101.Text), Decimal).ToString
        iSql = iSql & ",J304401 =  " & CType(Decimal.Parse(J304401.Text), Decimal).ToString
        iSql = iSql & ",J304501 =  " & CType(Decimal.Parse(J304501.Text), Decimal).ToString
        ' 2
        iSql = iSql & ",J304002 = '" & cm.SanitizeSQL(J304002.Text) & "'"
        iSql = iSql & ",J304102 =  " & CType(Decimal.Parse(J304102.Text), Decimal).ToString
        iSql = iSql & ",J304402 =  " & CType(Decimal.Parse(J304402.Text), Decimal).ToString
        iSql = iSql & ",J304502 =  " & CType(Decimal.Parse(J304502.Text), Decimal).ToString
        ' 3
        iSql = iSql & ",J304003 = '" & cm.SanitizeSQL(J304003.Text) & "'"
        iSql = iSql & ",J304103 =  " & CType(Decimal.Parse(J304103.Text), Decimal).ToString
        iSql = iSql & ",J304403 =  " & CType(Decimal.Parse(J304403.Text), Decimal).ToString
        iSql = iSql & ",J304503 =  " & CType(Decimal.Parse(J304503.Text), Decimal).ToString
        ' 4
        iSql = iSql & ",J304004 = '" & cm.SanitizeSQL(J304004.Text) & "'"
        iSql = iSql & ",J304104 =  " & CType(Decimal.Parse(J304104.Text), Decimal).ToString
        iSql = iSql & ",J304404 =  " & CType(Decimal.Parse(J304404.Text), Decimal).ToString
        iSql = iSql & ",J304504 =  " & CType(Decimal.Parse(J304504.Text), Decimal).ToString
        ' 5
        iSql = iSql & ",J304005 = '" & cm.SanitizeSQL(J304005.Text) & "'"
        iSql = iSql & ",J304105 =  " & CType(Decimal.Parse(J304105.Text), Decimal).ToString
        iSql = iSql & ",J304405 =  " & CType(Decimal.Parse(J304405.Text), Decimal).ToString
        iSql = iSql & ",J304505 =  " & CType(Decimal.Parse(J304505.Text), Decimal).ToString
        ' 6
        iSql = iSql & ",J304006 = '" & cm.SanitizeSQL(J304006.Text) & "'"
        iSql = iSql & ",J304106 =  " & CType(Decimal.Parse(J304106.Text), Decimal).ToString
        iSql = iSql & ",J304406 =  " & CType(Decimal.Parse(J304406.Text), Decimal).ToString
        iSql = iSql & ",J304506 =  " & CType(Decimal.Parse(J304506.Text), Decimal).ToString
        ' 7
        iSql = iSql & ",J304007 = '" & cm.SanitizeSQL(J304007.Text) & "'"
        iSql = iSql & ",J304107 =  " & CType(Decimal.Parse(J304107.Text), Decimal).ToString
        iSql = iSql & ",J304407 =  " & CType(Decimal.Parse(J304407.Text), Decimal).ToString
        iSql = iSql & ",J304507 =  " & CType(Decimal.Parse(J304507.Text), Decimal).ToString
        ' 8
        iSql = iSql & ",J304008 = '" & cm.SanitizeSQL(J304008.Text) & "'"
        iSql = iSql & ",J304108 =  " & CType(Decimal.Parse(J304108.Text), Decimal).ToString
        iSql = iSql & ",J304408 =  " & CType(Decimal.Parse(J304408.Text), Decimal).ToString
        iSql = iSql & ",J304508 =  " & CType(Decimal.Parse(J304508.Text), Decimal).ToString
        ' 9
        iSql = iSql & ",J304009 = '" & cm.SanitizeSQL(J304009.Text) & "'"
        iSql = iSql & ",J304109 =  " & CType(Decimal.Parse(J304109.Text), Decimal).ToString
        iSql = iSql & ",J304409 =  " & CType(Decimal.Parse(J304409.Text), Decimal).ToString
        iSql = iSql & ",J304509 =  " & CType(Decimal.Parse(J304509.Text), Decimal).ToString
        ' 計
        iSql = iSql & ",J3201 =  " & CType(Decimal.Parse(J3201.Text), Decimal).ToString
        iSql = iSql & ",J3205 =  " & CType(Decimal.Parse(J3205.Text), Decimal).ToString
        iSql = iSql & ",J3211 =  " & CType(Decimal.Parse(J3211.Text), Decimal).ToString
        iSql = iSql & ",J3215 =  " & CType(Decimal.Parse(J3215.Text), Decimal).ToString
        ' （２）
        iSql = iSql & ",J4021 =  " & CType(Decimal.Parse(J4021.Text), Decimal).ToString
        iSql = iSql & ",J4031 =  " & CType(Decimal.Parse(J4031.Text), Decimal).ToString
        ' 1
        iSql = iSql & ",J404001 = '" & cm.SanitizeSQL(J404001.Text) & "'"
        iSql = iSql & ",J404101 =  " & CType(Decimal.Parse(J404101.Text), Decimal).ToString
        iSql = iSql & ",J404401 =  " & CType(Decimal.Parse(J404401.Text), Decimal).ToString
        iSql = iSql & ",J404501 =  " & CType(Decimal.Parse(J404501.Text), Decimal).ToString
        ' 2
        iSql = iSql & ",J404002 = '" & cm.SanitizeSQL(J404002.Text) & "'"
        iSql = iSql & ",J404102 =  " & CType(Decimal.Parse(J404102.Text), Decimal).ToString
        iSql = iSql & ",J404402 =  " & CType(Decimal.Parse(J404402.Text), Decimal).ToString
        iSql = iSql & ",J404502 =  " & CType(Decimal.Parse(J404502.Text), Decimal).ToString
        ' 3
        iSql = iSql & ",J404003 = '" & cm.SanitizeSQL(J404003.Text) & "'"
        iSql = iSql & ",J404103 =  " & CType(Decimal.Parse(J404103.Text), Decimal).ToString
        iSql = iSql & ",J404403 =  " & CType(Decimal.Parse(J404403.Text), Decimal).ToString
        iSql = iSql & ",J404503 =  " & CType(Decimal.Parse(J404503.Text), Decimal).ToString
        ' 4
        iSql = iSql & ",J404004 = '" & cm.SanitizeSQL(J404004.Text) & "'"
        iSql = iSql & ",J404104 =  " & CType(Decimal.Parse(J404104.Text), Decimal).ToString
        iSql = iSql & ",J404404 =  " & CType(Decimal.Parse(J404404.Text), Decimal).ToString
        iSql = iSql & ",J404504 =  " & CType(Decimal.Parse(J404504.Text), Decimal).ToString
        ' 5
        iSql = iSql & ",J404005 = '" & cm.SanitizeSQL(J404005.Text) & "'"
        iSql = iSql & ",J404105 =  " & CType(Decimal.Parse(J404105.Text), Decimal).ToString
        iSql = iSql & ",J404405 =  " & CType(Decimal.Parse(J404405.Text), Decimal).ToString
        iSql = iSql & ",J404505 =  " & CType(Decimal.Parse(J404505.Text), Decimal).ToString
        ' 6
        iSql = iSql & ",J404006 = '" & cm.SanitizeSQL(J404006.Text) & "'"
        iSql = iSql & ",J404106 =  " & CType(Decimal.Parse(J404106.Text), Decimal).ToString
        iSql = iSql & ",J404406 =  " & CType(Decimal.Parse(J404406.Text), Decimal).ToString
        iSql = iSql & ",J404506 =  " & CType(Decimal.Parse(J404506.Text), Decimal).ToString
        ' 7
        iSql = iSql & ",J404007 = '" & cm.SanitizeSQL(J404007.Text) & "'"
        iSql = iSql & ",J404107 =  " & CType(Decimal.Parse(J404107.Text), Decimal).ToString
        iSql = iSql & ",J404407 =  " & CType(Decimal.Parse(J404407.Text), Decimal).ToString
        iSql = iSql & ",J404507 =  " & CType(Decimal.Parse(J404507.Text), Decimal).ToString
        ' 8
        iSql = iSql & ",J404008 = '" & cm.SanitizeSQL(J404008.Text) & "'"
        iSql = iSql & ",J404108 =  " & CType(Decimal.Parse(J404108.Text), Decimal).ToString
        iSql = iSql & ",J404408 =  " & CType(Decimal.Parse(J404408.Text), Decimal).ToString
        iSql = iSql & ",J404508 =  " & CType(Decimal.Parse(J404508.Text), Decimal).ToString
        ' 9
        iSql = iSql & ",J404009 = '" & cm.SanitizeSQL(J404009.Text) & "'"
        iSql = iSql & ",J404109 =  " & CType(Decimal.Parse(J404109.Text), Decimal).ToString
        iSql = iSql & ",J404409 =  " & CType(Decimal.Parse(J404409.Text), Decimal).ToString
        iSql = iSql & ",J404509 =  " & CType(Decimal.Parse(J404509.Text), Decimal).ToString
        ' 計
        iSql = iSql & ",J4201 =  " & CType(Decimal.Parse(J4201.Text), Decimal).ToString
        iSql = iSql & ",J4205 =  " & CType(Decimal.Parse(J4205.Text), Decimal).ToString
        iSql = iSql & ",J4211 =  " & CType(Decimal.Parse(J4211.Text), Decimal).ToString
        iSql = iSql & ",J4215 =  " & CType(Decimal.Parse(J4215.Text), Decimal).ToString
        ' （３）
        ' 2
        iSql = iSql & ",J5211 =  " & CType(Decimal.Parse(J5211.Text), Decimal).ToString
        iSql = iSql & ",J5215 =  " & CType(Decimal.Parse(J5215.Text), Decimal).ToString
        '
        iSql = iSql & ",J1191 =  " & CType(Decimal.Parse(J1191.Text), Decimal).ToString
        iSql = iSql & ",J2191 =  " & CType(Decimal.Parse(J2191.Text), Decimal).ToString
        iSql = iSql & ",J3191 =  " & CType(Decimal.Parse(J3191.Text), Decimal).ToString
        iSql = iSql & ",J4191 =  " & CType(Decimal.Parse(J4191.Text), Decimal).ToString
        ' J5191 is not normalized by Gamen_Check, so it is parsed exactly as typed.
        iSql = iSql & ",J5191 =  " & CType(Decimal.Parse(J5191.Text), Decimal).ToString
        '
        iSql = iSql & ",UPDCHK = '" & gupdchk(0) & "'"
        iSql = iSql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        iSql = iSql & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        iSql = iSql & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        iSql = iSql & "  and   HCD between 001 and 299"
        ' This table checks against gupdchk(2) rather than gupdchk(1), because each table keeps
        ' its own previous token. Both tables receive the same new token, gupdchk(0).
        iSql = iSql & " AND UPDCHK = '" & gupdchk(2) & "';"

        ' SQL文を返します｡
        Sql_Update_Set_02 = iSql

    End Function


    ''' <summary>
    ''' ﾁｪｯｸボタン_Click
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click

        ' データﾁｪｯｸ
        Data_Check()

    End Sub

    ''' <summary>
    ''' 登録ボタン_Click
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        ' The connection object is created before the Try so that the Finally block can always
        ' disconnect it.
        Dim Db As New OdbcDbIf
        ' tmpupdchk keeps the three update-check tokens as they were before any database work.
        Dim tmpupdchk() As String = {String.Empty, String.Empty, String.Empty}
        Dim sFuncName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' 画面ﾁｪｯｸ
        If Gamen_Check() = False Then Exit Sub

        ' The tokens are copied before the Try so the Catch block can put slots 1 and 2 back after
        ' a failure.
        tmpupdchk(0) = gupdchk(0)
        tmpupdchk(1) = gupdchk(1)
        tmpupdchk(2) = gupdchk(2)
        ' The steps run in a fixed order: connect, begin the transaction, update, update the
        ' flags, reload, commit. All of them share Db and its transaction, so an exception at any
        ' step rolls back the earlier updates as well.
        Try
            ' DB接続
            Db.Connect("kokuho", "kokuho", "kokuho", -1)

            ' トランザクション開始
            Db.BeginTransaction()

            ' データの更新
            Data_Update(Db)

            ' 入力報告更新処理
            Dim objKousin As New ClsKousin(Db)
            ' ClsKousin receives the same year and code values that the SQL WHERE clauses use.
            objKousin.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            objKousin.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            objKousin.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ' 大分類第51表フラグ処理

            objKousin.J06006更51(0)

            ' 大分類第52表フラグ処理
            objKousin.J06006更52(0)

            ' データの取得
            Data_Set(Db)

            ' コミット
            Db.CommitTransaction()
            ' 戻るボタン使用不可（クリックイベント外し、非活性）
            戻るボタン.OnClientClick = ""

            ' メッセージを表示し、確定項目に登録後のデータを表示する。
            JMsgBox("データ登録", "入力したデータを登録しました。")

            戻るボタン.Focus()

        Catch ex As Exception
            ' On failure, slot 0 is cleared instead of being restored. Slots 1 and 2 get back
            ' their saved values, so the next attempt matches against the same old tokens.
            gupdchk(0) = String.Empty
            gupdchk(1) = tmpupdchk(1)
            gupdchk(2) = tmpupdchk(2)
            ' The token array is stored back into the session so that the next request sees the
            ' restored values.
            Session("UpdChk") = gupdchk
            ' ロールバック
            Db.RollbackTransaction()
            ' The log line records the client address, the browser name and version, the user,
            ' this page's name, the method name, and the exception's source and message.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, System.Web.HttpContext.Current.Request.UserHostAddress,
                      Request.Browser.Browser + Request.Browser.Version,
                      guserid,
                      "J06006画",
                      sFuncName,
                       ex.Source, ex.Message))
            ' The exception message is shown with line breaks and quotes removed by JMsgBox, and
            ' the method name is used as the title.
            JMsgBox(sFuncName, ex.Message)
        Finally
            ' DB切断
            Db.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' 仕様ボタン_Click
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click

        ' gﾈﾝﾄﾞ.ToString("yyyy") gives the four-digit year, so the opened file is "PDF/J060006_"
        ' followed by that year and ".pdf".
        Window_Open("PDF/J060006_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub

    ''' <summary>
    ''' 戻るボタン_Click
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' When pm.gLock is 1, the page redirects at once. Response.Redirect with a single argument
        ' ends the response, so nothing below runs.
        If pm.gLock = 1 Then
            ' 戻る先がメニューか選択画面ならリダイレクト
            If gmenu = "" Then Response.Redirect("JMENU1.aspx") Else Response.Redirect(gmenu)
        End If

        ' クリックイベントがはずされていれば戻り表示
        If 戻るボタン.OnClientClick = "" Then
            ' OnClientClick is emptied only after a successful commit in 登録ボタン_Click. In that case
            ' the saved data is kept and ClsJan is called.
            Dim c As New ClsJan
            ' The key values are passed together with fixed arguments to c.JS画.
            c.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 887)

            ' The log text identifies this as the normal exit from the 様式６（６） entry screen.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６（６）", "")
        Else
            ' This branch runs when no registration has completed. It builds one batch that
            ' deletes the rows for the same NENDO, TCD and HCD from both tables.
            Dim Db As New OdbcDbIf
            ' 入力データの削除
            Dim sql As String = "Delete From JISY07001B Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' The second DELETE is appended to the same string, so both statements are sent in a
            ' single ExecuteSql5 call.
            sql = sql & "Delete From JISY07002B Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' 実績有無表の提出区分が0以外の場合は何もしない
            If cm.Refer2("実績有無表", "FLG77", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                ' DB接続
                Db.Connect("kokuho", "kokuho", "kokuho", -1)

                ' SQLを実行
                Try
                    ' The batch runs only when cm.Refer2 returns 0 for FLG77 in 実績有無表. Otherwise
                    ' the rows are left in place.
                    Db.ExecuteSql5(sql, -1)

                    'DBの切断
                Finally
                    ' Finally closes and disposes the connection even if the delete throws. Such
                    ' an exception still propagates, which skips the log entry and the redirect
                    ' below.
                    Db.Disconnect()
                    Db.Dispose()
                End Try
            End If
            ' The log text marks this exit as a cancellation, and it is written whether or not the
            ' delete ran.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６（６）（キャンセル）", "")
        End If
        ' Both branches end by returning to gmenu, or to JMENU1.aspx when gmenu is empty.
        If gmenu = "" Then Response.Redirect("JMENU1.aspx") Else Response.Redirect(gmenu)

    End Sub

#Region "Windowを開く"
    ''' <summary>
    ''' Windowを開く
    ''' </summary>
    ''' <param name="pName">パス</param>
    ''' <param name="pTitle">タイトル</param>
    ''' <remarks></remarks>
    Private Sub Window_Open(ByVal pName As String, Optional pTitle As String = "印刷画面")
        ' Random.Next(99999) returns a value from 0 to 99998, formatted as five digits, for
        ' example "Key00042". Each call therefore almost always uses a new startup-script key and
        ' its script is not dropped as a duplicate.
        Dim oRnd As New Random
        Dim n As Integer = oRnd.Next(99999)
        ' pTitle becomes the window name in window.open. The window opens at the top-left corner
        ' with a size of 900 by 750 and can be scrolled and resized.
        ClientScript.RegisterStartupScript(Me.[GetType](), "Key" & n.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub
#End Region

#Region "JMsgBox"
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Carriage returns, line feeds, single quotes and double quotes are removed from pMsg2 so
        ' that it fits inside the single-quoted JavaScript string below.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key "Mess1" is fixed, and a script block is registered only once per type and key.
        ' So if several messages are raised in one request, only the first becomes an alert; pMsg1
        ' and pMsg2 are shown on separate lines.
        ClientScript.RegisterClientScriptBlock(Me.[GetType](), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
#End Region

End Class
