' Backs an ASP.NET page that edits one keyed set of rows in JISY08F121 and JISY08F122, selected by
' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. Handlers that touch the database open their own OdbcDbIf
' connection, and multi-step writes run in one transaction that is rolled back on an exception.
' Registering saves the screen, runs the ClsKousin steps and reloads the screen inside a single
' transaction. It then clears the return button's OnClientClick, which the return handler reads to
' choose between releasing the lock and deleting unregistered rows. The previous-year copy reads
' old values through Refer and Refer2 on the caller's connection and writes them back row by row.
Option Strict Off
Option Explicit On
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.IO.Compression
Imports System.Data.Odbc
Imports System.Reflection

Partial Public Class J07011F画
    Inherits System.Web.UI.Page

#Region "コード変数定義"
    Private guserid As String                              'ユーザーID
    ''' <summary>
    ''' When left empty, every return path falls back to JMENU1.aspx instead of this value.
    ''' </summary>
    Private gmenu As String                                '画面遷移用

#Region "データベース関連"

#End Region

#End Region

#Region "コントロール"
#End Region

#Region "'****({ Update SQL文 })****"

    ''' <summary>
    ''' Builds the UPDATE for JISY08F122 from the on-screen text boxes; each value goes through
    ''' Decimal.Parse, so an empty or non-numeric box throws FormatException before any SQL is
    ''' produced.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String
        Dim wSql As String = ""

        wSql &= "UPDATE JISY08F122 SET "

        wSql &= " J0151 =  " & Decimal.Parse(Me.J0151.Text).ToString()
        wSql &= ",J1501 =  " & Decimal.Parse(Me.J1501.Text).ToString()
        wSql &= ",J1502 =  " & Decimal.Parse(Me.J1502.Text).ToString()
        wSql &= ",J1503 =  " & Decimal.Parse(Me.J1503.Text).ToString()
        wSql &= ",J1311 =  " & Decimal.Parse(Me.J1311.Text).ToString()
        wSql &= ",J1504 =  " & Decimal.Parse(Me.J1504.Text).ToString()
        wSql &= ",J1505 =  " & Decimal.Parse(Me.J1505.Text).ToString()
        wSql &= ",J1506 =  " & Decimal.Parse(Me.J1506.Text).ToString()
        wSql &= ",J1508 =  " & Decimal.Parse(Me.J1508.Text).ToString()
        wSql &= ",J1509 =  " & Decimal.Parse(Me.J1509.Text).ToString()
        wSql &= ",J2501 =  " & Decimal.Parse(Me.J2501.Text).ToString()
        wSql &= ",J2502 =  " & Decimal.Parse(Me.J2502.Text).ToString()
        wSql &= ",J2503 =  " & Decimal.Parse(Me.J2503.Text).ToString()
        wSql &= ",J2311 =  " & Decimal.Parse(Me.J2311.Text).ToString()
        wSql &= ",J2504 =  " & Decimal.Parse(Me.J2504.Text).ToString()
        wSql &= ",J2505 =  " & Decimal.Parse(Me.J2505.Text).ToString()
        wSql &= ",J2506 =  " & Decimal.Parse(Me.J2506.Text).ToString()
        wSql &= ",J2508 =  " & Decimal.Parse(Me.J2508.Text).ToString()
        wSql &= ",J2509 =  " & Decimal.Parse(Me.J2509.Text).ToString()
        wSql &= ",J3501 =  " & Decimal.Parse(Me.J3501.Text).ToString()
        wSql &= ",J3502 =  " & Decimal.Parse(Me.J3502.Text).ToString()
        wSql &= ",J3503 =  " & Decimal.Parse(Me.J3503.Text).ToString()
        wSql &= ",J3504 =  " & Decimal.Parse(Me.J3504.Text).ToString()
        wSql &= ",J3505 =  " & Decimal.Parse(Me.J3505.Text).ToString()
        wSql &= ",J3508 =  " & Decimal.Parse(Me.J3508.Text).ToString()
        wSql &= ",J3509 =  " & Decimal.Parse(Me.J3509.Text).ToString()
        wSql &= ",J4501 =  " & Decimal.Parse(Me.J4501.Text).ToString()
        wSql &= ",J4502 =  " & Decimal.Parse(Me.J4502.Text).ToString()
        wSql &= ",J4503 =  " & Decimal.Parse(Me.J4503.Text).ToString()
        wSql &= ",J4504 =  " & Decimal.Parse(Me.J4504.Text).ToString()
        wSql &= ",J4505 =  " & Decimal.Parse(Me.J4505.Text).ToString()
        wSql &= ",J4508 =  " & Decimal.Parse(Me.J4508.Text).ToString()
        wSql &= ",J4509 =  " & Decimal.Parse(Me.J4509.Text).ToString()
        ' The new UPDCHK token comes from gupdchk(0), while the WHERE clause below requires the
        ' stored token to equal gupdchk(2); if the row's token has changed since it was read, the
        ' statement matches no row.
        wSql &= ",UPDCHK = '" & gupdchk(0) & "'"

        ' The key columns are limited further to HCD 001 through 887, so a key outside that range
        ' updates nothing.
        wSql &= "  where NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & "  and   " &
                "TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & "  and   " &
                "HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and   HCD between 001 and 887"

        wSql &= " AND UPDCHK = '" & gupdchk(2) & "'"
        ' Only the DIV = 0 row of the key is written.
        wSql &= " AND DIV = 0" & ";"

        Return wSql
    End Function
#End Region

#Region "'****({ チェックボタン処理 })****"
    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ﾁｪｯｸボタン.Click

        Call Data_Check()

    End Sub
#End Region

#Region "'****({ '事業名転記処理 })****"
    Protected Sub 事業名転記_Click(sender As Object, e As EventArgs) Handles 事業名転記.Click

        Call J07011F事()

    End Sub
#End Region

#Region ">>>>>>>>>>>>>>>>>>>>>>>DB内容をTEMPに書き込む"

#Region "'****({ J0701PGへの転記 })****"
    ''' <summary>
    ''' Reads every JISY08F121 row of the current key, then overwrites J0001–J0004, J0010 and J0017
    ''' in each with the values of the row one year earlier that has the same TCD, HCD and DIV. Any
    ''' failure is rethrown with the method name prefixed, so a caller sees an exception rather than
    ''' False.
    ''' </summary>
    Public Function J07011F事() As Boolean

        '【機能】前年度のDB内容を当年度に書き込む

        Dim dbReader As OdbcDataReader = Nothing
        Dim dbChk As New OdbcDbIf
        Dim flgConnect As Boolean = False
        Dim wRetCode As Boolean = False

        '---<SQL文作成>---

        Dim wSql As String

        wSql = "select "
        wSql &= " tb1.PKSEQ as tb1_PKSEQ"
        wSql &= ",tb1.NENDO as tb1_NENDO"
        wSql &= ",tb1.TUKI as tb1_TUKI"
        wSql &= ",tb1.TCD as tb1_TCD"
        wSql &= ",tb1.HCD as tb1_HCD"
        wSql &= ",tb1.DIV as tb1_DIV"
        wSql &= ",tb1.CHKKEY as tb1_CHKKEY"
        wSql &= ",tb1.J0001 as tb1_J0001"
        wSql &= ",tb1.J0002 as tb1_J0002"
        wSql &= ",tb1.J0003 as tb1_J0003"
        wSql &= ",tb1.J0004 as tb1_J0004"
        wSql &= ",tb1.J0010 as tb1_J0010"
        wSql &= ",tb1.J0017 as tb1_J0017"

        wSql &= " from JISY08F121 as tb1"

        wSql &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "'" & "  and  " &
                "tb1.TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and  " &
                "tb1.HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString

        Try

            ' Connected is recorded only after Connect returns, so the catch block rolls back and
            ' disconnects only when there is a connection to undo.
            dbChk.Connect("kokuho", "kokuho", "kokuho", -1)
            flgConnect = True

            dbChk.BeginTransaction()

            '---<Item読込>---
            dbReader = dbChk.ExecuteSql2(wSql, -1)

            ' With no rows for the current key the loop is skipped and the empty transaction is
            ' simply committed.
            If dbReader.HasRows Then
                While dbReader.Read

                    Dim wSql_Up_Chk As String

                    ' Builds one UPDATE per current row, targeted by PKSEQ, with six separate
                    ' lookups against the previous year.
                    wSql_Up_Chk = "UPDATE JISY08F121 SET "

                    ' DateAdd moves NENDO back one year; the text fields have single quotes
                    ' doubled so they stay inside the SQL literal. If no previous-year row exists,
                    ' Refer returns an empty string and the field is cleared.
                    wSql_Up_Chk &= " J0001 =  " & "'" & Refer("JISY08F121", "J0001", "NENDO = '" & DateAdd("yyyy", -1, (dbReader("tb1_NENDO"))) & "' And TCD = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD") & " And " & "DIV" & " = " & dbReader("tb1_DIV"), dbChk).Replace("'", "''") & "'"
                    wSql_Up_Chk &= ",J0002 =  " & "'" & Refer("JISY08F121", "J0002", "NENDO = '" & DateAdd("yyyy", -1, (dbReader("tb1_NENDO"))) & "' And TCD = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD") & " And " & "DIV" & " = " & dbReader("tb1_DIV"), dbChk).Replace("'", "''") & "'"
                    wSql_Up_Chk &= ",J0003 =  " & "'" & Refer("JISY08F121", "J0003", "NENDO = '" & DateAdd("yyyy", -1, (dbReader("tb1_NENDO"))) & "' And TCD = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD") & " And " & "DIV" & " = " & dbReader("tb1_DIV"), dbChk).Replace("'", "''") & "'"
                    wSql_Up_Chk &= ",J0004 =  " & "'" & Refer("JISY08F121", "J0004", "NENDO = '" & DateAdd("yyyy", -1, (dbReader("tb1_NENDO"))) & "' And TCD = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD") & " And " & "DIV" & " = " & dbReader("tb1_DIV"), dbChk).Replace("'", "''") & "'"
                    wSql_Up_Chk &= ",J0010 =  " & "'" & Refer("JISY08F121", "J0010", "NENDO = '" & DateAdd("yyyy", -1, (dbReader("tb1_NENDO"))) & "' And TCD = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD") & " And " & "DIV" & " = " & dbReader("tb1_DIV"), dbChk).Replace("'", "''") & "'"
                    ' J0017 is numeric, so it is written unquoted; a missing or null previous-year
                    ' value comes back from Refer2 as 0.
                    wSql_Up_Chk &= ",J0017 =  " & Refer2("JISY08F121", "J0017", "NENDO = '" & DateAdd("yyyy", -1, (dbReader("tb1_NENDO"))) & "' And TCD = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD") & " And " & "DIV" & " = " & dbReader("tb1_DIV"), dbChk)

                    wSql_Up_Chk += " where PKSEQ = " & dbReader("tb1_PKSEQ") & ";"

                    ' Each UPDATE runs on the same connection and transaction as the reader and
                    ' lookups, so all rows are committed or rolled back together.
                    dbChk.ExecuteSql(wSql_Up_Chk, -1)

                End While
            End If
            ' The reader is closed before committing so the transaction ends with no open result
            ' set.
            dbReader.Dispose()

            dbChk.CommitTransaction()
            dbChk.Disconnect()

            wRetCode = True

        Catch ex As Exception
            If dbReader IsNot Nothing Then dbReader.Dispose()
            If flgConnect Then
                dbChk.RollbackTransaction()
                dbChk.Disconnect()
            End If
            ' The inner exception is kept, and the message gains the method name so logs show
            ' where the failure began.
            Throw New Exception("J07011F事 " & ex.Message, ex)
        End Try

        Return wRetCode


    End Function
#End Region

    'キーを渡す

    Public Function Refer(ByVal pTable As String, _
                   ByVal pItem As String, _
                   ByVal pCond As String, _
                   ByVal Db As OdbcDbIf) As String
        ' Returns the first column of the first row matching pCond, or an empty string when there
        ' is no row or the value is null. It neither opens nor closes the connection, so it joins
        ' whatever transaction the caller's OdbcDbIf has open.
        Dim value As String = ""
        Dim dbChk As OdbcDbIf = Db
        Dim dbReader As OdbcDataReader = Nothing
        Dim sql As String = ""

        Dim dt As New DataTable
        sql = "SELECT " & pItem & " FROM " & pTable
        ' An empty condition leaves out WHERE entirely, so the first row of the whole table is
        ' read.
        If pCond <> "" Then
            sql &= " Where " & pCond
        End If

        sql &= ";"

        Try
            dbReader = dbChk.ExecuteSql2(sql, -1)

            If dbReader.HasRows Then
                ' Only the first row is read; any further matches are ignored.
                dbReader.Read()
                If Not dbReader.IsDBNull(0) Then value = dbReader(0)
            End If

            dbReader.Dispose()

        Catch ex As Exception
            If dbReader IsNot Nothing Then dbReader.Dispose()
            Throw New Exception("Refer " & ex.Message, ex)
        End Try


        Return value

    End Function

    ''' <summary>
    ''' Numeric counterpart of Refer: the same query shape and first-row rule, but a missing row or
    ''' null yields 0, and the value is converted to Decimal through late binding under Option
    ''' Strict Off.
    ''' </summary>
    Public Function Refer2(ByVal pTable As String, _
                   ByVal pItem As String, _
                   ByVal pCond As String, _
                   ByVal Db As OdbcDbIf) As Decimal
        Dim value As Decimal = 0
        Dim dbChk As OdbcDbIf = Db
        Dim dbReader As OdbcDataReader = Nothing
        Dim sql As String = ""

        Dim dt As New DataTable
        sql = "SELECT " & pItem & " FROM " & pTable
        If pCond <> "" Then
            sql &= " Where " & pCond
        End If

        sql &= ";"

        Try
            dbReader = dbChk.ExecuteSql2(sql, -1)

            If dbReader.HasRows Then
                dbReader.Read()
                If Not dbReader.IsDBNull(0) Then value = dbReader(0)
            End If

            dbReader.Dispose()

        Catch ex As Exception
            If dbReader IsNot Nothing Then dbReader.Dispose()
            Throw New Exception("Refer2 " & ex.Message, ex)
        End Try


        Return value

    End Function
