' Runs one data-entry web form: it reads the form's key values from the session, locks most of its
' numeric boxes, loads the stored row and shows it. Page_Load must run first on every request,
' because the other methods read the fields it fills from the session object pm. Data_Set has two
' versions: one opens its own connection, the other runs on a connection its caller owns.
' Data_Update writes the form with two statements on the caller's connection and keeps a fresh
' time stamp in gupdchk, which is stored back in the session. Data_Check runs the ClsCheck
' routines, marks the boxes whose error codes were found, and then calls Window_Open for the error
' print page.
Imports System.Data.Odbc
Imports System.Reflection
Partial Public Class J060123画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request. Without a session Param it sends the user to the login page.
    ''' Otherwise it refreshes the key fields and gchkkey. Only the first, non-postback request also
    ''' sets up the controls, the headings and the loaded data.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        ' ｾｯｼｮﾝ情報がない場合ログインに直行

        If Session("Param") Is Nothing Then
            ' Response.Redirect with only a URL ends the response, so the lines below run only
            ' when the session still holds Param.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If

        ' These copies are made on postbacks too, so Data_Check and Data_Update see the current
        ' session values even though the setup block below runs only once.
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

        ' Joins fixed-width parts: the 4-digit year of gﾈﾝﾄﾞ, the 6-digit year and month of
        ' gﾈﾝｹﾞﾂ, then the prefecture, insurer and gdiv numbers zero-padded to 2, 3 and 2 digits,
        ' 17 characters in all. For prefecture 5, insurer 7 and gdiv 1, the last seven characters
        ' are "0500701".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        ' With no UpdChk in the session, gupdchk keeps whatever it held before. Data_Update writes
        ' indices 0 to 2, so it needs an array of at least three items here.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = Session("UpdChk")
        End If

        ' Everything from here to the end of the block is applied only on the first request and is
        ' not repeated on postbacks.
        If Not IsPostBack Then


            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' When gLock is 1 the form can only be viewed. The save and check buttons are hidden,
            ' and the back button loses its unsaved-data confirmation, since nothing can be
            ' registered.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' A box set read-only here can still be filled from code but not typed into. Of the
            ' boxes given the onfocus handler below, this code leaves only Text001 to Text004 and
            ' J2191, J2491, J2791, J3191, J3491 and J3791 editable.
            NENDO.Visible = False
            J2021.ReadOnly = True
            J2321.ReadOnly = True
            J2621.ReadOnly = True
            J2031.ReadOnly = True
            J2331.ReadOnly = True
            J2631.ReadOnly = True
            J204001.ReadOnly = True
            J204401.ReadOnly = True
            J204101.ReadOnly = True
            J204501.ReadOnly = True
            J234101.ReadOnly = True
            J234501.ReadOnly = True
            J264101.ReadOnly = True
            J264501.ReadOnly = True
            J204002.ReadOnly = True
            J204402.ReadOnly = True
            J204102.ReadOnly = True
            J204502.ReadOnly = True
            J234102.ReadOnly = True
            J234502.ReadOnly = True
            J264102.ReadOnly = True
            J264502.ReadOnly = True
            J204003.ReadOnly = True
            J204403.ReadOnly = True
            J204103.ReadOnly = True
            J204503.ReadOnly = True
            J234103.ReadOnly = True
            J234503.ReadOnly = True
            J264103.ReadOnly = True
            J264503.ReadOnly = True
            J204004.ReadOnly = True
            J204404.ReadOnly = True
            J204104.ReadOnly = True
            J204504.ReadOnly = True
            J234104.ReadOnly = True
            J234504.ReadOnly = True
            J264104.ReadOnly = True
            J264504.ReadOnly = True
            J204005.ReadOnly = True
            J204405.ReadOnly = True
            J204105.ReadOnly = True
            J204505.ReadOnly = True
            J234105.ReadOnly = True
            J234505.ReadOnly = True
            J264105.ReadOnly = True
            J264505.ReadOnly = True
            J204006.ReadOnly = True
            J204406.ReadOnly = True
            J204106.ReadOnly = True
            J204506.ReadOnly = True
            J234106.ReadOnly = True
            J234506.ReadOnly = True
            J264106.ReadOnly = True
            J264506.ReadOnly = True
            J204007.ReadOnly = True
            J204407.ReadOnly = True
            J204107.ReadOnly = True
            J204507.ReadOnly = True
            J234107.ReadOnly = True
            J234507.ReadOnly = True
            J264107.ReadOnly = True
            J264507.ReadOnly = True
            J2201.ReadOnly = True
            J2205.ReadOnly = True
            J2501.ReadOnly = True
            J2505.ReadOnly = True
            J2801.ReadOnly = True
            J2805.ReadOnly = True
            J2211.ReadOnly = True
            J2215.ReadOnly = True
            J2511.ReadOnly = True
            J2515.ReadOnly = True
            J2811.ReadOnly = True
            J2815.ReadOnly = True
            J3021.ReadOnly = True
            J3321.ReadOnly = True
            J3621.ReadOnly = True
            J3031.ReadOnly = True
            J3331.ReadOnly = True
            J3631.ReadOnly = True
            J304001.ReadOnly = True
            J304401.ReadOnly = True
            J304101.ReadOnly = True
            J304501.ReadOnly = True
            J334101.ReadOnly = True
            J334501.ReadOnly = True
            J364101.ReadOnly = True
            J364501.ReadOnly = True
            J304002.ReadOnly = True
            J304402.ReadOnly = True
            J304102.ReadOnly = True
            J304502.ReadOnly = True
            J334102.ReadOnly = True
            J334502.ReadOnly = True
            J364102.ReadOnly = True
            J364502.ReadOnly = True
            J304003.ReadOnly = True
            J304403.ReadOnly = True
            J304103.ReadOnly = True
            J304503.ReadOnly = True
            J334103.ReadOnly = True
            J334503.ReadOnly = True
            J364103.ReadOnly = True
            J364503.ReadOnly = True
            J304004.ReadOnly = True
            J304404.ReadOnly = True
            J304104.ReadOnly = True
            J304504.ReadOnly = True
            J334104.ReadOnly = True
            J334504.ReadOnly = True
            J364104.ReadOnly = True
            J364504.ReadOnly = True
            J304005.ReadOnly = True
            J304405.ReadOnly = True
            J304105.ReadOnly = True
            J304505.ReadOnly = True
            J334105.ReadOnly = True
            J334505.ReadOnly = True
            J364105.ReadOnly = True
            J364505.ReadOnly = True
            J304006.ReadOnly = True
            J304406.ReadOnly = True
            J304106.ReadOnly = True
            J304506.ReadOnly = True
            J334106.ReadOnly = True
            J334506.ReadOnly = True
            J364106.ReadOnly = True
            J364506.ReadOnly = True
            J304007.ReadOnly = True
            J304407.ReadOnly = True
            J304107.ReadOnly = True
            J304507.ReadOnly = True
            J334107.ReadOnly = True
            J334507.ReadOnly = True
            J364107.ReadOnly = True
            J364507.ReadOnly = True
            J3201.ReadOnly = True
            J3205.ReadOnly = True
            J3501.ReadOnly = True
            J3505.ReadOnly = True
            J3801.ReadOnly = True
            J3805.ReadOnly = True
            J3211.ReadOnly = True
            J3215.ReadOnly = True
            J3511.ReadOnly = True
            J3515.ReadOnly = True
            J3811.ReadOnly = True
            J3815.ReadOnly = True
            J5211.ReadOnly = True
            J5215.ReadOnly = True
            J5511.ReadOnly = True
            J5515.ReadOnly = True
            J5811.ReadOnly = True
            J5815.ReadOnly = True
            J5191.ReadOnly = True
            J5491.ReadOnly = True
            J5791.ReadOnly = True


            ' When a box gains focus the browser selects its whole content, so typing replaces the
            ' old value instead of adding to it.
            Call Text001.Attributes.Add("onfocus", "this.select();")
            Call J2021.Attributes.Add("onfocus", "this.select();")
            Call J2321.Attributes.Add("onfocus", "this.select();")
            Call J2621.Attributes.Add("onfocus", "this.select();")
            Call J2031.Attributes.Add("onfocus", "this.select();")
            Call J2331.Attributes.Add("onfocus", "this.select();")
            Call J2631.Attributes.Add("onfocus", "this.select();")
            Call J204001.Attributes.Add("onfocus", "this.select();")
            Call J204401.Attributes.Add("onfocus", "this.select();")
            Call J204101.Attributes.Add("onfocus", "this.select();")
            Call J204501.Attributes.Add("onfocus", "this.select();")
            Call J234101.Attributes.Add("onfocus", "this.select();")
            Call J234501.Attributes.Add("onfocus", "this.select();")
            Call J264101.Attributes.Add("onfocus", "this.select();")
            Call J264501.Attributes.Add("onfocus", "this.select();")
            Call J204002.Attributes.Add("onfocus", "this.select();")
            Call J204402.Attributes.Add("onfocus", "this.select();")
            Call J204102.Attributes.Add("onfocus", "this.select();")
            Call J204502.Attributes.Add("onfocus", "this.select();")
            Call J234102.Attributes.Add("onfocus", "this.select();")
            Call J234502.Attributes.Add("onfocus", "this.select();")
            Call J264102.Attributes.Add("onfocus", "this.select();")
            Call J264502.Attributes.Add("onfocus", "this.select();")
            Call J204003.Attributes.Add("onfocus", "this.select();")
            Call J204403.Attributes.Add("onfocus", "this.select();")
            Call J204103.Attributes.Add("onfocus", "this.select();")
            Call J204503.Attributes.Add("onfocus", "this.select();")
            Call J234103.Attributes.Add("onfocus", "this.select();")
            Call J234503.Attributes.Add("onfocus", "this.select();")
            Call J264103.Attributes.Add("onfocus", "this.select();")
            Call J264503.Attributes.Add("onfocus", "this.select();")
            Call J204004.Attributes.Add("onfocus", "this.select();")
            Call J204404.Attributes.Add("onfocus", "this.select();")
            Call J204104.Attributes.Add("onfocus", "this.select();")
            Call J204504.Attributes.Add("onfocus", "this.select();")
            Call J234104.Attributes.Add("onfocus", "this.select();")
            Call J234504.Attributes.Add("onfocus", "this.select();")
            Call J264104.Attributes.Add("onfocus", "this.select();")
            Call J264504.Attributes.Add("onfocus", "this.select();")
            Call J204005.Attributes.Add("onfocus", "this.select();")
            Call J204405.Attributes.Add("onfocus", "this.select();")
            Call J204105.Attributes.Add("onfocus", "this.select();")
            Call J204505.Attributes.Add("onfocus", "this.select();")
            Call J234105.Attributes.Add("onfocus", "this.select();")
            Call J234505.Attributes.Add("onfocus", "this.select();")
            Call J264105.Attributes.Add("onfocus", "this.select();")
            Call J264505.Attributes.Add("onfocus", "this.select();")
            Call J204006.Attributes.Add("onfocus", "this.select();")
            Call J204406.Attributes.Add("onfocus", "this.select();")
            Call J204106.Attributes.Add("onfocus", "this.select();")
            Call J204506.Attributes.Add("onfocus", "this.select();")
            Call J234106.Attributes.Add("onfocus", "this.select();")
            Call J234506.Attributes.Add("onfocus", "this.select();")
            Call J264106.Attributes.Add("onfocus", "this.select();")
            Call J264506.Attributes.Add("onfocus", "this.select();")
            Call J204007.Attributes.Add("onfocus", "this.select();")
            Call J204407.Attributes.Add("onfocus", "this.select();")
            Call J204107.Attributes.Add("onfocus", "this.select();")
            Call J204507.Attributes.Add("onfocus", "this.select();")
            Call J234107.Attributes.Add("onfocus", "this.select();")
            Call J234507.Attributes.Add("onfocus", "this.select();")
            Call J264107.Attributes.Add("onfocus", "this.select();")
            Call J264507.Attributes.Add("onfocus", "this.select();")
            Call J2201.Attributes.Add("onfocus", "this.select();")
            Call J2205.Attributes.Add("onfocus", "this.select();")
            Call J2501.Attributes.Add("onfocus", "this.select();")
            Call J2505.Attributes.Add("onfocus", "this.select();")
            Call J2801.Attributes.Add("onfocus", "this.select();")
            Call J2805.Attributes.Add("onfocus", "this.select();")
            Call J2211.Attributes.Add("onfocus", "this.select();")
            Call J2215.Attributes.Add("onfocus", "this.select();")
            Call J2511.Attributes.Add("onfocus", "this.select();")
            Call J2515.Attributes.Add("onfocus", "this.select();")
            Call J2811.Attributes.Add("onfocus", "this.select();")
            Call J2815.Attributes.Add("onfocus", "this.select();")
            Call Text002.Attributes.Add("onfocus", "this.select();")
            Call J3021.Attributes.Add("onfocus", "this.select();")
            Call J3321.Attributes.Add("onfocus", "this.select();")
            Call J3621.Attributes.Add("onfocus", "this.select();")
            Call J3031.Attributes.Add("onfocus", "this.select();")
            Call J3331.Attributes.Add("onfocus", "this.select();")
            Call J3631.Attributes.Add("onfocus", "this.select();")
            Call J304001.Attributes.Add("onfocus", "this.select();")
            Call J304401.Attributes.Add("onfocus", "this.select();")
            Call J304101.Attributes.Add("onfocus", "this.select();")
            Call J304501.Attributes.Add("onfocus", "this.select();")
            Call J334101.Attributes.Add("onfocus", "this.select();")
            Call J334501.Attributes.Add("onfocus", "this.select();")
            Call J364101.Attributes.Add("onfocus", "this.select();")
            Call J364501.Attributes.Add("onfocus", "this.select();")
            Call J304002.Attributes.Add("onfocus", "this.select();")
            Call J304402.Attributes.Add("onfocus", "this.select();")
            Call J304102.Attributes.Add("onfocus", "this.select();")
            Call J304502.Attributes.Add("onfocus", "this.select();")
            Call J334102.Attributes.Add("onfocus", "this.select();")
            Call J334502.Attributes.Add("onfocus", "this.select();")
            Call J364102.Attributes.Add("onfocus", "this.select();")
            Call J364502.Attributes.Add("onfocus", "this.select();")
            Call J304003.Attributes.Add("onfocus", "this.select();")
            Call J304403.Attributes.Add("onfocus", "this.select();")
            Call J304103.Attributes.Add("onfocus", "this.select();")
            Call J304503.Attributes.Add("onfocus", "this.select();")
            Call J334103.Attributes.Add("onfocus", "this.select();")
            Call J334503.Attributes.Add("onfocus", "this.select();")
            Call J364103.Attributes.Add("onfocus", "this.select();")
            Call J364503.Attributes.Add("onfocus", "this.select();")
            Call J304004.Attributes.Add("onfocus", "this.select();")
            Call J304404.Attributes.Add("onfocus", "this.select();")
            Call J304104.Attributes.Add("onfocus", "this.select();")
            Call J304504.Attributes.Add("onfocus", "this.select();")
            Call J334104.Attributes.Add("onfocus", "this.select();")
            Call J334504.Attributes.Add("onfocus", "this.select();")
            Call J364104.Attributes.Add("onfocus", "this.select();")
            Call J364504.Attributes.Add("onfocus", "this.select();")
            Call J304005.Attributes.Add("onfocus", "this.select();")
            Call J304405.Attributes.Add("onfocus", "this.select();")
            Call J304105.Attributes.Add("onfocus", "this.select();")
            Call J304505.Attributes.Add("onfocus", "this.select();")
            Call J334105.Attributes.Add("onfocus", "this.select();")
            Call J334505.Attributes.Add("onfocus", "this.select();")
            Call J364105.Attributes.Add("onfocus", "this.select();")
            Call J364505.Attributes.Add("onfocus", "this.select();")
            Call J304006.Attributes.Add("onfocus", "this.select();")
            Call J304406.Attributes.Add("onfocus", "this.select();")
            Call J304106.Attributes.Add("onfocus", "this.select();")
            Call J304506.Attributes.Add("onfocus", "this.select();")
            Call J334106.Attributes.Add("onfocus", "this.select();")
            Call J334506.Attributes.Add("onfocus", "this.select();")
            Call J364106.Attributes.Add("onfocus", "this.select();")
            Call J364506.Attributes.Add("onfocus", "this.select();")
            Call J304007.Attributes.Add("onfocus", "this.select();")
            Call J304407.Attributes.Add("onfocus", "this.select();")
            Call J304107.Attributes.Add("onfocus", "this.select();")
            Call J304507.Attributes.Add("onfocus", "this.select();")
            Call J334107.Attributes.Add("onfocus", "this.select();")
            Call J334507.Attributes.Add("onfocus", "this.select();")
            Call J364107.Attributes.Add("onfocus", "this.select();")
            Call J364507.Attributes.Add("onfocus", "this.select();")
            Call J3201.Attributes.Add("onfocus", "this.select();")
            Call J3205.Attributes.Add("onfocus", "this.select();")
            Call J3501.Attributes.Add("onfocus", "this.select();")
            Call J3505.Attributes.Add("onfocus", "this.select();")
            Call J3801.Attributes.Add("onfocus", "this.select();")
            Call J3805.Attributes.Add("onfocus", "this.select();")
            Call J3211.Attributes.Add("onfocus", "this.select();")
            Call J3215.Attributes.Add("onfocus", "this.select();")
            Call J3511.Attributes.Add("onfocus", "this.select();")
            Call J3515.Attributes.Add("onfocus", "this.select();")
            Call J3811.Attributes.Add("onfocus", "this.select();")
            Call J3815.Attributes.Add("onfocus", "this.select();")
            Call J5211.Attributes.Add("onfocus", "this.select();")
            Call J5215.Attributes.Add("onfocus", "this.select();")
            Call J5511.Attributes.Add("onfocus", "this.select();")
            Call J5515.Attributes.Add("onfocus", "this.select();")
            Call J5811.Attributes.Add("onfocus", "this.select();")
            Call J5815.Attributes.Add("onfocus", "this.select();")
            Call Text004.Attributes.Add("onfocus", "this.select();")
            Call J2191.Attributes.Add("onfocus", "this.select();")
            Call J3191.Attributes.Add("onfocus", "this.select();")
            Call J5191.Attributes.Add("onfocus", "this.select();")
            Call J2491.Attributes.Add("onfocus", "this.select();")
            Call J3491.Attributes.Add("onfocus", "this.select();")
            Call J5491.Attributes.Add("onfocus", "this.select();")
            Call J2791.Attributes.Add("onfocus", "this.select();")
            Call J3791.Attributes.Add("onfocus", "this.select();")
            Call J5791.Attributes.Add("onfocus", "this.select();")
            Call Text003.Attributes.Add("onfocus", "this.select();")


            ' NENDO gets the year text from cm.GetWareki but stays hidden. The visible heading
            ' uses the cm.GetWarekiR form of the same year, followed by the fixed title.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　国民健康保険組合療養給付費補助金対象費用額内訳表（従来分）"
            ' The codes are shown padded to 2 and 3 digits, and the same padded strings are placed
            ' unquoted into the conditions given to cm.Refer. The insurer-name lookup matches on
            ' both HCD and TCD.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")
            ' The True or False result of Data_Set is not checked, so the page still renders after
            ' a load error, once JMsgBox has been called.
            Call Data_Set()

            ' Looks only at the page's top-level controls and their direct children. The type test
            ' compares the exact type name, so deeper controls and types derived from TextBox are
            ' never matched. Exit For leaves only the inner loop, so each later container that
            ' holds a visible editable box calls Focus again.
            Dim ctl As Object
            For Each ctl In Page.Controls
                For Each obj In ctl.Controls
                    If obj.GetType().ToString() = "System.Web.UI.WebControls.TextBox" Then
                        If obj.Visible = True And obj.ReadOnly = False Then
                            obj.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next
        End If

    End Sub

    ''' <summary>
    ''' Opens its own connection, builds the select with Sql_Select_Set and passes the first row, if
    ''' there is one, to Gamen_Set. When there is no row the controls are left as they are and the
    ''' result is still True. Sql_Select_Set runs before the Try, so an exception from it is not
    ''' caught here.
    ''' </summary>
    Private Function Data_Set() As Boolean

        '------------------------------------------------------------------------------
        '   機能：テーブルから該当データを取得する関数
        '   戻値：True  - 正常
        '         False - 異常
        '備考：
        '------------------------------------------------------------------------------

        Dim dw As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim cn As New OdbcDbIf

        'SQL文のセット
        strSQL = Sql_Select_Set()

        Try
            '***DBのオープン
            cn.Connect("kokuho", "kokuho", "kokuho", -1)
            '***SQLステートメントの実行
            dw = cn.ExecuteSql2(strSQL, -1)
            If dw.HasRows = True Then
                ' Only the first row is read; any further rows are ignored.
                dw.Read()
                'データをテキスト、ラベルにセット
                Call Gamen_Set(dw)
            End If

            Data_Set = True

        Catch ex As Exception
            ' JMsgBox is called instead of throwing, so the caller gets False, the function's
            ' default value, rather than an exception.
            Call JMsgBox("Data_Set", ex.Message)
        Finally
            'READER破棄
            If Not dw Is Nothing Then dw.Dispose()
            'CLOSE
            cn.Disconnect()
        End Try

    End Function

    ''' <summary>
    ''' Does the same lookup on a connection the caller has already opened, and never disconnects
    ''' it, so the caller decides when the connection closes. On failure it writes a log line and
    ''' throws again, so the caller decides what the user sees.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        '------------------------------------------------------------------------------
        '   機能：テーブルから該当データを取得する関数
        '   引数：画面より受け取ったデータをセットしているオブジェクト
        '         DBのオープンはコールの元で行う
        '   戻値：True  - 正常
        '         False - 異常
        '備考：SQLの検索結果により該当テーブルのデータを画面項目にセットする
        '------------------------------------------------------------------------------

        Dim dw As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        ' The name comes from reflection for the log line, so both versions report "Data_Set".
        Dim mtd As String = MethodBase.GetCurrentMethod().Name

        'SQL文のセット
        strSQL = Sql_Select_Set()

        Try
            '***SQLステートメントの実行
            dw = db.ExecuteSql2(strSQL, -1)
            If dw.HasRows = True Then
                dw.Read()
                'データをテキスト、ラベルにセット
                Call Gamen_Set(dw)
            End If

            'READER破棄
            dw.Dispose()

            Data_Set = True
        Catch ex As Exception
            ' dw is still Nothing when ExecuteSql2 itself threw, which is why it is checked before
            ' Dispose.
            If dw IsNot Nothing Then dw.Dispose()
            ' The log line holds the client address, the browser name and version, the user id,
            ' the page name, the method name and the exception's source and message.
            Dim ur As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim br As String = Me.Request.Browser.Browser & Me.Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ur, br, guserid, "J060123画", mtd, ex.Source, ex.Message))
            Throw ex  'スロー
        End Try

    End Function
    ''' <summary>
    ''' Writes the form with two statements on the caller's connection and takes a fresh time stamp
    ''' as the new update marker. A result of 0 from either statement is treated as another user
    ''' having processed the data first, and raises an exception telling the user to go back to the
    ''' menu. That exception, like any other, is logged and thrown again, so this function returns
    ''' only True or throws.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        '------------------------------------------------------------------------------
        '   機能：該当データを更新する関数
        '   戻値：True  - 正常
        '         False - 異常
        '備考：
        '------------------------------------------------------------------------------

        Dim strSQL As String = ""
        Dim mtd As String = MethodBase.GetCurrentMethod().Name
        Dim dtWork As DateTime

        dtWork = DateTime.Now
        ' The 19-character stamp gets the millisecond appended padded to 3 digits. Cutting to 20 characters
        ' keeps only its leading digit, the tenths, so 7 ms ends in "0" and 700 ms in "7".
        gupdchk(0) = dtWork.ToString("yyyy/MM/dd HH:mm:ss") & dtWork.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            ' gupdchk(0) already holds the new stamp before either SQL builder runs. It keeps the
            ' new stamp even when a statement fails, while indexes 1 and 2 keep their old values.
            strSQL = Sql_Update_Set_01()
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New System.Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            strSQL = Sql_Update_Set_02()
            ' The second statement runs only after the first one returned a nonzero result. If the
            ' second one fails, what becomes of the first one's work is up to the caller's
            ' handling of the connection.
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New System.Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Only after both statements succeed do indexes 1 and 2 take the new stamp and the
            ' array go back into the session, so the next request starts from the stamp just
            ' written.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True

        Catch ex As Exception
            Dim ur As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim br As String = Me.Request.Browser.Browser & Me.Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ur, br, guserid, "J060123画", mtd, ex.Source, ex.Message))
            Throw ex  'スロー
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Runs this screen's server-side check. It clears the three marks and calls HJERR削, HJERRW削,
    ''' J060123CHK(0) and HJERR作(3) in that order. It then sets the mark of each error code found
    ''' and calls Window_Open for the print page, whether or not any error was found. An exception
    ''' goes to JMsgBox and the function returns False.
    ''' </summary>
    Private Function Data_Check() As Boolean
        '------------------------------------------------------------------------------
        '   機能：入力されたデータの妥当性をチェックする関数
        '   戻値：True  - 正常
        '         False - 異常
        '備考：
        '------------------------------------------------------------------------------

        Dim objCheck As New ClsCheck

        '***オープン
        objCheck.Open()
        ' The checker gets the same five key values that Page_Load copied from the session, and it
        ' gets them before any check call.
        objCheck.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        objCheck.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        objCheck.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        objCheck.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        objCheck.gdiv = gdiv

        Dim boxFirstCtrl As TextBox = Nothing

        Try
            ' The marks are cleared first, so a box flagged by an earlier check loses its mark
            ' once its error is gone.
            J5191MK.Text = ""
            J5491MK.Text = ""
            J5791MK.Text = ""

            'カーソル移動用変数設定
            boxFirstCtrl = Nothing
            ' The Exist lookups below query HJERR, so they must come after these four calls.
            objCheck.HJERR削()
            objCheck.HJERRW削()
            objCheck.J060123CHK(0)
            objCheck.HJERR作(3)

            ' Each code is looked up in HJERR's ERRCD column with the condition 正誤 = '×'. A True
            ' result marks its box: EJ61211 marks J5191MK, EJ61212 marks J5491MK, and EJ61213
            ' marks J5791MK.
            If objCheck.Exist(1, "EJ61211", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J5191MK.Text = "ERR"
            End If
            If objCheck.Exist(1, "EJ61212", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J5491MK.Text = "ERR"
            End If
            If objCheck.Exist(1, "EJ61213", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J5791MK.Text = "ERR"
            End If

            'カーソル移動
            If Not boxFirstCtrl Is Nothing Then
                boxFirstCtrl.Focus()
            End If

            ' The value 2 is written into the session object pm, which is stored before the print
            ' page is opened. The page's own gikbn1 field keeps the value copied in Page_Load.
            pm.gikbn1 = 2
            '***遷移先画面へのパラメータ設定
            Session("Param") = pm
            '***遷移先画面を起動
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            Data_Check = True
            Exit Function
        Catch ex As Exception
            ' When a step before Window_Open throws, the print page is not opened and the function
            ' returns False.
            Call JMsgBox("Data_Check", ex.Message)

        Finally
            ' Close sits in Finally, so it runs even when a check throws. Open, which is called
            ' before the Try, is not covered by it.
            objCheck.Close()
        End Try

    End Function

End Class
