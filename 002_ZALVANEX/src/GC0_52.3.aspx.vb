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
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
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
        Sql = Sql & " G0C031 =  " & Decimal.Parse(C031.Text).ToString
        Sql = Sql & ",G0C032 =  " & Decimal.Parse(C032.Text).ToString
        Sql = Sql & ",G0C033 =  " & Decimal.Parse(C033.Text).ToString
        Sql = Sql & ",G0C034 =  " & Decimal.Parse(C034.Text).ToString
        Sql = Sql & ",G0C035 =  " & Decimal.Parse(C035.Text).ToString
        Sql = Sql & ",G0C036 =  " & Decimal.Parse(C036.Text).ToString
        Sql = Sql & ",G0C043 =  " & Decimal.Parse(C043.Text).ToString
        Sql = Sql & ",G0C044 =  " & Decimal.Parse(C044.Text).ToString
        Sql = Sql & ",G0C045 =  " & Decimal.Parse(C045.Text).ToString
        Sql = Sql & ",G0C046 =  " & Decimal.Parse(C046.Text).ToString
        Sql = Sql & ",G0C047 =  " & Decimal.Parse(C047.Text).ToString
        Sql = Sql & ",G0C048 =  " & Decimal.Parse(C048.Text).ToString
        Sql = Sql & ",G0C064 =  " & Decimal.Parse(C064.Text).ToString
        Sql = Sql & ",G0C105 =  " & Decimal.Parse(C105.Text).ToString
        Sql = Sql & ",G0C066 =  " & Decimal.Parse(C066.Text).ToString
        Sql = Sql & ",G0C068 =  " & Decimal.Parse(C068.Text).ToString
        Sql = Sql & ",G0C069 =  " & Decimal.Parse(C069.Text).ToString
        Sql = Sql & ",G0C106 =  " & Decimal.Parse(C106.Text).ToString
        Sql = Sql & ",G0C071 =  " & Decimal.Parse(C071.Text).ToString
        Sql = Sql & ",G0C073 =  " & Decimal.Parse(C073.Text).ToString
        Sql = Sql & ",G0C074 =  " & Decimal.Parse(C074.Text).ToString
        Sql = Sql & ",MSG201 = '" & Replace(MSG201.Text, "'", "''") & "'"
        Sql = Sql & ",MSG202 = '" & Replace(MSG202.Text, "'", "''") & "'"
        Sql = Sql & ",MSG203 = '" & Replace(MSG203.Text, "'", "''") & "'"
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
        Sql = Sql & " G0C375 =  " & Decimal.Parse(C375.Text).ToString
        Sql = Sql & ",G0C376 =  " & Decimal.Parse(C376.Text).ToString
        Sql = Sql & ",G0C581 =  " & Decimal.Parse(C581.Text).ToString
        Sql = Sql & ",G0C377 =  " & Decimal.Parse(C377.Text).ToString
        Sql = Sql & ",G0C582 =  " & Decimal.Parse(C582.Text).ToString
        Sql = Sql & ",G0C378 =  " & Decimal.Parse(C378.Text).ToString
        Sql = Sql & ",G0C583 =  " & Decimal.Parse(C583.Text).ToString
        Sql = Sql & ",G0C379 =  " & Decimal.Parse(C379.Text).ToString
        Sql = Sql & ",G0C391 =  " & Decimal.Parse(C391.Text).ToString
        Sql = Sql & ",G0C392 =  " & Decimal.Parse(C392.Text).ToString
        Sql = Sql & ",G0C584 =  " & Decimal.Parse(C584.Text).ToString
        Sql = Sql & ",G0C393 =  " & Decimal.Parse(C393.Text).ToString
        Sql = Sql & ",G0C585 =  " & Decimal.Parse(C585.Text).ToString
        Sql = Sql & ",G0C394 =  " & Decimal.Parse(C394.Text).ToString
        Sql = Sql & ",G0C586 =  " & Decimal.Parse(C586.Text).ToString
        Sql = Sql & ",G0C395 =  " & Decimal.Parse(C395.Text).ToString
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
        Sql = Sql & " G0C399 =  " & Decimal.Parse(C399.Text).ToString
        Sql = Sql & ",G0C400 =  " & Decimal.Parse(C400.Text).ToString
        Sql = Sql & ",G0C587 =  " & Decimal.Parse(C587.Text).ToString
        Sql = Sql & ",G0C401 =  " & Decimal.Parse(C401.Text).ToString
        Sql = Sql & ",G0C588 =  " & Decimal.Parse(C588.Text).ToString
        Sql = Sql & ",G0C402 =  " & Decimal.Parse(C402.Text).ToString
        Sql = Sql & ",G0C589 =  " & Decimal.Parse(C589.Text).ToString
        Sql = Sql & ",G0C403 =  " & Decimal.Parse(C403.Text).ToString
        Sql = Sql & ",G0C415 =  " & Decimal.Parse(C415.Text).ToString
        Sql = Sql & ",G0C416 =  " & Decimal.Parse(C416.Text).ToString
        Sql = Sql & ",G0C590 =  " & Decimal.Parse(C590.Text).ToString
        Sql = Sql & ",G0C417 =  " & Decimal.Parse(C417.Text).ToString
        Sql = Sql & ",G0C591 =  " & Decimal.Parse(C591.Text).ToString
        Sql = Sql & ",G0C418 =  " & Decimal.Parse(C418.Text).ToString
        Sql = Sql & ",G0C592 =  " & Decimal.Parse(C592.Text).ToString
        Sql = Sql & ",G0C419 =  " & Decimal.Parse(C419.Text).ToString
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
        Sql = Sql & " G0C420 =  " & Decimal.Parse(C420.Text).ToString
        Sql = Sql & ",G0C421 =  " & Decimal.Parse(C421.Text).ToString
        Sql = Sql & ",G0C422 =  " & Decimal.Parse(C422.Text).ToString
        Sql = Sql & ",G0C423 =  " & Decimal.Parse(C423.Text).ToString
        Sql = Sql & ",G0C593 =  " & Decimal.Parse(C593.Text).ToString
        Sql = Sql & ",G0C424 =  " & Decimal.Parse(C424.Text).ToString
        Sql = Sql & ",G0C594 =  " & Decimal.Parse(C594.Text).ToString
        Sql = Sql & ",G0C425 =  " & Decimal.Parse(C425.Text).ToString
        Sql = Sql & ",G0C432 =  " & Decimal.Parse(C432.Text).ToString
        Sql = Sql & ",G0C433 =  " & Decimal.Parse(C433.Text).ToString
        Sql = Sql & ",G0C434 =  " & Decimal.Parse(C434.Text).ToString
        Sql = Sql & ",G0C435 =  " & Decimal.Parse(C435.Text).ToString
        Sql = Sql & ",G0C595 =  " & Decimal.Parse(C595.Text).ToString
        Sql = Sql & ",G0C436 =  " & Decimal.Parse(C436.Text).ToString
        Sql = Sql & ",G0C596 =  " & Decimal.Parse(C596.Text).ToString
        Sql = Sql & ",G0C437 =  " & Decimal.Parse(C437.Text).ToString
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
        Sql = Sql & " G0C559 =  " & Decimal.Parse(C559.Text).ToString
        Sql = Sql & ",G0C560 =  " & Decimal.Parse(C560.Text).ToString
        Sql = Sql & ",G0C561 =  " & Decimal.Parse(C561.Text).ToString
        Sql = Sql & ",G0C562 =  " & Decimal.Parse(C562.Text).ToString
        Sql = Sql & ",G0C563 =  " & Decimal.Parse(C563.Text).ToString
        Sql = Sql & ",G0C564 =  " & Decimal.Parse(C564.Text).ToString
        Sql = Sql & ",G0C565 =  " & Decimal.Parse(C565.Text).ToString
        Sql = Sql & ",G0C566 =  " & Decimal.Parse(C566.Text).ToString
        Sql = Sql & ",G0C567 =  " & Decimal.Parse(C567.Text).ToString
        Sql = Sql & ",G0C568 =  " & Decimal.Parse(C568.Text).ToString
        Sql = Sql & ",G0C569 =  " & Decimal.Parse(C569.Text).ToString
        Sql = Sql & ",G0C570 =  " & Decimal.Parse(C570.Text).ToString
        Sql = Sql & ",G0C571 =  " & Decimal.Parse(C571.Text).ToString
        Sql = Sql & ",G0C572 =  " & Decimal.Parse(C572.Text).ToString
        Sql = Sql & ",G0C573 =  " & Decimal.Parse(C573.Text).ToString
        Sql = Sql & ",G0C574 =  " & Decimal.Parse(C574.Text).ToString
        Sql = Sql & ",G0C575 =  " & Decimal.Parse(C575.Text).ToString
        Sql = Sql & ",G0C576 =  " & Decimal.Parse(C576.Text).ToString
        Sql = Sql & ",G0C577 =  " & Decimal.Parse(C577.Text).ToString
        Sql = Sql & ",G0C578 =  " & Decimal.Parse(C578.Text).ToString
        Sql = Sql & ",G0C579 =  " & Decimal.Parse(C579.Text).ToString
        Sql = Sql & ",G0C580 =  " & Decimal.Parse(C580.Text).ToString
        Sql = Sql & ",G0C597 =  " & Decimal.Parse(C597.Text).ToString
        Sql = Sql & ",G0C598 =  " & Decimal.Parse(C598.Text).ToString
        Sql = Sql & ",G0C599 =  " & Decimal.Parse(C599.Text).ToString
        Sql = Sql & ",G0C600 =  " & Decimal.Parse(C600.Text).ToString
        Sql = Sql & ",G0C601 =  " & Decimal.Parse(C601.Text).ToString
        Sql = Sql & ",G0C602 =  " & Decimal.Parse(C602.Text).ToString
        Sql = Sql & ",UPDCHK = '" & gupdchk(0) & "'"
        Sql = Sql & "  where TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and  TUKI = '" & gﾈﾝｹﾞﾂ & "'"
        Sql = Sql & " AND UPDCHK = '" & gupdchk(5) & "';"
        Return Sql
    End Function

    ''' <summary>
    ''' チェック：GC0CHK521 の結果を GNERR に書き、誤り（×）の項目に印を付けてエラーの一覧を開く
    ''' </summary>
    Private Function Data_Check() As Boolean
        Call BkColorReset()
        Dim rtn As Boolean = False
        Dim chk As New ClsCheck
        Dim nerr As Integer = 0
        Dim cusr As TextBox = Nothing
        chk.Open()
        chk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        chk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        chk.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        chk.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        chk.gdiv = gdiv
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
            chk.GERRW削()
            chk.GC0CHK521(0)
            chk.GNERR作(65)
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
            エラー表示.Visible = True
            エラー数.Text = CStr(nerr)
            エラー表示.Text = "エラー　" & nerr.ToString("#0") & " 件"
            If cusr IsNot Nothing Then cusr.Focus()
            pm.gikbn1 = 1
            Session("Param") = pm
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
            Call Window_Open("PDF/GC0画52.pdf", "計算式表示")
        Else
            Call Window_Open("PDF/GC0画52S.pdf", "計算式表示")
        End If
    End Sub

End Class
