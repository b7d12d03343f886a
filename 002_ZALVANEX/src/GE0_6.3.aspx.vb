' Lets a user view, recalculate, check and save one GETUE0 row, picked by prefecture code, insurer
' code, fiscal year and month taken from Session("Param"). On the first load Page_Load fills the
' header and calls Data_Set, which reads the row through Sql_Select_Set; if no row exists it
' inserts a key-only row with Data_Insert and reads again. The register button runs Gamen_Check,
' which normalises the inputs and recalculates the derived boxes, then Data_Update. Data_Update
' saves through Sql_Update_Prm and only succeeds while the stored UPDCHK still equals gupdchk(1).
' The back button either updates the status through GanClass or deletes the inserted row, and uses
' 戻るボタン.OnClientClick, kept across postbacks, to tell whether the data was saved.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class GE0画6
    Inherits System.Web.UI.Page
    '*** 変数宣言 *****************************************************************************

    ''' <summary>
    ''' Builds the read of one GETUE0 row set for the code pair and period held in the four fields.
    ''' Those fields must be assigned first; unassigned ones stay 0 and DateTime.MinValue, and are
    ''' filtered on as such.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim pSql_Select_Str As String = ""

        pSql_Select_Str = "select "
        ' Every column is aliased with a tb1_ prefix, so the result columns carry those names
        ' rather than the bare column names. Anything reading the result by column name must use
        ' the alias.
        pSql_Select_Str += " tb1.NENDO as tb1_NENDO"
        pSql_Select_Str += ",tb1.TUKI as tb1_TUKI"
        pSql_Select_Str += ",tb1.TCD as tb1_TCD"
        pSql_Select_Str += ",tb1.HCD as tb1_HCD"
        pSql_Select_Str += ",tb1.G0E183 as tb1_G0E183"
        pSql_Select_Str += ",tb1.G0E029 as tb1_G0E029"
        pSql_Select_Str += ",tb1.G0E040 as tb1_G0E040"
        pSql_Select_Str += ",tb1.G0E041 as tb1_G0E041"
        pSql_Select_Str += ",tb1.G0E043 as tb1_G0E043"
        pSql_Select_Str += ",tb1.G0E045 as tb1_G0E045"
        pSql_Select_Str += ",tb1.G0E136 as tb1_G0E136"
        pSql_Select_Str += ",tb1.G0E050 as tb1_G0E050"
        pSql_Select_Str += ",tb1.G0E051 as tb1_G0E051"
        pSql_Select_Str += ",tb1.G0E137 as tb1_G0E137"
        pSql_Select_Str += ",tb1.G0E049 as tb1_G0E049"
        pSql_Select_Str += ",tb1.G0E048 as tb1_G0E048"
        pSql_Select_Str += ",tb1.G0E054 as tb1_G0E054"
        pSql_Select_Str += ",tb1.G0E055 as tb1_G0E055"
        pSql_Select_Str += ",tb1.G0E056 as tb1_G0E056"
        pSql_Select_Str += ",tb1.G0E057 as tb1_G0E057"
        pSql_Select_Str += ",tb1.G0E138 as tb1_G0E138"
        pSql_Select_Str += ",tb1.G0E067 as tb1_G0E067"
        pSql_Select_Str += ",tb1.G0E068 as tb1_G0E068"
        pSql_Select_Str += ",tb1.G0E069 as tb1_G0E069"
        pSql_Select_Str += ",tb1.G0E066 as tb1_G0E066"
        pSql_Select_Str += ",tb1.G0E071 as tb1_G0E071"
        pSql_Select_Str += ",tb1.G0E072 as tb1_G0E072"
        pSql_Select_Str += ",tb1.G0E073 as tb1_G0E073"
        pSql_Select_Str += ",tb1.G0E074 as tb1_G0E074"
        pSql_Select_Str += ",tb1.G0E076 as tb1_G0E076"
        pSql_Select_Str += ",tb1.G0E077 as tb1_G0E077"
        pSql_Select_Str += ",tb1.G0E078 as tb1_G0E078"
        pSql_Select_Str += ",tb1.G0E079 as tb1_G0E079"
        pSql_Select_Str += ",tb1.G0E081 as tb1_G0E081"
        pSql_Select_Str += ",tb1.G0E082 as tb1_G0E082"
        pSql_Select_Str += ",tb1.G0E083 as tb1_G0E083"
        pSql_Select_Str += ",tb1.G0E084 as tb1_G0E084"
        pSql_Select_Str += ",tb1.G0E086 as tb1_G0E086"
        pSql_Select_Str += ",tb1.G0E087 as tb1_G0E087"
        pSql_Select_Str += ",tb1.G0E088 as tb1_G0E088"
        pSql_Select_Str += ",tb1.G0E089 as tb1_G0E089"
        pSql_Select_Str += ",tb1.G0E140 as tb1_G0E140"
        pSql_Select_Str += ",tb1.G0E141 as tb1_G0E141"
        pSql_Select_Str += ",tb1.G0E142 as tb1_G0E142"
        pSql_Select_Str += ",tb1.G0E143 as tb1_G0E143"
        pSql_Select_Str += ",tb1.G0E148 as tb1_G0E148"
        pSql_Select_Str += ",tb1.G0E149 as tb1_G0E149"
        pSql_Select_Str += ",tb1.G0E150 as tb1_G0E150"
        pSql_Select_Str += ",tb1.G0E147 as tb1_G0E147"
        pSql_Select_Str += ",tb1.G0E004 as tb1_G0E004"
        pSql_Select_Str += ",tb1.G0E008 as tb1_G0E008"
        pSql_Select_Str += ",tb1.G0E016 as tb1_G0E016"
        pSql_Select_Str += ",tb1.G0E012 as tb1_G0E012"
        pSql_Select_Str += ",tb1.G0E046 as tb1_G0E046"
        pSql_Select_Str += ",tb1.G0E156 as tb1_G0E156"
        pSql_Select_Str += ",tb1.G0E162 as tb1_G0E162"
        pSql_Select_Str += ",tb1.G0E177 as tb1_G0E177"
        pSql_Select_Str += ",tb1.G0E178 as tb1_G0E178"
        pSql_Select_Str += ",tb1.G0E179 as tb1_G0E179"
        pSql_Select_Str += ",tb1.G0E180 as tb1_G0E180"
        pSql_Select_Str += ",tb1.G0E181 as tb1_G0E181"
        pSql_Select_Str += ",tb1.G0E184 as tb1_G0E184"
        pSql_Select_Str += ",tb1.G0E020 as tb1_G0E020"
        pSql_Select_Str += ",tb1.G0E165 as tb1_G0E165"
        pSql_Select_Str += ",tb1.G0E042 as tb1_G0E042"
        pSql_Select_Str += ",tb1.G0E030 as tb1_G0E030"
        pSql_Select_Str += ",tb1.G0E044 as tb1_G0E044"
        pSql_Select_Str += ",tb1.G0E047 as tb1_G0E047"
        pSql_Select_Str += ",tb1.G0E052 as tb1_G0E052"
        pSql_Select_Str += ",tb1.G0E058 as tb1_G0E058"
        pSql_Select_Str += ",tb1.G0E060 as tb1_G0E060"
        pSql_Select_Str += ",tb1.G0E061 as tb1_G0E061"
        pSql_Select_Str += ",tb1.G0E062 as tb1_G0E062"
        pSql_Select_Str += ",tb1.G0E063 as tb1_G0E063"
        pSql_Select_Str += ",tb1.G0E064 as tb1_G0E064"
        pSql_Select_Str += ",tb1.G0E139 as tb1_G0E139"
        pSql_Select_Str += ",tb1.G0E070 as tb1_G0E070"
        pSql_Select_Str += ",tb1.G0E075 as tb1_G0E075"
        pSql_Select_Str += ",tb1.G0E080 as tb1_G0E080"
        pSql_Select_Str += ",tb1.G0E085 as tb1_G0E085"
        pSql_Select_Str += ",tb1.G0E090 as tb1_G0E090"
        pSql_Select_Str += ",tb1.G0E182 as tb1_G0E182"
        pSql_Select_Str += ",tb1.G0E144 as tb1_G0E144"
        ' The rate and message columns follow the report figures and come from the same row.
        pSql_Select_Str += ",tb1.RITU01 as tb1_RITU01"
        pSql_Select_Str += ",tb1.RITU02 as tb1_RITU02"
        pSql_Select_Str += ",tb1.RITU03 as tb1_RITU03"
        pSql_Select_Str += ",tb1.MSG101 as tb1_MSG101"
        pSql_Select_Str += ",tb1.MSG102 as tb1_MSG102"
        pSql_Select_Str += ",tb1.MSG103 as tb1_MSG103"
        ' UPDCHK is the version value that Sql_Update_Prm compares in its WHERE clause when
        ' saving, so it is read together with the figures.
        pSql_Select_Str += ",tb1.UPDCHK as tb1_UPDCHK"
        ' This is a single table with no join, so the result only has rows that exist in GETUE0
        ' for the filter.
        pSql_Select_Str += " from GETUE0 as tb1"
        ' NENDO and TUKI are compared as quoted literals. Their text is whatever VB's
        ' Date-to-String conversion produces, so the match relies on that rendering agreeing with
        ' how the columns are stored or parsed.
        pSql_Select_Str += "  where tb1.TCD = " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                                & "  and  tb1.HCD = " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                                & "  and  tb1.NENDO = '" & Me.gﾈﾝﾄﾞ & "'" _
                                & "  and  tb1.TUKI = '" & Me.gﾈﾝｹﾞﾂ & "'"
        pSql_Select_Str += ";"

        Return pSql_Select_Str
    End Function

    ''' <summary>
    ''' 初期表示：セッションの条件（年月・都道府県・保険者）の行を読み（なければ追加して）画面に出す
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Response.Redirect with only a URL ends the response, so a timed-out session never
        ' reaches the code below.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If
        ' Page fields do not survive between requests, so they are copied from the session object
        ' on every request, postbacks included.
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
        ' The check key joins fixed-width parts. For fiscal year 2023, month 2023-05, prefecture
        ' 1, insurer 5 and div 1 it is "2023" & "202305" & "01" & "005" & "01" =
        ' "20232023050100501". A code wider than its pad width makes the key longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        ' When the session has no entry, gupdchk keeps its declared value. Data_Update stores the
        ' array back here after each successful save.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = Session("UpdChk")
        End If

        ' Control setup runs only on the first request. Postbacks keep these properties through
        ' view state, including the OnClientClick value that the back button later checks.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' A locked period hides saving and checking and drops the confirm prompt, so the back
            ' button leaves at once.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            ' NENDO and TUKI are filled below but stay hidden, so they carry the key dates without
            ' showing them.
            NENDO.Visible = False
            TUKI.Visible = False
            エラー数.Visible = False
            エラー表示.Visible = False
            '計算で求める項目（背景が薄黄色）は入力させない
            For Each tb As TextBox In {E20, E165, E30, E42, E44, E47, E52, E58, E60, E61, E62, E63, E64, E139, E70, E75, E80, E85, E90, E182, E144, E率1, E率2, E率3, エラー表示}
                ' These boxes only show values that Gamen_Check recalculates on the server, so
                ' their text is always overwritten before a save.
                tb.ReadOnly = True
            Next
            '保険者（様式３・５・６）は集計表を使わない
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                集計表.Visible = False
            Else
                ' Codes outside 1–887 (for example 0, 888 or 999) hide the three rate boxes and
                ' the YB fields. The rate lambda in Gamen_Check returns 0.00 for 0, 888 and 999 as
                ' well.
                E率1.Visible = False
                E率2.Visible = False
                E率3.Visible = False
                YB9_1.Visible = False
                YB9_2.Visible = False
                YB10_1.Visible = False
                YB10_2.Visible = False
            End If
            '前年度Ｅ表では当月の項目を出さない
            If gikbn1 = 2 Then
                ' Hidden boxes are still in the update list, so the value they were loaded with is
                ' written back unchanged.
                For Each tb As TextBox In {E04, E08, E12, E16, E20, E162, E165}
                    tb.Visible = False
                Next
            End If
            処理年度.Visible = False
            処理年.Visible = False
            処理月.Visible = False
            前月参照年度.Visible = False
            前月参照年月.Visible = False
            様式名.Text = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "様式５", "様式１１")
            集計表.Text = "集計表"
            年月.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　：　" & cm.GetWareki(gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) & "年" & gﾈﾝｹﾞﾂ.ToString("M月")
            ' Pads the codes for display only: prefecture 1 shows as "01" and insurer 5 as "005".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            '都道府県名・保険者名
            Dim mdb As New OdbcDbIf
            mdb.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Both names come from scalar subqueries in one SELECT, so the query always returns
            ' exactly one row. A missing master entry gives DBNull, which ToString turns into an
            ' empty name rather than an error.
            Dim mdt As DataTable = mdb.ExecuteParam("SELECT (SELECT TNM FROM 都道府県ﾏｽﾀ WHERE TCD = ?), (SELECT HNM FROM 保険者マスタ WHERE TCD = ? AND HCD = ?)", gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
            mdb.Dispose()
            TNM.Text = mdt.Rows(0)(0).ToString
            HNM.Text = mdt.Rows(0)(1).ToString
            ' The dates are shown in yyyy/MM/dd form.
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            TUKI.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM/dd")

            ' The row is loaded only on the first request; on a postback the screen keeps its
            ' posted values.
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
            ' The reader is tied to odbcDB's connection, so it is disposed before Disconnect is
            ' called.
            dbReader = odbcDB.ExecuteSql2(Sql_Select_Set(), -1)
            ' Only the first row is read; the four key columns select a single period.
            If dbReader.HasRows Then
                dbReader.Read()
                Call Gamen_Set(dbReader)
            Else
                ' The empty reader is closed before Data_Insert, which opens its own connection
                ' and transaction.
                dbReader.Dispose()
                Call Data_Insert()
                ' The insert leaves only key columns and defaults, so the same query runs again to
                ' read the new row with its defaults. If the insert failed there are still no
                ' rows, the screen stays unfilled and Success still becomes True.
                dbReader = odbcDB.ExecuteSql2(Sql_Select_Set(), -1)
                If dbReader.HasRows Then
                    dbReader.Read()
                    Call Gamen_Set(dbReader)
                End If
            End If
            dbReader.Dispose()
            odbcDB.Disconnect()
            Success = True
        Catch ex As Exception
            ' Any failure is reported as a browser alert and Data_Set returns False. Disconnect is
            ' skipped, but Dispose in Finally still runs.
            JMsgBox("Data_Set", ex.Message)
        Finally
            odbcDB.Dispose()
        End Try
        Return Success
    End Function

    ''' <summary>
    ''' 空の行を追加する（１つのトランザクション）
    ''' </summary>
    Private Function Data_Insert() As Boolean
        Dim odbcDB As New OdbcDbIf
        Dim Trans As Boolean = False
        Dim Success As Boolean = False
        Try
            odbcDB.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Trans is set only after Connect succeeds, so a connection failure skips the rollback
            ' and disconnect in the handler.
            Trans = True
            odbcDB.BeginTransaction()
            Dim prm As Object() = Nothing
            ' VB evaluates arguments left to right, so Sql_Insert_Set_01 fills prm through ByRef
            ' before prm itself is passed as the values.
            odbcDB.ExecuteParam(Sql_Insert_Set_01(prm), prm)
            odbcDB.CommitTransaction()
            odbcDB.Disconnect()
            Success = True
        Catch ex As Exception
            If Trans Then
                odbcDB.RollbackTransaction()
                odbcDB.Disconnect()
            End If
            ' The fixed message is shown whatever the exception was; ex.Message is not shown.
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
        ' Builds the new version value from the current time. For 2024/05/01 12:34:56.078 the
        ' string is "2024/05/01 12:34:56078" (22 chars), and the cut to 20 chars keeps "2024/05/01
        ' 12:34:560", so only tenths of a second remain.
        gupdchk(0) = transdt.ToString("yyyy/MM/dd HH:mm:ss") & transdt.Millisecond.ToString("000")
        ' gupdchk(0) is set before the Try, so a failed save leaves a new, unused value in element
        ' 0 but leaves gupdchk(1) unchanged. A retry therefore still compares against the value
        ' that was last loaded.
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            odbcDB.Connect("kokuho", "kokuho", "kokuho", -1)
            Trans = True
            odbcDB.BeginTransaction()
            Dim prm As Object() = Nothing
            ' The statement returns one row for each row it updated. Zero rows means UPDCHK no
            ' longer matches gupdchk(1) or the key row is gone, and throwing here sends that case
            ' through the rollback path.
            If odbcDB.ExecuteParam(Sql_Update_Set_01(prm), prm).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            odbcDB.CommitTransaction()
            odbcDB.Disconnect()
            ' After commit the saved value becomes the comparison value, so a second save from the
            ' same screen matches the row it just wrote.
            gupdchk(1) = gupdchk(0)
            ' Stored in the session so the next postback's Page_Load restores both elements.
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
    ''' GETUE0 のキー行を追加する INSERT（項目は表の既定値）。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Set_01(ByRef prm As Object()) As String
        Return Sql_Insert_Prm("GETUE0", prm)
    End Function

    ''' <summary>
    ''' GETUE0 の画面項目を更新する UPDATE（値は prm）。UPDCHK が読んだときのままの行だけを更新する
    ''' </summary>
    Private Function Sql_Update_Set_01(ByRef prm As Object()) As String
        ' Each pair gives a column name and either a TextBox, whose text is parsed as Decimal, or
        ' a plain string that is passed as is. Placeholders and values are built from this same
        ' array, so the pair order sets the parameter order on its own. Gamen_Check must run first
        ' so every TextBox here holds parseable text, and the rate boxes hold values like "50.00".
        Return Sql_Update_Prm("GETUE0", New Object(,) {
            {"G0E004", E04},
            {"G0E008", E08},
            {"G0E012", E12},
            {"G0E016", E16},
            {"G0E162", E162},
            {"G0E020", E20},
            {"G0E165", E165},
            {"G0E156", E156},
            {"G0E040", E40},
            {"G0E183", E183},
            {"G0E041", E41},
            {"G0E029", E29},
            {"G0E042", E42},
            {"G0E030", E30},
            {"G0E043", E43},
            {"G0E177", E177},
            {"G0E136", E136},
            {"G0E044", E44},
            {"G0E184", E184},
            {"G0E045", E45},
            {"G0E046", E46},
            {"G0E047", E47},
            {"G0E048", E48},
            {"G0E049", E49},
            {"G0E050", E50},
            {"G0E051", E51},
            {"G0E052", E52},
            {"G0E137", E137},
            {"G0E054", E54},
            {"G0E055", E55},
            {"G0E056", E56},
            {"G0E057", E57},
            {"G0E058", E58},
            {"G0E138", E138},
            {"G0E060", E60},
            {"G0E061", E61},
            {"G0E062", E62},
            {"G0E063", E63},
            {"G0E064", E64},
            {"G0E139", E139},
            {"G0E066", E66},
            {"G0E067", E67},
            {"G0E068", E68},
            {"G0E069", E69},
            {"G0E070", E70},
            {"G0E071", E71},
            {"G0E072", E72},
            {"G0E073", E73},
            {"G0E074", E74},
            {"G0E075", E75},
            {"G0E076", E76},
            {"G0E077", E77},
            {"G0E078", E78},
            {"G0E079", E79},
            {"G0E080", E80},
            {"G0E081", E81},
            {"G0E082", E82},
            {"G0E083", E83},
            {"G0E084", E84},
            {"G0E085", E85},
            {"G0E086", E86},
            {"G0E087", E87},
            {"G0E088", E88},
            {"G0E089", E89},
            {"G0E090", E90},
            {"G0E178", E178},
            {"G0E179", E179},
            {"G0E180", E180},
            {"G0E181", E181},
            {"G0E182", E182},
            {"G0E140", E140},
            {"G0E141", E141},
            {"G0E142", E142},
            {"G0E143", E143},
            {"G0E144", E144},
            {"RITU01", E率1},
            {"RITU02", E率2},
            {"RITU03", E率3},
            {"G0E148", YB9_1},
            {"G0E149", YB9_2},
            {"G0E150", YB10_1},
            {"G0E147", YB10_2},
            {"MSG101", 備考１01.Text},
            {"MSG102", 備考１02.Text},
            {"MSG103", 備考１03.Text}}, gupdchk(1), prm)
    End Function

    ''' <summary>
    ''' チェック：GE0CHK6 の結果を GNERR に書き、誤り（×）の項目に印を付けてエラーの一覧を開く
    ''' </summary>
    Private Function Data_Check() As Boolean
        ' Backgrounds are reset before new marks are applied, and again if the check fails.
        Call BkColorReset()
        Dim rtn As Boolean = False
        Dim chk As New ClsCheck
        Dim nerr As Integer = 0
        Dim cusr As TextBox = Nothing
        ' chk is opened before its key fields are set, and Close in Finally runs even when a step
        ' throws.
        chk.Open()
        ' Only the key values are handed to ClsCheck. The screen values are not passed or saved
        ' first, so edits not yet registered are not part of what it is given.
        chk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        chk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        chk.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        chk.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        chk.gdiv = gdiv
        Try
            ' The ERR labels from an earlier check are cleared so that only this run's results are
            ' marked.
            E136MK.Text = ""
            E140MK.Text = ""
            E156MK.Text = ""
            E165MK.Text = ""
            E178MK.Text = ""
            E20MK.Text = ""
            E40MK.Text = ""
            E41MK.Text = ""
            E42MK.Text = ""
            E43MK.Text = ""
            E44MK.Text = ""
            E60MK.Text = ""
            E66MK.Text = ""
            E71MK.Text = ""
            E76MK.Text = ""
            E81MK.Text = ""
            E86MK.Text = ""
            ' The cm.Exist lookups below query GNERR, so these three calls must finish first and
            ' in this order.
            chk.GERRW削()
            chk.GE0CHK6(0)
            chk.GNERR作(65)
            ' Each block marks one box red with "ERR" when its error code is recorded with 正誤 '×'.
            ' The first failing block in code order, not screen order, gets the focus.
            If cm.Exist(1, "EGEC021", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E60.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                E60MK.Text = "ERR"
                If cusr Is Nothing Then cusr = E60
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGEC039", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E20.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                E20MK.Text = "ERR"
                If cusr Is Nothing Then cusr = E20
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGEC045", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E42.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                E42MK.Text = "ERR"
                If cusr Is Nothing Then cusr = E42
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGEC047", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E43.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                E43MK.Text = "ERR"
                If cusr Is Nothing Then cusr = E43
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGEC049", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E44.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                E44MK.Text = "ERR"
                If cusr Is Nothing Then cusr = E44
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGEC050", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E136.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                E136MK.Text = "ERR"
                If cusr Is Nothing Then cusr = E136
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGEC056", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E156.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                E156MK.Text = "ERR"
                If cusr Is Nothing Then cusr = E156
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGEC141", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E40.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                E40MK.Text = "ERR"
                If cusr Is Nothing Then cusr = E40
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGEC142", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E41.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                E41MK.Text = "ERR"
                If cusr Is Nothing Then cusr = E41
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGEC143", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                ' E43 is also marked by EGEC047, and E42, E136, E40 and E41 are likewise tied to
                ' two codes each. nerr counts failed codes, not boxes: if EGEC047 and EGEC143 both
                ' fail, E43 is marked once and nerr becomes 2.
                E43.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                E43MK.Text = "ERR"
                If cusr Is Nothing Then cusr = E43
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGEC144", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E42.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                E42MK.Text = "ERR"
                If cusr Is Nothing Then cusr = E42
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGEC134", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E165.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                E165MK.Text = "ERR"
                If cusr Is Nothing Then cusr = E165
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGEC023", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E66.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                E66MK.Text = "ERR"
                If cusr Is Nothing Then cusr = E66
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGEC024", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E71.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                E71MK.Text = "ERR"
                If cusr Is Nothing Then cusr = E71
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGEC025", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E76.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                E76MK.Text = "ERR"
                If cusr Is Nothing Then cusr = E76
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGEC026", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E81.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                E81MK.Text = "ERR"
                If cusr Is Nothing Then cusr = E81
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGEC027", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E86.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                E86MK.Text = "ERR"
                If cusr Is Nothing Then cusr = E86
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGEC051", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E140.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                E140MK.Text = "ERR"
                If cusr Is Nothing Then cusr = E140
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGEC140", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E178.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                E178MK.Text = "ERR"
                If cusr Is Nothing Then cusr = E178
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGEC145", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E136.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                E136MK.Text = "ERR"
                If cusr Is Nothing Then cusr = E136
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGEC146", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E40.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                E40MK.Text = "ERR"
                If cusr Is Nothing Then cusr = E40
                nerr = nerr + 1
            End If
            If cm.Exist(1, "EGEC147", "GNERR", "ERRCD", "正誤 = '×'") = True Then
                E41.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                E41MK.Text = "ERR"
                If cusr Is Nothing Then cusr = E41
                nerr = nerr + 1
            End If
            エラー表示.Visible = True
            エラー数.Text = CStr(nerr)
            エラー表示.Text = "エラー　" & nerr.ToString("#0") & " 件"
            ' Focus goes to the first failing box found above. If nothing failed, focus is left as
            ' it is.
            If cusr IsNot Nothing Then cusr.Focus()
            ' Writing gikbn1 = 1 back to the session also changes what Page_Load reads on later
            ' requests. A value of 2 is what hides the current-month boxes there.
            pm.gikbn1 = 1
            Session("Param") = pm
            ' The print window opens from a startup script when this response reaches the browser,
            ' not at this point on the server.
            Call Window_Open("GPRINT.aspx?P=ERR1", "印刷画面")
            rtn = True
        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
            Call BkColorReset()
        Finally
            chk.Close()
        End Try
        Return rtn
    End Function

    ''' <summary>
    ''' 入力の確認：数値の項目は半角にして数値でなければ 0 にし、桁区切りで表示し直す。備考は桁数で切る
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        Dim FocusItem As Control = Nothing
        Dim boxes() As TextBox = {E04, E08, E12, E16, E162, E20, E165, E156, E40, E183, E41, E29, E42, E30, E43, E177, E136, E44, E184, E45, E46, E47, E48, E49, E50, E51, E52, E137, E54, E55, E56, E57, E58, E138, E60, E61, E62, E63, E64, E139, E66, E67, E68, E69, E70, E71, E72, E73, E74, E75, E76, E77, E78, E79, E80, E81, E82, E83, E84, E85, E86, E87, E88, E89, E90, E178, E179, E180, E181, E182, E140, E141, E142, E143, E144, YB9_1, YB9_2, YB10_1, YB10_2}
        For Each tb As TextBox In boxes
            ' Narrow converts full-width digits and commas to half-width, so "１，２３４" becomes
            ' "1,234" before parsing.
            tb.Text = StrConv(tb.Text, VbStrConv.Narrow)
            ' A blank or non-numeric box becomes "0", and the first such box gets the focus. The
            ' loop still goes on, so every box is normalised before the message is shown.
            If Decimal.TryParse(tb.Text, Nothing) = False Then
                tb.Text = "0"
                If FocusItem Is Nothing Then FocusItem = tb
            Else
                ' Reformats with thousands separators and no decimals, so 1234567 shows as
                ' "1,234,567" and a fraction such as 1234.6 is rounded away to "1,235".
                tb.Text = String.Format("{0:###,###,###,##0}", CDec(tb.Text))
            End If
        Next
        '計算で求める項目（様式５・１１：ClsKousing.GE0更6 と同じ式）
        Dim N = Function(tb As TextBox) Decimal.Parse(tb.Text)
        Dim F = Function(d As Decimal) String.Format("{0:###,###,###,##0}", d)
        ' Order matters: E42 is computed before E44, E44 before E47, and E60 and E61 before the
        ' third rate, because each of these reads the value just written.
        E20.Text = F(N(E12) + N(E16))
        E165.Text = F(N(E162))
        E30.Text = F(N(E156) + N(E183) + N(E29))
        E42.Text = F(N(E40) + N(E41))
        E44.Text = F(N(E42) + N(E43) + N(E136) + N(E177))
        E47.Text = F(N(E44) + N(E184) + N(E45) + N(E46))
        ' E48 = 1,000, E49 = 300 and E51 = 200 give E52 = 500. E50 takes no part in this
        ' difference, though it is summed into E62.
        E52.Text = F(N(E48) - N(E49) - N(E51))
        E58.Text = F(N(E54) - N(E55) - N(E57))
        E60.Text = F(N(E48) + N(E54))
        E61.Text = F(N(E49) + N(E55))
        E62.Text = F(N(E50) + N(E56))
        E63.Text = F(N(E51) + N(E57))
        E64.Text = F(N(E52) + N(E58))
        E139.Text = F(N(E137) + N(E138))
        E70.Text = F(N(E66) - N(E67) + N(E68) + N(E69))
        E75.Text = F(N(E71) - N(E72) + N(E73) + N(E74))
        E80.Text = F(N(E76) - N(E77) + N(E78) + N(E79))
        E85.Text = F(N(E81) - N(E82) + N(E83) + N(E84))
        E90.Text = F(N(E86) - N(E87) + N(E88) + N(E89))
        E182.Text = F(N(E178) - N(E179) + N(E180) + N(E181))
        E144.Text = F(N(E140) - N(E141) + N(E142) + N(E143))
        '率（分子 ÷（分母 − 控除）× 100）：県・市計・組計と分母 0 は 0、絶対値が 999.99 を超えると 999.99（様式５ と同じ）
        Dim 率 = Function(bunsi As Decimal, bunbo As Decimal) As String
                    ' Returns "0.00" for the aggregate codes 0, 888 and 999 and for a zero
                    ' denominator, which also avoids a DivideByZeroException.
                    If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Or bunbo = 0 Then Return String.Format("{0:##0.00}", 0)
                    Dim r As Decimal = bunsi / bunbo * 100
                    ' Both large positive and large negative results become "999.99": 10000 / 5 ×
                    ' 100 = 200000 and −1500 both give "999.99".
                    Return If(Math.Abs(r) > 999.99D, "999.99", String.Format("{0:##0.00}", r))
                End Function
        ' E49 = 300, E48 = 1,000 and E137 = 400 give 300 / (1000 − 400) × 100 = "50.00".
        E率1.Text = 率(N(E49), N(E48) - N(E137))
        E率2.Text = 率(N(E55), N(E54) - N(E138))
        E率3.Text = 率(N(E61), N(E60) - N(E139))
        備考１01.Text = cm.StrCut(備考１01.Text, 備考１01.MaxLength)
        備考１02.Text = cm.StrCut(備考１02.Text, 備考１02.MaxLength)
        備考１03.Text = cm.StrCut(備考１03.Text, 備考１03.MaxLength)
        ' The corrected and recalculated values are already on the screen when False is returned,
        ' so the user sees what would be saved but nothing is written.
        If FocusItem IsNot Nothing Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            FocusItem.Focus()
            Return False
        End If
        Return True
    End Function

    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' Runs the checker against whatever ClsCheck is given; no normalisation or save happens
        ' first.
        Call Data_Check()
    End Sub

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        ' Gamen_Check must succeed before the update, because Sql_Update_Prm parses every TextBox
        ' as Decimal.
        If Gamen_Check() = False Then
            Exit Sub
        End If
        ' On failure Data_Update has already shown its alert, and OnClientClick keeps its confirm
        ' prompt, so the screen still counts as unsaved.
        If Data_Update() = False Then
            Exit Sub
        End If
        戻るボタン.OnClientClick = ""
        Call JMsgBox("データ登録", "入力したデータを登録しました。")
        戻るボタン.Focus()
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The specification PDF shown follows the same 1–887 split as the form name.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
            Call Window_Open("PDF/GE0画6.pdf", "計算式表示")
        Else
            Call Window_Open("PDF/GE0画6S.pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' 戻る：登録済なら状況を進めてログ、登録していなければ（月年有無表の様式のフラグが 0 のとき）追加した行を消す
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' Response.Redirect ends the response, so a locked period leaves here without logging or
        ' deleting anything.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("GMENU11.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        ' An empty OnClientClick, kept in view state, means a save succeeded on this screen. It
        ' starts as the confirm prompt and is cleared only by a successful registration or by a
        ' locked period, which has already left.
        If 戻るボタン.OnClientClick = "" Then
            Dim gs As New GanClass
            ' Codes 1–887 update the status for the single insurer; other codes go through GSK戻
            ' with only the prefecture and month.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                Call gs.GS画(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, 0)
            Else
                Call gs.GSK戻(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ)
            End If
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ｅ表", "")
        Else
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                '前年度Ｅ表（４・５月で年度と年が違う）は FLG08
                Dim flg As String = "FLG05"
                ' The month of gﾈﾝｹﾞﾂ and the years are compared. Fiscal year 2023 with month
                ' 2024-04 selects FLG08; fiscal year 2023 with month 2023-05 keeps FLG05.
                If (gﾈﾝｹﾞﾂ.Month = 4 Or gﾈﾝｹﾞﾂ.Month = 5) And gﾈﾝﾄﾞ.Year <> gﾈﾝｹﾞﾂ.Year Then
                    flg = "FLG08"
                End If
                '月年有無表のフラグが 0 の時のみ、開いたときに追加した行を消す
                Dim odbcDB As New OdbcDbIf
                odbcDB.Connect("kokuho", "kokuho", "kokuho", -1)
                ' The flag column name is one of two fixed strings, while the key values are
                ' passed as parameters.
                Dim dt As DataTable = odbcDB.ExecuteParam("SELECT " & flg & " FROM 月年有無表 WHERE TUKI = ? AND TCD = ? AND HCD = ? AND DIV = 1", gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
                ' No row, an empty value or DBNull all count as 0, because Val("") is 0. In those
                ' cases the row inserted when the screen opened is removed.
                If dt.Rows.Count = 0 OrElse Val(dt.Rows(0)(0).ToString) = 0 Then
                    ' The delete matches the four key columns only, not DIV or UPDCHK.
                    odbcDB.ExecuteParam("DELETE FROM GETUE0 WHERE NENDO = ? AND TUKI = ? AND TCD = ? AND HCD = ?", gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
                End If
                odbcDB.Disconnect()
                odbcDB.Dispose()
            End If
            ' A cancel is logged for every code, but the delete above happens only for codes
            ' 1–887.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ｅ表（キャンセル）", "")
        End If
        ' Both the saved and the cancelled paths end with a redirect to the stored menu, or to
        ' GMENU11.aspx when none is set.
        If gmenu = "" Then
            Response.Redirect("GMENU11.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    ''' <summary>
    ''' pName を別ウィンドウ（名前 pTitle）で開く
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' A new Random gives each registration a numbered key from 00000 to 99998, so more than
        ' one window script can be registered in the same response.
        Dim Id As New Random
        ClientScript.RegisterStartupScript(Me.GetType, "Key" & Id.Next(99999).ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    ''' <summary>
    ''' メッセージボックス表示（pMsg1 と pMsg2 を２行で）
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Line breaks and quotes are removed from pMsg2 so that it cannot end the single-quoted
        ' JavaScript string early.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key "Mess1" is fixed, and ClientScript keeps only the first block registered under a
        ' given type and key, so only the first alert in a response is sent.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

    ''' <summary>
    ''' 表 tbl にキー行（年度・年月・都道府県・保険者・区分・チェックキー）を追加する INSERT。値は prm に入る
    ''' </summary>
    Private Function Sql_Insert_Prm(ByVal tbl As String, ByRef prm As Object()) As String
        ' The values follow the placeholder order NENDO, TUKI, TCD, HCD, DIV, CHKKEY. SEL is fixed
        ' at 0, CDATE comes from the database clock, and every other column takes its table
        ' default.
        prm = New Object() {gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gdiv, gchkkey}
        Return "INSERT INTO " & tbl & " (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, CDATE) VALUES (?, ?, ?, ?, ?, ?, 0, now())"
    End Function

    ''' <summary>
    ''' 表 tbl の項目（列名, テキストボックス＝数値 または 文字列）を更新する UPDATE。値は prm に入る。
    ''' UPDCHK が読んだとき（oldchk）のままの行だけを新しい UPDCHK（gupdchk(0)）にし、その行を返す（0 行は他のユーザが更新済）
    ''' </summary>
    Private Function Sql_Update_Prm(ByVal tbl As String, ByVal 項目(,) As Object, ByVal oldchk As String, ByRef prm As Object()) As String
        ' The UPDATE sits inside a WITH clause whose RETURNING output is selected. This lets
        ' ExecuteParam hand back a table whose row count tells how many rows were changed.
        Dim Sql As String = "WITH u AS (UPDATE " & tbl & " SET UPDCHK = ?"
        ' The first value fills SET UPDCHK = ?, so the row gets the new version value from
        ' gupdchk(0).
        Dim p As New List(Of Object) From {gupdchk(0)}
        For i As Integer = 0 To 項目.GetUpperBound(0)
            Sql &= ", " & 項目(i, 0) & " = ?"
            ' The TextBox check happens per item at run time. A TextBox whose text is not numeric
            ' throws a FormatException here, and Data_Update reports it through its catch.
            p.Add(If(TypeOf 項目(i, 1) Is TextBox, Decimal.Parse(項目(i, 1).Text), 項目(i, 1)))
        Next
        ' The old version value goes in the WHERE clause, so a row saved by someone else since
        ' loading is not matched and the SELECT returns no rows.
        Sql &= " WHERE TCD = ? AND HCD = ? AND NENDO = ? AND TUKI = ? AND UPDCHK = ? RETURNING UPDCHK) SELECT UPDCHK FROM u"
        ' These values must follow the WHERE order TCD, HCD, NENDO, TUKI, UPDCHK, after the SET
        ' values that were added in the loop.
        p.AddRange(New Object() {gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, oldchk})
        prm = p.ToArray
        Return Sql
    End Function

End Class
