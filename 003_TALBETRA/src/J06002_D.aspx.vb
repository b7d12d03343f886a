' Code-behind for an input page that saves two form sections into the tables JISY07001 and
' JISY07002 and handles the page's buttons. Sql_Update_Set_01 and Sql_Update_Set_02 turn the text
' boxes into one UPDATE statement per table. Each statement carries a concurrency token: it writes
' gupdchk(0) into UPDCHK but matches only a row whose UPDCHK still equals gupdchk(1) or
' gupdchk(2). 登録ボタン_Click runs the update, the ClsKousin steps and the redisplay inside one
' transaction, and restores the tokens if anything fails. 転記ボタン copies values from the DIV=00 rows
' into the form. 戻るボタン_Click either leaves normally, or deletes the DIV=01 rows before leaving,
' depending on whether a registration has cleared its OnClientClick.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J06002画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds the UPDATE for JISY07001 by concatenating every form value into one string. Each
    ''' numeric box must hold text that Decimal.Parse accepts, or a FormatException is thrown before
    ''' any SQL exists. An empty box also throws. Thousands separators are accepted, so "1,234"
    ''' becomes 1234.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String              ' SQL文作成（UPDATE）     様式６（２）
        Dim hStr As String

        hStr = "UPDATE JISY07001 SET "
        hStr &= " J0011 =  " & Decimal.Parse(J0011.Text).ToString()
        ' The two date boxes are the only nullable columns here: empty text writes the SQL literal
        ' null, and anything else is passed through cm.SanitizeSQL and quoted. IIf evaluates both
        ' branches, so cm.SanitizeSQL is called even when the box is empty.
        hStr &= ",J0012 = " & IIf(J0012.Text = "", "null", "'" & cm.SanitizeSQL(J0012.Text) & "'")
        hStr &= ",J0015 =  " & Decimal.Parse(J0015.Text).ToString()
        hStr &= ",J0019 = " & IIf(J0019.Text = "", "null", "'" & cm.SanitizeSQL(J0019.Text) & "'")
        hStr &= ",J0022 =  " & Decimal.Parse(J0022.Text).ToString()
        hStr &= ",J1212 =  " & Decimal.Parse(J1212.Text).ToString()
        hStr &= ",J1217 =  " & Decimal.Parse(J1217.Text).ToString()
        hStr &= ",J1218 =  " & Decimal.Parse(J1218.Text).ToString()
        hStr &= ",J2021 =  " & Decimal.Parse(J2021.Text).ToString()
        hStr &= ",J2031 =  " & Decimal.Parse(J2031.Text).ToString()
        ' The J2040nn columns, for nn from 01 to 09, are written as quoted text. The other six
        ' columns in each group of seven are numeric.
        hStr &= ",J204001 = '" & cm.SanitizeSQL(J204001.Text) & "'"
        hStr &= ",J204101 =  " & Decimal.Parse(J204101.Text).ToString()
        hStr &= ",J204201 =  " & Decimal.Parse(J204201.Text).ToString()
        hStr &= ",J204701 =  " & Decimal.Parse(J204701.Text).ToString()
        hStr &= ",J204801 =  " & Decimal.Parse(J204801.Text).ToString()
        hStr &= ",J204401 =  " & Decimal.Parse(J204401.Text).ToString()
        hStr &= ",J204501 =  " & Decimal.Parse(J204501.Text).ToString()
        hStr &= ",J204002 = '" & cm.SanitizeSQL(J204002.Text) & "'"
        hStr &= ",J204102 =  " & Decimal.Parse(J204102.Text).ToString()
        hStr &= ",J204202 =  " & Decimal.Parse(J204202.Text).ToString()
        hStr &= ",J204702 =  " & Decimal.Parse(J204702.Text).ToString()
        hStr &= ",J204802 =  " & Decimal.Parse(J204802.Text).ToString()
        hStr &= ",J204402 =  " & Decimal.Parse(J204402.Text).ToString()
        hStr &= ",J204502 =  " & Decimal.Parse(J204502.Text).ToString()
        hStr &= ",J204003 = '" & cm.SanitizeSQL(J204003.Text) & "'"
        hStr &= ",J204103 =  " & Decimal.Parse(J204103.Text).ToString()
        hStr &= ",J204203 =  " & Decimal.Parse(J204203.Text).ToString()
        hStr &= ",J204703 =  " & Decimal.Parse(J204703.Text).ToString()
        hStr &= ",J204803 =  " & Decimal.Parse(J204803.Text).ToString()
        hStr &= ",J204403 =  " & Decimal.Parse(J204403.Text).ToString()
        hStr &= ",J204503 =  " & Decimal.Parse(J204503.Text).ToString()
        hStr &= ",J204004 = '" & cm.SanitizeSQL(J204004.Text) & "'"
        hStr &= ",J204104 =  " & Decimal.Parse(J204104.Text).ToString()
        hStr &= ",J204204 =  " & Decimal.Parse(J204204.Text).ToString()
        hStr &= ",J204704 =  " & Decimal.Parse(J204704.Text).ToString()
        hStr &= ",J204804 =  " & Decimal.Parse(J204804.Text).ToString()
        hStr &= ",J204404 =  " & Decimal.Parse(J204404.Text).ToString()
        hStr &= ",J204504 =  " & Decimal.Parse(J204504.Text).ToString()
        hStr &= ",J204005 = '" & cm.SanitizeSQL(J204005.Text) & "'"
        hStr &= ",J204105 =  " & Decimal.Parse(J204105.Text).ToString()
        hStr &= ",J204205 =  " & Decimal.Parse(J204205.Text).ToString()
        hStr &= ",J204705 =  " & Decimal.Parse(J204705.Text).ToString()
        hStr &= ",J204805 =  " & Decimal.Parse(J204805.Text).ToString()
        hStr &= ",J204405 =  " & Decimal.Parse(J204405.Text).ToString()
        hStr &= ",J204505 =  " & Decimal.Parse(J204505.Text).ToString()
        hStr &= ",J204006 = '" & cm.SanitizeSQL(J204006.Text) & "'"
        hStr &= ",J204106 =  " & Decimal.Parse(J204106.Text).ToString()
        hStr &= ",J204206 =  " & Decimal.Parse(J204206.Text).ToString()
        hStr &= ",J204706 =  " & Decimal.Parse(J204706.Text).ToString()
        hStr &= ",J204806 =  " & Decimal.Parse(J204806.Text).ToString()
        hStr &= ",J204406 =  " & Decimal.Parse(J204406.Text).ToString()
        hStr &= ",J204506 =  " & Decimal.Parse(J204506.Text).ToString()
        hStr &= ",J204007 = '" & cm.SanitizeSQL(J204007.Text) & "'"
        hStr &= ",J204107 =  " & Decimal.Parse(J204107.Text).ToString()
        hStr &= ",J204207 =  " & Decimal.Parse(J204207.Text).ToString()
        hStr &= ",J204707 =  " & Decimal.Parse(J204707.Text).ToString()
        hStr &= ",J204807 =  " & Decimal.Parse(J204807.Text).ToString()
        hStr &= ",J204407 =  " & Decimal.Parse(J204407.Text).ToString()
        hStr &= ",J204507 =  " & Decimal.Parse(J204507.Text).ToString()
        hStr &= ",J204008 = '" & cm.SanitizeSQL(J204008.Text) & "'"
        hStr &= ",J204108 =  " & Decimal.Parse(J204108.Text).ToString()
        hStr &= ",J204208 =  " & Decimal.Parse(J204208.Text).ToString()
        hStr &= ",J204708 =  " & Decimal.Parse(J204708.Text).ToString()
        hStr &= ",J204808 =  " & Decimal.Parse(J204808.Text).ToString()
        hStr &= ",J204408 =  " & Decimal.Parse(J204408.Text).ToString()
        hStr &= ",J204508 =  " & Decimal.Parse(J204508.Text).ToString()
        hStr &= ",J204009 = '" & cm.SanitizeSQL(J204009.Text) & "'"
        hStr &= ",J204109 =  " & Decimal.Parse(J204109.Text).ToString()
        hStr &= ",J204209 =  " & Decimal.Parse(J204209.Text).ToString()
        hStr &= ",J204709 =  " & Decimal.Parse(J204709.Text).ToString()
        hStr &= ",J204809 =  " & Decimal.Parse(J204809.Text).ToString()
        hStr &= ",J204409 =  " & Decimal.Parse(J204409.Text).ToString()
        hStr &= ",J204509 =  " & Decimal.Parse(J204509.Text).ToString()
        hStr &= ",J2201 =  " & Decimal.Parse(J2201.Text).ToString()
        hStr &= ",J2202 =  " & Decimal.Parse(J2202.Text).ToString()
        hStr &= ",J2207 =  " & Decimal.Parse(J2207.Text).ToString()
        hStr &= ",J2208 =  " & Decimal.Parse(J2208.Text).ToString()
        hStr &= ",J2205 =  " & Decimal.Parse(J2205.Text).ToString()
        hStr &= ",J2211 =  " & Decimal.Parse(J2211.Text).ToString()
        hStr &= ",J2212 =  " & Decimal.Parse(J2212.Text).ToString()
        hStr &= ",J2217 =  " & Decimal.Parse(J2217.Text).ToString()
        hStr &= ",J2218 =  " & Decimal.Parse(J2218.Text).ToString()
        hStr &= ",J2215 =  " & Decimal.Parse(J2215.Text).ToString()
        hStr &= ",J2221 =  " & Decimal.Parse(J2221.Text).ToString()
        ' Stores gupdchk(0) as the row's new token. The WHERE clause below still compares against
        ' the old token in gupdchk(1).
        hStr &= ",UPDCHK = '" & gupdchk(0) & "'"

        ' The row key is taken from the page globals, not from the TCD/HCD text boxes that 転記
        ' uses. HCD must also lie between 1 and 299, so a value of 350 matches no row even when
        ' one exists.
        hStr &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " &
                "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " &
                "  and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() &
                "  and   HCD between 001 and 299 " &
                "  and   DIV = 01"
        ' The update applies only if UPDCHK in the database still equals gupdchk(1). If another
        ' save has changed the token since the page loaded, the statement matches zero rows
        ' instead of overwriting that save.
        hStr &= " AND UPDCHK = '" & gupdchk(1) & "';"

        Return hStr
    End Function

    ''' <summary>
    ''' Same construction as Sql_Update_Set_01, applied to JISY07002. It has no nullable date
    ''' columns, so every numeric box must parse.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String              ' SQL文作成（UPDATE）     様式6(2)別紙
        Dim hStr As String

        hStr = "UPDATE JISY07002 SET "
        hStr &= " J3021 =  " & Decimal.Parse(J3021.Text).ToString()
        hStr &= ",J3031 =  " & Decimal.Parse(J3031.Text).ToString()
        hStr &= ",J304001 = '" & cm.SanitizeSQL(J304001.Text) & "'"
        hStr &= ",J304101 =  " & Decimal.Parse(J304101.Text).ToString()
        hStr &= ",J304201 =  " & Decimal.Parse(J304201.Text).ToString()
        hStr &= ",J304701 =  " & Decimal.Parse(J304701.Text).ToString()
        hStr &= ",J304801 =  " & Decimal.Parse(J304801.Text).ToString()
        hStr &= ",J304401 =  " & Decimal.Parse(J304401.Text).ToString()
        hStr &= ",J304501 =  " & Decimal.Parse(J304501.Text).ToString()
        hStr &= ",J304002 = '" & cm.SanitizeSQL(J304002.Text) & "'"
        hStr &= ",J304102 =  " & Decimal.Parse(J304102.Text).ToString()
        hStr &= ",J304202 =  " & Decimal.Parse(J304202.Text).ToString()
        hStr &= ",J304702 =  " & Decimal.Parse(J304702.Text).ToString()
        hStr &= ",J304802 =  " & Decimal.Parse(J304802.Text).ToString()
        hStr &= ",J304402 =  " & Decimal.Parse(J304402.Text).ToString()
        hStr &= ",J304502 =  " & Decimal.Parse(J304502.Text).ToString()
        hStr &= ",J304003 = '" & cm.SanitizeSQL(J304003.Text) & "'"
        hStr &= ",J304103 =  " & Decimal.Parse(J304103.Text).ToString()
        hStr &= ",J304203 =  " & Decimal.Parse(J304203.Text).ToString()
        hStr &= ",J304703 =  " & Decimal.Parse(J304703.Text).ToString()
        hStr &= ",J304803 =  " & Decimal.Parse(J304803.Text).ToString()
        hStr &= ",J304403 =  " & Decimal.Parse(J304403.Text).ToString()
        hStr &= ",J304503 =  " & Decimal.Parse(J304503.Text).ToString()
        hStr &= ",J304004 = '" & cm.SanitizeSQL(J304004.Text) & "'"
        hStr &= ",J304104 =  " & Decimal.Parse(J304104.Text).ToString()
        hStr &= ",J304204 =  " & Decimal.Parse(J304204.Text).ToString()
        hStr &= ",J304704 =  " & Decimal.Parse(J304704.Text).ToString()
        hStr &= ",J304804 =  " & Decimal.Parse(J304804.Text).ToString()
        hStr &= ",J304404 =  " & Decimal.Parse(J304404.Text).ToString()
        hStr &= ",J304504 =  " & Decimal.Parse(J304504.Text).ToString()
        hStr &= ",J304005 = '" & cm.SanitizeSQL(J304005.Text) & "'"
        hStr &= ",J304105 =  " & Decimal.Parse(J304105.Text).ToString()
        hStr &= ",J304205 =  " & Decimal.Parse(J304205.Text).ToString()
        hStr &= ",J304705 =  " & Decimal.Parse(J304705.Text).ToString()
        hStr &= ",J304805 =  " & Decimal.Parse(J304805.Text).ToString()
        hStr &= ",J304405 =  " & Decimal.Parse(J304405.Text).ToString()
        hStr &= ",J304505 =  " & Decimal.Parse(J304505.Text).ToString()
        hStr &= ",J304006 = '" & cm.SanitizeSQL(J304006.Text) & "'"
        hStr &= ",J304106 =  " & Decimal.Parse(J304106.Text).ToString()
        hStr &= ",J304206 =  " & Decimal.Parse(J304206.Text).ToString()
        hStr &= ",J304706 =  " & Decimal.Parse(J304706.Text).ToString()
        hStr &= ",J304806 =  " & Decimal.Parse(J304806.Text).ToString()
        hStr &= ",J304406 =  " & Decimal.Parse(J304406.Text).ToString()
        hStr &= ",J304506 =  " & Decimal.Parse(J304506.Text).ToString()
        hStr &= ",J304007 = '" & cm.SanitizeSQL(J304007.Text) & "'"
        hStr &= ",J304107 =  " & Decimal.Parse(J304107.Text).ToString()
        hStr &= ",J304207 =  " & Decimal.Parse(J304207.Text).ToString()
        hStr &= ",J304707 =  " & Decimal.Parse(J304707.Text).ToString()
        hStr &= ",J304807 =  " & Decimal.Parse(J304807.Text).ToString()
        hStr &= ",J304407 =  " & Decimal.Parse(J304407.Text).ToString()
        hStr &= ",J304507 =  " & Decimal.Parse(J304507.Text).ToString()
        hStr &= ",J304008 = '" & cm.SanitizeSQL(J304008.Text) & "'"
        hStr &= ",J304108 =  " & Decimal.Parse(J304108.Text).ToString()
        hStr &= ",J304208 =  " & Decimal.Parse(J304208.Text).ToString()
        hStr &= ",J304708 =  " & Decimal.Parse(J304708.Text).ToString()
        hStr &= ",J304808 =  " & Decimal.Parse(J304808.Text).ToString()
        hStr &= ",J304408 =  " & Decimal.Parse(J304408.Text).ToString()
        hStr &= ",J304508 =  " & Decimal.Parse(J304508.Text).ToString()
        hStr &= ",J304009 = '" & cm.SanitizeSQL(J304009.Text) & "'"
        hStr &= ",J304109 =  " & Decimal.Parse(J304109.Text).ToString()
        hStr &= ",J304209 =  " & Decimal.Parse(J304209.Text).ToString()
        hStr &= ",J304709 =  " & Decimal.Parse(J304709.Text).ToString()
        hStr &= ",J304809 =  " & Decimal.Parse(J304809.Text).ToString()
        hStr &= ",J304409 =  " & Decimal.Parse(J304409.Text).ToString()
        hStr &= ",J304509 =  " & Decimal.Parse(J304509.Text).ToString()
        ' The J32xx, J42xx, J52xx and J2191/J3191/J5191 columns are written here regardless of
        ' whether 転記 filled them. Whatever text the boxes hold at save time is what gets stored.
        hStr &= ",J3201 =  " & Decimal.Parse(J3201.Text).ToString()
        hStr &= ",J3202 =  " & Decimal.Parse(J3202.Text).ToString()
        hStr &= ",J3207 =  " & Decimal.Parse(J3207.Text).ToString()
        hStr &= ",J3208 =  " & Decimal.Parse(J3208.Text).ToString()
        hStr &= ",J3205 =  " & Decimal.Parse(J3205.Text).ToString()
        hStr &= ",J3211 =  " & Decimal.Parse(J3211.Text).ToString()
        hStr &= ",J3212 =  " & Decimal.Parse(J3212.Text).ToString()
        hStr &= ",J3217 =  " & Decimal.Parse(J3217.Text).ToString()
        hStr &= ",J3218 =  " & Decimal.Parse(J3218.Text).ToString()
        hStr &= ",J3215 =  " & Decimal.Parse(J3215.Text).ToString()
        hStr &= ",J3221 =  " & Decimal.Parse(J3221.Text).ToString()
        hStr &= ",J4212 =  " & Decimal.Parse(J4212.Text).ToString()
        hStr &= ",J4217 =  " & Decimal.Parse(J4217.Text).ToString()
        hStr &= ",J4218 =  " & Decimal.Parse(J4218.Text).ToString()
        hStr &= ",J5211 =  " & Decimal.Parse(J5211.Text).ToString()
        hStr &= ",J5212 =  " & Decimal.Parse(J5212.Text).ToString()
        hStr &= ",J5217 =  " & Decimal.Parse(J5217.Text).ToString()
        hStr &= ",J5219 =  " & Decimal.Parse(J5219.Text).ToString()
        hStr &= ",J5215 =  " & Decimal.Parse(J5215.Text).ToString()
        hStr &= ",J5213 =  " & Decimal.Parse(J5213.Text).ToString()
        hStr &= ",J5218 =  " & Decimal.Parse(J5218.Text).ToString()
        hStr &= ",J5220 =  " & Decimal.Parse(J5220.Text).ToString()
        hStr &= ",J2191 =  " & Decimal.Parse(J2191.Text).ToString()
        hStr &= ",J3191 =  " & Decimal.Parse(J3191.Text).ToString()
        hStr &= ",J5191 =  " & Decimal.Parse(J5191.Text).ToString()
        hStr &= ",UPDCHK = '" & gupdchk(0) & "'"

        hStr &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " &
                "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " &
                "  and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() &
                "  and   HCD between 001 and 299 " &
                "  and   DIV = 01"
        ' This table's row is checked against its own token, gupdchk(2). The two tables can
        ' therefore reject a stale save independently.
        hStr &= " AND UPDCHK = '" & gupdchk(2) & "';"

        Return hStr
    End Function

    '=== Click 関連 ====================================================================================================
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' Only delegates to Data_Check. Nothing is saved by this button.
        Data_Check()
    End Sub

    Protected Sub 転記_Click(sender As Object, e As EventArgs) Handles 転記.Click
        Dim hStr As String

        Try
            ' Each field is read with its own cm.Refer call against the DIV=00 row. The key comes
            ' from the TCD and HCD text boxes rather than the globals used when saving. Only this
            ' subset of fields is copied; every other box keeps its current text.
            J0011.Text = cm.Refer("JISY07001", "J0011", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")
            hStr = cm.Refer("JISY07001", "J0012", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")
            If String.IsNullOrEmpty(hStr) = False Then
                ' A non-empty stored date is re-rendered as yyyy/MM/dd, the text form the save
                ' path later quotes into SQL. If Date.Parse fails, the Catch shows the error, and
                ' the boxes assigned before the failure keep their new values.
                J0012.Text = Date.Parse(hStr).ToString("yyyy/MM/dd")
            Else
                J0012.Text = String.Empty
            End If
            J0015.Text = cm.Refer("JISY07001", "J0015", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")
            hStr = cm.Refer("JISY07001", "J0019", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")
            If String.IsNullOrEmpty(hStr) = False Then
                J0019.Text = Date.Parse(hStr).ToString("yyyy/MM/dd")
            Else
                J0019.Text = String.Empty
            End If
            J0022.Text = cm.Refer("JISY07001", "J0022", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")
            J1212.Text = cm.Refer("JISY07001", "J1212", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")
            J1217.Text = cm.Refer("JISY07001", "J1217", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")
            J1218.Text = cm.Refer("JISY07001", "J1218", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")
            J2212.Text = cm.Refer("JISY07001", "J2212", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")
            J2217.Text = cm.Refer("JISY07001", "J2217", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")
            J2218.Text = cm.Refer("JISY07001", "J2218", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")
            J4212.Text = cm.Refer("JISY07002", "J4212", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")
            J4217.Text = cm.Refer("JISY07002", "J4217", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")
            J4218.Text = cm.Refer("JISY07002", "J4218", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")
            J3212.Text = cm.Refer("JISY07002", "J3212", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")
            J3217.Text = cm.Refer("JISY07002", "J3217", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")
            J3218.Text = cm.Refer("JISY07002", "J3218", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")

        Catch ex As Exception
            ' Errors here are only shown to the user, not logged. The form is left partly filled,
            ' with nothing rolled back.
            JMsgBox("転記", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saves both tables, recalculates, and redisplays, all inside one transaction, so a failure at
    ''' any step leaves the database unchanged.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim db1 As New OdbcDbIf
        ' Copies of the three tokens are taken before anything runs, so the Catch can put entries
        ' 1 and 2 back to their pre-attempt values.
        Dim hUpdChk() As String = {String.Empty, String.Empty, String.Empty}
        ' Holds this method's own name, which serves as the alert title and the method field in
        ' the error log.
        Dim hMessage As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        ' 変更権限のあるユーザー？
        If Gamen_Check() = False Then
            ' Returns before any connection is opened, so the Finally that disconnects is never
            ' reached on this path.
            Exit Sub
        End If

        Dim Kosin As ClsKousin
        hUpdChk(0) = gupdchk(0)
        hUpdChk(1) = gupdchk(1)
        hUpdChk(2) = gupdchk(2)
        Try
            db1.Connect("kokuho", "kokuho", "kokuho", -1)
            db1.BeginTransaction()

            '更新
            Data_Update(db1)

            ' The recalculation object shares db1 and therefore the open transaction. It is given
            ' the same key globals that the UPDATE statements use.
            Kosin = New ClsKousin(db1)
            Kosin.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            Kosin.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            Kosin.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            Kosin.J06002更51(0)
            Kosin.J06002更52(0)

            '再表示
            Data_Set(db1)
            ' Commit happens only after Data_Set has reread the rows, so the redisplay and the
            ' saved data come from the same transaction.
            db1.CommitTransaction()
            戻るボタン.OnClientClick = ""

            ' Clearing OnClientClick switches 戻るボタン_Click to its non-deleting branch. The cleared
            ' value is carried by view state into later postbacks.
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        Catch ex As Exception
            ' On failure, entry 0, the token that would have been written, is discarded. Entries 1
            ' and 2 return to the values the stored rows still carry, so a retry compares against
            ' the right tokens. The array is also written back to the session.
            gupdchk(0) = String.Empty
            gupdchk(1) = hUpdChk(1)
            gupdchk(2) = hUpdChk(2)
            Session("UpdChk") = gupdchk


            db1.RollbackTransaction()

            ' The log entry records the client address, the browser name and version, the user,
            ' the page name, and the exception's source and message.
            Dim ClientIP As String = HttpContext.Current.Request.UserHostAddress
            Dim BrowserInfo As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ClientIP, BrowserInfo, guserid,
                                      "J06002画", hMessage, ex.Source, ex.Message))
            JMsgBox(hMessage, ex.Message)

        Finally
            ' Runs on both success and failure, after Commit or Rollback.
            db1.Disconnect()
        End Try
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' Opens the specification PDF for the year of gﾈﾝﾄﾞ, with the file name built as J060002_
        ' followed by the four-digit year and .pdf.
        Window_Open("PDF/J060002_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    '戻るボタン
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        Dim db1 As OdbcDbIf

        ' When pm.gLock is 1, the page redirects at once. Response.Redirect(url) ends the
        ' response, so no logging or deletion happens on this path.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick means 登録ボタン_Click succeeded earlier. The data is kept, and the
        ' exit is logged as a normal input step.
        If 戻るボタン.OnClientClick = "" Then

            Dim cnj As New ClsJan
            cnj.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６（２）", "")

        Else
            db1 = New OdbcDbIf
            ' Both DELETE statements are sent as one batch. They remove the DIV=01 rows for the
            ' current key from both tables.
            Dim delString = "Delete From JISY07001 Where NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = 01 " & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            delString &= "Delete From JISY07002 Where NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = 01 " & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' The deletion runs only when FLG76 read from 実績有無表 for this key is 0. Any other value
            ' leaves the DIV=01 rows in place, but the cancel is still logged.
            Dim sebFLG As Decimal = cm.Refer2("実績有無表", "FLG76", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
            If sebFLG = 0 Then
                Call db1.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    Call db1.ExecuteSql5(delString, -1)
                Finally
                    Call db1.Disconnect()
                    Call db1.Dispose()
                End Try
            End If
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６（２）（キャンセル）", "")
        End If

        ' Both branches above fall through to this redirect. An empty gmenu falls back to
        ' JMENU1.aspx.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    ''' <summary>
    ''' Emits a startup script that opens pName in a 900x750 pop-up window named pTitle. Both
    ''' strings are placed inside single-quoted JavaScript literals.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")        ' プリントファイルパス、ファイル名
        Dim hRndKey As Integer
        Dim hScript As String

        ' Next(99999) returns a value from 0 to 99998, for example 42, which becomes the key
        ' "Key00042". Random keys let two pop-ups registered in one response both be emitted,
        ' because a registration whose type and key repeat is ignored.
        hRndKey = New Random().Next(99999)
        hScript = "<script type='text/javascript'>" &
                        "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" &
                        "</script>"
        ' スクリプトの登録。
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & hRndKey.ToString("00000"), hScript)
    End Sub
    ''' <summary>
    ''' Shows pMsg1 and pMsg2 on two lines in a browser alert. Only pMsg2 has line breaks and quotes
    ''' removed, so pMsg1 must not contain a single quote or a line break.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)        'メッセージボックス
        'メッセージ内に改行や「'」、「"」が含まれていると表示に不具合が生じる為、除外する
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")

        ' The fixed key "Mess1" means that only the first JMsgBox call in a response produces an
        ' alert. Later calls with the same type and key are ignored. The VB text \n reaches
        ' JavaScript as an escape and becomes a line break in the alert.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
End Class
