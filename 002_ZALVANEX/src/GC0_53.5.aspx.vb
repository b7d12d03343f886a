Imports System.Data.SqlClient

Partial Public Class GC0画53
    Inherits System.Web.UI.Page

    '画面表示データ取得抽出条件作成
    '戻り値    : string    SQL文（条件指定）
    '機能      : 画面表示対象データ抽出条件を指定するＳＱＬ文を作成する
    Private Function Sql_Select_Set() As String
        Dim strSQL As String = ""

        ' Every column is aliased with its table prefix, such as tb2_G0C438. This keeps the five
        ' same-named UPDCHK columns apart in the result and gives each figure a unique name. Code
        ' reading the result must use these aliases.
        strSQL = "select "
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

        Return strSQL
    End Function
    ''' <summary>
    ''' 初期表示：セッションの条件（年月・都道府県・保険者）の行を読み（なければ追加して）画面に出す
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If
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
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = Session("UpdChk")
        End If

        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            NENDO.Visible = False
            TUKI.Visible = False
            エラー数.Visible = False
            様式名.Text = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "様式３", "様式９")
            集計表.Text = "集計表"
            If (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Then
                診療月.Text = gﾈﾝｹﾞﾂ.AddMonths(-3).ToString("M月") & "診療分"
            Else
                診療月.Text = gﾈﾝｹﾞﾂ.AddMonths(-2).ToString("M月") & "診療分"
            End If
            診療月.Visible = False
            年月.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　：　" & cm.GetWareki(gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) & "年" & gﾈﾝｹﾞﾂ.ToString("M月") & "（" & 診療月.Text & "）"
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text, "")
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            TUKI.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM/dd")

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
            dbReader = odbcDB.ExecuteSql2(Sql_Select_Set(), -1)
            If dbReader.HasRows Then
                dbReader.Read()
                Call Gamen_Set(dbReader)
            Else
                dbReader.Dispose()
                Call Data_Insert()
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
            Trans = True
            odbcDB.BeginTransaction()
            odbcDB.ExecuteSql(Sql_Insert_Set_01() & Sql_Insert_Set_02() & Sql_Insert_Set_03() & Sql_Insert_Set_04() & Sql_Insert_Set_05(), -1)
            odbcDB.CommitTransaction()
            odbcDB.Disconnect()
            Success = True
        Catch ex As Exception
            If Trans Then
                odbcDB.RollbackTransaction()
                odbcDB.Disconnect()
            End If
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
        gupdchk(0) = transdt.ToString("yyyy/MM/dd HH:mm:ss") & transdt.Millisecond
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            odbcDB.Connect("kokuho", "kokuho", "kokuho", -1)
            Trans = True
            odbcDB.BeginTransaction()
            If odbcDB.ExecuteSql5(Sql_Update_Set_01(), -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            If odbcDB.ExecuteSql5(Sql_Update_Set_02(), -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            If odbcDB.ExecuteSql5(Sql_Update_Set_03(), -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            If odbcDB.ExecuteSql5(Sql_Update_Set_04(), -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            If odbcDB.ExecuteSql5(Sql_Update_Set_05(), -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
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
            JMsgBox("Data_Update", ex.Message)
        Finally
            odbcDB.Dispose()
        End Try
        Return Success
    End Function

    ''' <summary>
    ''' GETUC0 のキー行を追加する INSERT（項目は表の既定値）
    ''' </summary>
    Private Function Sql_Insert_Set_01() As String
        Dim Sql As String
        Sql = "INSERT INTO GETUC0 (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, UPDCHK, CDATE) VALUES ("
        Sql = Sql & "'" & gﾈﾝﾄﾞ & "', '" & gﾈﾝｹﾞﾂ & "', " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ", " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ", " & gdiv.ToString
        Sql = Sql & ", '" & gchkkey & "', 0, '" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "0', now());"
        Return Sql
    End Function

    ''' <summary>
    ''' GETUC02 のキー行を追加する INSERT（項目は表の既定値）
    ''' </summary>
    Private Function Sql_Insert_Set_02() As String
        Dim Sql As String
        Sql = "INSERT INTO GETUC02 (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, UPDCHK, CDATE) VALUES ("
        Sql = Sql & "'" & gﾈﾝﾄﾞ & "', '" & gﾈﾝｹﾞﾂ & "', " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ", " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ", " & gdiv.ToString
        Sql = Sql & ", '" & gchkkey & "', 0, '" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "0', now());"
        Return Sql
    End Function

    ''' <summary>
    ''' GETUC03 のキー行を追加する INSERT（項目は表の既定値）
    ''' </summary>
    Private Function Sql_Insert_Set_03() As String
        Dim Sql As String
        Sql = "INSERT INTO GETUC03 (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, UPDCHK, CDATE) VALUES ("
        Sql = Sql & "'" & gﾈﾝﾄﾞ & "', '" & gﾈﾝｹﾞﾂ & "', " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ", " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ", " & gdiv.ToString
        Sql = Sql & ", '" & gchkkey & "', 0, '" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "0', now());"
        Return Sql
    End Function

    ''' <summary>
    ''' GETUC04 のキー行を追加する INSERT（項目は表の既定値）
    ''' </summary>
    Private Function Sql_Insert_Set_04() As String
        Dim Sql As String
        Sql = "INSERT INTO GETUC04 (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, UPDCHK, CDATE) VALUES ("
        Sql = Sql & "'" & gﾈﾝﾄﾞ & "', '" & gﾈﾝｹﾞﾂ & "', " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ", " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ", " & gdiv.ToString
        Sql = Sql & ", '" & gchkkey & "', 0, '" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "0', now());"
        Return Sql
    End Function

    ''' <summary>
    ''' GETUC05 のキー行を追加する INSERT（項目は表の既定値）
    ''' </summary>
    Private Function Sql_Insert_Set_05() As String
        Dim Sql As String
        Sql = "INSERT INTO GETUC05 (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, UPDCHK, CDATE) VALUES ("
        Sql = Sql & "'" & gﾈﾝﾄﾞ & "', '" & gﾈﾝｹﾞﾂ & "', " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ", " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ", " & gdiv.ToString
        Sql = Sql & ", '" & gchkkey & "', 0, '" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "0', now());"
        Return Sql
    End Function

    ''' <summary>
    ''' GETUC0 の画面項目を更新する UPDATE。UPDCHK が読んだときのままの行だけを更新する
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim Sql As String
        Sql = "UPDATE GETUC0 SET "
        Sql = Sql & " G0C075 =  " & Decimal.Parse(C075.Text).ToString
        Sql = Sql & ",G0C076 =  " & Decimal.Parse(C076.Text).ToString
        Sql = Sql & ",G0C077 =  " & Decimal.Parse(C077.Text).ToString
        Sql = Sql & ",G0C078 =  " & Decimal.Parse(C078.Text).ToString
        Sql = Sql & ",G0C079 =  " & Decimal.Parse(C079.Text).ToString
        Sql = Sql & ",G0C080 =  " & Decimal.Parse(C080.Text).ToString
        Sql = Sql & ",G0C081 =  " & Decimal.Parse(C081.Text).ToString
        Sql = Sql & ",G0C082 =  " & Decimal.Parse(C082.Text).ToString
        Sql = Sql & ",G0C083 =  " & Decimal.Parse(C083.Text).ToString
        Sql = Sql & ",G0C084 =  " & Decimal.Parse(C084.Text).ToString
        Sql = Sql & ",G0C085 =  " & Decimal.Parse(C085.Text).ToString
        Sql = Sql & ",G0C086 =  " & Decimal.Parse(C086.Text).ToString
        Sql = Sql & ",G0C087 =  " & Decimal.Parse(C087.Text).ToString
        Sql = Sql & ",G0C088 =  " & Decimal.Parse(C088.Text).ToString
        Sql = Sql & ",G0C089 =  " & Decimal.Parse(C089.Text).ToString
        Sql = Sql & ",G0C107 =  " & Decimal.Parse(C107.Text).ToString
        Sql = Sql & ",G0C108 =  " & Decimal.Parse(C108.Text).ToString
        Sql = Sql & ",G0C109 =  " & Decimal.Parse(C109.Text).ToString
        Sql = Sql & ",G0C110 =  " & Decimal.Parse(C110.Text).ToString
        Sql = Sql & ",G0C111 =  " & Decimal.Parse(C111.Text).ToString
        Sql = Sql & ",G0C112 =  " & Decimal.Parse(C112.Text).ToString
        Sql = Sql & ",G0C090 =  " & Decimal.Parse(C090.Text).ToString
        Sql = Sql & ",G0C091 =  " & Decimal.Parse(C091.Text).ToString
        Sql = Sql & ",G0C092 =  " & Decimal.Parse(C092.Text).ToString
        Sql = Sql & ",MSG301 = '" & Replace(MSG301.Text, "'", "''") & "'"
        Sql = Sql & ",MSG302 = '" & Replace(MSG302.Text, "'", "''") & "'"
        Sql = Sql & ",MSG303 = '" & Replace(MSG303.Text, "'", "''") & "'"
        Sql = Sql & ",UPDCHK = '" & gupdchk(0) & "'"
        Sql = Sql & "  where TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and  TUKI = '" & gﾈﾝｹﾞﾂ & "'"
        Sql = Sql & " AND UPDCHK = '" & gupdchk(1) & "';"
        Return Sql
    End Function

    ''' <summary>
    ''' GETUC02 の画面項目を更新する UPDATE。UPDCHK が読んだときのままの行だけを更新する
    ''' </summary>
    Private Function Sql_Update_Set_02() As String
        Dim Sql As String
        Sql = "UPDATE GETUC02 SET "
        Sql = Sql & " G0C438 =  " & Decimal.Parse(C438.Text).ToString
        Sql = Sql & ",G0C439 =  " & Decimal.Parse(C439.Text).ToString
        Sql = Sql & ",G0C440 =  " & Decimal.Parse(C440.Text).ToString
        Sql = Sql & ",G0C441 =  " & Decimal.Parse(C441.Text).ToString
        Sql = Sql & ",G0C442 =  " & Decimal.Parse(C442.Text).ToString
        Sql = Sql & ",G0C443 =  " & Decimal.Parse(C443.Text).ToString
        Sql = Sql & ",G0C444 =  " & Decimal.Parse(C444.Text).ToString
        Sql = Sql & ",G0C445 =  " & Decimal.Parse(C445.Text).ToString
        Sql = Sql & ",G0C446 =  " & Decimal.Parse(C446.Text).ToString
        Sql = Sql & ",G0C447 =  " & Decimal.Parse(C447.Text).ToString
        Sql = Sql & ",G0C448 =  " & Decimal.Parse(C448.Text).ToString
        Sql = Sql & ",G0C449 =  " & Decimal.Parse(C449.Text).ToString
        Sql = Sql & ",G0C450 =  " & Decimal.Parse(C450.Text).ToString
        Sql = Sql & ",G0C451 =  " & Decimal.Parse(C451.Text).ToString
        Sql = Sql & ",G0C452 =  " & Decimal.Parse(C452.Text).ToString
        Sql = Sql & ",G0C453 =  " & Decimal.Parse(C453.Text).ToString
        Sql = Sql & ",G0C454 =  " & Decimal.Parse(C454.Text).ToString
        Sql = Sql & ",G0C455 =  " & Decimal.Parse(C455.Text).ToString
        Sql = Sql & ",G0C456 =  " & Decimal.Parse(C456.Text).ToString
        Sql = Sql & ",G0C457 =  " & Decimal.Parse(C457.Text).ToString
        Sql = Sql & ",G0C458 =  " & Decimal.Parse(C458.Text).ToString
        Sql = Sql & ",G0C459 =  " & Decimal.Parse(C459.Text).ToString
        Sql = Sql & ",G0C460 =  " & Decimal.Parse(C460.Text).ToString
        Sql = Sql & ",G0C461 =  " & Decimal.Parse(C461.Text).ToString
        Sql = Sql & ",UPDCHK = '" & gupdchk(0) & "'"
        Sql = Sql & "  where TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and  TUKI = '" & gﾈﾝｹﾞﾂ & "'"
        Sql = Sql & " AND UPDCHK = '" & gupdchk(2) & "';"
        Return Sql
    End Function

    ''' <summary>
    ''' GETUC03 の画面項目を更新する UPDATE。UPDCHK が読んだときのままの行だけを更新する
    ''' </summary>
    Private Function Sql_Update_Set_03() As String
        Dim Sql As String
        Sql = "UPDATE GETUC03 SET "
        Sql = Sql & " G0C462 =  " & Decimal.Parse(C462.Text).ToString
        Sql = Sql & ",G0C463 =  " & Decimal.Parse(C463.Text).ToString
        Sql = Sql & ",G0C464 =  " & Decimal.Parse(C464.Text).ToString
        Sql = Sql & ",G0C465 =  " & Decimal.Parse(C465.Text).ToString
        Sql = Sql & ",G0C466 =  " & Decimal.Parse(C466.Text).ToString
        Sql = Sql & ",G0C467 =  " & Decimal.Parse(C467.Text).ToString
        Sql = Sql & ",G0C468 =  " & Decimal.Parse(C468.Text).ToString
        Sql = Sql & ",G0C469 =  " & Decimal.Parse(C469.Text).ToString
        Sql = Sql & ",G0C470 =  " & Decimal.Parse(C470.Text).ToString
        Sql = Sql & ",G0C471 =  " & Decimal.Parse(C471.Text).ToString
        Sql = Sql & ",G0C472 =  " & Decimal.Parse(C472.Text).ToString
        Sql = Sql & ",G0C473 =  " & Decimal.Parse(C473.Text).ToString
        Sql = Sql & ",G0C474 =  " & Decimal.Parse(C474.Text).ToString
        Sql = Sql & ",G0C475 =  " & Decimal.Parse(C475.Text).ToString
        Sql = Sql & ",G0C476 =  " & Decimal.Parse(C476.Text).ToString
        Sql = Sql & ",G0C477 =  " & Decimal.Parse(C477.Text).ToString
        Sql = Sql & ",G0C478 =  " & Decimal.Parse(C478.Text).ToString
        Sql = Sql & ",G0C479 =  " & Decimal.Parse(C479.Text).ToString
        Sql = Sql & ",G0C480 =  " & Decimal.Parse(C480.Text).ToString
        Sql = Sql & ",G0C481 =  " & Decimal.Parse(C481.Text).ToString
        Sql = Sql & ",G0C482 =  " & Decimal.Parse(C482.Text).ToString
        Sql = Sql & ",G0C483 =  " & Decimal.Parse(C483.Text).ToString
        Sql = Sql & ",G0C484 =  " & Decimal.Parse(C484.Text).ToString
        Sql = Sql & ",G0C485 =  " & Decimal.Parse(C485.Text).ToString
        Sql = Sql & ",UPDCHK = '" & gupdchk(0) & "'"
        Sql = Sql & "  where TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and  TUKI = '" & gﾈﾝｹﾞﾂ & "'"
        Sql = Sql & " AND UPDCHK = '" & gupdchk(3) & "';"
        Return Sql
    End Function

    ''' <summary>
    ''' GETUC04 の画面項目を更新する UPDATE。UPDCHK が読んだときのままの行だけを更新する
    ''' </summary>
    Private Function Sql_Update_Set_04() As String
        Dim Sql As String
        Sql = "UPDATE GETUC04 SET "
        Sql = Sql & " G0C486 =  " & Decimal.Parse(C486.Text).ToString
        Sql = Sql & ",G0C487 =  " & Decimal.Parse(C487.Text).ToString
        Sql = Sql & ",G0C488 =  " & Decimal.Parse(C488.Text).ToString
        Sql = Sql & ",G0C489 =  " & Decimal.Parse(C489.Text).ToString
        Sql = Sql & ",G0C490 =  " & Decimal.Parse(C490.Text).ToString
        Sql = Sql & ",G0C491 =  " & Decimal.Parse(C491.Text).ToString
        Sql = Sql & ",G0C492 =  " & Decimal.Parse(C492.Text).ToString
        Sql = Sql & ",G0C493 =  " & Decimal.Parse(C493.Text).ToString
        Sql = Sql & ",G0C494 =  " & Decimal.Parse(C494.Text).ToString
        Sql = Sql & ",G0C495 =  " & Decimal.Parse(C495.Text).ToString
        Sql = Sql & ",G0C496 =  " & Decimal.Parse(C496.Text).ToString
        Sql = Sql & ",G0C497 =  " & Decimal.Parse(C497.Text).ToString
        Sql = Sql & ",G0C498 =  " & Decimal.Parse(C498.Text).ToString
        Sql = Sql & ",G0C499 =  " & Decimal.Parse(C499.Text).ToString
        Sql = Sql & ",G0C500 =  " & Decimal.Parse(C500.Text).ToString
        Sql = Sql & ",G0C501 =  " & Decimal.Parse(C501.Text).ToString
        Sql = Sql & ",G0C502 =  " & Decimal.Parse(C502.Text).ToString
        Sql = Sql & ",G0C503 =  " & Decimal.Parse(C503.Text).ToString
        Sql = Sql & ",G0C504 =  " & Decimal.Parse(C504.Text).ToString
        Sql = Sql & ",G0C505 =  " & Decimal.Parse(C505.Text).ToString
        Sql = Sql & ",G0C506 =  " & Decimal.Parse(C506.Text).ToString
        Sql = Sql & ",G0C507 =  " & Decimal.Parse(C507.Text).ToString
        Sql = Sql & ",G0C508 =  " & Decimal.Parse(C508.Text).ToString
        Sql = Sql & ",G0C509 =  " & Decimal.Parse(C509.Text).ToString
        Sql = Sql & ",UPDCHK = '" & gupdchk(0) & "'"
        Sql = Sql & "  where TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and  TUKI = '" & gﾈﾝｹﾞﾂ & "'"
        Sql = Sql & " AND UPDCHK = '" & gupdchk(4) & "';"
        Return Sql
    End Function

    ''' <summary>
    ''' GETUC05 の画面項目を更新する UPDATE。UPDCHK が読んだときのままの行だけを更新する
    ''' </summary>
    Private Function Sql_Update_Set_05() As String
        Dim Sql As String
        Sql = "UPDATE GETUC05 SET "
        Sql = Sql & " G0C603 =  " & Decimal.Parse(C603.Text).ToString
        Sql = Sql & ",G0C604 =  " & Decimal.Parse(C604.Text).ToString
        Sql = Sql & ",G0C605 =  " & Decimal.Parse(C605.Text).ToString
        Sql = Sql & ",G0C606 =  " & Decimal.Parse(C606.Text).ToString
        Sql = Sql & ",G0C607 =  " & Decimal.Parse(C607.Text).ToString
        Sql = Sql & ",G0C608 =  " & Decimal.Parse(C608.Text).ToString
        Sql = Sql & ",G0C609 =  " & Decimal.Parse(C609.Text).ToString
        Sql = Sql & ",G0C610 =  " & Decimal.Parse(C610.Text).ToString
        Sql = Sql & ",G0C611 =  " & Decimal.Parse(C611.Text).ToString
        Sql = Sql & ",G0C612 =  " & Decimal.Parse(C612.Text).ToString
        Sql = Sql & ",G0C613 =  " & Decimal.Parse(C613.Text).ToString
        Sql = Sql & ",G0C614 =  " & Decimal.Parse(C614.Text).ToString
        Sql = Sql & ",G0C615 =  " & Decimal.Parse(C615.Text).ToString
        Sql = Sql & ",G0C616 =  " & Decimal.Parse(C616.Text).ToString
        Sql = Sql & ",G0C617 =  " & Decimal.Parse(C617.Text).ToString
        Sql = Sql & ",G0C618 =  " & Decimal.Parse(C618.Text).ToString
        Sql = Sql & ",G0C619 =  " & Decimal.Parse(C619.Text).ToString
        Sql = Sql & ",G0C620 =  " & Decimal.Parse(C620.Text).ToString
        Sql = Sql & ",G0C621 =  " & Decimal.Parse(C621.Text).ToString
        Sql = Sql & ",G0C622 =  " & Decimal.Parse(C622.Text).ToString
        Sql = Sql & ",G0C623 =  " & Decimal.Parse(C623.Text).ToString
        Sql = Sql & ",G0C624 =  " & Decimal.Parse(C624.Text).ToString
        Sql = Sql & ",G0C625 =  " & Decimal.Parse(C625.Text).ToString
        Sql = Sql & ",G0C626 =  " & Decimal.Parse(C626.Text).ToString
        Sql = Sql & ",UPDCHK = '" & gupdchk(0) & "'"
        Sql = Sql & "  where TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and  TUKI = '" & gﾈﾝｹﾞﾂ & "'"
        Sql = Sql & " AND UPDCHK = '" & gupdchk(5) & "';"
        Return Sql
    End Function

    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Call Data_Check()
    End Sub

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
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
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
            Call Window_Open("PDF/GC0画53.pdf", "計算式表示")
        Else
            Call Window_Open("PDF/GC0画53S.pdf", "計算式表示")
        End If
    End Sub

End Class
