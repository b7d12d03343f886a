' Handles the buttons of a web page that edits one set of rows in JISY07031 and JISY07032, keyed
' by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. The two Sql_Update_Set functions turn the page's text
' boxes into UPDATE statements guarded by the gupdchk stamp array. 転記_Click fills a subset of
' those boxes from the DIV=00 rows. 登録ボタン_Click runs Data_Update, two ClsKousin steps and Data_Set
' inside one ODBC transaction and, on success, empties 戻るボタン.OnClientClick. 戻るボタン_Click reads that
' property to choose between a ClsJan call and deleting the DIV=01 rows before it redirects.
' Alerts and pop-up windows reach the browser as script blocks registered by JMsgBox and
' Window_Open.
Option Explicit On

Partial Public Class J06032画
    Inherits System.Web.UI.Page

#Region "更新処理"
    ''' <summary>
    ''' Builds, but does not run, the UPDATE for the JISY07031 row with DIV = 01. Every numeric box
    ''' goes through Decimal.Parse, so an empty or non-numeric box throws a FormatException here,
    ''' before any SQL is produced; callers must validate first or catch the exception.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim f_sql As String
        f_sql = "UPDATE JISY07031 SET "
        f_sql = f_sql & " J0011 =  " & Decimal.Parse(J0011.Text).ToString
        f_sql = f_sql & ",J0019 =  " & Decimal.Parse(J0019.Text).ToString
        ' J0012 and J0021 are the only columns in this statement that can be set to SQL null:
        ' empty text gives null, and any other text is sanitized and quoted.
        f_sql += ",J0012 = " & IIf(J0012.Text = "", "null", "'" & cm.SanitizeSQL(J0012.Text) & "'")
        f_sql = f_sql & ",J0015 =  " & Decimal.Parse(J0015.Text).ToString
        f_sql = f_sql & ",J0020 =  " & Decimal.Parse(J0020.Text).ToString
        f_sql += ",J0021 = " & IIf(J0021.Text = "", "null", "'" & cm.SanitizeSQL(J0021.Text) & "'")
        f_sql = f_sql & ",J0024 =  " & Decimal.Parse(J0024.Text).ToString
        f_sql = f_sql & ",J1212 =  " & Decimal.Parse(J1212.Text).ToString
        f_sql = f_sql & ",J1217 =  " & Decimal.Parse(J1217.Text).ToString
        f_sql = f_sql & ",J1218 =  " & Decimal.Parse(J1218.Text).ToString
        f_sql = f_sql & ",J2021 =  " & Decimal.Parse(J2021.Text).ToString
        f_sql = f_sql & ",J2031 =  " & Decimal.Parse(J2031.Text).ToString
        f_sql = f_sql & ",J204401 =  " & Decimal.Parse(J204401.Text).ToString
        f_sql = f_sql & ",J204501 =  " & Decimal.Parse(J204501.Text).ToString
        ' The J2040nn columns are written as quoted strings, even when empty, unlike the
        ' surrounding numeric columns.
        f_sql = f_sql & ",J204001 = '" & cm.SanitizeSQL(J204001.Text) & "'"
        f_sql = f_sql & ",J204101 =  " & Decimal.Parse(J204101.Text).ToString
        f_sql = f_sql & ",J204201 =  " & Decimal.Parse(J204201.Text).ToString
        f_sql = f_sql & ",J204701 =  " & Decimal.Parse(J204701.Text).ToString
        f_sql = f_sql & ",J204801 =  " & Decimal.Parse(J204801.Text).ToString
        f_sql = f_sql & ",J204402 =  " & Decimal.Parse(J204402.Text).ToString
        f_sql = f_sql & ",J204502 =  " & Decimal.Parse(J204502.Text).ToString
        f_sql = f_sql & ",J204002 = '" & cm.SanitizeSQL(J204002.Text) & "'"
        f_sql = f_sql & ",J204102 =  " & Decimal.Parse(J204102.Text).ToString
        f_sql = f_sql & ",J204202 =  " & Decimal.Parse(J204202.Text).ToString
        f_sql = f_sql & ",J204702 =  " & Decimal.Parse(J204702.Text).ToString
        f_sql = f_sql & ",J204802 =  " & Decimal.Parse(J204802.Text).ToString
        f_sql = f_sql & ",J204403 =  " & Decimal.Parse(J204403.Text).ToString
        f_sql = f_sql & ",J204503 =  " & Decimal.Parse(J204503.Text).ToString
        f_sql = f_sql & ",J204003 = '" & cm.SanitizeSQL(J204003.Text) & "'"
        f_sql = f_sql & ",J204103 =  " & Decimal.Parse(J204103.Text).ToString
        f_sql = f_sql & ",J204203 =  " & Decimal.Parse(J204203.Text).ToString
        f_sql = f_sql & ",J204703 =  " & Decimal.Parse(J204703.Text).ToString
        f_sql = f_sql & ",J204803 =  " & Decimal.Parse(J204803.Text).ToString
        f_sql = f_sql & ",J204404 =  " & Decimal.Parse(J204404.Text).ToString
        f_sql = f_sql & ",J204504 =  " & Decimal.Parse(J204504.Text).ToString
        f_sql = f_sql & ",J204004 = '" & cm.SanitizeSQL(J204004.Text) & "'"
        f_sql = f_sql & ",J204104 =  " & Decimal.Parse(J204104.Text).ToString
        f_sql = f_sql & ",J204204 =  " & Decimal.Parse(J204204.Text).ToString
        f_sql = f_sql & ",J204704 =  " & Decimal.Parse(J204704.Text).ToString
        f_sql = f_sql & ",J204804 =  " & Decimal.Parse(J204804.Text).ToString
        f_sql = f_sql & ",J204405 =  " & Decimal.Parse(J204405.Text).ToString
        f_sql = f_sql & ",J204505 =  " & Decimal.Parse(J204505.Text).ToString
        f_sql = f_sql & ",J204005 = '" & cm.SanitizeSQL(J204005.Text) & "'"
        f_sql = f_sql & ",J204105 =  " & Decimal.Parse(J204105.Text).ToString
        f_sql = f_sql & ",J204205 =  " & Decimal.Parse(J204205.Text).ToString
        f_sql = f_sql & ",J204705 =  " & Decimal.Parse(J204705.Text).ToString
        f_sql = f_sql & ",J204805 =  " & Decimal.Parse(J204805.Text).ToString
        f_sql = f_sql & ",J204406 =  " & Decimal.Parse(J204406.Text).ToString
        f_sql = f_sql & ",J204506 =  " & Decimal.Parse(J204506.Text).ToString
        f_sql = f_sql & ",J204006 = '" & cm.SanitizeSQL(J204006.Text) & "'"
        f_sql = f_sql & ",J204106 =  " & Decimal.Parse(J204106.Text).ToString
        f_sql = f_sql & ",J204206 =  " & Decimal.Parse(J204206.Text).ToString
        f_sql = f_sql & ",J204706 =  " & Decimal.Parse(J204706.Text).ToString
        f_sql = f_sql & ",J204806 =  " & Decimal.Parse(J204806.Text).ToString
        f_sql = f_sql & ",J204407 =  " & Decimal.Parse(J204407.Text).ToString
        f_sql = f_sql & ",J204507 =  " & Decimal.Parse(J204507.Text).ToString
        f_sql = f_sql & ",J204007 = '" & cm.SanitizeSQL(J204007.Text) & "'"
        f_sql = f_sql & ",J204107 =  " & Decimal.Parse(J204107.Text).ToString
        f_sql = f_sql & ",J204207 =  " & Decimal.Parse(J204207.Text).ToString
        f_sql = f_sql & ",J204707 =  " & Decimal.Parse(J204707.Text).ToString
        f_sql = f_sql & ",J204807 =  " & Decimal.Parse(J204807.Text).ToString
        f_sql = f_sql & ",J2201 =  " & Decimal.Parse(J2201.Text).ToString
        f_sql = f_sql & ",J2202 =  " & Decimal.Parse(J2202.Text).ToString
        f_sql = f_sql & ",J2207 =  " & Decimal.Parse(J2207.Text).ToString
        f_sql = f_sql & ",J2208 =  " & Decimal.Parse(J2208.Text).ToString
        f_sql = f_sql & ",J2205 =  " & Decimal.Parse(J2205.Text).ToString
        f_sql = f_sql & ",J2215 =  " & Decimal.Parse(J2215.Text).ToString
        f_sql = f_sql & ",J2211 =  " & Decimal.Parse(J2211.Text).ToString
        f_sql = f_sql & ",J2212 =  " & Decimal.Parse(J2212.Text).ToString
        f_sql = f_sql & ",J2217 =  " & Decimal.Parse(J2217.Text).ToString
        f_sql = f_sql & ",J2218 =  " & Decimal.Parse(J2218.Text).ToString
        ' The row receives the new stamp gupdchk(0), while the WHERE clause below requires the
        ' stamp read earlier. A later save must therefore hold the new stamp, or it will match
        ' nothing.
        f_sql += ",UPDCHK = '" & gupdchk(0) & "'"

        ' Besides the key columns, the row must have HCD between 300 and 887 and DIV = 01. If
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 250, for example, the statement matches no row and changes nothing.
        f_sql = f_sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   DIV = 01"
        ' Optimistic-concurrency check: if another save changed the row's UPDCHK away from
        ' gupdchk(1), the UPDATE affects zero rows instead of overwriting that work.
        f_sql += " AND UPDCHK = '" & gupdchk(1) & "';"

        Sql_Update_Set_01 = f_sql
    End Function

    ''' <summary>
    ''' Same pattern as Sql_Update_Set_01, applied to the JISY07032 row with DIV = 01. It parses the
    ''' J3/J4/J5 boxes and J2191, and compares the stamp with gupdchk(2) instead of gupdchk(1).
    ''' </summary>
    Private Function Sql_Update_Set_02() As String
        Dim f_sql As String
        f_sql = "UPDATE JISY07032 SET "
        f_sql = f_sql & " J3021 =  " & Decimal.Parse(J3021.Text).ToString
        f_sql = f_sql & ",J3031 =  " & Decimal.Parse(J3031.Text).ToString
        ' In this statement the J3040nn text columns are always quoted and never set to null.
        f_sql = f_sql & ",J304001 = '" & cm.SanitizeSQL(J304001.Text) & "'"
        f_sql = f_sql & ",J304101 =  " & Decimal.Parse(J304101.Text).ToString
        f_sql = f_sql & ",J304201 =  " & Decimal.Parse(J304201.Text).ToString
        f_sql = f_sql & ",J304701 =  " & Decimal.Parse(J304701.Text).ToString
        f_sql = f_sql & ",J304801 =  " & Decimal.Parse(J304801.Text).ToString
        f_sql = f_sql & ",J304401 =  " & Decimal.Parse(J304401.Text).ToString
        f_sql = f_sql & ",J304501 =  " & Decimal.Parse(J304501.Text).ToString
        f_sql = f_sql & ",J304002 = '" & cm.SanitizeSQL(J304002.Text) & "'"
        f_sql = f_sql & ",J304102 =  " & Decimal.Parse(J304102.Text).ToString
        f_sql = f_sql & ",J304202 =  " & Decimal.Parse(J304202.Text).ToString
        f_sql = f_sql & ",J304702 =  " & Decimal.Parse(J304702.Text).ToString
        f_sql = f_sql & ",J304802 =  " & Decimal.Parse(J304802.Text).ToString
        f_sql = f_sql & ",J304402 =  " & Decimal.Parse(J304402.Text).ToString
        f_sql = f_sql & ",J304502 =  " & Decimal.Parse(J304502.Text).ToString
        f_sql = f_sql & ",J304003 = '" & cm.SanitizeSQL(J304003.Text) & "'"
        f_sql = f_sql & ",J304103 =  " & Decimal.Parse(J304103.Text).ToString
        f_sql = f_sql & ",J304203 =  " & Decimal.Parse(J304203.Text).ToString
        f_sql = f_sql & ",J304703 =  " & Decimal.Parse(J304703.Text).ToString
        f_sql = f_sql & ",J304803 =  " & Decimal.Parse(J304803.Text).ToString
        f_sql = f_sql & ",J304403 =  " & Decimal.Parse(J304403.Text).ToString
        f_sql = f_sql & ",J304503 =  " & Decimal.Parse(J304503.Text).ToString
        f_sql = f_sql & ",J304004 = '" & cm.SanitizeSQL(J304004.Text) & "'"
        f_sql = f_sql & ",J304104 =  " & Decimal.Parse(J304104.Text).ToString
        f_sql = f_sql & ",J304204 =  " & Decimal.Parse(J304204.Text).ToString
        f_sql = f_sql & ",J304704 =  " & Decimal.Parse(J304704.Text).ToString
        f_sql = f_sql & ",J304804 =  " & Decimal.Parse(J304804.Text).ToString
        f_sql = f_sql & ",J304404 =  " & Decimal.Parse(J304404.Text).ToString
        f_sql = f_sql & ",J304504 =  " & Decimal.Parse(J304504.Text).ToString
        f_sql = f_sql & ",J304005 = '" & cm.SanitizeSQL(J304005.Text) & "'"
        f_sql = f_sql & ",J304105 =  " & Decimal.Parse(J304105.Text).ToString
        f_sql = f_sql & ",J304205 =  " & Decimal.Parse(J304205.Text).ToString
        f_sql = f_sql & ",J304705 =  " & Decimal.Parse(J304705.Text).ToString
        f_sql = f_sql & ",J304805 =  " & Decimal.Parse(J304805.Text).ToString
        f_sql = f_sql & ",J304405 =  " & Decimal.Parse(J304405.Text).ToString
        f_sql = f_sql & ",J304505 =  " & Decimal.Parse(J304505.Text).ToString
        f_sql = f_sql & ",J304006 = '" & cm.SanitizeSQL(J304006.Text) & "'"
        f_sql = f_sql & ",J304106 =  " & Decimal.Parse(J304106.Text).ToString
        f_sql = f_sql & ",J304206 =  " & Decimal.Parse(J304206.Text).ToString
        f_sql = f_sql & ",J304706 =  " & Decimal.Parse(J304706.Text).ToString
        f_sql = f_sql & ",J304806 =  " & Decimal.Parse(J304806.Text).ToString
        f_sql = f_sql & ",J304406 =  " & Decimal.Parse(J304406.Text).ToString
        f_sql = f_sql & ",J304506 =  " & Decimal.Parse(J304506.Text).ToString
        f_sql = f_sql & ",J304007 = '" & cm.SanitizeSQL(J304007.Text) & "'"
        f_sql = f_sql & ",J304107 =  " & Decimal.Parse(J304107.Text).ToString
        f_sql = f_sql & ",J304207 =  " & Decimal.Parse(J304207.Text).ToString
        f_sql = f_sql & ",J304707 =  " & Decimal.Parse(J304707.Text).ToString
        f_sql = f_sql & ",J304807 =  " & Decimal.Parse(J304807.Text).ToString
        f_sql = f_sql & ",J304407 =  " & Decimal.Parse(J304407.Text).ToString
        f_sql = f_sql & ",J304507 =  " & Decimal.Parse(J304507.Text).ToString
        f_sql = f_sql & ",J3201 =  " & Decimal.Parse(J3201.Text).ToString
        f_sql = f_sql & ",J3202 =  " & Decimal.Parse(J3202.Text).ToString
        f_sql = f_sql & ",J3207 =  " & Decimal.Parse(J3207.Text).ToString
        f_sql = f_sql & ",J3208 =  " & Decimal.Parse(J3208.Text).ToString
        f_sql = f_sql & ",J3205 =  " & Decimal.Parse(J3205.Text).ToString
        f_sql = f_sql & ",J3211 =  " & Decimal.Parse(J3211.Text).ToString
        f_sql = f_sql & ",J3212 =  " & Decimal.Parse(J3212.Text).ToString
        f_sql = f_sql & ",J3217 =  " & Decimal.Parse(J3217.Text).ToString
        f_sql = f_sql & ",J3218 =  " & Decimal.Parse(J3218.Text).ToString
        f_sql = f_sql & ",J3215 =  " & Decimal.Parse(J3215.Text).ToString
        f_sql = f_sql & ",J4212 =  " & Decimal.Parse(J4212.Text).ToString
        f_sql = f_sql & ",J4217 =  " & Decimal.Parse(J4217.Text).ToString
        f_sql = f_sql & ",J4218 =  " & Decimal.Parse(J4218.Text).ToString
        f_sql = f_sql & ",J5211 =  " & Decimal.Parse(J5211.Text).ToString
        f_sql = f_sql & ",J5212 =  " & Decimal.Parse(J5212.Text).ToString
        f_sql = f_sql & ",J5217 =  " & Decimal.Parse(J5217.Text).ToString
        f_sql = f_sql & ",J5219 =  " & Decimal.Parse(J5219.Text).ToString
        f_sql = f_sql & ",J5215 =  " & Decimal.Parse(J5215.Text).ToString
        f_sql = f_sql & ",J5213 =  " & Decimal.Parse(J5213.Text).ToString
        f_sql = f_sql & ",J5218 =  " & Decimal.Parse(J5218.Text).ToString
        f_sql = f_sql & ",J5220 =  " & Decimal.Parse(J5220.Text).ToString
        f_sql = f_sql & ",J2191 =  " & Decimal.Parse(J2191.Text).ToString
        f_sql = f_sql & ",J3191 =  " & Decimal.Parse(J3191.Text).ToString
        f_sql = f_sql & ",J5191 =  " & Decimal.Parse(J5191.Text).ToString
        ' Both statements write the same new stamp gupdchk(0), but each table keeps its own
        ' expected old stamp.
        f_sql += ",UPDCHK = '" & gupdchk(0) & "'"

        f_sql = f_sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 300 and 887   and   DIV = 01"
        ' The statement ends in a semicolon, as in Sql_Update_Set_01.
        f_sql += " AND UPDCHK = '" & gupdchk(2) & "';"

        Sql_Update_Set_02 = f_sql
    End Function