#End Region

#Region "'****({ 登録ボタン処理 })****"
    ''' <summary>
    ''' Saves the screen data only after Gamen_Check passes; a failed check leaves the database and
    ''' the UPDCHK tokens untouched.
    ''' </summary>
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 登録ボタン.Click

        Dim dbKoushin As New OdbcDbIf
        Dim updchk() As String = {"", "", ""}

        Dim wFncName As String = MethodBase.GetCurrentMethod().Name

        Dim flgKousin As Boolean = Gamen_Check()

        If flgKousin = True Then

            ' A copy of the three tokens is kept so the error path can restore entries 1 and 2
            ' after the update attempt.
            updchk(0) = gupdchk(0)
            updchk(1) = gupdchk(1)
            updchk(2) = gupdchk(2)

            Try

                dbKoushin.Connect("kokuho", "kokuho", "kokuho", -1)

                dbKoushin.BeginTransaction()

                '画面データをDBへ転記
                Call Data_Update(dbKoushin)

                ' The ClsKousin steps share this connection and transaction and receive the same
                ' key values, so their changes commit or roll back together with Data_Update.
                Dim KosheckClass As New ClsKousin(dbKoushin)
                KosheckClass.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                KosheckClass.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                KosheckClass.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                KosheckClass.J07011F更1(0)
                KosheckClass.J07011F更2(0)

                'DBデータを画面へ転記
                Call Data_Set(dbKoushin)

                dbKoushin.CommitTransaction()
                戻るボタン.OnClientClick = ""


                JMsgBox("データ登録", "入力したデータを登録しました。")
                戻るボタン.Focus()

            Catch ex As Exception
                ' Clearing token 0 and restoring tokens 1 and 2 in the session lets a later
                ' attempt start again from the tokens held before this one.
                gupdchk(0) = String.Empty
                gupdchk(1) = updchk(1)
                gupdchk(2) = updchk(2)
                Session("UpdChk") = gupdchk
                dbKoushin.RollbackTransaction()

                Dim ipaddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
                Dim browser As String = Request.Browser.Browser & Request.Browser.Version

                ' The error log line records the client address, browser, user, page, method,
                ' exception source and message.
                cm.LogWrite(
             String.Format(cm.ErrorLogMessageFormat,
                            ipaddress, browser, guserid, "J07011F画", wFncName, ex.Source, ex.Message))

                JMsgBox(wFncName, ex.Message)
            Finally
                ' Disconnect runs whether the save succeeded or failed.
                dbKoushin.Disconnect()
            End Try
        End If

    End Sub
