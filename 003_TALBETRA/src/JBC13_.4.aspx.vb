' Loads one JBNC13 row for the session's year, prefecture code and insurer code, shows it in a
' grid of JB text boxes, and writes changes back under an update-check stamp. Page_Load copies the
' session parameters into page fields on every request, and sets up the controls only on the first
' request. Data_Set gets its query from Sql_Select_Set and hands the first row to Gamen_Set.
' Data_Update stamps gupdchk(0) and runs Sql_Update_Set_01 in a transaction, treating zero
' affected rows as a conflict. The where clause reads gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so
' Page_Load must assign them before any query is built.
Imports System.Data.Odbc
Imports System.Math
Imports System.Configuration.ConfigurationManager
Imports TALBETRA.ClsComFunc
Imports TALBETRA.ClsCommon
Imports TALBETRA.ClsJBCCL
Partial Public Class JBC13画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request. Only the session copy and the stamp restore happen on postbacks,
    ''' because control settings made on the first request are carried in view state and page fields
    ''' are not.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' With no Param in the session, the user is sent to the login page with mode=timeout.
        ' Response.Redirect with one argument ends the response, so the code below never reads pm
        ' in that case.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' pm is the session's parameter object. The fields below are copied out of it on every
            ' request, because page fields start fresh on each request.
            pm = Session("Param")
        End If

        ' These must be set before Data_Set runs, since Sql_Select_Set builds its where clause
        ' from the year, prefecture and insurer values.
        guserid = pm.guserid                             'ログインユーザーID
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ               '27.11
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu

        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3

        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        ' gchkkey joins five parts: the year of gﾈﾝﾄﾞ (4 digits), gﾈﾝｹﾞﾂ as year and month (6),
        ' the prefecture padded to 2, the insurer padded to 3 and gdiv padded to 2, which makes 17
        ' characters. For example, prefecture 7, insurer 5 and div 3 give "07", "005" and "03".
        ' Values too large for their width make the key longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        ' The stamp pair saved by the last successful Data_Update in this session is restored
        ' here. Without a saved pair, gupdchk keeps its declared initial value.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = Session("UpdChk")
        End If

        ' Control setup runs on the first request only. The read-only flags, focus handlers and
        ' texts set here persist through postbacks in view state.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' When pm.gLock is 1, the register button is hidden and the unsaved-data prompt is
            ' cleared, because nothing can be registered to lose.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' NENDO and DIV are hidden and read-only. NENDO still receives the year text further
            ' down.
            NENDO.ReadOnly = True
            NENDO.Visible = False

            ' In each of the groups 1 to 7, the boxes for rows 04 and 08 (columns 1 to 3) are made
            ' read-only. Every other JB box stays editable.
            JB1041.ReadOnly = True
            JB1042.ReadOnly = True
            JB1043.ReadOnly = True
            JB1081.ReadOnly = True
            JB1082.ReadOnly = True
            JB1083.ReadOnly = True
            JB6041.ReadOnly = True
            JB6042.ReadOnly = True
            JB6043.ReadOnly = True
            JB6081.ReadOnly = True
            JB6082.ReadOnly = True
            JB6083.ReadOnly = True

            JB2041.ReadOnly = True
            JB2042.ReadOnly = True
            JB2043.ReadOnly = True
            JB2081.ReadOnly = True
            JB2082.ReadOnly = True
            JB2083.ReadOnly = True
            JB7041.ReadOnly = True
            JB7042.ReadOnly = True
            JB7043.ReadOnly = True
            JB7081.ReadOnly = True
            JB7082.ReadOnly = True
            JB7083.ReadOnly = True

            JB3041.ReadOnly = True
            JB3042.ReadOnly = True
            JB3043.ReadOnly = True
            JB3081.ReadOnly = True
            JB3082.ReadOnly = True
            JB3083.ReadOnly = True
            JB5041.ReadOnly = True
            JB5042.ReadOnly = True
            JB5043.ReadOnly = True
            JB5081.ReadOnly = True
            JB5082.ReadOnly = True
            JB5083.ReadOnly = True

            JB4041.ReadOnly = True
            JB4042.ReadOnly = True
            JB4043.ReadOnly = True
            JB4081.ReadOnly = True
            JB4082.ReadOnly = True
            JB4083.ReadOnly = True
            DIV.ReadOnly = True
            DIV.Visible = False
            ' Focusing a box selects its whole text, so typing replaces the value. This is added
            ' to all 168 JB boxes (7 groups × rows 01–08 × columns 1–3), read-only ones included,
            ' and to DIV.
            JB1011.Attributes.Add("onfocus", "this.select();")
            JB1012.Attributes.Add("onfocus", "this.select();")
            JB1013.Attributes.Add("onfocus", "this.select();")
            JB1021.Attributes.Add("onfocus", "this.select();")
            JB1022.Attributes.Add("onfocus", "this.select();")
            JB1023.Attributes.Add("onfocus", "this.select();")
            JB1031.Attributes.Add("onfocus", "this.select();")
            JB1032.Attributes.Add("onfocus", "this.select();")
            JB1033.Attributes.Add("onfocus", "this.select();")
            JB1041.Attributes.Add("onfocus", "this.select();")
            JB1042.Attributes.Add("onfocus", "this.select();")
            JB1043.Attributes.Add("onfocus", "this.select();")
            JB1051.Attributes.Add("onfocus", "this.select();")
            JB1052.Attributes.Add("onfocus", "this.select();")
            JB1053.Attributes.Add("onfocus", "this.select();")
            JB1061.Attributes.Add("onfocus", "this.select();")
            JB1062.Attributes.Add("onfocus", "this.select();")
            JB1063.Attributes.Add("onfocus", "this.select();")
            JB1071.Attributes.Add("onfocus", "this.select();")
            JB1072.Attributes.Add("onfocus", "this.select();")
            JB1073.Attributes.Add("onfocus", "this.select();")
            JB1081.Attributes.Add("onfocus", "this.select();")
            JB1082.Attributes.Add("onfocus", "this.select();")
            JB1083.Attributes.Add("onfocus", "this.select();")

            JB6011.Attributes.Add("onfocus", "this.select();")
            JB6012.Attributes.Add("onfocus", "this.select();")
            JB6013.Attributes.Add("onfocus", "this.select();")
            JB6021.Attributes.Add("onfocus", "this.select();")
            JB6022.Attributes.Add("onfocus", "this.select();")
            JB6023.Attributes.Add("onfocus", "this.select();")
            JB6031.Attributes.Add("onfocus", "this.select();")
            JB6032.Attributes.Add("onfocus", "this.select();")
            JB6033.Attributes.Add("onfocus", "this.select();")
            JB6041.Attributes.Add("onfocus", "this.select();")
            JB6042.Attributes.Add("onfocus", "this.select();")
            JB6043.Attributes.Add("onfocus", "this.select();")
            JB6051.Attributes.Add("onfocus", "this.select();")
            JB6052.Attributes.Add("onfocus", "this.select();")
            JB6053.Attributes.Add("onfocus", "this.select();")
            JB6061.Attributes.Add("onfocus", "this.select();")
            JB6062.Attributes.Add("onfocus", "this.select();")
            JB6063.Attributes.Add("onfocus", "this.select();")
            JB6071.Attributes.Add("onfocus", "this.select();")
            JB6072.Attributes.Add("onfocus", "this.select();")
            JB6073.Attributes.Add("onfocus", "this.select();")
            JB6081.Attributes.Add("onfocus", "this.select();")
            JB6082.Attributes.Add("onfocus", "this.select();")
            JB6083.Attributes.Add("onfocus", "this.select();")

            JB2011.Attributes.Add("onfocus", "this.select();")
            JB2012.Attributes.Add("onfocus", "this.select();")
            JB2013.Attributes.Add("onfocus", "this.select();")
            JB2021.Attributes.Add("onfocus", "this.select();")
            JB2022.Attributes.Add("onfocus", "this.select();")
            JB2023.Attributes.Add("onfocus", "this.select();")
            JB2031.Attributes.Add("onfocus", "this.select();")
            JB2032.Attributes.Add("onfocus", "this.select();")
            JB2033.Attributes.Add("onfocus", "this.select();")
            JB2041.Attributes.Add("onfocus", "this.select();")
            JB2042.Attributes.Add("onfocus", "this.select();")
            JB2043.Attributes.Add("onfocus", "this.select();")
            JB2051.Attributes.Add("onfocus", "this.select();")
            JB2052.Attributes.Add("onfocus", "this.select();")
            JB2053.Attributes.Add("onfocus", "this.select();")
            JB2061.Attributes.Add("onfocus", "this.select();")
            JB2062.Attributes.Add("onfocus", "this.select();")
            JB2063.Attributes.Add("onfocus", "this.select();")
            JB2071.Attributes.Add("onfocus", "this.select();")
            JB2072.Attributes.Add("onfocus", "this.select();")
            JB2073.Attributes.Add("onfocus", "this.select();")
            JB2081.Attributes.Add("onfocus", "this.select();")
            JB2082.Attributes.Add("onfocus", "this.select();")
            JB2083.Attributes.Add("onfocus", "this.select();")

            JB7011.Attributes.Add("onfocus", "this.select();")
            JB7012.Attributes.Add("onfocus", "this.select();")
            JB7013.Attributes.Add("onfocus", "this.select();")
            JB7021.Attributes.Add("onfocus", "this.select();")
            JB7022.Attributes.Add("onfocus", "this.select();")
            JB7023.Attributes.Add("onfocus", "this.select();")
            JB7031.Attributes.Add("onfocus", "this.select();")
            JB7032.Attributes.Add("onfocus", "this.select();")
            JB7033.Attributes.Add("onfocus", "this.select();")
            JB7041.Attributes.Add("onfocus", "this.select();")
            JB7042.Attributes.Add("onfocus", "this.select();")
            JB7043.Attributes.Add("onfocus", "this.select();")
            JB7051.Attributes.Add("onfocus", "this.select();")
            JB7052.Attributes.Add("onfocus", "this.select();")
            JB7053.Attributes.Add("onfocus", "this.select();")
            JB7061.Attributes.Add("onfocus", "this.select();")
            JB7062.Attributes.Add("onfocus", "this.select();")
            JB7063.Attributes.Add("onfocus", "this.select();")
            JB7071.Attributes.Add("onfocus", "this.select();")
            JB7072.Attributes.Add("onfocus", "this.select();")
            JB7073.Attributes.Add("onfocus", "this.select();")
            JB7081.Attributes.Add("onfocus", "this.select();")
            JB7082.Attributes.Add("onfocus", "this.select();")
            JB7083.Attributes.Add("onfocus", "this.select();")

            JB3011.Attributes.Add("onfocus", "this.select();")
            JB3012.Attributes.Add("onfocus", "this.select();")
            JB3013.Attributes.Add("onfocus", "this.select();")
            JB3021.Attributes.Add("onfocus", "this.select();")
            JB3022.Attributes.Add("onfocus", "this.select();")
            JB3023.Attributes.Add("onfocus", "this.select();")
            JB3031.Attributes.Add("onfocus", "this.select();")
            JB3032.Attributes.Add("onfocus", "this.select();")
            JB3033.Attributes.Add("onfocus", "this.select();")
            JB3041.Attributes.Add("onfocus", "this.select();")
            JB3042.Attributes.Add("onfocus", "this.select();")
            JB3043.Attributes.Add("onfocus", "this.select();")
            JB3051.Attributes.Add("onfocus", "this.select();")
            JB3052.Attributes.Add("onfocus", "this.select();")
            JB3053.Attributes.Add("onfocus", "this.select();")
            JB3061.Attributes.Add("onfocus", "this.select();")
            JB3062.Attributes.Add("onfocus", "this.select();")
            JB3063.Attributes.Add("onfocus", "this.select();")
            JB3071.Attributes.Add("onfocus", "this.select();")
            JB3072.Attributes.Add("onfocus", "this.select();")
            JB3073.Attributes.Add("onfocus", "this.select();")
            JB3081.Attributes.Add("onfocus", "this.select();")
            JB3082.Attributes.Add("onfocus", "this.select();")
            JB3083.Attributes.Add("onfocus", "this.select();")

            JB5011.Attributes.Add("onfocus", "this.select();")
            JB5012.Attributes.Add("onfocus", "this.select();")
            JB5013.Attributes.Add("onfocus", "this.select();")
            JB5021.Attributes.Add("onfocus", "this.select();")
            JB5022.Attributes.Add("onfocus", "this.select();")
            JB5023.Attributes.Add("onfocus", "this.select();")
            JB5031.Attributes.Add("onfocus", "this.select();")
            JB5032.Attributes.Add("onfocus", "this.select();")
            JB5033.Attributes.Add("onfocus", "this.select();")
            JB5041.Attributes.Add("onfocus", "this.select();")
            JB5042.Attributes.Add("onfocus", "this.select();")
            JB5043.Attributes.Add("onfocus", "this.select();")
            JB5051.Attributes.Add("onfocus", "this.select();")
            JB5052.Attributes.Add("onfocus", "this.select();")
            JB5053.Attributes.Add("onfocus", "this.select();")
            JB5061.Attributes.Add("onfocus", "this.select();")
            JB5062.Attributes.Add("onfocus", "this.select();")
            JB5063.Attributes.Add("onfocus", "this.select();")
            JB5071.Attributes.Add("onfocus", "this.select();")
            JB5072.Attributes.Add("onfocus", "this.select();")
            JB5073.Attributes.Add("onfocus", "this.select();")
            JB5081.Attributes.Add("onfocus", "this.select();")
            JB5082.Attributes.Add("onfocus", "this.select();")
            JB5083.Attributes.Add("onfocus", "this.select();")

            JB4011.Attributes.Add("onfocus", "this.select();")
            JB4012.Attributes.Add("onfocus", "this.select();")
            JB4013.Attributes.Add("onfocus", "this.select();")
            JB4021.Attributes.Add("onfocus", "this.select();")
            JB4022.Attributes.Add("onfocus", "this.select();")
            JB4023.Attributes.Add("onfocus", "this.select();")
            JB4031.Attributes.Add("onfocus", "this.select();")
            JB4032.Attributes.Add("onfocus", "this.select();")
            JB4033.Attributes.Add("onfocus", "this.select();")
            JB4041.Attributes.Add("onfocus", "this.select();")
            JB4042.Attributes.Add("onfocus", "this.select();")
            JB4043.Attributes.Add("onfocus", "this.select();")
            JB4051.Attributes.Add("onfocus", "this.select();")
            JB4052.Attributes.Add("onfocus", "this.select();")
            JB4053.Attributes.Add("onfocus", "this.select();")
            JB4061.Attributes.Add("onfocus", "this.select();")
            JB4062.Attributes.Add("onfocus", "this.select();")
            JB4063.Attributes.Add("onfocus", "this.select();")
            JB4071.Attributes.Add("onfocus", "this.select();")
            JB4072.Attributes.Add("onfocus", "this.select();")
            JB4073.Attributes.Add("onfocus", "this.select();")
            JB4081.Attributes.Add("onfocus", "this.select();")
            JB4082.Attributes.Add("onfocus", "this.select();")
            JB4083.Attributes.Add("onfocus", "this.select();")

            DIV.Attributes.Add("onfocus", "this.select();")

            ' NENDO holds the full year date as yyyy/MM/dd, while the heading converts the same
            ' date with cm.GetWarekiR.
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")                                              '年度
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度　　国民健康保険事業状況報告書（事業年報）Ｃ表（３）［実績報告用］"
            ' The "00" format pads the prefecture code, so 7 becomes "07".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")                                          '都道府県コード
            ' The prefecture name comes from the prefecture master for this code. A suffix is then
            ' added: insurer 999 gives the municipal total label, 888 gives the association total
            ' label, and any other code gives the prefecture total label.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "") & IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, "（市町村計）", IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888, "（組 合 計）", "（県　　計）"))
            県計の再計算.Visible = False

            ' Data_Set runs only after the controls are configured. Its Boolean result is ignored
            ' here, so a failure is seen only through the JMsgBox it raises.
            Data_Set()  '画面初期設定

            ' Looks for a visible, editable TextBox among the page's top-level controls and their
            ' direct children. Exit For leaves only the inner loop, so a match in a later
            ' container calls Focus again and replaces the earlier target.
            For Each ctl As Object In Page.Controls
                For Each c As Object In ctl.Controls
                    ' The exact type name is compared, so classes derived from TextBox don't
                    ' match. AndAlso keeps the late-bound ReadOnly check from running on controls
                    ' that lack that property.
                    If c.GetType().ToString() = "System.Web.UI.WebControls.TextBox" _
                        AndAlso (c.Visible = True And c.ReadOnly = False) Then
                        c.Focus()
                        Exit For
                    End If
                Next
            Next
        End If

    End Sub

