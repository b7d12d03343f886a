' Loads one month's record for a prefecture and insurer pair from five tables joined on TCD, HCD
' and TUKI, shows it, and writes edits back. Page_Load copies the session Param object into page
' fields on every request, and on the first request it sets up the screen and calls Data_Set.
' Data_Set runs the SELECT from Sql_Select_Set, and when no row matches it calls Data_Insert to
' add a keyed row to all five tables in one transaction before reading again. The register button
' runs Data_Update, which updates the five tables in one transaction. Each UPDATE goes through
' only where that table's UPDCHK still equals the stamp held in gupdchk, so a row changed by
' someone else stops the whole save. The check button runs Data_Check, which marks flagged fields
' and opens the error list window.
Imports System.Data.SqlClient
Imports System.Web.UI
Partial Public Class GC0画52
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds one SELECT for the month keyed by the three fields above, so they must be set before
    ''' this is called. Unset fields stay at 0 and DateTime.MinValue and are used as they are.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim Sql As String = ""

        Sql = "select "
        ' Every later fragment starts with a comma or a space, because the pieces are joined with
        ' no separator.
        Sql = Sql & " tb1.TUKI as tb1_TUKI"
        Sql = Sql & ",tb1.NENDO as tb1_NENDO"
        Sql = Sql & ",tb1.HCD as tb1_HCD"
        Sql = Sql & ",tb1.TCD as tb1_TCD"
        Sql = Sql & ",tb1.G0C031 as tb1_G0C031"
        Sql = Sql & ",tb1.G0C032 as tb1_G0C032"
        Sql = Sql & ",tb1.G0C033 as tb1_G0C033"
        Sql = Sql & ",tb1.G0C034 as tb1_G0C034"
        Sql = Sql & ",tb1.G0C035 as tb1_G0C035"
        Sql = Sql & ",tb1.G0C043 as tb1_G0C043"
        Sql = Sql & ",tb1.G0C044 as tb1_G0C044"
        Sql = Sql & ",tb1.G0C045 as tb1_G0C045"
        Sql = Sql & ",tb1.G0C046 as tb1_G0C046"
        Sql = Sql & ",tb1.G0C047 as tb1_G0C047"
        Sql = Sql & ",tb1.G0C105 as tb1_G0C105"
        Sql = Sql & ",tb1.G0C066 as tb1_G0C066"
        Sql = Sql & ",tb1.G0C068 as tb1_G0C068"
        Sql = Sql & ",tb1.G0C106 as tb1_G0C106"
        Sql = Sql & ",tb1.G0C071 as tb1_G0C071"
        Sql = Sql & ",tb1.G0C073 as tb1_G0C073"
        Sql = Sql & ",tb1.G0C064 as tb1_G0C064"
        Sql = Sql & ",tb1.G0C036 as tb1_G0C036"
        Sql = Sql & ",tb1.G0C048 as tb1_G0C048"
        Sql = Sql & ",tb1.G0C069 as tb1_G0C069"
        Sql = Sql & ",tb1.G0C074 as tb1_G0C074"
        Sql = Sql & ",tb1.MSG201 as tb1_MSG201"
        Sql = Sql & ",tb1.MSG202 as tb1_MSG202"
        Sql = Sql & ",tb1.MSG203 as tb1_MSG203"

        ' The tbN_ prefixes keep every output name unique across the five tables, so a reader of
        ' this result must use the alias names, not the bare column names.
        Sql = Sql & ",tb2.G0C375 as tb2_G0C375"
        Sql = Sql & ",tb2.G0C376 as tb2_G0C376"
        Sql = Sql & ",tb2.G0C377 as tb2_G0C377"
        Sql = Sql & ",tb2.G0C378 as tb2_G0C378"
        Sql = Sql & ",tb2.G0C391 as tb2_G0C391"
        Sql = Sql & ",tb2.G0C392 as tb2_G0C392"
        Sql = Sql & ",tb2.G0C393 as tb2_G0C393"
        Sql = Sql & ",tb2.G0C394 as tb2_G0C394"
        Sql = Sql & ",tb2.G0C581 as tb2_G0C581"
        Sql = Sql & ",tb2.G0C584 as tb2_G0C584"
        Sql = Sql & ",tb2.G0C582 as tb2_G0C582"
        Sql = Sql & ",tb2.G0C585 as tb2_G0C585"
        Sql = Sql & ",tb2.G0C583 as tb2_G0C583"
        Sql = Sql & ",tb2.G0C586 as tb2_G0C586"
        Sql = Sql & ",tb2.G0C379 as tb2_G0C379"
        Sql = Sql & ",tb2.G0C395 as tb2_G0C395"

        Sql = Sql & ",tb3.G0C399 as tb3_G0C399"
        Sql = Sql & ",tb3.G0C400 as tb3_G0C400"
        Sql = Sql & ",tb3.G0C401 as tb3_G0C401"
        Sql = Sql & ",tb3.G0C402 as tb3_G0C402"
        Sql = Sql & ",tb3.G0C415 as tb3_G0C415"
        Sql = Sql & ",tb3.G0C416 as tb3_G0C416"
        Sql = Sql & ",tb3.G0C417 as tb3_G0C417"
        Sql = Sql & ",tb3.G0C418 as tb3_G0C418"
        Sql = Sql & ",tb3.G0C587 as tb3_G0C587"
        Sql = Sql & ",tb3.G0C590 as tb3_G0C590"
        Sql = Sql & ",tb3.G0C588 as tb3_G0C588"
        Sql = Sql & ",tb3.G0C591 as tb3_G0C591"
        Sql = Sql & ",tb3.G0C589 as tb3_G0C589"
        Sql = Sql & ",tb3.G0C592 as tb3_G0C592"
        Sql = Sql & ",tb3.G0C403 as tb3_G0C403"
        Sql = Sql & ",tb3.G0C419 as tb3_G0C419"


        Sql = Sql & ",tb4.G0C420 as tb4_G0C420"
        Sql = Sql & ",tb4.G0C421 as tb4_G0C421"
        Sql = Sql & ",tb4.G0C423 as tb4_G0C423"
        Sql = Sql & ",tb4.G0C424 as tb4_G0C424"
        Sql = Sql & ",tb4.G0C432 as tb4_G0C432"
        Sql = Sql & ",tb4.G0C433 as tb4_G0C433"
        Sql = Sql & ",tb4.G0C435 as tb4_G0C435"
        Sql = Sql & ",tb4.G0C436 as tb4_G0C436"
        Sql = Sql & ",tb4.G0C422 as tb4_G0C422"
        Sql = Sql & ",tb4.G0C434 as tb4_G0C434"
        Sql = Sql & ",tb4.G0C593 as tb4_G0C593"
        Sql = Sql & ",tb4.G0C595 as tb4_G0C595"
        Sql = Sql & ",tb4.G0C594 as tb4_G0C594"
        Sql = Sql & ",tb4.G0C596 as tb4_G0C596"
        Sql = Sql & ",tb4.G0C425 as tb4_G0C425"
        Sql = Sql & ",tb4.G0C437 as tb4_G0C437"

        ' GETUC05 contributes the largest block, 28 columns, listed in pairs rather than in
        ' numeric order.
        Sql = Sql & ",tb5.G0C559 as tb5_G0C559"
        Sql = Sql & ",tb5.G0C562 as tb5_G0C562"
        Sql = Sql & ",tb5.G0C560 as tb5_G0C560"
        Sql = Sql & ",tb5.G0C563 as tb5_G0C563"
        Sql = Sql & ",tb5.G0C561 as tb5_G0C561"
        Sql = Sql & ",tb5.G0C564 as tb5_G0C564"
        Sql = Sql & ",tb5.G0C597 as tb5_G0C597"
        Sql = Sql & ",tb5.G0C598 as tb5_G0C598"
        Sql = Sql & ",tb5.G0C565 as tb5_G0C565"
        Sql = Sql & ",tb5.G0C573 as tb5_G0C573"
        Sql = Sql & ",tb5.G0C566 as tb5_G0C566"
        Sql = Sql & ",tb5.G0C574 as tb5_G0C574"
        Sql = Sql & ",tb5.G0C567 as tb5_G0C567"
        Sql = Sql & ",tb5.G0C575 as tb5_G0C575"
        Sql = Sql & ",tb5.G0C568 as tb5_G0C568"
        Sql = Sql & ",tb5.G0C576 as tb5_G0C576"
        Sql = Sql & ",tb5.G0C569 as tb5_G0C569"
        Sql = Sql & ",tb5.G0C577 as tb5_G0C577"
        Sql = Sql & ",tb5.G0C570 as tb5_G0C570"
        Sql = Sql & ",tb5.G0C578 as tb5_G0C578"
        Sql = Sql & ",tb5.G0C571 as tb5_G0C571"
        Sql = Sql & ",tb5.G0C579 as tb5_G0C579"
        Sql = Sql & ",tb5.G0C599 as tb5_G0C599"
        Sql = Sql & ",tb5.G0C601 as tb5_G0C601"
        Sql = Sql & ",tb5.G0C600 as tb5_G0C600"
        Sql = Sql & ",tb5.G0C602 as tb5_G0C602"
        Sql = Sql & ",tb5.G0C572 as tb5_G0C572"
        Sql = Sql & ",tb5.G0C580 as tb5_G0C580"

        ' Each table's UPDCHK comes back under its own alias, because the five columns share one
        ' name and would otherwise be indistinguishable in the result.
        Sql = Sql & ",tb1.UPDCHK as tb1_UPDCHK"
        Sql = Sql & ",tb2.UPDCHK as tb2_UPDCHK"
        Sql = Sql & ",tb3.UPDCHK as tb3_UPDCHK"
        Sql = Sql & ",tb4.UPDCHK as tb4_UPDCHK"
        Sql = Sql & ",tb5.UPDCHK as tb5_UPDCHK"


        ' The leading space keeps "from" apart from the last alias.
        Sql = Sql & " from GETUC0 as tb1"
        ' Inner joins return a row only when all five tables hold a row with the same TCD, HCD and
        ' TUKI; if any one is absent the query returns no rows, not a partial record.
        Sql = Sql & " inner join GETUC02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.TUKI =  tb2.TUKI"
        Sql = Sql & " inner join GETUC03 as tb3 on tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD and tb1.TUKI =  tb3.TUKI"
        Sql = Sql & " inner join GETUC04 as tb4 on tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD and tb1.TUKI =  tb4.TUKI"
        Sql = Sql & " inner join GETUC05 as tb5 on tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD and tb1.TUKI =  tb5.TUKI"

        ' CStr on a DateTime formats it with the current thread culture's short date pattern and
        ' drops the time part when it is midnight, so this literal matches TUKI only when that
        ' format and the stored value agree.
        Sql = Sql & "  where tb1.TCD = " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and tb1.HCD = " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and tb1.TUKI = '" & CStr(Me.gﾈﾝｹﾞﾂ) & "'"

        Sql = Sql & ";"

        Return Sql
    End Function
    ''' <summary>
    ''' 初期表示：セッションの条件（年月・都道府県・保険者）の行を読み（なければ追加して）画面に出す
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Response.Redirect with one argument ends the response, so the lines that read pm do not
        ' run when the session has timed out.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If
        ' These copies run on postbacks too, because page fields start empty on each request and
        ' the SQL builders and check code read them.
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        ' The key joins five padded parts: the four-digit year of gﾈﾝﾄﾞ, the year and month of
        ' gﾈﾝｹﾞﾂ, TCD to two digits, HCD to three and gdiv to two. For example, TCD 5 becomes 05
        ' and HCD 12 becomes 012, giving 4+6+2+3+2 = 17 characters. A value wider than its pad,
        ' such as TCD 100, is not cut and lengthens the key.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        ' Data_Update compares each table's UPDCHK against these stored stamps, so they are kept
        ' in the session to survive between requests.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = Session("UpdChk")
        End If

        ' Set-up happens only on the first request. On postbacks the controls keep their values,
        ' so the record is not reloaded over the user's edits.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' A locked record (gLock = 1) cannot be saved or checked, and leaving the page then
            ' skips the unsaved-data prompt.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            ' NENDO and TUKI stay hidden but are still filled below with the year and month in
            ' yyyy/MM/dd form.
            NENDO.Visible = False
            TUKI.Visible = False
            エラー数.Visible = False
            エラー表示.Visible = False
            '計算で求める項目（背景が薄黄色）は入力させない
            For Each tb As TextBox In {C036, C048, C572, C580, C379, C395, C403, C419, C425, C437, C069, C074, エラー表示}
                ' These boxes still take part in Data_Update, which writes back whatever value
                ' they hold.
                tb.ReadOnly = True
            Next
            '保険者（様式３・５・６）は集計表を使わない
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                集計表.Visible = False
            End If
            様式名.Text = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "様式３", "様式９")
            集計表.Text = "集計表"
            ' Insurer codes 1–299, 0 and 999 count the treatment month three months back; every
            ' other code counts two. For example, with gﾈﾝｹﾞﾂ in month 6, HCD 100 gives 3月診療分 and
            ' HCD 500 gives 4月診療分. VB And/Or evaluate both sides, which is harmless here.
            If (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Then
                診療月.Text = gﾈﾝｹﾞﾂ.AddMonths(-3).ToString("M月") & "診療分"
            Else
                診療月.Text = gﾈﾝｹﾞﾂ.AddMonths(-2).ToString("M月") & "診療分"
            End If
            診療月.Visible = False
            年月.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　：　" & cm.GetWareki(gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) & "年" & gﾈﾝｹﾞﾂ.ToString("M月") & "（" & 診療月.Text & "）"
            ' TCD and HCD are zero-padded for display, the same widths used in gchkkey.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            '都道府県名・保険者名
            Dim mdb As New OdbcDbIf
            mdb.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Each name comes from a scalar subquery in a SELECT with no FROM, so the result has
            ' exactly one row. A missing master row yields NULL in that column, not an empty
            ' table, which keeps Rows(0) valid.
            Dim mdt As DataTable = mdb.ExecuteParam("SELECT (SELECT TNM FROM 都道府県ﾏｽﾀ WHERE TCD = ?), (SELECT HNM FROM 保険者マスタ WHERE TCD = ? AND HCD = ?)", gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
            ' The DataTable already holds the data, so it stays readable after the connection
            ' object is disposed.
            mdb.Dispose()
            ' A NULL cell turns into an empty string through ToString, so an unknown code shows a
            ' blank name.
            TNM.Text = mdt.Rows(0)(0).ToString
            HNM.Text = mdt.Rows(0)(1).ToString
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            TUKI.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM/dd")

            ' The record loads only here, on the first request.
            Call Data_Set()
        End If
    End Sub

    ''' <summary>
    ''' 行を読んで画面に出す。なければ空の行を追加して読み直す
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim dbReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim odbcDB As New OdbcDbIf
        Dim Success As Boolean = False
        Try
            odbcDB.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Only the first row is read and passed to Gamen_Set. A row appears only when all five
            ' tables hold the key, because the SELECT uses inner joins.
            dbReader = odbcDB.ExecuteSql2(Sql_Select_Set(), -1)
            If dbReader.HasRows Then
                dbReader.Read()
                Call Gamen_Set(dbReader)
            Else
                ' The first reader is released before Data_Insert opens its own connection and the
                ' query runs again.
                dbReader.Dispose()
                ' The result of Data_Insert is not checked. If its insert fails because another
                ' request added the row first, the second SELECT still finds that row. If it still
                ' finds nothing, the screen stays empty while Data_Set returns True.
                Call Data_Insert()
                dbReader = odbcDB.ExecuteSql2(Sql_Select_Set(), -1)
                If dbReader.HasRows Then
                    dbReader.Read()
                    Call Gamen_Set(dbReader)
                End If
            End If
            ' This one Dispose covers the reader from either branch, since dbReader always points
            ' at the latest reader.
            dbReader.Dispose()
            odbcDB.Disconnect()
            Success = True
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            odbcDB.Dispose()
        End Try
        Return Success
    End Function

    ''' <summary>
    ''' 空の行をすべての表に追加する（１つのトランザクション）
    ''' </summary>
    Private Function Data_Insert() As Boolean
        ' Trans becomes True only after Connect succeeds, so a failed connection skips the
        ' rollback and disconnect.
        Dim odbcDB As New OdbcDbIf
        Dim Trans As Boolean = False
        Dim Success As Boolean = False
        Try
            odbcDB.Connect("kokuho", "kokuho", "kokuho", -1)
            Trans = True
            odbcDB.BeginTransaction()
            ' prm is passed ByRef and refilled by each builder. All five inserts get the same six
            ' key values.
            Dim prm As Object() = Nothing
            ' GETUC0 is inserted first and GETUC05 last. An error at any step rolls back all five
            ' inserts, so this method never leaves the join with a partial set of rows.
            odbcDB.ExecuteParam(Sql_Insert_Set_01(prm), prm)
            odbcDB.ExecuteParam(Sql_Insert_Set_02(prm), prm)
            odbcDB.ExecuteParam(Sql_Insert_Set_03(prm), prm)
            odbcDB.ExecuteParam(Sql_Insert_Set_04(prm), prm)
            odbcDB.ExecuteParam(Sql_Insert_Set_05(prm), prm)
            odbcDB.CommitTransaction()
            odbcDB.Disconnect()
            Success = True
        Catch ex As Exception
            If Trans Then
                odbcDB.RollbackTransaction()
                odbcDB.Disconnect()
            End If
            ' The message is fixed whatever the exception, and the method returns False.
            JMsgBox("Data_Insert", "他のユーザが処理しました。メニューに戻ってください。")
        Finally
            odbcDB.Dispose()
        End Try
        Return Success
    End Function

    ''' <summary>
    ''' 画面の値で更新する（１つのトランザクション）。読んだときから UPDCHK が変わっていれば更新しない
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim odbcDB As New OdbcDbIf
        Dim Trans As Boolean = False
        Dim Success As Boolean = False
        ' The stamp is "yyyy/MM/dd HH:mm:ss" (19 characters) plus three millisecond digits.
        ' Substring(0, 20) keeps only the first of those digits. For example, 10:15:30 and 457 ms
        ' end as "...10:15:304", which is to a tenth of a second.
        Dim transdt As Date = Date.Now
        gupdchk(0) = transdt.ToString("yyyy/MM/dd HH:mm:ss") & transdt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        ' gupdchk(0) is already the new stamp here. The stored stamps in (1) to (5) change only
        ' after commit, so a failed save leaves them as they were.
        Try
            odbcDB.Connect("kokuho", "kokuho", "kokuho", -1)
            Trans = True
            odbcDB.BeginTransaction()
            Dim prm As Object() = Nothing
            Dim sql As String
            ' Building the SQL parses each TextBox with Decimal.Parse. Non-numeric text throws
            ' here, inside the transaction, so nothing is written and the parse message is shown.
            sql = Sql_Update_Set_01(prm)
            ' The UPDATE sits inside WITH … RETURNING, so the returned table has one row per
            ' updated record. Zero rows means the key is missing or UPDCHK no longer matches.
            ' Throwing rolls back any tables already updated in this transaction.
            If odbcDB.ExecuteParam(sql, prm).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            sql = Sql_Update_Set_02(prm)
            If odbcDB.ExecuteParam(sql, prm).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            sql = Sql_Update_Set_03(prm)
            If odbcDB.ExecuteParam(sql, prm).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            sql = Sql_Update_Set_04(prm)
            If odbcDB.ExecuteParam(sql, prm).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            sql = Sql_Update_Set_05(prm)
            If odbcDB.ExecuteParam(sql, prm).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            odbcDB.CommitTransaction()
            odbcDB.Disconnect()
            ' Every table's UPDCHK now equals gupdchk(0), so all five stored stamps take that
            ' value. Saving them to the session lets the next save on a later postback pass its
            ' checks.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            gupdchk(3) = gupdchk(0)
            gupdchk(4) = gupdchk(0)
            gupdchk(5) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Success = True
        Catch ex As Exception
            If Trans Then
                odbcDB.RollbackTransaction()
                odbcDB.Disconnect()
            End If
            JMsgBox("Data_Update", ex.Message)
        Finally
            odbcDB.Dispose()
        End Try
        Return Success
    End Function

    ''' <summary>
    ''' GETUC0 のキー行を追加する INSERT（項目は表の既定値）。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Set_01(ByRef prm As Object()) As String
        ' The five insert builders differ only in table name and share Sql_Insert_Prm's key
        ' columns.
        Return Sql_Insert_Prm("GETUC0", prm)
    End Function

    ''' <summary>
    ''' GETUC02 のキー行を追加する INSERT（項目は表の既定値）。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Set_02(ByRef prm As Object()) As String
        Return Sql_Insert_Prm("GETUC02", prm)
    End Function

    ''' <summary>
    ''' GETUC03 のキー行を追加する INSERT（項目は表の既定値）。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Set_03(ByRef prm As Object()) As String
        Return Sql_Insert_Prm("GETUC03", prm)
    End Function

    ''' <summary>
    ''' GETUC04 のキー行を追加する INSERT（項目は表の既定値）。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Set_04(ByRef prm As Object()) As String
        Return Sql_Insert_Prm("GETUC04", prm)
    End Function

    ''' <summary>
    ''' GETUC05 のキー行を追加する INSERT（項目は表の既定値）。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Set_05(ByRef prm As Object()) As String
        Return Sql_Insert_Prm("GETUC05", prm)
    End Function

    ''' <summary>
    ''' GETUC0 の画面項目を更新する UPDATE（値は prm）。UPDCHK が読んだときのままの行だけを更新する
    ''' </summary>
    Private Function Sql_Update_Set_01(ByRef prm As Object()) As String
        ' Each pair gives a column name and either a TextBox, sent as a Decimal, or a string, sent
        ' as it is. Sql_Update_Prm builds the SET clause and the parameter list from the same
        ' loop, so the order here only has to match itself. MSG201–203 pass .Text, so they are
        ' sent as text.
        Return Sql_Update_Prm("GETUC0", New Object(,) {
            {"G0C031", C031},
            {"G0C032", C032},
            {"G0C033", C033},
            {"G0C034", C034},
            {"G0C035", C035},
            {"G0C036", C036},
            {"G0C043", C043},
            {"G0C044", C044},
            {"G0C045", C045},
            {"G0C046", C046},
            {"G0C047", C047},
            {"G0C048", C048},
            {"G0C064", C064},
            {"G0C105", C105},
            {"G0C066", C066},
            {"G0C068", C068},
            {"G0C069", C069},
            {"G0C106", C106},
            {"G0C071", C071},
            {"G0C073", C073},
            {"G0C074", C074},
            {"MSG201", MSG201.Text},
            {"MSG202", MSG202.Text},
            {"MSG203", MSG203.Text}}, gupdchk(1), prm)
    End Function

    ''' <summary>
    ''' GETUC02 の画面項目を更新する UPDATE（値は prm）。UPDCHK が読んだときのままの行だけを更新する
    ''' </summary>
    Private Function Sql_Update_Set_02(ByRef prm As Object()) As String
        ' GETUC02 uses the stamp in gupdchk(2). Each table has its own slot from 1 to 5, matching
        ' the tb1–tb5 aliases in the SELECT.
        Return Sql_Update_Prm("GETUC02", New Object(,) {
            {"G0C375", C375},
            {"G0C376", C376},
            {"G0C581", C581},
            {"G0C377", C377},
            {"G0C582", C582},
            {"G0C378", C378},
            {"G0C583", C583},
            {"G0C379", C379},
            {"G0C391", C391},
            {"G0C392", C392},
            {"G0C584", C584},
            {"G0C393", C393},
            {"G0C585", C585},
            {"G0C394", C394},
            {"G0C586", C586},
            {"G0C395", C395}}, gupdchk(2), prm)
    End Function

    ''' <summary>
    ''' GETUC03 の画面項目を更新する UPDATE（値は prm）。UPDCHK が読んだときのままの行だけを更新する
    ''' </summary>
    Private Function Sql_Update_Set_03(ByRef prm As Object()) As String
        Return Sql_Update_Prm("GETUC03", New Object(,) {
            {"G0C399", C399},
            {"G0C400", C400},
            {"G0C587", C587},
            {"G0C401", C401},
            {"G0C588", C588},
            {"G0C402", C402},
            {"G0C589", C589},
            {"G0C403", C403},
            {"G0C415", C415},
            {"G0C416", C416},
            {"G0C590", C590},
            {"G0C417", C417},
            {"G0C591", C591},
            {"G0C418", C418},
            {"G0C592", C592},
            {"G0C419", C419}}, gupdchk(3), prm)
    End Function

    ''' <summary>
    ''' GETUC04 の画面項目を更新する UPDATE（値は prm）。UPDCHK が読んだときのままの行だけを更新する
    ''' </summary>
    Private Function Sql_Update_Set_04(ByRef prm As Object()) As String
        Return Sql_Update_Prm("GETUC04", New Object(,) {
            {"G0C420", C420},
            {"G0C421", C421},
            {"G0C422", C422},
            {"G0C423", C423},
            {"G0C593", C593},
            {"G0C424", C424},
            {"G0C594", C594},
            {"G0C425", C425},
            {"G0C432", C432},
            {"G0C433", C433},
            {"G0C434", C434},
            {"G0C435", C435},
            {"G0C595", C595},
            {"G0C436", C436},
            {"G0C596", C596},
            {"G0C437", C437}}, gupdchk(4), prm)
    End Function

    ''' <summary>
    ''' GETUC05 の画面項目を更新する UPDATE（値は prm）。UPDCHK が読んだときのままの行だけを更新する
    ''' </summary>
    Private Function Sql_Update_Set_05(ByRef prm As Object()) As String
        ' GETUC05 is checked against gupdchk(5) and is the last UPDATE in the transaction.
        Return Sql_Update_Prm("GETUC05", New Object(,) {
            {"G0C559", C559},
            {"G0C560", C560},
            {"G0C561", C561},
            {"G0C562", C562},
            {"G0C563", C563},
            {"G0C564", C564},
            {"G0C565", C565},
            {"G0C566", C566},
            {"G0C567", C567},
            {"G0C568", C568},
            {"G0C569", C569},
            {"G0C570", C570},
            {"G0C571", C571},
            {"G0C572", C572},
            {"G0C573", C573},
            {"G0C574", C574},
            {"G0C575", C575},
            {"G0C576", C576},
            {"G0C577", C577},
            {"G0C578", C578},
            {"G0C579", C579},
            {"G0C580", C580},
            {"G0C597", C597},
            {"G0C598", C598},
            {"G0C599", C599},
            {"G0C600", C600},
            {"G0C601", C601},
            {"G0C602", C602}}, gupdchk(5), prm)
    End Function

    ''' <summary>
    ''' チェック：GC0CHK521 の結果を GNERR に書き、誤り（×）の項目に印を付けてエラーの一覧を開く
    ''' </summary>
    Private Function Data_Check() As Boolean
        ' Colours are reset first, so only fields flagged by this run end up red.
        Call BkColorReset()
        Dim rtn As Boolean = False
        Dim chk As New ClsCheck
        Dim nerr As Integer = 0
        Dim cusr As TextBox = Nothing
        ' chk is opened before its key fields are set, and it is closed in the Finally even when a
        ' step throws.
        chk.Open()
        chk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        chk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        chk.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        chk.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        chk.gdiv = gdiv
        ' The 14 marker labels are cleared each run, so marks from an earlier check do not stay.
        Try
            C36MK.Text = ""
            C379MK.Text = ""
            C395MK.Text = ""
            C403MK.Text = ""
            C419MK.Text = ""
            C425MK.Text = ""
            C437MK.Text = ""
            C48MK.Text = ""
            C561MK.Text = ""
            C564MK.Text = ""
            C572MK.Text = ""
            C580MK.Text = ""
            C69MK.Text = ""
            C74MK.Text = ""
            ' These three calls run before any lookup, because every Exist call below queries
            ' GNERR.
            chk.GERRW削()
            chk.GC0CHK521(0)
            chk.GNERR作(65)
            ' Each error code maps to one field. cusr keeps the first flagged field in this order,
            ' starting with C069, and nerr counts every flagged code.
            If cm.Exist(1, "EGCC313", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C069.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                C69MK.Text = "ERR"
                If cusr Is Nothing Then cusr = C069
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGCC314", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C074.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                C74MK.Text = "ERR"
                If cusr Is Nothing Then cusr = C074
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGCC315", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C379.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                C379MK.Text = "ERR"
                If cusr Is Nothing Then cusr = C379
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGCC316", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C395.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                C395MK.Text = "ERR"
                If cusr Is Nothing Then cusr = C395
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGCC317", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C403.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                C403MK.Text = "ERR"
                If cusr Is Nothing Then cusr = C403
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGCC318", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C419.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                C419MK.Text = "ERR"
                If cusr Is Nothing Then cusr = C419
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGCC319", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C425.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                C425MK.Text = "ERR"
                If cusr Is Nothing Then cusr = C425
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGCC320", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C437.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                C437MK.Text = "ERR"
                If cusr Is Nothing Then cusr = C437
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGCC321", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C036.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                C36MK.Text = "ERR"
                If cusr Is Nothing Then cusr = C036
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGCC322", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C048.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                C48MK.Text = "ERR"
                If cusr Is Nothing Then cusr = C048
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGCC323", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C572.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                C572MK.Text = "ERR"
                If cusr Is Nothing Then cusr = C572
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGCC324", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C580.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                C580MK.Text = "ERR"
                If cusr Is Nothing Then cusr = C580
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGCC325", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C561.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                C561MK.Text = "ERR"
                If cusr Is Nothing Then cusr = C561
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGCC326", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                C564.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                C564MK.Text = "ERR"
                If cusr Is Nothing Then cusr = C564
                nerr = nerr + 1
            End If
            '要注意データ（△：前年同月比）は ERR の付いていない項目に CHK を付ける
            Dim 注意() As String = {"EGCC364", "EGCC365", "EGCC366", "EGCC367", "EGCC368", "EGCC369", "EGCC370", "EGCC371"}
            ' The three arrays are parallel by index. The eight codes map two to each of four
            ' fields, so one field can add 2 to nerr.
            Dim 注意項目() As TextBox = {C036, C036, C048, C048, C069, C069, C074, C074}
            Dim 注意印() As Label = {C36MK, C36MK, C48MK, C48MK, C69MK, C69MK, C74MK, C74MK}
            For i As Integer = 0 To 注意.Length - 1
                If cm.Exist(1, 注意(i), "GNERR", "ERRCD", "正誤 = '△'") = True Then
                    注意項目(i).BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                    ' A label already set to "ERR" keeps it. For example, with EGCC321 as × and
                    ' EGCC364 as △, C36MK stays "ERR" and nerr rises by 2 for C036.
                    If 注意印(i).Text = "" Then 注意印(i).Text = "CHK"
                    If cusr Is Nothing Then cusr = 注意項目(i)
                    nerr = nerr + 1
                End If
            Next
            エラー表示.Visible = True
            エラー数.Text = CStr(nerr)
            エラー表示.Text = "エラー　" & nerr.ToString("#0") & " 件"
            ' Focus goes to the first flagged field, whether the flag was × or △. With no flags,
            ' focus is unchanged.
            If cusr IsNot Nothing Then cusr.Focus()
            ' The flag is written back into the session Param object before the error-list window
            ' opens.
            pm.gikbn1 = 1
            Session("Param") = pm
            Call Window_Open("GPRINT.aspx?P=ERR1", "印刷画面")
            rtn = True
        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
            ' On failure the colours are reset, but the marker labels may already hold values set
            ' before the error.
            Call BkColorReset()
        Finally
            chk.Close()
        End Try
        Return rtn
    End Function

    ''' <summary>
    ''' The result is ignored, because Data_Check reports its own errors.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Call Data_Check()
    End Sub

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        ' Gamen_Check runs before any database work, and a False result stops the save.
        If Gamen_Check() = False Then
            Exit Sub
        End If
        ' Data_Update shows its own message on failure, so this handler only stops.
        If Data_Update() = False Then
            Exit Sub
        End If
        戻るボタン.OnClientClick = ""
        Call JMsgBox("データ登録", "入力したデータを登録しました。")
        戻るボタン.Focus()
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The PDF follows the same 1–887 insurer range that picks 様式３ over 様式９.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
            Call Window_Open("PDF/GC0画52.pdf", "計算式表示")
        Else
            Call Window_Open("PDF/GC0画52S.pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' 表 tbl にキー行（年度・年月・都道府県・保険者・区分・チェックキー）を追加する INSERT。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Prm(ByVal tbl As String, ByRef prm As Object()) As String
        ' The order of prm matches the six placeholders, NENDO through CHKKEY. SEL and CDATE are
        ' literals in the SQL.
        prm = New Object() {gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gdiv, gchkkey}
        Return "INSERT INTO " & tbl & " (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, CDATE) VALUES (?, ?, ?, ?, ?, ?, 0, now())"
    End Function

    ''' <summary>
    ''' 表 tbl の項目（列名, テキストボックス＝数値 または 文字列）を更新する UPDATE。値は prm に入る。
    ''' UPDCHK が読んだとき（oldchk）のままの行だけを新しい UPDCHK（gupdchk(0)）にし、その行を返す（0 行は他のユーザが更新済）
    ''' </summary>
    Private Function Sql_Update_Prm(ByVal tbl As String, ByVal 項目(,) As Object, ByVal oldchk As String, ByRef prm As Object()) As String
        ' The first placeholder is the new stamp, so gupdchk(0) goes first in p.
        Dim Sql As String = "WITH u AS (UPDATE " & tbl & " SET UPDCHK = ?"
        Dim p As New List(Of Object) From {gupdchk(0)}
        ' GetUpperBound(0) is the last row index, so 16 pairs loop from 0 to 15.
        For i As Integer = 0 To 項目.GetUpperBound(0)
            Sql &= ", " & 項目(i, 0) & " = ?"
            ' An empty or non-numeric TextBox makes Decimal.Parse throw a FormatException, which
            ' the caller's Catch handles.
            p.Add(If(TypeOf 項目(i, 1) Is TextBox, Decimal.Parse(項目(i, 1).Text), 項目(i, 1)))
        Next
        ' The WHERE placeholders come after all the SET placeholders. For the 24 pairs of GETUC0,
        ' the list holds 1 + 24 + 4 = 29 values.
        Sql &= " WHERE TCD = ? AND HCD = ? AND TUKI = ? AND UPDCHK = ? RETURNING UPDCHK) SELECT UPDCHK FROM u"
        ' TUKI is matched against gﾈﾝｹﾞﾂ as a parameter, and oldchk is the stamp stored for this
        ' table.
        p.AddRange(New Object() {gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, oldchk})
        prm = p.ToArray
        Return Sql
    End Function

End Class
