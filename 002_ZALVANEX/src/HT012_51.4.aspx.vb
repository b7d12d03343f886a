' Drives a data-entry web page for one record, keyed by the year, month, prefecture number,
' insurer number and division taken from the session. Page_Load copies those keys from the session
' object and builds the headings and lookup names. It also makes the display-only boxes read-only
' and loads the stored row through Data_Set. Data_Set runs the select from Sql_Select_Set over
' ODBC and passes the first row to Gamen_Set. Data_Update runs five update statements in one
' transaction and treats any statement that changes no row as a conflict. The gupdchk array
' carries the update stamps between requests: Page_Load reads it from Session("UpdChk"), and
' Data_Update stores slots 0 through 5 back there after a commit.
Imports System.Data.Odbc

Partial Public Class HT012画51
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request, first load and postback alike. The key fields and gupdchk are
    ''' refreshed each time, but the control setup and data load run only on the first load.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A missing Param entry means the session holds no selection, so the user is sent to the
        ' login page with mode=timeout.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If

        ' Copies each key out of the session object into page-level fields so the methods below
        ' can read them without touching the session again.
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu       'klkyo000.aspから呼ばれる場合にmenu番号を引継いで、klkyo008.aspで利用する
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        ' Joins the keys into one fixed-width string. For example, year 2019/04/01, month
        ' 2019/06/01, prefecture 1, insurer 5 and division 3 give "2019" & "201906" & "01" & "005"
        ' & "03" = "20192019060100503". gdiv and the two numbers must be integers, because "d2"
        ' and "d3" only apply to integer types.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Restores the stamps saved by Data_Update on an earlier request. On the first visit the
        ' key is absent, so gupdchk keeps whatever value it already held.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = Session("UpdChk")
        End If

        ' All setup below runs only when the page is first served. ASP.NET view state keeps the
        ' read-only flags, attributes and texts across postbacks, so repeating the setup would
        ' only reload the data and overwrite what the user typed.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            ' When the record is locked, the register and check buttons are hidden. Nothing can be
            ' saved in that state, so the back button's unsaved-data confirm is also cleared.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' The key fields stay on the page but are hidden, so their values still make the round
            ' trip with each postback.
            NENDO.Visible = False  'hidden
            DIV.ReadOnly = True
            DIV.Visible = False  'hidden
            TUKI.ReadOnly = True
            TUKI.Visible = False  'hidden
            診療月.ReadOnly = True
            診療月.Visible = False
            ' Read-only boxes are display-only. ASP.NET does not take a posted change to a
            ' ReadOnly TextBox back into its Text, so these values come only from server code.
            H014.ReadOnly = True
            H304.ReadOnly = True
            H024.ReadOnly = True
            H034.ReadOnly = True
            H1264.ReadOnly = True
            H1274.ReadOnly = True
            H1284.ReadOnly = True
            H1294.ReadOnly = True
            エラー数.ReadOnly = True
            エラー数.Visible = False
            H044.ReadOnly = True
            H051.ReadOnly = True
            H052.ReadOnly = True
            H053.ReadOnly = True
            H054.ReadOnly = True
            H057.ReadOnly = True
            H074.ReadOnly = True
            H081.ReadOnly = True
            H082.ReadOnly = True
            H083.ReadOnly = True
            H084.ReadOnly = True
            H087.ReadOnly = True
            H1004.ReadOnly = True
            H1014.ReadOnly = True
            H1024.ReadOnly = True
            H1034.ReadOnly = True
            H1044.ReadOnly = True
            H1051.ReadOnly = True
            H1052.ReadOnly = True
            H1053.ReadOnly = True
            H1054.ReadOnly = True
            H1057.ReadOnly = True
            H314.ReadOnly = True
            H324.ReadOnly = True
            H334.ReadOnly = True
            H364.ReadOnly = True
            H384.ReadOnly = True
            H391.ReadOnly = True
            H392.ReadOnly = True
            H393.ReadOnly = True
            H394.ReadOnly = True
            H397.ReadOnly = True
            H404.ReadOnly = True
            H414.ReadOnly = True
            H424.ReadOnly = True
            H454.ReadOnly = True
            H474.ReadOnly = True
            H481.ReadOnly = True
            H482.ReadOnly = True
            H483.ReadOnly = True
            H484.ReadOnly = True
            H487.ReadOnly = True
            H494.ReadOnly = True
            H504.ReadOnly = True
            H514.ReadOnly = True
            H544.ReadOnly = True
            H564.ReadOnly = True
            H571.ReadOnly = True
            H572.ReadOnly = True
            H573.ReadOnly = True
            H574.ReadOnly = True
            H577.ReadOnly = True
            エラー表示.ReadOnly = True
            エラー表示.Visible = False  'hidden
            エラー表示.Visible = False
            ' Selecting the whole content on focus lets typing replace a value instead of adding
            ' to it. The read-only boxes get the same handler.
            DIV.Attributes.Add("onfocus", "this.select();")
            TUKI.Attributes.Add("onfocus", "this.select();")
            診療月.Attributes.Add("onfocus", "this.select();")
            H011.Attributes.Add("onfocus", "this.select();")
            H012.Attributes.Add("onfocus", "this.select();")
            H013.Attributes.Add("onfocus", "this.select();")
            H014.Attributes.Add("onfocus", "this.select();")
            H017.Attributes.Add("onfocus", "this.select();")
            H301.Attributes.Add("onfocus", "this.select();")
            H302.Attributes.Add("onfocus", "this.select();")
            H303.Attributes.Add("onfocus", "this.select();")
            H304.Attributes.Add("onfocus", "this.select();")
            H307.Attributes.Add("onfocus", "this.select();")
            H021.Attributes.Add("onfocus", "this.select();")
            H023.Attributes.Add("onfocus", "this.select();")
            H024.Attributes.Add("onfocus", "this.select();")
            H027.Attributes.Add("onfocus", "this.select();")
            H031.Attributes.Add("onfocus", "this.select();")
            H032.Attributes.Add("onfocus", "this.select();")
            H033.Attributes.Add("onfocus", "this.select();")
            H034.Attributes.Add("onfocus", "this.select();")
            H037.Attributes.Add("onfocus", "this.select();")
            H1261.Attributes.Add("onfocus", "this.select();")
            H1262.Attributes.Add("onfocus", "this.select();")
            H1263.Attributes.Add("onfocus", "this.select();")
            H1264.Attributes.Add("onfocus", "this.select();")
            H1267.Attributes.Add("onfocus", "this.select();")
            H1271.Attributes.Add("onfocus", "this.select();")
            H1272.Attributes.Add("onfocus", "this.select();")
            H1273.Attributes.Add("onfocus", "this.select();")
            H1274.Attributes.Add("onfocus", "this.select();")
            H1277.Attributes.Add("onfocus", "this.select();")
            H1281.Attributes.Add("onfocus", "this.select();")
            H1282.Attributes.Add("onfocus", "this.select();")
            H1283.Attributes.Add("onfocus", "this.select();")
            H1284.Attributes.Add("onfocus", "this.select();")
            H1287.Attributes.Add("onfocus", "this.select();")
            H1291.Attributes.Add("onfocus", "this.select();")
            H1292.Attributes.Add("onfocus", "this.select();")
            H1293.Attributes.Add("onfocus", "this.select();")
            H1294.Attributes.Add("onfocus", "this.select();")
            H1297.Attributes.Add("onfocus", "this.select();")
            エラー数.Attributes.Add("onfocus", "this.select();")
            H041.Attributes.Add("onfocus", "this.select();")
            H042.Attributes.Add("onfocus", "this.select();")
            H043.Attributes.Add("onfocus", "this.select();")
            H044.Attributes.Add("onfocus", "this.select();")
            H047.Attributes.Add("onfocus", "this.select();")
            H051.Attributes.Add("onfocus", "this.select();")
            H052.Attributes.Add("onfocus", "this.select();")
            H053.Attributes.Add("onfocus", "this.select();")
            H054.Attributes.Add("onfocus", "this.select();")
            H057.Attributes.Add("onfocus", "this.select();")
            H071.Attributes.Add("onfocus", "this.select();")
            H072.Attributes.Add("onfocus", "this.select();")
            H073.Attributes.Add("onfocus", "this.select();")
            H074.Attributes.Add("onfocus", "this.select();")
            H077.Attributes.Add("onfocus", "this.select();")
            H081.Attributes.Add("onfocus", "this.select();")
            H082.Attributes.Add("onfocus", "this.select();")
            H083.Attributes.Add("onfocus", "this.select();")
            H084.Attributes.Add("onfocus", "this.select();")
            H087.Attributes.Add("onfocus", "this.select();")
            H1001.Attributes.Add("onfocus", "this.select();")
            H1002.Attributes.Add("onfocus", "this.select();")
            H1003.Attributes.Add("onfocus", "this.select();")
            H1004.Attributes.Add("onfocus", "this.select();")
            H1007.Attributes.Add("onfocus", "this.select();")
            H1011.Attributes.Add("onfocus", "this.select();")
            H1012.Attributes.Add("onfocus", "this.select();")
            H1013.Attributes.Add("onfocus", "this.select();")
            H1014.Attributes.Add("onfocus", "this.select();")
            H1017.Attributes.Add("onfocus", "this.select();")
            H1021.Attributes.Add("onfocus", "this.select();")
            H1023.Attributes.Add("onfocus", "this.select();")
            H1024.Attributes.Add("onfocus", "this.select();")
            H1027.Attributes.Add("onfocus", "this.select();")
            H1031.Attributes.Add("onfocus", "this.select();")
            H1032.Attributes.Add("onfocus", "this.select();")
            H1033.Attributes.Add("onfocus", "this.select();")
            H1034.Attributes.Add("onfocus", "this.select();")
            H1037.Attributes.Add("onfocus", "this.select();")
            H1041.Attributes.Add("onfocus", "this.select();")
            H1042.Attributes.Add("onfocus", "this.select();")
            H1043.Attributes.Add("onfocus", "this.select();")
            H1044.Attributes.Add("onfocus", "this.select();")
            H1047.Attributes.Add("onfocus", "this.select();")
            H1051.Attributes.Add("onfocus", "this.select();")
            H1052.Attributes.Add("onfocus", "this.select();")
            H1053.Attributes.Add("onfocus", "this.select();")
            H1054.Attributes.Add("onfocus", "this.select();")
            H1057.Attributes.Add("onfocus", "this.select();")
            H311.Attributes.Add("onfocus", "this.select();")
            H312.Attributes.Add("onfocus", "this.select();")
            H313.Attributes.Add("onfocus", "this.select();")
            H314.Attributes.Add("onfocus", "this.select();")
            H317.Attributes.Add("onfocus", "this.select();")
            H321.Attributes.Add("onfocus", "this.select();")
            H322.Attributes.Add("onfocus", "this.select();")
            H323.Attributes.Add("onfocus", "this.select();")
            H324.Attributes.Add("onfocus", "this.select();")
            H327.Attributes.Add("onfocus", "this.select();")
            H331.Attributes.Add("onfocus", "this.select();")
            H333.Attributes.Add("onfocus", "this.select();")
            H334.Attributes.Add("onfocus", "this.select();")
            H337.Attributes.Add("onfocus", "this.select();")
            H361.Attributes.Add("onfocus", "this.select();")
            H362.Attributes.Add("onfocus", "this.select();")
            H363.Attributes.Add("onfocus", "this.select();")
            H364.Attributes.Add("onfocus", "this.select();")
            H367.Attributes.Add("onfocus", "this.select();")
            H381.Attributes.Add("onfocus", "this.select();")
            H382.Attributes.Add("onfocus", "this.select();")
            H383.Attributes.Add("onfocus", "this.select();")
            H384.Attributes.Add("onfocus", "this.select();")
            H387.Attributes.Add("onfocus", "this.select();")
            H391.Attributes.Add("onfocus", "this.select();")
            H392.Attributes.Add("onfocus", "this.select();")
            H393.Attributes.Add("onfocus", "this.select();")
            H394.Attributes.Add("onfocus", "this.select();")
            H397.Attributes.Add("onfocus", "this.select();")
            H401.Attributes.Add("onfocus", "this.select();")
            H402.Attributes.Add("onfocus", "this.select();")
            H403.Attributes.Add("onfocus", "this.select();")
            H404.Attributes.Add("onfocus", "this.select();")
            H407.Attributes.Add("onfocus", "this.select();")
            H411.Attributes.Add("onfocus", "this.select();")
            H412.Attributes.Add("onfocus", "this.select();")
            H413.Attributes.Add("onfocus", "this.select();")
            H414.Attributes.Add("onfocus", "this.select();")
            H417.Attributes.Add("onfocus", "this.select();")
            H421.Attributes.Add("onfocus", "this.select();")
            H423.Attributes.Add("onfocus", "this.select();")
            H424.Attributes.Add("onfocus", "this.select();")
            H427.Attributes.Add("onfocus", "this.select();")
            H451.Attributes.Add("onfocus", "this.select();")
            H452.Attributes.Add("onfocus", "this.select();")
            H453.Attributes.Add("onfocus", "this.select();")
            H454.Attributes.Add("onfocus", "this.select();")
            H457.Attributes.Add("onfocus", "this.select();")
            H471.Attributes.Add("onfocus", "this.select();")
            H472.Attributes.Add("onfocus", "this.select();")
            H473.Attributes.Add("onfocus", "this.select();")
            H474.Attributes.Add("onfocus", "this.select();")
            H477.Attributes.Add("onfocus", "this.select();")
            H481.Attributes.Add("onfocus", "this.select();")
            H482.Attributes.Add("onfocus", "this.select();")
            H483.Attributes.Add("onfocus", "this.select();")
            H484.Attributes.Add("onfocus", "this.select();")
            H487.Attributes.Add("onfocus", "this.select();")
            H491.Attributes.Add("onfocus", "this.select();")
            H492.Attributes.Add("onfocus", "this.select();")
            H493.Attributes.Add("onfocus", "this.select();")
            H494.Attributes.Add("onfocus", "this.select();")
            H497.Attributes.Add("onfocus", "this.select();")
            H501.Attributes.Add("onfocus", "this.select();")
            H502.Attributes.Add("onfocus", "this.select();")
            H503.Attributes.Add("onfocus", "this.select();")
            H504.Attributes.Add("onfocus", "this.select();")
            H507.Attributes.Add("onfocus", "this.select();")
            H511.Attributes.Add("onfocus", "this.select();")
            H513.Attributes.Add("onfocus", "this.select();")
            H514.Attributes.Add("onfocus", "this.select();")
            H517.Attributes.Add("onfocus", "this.select();")
            H541.Attributes.Add("onfocus", "this.select();")
            H542.Attributes.Add("onfocus", "this.select();")
            H543.Attributes.Add("onfocus", "this.select();")
            H544.Attributes.Add("onfocus", "this.select();")
            H547.Attributes.Add("onfocus", "this.select();")
            H561.Attributes.Add("onfocus", "this.select();")
            H562.Attributes.Add("onfocus", "this.select();")
            H563.Attributes.Add("onfocus", "this.select();")
            H564.Attributes.Add("onfocus", "this.select();")
            H567.Attributes.Add("onfocus", "this.select();")
            H571.Attributes.Add("onfocus", "this.select();")
            H572.Attributes.Add("onfocus", "this.select();")
            H573.Attributes.Add("onfocus", "this.select();")
            H574.Attributes.Add("onfocus", "this.select();")
            H577.Attributes.Add("onfocus", "this.select();")
            エラー表示.Attributes.Add("onfocus", "this.select();")

            ' VB's And binds tighter than Or, so the test reads (1 to 299) or 999 or 0. For those
            ' insurers the service month is three months before gﾈﾝｹﾞﾂ; for any other insurer it
            ' is two. For example, with month 2019/06/01, insurer 150 gives "3月診療分" and insurer
            ' 300 gives "4月診療分".
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Then
                診療月.Text = gﾈﾝｹﾞﾂ.AddMonths(-3).ToString("M月") & "診療分"
            Else
                診療月.Text = gﾈﾝｹﾞﾂ.AddMonths(-2).ToString("M月") & "診療分"
            End If

            ' A year date of 2019/01/01 is handled apart from the others. GetWareki is given the
            ' date five months later, "20190601", while every other year passes its own date as
            ' "yyyyMMdd".
            If gﾈﾝﾄﾞ = "2019/01/01" Then
                年月.Text = cm.GetWareki(DateAdd("M", 5, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年度　：　" & _
                  cm.GetWareki(gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) & "年" & gﾈﾝｹﾞﾂ.ToString("M月") & _
                  "（" & 診療月.Text & "）"
            Else
                年月.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　：　" & _
                  cm.GetWareki(gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) & "年" & gﾈﾝｹﾞﾂ.ToString("M月") & _
                  "（" & 診療月.Text & "）"

            End If
            ' The hidden year and month boxes hold the dates as "yyyy/MM/dd" text, and the code
            ' boxes hold zero-padded numbers.
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            TUKI.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM/dd")
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' The lookup condition is built from the padded text. Prefecture 1 gives "TCD = 01",
            ' and the insurer lookup at the next Refer call gives "HCD = 005 and TCD = 01". An
            ' empty string is passed as the last argument.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ' Runs after the hidden key boxes are filled. Its Boolean result is not checked here,
            ' so a failed load leaves the boxes with only the values set above.
            Call Data_Set()

            ' Looks two levels deep only: each top-level control and its direct children. The
            ' type-name test comes first through AndAlso, so the late-bound Visible and ReadOnly
            ' are read only on TextBox instances; other controls may not have ReadOnly. Exit For
            ' leaves only the inner loop, so the outer loop goes on to the next top-level control.
            For Each plControl1 As Object In Page.Controls
                For Each plControl2 As Object In plControl1.Controls
                    If plControl2.GetType().ToString() = "System.Web.UI.WebControls.TextBox" _
                    AndAlso (plControl2.Visible = True And plControl2.ReadOnly = False) Then
                        plControl2.Focus()
                        Exit For
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the query ran, even if it found no row. In that case Gamen_Set is not
    ''' called and the boxes keep their current values. It returns False only after an exception,
    ''' whose message JMsgBox shows.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim HT012dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim HT012db As New OdbcDbIf
        Data_Set = False

        ' The SQL is built before the connection opens, so an error while building it escapes this
        ' method rather than reaching the Catch below.
        strSQL = Sql_Select_Set()

        Try
            HT012db.Connect("kokuho", "kokuho", "kokuho", -1)

            HT012dr = HT012db.ExecuteSql2(strSQL, -1)

            ' Only the first row is read. Any further rows the select returns are ignored.
            If HT012dr.HasRows() = True Then
                HT012dr.Read()
                Gamen_Set(HT012dr)
            End If

            Data_Set = True

        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            ' The reader is disposed before the connection is dropped, on success and on failure
            ' alike. The Nothing check covers a failure that happens before ExecuteSql2 returns.
            If Not HT012dr Is Nothing Then HT012dr.Dispose()
            HT012db.Disconnect()
        End Try
        Return Data_Set
    End Function

    ''' <summary>
    ''' Applies the on-screen values through five statements that commit or roll back together. It
    ''' returns True only after the commit. On any failure it rolls back, shows the message through
    ''' JMsgBox and returns False.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim strSQL As String = ""
        Dim HT012db As New OdbcDbIf
        Dim fl_Connect As Boolean = False
        Data_Update = False

        ' One Date.Now value feeds both the seconds and the milliseconds, so the two parts of the
        ' stamp come from the same instant.
        Dim nowDate As Date = Date.Now()

        ' The stamp is built before the transaction starts. "yyyy/MM/dd HH:mm:ss" gives 19
        ' characters, and the millisecond adds at least one digit, so Substring(0, 20) always has
        ' enough text. It keeps the first digit of the millisecond padded to 3 digits (the tenths):
        ' 5 ends the stamp in "0" and 512 in "5".
        gupdchk(0) = nowDate.ToString("yyyy/MM/dd HH:mm:ss") & nowDate.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            ' fl_Connect records whether Connect succeeded, so the Catch block only rolls back and
            ' disconnects a connection that was opened.
            HT012db.Connect("kokuho", "kokuho", "kokuho", -1)
            fl_Connect = True

            HT012db.BeginTransaction()

            ' Each statement must change at least one row. A count of zero is treated as another
            ' user's change: the exception jumps to the Catch, which rolls back every statement
            ' already run in this transaction. The message tells the user another user has
            ' processed the data and to return to the menu.
            strSQL = Sql_Update_Set_01()
            If HT012db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            strSQL = Sql_Update_Set_02()
            If HT012db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            strSQL = Sql_Update_Set_03()
            If HT012db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            strSQL = Sql_Update_Set_04()
            If HT012db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            strSQL = Sql_Update_Set_05()
            If HT012db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The commit happens only after all five statements have each reported a nonzero
            ' count.
            HT012db.CommitTransaction()

            HT012db.Disconnect()

            ' After a commit, slots 1 to 5 get the same stamp as slot 0, and the array goes back
            ' into the session where the next Page_Load reads it. A failed update skips this, so
            ' slots 1 to 5 and Session("UpdChk") keep their earlier values.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            gupdchk(3) = gupdchk(0)
            gupdchk(4) = gupdchk(0)
            gupdchk(5) = gupdchk(0)

            Session("UpdChk") = gupdchk

            Data_Update = True
        Catch ex As Exception
            If fl_Connect = True Then
                HT012db.RollbackTransaction()
                HT012db.Disconnect()
            End If
            JMsgBox("Data_Updatet", ex.Message)
        End Try
        Return Data_Update
    End Function

End Class