#Region " Data_Set 入力画面初期設定処理 "
    '（機能）入力画面初期設定処理を行う
    '（引数）なし
    '（戻値）True：正常終了、False：異常終了
    '----------------------------------------------------------------------
    Private Function Data_Set() As Boolean

        ' The reader starts as Nothing so that Finally can tell whether the query ever produced
        ' one.
        Dim myReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim MyDB As New OdbcDbIf
        ' The result stays False unless the whole Try block finishes.
        Data_Set = False

        'SQL文の編集
        strSQL = Sql_Select_Set()

        Try
            'データベースオープン処理
            MyDB.Connect("kokuho", "kokuho", "kokuho", -1)
            'データベースの読込み
            myReader = MyDB.ExecuteSql2(strSQL, -1)
            '対象データ有りの場合
            If myReader.HasRows Then
                ' Only the first row is read, and Gamen_Set is given the reader already positioned
                ' on it. When no row matches, Gamen_Set isn't called and the controls keep their
                ' current contents, yet Data_Set still returns True.
                Call myReader.Read()
                '画面設定処理
                Gamen_Set(myReader)
            End If

            ' Any exception before this point leaves the result False and shows the error message.
            Data_Set = True

        Catch myException As Exception
            'エラーメッセージの編集
            JMsgBox("Data_Set", myException.Message)
        Finally
            ' Runs on both the success and the error path. The reader is disposed before the
            ' connection is closed.
            If Not myReader Is Nothing Then myReader.Dispose()
            'データベースのクローズ処理
            MyDB.Disconnect()
        End Try

    End Function
