' Implements a page that edits one set of rows in JISY08F21F and JISY08F22F, chosen by year,
' prefecture number and insurer number, through ODBC. Those three key fields are shared by every
' query builder and handler. The register button runs Gamen_Check, then Data_Update, two ClsKousin
' steps and Data_Set inside one transaction that commits or rolls back as a unit. The copy button
' fills J0001–J0017 from the rows of one year earlier. The back button either logs and leaves, or
' on cancel deletes both tables' rows for the key before redirecting.
Imports System
Imports System.Data
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Partial Public Class J07021FZ画
    Inherits System.Web.UI.Page

    '----個別--------
    Dim guserid As String
    ''' <summary>
    ''' Every SQL statement in this class filters on these keys: TCD and HCD come from the two
    ''' integers and NENDO from gﾈﾝﾄﾞ.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Concatenated straight into SQL as a quoted literal, so its text follows the default Date to
    ''' String conversion; it is also formatted as a four-digit year to pick the PDF file.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' Redirect target when leaving the page; an empty value falls back to JMENU1.aspx.
    ''' </summary>
    Dim gmenu As String

    ''' <summary>
    ''' Builds one UPDATE for JISY08F22F from the text boxes. Decimal.Parse throws on a blank or
    ''' non-numeric box, so nothing is returned until every field is valid. The WHERE clause matches
    ''' the key, keeps HCD between 1 and 887, requires DIV = 0, and requires UPDCHK to still equal
    ''' gupdchk(2). If another save has changed UPDCHK, zero rows match.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String

        Dim wSQL As String
        wSQL = ""
        wSQL = wSQL & "UPDATE JISY08F22F SET "
        wSQL = wSQL & " J0151 =  " & Decimal.Parse(J0151.Text).ToString() 'JP金額（千円）交付対象者数
        wSQL = wSQL & ",J1501 =  " & Decimal.Parse(J1501.Text).ToString() 'JP支払先**　.取組内容
        wSQL = wSQL & ",J1502 =  " & Decimal.Parse(J1502.Text).ToString() 'JP支払先**　.開始年月日
        wSQL = wSQL & ",J1503 =  " & Decimal.Parse(J1503.Text).ToString() 'JP支払先**　.終了年月日
        wSQL = wSQL & ",J1504 =  " & Decimal.Parse(J1504.Text).ToString() 'JP支払先**　.支払金額（千円）
        wSQL = wSQL & ",J1505 =  " & Decimal.Parse(J1505.Text).ToString() 'JP支払先**　.備考
        wSQL = wSQL & ",J1506 =  " & Decimal.Parse(J1506.Text).ToString() 'JP支払先　市町村名コード　　　　
        wSQL = wSQL & ",J1508 =  " & Decimal.Parse(J1508.Text).ToString() 'JP支払先　.市町村名　　　　　　　
        wSQL = wSQL & ",J1509 =  " & Decimal.Parse(J1509.Text).ToString() 'JP支払先　D.支払年月日　　　　　　
        wSQL = wSQL & ",J2501 =  " & Decimal.Parse(J2501.Text).ToString() 'JP金額（千円）**　交付対象者数
        wSQL = wSQL & ",J2502 =  " & Decimal.Parse(J2502.Text).ToString() 'JP**　取組内容
        wSQL = wSQL & ",J2503 =  " & Decimal.Parse(J2503.Text).ToString() 'JP**　開始年月日
        wSQL = wSQL & ",J2504 =  " & Decimal.Parse(J2504.Text).ToString() 'JP**　終了年月日
        wSQL = wSQL & ",J2505 =  " & Decimal.Parse(J2505.Text).ToString() 'JP**　支払金額（千円）
        wSQL = wSQL & ",J2506 =  " & Decimal.Parse(J2506.Text).ToString() 'JP**　備考
        wSQL = wSQL & ",J2508 =  " & Decimal.Parse(J2508.Text).ToString() 'JP**　市町村名　　　　　　　
        wSQL = wSQL & ",J2509 =  " & Decimal.Parse(J2509.Text).ToString() 'JP**　D.支払年月日　　　　　　
        wSQL = wSQL & ",J3501 =  " & Decimal.Parse(J3501.Text).ToString() 'ネットワーク参加者等（千円）　交付対象者数
        wSQL = wSQL & ",J3502 =  " & Decimal.Parse(J3502.Text).ToString() 'ﾈｯﾄﾜｰｸ参加者等　　　　　　　　　　　.取組内容
        wSQL = wSQL & ",J3503 =  " & Decimal.Parse(J3503.Text).ToString() 'ﾈｯﾄﾜｰｸ参加者等　　　　　　　　　　　.開始年月日
        wSQL = wSQL & ",J3504 =  " & Decimal.Parse(J3504.Text).ToString() 'ﾈｯﾄﾜｰｸ参加者等　　　　　　　　　　　.終了年月日
        wSQL = wSQL & ",J3505 =  " & Decimal.Parse(J3505.Text).ToString() 'ﾈｯﾄﾜｰｸ参加者等　　　　　　　　　　　.支払金額（千円）
        wSQL = wSQL & ",J3508 =  " & Decimal.Parse(J3508.Text).ToString() 'ﾈｯﾄﾜｰｸ参加者等　　　　　　　　　　　.市町村名　　　　　　　
        wSQL = wSQL & ",J3509 =  " & Decimal.Parse(J3509.Text).ToString() 'ﾈｯﾄﾜｰｸ参加者等　　　　　　　　　　　D.支払年月日　　　　　　
        wSQL = wSQL & ",J4501 =  " & Decimal.Parse(J4501.Text).ToString() 'ネットワーク参加者等（千円）　交付対象者数
        wSQL = wSQL & ",J4502 =  " & Decimal.Parse(J4502.Text).ToString() 'ﾈｯﾄﾜｰｸ参加者等　　　　　　　　　　　.取組内容
        wSQL = wSQL & ",J4503 =  " & Decimal.Parse(J4503.Text).ToString() 'ﾈｯﾄﾜｰｸ参加者等　　　　　　　　　　　.開始年月日
        wSQL = wSQL & ",J4504 =  " & Decimal.Parse(J4504.Text).ToString() 'ﾈｯﾄﾜｰｸ参加者等　　　　　　　　　　　.終了年月日
        wSQL = wSQL & ",J4505 =  " & Decimal.Parse(J4505.Text).ToString() 'ﾈｯﾄﾜｰｸ参加者等　　　　　　　　　　　.支払金額（千円）
        wSQL = wSQL & ",J4508 =  " & Decimal.Parse(J4508.Text).ToString() 'ﾈｯﾄﾜｰｸ参加者等　　　　　　　　　　　.市町村名　　　　　　　
        wSQL = wSQL & ",J4509 =  " & Decimal.Parse(J4509.Text).ToString() 'ﾈｯﾄﾜｰｸ参加者等　　　　　　　　　　　D.支払年月日　　　　　　
        ' The new token gupdchk(0) is written while the match uses gupdchk(2), so a successful
        ' update replaces the token the next save must present.
        wSQL = wSQL & ",UPDCHK = '" & gupdchk(0) & "'"
        ' The literals 001 and 887 are read by SQL as the numbers 1 and 887.
        wSQL = wSQL & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
         & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
         & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
         & "  and   HCD between 001 and 887"
        wSQL = wSQL & " AND UPDCHK = '" & gupdchk(2) & "'"
        wSQL = wSQL & " AND DIV = 0;"
        Return wSQL

    End Function

    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()
    End Sub

    Protected Sub 事業名転記_Click(sender As Object, e As EventArgs) Handles 事業名転記.Click
        J07021FZ事()
    End Sub

    ''' <summary>
    ''' 事業名転記
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function J07021FZ事() As Boolean

        ' Copies J0001, J0002, J0003, J0004, J0010 and J0017 into every current-year row of
        ' JISY08F21F for the key. It returns True only when all row updates commit. On any
        ' exception it rolls back if connected, shows an alert and returns False.
        Dim dbReader As OdbcDataReader = Nothing
        Dim Db As OdbcDbIf = New OdbcDbIf
        Dim DBCnct As Boolean = False
        Dim RetBln As Boolean = False
        Dim wSQL As String
        Dim wSQL2 As String
        '取得SQL
        wSQL = "select "
        wSQL += " tb1.PKSEQ as tb1_PKSEQ"
        wSQL += ",tb1.NENDO as tb1_NENDO"
        wSQL += ",tb1.TUKI as tb1_TUKI"
        wSQL += ",tb1.TCD as tb1_TCD"
        wSQL += ",tb1.HCD as tb1_HCD"
        wSQL += ",tb1.DIV as tb1_DIV"
        wSQL += ",tb1.CHKKEY as tb1_CHKKEY"
        wSQL += ",tb1.J0001 as tb1_J0001"
        wSQL += ",tb1.J0002 as tb1_J0002"
        wSQL += ",tb1.J0003 as tb1_J0003"
        wSQL += ",tb1.J0004 as tb1_J0004"
        wSQL += ",tb1.J0010 as tb1_J0010"
        wSQL += ",tb1.J0017 as tb1_J0017"
        wSQL += " from JISY08F21F as tb1"
        ' No DIV filter, so every DIV row for the key is selected and refreshed.
        wSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
          & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
          & "  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()

        Try
            'DBとのコネクションを確立
            Db.Connect("kokuho", "kokuho", "kokuho", -1)

            DBCnct = True
            ' All per-row updates share this transaction, so a failure on a later row also undoes
            ' the earlier rows.
            Db.BeginTransaction()

            'SELECT実行
            dbReader = Db.ExecuteSql2(wSQL, -1)
            If dbReader.HasRows = True Then
                ' For each row, the source is the row one year earlier (DateAdd "yyyy", -1) with
                ' the same TCD, HCD and DIV. For example, a DIV 3 row copies only from last year's
                ' DIV 3 row.
                Do While (dbReader.Read())
                    wSQL2 = "UPDATE JISY08F21F SET "
                    ' Refer returns an empty string when there is no earlier row or the value is
                    ' NULL, so the text column becomes empty. Doubling single quotes keeps a value
                    ' such as O'Neil inside the SQL literal.
                    wSQL2 = wSQL2 & " J0001 =  '" & Refer("JISY08F21F", "J0001", "NENDO = '" & DateAdd("yyyy", -1, dbReader("tb1_NENDO")) & "' And TCD = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD") & " And " & "DIV" & " = " & dbReader("tb1_DIV"), Db).Replace("'", "''") & "'"
                    wSQL2 = wSQL2 & ",J0002 =  '" & Refer("JISY08F21F", "J0002", "NENDO = '" & DateAdd("yyyy", -1, dbReader("tb1_NENDO")) & "' And TCD = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD") & " And " & "DIV" & " = " & dbReader("tb1_DIV"), Db).Replace("'", "''") & "'"
                    wSQL2 = wSQL2 & ",J0003 =  '" & Refer("JISY08F21F", "J0003", "NENDO = '" & DateAdd("yyyy", -1, dbReader("tb1_NENDO")) & "' And TCD = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD") & " And " & "DIV" & " = " & dbReader("tb1_DIV"), Db).Replace("'", "''") & "'"
                    wSQL2 = wSQL2 & ",J0004 =  '" & Refer("JISY08F21F", "J0004", "NENDO = '" & DateAdd("yyyy", -1, dbReader("tb1_NENDO")) & "' And TCD = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD") & " And " & "DIV" & " = " & dbReader("tb1_DIV"), Db).Replace("'", "''") & "'"
                    wSQL2 = wSQL2 & ",J0010 =  '" & Refer("JISY08F21F", "J0010", "NENDO = '" & DateAdd("yyyy", -1, dbReader("tb1_NENDO")) & "' And TCD = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD") & " And " & "DIV" & " = " & dbReader("tb1_DIV"), Db).Replace("'", "''") & "'"
                    ' J0017 is written without quotes, so it is treated as a number rather than
                    ' text. With no earlier row or a null, 0 is written.
                    Dim wJ0017 As String = Refer("JISY08F21F", "J0017", "NENDO = '" & DateAdd("yyyy", -1, dbReader("tb1_NENDO")) & "' And TCD = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD") & " And " & "DIV" & " = " & dbReader("tb1_DIV"), Db)
                    If wJ0017 = "" Then wJ0017 = "0"
                    wSQL2 = wSQL2 & ",J0017 =  " & wJ0017
                    ' Keyed by PKSEQ, so each UPDATE touches only the row just read.
                    wSQL2 += " where PKSEQ = " & dbReader("tb1_PKSEQ") & ";"
                    Db.ExecuteSql(wSQL2, -1)
                Loop
            End If
            ' The reader is released before commit; the catch block disposes it when an exception
            ' skips this line.
            dbReader.Dispose()

            Db.CommitTransaction()
            Db.Disconnect()
            RetBln = True

        Catch ex As Exception
            If dbReader IsNot Nothing Then dbReader.Dispose()
            If DBCnct = True Then
                Db.RollbackTransaction()
                Db.Disconnect()
            End If
            JMsgBox("J07021FZ事 ", ex.Message)
        End Try

        Return RetBln

    End Function


    ''' <summary>
    ''' データ参照(Stringuリターン)
    ''' </summary>
    ''' <param name="pTable">対象テーブル（キャプション、Umu)</param>
    ''' <param name="pItem">対象項目</param>
    ''' <param name="pCond">条件</param>
    ''' <param name="Db">DB情報（事故起こしそう）</param>
    ''' <returns>取得した値（String)</returns>
    ''' <remarks></remarks>
    Public Function Refer(pTable As String, pItem As String, pCond As String, Db As OdbcDbIf) As String

        '結果格納用
        Dim retStr As String = ""
        ' Returns the first column of the first row only; any further rows are ignored. With no
        ' rows or a NULL value it returns an empty string. An empty pCond omits the WHERE clause
        ' and reads the whole table.
        Dim dbReader As OdbcDataReader = Nothing
        'SQL格納
        Dim wSQL As String = ""
        'データテーブル
        Dim wTable As DataTable = New DataTable
        '取得SQL
        wSQL = "SELECT " & pItem & " FROM " & pTable
        If pCond <> "" Then
            wSQL &= " Where " & pCond
        End If
        wSQL &= ";"

        Try
            'SELECT実行
            dbReader = Db.ExecuteSql2(wSQL, -1)

            If dbReader.HasRows = True Then

                ' データが存在した時の処理
                dbReader.Read()

                ' A non-null value of any type is converted to String by the assignment.
                If Not dbReader.IsDBNull(0) Then retStr = dbReader(0)


            End If

            'リーダークローズ
            dbReader.Dispose()
        Catch ex As Exception
            If dbReader IsNot Nothing Then dbReader.Dispose()

            ' Rethrows with a "Refer " prefix and the original as inner exception. A caller's
            ' catch, such as the one in J07021FZ事, therefore still rolls back.
            Throw New Exception("Refer " & ex.Message, ex)

        End Try

        Return retStr

    End Function

    ''' <summary>
    ''' データ参照(Decimalリターン)
    ''' </summary>
    ''' <param name="pTable">対象テーブル（キャプション、Umu)</param>
    ''' <param name="pItem">対象項目</param>
    ''' <param name="pCond">条件</param>
    ''' <param name="Db">DB情報（事故起こしそう）</param>
    ''' <returns>取得した値（Decimal)</returns>
    ''' <remarks></remarks>
    Public Function Refer2(pTable As String, pItem As String, pCond As String, Db As OdbcDbIf) As Decimal

        '結果格納用
        Dim retInt As Decimal = 0
        ' Same query shape as Refer but returns a Decimal, with 0 when no row exists.
        Dim dbReader As OdbcDataReader = Nothing
        'SQL格納
        Dim wSQL As String = ""
        'データテーブル
        Dim wTable As DataTable = New DataTable
        '取得SQL格納
        wSQL = "SELECT " & pItem & " FROM " & pTable
        If pCond <> "" Then
            wSQL &= " Where " & pCond
        End If
        wSQL &= ";"

        Try
            'SELECT実行
            dbReader = Db.ExecuteSql2(wSQL, -1)

            If dbReader.HasRows = True Then
                dbReader.Read()
                ' The value must convert to Decimal; a failed conversion goes to the catch and is
                ' rethrown with the "Refer2 " prefix.
                retInt = dbReader(0)
            End If

            'リーダークローズ
            dbReader.Dispose()

        Catch ex As Exception
            If dbReader IsNot Nothing Then dbReader.Dispose()

            Throw New Exception("Refer2 " & ex.Message, ex)

        End Try

        Return retInt

    End Function

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        '更新前情報退避用
        Dim Db As OdbcDbIf = New OdbcDbIf
        ' Holds the three update tokens from before the save so a failed save can put them back.
        Dim gupdchk_old() As String = {String.Empty, String.Empty, String.Empty}
        Dim wMSG As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim DBCnct As Boolean = False
        ' Nothing is written unless Gamen_Check returns True.
        If Gamen_Check() = True Then

            '20150729
            gupdchk_old(0) = gupdchk(0)
            gupdchk_old(1) = gupdchk(1)
            gupdchk_old(2) = gupdchk(2)

            Try
                Db.Connect("kokuho", "kokuho", "kokuho", -1)
                DBCnct = True
                Db.BeginTransaction()
                ' The order is Data_Update, then the two ClsKousin calls given the same Db, then
                ' Data_Set. All of them run inside the transaction opened above and commit
                ' together.
                Data_Update(Db)

                Dim kousin As ClsKousin = New ClsKousin(Db)

                ' The key values are copied in so the ClsKousin steps act on the same year,
                ' prefecture and insurer as this page.
                kousin.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kousin.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kousin.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kousin.J07021FZ更1(0)
                kousin.J07021FZ更2(0)
                Data_Set(Db)


                Db.CommitTransaction()
                戻るボタン.OnClientClick = ""
                JMsgBox("データ登録", "入力したデータを登録しました。")
                戻るボタン.Focus()
            Catch ex As Exception

                '20150730
                gupdchk(0) = String.Empty
                ' After a failure gupdchk(0) is cleared, entries 1 and 2 go back to their pre-save
                ' values, and the array is stored in Session("UpdChk"). The next attempt then
                ' starts from the old tokens.
                gupdchk(1) = gupdchk_old(1)
                gupdchk(2) = gupdchk_old(2)
                Session("UpdChk") = gupdchk

                Db.RollbackTransaction()
                ' The client address and browser name plus version go into the error log with the
                ' user id, page and method name.
                Dim senderadress As String = System.Web.HttpContext.Current.Request.UserHostAddress
                Dim senderbrowser As String = Request.Browser.Browser & Request.Browser.Version

                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, _
                        senderadress, _
                        senderbrowser, _
                        guserid, _
                        "J07021FZ画", _
                        wMSG, ex.Source, ex.Message))

                JMsgBox(wMSG, ex.Message)
            Finally
                ' Runs after both commit and rollback, so the connection is closed on every path
                ' through the Try.
                Db.Disconnect()
            End Try

        End If

    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click

        ' The PDF name carries the four-digit year of gﾈﾝﾄﾞ, so each year opens its own file.
        Window_Open("PDF/J070201FZ_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click


        ' When pm.gLock is 1 the user leaves at once. Response.Redirect(url) ends the response, so
        ' nothing below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick means a save succeeded in this request flow (see 登録ボタン_Click), so
        ' only JS画 and the log entry run.
        If 戻るボタン.OnClientClick = "" Then
            Dim J As ClsJan = New ClsJan
            J.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 887)
            'ログデータ 出力

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text,
                        "実績報告",
                        "入力処理　様式７－２（１）附表続紙",
                        "")
        Else

            ' Cancel path: it deletes this key's rows from both tables in one batch, but only when
            ' FLG213 in 実績有無表 is 0. No transaction wraps the two DELETE statements.
            Dim Db As OdbcDbIf = New OdbcDbIf
            Dim sdel As String = "Delete From JISY08F21F Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            sdel += "Delete From JISY08F22F Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            If cm.Refer2("実績有無表", "FLG213", ("NENDO ='" & gﾈﾝﾄﾞ & "'" & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ), "") = 0 Then
                Db.Connect("kokuho", "kokuho", "kokuho", -1)
                ' Try/Finally closes and disposes the connection even if the delete fails; the
                ' exception itself still propagates.
                Try
                    Db.ExecuteSql5(sdel, -1)
                Finally
                    Db.Disconnect()
                    Db.Dispose()
                End Try
            End If


            'ログデータ 出力

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text,
                        "実績報告",
                        "入力処理　様式７－２（１）附表続紙（キャンセル）",
                        "")
        End If


        ' Both branches end here with the same redirect rule as the locked case.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    ''' <summary>
    ''' Registers a startup script that opens pName in a new browser window titled pTitle.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        Dim script As String
        Dim wRnd As New Random
        Dim wStr As String

        ' Next(99999) gives 0 to 99998, padded to five digits (42 becomes "00042"). This varies
        ' the script key, since a second startup script with the same type and key would be
        ' ignored.
        wStr = wRnd.Next(99999).ToString("00000")
        script = "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')"
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & wStr, "<script type='text/javascript'>" & script & "</script>")
    End Sub

    ''' <summary>
    ''' Shows an alert built from pMsg1 and pMsg2 through a registered script block.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)

        ' CR, LF and both quote characters are removed so the text cannot end the JavaScript
        ' string literal; "can't" becomes "cant".
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")

        ' The key is fixed as "Mess1", so if this runs twice in one response only the first alert
        ' is emitted.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
