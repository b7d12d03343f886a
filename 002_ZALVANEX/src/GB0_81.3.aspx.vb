' Shows and saves one data-entry sheet, selected by the fiscal year, month, prefecture number,
' insurer number and division stored in the session parameter object. Page_Load reloads those
' values on every request. On the first request only, it also sets up the buttons, read-only and
' hidden boxes and the form title, then calls Data_Set. Data_Set reads the sheet's row; if there
' is none, it calls Data_Insert to create one and reads again. Data_Update runs two statements in
' one transaction and, only on success, stores the new stamp in gupdchk and in the session, which
' Page_Load picks up again on the next request.
Option Explicit On

Imports System.Data.Odbc
Imports Jobui
Imports JobuiDBIf
Imports jntdlb
Imports jntdll
Imports ClsDBCB
Imports ClsCommon


Partial Public Class GB0画81

    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The session check must come first, because every later step reads pm. Response.Redirect with
    ''' one argument ends the response, so on a timeout nothing below the redirect runs.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'セッションがタイムアウトの場合、ログイン画面にて再ログインを促す
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' The parameters are copied into class-level fields, so Data_Set, Data_Insert and
            ' Data_Update can use them without receiving arguments.
            pm = Session("Param")
        End If
        'プロパティーよりパラメータ呼び出し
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

        ' The key is 17 characters when each number fits its width: 4 for the year, 6 for the year
        ' and month, then 2, 3 and 2 digits. For prefecture 7, insurer 12 and division 3, the tail
        ' is "07" & "012" & "03". The "d" formats pad with zeros but never cut, so a larger value
        ' makes the key longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") &
                  gﾈﾝｹﾞﾂ.ToString("yyyyMM") &
                  gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") &
                  gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") &
                  gdiv.ToString("d2")

        'Session情報を再取得
        If Session("UpdChk") IsNot Nothing Then
            ' The session's update stamps are reloaded on every request, including postbacks, so
            ' the stamps written by the last successful Data_Update are available to the next
            ' save.
            gupdchk = Session("UpdChk")
        End If

        ' Everything inside this block runs only on the first request. Attributes added here are
        ' kept across postbacks through view state, so they are not added again.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            転記ボタン.OnClientClick = "return confirm('「水色項目」のデータ転記を行います。よろしいですか？');"
            ' When the lock value is 1, the sheet becomes view-only. The register, check and
            ' transfer buttons are hidden, and leaving the page no longer asks for confirmation.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                転記ボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            様式名.Text = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "様式２（市町村）", "様式８（市町村）")
            ' The year and month boxes stay on the page as hidden, read-only copies of the
            ' selection dates, which are filled further down.
            NENDO.ReadOnly = True
            NENDO.Visible = False
            TUKI.ReadOnly = True
            TUKI.Visible = False
            集計表.Text = "集計表"
            前月.Visible = False
            ' These boxes are shown but cannot be typed into. They still receive the
            ' select-on-focus handler below.
            B21.ReadOnly = True                     'H19.7改善 表示となる為に追加
            B232.ReadOnly = True
            B187.ReadOnly = True
            B74.ReadOnly = True
            B22.ReadOnly = True
            B234.ReadOnly = True
            B189.ReadOnly = True
            エラー数.ReadOnly = True
            エラー数.Visible = False
            B23.ReadOnly = True
            B235.ReadOnly = True
            B190.ReadOnly = True
            B80.ReadOnly = True
            B81.ReadOnly = True
            B297.ReadOnly = True
            B299.ReadOnly = True
            B83.ReadOnly = True
            B85.ReadOnly = True
            B309.ReadOnly = True
            B300.ReadOnly = True
            B303.ReadOnly = True
            B304.ReadOnly = True
            B312.ReadOnly = True
            B320.ReadOnly = True
            B314.ReadOnly = True
            B321.ReadOnly = True
            B323.ReadOnly = True
            B316.ReadOnly = True
            B226.ReadOnly = True
            B244.ReadOnly = True
            B229.ReadOnly = True
            B256.ReadOnly = True
            B260.ReadOnly = True
            B257.ReadOnly = True
            'H20.1.16 始起柔水篤
            B40.ReadOnly = True
            B95.ReadOnly = True
            B41.ReadOnly = True
            B42.ReadOnly = True
            B43.ReadOnly = True
            B100.ReadOnly = True
            B106.ReadOnly = True
            B108.ReadOnly = True
            B109.ReadOnly = True
            B110.ReadOnly = True
            B111.ReadOnly = True
            B112.ReadOnly = True
            B113.ReadOnly = True
            B118.ReadOnly = True
            B123.ReadOnly = True
            B128.ReadOnly = True
            B133.ReadOnly = True
            B138.ReadOnly = True
            B282.ReadOnly = True
            B163.ReadOnly = True
            B143.ReadOnly = True
            B率1.ReadOnly = True
            B率2.ReadOnly = True
            B率3.ReadOnly = True
            エラー表示.ReadOnly = True
            エラー表示.Visible = False

            ' This uses the same insurer range as the title. Insurers 1 to 887 hide the summary
            ' link. Any other number, including 0 or 888, keeps the link but hides the three ratio
            ' boxes and the YB7 to YB9 boxes.
            If (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887) Then
                集計表.Visible = False
            Else
                B率1.Visible = False
                B率2.Visible = False
                B率3.Visible = False
                YB7_1.Visible = False
                YB7_2.Visible = False
                YB8_1.Visible = False
                YB8_2.Visible = False
                YB9_1.Visible = False

            End If
            ''------ １．テキストボックスにフォーカスがある時、文字列を全選択する
            エラー表示.Visible = False
            様式名.Attributes.Add("onfocus", "this.select();")
            ' Each box gets a client-side handler that selects all of its text when it gains
            ' focus, so typing replaces the old value.
            NENDO.Attributes.Add("onfocus", "this.select();")
            TUKI.Attributes.Add("onfocus", "this.select();")
            集計表.Attributes.Add("onfocus", "this.select();")
            年月.Attributes.Add("onfocus", "this.select();")
            前月.Attributes.Add("onfocus", "this.select();")
            B174.Attributes.Add("onfocus", "this.select();")
            B71.Attributes.Add("onfocus", "this.select();")
            B220.Attributes.Add("onfocus", "this.select();")
            B231.Attributes.Add("onfocus", "this.select();")
            B72.Attributes.Add("onfocus", "this.select();")
            B175.Attributes.Add("onfocus", "this.select();")
            B186.Attributes.Add("onfocus", "this.select();")
            B73.Attributes.Add("onfocus", "this.select();")
            B21.Attributes.Add("onfocus", "this.select();")
            B232.Attributes.Add("onfocus", "this.select();")
            B187.Attributes.Add("onfocus", "this.select();")
            B74.Attributes.Add("onfocus", "this.select();")
            B176.Attributes.Add("onfocus", "this.select();")
            B75.Attributes.Add("onfocus", "this.select();")
            B221.Attributes.Add("onfocus", "this.select();")
            B233.Attributes.Add("onfocus", "this.select();")
            B246.Attributes.Add("onfocus", "this.select();")
            B177.Attributes.Add("onfocus", "this.select();")
            B188.Attributes.Add("onfocus", "this.select();")
            B152.Attributes.Add("onfocus", "this.select();")
            B22.Attributes.Add("onfocus", "this.select();")
            B234.Attributes.Add("onfocus", "this.select();")
            B189.Attributes.Add("onfocus", "this.select();")
            B154.Attributes.Add("onfocus", "this.select();")
            エラー数.Attributes.Add("onfocus", "this.select();")
            B23.Attributes.Add("onfocus", "this.select();")
            B235.Attributes.Add("onfocus", "this.select();")
            B190.Attributes.Add("onfocus", "this.select();")
            B77.Attributes.Add("onfocus", "this.select();")
            B30.Attributes.Add("onfocus", "this.select();")
            B78.Attributes.Add("onfocus", "this.select();")
            B293.Attributes.Add("onfocus", "this.select();")
            B79.Attributes.Add("onfocus", "this.select();")
            B294.Attributes.Add("onfocus", "this.select();")
            B80.Attributes.Add("onfocus", "this.select();")
            B295.Attributes.Add("onfocus", "this.select();")
            B305.Attributes.Add("onfocus", "this.select();")
            B296.Attributes.Add("onfocus", "this.select();")
            B306.Attributes.Add("onfocus", "this.select();")
            B473.Attributes.Add("onfocus", "this.select();")
            B81.Attributes.Add("onfocus", "this.select();")
            B297.Attributes.Add("onfocus", "this.select();")
            B82.Attributes.Add("onfocus", "this.select();")
            B298.Attributes.Add("onfocus", "this.select();")
            B247.Attributes.Add("onfocus", "this.select();")
            B207.Attributes.Add("onfocus", "this.select();")
            B156.Attributes.Add("onfocus", "this.select();")
            B299.Attributes.Add("onfocus", "this.select();")
            B83.Attributes.Add("onfocus", "this.select();")
            B33.Attributes.Add("onfocus", "this.select();")
            B84.Attributes.Add("onfocus", "this.select();")
            B208.Attributes.Add("onfocus", "this.select();")
            B301.Attributes.Add("onfocus", "this.select();")
            B210.Attributes.Add("onfocus", "this.select();")
            B85.Attributes.Add("onfocus", "this.select();")
            B209.Attributes.Add("onfocus", "this.select();")
            B302.Attributes.Add("onfocus", "this.select();")
            B211.Attributes.Add("onfocus", "this.select();")
            B307.Attributes.Add("onfocus", "this.select();")
            YB4_2.Attributes.Add("onfocus", "this.select();")
            B308.Attributes.Add("onfocus", "this.select();")
            YB5_2.Attributes.Add("onfocus", "this.select();")
            B309.Attributes.Add("onfocus", "this.select();")
            YB6_2.Attributes.Add("onfocus", "this.select();")
            B310.Attributes.Add("onfocus", "this.select();")
            B318.Attributes.Add("onfocus", "this.select();")
            B35.Attributes.Add("onfocus", "this.select();")
            B311.Attributes.Add("onfocus", "this.select();")
            B319.Attributes.Add("onfocus", "this.select();")
            B300.Attributes.Add("onfocus", "this.select();")
            B303.Attributes.Add("onfocus", "this.select();")
            B304.Attributes.Add("onfocus", "this.select();")
            B312.Attributes.Add("onfocus", "this.select();")
            B320.Attributes.Add("onfocus", "this.select();")
            B37.Attributes.Add("onfocus", "this.select();")
            B313.Attributes.Add("onfocus", "this.select();")
            B322.Attributes.Add("onfocus", "this.select();")
            B314.Attributes.Add("onfocus", "this.select();")
            B321.Attributes.Add("onfocus", "this.select();")
            B323.Attributes.Add("onfocus", "this.select();")
            B39.Attributes.Add("onfocus", "this.select();")
            B315.Attributes.Add("onfocus", "this.select();")
            B90.Attributes.Add("onfocus", "this.select();")
            B254.Attributes.Add("onfocus", "this.select();")
            B255.Attributes.Add("onfocus", "this.select();")
            B316.Attributes.Add("onfocus", "this.select();")
            B317.Attributes.Add("onfocus", "this.select();")
            B91.Attributes.Add("onfocus", "this.select();")
            B93.Attributes.Add("onfocus", "this.select();")
            B259.Attributes.Add("onfocus", "this.select();")
            B201.Attributes.Add("onfocus", "this.select();")
            B226.Attributes.Add("onfocus", "this.select();")
            B244.Attributes.Add("onfocus", "this.select();")
            B229.Attributes.Add("onfocus", "this.select();")
            B256.Attributes.Add("onfocus", "this.select();")
            B260.Attributes.Add("onfocus", "this.select();")
            B257.Attributes.Add("onfocus", "this.select();")
            B36.Attributes.Add("onfocus", "this.select();")
            B185.Attributes.Add("onfocus", "this.select();")
            B38.Attributes.Add("onfocus", "this.select();")
            B94.Attributes.Add("onfocus", "this.select();")
            B40.Attributes.Add("onfocus", "this.select();")
            B92.Attributes.Add("onfocus", "this.select();")
            B325.Attributes.Add("onfocus", "this.select();")
            B95.Attributes.Add("onfocus", "this.select();")
            B41.Attributes.Add("onfocus", "this.select();")
            B42.Attributes.Add("onfocus", "this.select();")
            B43.Attributes.Add("onfocus", "this.select();")
            B44.Attributes.Add("onfocus", "this.select();")
            B96.Attributes.Add("onfocus", "this.select();")
            B97.Attributes.Add("onfocus", "this.select();")
            B98.Attributes.Add("onfocus", "this.select();")
            B99.Attributes.Add("onfocus", "this.select();")
            B100.Attributes.Add("onfocus", "this.select();")
            B101.Attributes.Add("onfocus", "this.select();")
            B102.Attributes.Add("onfocus", "this.select();")
            B103.Attributes.Add("onfocus", "this.select();")
            B104.Attributes.Add("onfocus", "this.select();")
            B105.Attributes.Add("onfocus", "this.select();")
            B106.Attributes.Add("onfocus", "this.select();")
            B107.Attributes.Add("onfocus", "this.select();")
            B108.Attributes.Add("onfocus", "this.select();")
            B109.Attributes.Add("onfocus", "this.select();")
            B110.Attributes.Add("onfocus", "this.select();")
            B111.Attributes.Add("onfocus", "this.select();")
            B112.Attributes.Add("onfocus", "this.select();")
            B113.Attributes.Add("onfocus", "this.select();")
            B114.Attributes.Add("onfocus", "this.select();")
            B115.Attributes.Add("onfocus", "this.select();")
            B116.Attributes.Add("onfocus", "this.select();")
            B117.Attributes.Add("onfocus", "this.select();")
            B118.Attributes.Add("onfocus", "this.select();")
            B119.Attributes.Add("onfocus", "this.select();")
            B120.Attributes.Add("onfocus", "this.select();")
            B121.Attributes.Add("onfocus", "this.select();")
            B122.Attributes.Add("onfocus", "this.select();")
            B123.Attributes.Add("onfocus", "this.select();")
            B124.Attributes.Add("onfocus", "this.select();")
            B125.Attributes.Add("onfocus", "this.select();")
            B126.Attributes.Add("onfocus", "this.select();")
            B127.Attributes.Add("onfocus", "this.select();")
            B128.Attributes.Add("onfocus", "this.select();")
            B129.Attributes.Add("onfocus", "this.select();")
            B130.Attributes.Add("onfocus", "this.select();")
            B131.Attributes.Add("onfocus", "this.select();")
            B132.Attributes.Add("onfocus", "this.select();")
            B133.Attributes.Add("onfocus", "this.select();")
            B134.Attributes.Add("onfocus", "this.select();")
            B135.Attributes.Add("onfocus", "this.select();")
            B136.Attributes.Add("onfocus", "this.select();")
            B137.Attributes.Add("onfocus", "this.select();")
            B138.Attributes.Add("onfocus", "this.select();")
            B278.Attributes.Add("onfocus", "this.select();")
            B279.Attributes.Add("onfocus", "this.select();")
            B280.Attributes.Add("onfocus", "this.select();")
            B281.Attributes.Add("onfocus", "this.select();")
            B282.Attributes.Add("onfocus", "this.select();")
            B159.Attributes.Add("onfocus", "this.select();")
            B160.Attributes.Add("onfocus", "this.select();")
            B161.Attributes.Add("onfocus", "this.select();")
            B162.Attributes.Add("onfocus", "this.select();")
            B163.Attributes.Add("onfocus", "this.select();")
            B139.Attributes.Add("onfocus", "this.select();")
            B140.Attributes.Add("onfocus", "this.select();")
            B141.Attributes.Add("onfocus", "this.select();")
            B142.Attributes.Add("onfocus", "this.select();")
            B143.Attributes.Add("onfocus", "this.select();")
            B率1.Attributes.Add("onfocus", "this.select();")
            B率2.Attributes.Add("onfocus", "this.select();")
            B率3.Attributes.Add("onfocus", "this.select();")
            YB7_1.Attributes.Add("onfocus", "this.select();")
            YB7_2.Attributes.Add("onfocus", "this.select();")
            YB8_1.Attributes.Add("onfocus", "this.select();")
            YB8_2.Attributes.Add("onfocus", "this.select();")
            YB9_1.Attributes.Add("onfocus", "this.select();")
            備考01.Attributes.Add("onfocus", "this.select();")
            備考02.Attributes.Add("onfocus", "this.select();")
            備考03.Attributes.Add("onfocus", "this.select();")
            エラー表示.Attributes.Add("onfocus", "this.select();")
            TCD.Attributes.Add("onfocus", "this.select();")
            TNM.Attributes.Add("onfocus", "this.select();")
            HCD.Attributes.Add("onfocus", "this.select();")
            HNM.Attributes.Add("onfocus", "this.select();")
            ''------
            '---- ２．画面表示する ----
            年月.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　：　" &
                               cm.GetWareki(gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) & "年" &
                               gﾈﾝｹﾞﾂ.ToString("M月")
            ' The codes are zero-padded, so prefecture 7 becomes "07" and insurer 12 becomes
            ' "012". The lookups below use these padded texts in their conditions.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The name lookups build their condition from the padded codes, for example "TCD = 07"
            ' and "HCD = 012 and TCD = 07".
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")
            ' Three hidden dates are stored as "yyyy/MM/dd": the fiscal year, the current month
            ' and the month before it. AddMonths(-1) moves January back into December of the
            ' previous year.
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")                            'H2007.11.15集計表
            TUKI.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM/dd")                           'H2007.11.15集計表
            前月.Text = gﾈﾝｹﾞﾂ.AddMonths(-1).ToString("yyyy/MM/dd")           'H2007.11.15集計表

            ' Data_Set must run after the header fields are filled. Its Boolean result is not used
            ' here.
            Data_Set()

            ' The loop looks at controls one level below each top-level page control. It gives
            ' focus to a visible, editable box whose type name is exactly TextBox, so subclasses
            ' of TextBox are skipped. The variables are untyped, so Visible and ReadOnly are
            ' resolved at run time.
            Dim c, d
            For Each c In Me.Page.Controls
                For Each d In c.Controls
                    If d.GetType().ToString() = "System.Web.UI.WebControls.TextBox" AndAlso (d.Visible = True And d.ReadOnly = False) Then
                        d.Focus()
                        Exit For
                    End If
                Next
            Next
        End If


    End Sub

    ''' <summary>
    ''' Returns True once the read, and any insert and re-read, finish without an exception. It also
    ''' returns True when the re-read still finds no row, in which case the screen fields are left
    ''' as they are.
    ''' </summary>
    Private Function Data_Set() As Boolean
        '------------------------------------------------------------------------------------------
        'モジュール名称：一覧表示WKデータの取得 
        '機能　　　　　：一覧表示WKテーブルよりデータの取得 
        'MODIFY 2009/3/4
        '------------------------------------------------------------------------------------------
        Dim myReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim DB As New OdbcDbIf
        Dim NowConn As Boolean = False
        Dim RV As Boolean = False
        '----ＳＱＬ文字列の生成----
        strSQL = Sql_Select_Set()
        Try
            '----データベースを開いてデータセット
            Call DB.Connect("kokuho", "kokuho", "kokuho", -1)
            ' The flag is raised only after Connect returns, so the catch block disconnects only a
            ' connection that was actually opened.
            NowConn = True
            myReader = DB.ExecuteSql2(strSQL, -1)
            ' Only the first row is read and passed to Gamen_Set. Any further rows are ignored.
            If myReader.HasRows Then
                myReader.Read()
                '----設定
                Call Gamen_Set(myReader)
            Else
                '新規追加の場合は、その画面のデータを参照し、そこでもデータがなかった場合新規データとしてＩｎｓｅｒｔを実行します
                '----データの格納
                Call Data_Insert()
                ' The select is rebuilt and run again on the same connection, so the row that
                ' Data_Insert just created is shown.
                strSQL = Sql_Select_Set()
                myReader = DB.ExecuteSql2(strSQL, -1)
                If myReader.HasRows Then
                    myReader.Read()
                    '----設定
                    Call Gamen_Set(myReader)
                End If
            End If

            ' The reader is disposed after the connection is closed.
            Call DB.Disconnect()
            NowConn = False

            myReader.Dispose()

            RV = True

        Catch ex As Exception
            ' The reader and connection are released before the error is shown, and RV stays
            ' False.
            If myReader IsNot Nothing Then myReader.Dispose()
            If NowConn Then DB.Disconnect()
            Call JMsgBox("Data_Set", ex.Message)
        End Try
        Return RV
    End Function

    ''' <summary>
    ''' Returns True only when both inserts and the commit succeed. It reports its own failures
    ''' through JMsgBox from inside the Try, so Data_Set continues to its second read either way.
    ''' </summary>
    Private Function Data_Insert() As Boolean

        '------------------------------------------------------------------------------------------
        'モジュール名称：一覧表示WKデータの作成 
        '機能　　　　　：一覧表示WKデータの作成 
        'MODIFY 2009/3/4
        '------------------------------------------------------------------------------------------

        Dim strSQL As String = ""
        Dim DB As New OdbcDbIf
        Dim NowTrans As Boolean = False
        Dim RV As Boolean = False

        '----ＳＱＬ文字列の生成----
        Dim prm As Object() = Nothing
        ' The same prm array is passed to the first builder and then executed with its statement.
        ' The second statement is built from that same array and also run with it.
        strSQL = Sql_Insert_Set_01(prm)
        ' Both insert statements run inside one transaction, so either both rows are created or
        ' neither is.

        Try
            '----データベースを開いて更新
            Call DB.Connect("kokuho", "kokuho", "kokuho", -1)
            ' The flag is set before BeginTransaction, so any exception from this point on leads
            ' to a rollback and a disconnect in the catch block.
            NowTrans = True
            Call DB.BeginTransaction()

            Call DB.ExecuteParam(strSQL, prm)
            Call DB.ExecuteParam(Sql_Insert_Set_02(prm), prm)

            ' The commit comes only after both inserts have run, so a failure in either one takes
            ' the path to the rollback.
            Call DB.CommitTransaction()

            DB.Disconnect()

            RV = True

        Catch ex As Exception
            ' Nothing is rolled back when Connect itself failed, because the flag is still False.
            If NowTrans Then
                DB.RollbackTransaction()
                DB.Disconnect()
            End If
            ' Every failure shows this same message, whatever the cause, and the exception's own
            ' text is not shown.
            Call JMsgBox("Data_Insert", "他のユーザが処理しました。メニューに戻ってください。")
        End Try
        Return RV
    End Function

    ''' <summary>
    ''' Returns True only when both updates report changed rows and the commit succeeds. In every
    ''' other case it shows a message and leaves the stored stamps in slots 1 and 2 unchanged.
    ''' </summary>
    Private Function Data_Update() As Boolean

        '------------------------------------------------------------------------------------------
        'モジュール名称：一覧表示WKデータの更新 
        '機能　　　　　：一覧表示WKデータの更新 
        'MODIFY 2009/3/4
        '------------------------------------------------------------------------------------------

        Dim strSQL As String = ""
        Dim DB As New OdbcDbIf
        Dim NowTrans As Boolean = False
        Dim RV As Boolean = False

        ' The current time is read once, so the date, time and milliseconds in the stamp all come
        ' from the same moment.
        Dim localNow As DateTime = DateTime.Now
        ' The stamp is the 19-character "yyyy/MM/dd HH:mm:ss" text followed by the milliseconds,
        ' which are zero-padded to 3 digits. Cutting to 20 characters keeps only the first digit
        ' of that suffix, the tenths of a second. For 789 ms it keeps "7", for 5 ms "0" and for
        ' 50 ms "0". The length is always at least 20, so Substring cannot throw.
        gupdchk(0) = localNow.ToString("yyyy/MM/dd HH:mm:ss") & localNow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            '----データベースを開いて更新
            Call DB.Connect("kokuho", "kokuho", "kokuho", -1)
            ' The flag is set right after connecting, so any exception from BeginTransaction
            ' onward is rolled back and disconnected in the catch block.
            NowTrans = True
            Call DB.BeginTransaction()

            '----ＳＱＬ文字列の生成----
            Dim prm As Object() = Nothing
            strSQL = Sql_Update_Set_01(prm)

            ' A result with zero rows stops the save with the message that another user has
            ' already processed the data. The exception sends control to the rollback.
            If DB.ExecuteParam(strSQL, prm).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            strSQL = Sql_Update_Set_02()
            ' The second statement is checked the same way by its returned count. A count of 0
            ' also aborts, so the first update is rolled back too.
            If DB.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Both updates are committed together, and only after both checks have passed.
            Call DB.CommitTransaction()
            DB.Disconnect()

            ' Slots 1 and 2 take the new stamp only after the commit. Storing the array in the
            ' session makes it available to Page_Load on the next request.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk

            RV = True

        Catch ex As Exception
            ' On failure, slot 0 keeps the new stamp, but slots 1 and 2 and the session copy are
            ' not updated here.
            If NowTrans Then
                DB.RollbackTransaction()
                DB.Disconnect()
            End If
            ' For update conflicts, ex.Message is the fixed text thrown above. Other failures show
            ' the exception's own text.
            Call JMsgBox("Data_Updatet", ex.Message)
        End Try
        Return RV
    End Function


End Class
