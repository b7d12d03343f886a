' Shows and edits one record that is split across five joined tables (JISKT22 and JISKT222 to
' JISKT225), keyed by the fiscal year, prefecture code and insurer code from the session
' parameter. Page_Load restores session state on every request. On the first request it also sets
' up the inputs, looks up the prefecture and insurer names, and calls Data_Set, which runs the
' query from Sql_Select_Set and passes the row to Gamen_Set. Data_Update writes all five tables in
' one transaction and stamps a new check value. The gupdchk array in Session("UpdChk") carries the
' check values between requests, using elements 0 to 5.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Imports System.Data.Odbc
Imports System.Math

Partial Public Class JT022画62
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request. Without Session("Param") the user is sent to the login page, so
    ''' everything after the redirect relies on pm having been loaded from the session.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' GET開始

        If Session("Param") Is Nothing Then
            ' Response.Redirect with only a URL ends the current response. Because of that, the
            ' copy from pm below is not reached on a timeout.
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' Copies the session parameter into page-level fields, which the SQL builders and the
        ' check key read later in the same request.
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu

        '固有キー
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        '排他情報
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")
        ' gchkkey, built on the line above, joins fixed-width pieces into one string. Those pieces
        ' are the 4-digit year of gﾈﾝﾄﾞ, the 6-digit year and month of gﾈﾝｹﾞﾂ, the prefecture
        ' padded to 2 digits, the insurer padded to 3 digits and the division padded to 2 digits.
        ' For example, prefecture 7, insurer 12 and division 1 contribute "07", "012" and "01",
        ' giving a 17-character key. The stored check values are reloaded on each request when
        ' present, so a postback can compare against what was read earlier.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = Session("UpdChk")
        End If

        ' Screen setup and loading happen only on the first request. On postbacks the control
        ' values come back from view state instead of being reloaded from the database.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' When the parameter's gLock is 1, the register button is hidden. The unsaved-data
            ' prompt on the back button is also dropped, because nothing can be saved.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' DIV, STUKI and ETUKI are kept on the page but hidden and read-only. The listed J
            ' fields are read-only, so the user cannot type into them.
            DIV.ReadOnly = True : DIV.Visible = False
            STUKI.ReadOnly = True : STUKI.Visible = False
            ETUKI.ReadOnly = True : ETUKI.Visible = False
            J098.ReadOnly = True
            J118.ReadOnly = True
            J4088.ReadOnly = True
            J4098.ReadOnly = True
            J679.ReadOnly = True
            J699.ReadOnly = True
            J709.ReadOnly = True
            J729.ReadOnly = True
            J739.ReadOnly = True
            J759.ReadOnly = True
            ' Every input, read-only ones included, selects its whole text on focus, so typing
            ' replaces the value instead of appending to it.
            DIV.Attributes.Add("onfocus", "this.select();")
            STUKI.Attributes.Add("onfocus", "this.select();")
            ETUKI.Attributes.Add("onfocus", "this.select();")
            J091.Attributes.Add("onfocus", "this.select();")
            J092.Attributes.Add("onfocus", "this.select();")
            J094.Attributes.Add("onfocus", "this.select();")
            J095.Attributes.Add("onfocus", "this.select();")
            J4061.Attributes.Add("onfocus", "this.select();")
            J096.Attributes.Add("onfocus", "this.select();")
            J4062.Attributes.Add("onfocus", "this.select();")
            J098.Attributes.Add("onfocus", "this.select();")
            J4063.Attributes.Add("onfocus", "this.select();")
            J111.Attributes.Add("onfocus", "this.select();")
            J112.Attributes.Add("onfocus", "this.select();")
            J114.Attributes.Add("onfocus", "this.select();")
            J115.Attributes.Add("onfocus", "this.select();")
            J4071.Attributes.Add("onfocus", "this.select();")
            J116.Attributes.Add("onfocus", "this.select();")
            J4072.Attributes.Add("onfocus", "this.select();")
            J118.Attributes.Add("onfocus", "this.select();")
            J4073.Attributes.Add("onfocus", "this.select();")
            J4081.Attributes.Add("onfocus", "this.select();")
            J4082.Attributes.Add("onfocus", "this.select();")
            J4083.Attributes.Add("onfocus", "this.select();")
            J4084.Attributes.Add("onfocus", "this.select();")
            J4085.Attributes.Add("onfocus", "this.select();")
            J4086.Attributes.Add("onfocus", "this.select();")
            J4087.Attributes.Add("onfocus", "this.select();")
            J4088.Attributes.Add("onfocus", "this.select();")
            J4091.Attributes.Add("onfocus", "this.select();")
            J4092.Attributes.Add("onfocus", "this.select();")
            J4093.Attributes.Add("onfocus", "this.select();")
            J4094.Attributes.Add("onfocus", "this.select();")
            J4095.Attributes.Add("onfocus", "this.select();")
            J4096.Attributes.Add("onfocus", "this.select();")
            J4097.Attributes.Add("onfocus", "this.select();")
            J4098.Attributes.Add("onfocus", "this.select();")
            J674.Attributes.Add("onfocus", "this.select();")
            J675.Attributes.Add("onfocus", "this.select();")
            J676.Attributes.Add("onfocus", "this.select();")
            J677.Attributes.Add("onfocus", "this.select();")
            J4101.Attributes.Add("onfocus", "this.select();")
            J678.Attributes.Add("onfocus", "this.select();")
            J4102.Attributes.Add("onfocus", "this.select();")
            J679.Attributes.Add("onfocus", "this.select();")
            J694.Attributes.Add("onfocus", "this.select();")
            J695.Attributes.Add("onfocus", "this.select();")
            J696.Attributes.Add("onfocus", "this.select();")
            J697.Attributes.Add("onfocus", "this.select();")
            J4111.Attributes.Add("onfocus", "this.select();")
            J698.Attributes.Add("onfocus", "this.select();")
            J4112.Attributes.Add("onfocus", "this.select();")
            J699.Attributes.Add("onfocus", "this.select();")
            J704.Attributes.Add("onfocus", "this.select();")
            J705.Attributes.Add("onfocus", "this.select();")
            J706.Attributes.Add("onfocus", "this.select();")
            J707.Attributes.Add("onfocus", "this.select();")
            J4121.Attributes.Add("onfocus", "this.select();")
            J708.Attributes.Add("onfocus", "this.select();")
            J4122.Attributes.Add("onfocus", "this.select();")
            J709.Attributes.Add("onfocus", "this.select();")
            J724.Attributes.Add("onfocus", "this.select();")
            J725.Attributes.Add("onfocus", "this.select();")
            J726.Attributes.Add("onfocus", "this.select();")
            J727.Attributes.Add("onfocus", "this.select();")
            J4131.Attributes.Add("onfocus", "this.select();")
            J728.Attributes.Add("onfocus", "this.select();")
            J4132.Attributes.Add("onfocus", "this.select();")
            J729.Attributes.Add("onfocus", "this.select();")
            J734.Attributes.Add("onfocus", "this.select();")
            J735.Attributes.Add("onfocus", "this.select();")
            J736.Attributes.Add("onfocus", "this.select();")
            J737.Attributes.Add("onfocus", "this.select();")
            J4141.Attributes.Add("onfocus", "this.select();")
            J738.Attributes.Add("onfocus", "this.select();")
            J4142.Attributes.Add("onfocus", "this.select();")
            J739.Attributes.Add("onfocus", "this.select();")
            J754.Attributes.Add("onfocus", "this.select();")
            J755.Attributes.Add("onfocus", "this.select();")
            J756.Attributes.Add("onfocus", "this.select();")
            J757.Attributes.Add("onfocus", "this.select();")
            J4151.Attributes.Add("onfocus", "this.select();")
            J758.Attributes.Add("onfocus", "this.select();")
            J4152.Attributes.Add("onfocus", "this.select();")
            J759.Attributes.Add("onfocus", "this.select();")
            J4161.Attributes.Add("onfocus", "this.select();")
            J4171.Attributes.Add("onfocus", "this.select();")

            ' The heading fields are filled from the session values. TCD is padded to two digits
            ' and HCD to three, and these same strings are placed unquoted into the name lookups
            ' through cm.Refer.
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The insurer name is looked up by both insurer and prefecture code, because the
            ' insurer code alone is matched together with its prefecture.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ' The Boolean result is not checked here. A failure has already been reported through
            ' JMsgBox inside Data_Set.
            Data_Set()

            ' Only the page's direct children and their direct children are scanned. The TextBox
            ' type-name test comes before the late-bound Visible and ReadOnly checks, so those
            ' members are read only on text boxes. Exit For leaves just the inner loop.
            For Each ctl1 In Page.Controls
                For Each ctl2 In CType(ctl1, Object).Controls
                    If ctl2.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        If ctl2.Visible = True And ctl2.ReadOnly = False Then
                            ctl2.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next

        End If
    End Sub
    ''' <summary>
    ''' Loads the record for the current keys into the screen controls. It returns True when the
    ''' query ran, even if no row matched, and False after reporting an error.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim MyDR As Odbc.OdbcDataReader = Nothing  'レコードセット
        Dim strSQL As String = ""                               'SQLステートメント
        Dim OdbcDB As New OdbcDbIf.OdbcDbIf
        Dim ret As Boolean = False
        Dim bConn As Boolean = False

        ' The SQL is built before the Try, from the page fields set in Page_Load.
        strSQL = Sql_Select_Set()
        Try
            ' DB接続
            OdbcDB.Connect("kokuho", "kokuho", "kokuho", -1)
            ' bConn is set only after Connect succeeds, so the Finally block disconnects only a
            ' connection that was actually opened.
            bConn = True
            ' SQL実行
            MyDR = OdbcDB.ExecuteSql2(strSQL, -1)

            ' Only the first row is read. With no matching row, the controls keep whatever they
            ' held before, and the method still returns True.
            If MyDR.HasRows Then
                MyDR.Read()
                '各項目にデータをセットする
                Gamen_Set(MyDR)
            End If

            ret = True
        Catch ex As Exception
            ' Any connect, query or fill error is shown to the user and leaves ret False. The
            ' Finally block still closes the connection and the reader.
            JMsgBox("Data_Set", ex.Message)
        Finally
            If bConn Then
                ' DB切断
                OdbcDB.Disconnect()
            End If
            If MyDR IsNot Nothing Then MyDR.Dispose()
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Saves the screen through five update statements in one transaction. It returns True only
    ''' when every statement changed at least one row and the commit finished.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim strSQL As String = ""
        Dim OdbcDB As New OdbcDbIf.OdbcDbIf
        Dim bTran As Boolean = False

        Data_Update = False

        Dim UpdTime As DateTime = DateTime.Now
        ' The formatted time is always 19 characters, and Millisecond is appended padded to 3
        ' digits, so the result is never shorter than 20 and Substring cannot throw. The 20th
        ' character is the tenths of a second: 457 ms keeps "4", and 7 ms keeps "0". This
        ' 20-character value is the new check value written to all five tables.
        gupdchk(0) = UpdTime.ToString("yyyy/MM/dd HH:mm:ss") & UpdTime.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        ' All five updates share one transaction, so a throw at any step rolls back the earlier
        ' ones as well.
        Try
            ' DB接続
            OdbcDB.Connect("kokuho", "kokuho", "kokuho", -1)
            bTran = True
            ' トランザクション開始
            OdbcDB.BeginTransaction()

            '各テーブルの処理(更新・追加)をする
            '更新用--------------------------------------------------------------------------
            strSQL = Sql_Update_Set_01()
            '更新SQL実行&更新件数取得
            If OdbcDB.ExecuteSql5(strSQL, -1) = 0 Then
                ' An update count of zero is reported as another user having processed the record.
                ' The throw sends control to the Catch block, which rolls back.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            strSQL = Sql_Update_Set_02()
            '更新SQL実行&更新件数取得
            If OdbcDB.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            strSQL = Sql_Update_Set_03()
            '更新SQL実行&更新件数取得
            If OdbcDB.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            strSQL = Sql_Update_Set_04()
            '更新SQL実行&更新件数取得
            If OdbcDB.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            strSQL = Sql_Update_Set_05()
            '更新SQL実行&更新件数取得
            If OdbcDB.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' コミット
            OdbcDB.CommitTransaction()
            ' DB切断
            OdbcDB.Disconnect()

            '更新成功したら排他キーを更新した値を保持する
            gupdchk(1) = gupdchk(0)
            ' Only after a successful commit is the new value in element 0 copied to elements 1 to
            ' 5 and saved to the session. A later save on this page then starts from the values
            ' just written.
            gupdchk(2) = gupdchk(0)
            gupdchk(3) = gupdchk(0)
            gupdchk(4) = gupdchk(0)
            gupdchk(5) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True

        Catch ex As Exception
            ' bTran is set right after Connect, so the rollback and disconnect run only when a
            ' connection was opened. The gupdchk array is not written back to the session on this
            ' path.
            If bTran Then
                ' ロールバック
                OdbcDB.RollbackTransaction()
                ' DB切断
                OdbcDB.Disconnect()
            End If
            JMsgBox("Data_Updatet", ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Builds the single SELECT that Data_Set runs. Every column is aliased with its table prefix,
    ''' such as tb2_J0674, so the reader can tell apart columns from the five tables.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim SQLtxt As String = ""

        SQLtxt = "select "
        SQLtxt += " tb1.NENDO as tb1_NENDO"
        SQLtxt += ",tb1.DIV as tb1_DIV"
        SQLtxt += ",tb1.STUKI as tb1_STUKI"
        SQLtxt += ",tb1.ETUKI as tb1_ETUKI"
        SQLtxt += ",tb1.TCD as tb1_TCD"
        SQLtxt += ",tb1.HCD as tb1_HCD"
        SQLtxt += ",tb1.J0091 as tb1_J0091"
        SQLtxt += ",tb1.J0092 as tb1_J0092"
        SQLtxt += ",tb1.J0094 as tb1_J0094"
        SQLtxt += ",tb1.J0095 as tb1_J0095"
        SQLtxt += ",tb1.J0096 as tb1_J0096"
        SQLtxt += ",tb1.J0111 as tb1_J0111"
        SQLtxt += ",tb1.J0112 as tb1_J0112"
        SQLtxt += ",tb1.J0114 as tb1_J0114"
        SQLtxt += ",tb1.J0115 as tb1_J0115"
        SQLtxt += ",tb1.J0116 as tb1_J0116"
        SQLtxt += ",tb1.J4161 as tb1_J4161"
        SQLtxt += ",tb1.J4171 as tb1_J4171"
        SQLtxt += ",tb1.J4061 as tb1_J4061"
        SQLtxt += ",tb1.J4062 as tb1_J4062"
        SQLtxt += ",tb1.J4063 as tb1_J4063"
        SQLtxt += ",tb1.J4071 as tb1_J4071"
        SQLtxt += ",tb1.J4072 as tb1_J4072"
        SQLtxt += ",tb1.J4073 as tb1_J4073"
        SQLtxt += ",tb1.J0098 as tb1_J0098"
        SQLtxt += ",tb1.J0118 as tb1_J0118"
        SQLtxt += ",tb2.J0674 as tb2_J0674"
        SQLtxt += ",tb2.J0675 as tb2_J0675"
        SQLtxt += ",tb2.J0677 as tb2_J0677"
        SQLtxt += ",tb2.J0678 as tb2_J0678"
        SQLtxt += ",tb2.J0694 as tb2_J0694"
        SQLtxt += ",tb2.J0695 as tb2_J0695"
        SQLtxt += ",tb2.J0697 as tb2_J0697"
        SQLtxt += ",tb2.J0698 as tb2_J0698"
        SQLtxt += ",tb2.J0676 as tb2_J0676"
        SQLtxt += ",tb2.J4101 as tb2_J4101"
        SQLtxt += ",tb2.J4102 as tb2_J4102"
        SQLtxt += ",tb2.J0696 as tb2_J0696"
        SQLtxt += ",tb2.J4111 as tb2_J4111"
        SQLtxt += ",tb2.J4112 as tb2_J4112"
        SQLtxt += ",tb2.J0679 as tb2_J0679"
        SQLtxt += ",tb2.J0699 as tb2_J0699"
        SQLtxt += ",tb3.J0704 as tb3_J0704"
        SQLtxt += ",tb3.J0705 as tb3_J0705"
        SQLtxt += ",tb3.J0707 as tb3_J0707"
        SQLtxt += ",tb3.J0708 as tb3_J0708"
        SQLtxt += ",tb3.J0724 as tb3_J0724"
        SQLtxt += ",tb3.J0725 as tb3_J0725"
        SQLtxt += ",tb3.J0727 as tb3_J0727"
        SQLtxt += ",tb3.J0728 as tb3_J0728"
        SQLtxt += ",tb3.J0706 as tb3_J0706"
        SQLtxt += ",tb3.J4121 as tb3_J4121"
        SQLtxt += ",tb3.J4122 as tb3_J4122"
        SQLtxt += ",tb3.J0726 as tb3_J0726"
        SQLtxt += ",tb3.J4131 as tb3_J4131"
        SQLtxt += ",tb3.J4132 as tb3_J4132"
        SQLtxt += ",tb3.J0709 as tb3_J0709"
        SQLtxt += ",tb3.J0729 as tb3_J0729"
        SQLtxt += ",tb4.J0734 as tb4_J0734"
        SQLtxt += ",tb4.J0735 as tb4_J0735"
        SQLtxt += ",tb4.J0736 as tb4_J0736"
        SQLtxt += ",tb4.J0737 as tb4_J0737"
        SQLtxt += ",tb4.J0738 as tb4_J0738"
        SQLtxt += ",tb4.J0754 as tb4_J0754"
        SQLtxt += ",tb4.J0755 as tb4_J0755"
        SQLtxt += ",tb4.J0756 as tb4_J0756"
        SQLtxt += ",tb4.J0757 as tb4_J0757"
        SQLtxt += ",tb4.J0758 as tb4_J0758"
        SQLtxt += ",tb4.J4141 as tb4_J4141"
        SQLtxt += ",tb4.J4142 as tb4_J4142"
        SQLtxt += ",tb4.J4151 as tb4_J4151"
        SQLtxt += ",tb4.J4152 as tb4_J4152"
        SQLtxt += ",tb4.J0739 as tb4_J0739"
        SQLtxt += ",tb4.J0759 as tb4_J0759"
        SQLtxt += ",tb5.J4081 as tb5_J4081"
        SQLtxt += ",tb5.J4082 as tb5_J4082"
        SQLtxt += ",tb5.J4083 as tb5_J4083"
        SQLtxt += ",tb5.J4084 as tb5_J4084"
        SQLtxt += ",tb5.J4085 as tb5_J4085"
        SQLtxt += ",tb5.J4086 as tb5_J4086"
        SQLtxt += ",tb5.J4087 as tb5_J4087"
        SQLtxt += ",tb5.J4091 as tb5_J4091"
        SQLtxt += ",tb5.J4092 as tb5_J4092"
        SQLtxt += ",tb5.J4093 as tb5_J4093"
        SQLtxt += ",tb5.J4094 as tb5_J4094"
        SQLtxt += ",tb5.J4095 as tb5_J4095"
        SQLtxt += ",tb5.J4096 as tb5_J4096"
        SQLtxt += ",tb5.J4097 as tb5_J4097"
        SQLtxt += ",tb5.J4088 as tb5_J4088"
        SQLtxt += ",tb5.J4098 as tb5_J4098"
        ' Each of the five tables returns its own UPDCHK column, giving one check value per table
        ' to match the five update statements.
        SQLtxt += ",tb1.UPDCHK as tb1_UPDCHK"
        SQLtxt += ",tb2.UPDCHK as tb2_UPDCHK"
        SQLtxt += ",tb3.UPDCHK as tb3_UPDCHK"
        SQLtxt += ",tb4.UPDCHK as tb4_UPDCHK"
        SQLtxt += ",tb5.UPDCHK as tb5_UPDCHK"
        ' Inner joins on NENDO, TCD and HCD mean a row comes back only when all five tables hold
        ' the key. If any one is missing, the screen is not filled.
        SQLtxt += " from JISKT22 as tb1"
        SQLtxt += " inner join JISKT222 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        SQLtxt += " inner join JISKT223 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        SQLtxt += " inner join JISKT224 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        SQLtxt += " inner join JISKT225 as tb5 on tb1.NENDO =  tb5.NENDO and tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD"


        ' NENDO is compared as a quoted string made from gﾈﾝﾄﾞ's default text conversion, while
        ' TCD and HCD are placed unquoted as numbers. DIV is not part of the filter.
        SQLtxt += " " & " where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "'" _
            & "   and " & "  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "   and " & "  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString

        SQLtxt += ";"

        Return SQLtxt

    End Function
End Class