#End Region

#Region "Data_Update　更新する"
    ''' <summary>
    ''' Order of steps: take the stamp, connect, begin a transaction, run the update text from
    ''' Sql_Update_Set_01, treat zero rows as a conflict, commit, disconnect, and only then publish
    ''' the stamp to gupdchk(1) and the session. The result is True only when all of these steps
    ''' finish.
    ''' </summary>
    Private Function Data_Update() As Boolean

        Dim strSQL As String = ""
        Dim MyDB As New OdbcDbIf
        ' myTrn records that Connect succeeded. The Catch block rolls back and disconnects only
        ' when it is True, so a failed Connect skips both.
        Dim myTrn As Boolean = False
        Data_Update = False

        ' Now is read once, so the seconds and milliseconds in the stamp come from the same
        ' instant.
        Dim dtNow As DateTime = Now
        ' The check stamp is the time to the second (19 characters) followed by the millisecond
        ' count padded to 3 digits, cut to 20 characters, so only the first millisecond digit is kept.
        ' With 457 ms the stamp ends in ":304" for second 30, and with 7 ms it ends in ":300".
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")
        ' gupdchk(0) changes even when the update later fails. gupdchk(1) and the session copy
        ' change only on success.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            MyDB.Connect("kokuho", "kokuho", "kokuho", -1)

            myTrn = True

            MyDB.BeginTransaction()
            'SQL文の編集
            strSQL = Sql_Update_Set_01()

            ' A result of 0 means no row was updated. That is raised as an exception whose message
            ' tells the user another user has processed the data and to return to the menu. The
            ' Catch block then rolls back.
            If MyDB.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The commit happens before the disconnect and before the stamp is published, so the
            ' session never holds a stamp for uncommitted work.
            MyDB.CommitTransaction()

            'データベースのクローズ処理
            MyDB.Disconnect()

            ' Both slots now hold the new stamp. Storing the array in the session lets the next
            ' request's Page_Load restore it.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            Data_Update = True

        Catch myException As Exception
            ' Rollback and disconnect happen only when a connection was opened. On the success
            ' path the connection has already been closed above.
            If myTrn = True Then
                MyDB.RollbackTransaction()
                MyDB.Disconnect()
            End If

            ' The label "Data_Updatet" is passed to JMsgBox as it stands, with the exception
            ' message.
            JMsgBox("Data_Updatet", myException.Message)
        End Try

    End Function
