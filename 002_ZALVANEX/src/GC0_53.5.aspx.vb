' Backs an ASP.NET data-entry page that shows and saves one month's figures for one prefecture
' code (TCD) and insurer code (HCD), spread across five tables, GETUC0 and GETUC02 to GETUC05,
' which share the keys TCD, HCD and TUKI. Page_Load copies the session's Param object into page
' fields. On first load it sets up the controls and calls Data_Set, which reads the joined row
' through Sql_Select_Set; when no row exists, Data_Insert first adds a key row to each of the five
' tables in one transaction, and the row is read again. Saving runs Gamen_Check and then
' Data_Update, which sends one UPDATE per table, built by Sql_Update_Prm, inside a single
' transaction. Concurrency rests on the UPDCHK stamps kept in gupdchk and in the "UpdChk" session
' entry: each UPDATE matches only a row whose stamp is unchanged, and any miss rolls back all
' five.
Imports System.Data.SqlClient

Partial Public Class GC0画53
    Inherits System.Web.UI.Page

    '画面表示データ取得抽出条件作成
    '戻り値    : string    SQL文（条件指定）
    '機能      : 画面表示対象データ抽出条件を指定するＳＱＬ文を作成する
    Private Function Sql_Select_Set() As String
        ' The statement is built from the page fields that Page_Load copies from the session, so
        ' it has to be called after those assignments. Data_Set calls it twice when it must first
        ' insert the missing row.
        Dim strSQL As String = ""

        ' Every column is aliased with its table prefix, such as tb2_G0C438. This keeps the five
        ' same-named UPDCHK columns apart in the result and gives each figure a unique name. Code
        ' reading the result must use these aliases.
        strSQL = "select "
        ' The four key columns come from tb1 alone. The joins force the other tables to hold the
        ' same TCD, HCD and TUKI, so reading them again would add nothing.
        strSQL += " tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.TCD as tb1_TCD"
        ' tb1 contributes 24 figure columns: 075 to 083, 087 to 089, 107 to 112, 084 to 086 and
        ' 090 to 092. They are deliberately not in numeric order.
        strSQL += ",tb1.G0C075 as tb1_G0C075"
        strSQL += ",tb1.G0C076 as tb1_G0C076"
        strSQL += ",tb1.G0C077 as tb1_G0C077"
        strSQL += ",tb1.G0C078 as tb1_G0C078"
        strSQL += ",tb1.G0C079 as tb1_G0C079"
        strSQL += ",tb1.G0C080 as tb1_G0C080"
        strSQL += ",tb1.G0C081 as tb1_G0C081"
        strSQL += ",tb1.G0C082 as tb1_G0C082"
        strSQL += ",tb1.G0C083 as tb1_G0C083"
        strSQL += ",tb1.G0C087 as tb1_G0C087"
        strSQL += ",tb1.G0C088 as tb1_G0C088"
        strSQL += ",tb1.G0C089 as tb1_G0C089"
        strSQL += ",tb1.G0C107 as tb1_G0C107"
        strSQL += ",tb1.G0C108 as tb1_G0C108"
        strSQL += ",tb1.G0C109 as tb1_G0C109"
        strSQL += ",tb1.G0C110 as tb1_G0C110"
        strSQL += ",tb1.G0C111 as tb1_G0C111"
        strSQL += ",tb1.G0C112 as tb1_G0C112"
        strSQL += ",tb1.G0C084 as tb1_G0C084"
        strSQL += ",tb1.G0C085 as tb1_G0C085"
        strSQL += ",tb1.G0C086 as tb1_G0C086"
        strSQL += ",tb1.G0C090 as tb1_G0C090"
        strSQL += ",tb1.G0C091 as tb1_G0C091"
        strSQL += ",tb1.G0C092 as tb1_G0C092"
        ' The three MSG columns are the only text values in the row. Sql_Update_Set_01 writes them
        ' back from MSG301 to MSG303 as strings, while every G0C figure is parsed to Decimal.
        strSQL += ",tb1.MSG301 as tb1_MSG301"
        strSQL += ",tb1.MSG302 as tb1_MSG302"
        strSQL += ",tb1.MSG303 as tb1_MSG303"
        ' tb2 through tb5 each add 24 columns in one shape. For tb2 that is 438 to 446, 450 to
        ' 458, 447 to 449, then 459 to 461. tb3 starts at 462, tb4 at 486 and tb5 at 603.
        strSQL += ",tb2.G0C438 as tb2_G0C438"
        strSQL += ",tb2.G0C439 as tb2_G0C439"
        strSQL += ",tb2.G0C440 as tb2_G0C440"
        strSQL += ",tb2.G0C441 as tb2_G0C441"
        strSQL += ",tb2.G0C442 as tb2_G0C442"
        strSQL += ",tb2.G0C443 as tb2_G0C443"
        strSQL += ",tb2.G0C444 as tb2_G0C444"
        strSQL += ",tb2.G0C445 as tb2_G0C445"
        strSQL += ",tb2.G0C446 as tb2_G0C446"
        strSQL += ",tb2.G0C450 as tb2_G0C450"
        strSQL += ",tb2.G0C451 as tb2_G0C451"
        strSQL += ",tb2.G0C452 as tb2_G0C452"
        strSQL += ",tb2.G0C453 as tb2_G0C453"
        strSQL += ",tb2.G0C454 as tb2_G0C454"
        strSQL += ",tb2.G0C455 as tb2_G0C455"
        strSQL += ",tb2.G0C456 as tb2_G0C456"
        strSQL += ",tb2.G0C457 as tb2_G0C457"
        strSQL += ",tb2.G0C458 as tb2_G0C458"
        strSQL += ",tb2.G0C447 as tb2_G0C447"
        strSQL += ",tb2.G0C448 as tb2_G0C448"
        strSQL += ",tb2.G0C449 as tb2_G0C449"
        strSQL += ",tb2.G0C459 as tb2_G0C459"
        strSQL += ",tb2.G0C460 as tb2_G0C460"
        strSQL += ",tb2.G0C461 as tb2_G0C461"
        strSQL += ",tb3.G0C462 as tb3_G0C462"
        strSQL += ",tb3.G0C463 as tb3_G0C463"
        strSQL += ",tb3.G0C464 as tb3_G0C464"
        strSQL += ",tb3.G0C465 as tb3_G0C465"
        strSQL += ",tb3.G0C466 as tb3_G0C466"
        strSQL += ",tb3.G0C467 as tb3_G0C467"
        strSQL += ",tb3.G0C468 as tb3_G0C468"
        strSQL += ",tb3.G0C469 as tb3_G0C469"
        strSQL += ",tb3.G0C470 as tb3_G0C470"
        strSQL += ",tb3.G0C474 as tb3_G0C474"
        strSQL += ",tb3.G0C475 as tb3_G0C475"
        strSQL += ",tb3.G0C476 as tb3_G0C476"
        strSQL += ",tb3.G0C477 as tb3_G0C477"
        strSQL += ",tb3.G0C478 as tb3_G0C478"
        strSQL += ",tb3.G0C479 as tb3_G0C479"
        strSQL += ",tb3.G0C480 as tb3_G0C480"
        strSQL += ",tb3.G0C481 as tb3_G0C481"
        strSQL += ",tb3.G0C482 as tb3_G0C482"
        strSQL += ",tb3.G0C471 as tb3_G0C471"
        strSQL += ",tb3.G0C472 as tb3_G0C472"
        strSQL += ",tb3.G0C473 as tb3_G0C473"
        strSQL += ",tb3.G0C483 as tb3_G0C483"
        strSQL += ",tb3.G0C484 as tb3_G0C484"
        strSQL += ",tb3.G0C485 as tb3_G0C485"
        strSQL += ",tb4.G0C486 as tb4_G0C486"
        strSQL += ",tb4.G0C487 as tb4_G0C487"
        strSQL += ",tb4.G0C488 as tb4_G0C488"
        strSQL += ",tb4.G0C489 as tb4_G0C489"
        strSQL += ",tb4.G0C490 as tb4_G0C490"
        strSQL += ",tb4.G0C491 as tb4_G0C491"
        strSQL += ",tb4.G0C492 as tb4_G0C492"
        strSQL += ",tb4.G0C493 as tb4_G0C493"
        strSQL += ",tb4.G0C494 as tb4_G0C494"
        strSQL += ",tb4.G0C498 as tb4_G0C498"
        strSQL += ",tb4.G0C499 as tb4_G0C499"
        strSQL += ",tb4.G0C500 as tb4_G0C500"
        strSQL += ",tb4.G0C501 as tb4_G0C501"
        strSQL += ",tb4.G0C502 as tb4_G0C502"
        strSQL += ",tb4.G0C503 as tb4_G0C503"
        strSQL += ",tb4.G0C504 as tb4_G0C504"
        strSQL += ",tb4.G0C505 as tb4_G0C505"
        strSQL += ",tb4.G0C506 as tb4_G0C506"
        strSQL += ",tb4.G0C495 as tb4_G0C495"
        strSQL += ",tb4.G0C496 as tb4_G0C496"
        strSQL += ",tb4.G0C497 as tb4_G0C497"
        strSQL += ",tb4.G0C507 as tb4_G0C507"
        strSQL += ",tb4.G0C508 as tb4_G0C508"
        strSQL += ",tb4.G0C509 as tb4_G0C509"
        strSQL += ",tb5.G0C603 as tb5_G0C603"
        strSQL += ",tb5.G0C604 as tb5_G0C604"
        strSQL += ",tb5.G0C605 as tb5_G0C605"
        strSQL += ",tb5.G0C606 as tb5_G0C606"
        strSQL += ",tb5.G0C607 as tb5_G0C607"
        strSQL += ",tb5.G0C608 as tb5_G0C608"
        strSQL += ",tb5.G0C609 as tb5_G0C609"
        strSQL += ",tb5.G0C610 as tb5_G0C610"
        strSQL += ",tb5.G0C611 as tb5_G0C611"
        strSQL += ",tb5.G0C615 as tb5_G0C615"
        strSQL += ",tb5.G0C616 as tb5_G0C616"
        strSQL += ",tb5.G0C617 as tb5_G0C617"
        strSQL += ",tb5.G0C618 as tb5_G0C618"
        strSQL += ",tb5.G0C619 as tb5_G0C619"
        strSQL += ",tb5.G0C620 as tb5_G0C620"
        strSQL += ",tb5.G0C621 as tb5_G0C621"
        strSQL += ",tb5.G0C622 as tb5_G0C622"
        strSQL += ",tb5.G0C623 as tb5_G0C623"
        strSQL += ",tb5.G0C612 as tb5_G0C612"
        strSQL += ",tb5.G0C613 as tb5_G0C613"
        strSQL += ",tb5.G0C614 as tb5_G0C614"
        strSQL += ",tb5.G0C624 as tb5_G0C624"
        strSQL += ",tb5.G0C625 as tb5_G0C625"
        strSQL += ",tb5.G0C626 as tb5_G0C626"
        ' UPDCHK is taken from each table separately, so each table's value stays available on its
        ' own.
        strSQL += ",tb1.UPDCHK as tb1_UPDCHK"
        strSQL += ",tb2.UPDCHK as tb2_UPDCHK"
        strSQL += ",tb3.UPDCHK as tb3_UPDCHK"
        strSQL += ",tb4.UPDCHK as tb4_UPDCHK"
        strSQL += ",tb5.UPDCHK as tb5_UPDCHK"
        strSQL += " from GETUC0 as tb1"
        ' These are inner joins, so a month missing from any one of the five tables returns no row
        ' at all, even when the other four have it. Each join uses only TCD, HCD and TUKI. NENDO
        ' is read from tb1 alone.
        strSQL += " inner join GETUC02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.TUKI =  tb2.TUKI"
        strSQL += " inner join GETUC03 as tb3 on tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD and tb1.TUKI =  tb3.TUKI"
        strSQL += " inner join GETUC04 as tb4 on tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD and tb1.TUKI =  tb4.TUKI"
        strSQL += " inner join GETUC05 as tb5 on tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD and tb1.TUKI =  tb5.TUKI"
        ' Only tb1 is filtered. The other four tables are tied to it by the join keys, so every
        ' joined row has the same TCD, HCD and TUKI. The two numbers go in without quotes. The
        ' month is quoted, and its text comes from Visual Basic's Date-to-String conversion, so
        ' the literal follows that format.
        strSQL += "  where tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and tb1.TUKI = '" & gﾈﾝｹﾞﾂ & "'"
        ' The statement ends here. Any text appended after this point would form a separate
        ' statement.
        strSQL += ";"

        ' The result is a plain SQL string with the key values written in, unlike the insert and
        ' update statements, which pass their values as ? parameters.
        Return strSQL
    End Function
    ''' <summary>
    ''' 初期表示：セッションの条件（年月・都道府県・保険者）の行を読み（なければ追加して）画面に出す
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Response.Redirect with a single argument ends the current response, so no line below
        ' runs without a Param object in session.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If
        ' These page fields carry the session's selection for the whole request. The SQL builders
        ' and the check key read them directly instead of taking arguments.
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn3 = pm.gskbn3
        ' The check key joins fixed-width pieces: the four-digit fiscal year, the six-digit year
        ' and month, TCD padded to 2 digits, HCD to 3 and gdiv to 2. TCD 5, HCD 12 and gdiv 1 add
        ' "05", "012" and "01", so the key is always 17 characters long.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        ' gupdchk keeps the stamps used by the update checks. Index 0 holds the new stamp being
        ' written, and indexes 1 to 5 hold the stamps expected in GETUC0 to GETUC05. Data_Update
        ' stores the array back under "UpdChk" after each successful save.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = Session("UpdChk")
        End If

        ' Labels, read-only flags and the loaded data are set only on the first request. On
        ' postbacks the controls keep their posted or view-state values, so the figures a user
        ' typed are not overwritten by a reload.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' With gLock equal to 1 the page becomes view-only. The save and check buttons are
            ' hidden, and the unsaved-data confirmation on the back button is removed because
            ' nothing can be saved.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            NENDO.Visible = False
            TUKI.Visible = False
            エラー数.Visible = False
            エラー表示.Visible = False
            '計算で求める項目（背景が薄黄色）は入力させない
            For Each tb As TextBox In {C084, C085, C086, C090, C091, C092, C612, C613, C614, C624, C625, C626, C447, C448, C449, C459, C460, C461, C471, C472, C473, C483, C484, C485, C495, C496, C497, C507, C508, C509, エラー表示}
                ' The list names each computed field from all five tables plus the error text box.
                ' Every one of these computed fields still appears in the Sql_Update_Set lists, so
                ' its value is written back on save like the others.
                tb.ReadOnly = True
            Next
            '保険者（様式３・５・６）は集計表を使わない
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                集計表.Visible = False
            End If
            様式名.Text = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "様式３", "様式９")
            集計表.Text = "集計表"
            ' The HCD range picks how far back the care month lies. Codes 1 to 299, 999 and 0 use
            ' three months, and all other codes use two. With gﾈﾝｹﾞﾂ in month 5, the first group
            ' shows "2月診療分" and the others show "3月診療分".
            If (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Then
                診療月.Text = gﾈﾝｹﾞﾂ.AddMonths(-3).ToString("M月") & "診療分"
            Else
                診療月.Text = gﾈﾝｹﾞﾂ.AddMonths(-2).ToString("M月") & "診療分"
            End If
            診療月.Visible = False
            年月.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　：　" & cm.GetWareki(gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) & "年" & gﾈﾝｹﾞﾂ.ToString("M月") & "（" & 診療月.Text & "）"
            ' The "00" and "000" formats pad the codes, so TCD 5 shows as "05" and HCD 12 as
            ' "012".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            '都道府県名・保険者名
            Dim mdb As New OdbcDbIf
            ' The lookup opens its own connection and releases it at once, separate from the one
            ' Data_Set opens below.
            mdb.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Both names come from scalar subqueries in one SELECT with no FROM clause, so the
            ' result has one row even when a code is absent from a master table. A missing name is
            ' returned as DBNull, and its ToString below gives an empty label.
            Dim mdt As DataTable = mdb.ExecuteParam("SELECT (SELECT TNM FROM 都道府県ﾏｽﾀ WHERE TCD = ?), (SELECT HNM FROM 保険者マスタ WHERE TCD = ? AND HCD = ?)", gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
            mdb.Dispose()
            TNM.Text = mdt.Rows(0)(0).ToString
            HNM.Text = mdt.Rows(0)(1).ToString
            ' NENDO and TUKI are hidden, but they keep the two dates in a fixed yyyy/MM/dd text
            ' form on the page.
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            TUKI.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM/dd")

            ' The Boolean result is ignored. A failure has already been reported by JMsgBox inside
            ' Data_Set.
            Call Data_Set()
        End If
    End Sub

    ''' <summary>
    ''' 行を読んで画面に出す。なければ空の行を追加して読み直す
    ''' </summary>
    Private Function Data_Set() As Boolean
        ' The reader starts as Nothing so the name exists before the Try block, where the first
        ' query assigns it.
        Dim dbReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim odbcDB As New OdbcDbIf
        Dim Success As Boolean = False
        Try
            odbcDB.Connect("kokuho", "kokuho", "kokuho", -1)
            ' The select returns at most one row, because tb1 is filtered on all three join keys,
            ' so a single Read is enough.
            dbReader = odbcDB.ExecuteSql2(Sql_Select_Set(), -1)
            If dbReader.HasRows Then
                dbReader.Read()
                Call Gamen_Set(dbReader)
            Else
                ' The reader is released before the insert, because Data_Insert works on a
                ' separate connection and the reader is reassigned by the second query.
                dbReader.Dispose()
                Call Data_Insert()
                ' If the insert fails, for example because another request has just added the row,
                ' Data_Insert shows its own message. This second read then shows whatever row
                ' exists, or leaves the controls unfilled when there is still none.
                dbReader = odbcDB.ExecuteSql2(Sql_Select_Set(), -1)
                If dbReader.HasRows Then
                    dbReader.Read()
                    Call Gamen_Set(dbReader)
                End If
            End If
            dbReader.Dispose()
            odbcDB.Disconnect()
            ' Success only means the queries raised no exception. It stays True even when the
            ' second read finds no row.
            Success = True
        Catch ex As Exception
            ' Any error is reported to the user, and the method returns False. Finally still
            ' disposes the connection object.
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
        Dim odbcDB As New OdbcDbIf
        Dim Trans As Boolean = False
        Dim Success As Boolean = False
        Try
            odbcDB.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Trans marks that a transaction may be open, so the Catch block rolls back and
            ' disconnects only after the connection has been made.
            Trans = True
            odbcDB.BeginTransaction()
            Dim prm As Object() = Nothing
            ' VB evaluates arguments left to right. Sql_Insert_Set_01 fills prm through ByRef
            ' before the second argument reads it, so each statement runs with the parameters
            ' built for it. The same prm variable is then refilled for the next table.
            odbcDB.ExecuteParam(Sql_Insert_Set_01(prm), prm)
            odbcDB.ExecuteParam(Sql_Insert_Set_02(prm), prm)
            odbcDB.ExecuteParam(Sql_Insert_Set_03(prm), prm)
            odbcDB.ExecuteParam(Sql_Insert_Set_04(prm), prm)
            odbcDB.ExecuteParam(Sql_Insert_Set_05(prm), prm)
            ' All five inserts commit together. If any one fails, none of the key rows stay
            ' behind, and the next Data_Set finds no row again.
            odbcDB.CommitTransaction()
            odbcDB.Disconnect()
            Success = True
        Catch ex As Exception
            If Trans Then
                odbcDB.RollbackTransaction()
                odbcDB.Disconnect()
            End If
            ' The same fixed message is shown whatever the cause, since the exception text is not
            ' used.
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
        Dim transdt As Date = Date.Now
        ' The new stamp is the date and time to the second (19 characters) followed by three
        ' millisecond digits, 22 characters in all. Substring keeps the first 20, so only the
        ' tenths-of-a-second digit of the milliseconds remains. This one stamp is written to all
        ' five tables.
        gupdchk(0) = transdt.ToString("yyyy/MM/dd HH:mm:ss") & transdt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            odbcDB.Connect("kokuho", "kokuho", "kokuho", -1)
            Trans = True
            odbcDB.BeginTransaction()
            Dim prm As Object() = Nothing
            Dim sql As String
            sql = Sql_Update_Set_01(prm)
            ' The UPDATE runs inside a WITH clause that selects the RETURNING values, so
            ' ExecuteParam gets a table back. Zero rows means the key row is gone or its UPDCHK no
            ' longer matches the stamp held for that table, and the exception rolls back every
            ' table already updated.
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
            ' The stamps in indexes 1 to 5 change only after the commit succeeds. This way a
            ' rolled-back save keeps the old expectations, and a later save from this page
            ' compares against the stamp it just wrote.
            odbcDB.CommitTransaction()
            odbcDB.Disconnect()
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
            ' Besides the concurrency message, this also reports a Decimal.Parse failure from a
            ' text box that is empty or not a number. That error comes from inside the
            ' Sql_Update_Set calls after the transaction has begun.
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
        ' The five insert builders differ only in the table name. All five tables get the same key
        ' values from Sql_Insert_Prm.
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
        ' This list holds 24 figures plus the three MSG texts. That gives Sql_Update_Prm 27 SET
        ' columns after UPDCHK, so the statement has 1 + 27 + 4 = 32 parameters. gupdchk(1) is the
        ' stamp expected for GETUC0.
        Return Sql_Update_Prm("GETUC0", New Object(,) {
            {"G0C075", C075},
            {"G0C076", C076},
            {"G0C077", C077},
            {"G0C078", C078},
            {"G0C079", C079},
            {"G0C080", C080},
            {"G0C081", C081},
            {"G0C082", C082},
            {"G0C083", C083},
            {"G0C084", C084},
            {"G0C085", C085},
            {"G0C086", C086},
            {"G0C087", C087},
            {"G0C088", C088},
            {"G0C089", C089},
            {"G0C107", C107},
            {"G0C108", C108},
            {"G0C109", C109},
            {"G0C110", C110},
            {"G0C111", C111},
            {"G0C112", C112},
            {"G0C090", C090},
            {"G0C091", C091},
            {"G0C092", C092},
            {"MSG301", MSG301.Text},
            {"MSG302", MSG302.Text},
            {"MSG303", MSG303.Text}}, gupdchk(1), prm)
    End Function

    ''' <summary>
    ''' GETUC02 の画面項目を更新する UPDATE（値は prm）。UPDCHK が読んだときのままの行だけを更新する
    ''' </summary>
    Private Function Sql_Update_Set_02(ByRef prm As Object()) As String
        ' The 24 columns are listed in numeric order here, unlike in the select. Order only
        ' matters in that the placeholders and prm values built from this list stay aligned.
        ' gupdchk(2) is the stamp expected for GETUC02.
        Return Sql_Update_Prm("GETUC02", New Object(,) {
            {"G0C438", C438},
            {"G0C439", C439},
            {"G0C440", C440},
            {"G0C441", C441},
            {"G0C442", C442},
            {"G0C443", C443},
            {"G0C444", C444},
            {"G0C445", C445},
            {"G0C446", C446},
            {"G0C447", C447},
            {"G0C448", C448},
            {"G0C449", C449},
            {"G0C450", C450},
            {"G0C451", C451},
            {"G0C452", C452},
            {"G0C453", C453},
            {"G0C454", C454},
            {"G0C455", C455},
            {"G0C456", C456},
            {"G0C457", C457},
            {"G0C458", C458},
            {"G0C459", C459},
            {"G0C460", C460},
            {"G0C461", C461}}, gupdchk(2), prm)
    End Function

    ''' <summary>
    ''' GETUC03 の画面項目を更新する UPDATE（値は prm）。UPDCHK が読んだときのままの行だけを更新する
    ''' </summary>
    Private Function Sql_Update_Set_03(ByRef prm As Object()) As String
        ' gupdchk(3) is the stamp expected for GETUC03. With 24 items the statement carries 29
        ' parameters.
        Return Sql_Update_Prm("GETUC03", New Object(,) {
            {"G0C462", C462},
            {"G0C463", C463},
            {"G0C464", C464},
            {"G0C465", C465},
            {"G0C466", C466},
            {"G0C467", C467},
            {"G0C468", C468},
            {"G0C469", C469},
            {"G0C470", C470},
            {"G0C471", C471},
            {"G0C472", C472},
            {"G0C473", C473},
            {"G0C474", C474},
            {"G0C475", C475},
            {"G0C476", C476},
            {"G0C477", C477},
            {"G0C478", C478},
            {"G0C479", C479},
            {"G0C480", C480},
            {"G0C481", C481},
            {"G0C482", C482},
            {"G0C483", C483},
            {"G0C484", C484},
            {"G0C485", C485}}, gupdchk(3), prm)
    End Function

    ''' <summary>
    ''' GETUC04 の画面項目を更新する UPDATE（値は prm）。UPDCHK が読んだときのままの行だけを更新する
    ''' </summary>
    Private Function Sql_Update_Set_04(ByRef prm As Object()) As String
        ' gupdchk(4) is the stamp expected for GETUC04. With 24 items the statement carries 29
        ' parameters.
        Return Sql_Update_Prm("GETUC04", New Object(,) {
            {"G0C486", C486},
            {"G0C487", C487},
            {"G0C488", C488},
            {"G0C489", C489},
            {"G0C490", C490},
            {"G0C491", C491},
            {"G0C492", C492},
            {"G0C493", C493},
            {"G0C494", C494},
            {"G0C495", C495},
            {"G0C496", C496},
            {"G0C497", C497},
            {"G0C498", C498},
            {"G0C499", C499},
            {"G0C500", C500},
            {"G0C501", C501},
            {"G0C502", C502},
            {"G0C503", C503},
            {"G0C504", C504},
            {"G0C505", C505},
            {"G0C506", C506},
            {"G0C507", C507},
            {"G0C508", C508},
            {"G0C509", C509}}, gupdchk(4), prm)
    End Function

    ''' <summary>
    ''' GETUC05 の画面項目を更新する UPDATE（値は prm）。UPDCHK が読んだときのままの行だけを更新する
    ''' </summary>
    Private Function Sql_Update_Set_05(ByRef prm As Object()) As String
        ' gupdchk(5) is the stamp expected for GETUC05. With 24 items the statement carries 29
        ' parameters.
        Return Sql_Update_Prm("GETUC05", New Object(,) {
            {"G0C603", C603},
            {"G0C604", C604},
            {"G0C605", C605},
            {"G0C606", C606},
            {"G0C607", C607},
            {"G0C608", C608},
            {"G0C609", C609},
            {"G0C610", C610},
            {"G0C611", C611},
            {"G0C612", C612},
            {"G0C613", C613},
            {"G0C614", C614},
            {"G0C615", C615},
            {"G0C616", C616},
            {"G0C617", C617},
            {"G0C618", C618},
            {"G0C619", C619},
            {"G0C620", C620},
            {"G0C621", C621},
            {"G0C622", C622},
            {"G0C623", C623},
            {"G0C624", C624},
            {"G0C625", C625},
            {"G0C626", C626}}, gupdchk(5), prm)
    End Function

    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Call Data_Check()
    End Sub

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        ' Screen validation comes first, so input that fails it never opens a database
        ' transaction.
        If Gamen_Check() = False Then
            Exit Sub
        End If
        If Data_Update() = False Then
            Exit Sub
        End If
        戻るボタン.OnClientClick = ""
        Call JMsgBox("データ登録", "入力したデータを登録しました。")
        戻るボタン.Focus()
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The same HCD range of 1 to 887 that chooses the form label on load also chooses which
        ' PDF of formulas opens.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
            Call Window_Open("PDF/GC0画53.pdf", "計算式表示")
        Else
            Call Window_Open("PDF/GC0画53S.pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' 表 tbl にキー行（年度・年月・都道府県・保険者・区分・チェックキー）を追加する INSERT。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Prm(ByVal tbl As String, ByRef prm As Object()) As String
        ' The six values line up with the six ? placeholders. SEL is fixed at 0, CDATE takes the
        ' database server's now(), and any column not named gets its table default. Each call
        ' replaces prm with a new array.
        prm = New Object() {gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gdiv, gchkkey}
        Return "INSERT INTO " & tbl & " (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, CDATE) VALUES (?, ?, ?, ?, ?, ?, 0, now())"
    End Function

    ''' <summary>
    ''' 表 tbl の項目（列名, テキストボックス＝数値 または 文字列）を更新する UPDATE。値は prm に入る。
    ''' UPDCHK が読んだとき（oldchk）のままの行だけを新しい UPDCHK（gupdchk(0)）にし、その行を返す（0 行は他のユーザが更新済）
    ''' </summary>
    Private Function Sql_Update_Prm(ByVal tbl As String, ByVal 項目(,) As Object, ByVal oldchk As String, ByRef prm As Object()) As String
        ' Setting UPDCHK comes first, so the new stamp gupdchk(0) is always the first parameter.
        Dim Sql As String = "WITH u AS (UPDATE " & tbl & " SET UPDCHK = ?"
        Dim p As New List(Of Object) From {gupdchk(0)}
        ' Row i of 項目 holds a column name at index 0 and a value source at index 1. Each row adds
        ' one "name = ?" and exactly one parameter, which keeps placeholders and values in the
        ' same order.
        For i As Integer = 0 To 項目.GetUpperBound(0)
            Sql &= ", " & 項目(i, 0) & " = ?"
            ' A TextBox is read as Decimal.Parse of its text, using the current culture. Any other
            ' value, such as the MSG strings, is passed unchanged.
            p.Add(If(TypeOf 項目(i, 1) Is TextBox, Decimal.Parse(項目(i, 1).Text), 項目(i, 1)))
        Next
        ' The WHERE clause matches on TCD, HCD and TUKI, the same keys the select joins on; NENDO
        ' and DIV play no part. RETURNING inside the WITH clause makes the statement return one
        ' row per updated row, which Data_Update counts.
        Sql &= " WHERE TCD = ? AND HCD = ? AND TUKI = ? AND UPDCHK = ? RETURNING UPDCHK) SELECT UPDCHK FROM u"
        ' These four values fill the WHERE placeholders in order. gﾈﾝｹﾞﾂ goes in here as a Date
        ' parameter, while the select writes it as quoted text. oldchk is last, so a row is
        ' updated only while it still carries the stamp this page expects.
        p.AddRange(New Object() {gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, oldchk})
        prm = p.ToArray
        Return Sql
    End Function

End Class
