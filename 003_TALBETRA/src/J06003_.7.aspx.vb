' Runs a data-entry web page whose amounts and text entries are saved into the JISY07001 and
' JISY07002 tables under the key values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. Saving first runs
' Gamen_Check on four total fields. It then runs Data_Update, two ClsKousin update calls and
' Data_Set inside one ODBC transaction, rolling everything back and restoring the gupdchk tokens
' if any of them throws. The two Sql_Update_Set builders use gupdchk as an optimistic lock: each
' UPDATE writes the new token gupdchk(0), and it only matches a row whose UPDCHK still equals a
' token read earlier (gupdchk(1) for the first table, gupdchk(2) for the second). The back
' button's OnClientClick also serves as state: a successful save blanks it, and while it is still
' set, leaving the page deletes both tables' rows for the key, subject to a Refer2 check.
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Imports TALBETRA.ClsCommon
Imports System.Reflection
Imports TALBETRA.Z01
Imports TALBETRA.Z01.pub
Imports TALBETRA.OdbcDbIf

Partial Public Class J06003画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Normalizes and validates the four total fields J1191, J2191, J3191 and J4191 before a save.
    ''' Each field is narrowed to half-width characters and then either rewritten with thousands
    ''' separators or reset to 0. For example, full-width "１２３４５" becomes "12345" and then "12,345",
    ''' while "abc" becomes "0" and counts as a failure. On any failure it returns False, which
    ''' makes 登録ボタン_Click exit before opening a connection.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        ' check records whether any field has failed so far, and wcontrol keeps only the first
        ' failed field because each later failure tests check before claiming it.
        Dim check As Boolean = False
        Dim wcontrol As TextBox = Nothing
        Gamen_Check = True

        '=== 1 ===
        J1191.Text = StrConv(J1191.Text, VbStrConv.Narrow)
        ' Decimal.TryParse also accepts text with thousands separators, so a value already formatted by
        ' an earlier check passes again; empty text fails and becomes 0.
        If Not Decimal.TryParse(J1191.Text, Nothing) Then
            ' After a failure the field shows 0, so it holds parseable text the next time this
            ' check or a Decimal.Parse in the SQL builders reads it.
            J1191.Text = 0
            ' Only the first failure in checking order (J1191, J2191, J3191, J4191) takes the
            ' focus; the section labels 1, 3, 2, 5 do not change that order.
            If Not check Then
                check = True
                wcontrol = J1191
            End If
        Else
            ' The pattern has no decimal places, so a fraction is rounded to a whole number; the
            ' final 0 makes a zero value display as "0" instead of an empty string. Example:
            ' "1234567" becomes "1,234,567".
            J1191.Text = String.Format("{0:###,###,###,##0}", CDec(J1191.Text))
        End If

        '=== 3 ===
        J2191.Text = StrConv(J2191.Text, VbStrConv.Narrow)
        ' Same normalization as J1191; a failure here only takes the focus if J1191 passed.
        If Not Decimal.TryParse(J2191.Text, Nothing) Then
            J2191.Text = 0
            If Not check Then
                check = True
                wcontrol = J2191
            End If
        Else
            J2191.Text = String.Format("{0:###,###,###,##0}", CDec(J2191.Text))
        End If

        '=== 2 ===
        J3191.Text = StrConv(J3191.Text, VbStrConv.Narrow)
        ' Takes the focus on failure only if neither J1191 nor J2191 failed.
        If Not Decimal.TryParse(J3191.Text, Nothing) Then
            J3191.Text = 0
            If Not check Then
                check = True
                wcontrol = J3191
            End If
        Else
            J3191.Text = String.Format("{0:###,###,###,##0}", CDec(J3191.Text))
        End If

        '=== 5 ===
        J4191.Text = StrConv(J4191.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J4191.Text, Nothing) Then
            J4191.Text = 0
            If Not check Then
                check = True
                wcontrol = J4191
            End If
        Else
            J4191.Text = String.Format("{0:###,###,###,##0}", CDec(J4191.Text))
        End If

        ' One alert covers all failed fields; the return value is the only signal the caller uses
        ' to stop the save.
        If check Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' wcontrol is always assigned whenever check becomes True, so Focus is never called on
            ' Nothing.
            wcontrol.Focus()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Builds the UPDATE for JISY07001 from the J1xxx and J2xxx field blocks. Numeric boxes go
    ''' through Decimal.Parse, and text boxes go through cm.SanitizeSQL inside single quotes.
    ''' Decimal.Parse throws on empty or non-numeric text, so every numeric box must already hold a
    ''' number when this runs. The statement ends in a semicolon, so it can be batched with another.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Sql_Update_Set_01 = "UPDATE JISY07001 SET "

        ' Decimal.Parse accepts the thousands separators shown on screen, and ToString drops them,
        ' so a box showing "12,345" is written as 12345.
        Sql_Update_Set_01 &= " J1021 =  " & Decimal.Parse(J1021.Text).ToString
        Sql_Update_Set_01 &= ",J1031 =  " & Decimal.Parse(J1031.Text).ToString
        ' Text columns become quoted literals; cm.SanitizeSQL is applied to each text box before
        ' its value is placed between the quotes.
        Sql_Update_Set_01 &= ",J104001 = '" & cm.SanitizeSQL(J104001.Text) & "'"
        Sql_Update_Set_01 &= ",J104101 =  " & Decimal.Parse(J104101.Text).ToString
        Sql_Update_Set_01 &= ",J104401 =  " & Decimal.Parse(J104401.Text).ToString
        Sql_Update_Set_01 &= ",J104501 =  " & Decimal.Parse(J104501.Text).ToString
        Sql_Update_Set_01 &= ",J104002 = '" & cm.SanitizeSQL(J104002.Text) & "'"
        Sql_Update_Set_01 &= ",J104102 =  " & Decimal.Parse(J104102.Text).ToString
        Sql_Update_Set_01 &= ",J104402 =  " & Decimal.Parse(J104402.Text).ToString
        Sql_Update_Set_01 &= ",J104502 =  " & Decimal.Parse(J104502.Text).ToString
        Sql_Update_Set_01 &= ",J104003 = '" & cm.SanitizeSQL(J104003.Text) & "'"
        Sql_Update_Set_01 &= ",J104103 =  " & Decimal.Parse(J104103.Text).ToString
        Sql_Update_Set_01 &= ",J104403 =  " & Decimal.Parse(J104403.Text).ToString
        Sql_Update_Set_01 &= ",J104503 =  " & Decimal.Parse(J104503.Text).ToString
        Sql_Update_Set_01 &= ",J104004 = '" & cm.SanitizeSQL(J104004.Text) & "'"
        Sql_Update_Set_01 &= ",J104104 =  " & Decimal.Parse(J104104.Text).ToString
        Sql_Update_Set_01 &= ",J104404 =  " & Decimal.Parse(J104404.Text).ToString
        Sql_Update_Set_01 &= ",J104504 =  " & Decimal.Parse(J104504.Text).ToString
        Sql_Update_Set_01 &= ",J104005 = '" & cm.SanitizeSQL(J104005.Text) & "'"
        Sql_Update_Set_01 &= ",J104105 =  " & Decimal.Parse(J104105.Text).ToString
        Sql_Update_Set_01 &= ",J104405 =  " & Decimal.Parse(J104405.Text).ToString
        Sql_Update_Set_01 &= ",J104505 =  " & Decimal.Parse(J104505.Text).ToString
        Sql_Update_Set_01 &= ",J104006 = '" & cm.SanitizeSQL(J104006.Text) & "'"
        Sql_Update_Set_01 &= ",J104106 =  " & Decimal.Parse(J104106.Text).ToString
        Sql_Update_Set_01 &= ",J104406 =  " & Decimal.Parse(J104406.Text).ToString
        Sql_Update_Set_01 &= ",J104506 =  " & Decimal.Parse(J104506.Text).ToString
        Sql_Update_Set_01 &= ",J104007 = '" & cm.SanitizeSQL(J104007.Text) & "'"
        Sql_Update_Set_01 &= ",J104107 =  " & Decimal.Parse(J104107.Text).ToString
        Sql_Update_Set_01 &= ",J104407 =  " & Decimal.Parse(J104407.Text).ToString
        Sql_Update_Set_01 &= ",J104507 =  " & Decimal.Parse(J104507.Text).ToString
        Sql_Update_Set_01 &= ",J104008 = '" & cm.SanitizeSQL(J104008.Text) & "'"
        Sql_Update_Set_01 &= ",J104108 =  " & Decimal.Parse(J104108.Text).ToString
        Sql_Update_Set_01 &= ",J104408 =  " & Decimal.Parse(J104408.Text).ToString
        Sql_Update_Set_01 &= ",J104508 =  " & Decimal.Parse(J104508.Text).ToString
        Sql_Update_Set_01 &= ",J104009 = '" & cm.SanitizeSQL(J104009.Text) & "'"
        Sql_Update_Set_01 &= ",J104109 =  " & Decimal.Parse(J104109.Text).ToString
        Sql_Update_Set_01 &= ",J104409 =  " & Decimal.Parse(J104409.Text).ToString
        Sql_Update_Set_01 &= ",J104509 =  " & Decimal.Parse(J104509.Text).ToString
        Sql_Update_Set_01 &= ",J104010 = '" & cm.SanitizeSQL(J104010.Text) & "'"
        Sql_Update_Set_01 &= ",J104110 =  " & Decimal.Parse(J104110.Text).ToString
        Sql_Update_Set_01 &= ",J104410 =  " & Decimal.Parse(J104410.Text).ToString
        Sql_Update_Set_01 &= ",J104510 =  " & Decimal.Parse(J104510.Text).ToString
        Sql_Update_Set_01 &= ",J104011 = '" & cm.SanitizeSQL(J104011.Text) & "'"
        Sql_Update_Set_01 &= ",J104111 =  " & Decimal.Parse(J104111.Text).ToString
        Sql_Update_Set_01 &= ",J104411 =  " & Decimal.Parse(J104411.Text).ToString
        Sql_Update_Set_01 &= ",J104511 =  " & Decimal.Parse(J104511.Text).ToString
        Sql_Update_Set_01 &= ",J104012 = '" & cm.SanitizeSQL(J104012.Text) & "'"
        Sql_Update_Set_01 &= ",J104112 =  " & Decimal.Parse(J104112.Text).ToString
        Sql_Update_Set_01 &= ",J104412 =  " & Decimal.Parse(J104412.Text).ToString
        Sql_Update_Set_01 &= ",J104512 =  " & Decimal.Parse(J104512.Text).ToString
        Sql_Update_Set_01 &= ",J104013 = '" & cm.SanitizeSQL(J104013.Text) & "'"
        Sql_Update_Set_01 &= ",J104113 =  " & Decimal.Parse(J104113.Text).ToString
        Sql_Update_Set_01 &= ",J104413 =  " & Decimal.Parse(J104413.Text).ToString
        Sql_Update_Set_01 &= ",J104513 =  " & Decimal.Parse(J104513.Text).ToString
        Sql_Update_Set_01 &= ",J104014 = '" & cm.SanitizeSQL(J104014.Text) & "'"
        Sql_Update_Set_01 &= ",J104114 =  " & Decimal.Parse(J104114.Text).ToString
        Sql_Update_Set_01 &= ",J104414 =  " & Decimal.Parse(J104414.Text).ToString
        Sql_Update_Set_01 &= ",J104514 =  " & Decimal.Parse(J104514.Text).ToString
        Sql_Update_Set_01 &= ",J104015 = '" & cm.SanitizeSQL(J104015.Text) & "'"
        Sql_Update_Set_01 &= ",J104115 =  " & Decimal.Parse(J104115.Text).ToString
        Sql_Update_Set_01 &= ",J104415 =  " & Decimal.Parse(J104415.Text).ToString
        Sql_Update_Set_01 &= ",J104515 =  " & Decimal.Parse(J104515.Text).ToString
        Sql_Update_Set_01 &= ",J1201 =  " & Decimal.Parse(J1201.Text).ToString
        Sql_Update_Set_01 &= ",J1205 =  " & Decimal.Parse(J1205.Text).ToString
        Sql_Update_Set_01 &= ",J1211 =  " & Decimal.Parse(J1211.Text).ToString
        Sql_Update_Set_01 &= ",J1215 =  " & Decimal.Parse(J1215.Text).ToString
        Sql_Update_Set_01 &= ",J2021 =  " & Decimal.Parse(J2021.Text).ToString
        Sql_Update_Set_01 &= ",J2031 =  " & Decimal.Parse(J2031.Text).ToString
        Sql_Update_Set_01 &= ",J204001 = '" & cm.SanitizeSQL(J204001.Text) & "'"
        Sql_Update_Set_01 &= ",J204101 =  " & Decimal.Parse(J204101.Text).ToString
        Sql_Update_Set_01 &= ",J204401 =  " & Decimal.Parse(J204401.Text).ToString
        Sql_Update_Set_01 &= ",J204501 =  " & Decimal.Parse(J204501.Text).ToString
        Sql_Update_Set_01 &= ",J204002 = '" & cm.SanitizeSQL(J204002.Text) & "'"
        Sql_Update_Set_01 &= ",J204102 =  " & Decimal.Parse(J204102.Text).ToString
        Sql_Update_Set_01 &= ",J204402 =  " & Decimal.Parse(J204402.Text).ToString
        Sql_Update_Set_01 &= ",J204502 =  " & Decimal.Parse(J204502.Text).ToString
        Sql_Update_Set_01 &= ",J204003 = '" & cm.SanitizeSQL(J204003.Text) & "'"
        Sql_Update_Set_01 &= ",J204103 =  " & Decimal.Parse(J204103.Text).ToString
        Sql_Update_Set_01 &= ",J204403 =  " & Decimal.Parse(J204403.Text).ToString
        Sql_Update_Set_01 &= ",J204503 =  " & Decimal.Parse(J204503.Text).ToString
        Sql_Update_Set_01 &= ",J204004 = '" & cm.SanitizeSQL(J204004.Text) & "'"
        Sql_Update_Set_01 &= ",J204104 =  " & Decimal.Parse(J204104.Text).ToString
        Sql_Update_Set_01 &= ",J204404 =  " & Decimal.Parse(J204404.Text).ToString
        Sql_Update_Set_01 &= ",J204504 =  " & Decimal.Parse(J204504.Text).ToString
        Sql_Update_Set_01 &= ",J204005 = '" & cm.SanitizeSQL(J204005.Text) & "'"
        Sql_Update_Set_01 &= ",J204105 =  " & Decimal.Parse(J204105.Text).ToString
        Sql_Update_Set_01 &= ",J204405 =  " & Decimal.Parse(J204405.Text).ToString
        Sql_Update_Set_01 &= ",J204505 =  " & Decimal.Parse(J204505.Text).ToString
        Sql_Update_Set_01 &= ",J204006 = '" & cm.SanitizeSQL(J204006.Text) & "'"
        Sql_Update_Set_01 &= ",J204106 =  " & Decimal.Parse(J204106.Text).ToString
        Sql_Update_Set_01 &= ",J204406 =  " & Decimal.Parse(J204406.Text).ToString
        Sql_Update_Set_01 &= ",J204506 =  " & Decimal.Parse(J204506.Text).ToString
        Sql_Update_Set_01 &= ",J204007 = '" & cm.SanitizeSQL(J204007.Text) & "'"
        Sql_Update_Set_01 &= ",J204107 =  " & Decimal.Parse(J204107.Text).ToString
        Sql_Update_Set_01 &= ",J204407 =  " & Decimal.Parse(J204407.Text).ToString
        Sql_Update_Set_01 &= ",J204507 =  " & Decimal.Parse(J204507.Text).ToString
        Sql_Update_Set_01 &= ",J204008 = '" & cm.SanitizeSQL(J204008.Text) & "'"
        Sql_Update_Set_01 &= ",J204108 =  " & Decimal.Parse(J204108.Text).ToString
        Sql_Update_Set_01 &= ",J204408 =  " & Decimal.Parse(J204408.Text).ToString
        Sql_Update_Set_01 &= ",J204508 =  " & Decimal.Parse(J204508.Text).ToString
        Sql_Update_Set_01 &= ",J204009 = '" & cm.SanitizeSQL(J204009.Text) & "'"
        Sql_Update_Set_01 &= ",J204109 =  " & Decimal.Parse(J204109.Text).ToString
        Sql_Update_Set_01 &= ",J204409 =  " & Decimal.Parse(J204409.Text).ToString
        Sql_Update_Set_01 &= ",J204509 =  " & Decimal.Parse(J204509.Text).ToString
        Sql_Update_Set_01 &= ",J2201 =  " & Decimal.Parse(J2201.Text).ToString
        Sql_Update_Set_01 &= ",J2205 =  " & Decimal.Parse(J2205.Text).ToString
        Sql_Update_Set_01 &= ",J2211 =  " & Decimal.Parse(J2211.Text).ToString
        Sql_Update_Set_01 &= ",J2215 =  " & Decimal.Parse(J2215.Text).ToString
        ' The row receives the new token gupdchk(0), so after a successful update it carries this
        ' save's token.
        Sql_Update_Set_01 &= ",UPDCHK = '" & gupdchk(0) & "'"
        ' The row is keyed on year, TCD, HCD and DIV. gﾈﾝﾄﾞ is concatenated inside quotes, while
        ' the two codes go in as unquoted numbers.
        Sql_Update_Set_01 &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        Sql_Update_Set_01 &= "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        Sql_Update_Set_01 &= "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' 001 and 299 are numeric literals, so a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside 1 to 299 matches no row and
        ' nothing is updated.
        Sql_Update_Set_01 &= "  and   HCD between 001 and 299"
        Sql_Update_Set_01 &= "   and   DIV = 02"
        ' This is the lock condition: the row matches only while its UPDCHK still equals
        ' gupdchk(1). If the stored token has changed since it was read, the UPDATE touches no
        ' rows.
        Sql_Update_Set_01 &= " AND UPDCHK = '" & gupdchk(1) & "';"
    End Function

    ''' <summary>
    ''' Builds the JISY07002 UPDATE from the J3xxx and J4xxx blocks plus J5211, J5215 and all five
    ''' 191 totals. It uses the same parsing, quoting and key rules as Sql_Update_Set_01.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String
        Sql_Update_Set_02 = "UPDATE JISY07002 SET "

        Sql_Update_Set_02 &= " J3021 =  " & Decimal.Parse(J3021.Text).ToString
        Sql_Update_Set_02 &= ",J3031 =  " & Decimal.Parse(J3031.Text).ToString
        Sql_Update_Set_02 &= ",J304001 = '" & cm.SanitizeSQL(J304001.Text) & "'"
        Sql_Update_Set_02 &= ",J304101 =  " & Decimal.Parse(J304101.Text).ToString
        Sql_Update_Set_02 &= ",J304401 =  " & Decimal.Parse(J304401.Text).ToString
        Sql_Update_Set_02 &= ",J304501 =  " & Decimal.Parse(J304501.Text).ToString
        Sql_Update_Set_02 &= ",J304002 = '" & cm.SanitizeSQL(J304002.Text) & "'"
        Sql_Update_Set_02 &= ",J304102 =  " & Decimal.Parse(J304102.Text).ToString
        Sql_Update_Set_02 &= ",J304402 =  " & Decimal.Parse(J304402.Text).ToString
        Sql_Update_Set_02 &= ",J304502 =  " & Decimal.Parse(J304502.Text).ToString
        Sql_Update_Set_02 &= ",J304003 = '" & cm.SanitizeSQL(J304003.Text) & "'"
        Sql_Update_Set_02 &= ",J304103 =  " & Decimal.Parse(J304103.Text).ToString
        Sql_Update_Set_02 &= ",J304403 =  " & Decimal.Parse(J304403.Text).ToString
        Sql_Update_Set_02 &= ",J304503 =  " & Decimal.Parse(J304503.Text).ToString
        Sql_Update_Set_02 &= ",J304004 = '" & cm.SanitizeSQL(J304004.Text) & "'"
        Sql_Update_Set_02 &= ",J304104 =  " & Decimal.Parse(J304104.Text).ToString
        Sql_Update_Set_02 &= ",J304404 =  " & Decimal.Parse(J304404.Text).ToString
        Sql_Update_Set_02 &= ",J304504 =  " & Decimal.Parse(J304504.Text).ToString
        Sql_Update_Set_02 &= ",J304005 = '" & cm.SanitizeSQL(J304005.Text) & "'"
        Sql_Update_Set_02 &= ",J304105 =  " & Decimal.Parse(J304105.Text).ToString
        Sql_Update_Set_02 &= ",J304405 =  " & Decimal.Parse(J304405.Text).ToString
        Sql_Update_Set_02 &= ",J304505 =  " & Decimal.Parse(J304505.Text).ToString
        Sql_Update_Set_02 &= ",J304006 = '" & cm.SanitizeSQL(J304006.Text) & "'"
        Sql_Update_Set_02 &= ",J304106 =  " & Decimal.Parse(J304106.Text).ToString
        Sql_Update_Set_02 &= ",J304406 =  " & Decimal.Parse(J304406.Text).ToString
        Sql_Update_Set_02 &= ",J304506 =  " & Decimal.Parse(J304506.Text).ToString
        Sql_Update_Set_02 &= ",J304007 = '" & cm.SanitizeSQL(J304007.Text) & "'"
        Sql_Update_Set_02 &= ",J304107 =  " & Decimal.Parse(J304107.Text).ToString
        Sql_Update_Set_02 &= ",J304407 =  " & Decimal.Parse(J304407.Text).ToString
        Sql_Update_Set_02 &= ",J304507 =  " & Decimal.Parse(J304507.Text).ToString
        Sql_Update_Set_02 &= ",J304008 = '" & cm.SanitizeSQL(J304008.Text) & "'"
        Sql_Update_Set_02 &= ",J304108 =  " & Decimal.Parse(J304108.Text).ToString
        Sql_Update_Set_02 &= ",J304408 =  " & Decimal.Parse(J304408.Text).ToString
        Sql_Update_Set_02 &= ",J304508 =  " & Decimal.Parse(J304508.Text).ToString
        Sql_Update_Set_02 &= ",J304009 = '" & cm.SanitizeSQL(J304009.Text) & "'"
        Sql_Update_Set_02 &= ",J304109 =  " & Decimal.Parse(J304109.Text).ToString
        Sql_Update_Set_02 &= ",J304409 =  " & Decimal.Parse(J304409.Text).ToString
        Sql_Update_Set_02 &= ",J304509 =  " & Decimal.Parse(J304509.Text).ToString
        Sql_Update_Set_02 &= ",J3201 =  " & Decimal.Parse(J3201.Text).ToString
        Sql_Update_Set_02 &= ",J3205 =  " & Decimal.Parse(J3205.Text).ToString
        Sql_Update_Set_02 &= ",J3211 =  " & Decimal.Parse(J3211.Text).ToString
        Sql_Update_Set_02 &= ",J3215 =  " & Decimal.Parse(J3215.Text).ToString
        Sql_Update_Set_02 &= ",J4021 =  " & Decimal.Parse(J4021.Text).ToString
        Sql_Update_Set_02 &= ",J4031 =  " & Decimal.Parse(J4031.Text).ToString
        Sql_Update_Set_02 &= ",J404001 = '" & cm.SanitizeSQL(J404001.Text) & "'"
        Sql_Update_Set_02 &= ",J404101 =  " & Decimal.Parse(J404101.Text).ToString
        Sql_Update_Set_02 &= ",J404401 =  " & Decimal.Parse(J404401.Text).ToString
        Sql_Update_Set_02 &= ",J404501 =  " & Decimal.Parse(J404501.Text).ToString
        Sql_Update_Set_02 &= ",J404002 = '" & cm.SanitizeSQL(J404002.Text) & "'"
        Sql_Update_Set_02 &= ",J404102 =  " & Decimal.Parse(J404102.Text).ToString
        Sql_Update_Set_02 &= ",J404402 =  " & Decimal.Parse(J404402.Text).ToString
        Sql_Update_Set_02 &= ",J404502 =  " & Decimal.Parse(J404502.Text).ToString
        Sql_Update_Set_02 &= ",J404003 = '" & cm.SanitizeSQL(J404003.Text) & "'"
        Sql_Update_Set_02 &= ",J404103 =  " & Decimal.Parse(J404103.Text).ToString
        Sql_Update_Set_02 &= ",J404403 =  " & Decimal.Parse(J404403.Text).ToString
        Sql_Update_Set_02 &= ",J404503 =  " & Decimal.Parse(J404503.Text).ToString
        Sql_Update_Set_02 &= ",J404004 = '" & cm.SanitizeSQL(J404004.Text) & "'"
        Sql_Update_Set_02 &= ",J404104 =  " & Decimal.Parse(J404104.Text).ToString
        Sql_Update_Set_02 &= ",J404404 =  " & Decimal.Parse(J404404.Text).ToString
        Sql_Update_Set_02 &= ",J404504 =  " & Decimal.Parse(J404504.Text).ToString
        Sql_Update_Set_02 &= ",J404005 = '" & cm.SanitizeSQL(J404005.Text) & "'"
        Sql_Update_Set_02 &= ",J404105 =  " & Decimal.Parse(J404105.Text).ToString
        Sql_Update_Set_02 &= ",J404405 =  " & Decimal.Parse(J404405.Text).ToString
        Sql_Update_Set_02 &= ",J404505 =  " & Decimal.Parse(J404505.Text).ToString
        Sql_Update_Set_02 &= ",J404006 = '" & cm.SanitizeSQL(J404006.Text) & "'"
        Sql_Update_Set_02 &= ",J404106 =  " & Decimal.Parse(J404106.Text).ToString
        Sql_Update_Set_02 &= ",J404406 =  " & Decimal.Parse(J404406.Text).ToString
        Sql_Update_Set_02 &= ",J404506 =  " & Decimal.Parse(J404506.Text).ToString
        Sql_Update_Set_02 &= ",J404007 = '" & cm.SanitizeSQL(J404007.Text) & "'"
        Sql_Update_Set_02 &= ",J404107 =  " & Decimal.Parse(J404107.Text).ToString
        Sql_Update_Set_02 &= ",J404407 =  " & Decimal.Parse(J404407.Text).ToString
        Sql_Update_Set_02 &= ",J404507 =  " & Decimal.Parse(J404507.Text).ToString
        Sql_Update_Set_02 &= ",J404008 = '" & cm.SanitizeSQL(J404008.Text) & "'"
        Sql_Update_Set_02 &= ",J404108 =  " & Decimal.Parse(J404108.Text).ToString
        Sql_Update_Set_02 &= ",J404408 =  " & Decimal.Parse(J404408.Text).ToString
        Sql_Update_Set_02 &= ",J404508 =  " & Decimal.Parse(J404508.Text).ToString
        Sql_Update_Set_02 &= ",J404009 = '" & cm.SanitizeSQL(J404009.Text) & "'"
        Sql_Update_Set_02 &= ",J404109 =  " & Decimal.Parse(J404109.Text).ToString
        Sql_Update_Set_02 &= ",J404409 =  " & Decimal.Parse(J404409.Text).ToString
        Sql_Update_Set_02 &= ",J404509 =  " & Decimal.Parse(J404509.Text).ToString
        Sql_Update_Set_02 &= ",J4201 =  " & Decimal.Parse(J4201.Text).ToString
        Sql_Update_Set_02 &= ",J4205 =  " & Decimal.Parse(J4205.Text).ToString
        Sql_Update_Set_02 &= ",J4211 =  " & Decimal.Parse(J4211.Text).ToString
        Sql_Update_Set_02 &= ",J4215 =  " & Decimal.Parse(J4215.Text).ToString
        Sql_Update_Set_02 &= ",J5211 =  " & Decimal.Parse(J5211.Text).ToString
        Sql_Update_Set_02 &= ",J5215 =  " & Decimal.Parse(J5215.Text).ToString
        ' The comma-formatted totals left by Gamen_Check are stored as plain numbers, e.g. J1191
        ' showing "1,234" is written as 1234.
        Sql_Update_Set_02 &= ",J1191 =  " & Decimal.Parse(J1191.Text).ToString
        Sql_Update_Set_02 &= ",J2191 =  " & Decimal.Parse(J2191.Text).ToString
        Sql_Update_Set_02 &= ",J3191 =  " & Decimal.Parse(J3191.Text).ToString
        Sql_Update_Set_02 &= ",J4191 =  " & Decimal.Parse(J4191.Text).ToString
        Sql_Update_Set_02 &= ",J5191 =  " & Decimal.Parse(J5191.Text).ToString
        Sql_Update_Set_02 &= ",UPDCHK = '" & gupdchk(0) & "'"
        Sql_Update_Set_02 &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        Sql_Update_Set_02 &= "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        Sql_Update_Set_02 &= "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        Sql_Update_Set_02 &= "  and   HCD between 001 and 299"
        Sql_Update_Set_02 &= "   and   DIV = 02"
        ' Same lock as the first statement but compared against gupdchk(2), so each table is
        ' checked against its own earlier token while both receive gupdchk(0).
        Sql_Update_Set_02 &= " AND UPDCHK = '" & gupdchk(2) & "';"
    End Function

    ''' <summary>
    ''' Runs Data_Check by itself; no connection or transaction is opened in this handler.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ﾁｪｯｸボタン.Click

        Data_Check()

    End Sub

    ''' <summary>
    ''' Saves the page. Data_Update, the two ClsKousin updates and Data_Set all share db_main's
    ''' transaction, so an exception in any of them rolls back the writes of all of them.
    ''' </summary>
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 登録ボタン.Click

        Dim db_main As OdbcDbIf = New OdbcDbIf
        ' A snapshot of gupdchk taken before anything in the Try can change it; the Catch restores
        ' slots 1 and 2 from this copy.
        Dim updchk() As String = {String.Empty, String.Empty, String.Empty}
        ' The name of this handler, used as the method field of the error log and as the alert
        ' title on failure.
        Dim csname As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' A validation failure exits before the Try, so no connection is opened and the Finally's
        ' Disconnect is not reached.
        If Not Gamen_Check() Then
            Exit Sub
        End If

        updchk(0) = gupdchk(0)
        updchk(1) = gupdchk(1)
        updchk(2) = gupdchk(2)
        Try
            ' The connection must be open before BeginTransaction; every write from here to
            ' CommitTransaction belongs to that transaction.
            db_main.Connect("kokuho", "kokuho", "kokuho", -1)
            db_main.BeginTransaction()

            'データセット
            Data_Update(db_main)

            ' ClsKousin is built on the same db_main, so its updates join the open transaction;
            ' the three key values are copied into it before its methods run.
            Dim cKousin As ClsKousin = New ClsKousin(db_main)
            cKousin.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            cKousin.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            cKousin.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

            '中間サーバー負担金情報間接補助（様式-6(3)-1【書面】）
            cKousin.J06003更51(0)
            '中間サーバー負担金情報間接補助（様式-6(3)-2【書面】）
            cKousin.J06003更52(0)

            Data_Set(db_main)

            ' Commit happens only if every step above returned without throwing. Afterwards the
            ' back button's OnClientClick is blanked, which 戻るボタン_Click reads as a completed save,
            ' so it skips deleting the rows.
            db_main.CommitTransaction()
            戻るボタン.OnClientClick = ""

            JMsgBox("データ登録", "入力したデータを登録しました。")

            戻るボタン.Focus()
        Catch ex As Exception
            '排他制御で使用していたUPDCHKをクリアする
            gupdchk(0) = String.Empty
            ' Slots 1 and 2 go back to the tokens held before this attempt, so a retry compares
            ' UPDCHK against the same values this attempt used.
            gupdchk(1) = updchk(1)
            gupdchk(2) = updchk(2)
            ' The restored array is written back to Session("UpdChk") so the next postback sees
            ' it.
            Session("UpdChk") = gupdchk
            ' Undoes whatever Data_Update, ClsKousin or Data_Set wrote before the exception.
            db_main.RollbackTransaction()

            Dim Ip As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim Browser As String = Request.Browser.Browser + Request.Browser.Version
            ' ErrorLogMessageFormat is filled in this order: client IP, browser name plus version,
            ' user id, page name, method name, exception source and exception message.
            LogWrite(String.Format(ErrorLogMessageFormat, Ip, Browser, guserid, "J06003画", csname, ex.Source, ex.Message))

            ' JMsgBox removes quotes and line breaks from the exception message before placing it
            ' in the alert.
            JMsgBox(csname, ex.Message)
        Finally
            ' Runs on both the success and the failure paths.
            db_main.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Opens the PDF for the selected year in a new window titled 計算式表示; for a gﾈﾝﾄﾞ in 2024 the
    ''' path is "PDF/J060003_2024.pdf".
    ''' </summary>
    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 仕様ボタン.Click

        Window_Open("PDF/J060003_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub

    ''' <summary>
    ''' Leaves the page in one of three ways: at once under a lock, normally after a save, or as a
    ''' cancel that may delete the unsaved rows.
    ''' </summary>
    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 戻るボタン.Click

        ' When pm.gLock is 1 the page leaves immediately. Response.Redirect(url) ends the
        ' response, so the JS画 call, the delete and the logging below are all skipped.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick, as left by a successful save, takes the normal exit path.
        If 戻るボタン.OnClientClick = "" Then
            Dim cJan As New ClsJan
            cJan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 887)

            Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６（３）", "")
        Else
            '実績報告の場合
            Dim db_main As OdbcDbIf = New OdbcDbIf
            ' Builds one DELETE per table for this year, DIV 02 and key pair, joined with
            ' semicolons into a single string.
            Dim sql1 As String = "Delete From JISY07001 Where NENDO ='" & gﾈﾝﾄﾞ & "'" & " And DIV = " & "02 " & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            sql1 &= "Delete From JISY07002 Where NENDO ='" & gﾈﾝﾄﾞ & "'" & " And DIV = " & "02 " & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            '削除フラグ
            If Refer2("実績有無表", "FLG85", "NENDO ='" & gﾈﾝﾄﾞ & "'" & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                ' The rows are deleted only when Refer2 returns 0 for column FLG85 of 実績有無表 under
                ' the same year and key; any other result keeps them.
                db_main.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    ' Both DELETE statements are passed in one ExecuteSql5 call, and no
                    ' transaction is begun around them here.
                    db_main.ExecuteSql5(sql1, -1)
                Finally
                    ' Disconnects and disposes even if the delete throws; the exception still
                    ' leaves the handler because there is no Catch.
                    db_main.Disconnect()
                    db_main.Dispose()
                End Try
            End If

            ' Logged as a cancel whether or not the delete ran.
            Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６（３）（キャンセル）", "")
        End If

        ' When gmenu is empty the default menu JMENU1.aspx is used.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    ''' <summary>
    ''' Registers a startup script that opens pName in a resizable, scrollable 900x750 window at the
    ''' top-left corner, named by pTitle.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")

        Dim rndm As New System.Random()
        ' Random.Next(99999) returns 0 to 99998, which is formatted to five digits (e.g. 42 gives
        ' "Key00042"). Distinct keys matter because ClientScript ignores a second registration
        ' with the same type and key.
        Dim r_key As Integer = rndm.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & r_key.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")

    End Sub

    ''' <summary>
    ''' Shows a browser alert whose first line is pMsg1 and whose second line is pMsg2.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' Removing CR, LF and both kinds of quote keeps pMsg2 from ending the single-quoted
        ' JavaScript literal; for example, "Can't connect" is shown as "Cant connect".
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")

        ' In VB, "\n" is a literal backslash followed by n, which JavaScript reads as a line
        ' break. The fixed key "Mess1" means only the first JMsgBox call in a request is emitted.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub

End Class