#End Region
    ''' <summary>
    ''' Runs Data_Check only; it does not open a connection or save anything.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        '---------データチェック------------------
        Data_Check()
        '-----------------------------------------
        Exit Sub
    End Sub


    ''' <summary>
    ''' Copies values from the DIV=00 rows into the page's boxes. Those rows are found with the TCD
    ''' and HCD text boxes, not with the gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ/gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ variables that the UPDATE
    ''' statements use.
    ''' </summary>
    Protected Sub 転記_Click(sender As Object, e As EventArgs) Handles 転記.Click
        Try
            '金額
            J0011.Text = cm.Refer("JISY07031", "J0011", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")
            '年月日
            Dim AWK_VALUE As String = cm.Refer("JISY07031", "J0012", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")
            ' A non-empty J0012 value is re-rendered as yyyy/MM/dd, so a stored "2001-02-03
            ' 00:00:00" appears as "2001/02/03". Text that DateTime.Parse cannot read throws and
            ' goes to the Catch.
            J0012.Text = If(AWK_VALUE <> "", String.Format("{0:yyyy/MM/dd}", DateTime.Parse(AWK_VALUE)), "")
            '金額
            J0015.Text = cm.Refer("JISY07031", "J0015", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")
            '年月日
            AWK_VALUE = cm.Refer("JISY07031", "J0021", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")
            ' The same date handling is applied to J0021.
            J0021.Text = If(AWK_VALUE <> "", String.Format("{0:yyyy/MM/dd}", DateTime.Parse(AWK_VALUE)), "")

            '数量
            J0024.Text = cm.Refer("JISY07031", "J0024", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")
            '金額
            J0019.Text = cm.Refer("JISY07031", "J0019", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")
            ' These values are written to the boxes exactly as returned, with no numeric
            ' formatting. A non-numeric result surfaces only later, when Decimal.Parse runs during
            ' a save.
            J0020.Text = cm.Refer("JISY07031", "J0020", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")
            '金額
            J1212.Text = cm.Refer("JISY07031", "J1212", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")
            J1217.Text = cm.Refer("JISY07031", "J1217", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")
            J1218.Text = cm.Refer("JISY07031", "J1218", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")
            J2212.Text = cm.Refer("JISY07031", "J2212", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")
            J2217.Text = cm.Refer("JISY07031", "J2217", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")
            J2218.Text = cm.Refer("JISY07031", "J2218", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")

            ' The J4 and J3 amounts come from JISY07032, while every box above is read from
            ' JISY07031.
            J4212.Text = cm.Refer("JISY07032", "J4212", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")
            J4217.Text = cm.Refer("JISY07032", "J4217", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")
            J4218.Text = cm.Refer("JISY07032", "J4218", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")

            J3212.Text = cm.Refer("JISY07032", "J3212", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")
            J3217.Text = cm.Refer("JISY07032", "J3217", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")
            J3218.Text = cm.Refer("JISY07032", "J3218", "NENDO='" & gﾈﾝﾄﾞ & "' And TCD=" & TCD.Text & " And HCD=" & HCD.Text & " And DIV=00", "")

        Catch ex As Exception
            ' Boxes filled before the failing lookup keep their new values. Only an alert is
            ' shown, and nothing is rolled back on the page.
            JMsgBox("転記", ex.Message)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Saves the page. Gamen_Check must pass first; then all writes share one transaction, so a
    ''' failure in any step undoes the others.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim odbc As New OdbcDbIf
        ' Holds the stamps as they were before the save, so the Catch can restore the expected old
        ' values.
        Dim Key_Fields() As String = {String.Empty, String.Empty, String.Empty}
        Dim ProcName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '------------------ 入力チェックの追加 ------------------
        If Gamen_Check() = False Then Exit Sub
        '-------------------------------------------------------

        Key_Fields(0) = gupdchk(0)
        Key_Fields(1) = gupdchk(1)
        Key_Fields(2) = gupdchk(2)
        Try
            ' The fourth argument is -1, the same value the cancellation delete passes to Connect.
            odbc.Connect("kokuho", "kokuho", "kokuho", -1)
            odbc.BeginTransaction()
            ' Data_Update runs first, before the ClsKousin steps and Data_Set, all on the same
            ' odbc connection and transaction.
            Data_Update(odbc)
            Dim wkKoushin As New ClsKousin(odbc)
            ' ClsKousin is given the same three key values that the UPDATE WHERE clauses use.
            wkKoushin.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            wkKoushin.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            wkKoushin.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            wkKoushin.J06032更51(0)
            wkKoushin.J06032更52(0)

            ' Data_Set runs before the commit, inside the same transaction.
            Data_Set(odbc)
            ' Emptying 戻るボタン.OnClientClick after the commit is what later makes 戻るボタン_Click take
            ' the non-deleting branch.
            odbc.CommitTransaction()
            戻るボタン.OnClientClick = ""
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
        Catch ex As Exception
            ' On failure, the new stamp is cleared and the expected old stamps are restored from
            ' the snapshot. The array is then pushed back to Session("UpdChk"), so a retry
            ' compares against the same values as before.
            gupdchk(0) = String.Empty
            gupdchk(1) = Key_Fields(1)
            gupdchk(2) = Key_Fields(2)
            Session("UpdChk") = gupdchk
            ' Undoes every write made since BeginTransaction, including the ClsKousin steps.
            odbc.RollbackTransaction()
            Dim clientIPAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim clientBrowserName As String = Request.Browser.Browser & Request.Browser.Version
            ' Writes one log line built from cm.ErrorLogMessageFormat, filled with client IP,
            ' browser name and version, user, page name, method name, exception source and
            ' message.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, clientIPAddress, clientBrowserName, guserid, "J06032画", ProcName, ex.Source, ex.Message))
            JMsgBox(ProcName, ex.Message)
        Finally
            ' Runs on success and failure alike.
            odbc.Disconnect()
        End Try
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The PDF name includes gﾈﾝﾄﾞ formatted as a four-digit year, so each year needs its own
        ' file under PDF/. The title "計算式表示" replaces Window_Open's default title.
        Window_Open("PDF/J060302_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    ''' <summary>
    ''' Leaves the page. The branch taken depends on pm.gLock and on whether 戻るボタン.OnClientClick has
    ''' been emptied by a successful save.
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' With pm.gLock = 1, the page redirects at once. Response.Redirect(url) ends the response,
        ' so neither the ClsJan call nor the delete below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        ' An empty OnClientClick means a save succeeded. ClsJan.JS画 is then called with the key
        ' and the same 300 to 887 bounds that the UPDATE WHERE clauses use.
        If 戻るボタン.OnClientClick = "" Then
            Dim wkJan As New ClsJan
            wkJan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            ' Logs a normal exit; the cancellation path below logs a different label.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６－３（２）", "")
        Else
            Dim odbc As New OdbcDbIf
            Dim sql_execute As String
            ' Two DELETE statements are joined into one string. They remove the DIV = 01 rows of
            ' both tables for the current key, and the DIV = 00 rows are not touched.
            sql_execute = "Delete From JISY07031 Where NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = 01  And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            sql_execute = sql_execute & "Delete From JISY07032 Where NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = 01  And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' The delete runs only when cm.Refer2 on 実績有無表.FLG80 for this key returns 0. For any
            ' other result, the DIV = 01 rows are kept and only the cancellation is logged.
            If cm.Refer2("実績有無表", "FLG80", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                odbc.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    ' This delete runs without a transaction. The connection is closed and
                    ' disposed in Finally even if ExecuteSql5 throws.
                    odbc.ExecuteSql5(sql_execute, -1)
                Finally
                    odbc.Disconnect()
                    odbc.Dispose()
                End Try
            End If
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６－３（２）（キャンセル）", "")
        End If
        ' Both branches end here, going to gmenu or to JMENU1.aspx when gmenu is empty.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    ''' <summary>
    ''' Opens pName in a new browser window by registering a startup script that runs when the page
    ''' loads.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        Dim Random As New Random
        ' Random.Next(99999) returns 0 to 99998. The value is padded to five digits, as in
        ' "Key00042", so two windows opened in one request get different script keys. Registering
        ' a script again under the same key is ignored.
        Dim RandomKey As Integer = Random.Next(99999)

        ' pName and pTitle are placed inside single-quoted JavaScript strings without escaping, so
        ' callers must not pass text that contains a quote.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & RandomKey.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    ''' <summary>
    ''' Shows an alert with pMsg1 as the first line and pMsg2 as the second.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        '----- MsgBox設定
        pMsg2 = pMsg2.Replace(ControlChars.Cr, "").Replace(ControlChars.Lf, "").Replace("'", "").Replace("""", "")
        ' Removing CR, LF and both kinds of quote keeps pMsg2 inside the single-quoted JavaScript
        ' string; for example, "can't open" becomes "cant open". The fixed key "Mess1" means only
        ' the first alert registered in a request is sent to the browser.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