#End Region

    ''' <summary>
    ''' Builds the select on JBNC13, aliased tb1. Each column comes back as tb1_ plus its name, so
    ''' the reader's field names carry that prefix. Rows 01–03 and 05–07 of groups 1 to 7 come
    ''' first, then the read-only rows 04 and 08 in group order 1, 6, 2, 7, 3, 5, 4, then UPDCHK.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strSQL As String = ""
        strSQL = "select "
        '抽出項目
        strSQL += " tb1.NENDO as tb1_NENDO"                             '年度
        strSQL += ",tb1.TCD as tb1_TCD"                                 '都道府県コード
        strSQL += ",tb1.HCD as tb1_HCD"                                 '保険者コード
        strSQL += ",tb1.DIV as tb1_DIV"

        strSQL += ",tb1.JB1011 as tb1_JB1011"
        strSQL += ",tb1.JB1012 as tb1_JB1012"
        strSQL += ",tb1.JB1013 as tb1_JB1013"
        strSQL += ",tb1.JB1021 as tb1_JB1021"
        strSQL += ",tb1.JB1022 as tb1_JB1022"
        strSQL += ",tb1.JB1023 as tb1_JB1023"
        strSQL += ",tb1.JB1031 as tb1_JB1031"
        strSQL += ",tb1.JB1032 as tb1_JB1032"
        strSQL += ",tb1.JB1033 as tb1_JB1033"
        strSQL += ",tb1.JB1051 as tb1_JB1051"
        strSQL += ",tb1.JB1052 as tb1_JB1052"
        strSQL += ",tb1.JB1053 as tb1_JB1053"
        strSQL += ",tb1.JB1061 as tb1_JB1061"
        strSQL += ",tb1.JB1062 as tb1_JB1062"
        strSQL += ",tb1.JB1063 as tb1_JB1063"
        strSQL += ",tb1.JB1071 as tb1_JB1071"
        strSQL += ",tb1.JB1072 as tb1_JB1072"
        strSQL += ",tb1.JB1073 as tb1_JB1073"

        strSQL += ",tb1.JB2011 as tb1_JB2011"
        strSQL += ",tb1.JB2012 as tb1_JB2012"
        strSQL += ",tb1.JB2013 as tb1_JB2013"
        strSQL += ",tb1.JB2021 as tb1_JB2021"
        strSQL += ",tb1.JB2022 as tb1_JB2022"
        strSQL += ",tb1.JB2023 as tb1_JB2023"
        strSQL += ",tb1.JB2031 as tb1_JB2031"
        strSQL += ",tb1.JB2032 as tb1_JB2032"
        strSQL += ",tb1.JB2033 as tb1_JB2033"
        strSQL += ",tb1.JB2051 as tb1_JB2051"
        strSQL += ",tb1.JB2052 as tb1_JB2052"
        strSQL += ",tb1.JB2053 as tb1_JB2053"
        strSQL += ",tb1.JB2061 as tb1_JB2061"
        strSQL += ",tb1.JB2062 as tb1_JB2062"
        strSQL += ",tb1.JB2063 as tb1_JB2063"
        strSQL += ",tb1.JB2071 as tb1_JB2071"
        strSQL += ",tb1.JB2072 as tb1_JB2072"
        strSQL += ",tb1.JB2073 as tb1_JB2073"

        strSQL += ",tb1.JB3011 as tb1_JB3011"
        strSQL += ",tb1.JB3012 as tb1_JB3012"
        strSQL += ",tb1.JB3013 as tb1_JB3013"
        strSQL += ",tb1.JB3021 as tb1_JB3021"
        strSQL += ",tb1.JB3022 as tb1_JB3022"
        strSQL += ",tb1.JB3023 as tb1_JB3023"
        strSQL += ",tb1.JB3031 as tb1_JB3031"
        strSQL += ",tb1.JB3032 as tb1_JB3032"
        strSQL += ",tb1.JB3033 as tb1_JB3033"
        strSQL += ",tb1.JB3051 as tb1_JB3051"
        strSQL += ",tb1.JB3052 as tb1_JB3052"
        strSQL += ",tb1.JB3053 as tb1_JB3053"
        strSQL += ",tb1.JB3061 as tb1_JB3061"
        strSQL += ",tb1.JB3062 as tb1_JB3062"
        strSQL += ",tb1.JB3063 as tb1_JB3063"
        strSQL += ",tb1.JB3071 as tb1_JB3071"
        strSQL += ",tb1.JB3072 as tb1_JB3072"
        strSQL += ",tb1.JB3073 as tb1_JB3073"

        strSQL += ",tb1.JB4011 as tb1_JB4011"
        strSQL += ",tb1.JB4012 as tb1_JB4012"
        strSQL += ",tb1.JB4013 as tb1_JB4013"
        strSQL += ",tb1.JB4021 as tb1_JB4021"
        strSQL += ",tb1.JB4022 as tb1_JB4022"
        strSQL += ",tb1.JB4023 as tb1_JB4023"
        strSQL += ",tb1.JB4031 as tb1_JB4031"
        strSQL += ",tb1.JB4032 as tb1_JB4032"
        strSQL += ",tb1.JB4033 as tb1_JB4033"
        strSQL += ",tb1.JB4051 as tb1_JB4051"
        strSQL += ",tb1.JB4052 as tb1_JB4052"
        strSQL += ",tb1.JB4053 as tb1_JB4053"
        strSQL += ",tb1.JB4061 as tb1_JB4061"
        strSQL += ",tb1.JB4062 as tb1_JB4062"
        strSQL += ",tb1.JB4063 as tb1_JB4063"
        strSQL += ",tb1.JB4071 as tb1_JB4071"
        strSQL += ",tb1.JB4072 as tb1_JB4072"
        strSQL += ",tb1.JB4073 as tb1_JB4073"

        strSQL += ",tb1.JB5011 as tb1_JB5011"
        strSQL += ",tb1.JB5012 as tb1_JB5012"
        strSQL += ",tb1.JB5013 as tb1_JB5013"
        strSQL += ",tb1.JB5021 as tb1_JB5021"
        strSQL += ",tb1.JB5022 as tb1_JB5022"
        strSQL += ",tb1.JB5023 as tb1_JB5023"
        strSQL += ",tb1.JB5031 as tb1_JB5031"
        strSQL += ",tb1.JB5032 as tb1_JB5032"
        strSQL += ",tb1.JB5033 as tb1_JB5033"
        strSQL += ",tb1.JB5051 as tb1_JB5051"
        strSQL += ",tb1.JB5052 as tb1_JB5052"
        strSQL += ",tb1.JB5053 as tb1_JB5053"
        strSQL += ",tb1.JB5061 as tb1_JB5061"
        strSQL += ",tb1.JB5062 as tb1_JB5062"
        strSQL += ",tb1.JB5063 as tb1_JB5063"
        strSQL += ",tb1.JB5071 as tb1_JB5071"
        strSQL += ",tb1.JB5072 as tb1_JB5072"
        strSQL += ",tb1.JB5073 as tb1_JB5073"

        strSQL += ",tb1.JB6011 as tb1_JB6011"
        strSQL += ",tb1.JB6012 as tb1_JB6012"
        strSQL += ",tb1.JB6013 as tb1_JB6013"
        strSQL += ",tb1.JB6021 as tb1_JB6021"
        strSQL += ",tb1.JB6022 as tb1_JB6022"
        strSQL += ",tb1.JB6023 as tb1_JB6023"
        strSQL += ",tb1.JB6031 as tb1_JB6031"
        strSQL += ",tb1.JB6032 as tb1_JB6032"
        strSQL += ",tb1.JB6033 as tb1_JB6033"
        strSQL += ",tb1.JB6051 as tb1_JB6051"
        strSQL += ",tb1.JB6052 as tb1_JB6052"
        strSQL += ",tb1.JB6053 as tb1_JB6053"
        strSQL += ",tb1.JB6061 as tb1_JB6061"
        strSQL += ",tb1.JB6062 as tb1_JB6062"
        strSQL += ",tb1.JB6063 as tb1_JB6063"
        strSQL += ",tb1.JB6071 as tb1_JB6071"
        strSQL += ",tb1.JB6072 as tb1_JB6072"
        strSQL += ",tb1.JB6073 as tb1_JB6073"

        strSQL += ",tb1.JB7011 as tb1_JB7011"
        strSQL += ",tb1.JB7012 as tb1_JB7012"
        strSQL += ",tb1.JB7013 as tb1_JB7013"
        strSQL += ",tb1.JB7021 as tb1_JB7021"
        strSQL += ",tb1.JB7022 as tb1_JB7022"
        strSQL += ",tb1.JB7023 as tb1_JB7023"
        strSQL += ",tb1.JB7031 as tb1_JB7031"
        strSQL += ",tb1.JB7032 as tb1_JB7032"
        strSQL += ",tb1.JB7033 as tb1_JB7033"
        strSQL += ",tb1.JB7051 as tb1_JB7051"
        strSQL += ",tb1.JB7052 as tb1_JB7052"
        strSQL += ",tb1.JB7053 as tb1_JB7053"
        strSQL += ",tb1.JB7061 as tb1_JB7061"
        strSQL += ",tb1.JB7062 as tb1_JB7062"
        strSQL += ",tb1.JB7063 as tb1_JB7063"
        strSQL += ",tb1.JB7071 as tb1_JB7071"
        strSQL += ",tb1.JB7072 as tb1_JB7072"
        strSQL += ",tb1.JB7073 as tb1_JB7073"

        ' These rows 04 and 08 are the ones Page_Load makes read-only, listed in the same group
        ' order as there.
        strSQL += ",tb1.JB1041 as tb1_JB1041"
        strSQL += ",tb1.JB1042 as tb1_JB1042"
        strSQL += ",tb1.JB1043 as tb1_JB1043"
        strSQL += ",tb1.JB1081 as tb1_JB1081"
        strSQL += ",tb1.JB1082 as tb1_JB1082"
        strSQL += ",tb1.JB1083 as tb1_JB1083"

        strSQL += ",tb1.JB6041 as tb1_JB6041"
        strSQL += ",tb1.JB6042 as tb1_JB6042"
        strSQL += ",tb1.JB6043 as tb1_JB6043"
        strSQL += ",tb1.JB6081 as tb1_JB6081"
        strSQL += ",tb1.JB6082 as tb1_JB6082"
        strSQL += ",tb1.JB6083 as tb1_JB6083"

        strSQL += ",tb1.JB2041 as tb1_JB2041"
        strSQL += ",tb1.JB2042 as tb1_JB2042"
        strSQL += ",tb1.JB2043 as tb1_JB2043"
        strSQL += ",tb1.JB2081 as tb1_JB2081"
        strSQL += ",tb1.JB2082 as tb1_JB2082"
        strSQL += ",tb1.JB2083 as tb1_JB2083"

        strSQL += ",tb1.JB7041 as tb1_JB7041"
        strSQL += ",tb1.JB7042 as tb1_JB7042"
        strSQL += ",tb1.JB7043 as tb1_JB7043"
        strSQL += ",tb1.JB7081 as tb1_JB7081"
        strSQL += ",tb1.JB7082 as tb1_JB7082"
        strSQL += ",tb1.JB7083 as tb1_JB7083"

        strSQL += ",tb1.JB3041 as tb1_JB3041"
        strSQL += ",tb1.JB3042 as tb1_JB3042"
        strSQL += ",tb1.JB3043 as tb1_JB3043"
        strSQL += ",tb1.JB3081 as tb1_JB3081"
        strSQL += ",tb1.JB3082 as tb1_JB3082"
        strSQL += ",tb1.JB3083 as tb1_JB3083"

        strSQL += ",tb1.JB5041 as tb1_JB5041"
        strSQL += ",tb1.JB5042 as tb1_JB5042"
        strSQL += ",tb1.JB5043 as tb1_JB5043"
        strSQL += ",tb1.JB5081 as tb1_JB5081"
        strSQL += ",tb1.JB5082 as tb1_JB5082"
        strSQL += ",tb1.JB5083 as tb1_JB5083"

        strSQL += ",tb1.JB4041 as tb1_JB4041"
        strSQL += ",tb1.JB4042 as tb1_JB4042"
        strSQL += ",tb1.JB4043 as tb1_JB4043"
        strSQL += ",tb1.JB4081 as tb1_JB4081"
        strSQL += ",tb1.JB4082 as tb1_JB4082"
        strSQL += ",tb1.JB4083 as tb1_JB4083"

        ' UPDCHK is the update-check data column, read along with the figures.
        strSQL += ",tb1.UPDCHK as tb1_UPDCHK"                           '更新チェックデータ
        strSQL += " from JBNC13 as tb1"

        '抽出条件
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ' NENDO is compared as quoted text from gﾈﾝﾄﾞ's default string form. TCD and HCD are
        ' compared as unquoted, unpadded numbers, so prefecture 7 appears as "tb1.TCD = 7", not
        ' "07" as in TCD.Text.
        strSQL += "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL += "  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString

        ' The statement ends with a semicolon before it is returned to Data_Set.
        strSQL += ";"

        Return strSQL

    End Function


End Class