#End Region

#Region "'****({ 仕様ボタン処理 })****"
    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 仕様ボタン.Click
        ' The PDF name ends with the four-digit year of gﾈﾝﾄﾞ, so each year opens its own file.
        Call Window_Open("PDF/J070101F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
    End Sub
#End Region

#Region "'****({ 戻るボタン処理 })****"
    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 戻るボタン.Click
        'ロックの解除
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick means registration succeeded during this page's life; any other
        ' value means the input was never registered.
        If 戻るボタン.OnClientClick = "" Then
#Region "'行ロック解除"

            Dim ClsJanOBJ As New ClsJan

            ' Runs ClsJan.JS画 with the current key, fixed arguments 0, 0, 1 and the HCD upper
            ' bound 887 before the activity is logged.
            ClsJanOBJ.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 887)

            'ログを残して置く
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－１（１）附表", "")

#End Region
        Else
            '未登録の入力データを破棄する時
            Dim dbSqlCan As New OdbcDbIf
            Dim strSqlCan As String

            ' Both DELETE statements are joined into one string separated by semicolons and sent
            ' in a single ExecuteSql5 call.
            strSqlCan = "Delete From JISY08F121 Where NENDO ='" & gﾈﾝﾄﾞ & "'" &
                        " And TCD = " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            strSqlCan &= "Delete From JISY08F122 Where NENDO ='" & gﾈﾝﾄﾞ & "'" &
                        " And TCD = " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' Rows are deleted only when cm.Refer2 returns 0 for FLG10 of the current key in
            ' 実績有無表.
            If cm.Refer2("実績有無表", "FLG10", "NENDO ='" & gﾈﾝﾄﾞ & "'" &
                      " And TCD = " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                dbSqlCan.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    dbSqlCan.ExecuteSql5(strSqlCan, -1)
                Finally
                    ' The connection is closed and disposed even when the delete throws; the
                    ' exception itself still propagates.
                    dbSqlCan.Disconnect()
                    dbSqlCan.Dispose()
                End Try
            End If

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－１（１）附表（キャンセル）", "")
        End If

        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub
#End Region

#Region "'****( 計算式 '入力'のCheckedChangedで入力可否を操作 )****'"
    ''' <summary>
    ''' Shares one handler among all 入力 check boxes. The last two characters of the sender's id
    ''' select the matching J0018 and J0019 text boxes; for example, 入力23 gives 23, which selects
    ''' J001823 and J001923.
    ''' </summary>
    Private Sub 入力_CheckedChanged(sender As Object, e As EventArgs) Handles _
     入力07.CheckedChanged, 入力08.CheckedChanged, 入力09.CheckedChanged,
             入力13.CheckedChanged, 入力14.CheckedChanged, 入力15.CheckedChanged,
             入力22.CheckedChanged, 入力23.CheckedChanged, 入力24.CheckedChanged,
             入力28.CheckedChanged, 入力29.CheckedChanged, 入力30.CheckedChanged,
             入力37.CheckedChanged, 入力38.CheckedChanged, 入力39.CheckedChanged,
             入力43.CheckedChanged, 入力44.CheckedChanged, 入力45.CheckedChanged,
             入力52.CheckedChanged, 入力53.CheckedChanged, 入力54.CheckedChanged,
             入力58.CheckedChanged, 入力59.CheckedChanged, 入力60.CheckedChanged

        Dim ctrlWk As CheckBox                        'コントロール

        Dim ctrlM As TextBox

        Dim strNO As String
        Dim wLng As Integer
        '-------------------------------------------------------------------------------------------------------
        strNO = Right(sender.id, 2)                     'コントロール名から枝番を切り出し

        ' Converting to Integer and formatting back with "00" keeps the two-digit suffix the
        ' control names need.
        wLng = CInt(strNO)

        ctrlWk = CType(Me.Page.FindControl("入力" & wLng.ToString("00")), CheckBox)

        ' A checked box unlocks both text boxes on a white background; an unchecked one locks them
        ' on a pale yellow background.
        If ctrlWk.Checked = True Then                            'コントロール属性指定(ReadOnly設定)

            ctrlM = CType(Me.Page.FindControl("J0018" & wLng.ToString("00")), TextBox)

            ctrlM.ReadOnly = False
            ctrlM.Style.Add("background-color", "#FFFFFF")

            ctrlM = CType(Me.Page.FindControl("J0019" & wLng.ToString("00")), TextBox)

            ctrlM.ReadOnly = False
            ctrlM.Style.Add("background-color", "#FFFFFF")

        Else

            ctrlM = CType(Me.Page.FindControl("J0018" & wLng.ToString("00")), TextBox)

            ctrlM.ReadOnly = True
            ctrlM.Style.Add("background-color", "#FFFFC0")

            ctrlM = CType(Me.Page.FindControl("J0019" & wLng.ToString("00")), TextBox)

            ctrlM.ReadOnly = True
            ctrlM.Style.Add("background-color", "#FFFFC0")

        End If

        ' Focus goes to the J0018 box whether it has just been unlocked or locked.
        Dim ctrlChara1 As TextBox
        ctrlChara1 = CType(Me.Page.FindControl("J0018" & wLng.ToString("00")), TextBox)
        ctrlChara1.Focus()

    End Sub

#End Region


#Region "'****({ ウィンドウ表示処理 })****"
    ''' <summary>
    ''' Opens pName in a new 900 by 750 browser window through a startup script.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        Dim rnd As New Random()
        ' Random.Next(99999) yields 0 to 99998, padded to five digits, so several windows
        ' requested in one postback are unlikely to share a script key and be dropped as
        ' duplicates.
        Dim n = rnd.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & n.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub
#End Region

#Region "'****({ メッセージ表示処理 })****"
    ''' <summary>
    ''' Shows two lines in a browser alert. Carriage returns, line feeds and both quote kinds are
    ''' stripped from the second message so it cannot end the JavaScript string literal or split the
    ''' script line.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The fixed key "Mess1" means only the first message registered during a request is
        ' emitted; later calls with the same type and key are ignored.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
#End Region


End Class
