' Drives a single data-entry page over one HENKT01 row, keyed by month, TCD and HCD. On the first
' request, Data_Set and Gamen_Set read the row, fill the text boxes, pull the opening values from
' the previous month's row and put the row's UPDCHK into session. Registering runs Gamen_Check,
' which normalises the inputs and recomputes the totals in the text boxes, and then Data_Update,
' which writes every field in one UPDATE guarded by the stored key and records the new key in
' session. The back button's OnClientClick text doubles as the saved flag. The back handler tests
' it to choose between calling GanClass.HT画 with a normal log entry and deleting the row with a
' cancel log entry.
Imports System.Data.Odbc
Imports System.Web.UI.WebControls

''' <summary>
''' Entry screen for one month's HENKT01 row, chosen by the month, TCD and HCD held in session. It
''' carries the previous month's closing balances forward, checks and totals the input, and saves
''' with an update-check key. Leaving without saving deletes the row.
''' </summary>
Public Class HT01画9
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' These fields are refilled from the session Param structure on every request, since the page
    ''' object does not survive between requests.
    ''' </summary>
    Dim guserid As String

    ''' <summary>
    ''' This field and the next are copied from the session on each request. They become the
    ''' unquoted TCD and HCD conditions of the select, the update and the delete, and are shown
    ''' padded to two and three digits. So 3 and 5 display as "03" and "005" but reach SQL as 3 and
    ''' 5.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' The month being edited. It is the TUKI condition in all three SQL statements and the source
    ''' of TUKI.Text, whose previous month drives the carry-forward lookups. It is also the base of
    ''' the year label that Gamen_Set builds.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date
    ''' <summary>
    ''' Used for the page heading, the log entries and the gchkkey text; it is not part of any SQL
    ''' condition.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' Appears only in gchkkey. The DIV used in the carry-forward lookups comes from the row
    ''' itself, not from this value.
    ''' </summary>
    Dim gdiv As Integer
    ''' <summary>
    ''' Redirect target for the back button; an empty string sends the user to B1MENU11.aspx
    ''' instead.
    ''' </summary>
    Dim gmenu As String

    '各企業への案内を分けるための変数
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer

    '本部への案内を分けるための変数
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String

    Dim gchkkey As String
    ''' <summary>
    ''' Declared with upper bound 8, which gives nine slots, but this page reads and writes only
    ''' indexes 0 and 1. Page_Load replaces the whole array with the session copy whenever the
    ''' session holds one.
    ''' </summary>
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon          '共通クラス

    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct    '受渡し用構造体

    ''' <summary>
    ''' Runs on every request. The session copies always run, so the button handlers that fire after
    ''' it see current keys and the current update-check array. Screen setup and the database read
    ''' happen only on the first request. On postbacks the text boxes keep the text they were posted
    ''' with, so Gamen_Check works on what the user entered rather than on a fresh read.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '### 共通処理開始 ################################################################################

        ''セッションが無い場合、ログイン画面に移行する
        If Session("Param") Is Nothing Then
            ' Response.Redirect ends the request here, so pm is never read from a missing session.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If

        ' Taken afresh on every request from the structure just assigned to pm, because none of
        ' these fields keep their values between requests.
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

        ' The key is four digits of the year start, six digits of year and month, then TCD padded
        ' to two, HCD to three and gdiv to two. For example, TCD 13, HCD 101 and gdiv 1 add "13",
        ' "101" and "01". Values wider than the padding are written in full.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        'セッションから更新チェック用キーを変数に格納
        If Session("UpdChk") IsNot Nothing Then
            ' Page fields are rebuilt on every request, so the update-check keys live in session
            ' between the load that read UPDCHK and the save that tests it. Index 1 holds the
            ' value last read or written; index 0 holds the value about to be written.
            gupdchk = Session("UpdChk")
        End If

        ' On the first request the back button gets a confirm prompt. OnClientClick is kept in
        ' view state, so that text survives later postbacks. The save handler clears it, and the
        ' back handler reads the empty value as proof that a save happened.
        If Not IsPostBack Then          '画面の初期表示

            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            ' A locked screen hides saving and clears the unsaved mark; the back handler redirects
            ' before it reaches the delete.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' NENDO is hidden but still holds a value: yyyy/MM/dd text here, which Gamen_Set
            ' replaces with the year label when a row exists.
            NENDO.Visible = False

            ' DIV and TUKI are hidden and read-only. They hold the text that Gamen_Set puts into
            ' its three previous-month lookups, so they must keep their values even though the
            ' user never sees them.
            DIV.ReadOnly = True
            DIV.Visible = False
            TUKI.ReadOnly = True
            TUKI.Visible = False

            ' The user cannot type into these fields. H001, H011 and H291 hold the previous
            ' month's closing values set by Gamen_Set. The other eight are totals that Gamen_Check
            ' recomputes from those values and the inputs on every save attempt.
            H001.ReadOnly = True
            H004.ReadOnly = True
            H011.ReadOnly = True
            H014.ReadOnly = True
            H291.ReadOnly = True
            H294.ReadOnly = True
            H065.ReadOnly = True
            H075.ReadOnly = True
            H085.ReadOnly = True
            H145.ReadOnly = True
            H095.ReadOnly = True

            ' The H02x, H03x and H11x fields, together with H0115, are hidden but still take part
            ' in the load and the save. Gamen_Set fills them from the row, and Gamen_Check sets
            ' each to 0 before the UPDATE writes it.
            H021.ReadOnly = True
            H021.Visible = False
            H022.ReadOnly = True
            H022.Visible = False
            H023.ReadOnly = True
            H023.Visible = False
            H024.ReadOnly = True
            H024.Visible = False
            H031.ReadOnly = True
            H031.Visible = False
            H032.ReadOnly = True
            H032.Visible = False
            H033.ReadOnly = True
            H033.Visible = False
            H034.ReadOnly = True
            H034.Visible = False

            H111.ReadOnly = True
            H111.Visible = False
            H0115.ReadOnly = True
            H0115.Visible = False
            H112.ReadOnly = True
            H112.Visible = False
            H113.ReadOnly = True
            H113.Visible = False

            ' Selecting the whole contents on focus lets a typed value replace the existing one,
            ' such as the "0" shown for a null column, instead of being appended to it.
            DIV.Attributes.Add("onfocus", "this.select();")
            TUKI.Attributes.Add("onfocus", "this.select();")
            H001.Attributes.Add("onfocus", "this.select();")
            H002.Attributes.Add("onfocus", "this.select();")
            H003.Attributes.Add("onfocus", "this.select();")
            H004.Attributes.Add("onfocus", "this.select();")
            H011.Attributes.Add("onfocus", "this.select();")
            H012.Attributes.Add("onfocus", "this.select();")
            H013.Attributes.Add("onfocus", "this.select();")
            H014.Attributes.Add("onfocus", "this.select();")
            H101.Attributes.Add("onfocus", "this.select();")
            H105.Attributes.Add("onfocus", "this.select();")
            H102.Attributes.Add("onfocus", "this.select();")
            H103.Attributes.Add("onfocus", "this.select();")
            H291.Attributes.Add("onfocus", "this.select();")
            H292.Attributes.Add("onfocus", "this.select();")
            H293.Attributes.Add("onfocus", "this.select();")
            H294.Attributes.Add("onfocus", "this.select();")
            H061.Attributes.Add("onfocus", "this.select();")
            H062.Attributes.Add("onfocus", "this.select();")
            H063.Attributes.Add("onfocus", "this.select();")
            H064.Attributes.Add("onfocus", "this.select();")
            H065.Attributes.Add("onfocus", "this.select();")
            H071.Attributes.Add("onfocus", "this.select();")
            H072.Attributes.Add("onfocus", "this.select();")
            H073.Attributes.Add("onfocus", "this.select();")
            H074.Attributes.Add("onfocus", "this.select();")
            H075.Attributes.Add("onfocus", "this.select();")
            H081.Attributes.Add("onfocus", "this.select();")
            H082.Attributes.Add("onfocus", "this.select();")
            H083.Attributes.Add("onfocus", "this.select();")
            H084.Attributes.Add("onfocus", "this.select();")
            H085.Attributes.Add("onfocus", "this.select();")
            H141.Attributes.Add("onfocus", "this.select();")
            H142.Attributes.Add("onfocus", "this.select();")
            H143.Attributes.Add("onfocus", "this.select();")
            H144.Attributes.Add("onfocus", "this.select();")
            H145.Attributes.Add("onfocus", "this.select();")
            H091.Attributes.Add("onfocus", "this.select();")
            H092.Attributes.Add("onfocus", "this.select();")
            H093.Attributes.Add("onfocus", "this.select();")
            H094.Attributes.Add("onfocus", "this.select();")
            H095.Attributes.Add("onfocus", "this.select();")

            H021.Attributes.Add("onfocus", "this.select();")
            H022.Attributes.Add("onfocus", "this.select();")
            H023.Attributes.Add("onfocus", "this.select();")
            H024.Attributes.Add("onfocus", "this.select();")
            H031.Attributes.Add("onfocus", "this.select();")
            H032.Attributes.Add("onfocus", "this.select();")
            H033.Attributes.Add("onfocus", "this.select();")
            H034.Attributes.Add("onfocus", "this.select();")

            H111.Attributes.Add("onfocus", "this.select();")
            H0115.Attributes.Add("onfocus", "this.select();")
            H112.Attributes.Add("onfocus", "this.select();")
            H113.Attributes.Add("onfocus", "this.select();")

            '年月
            If gﾈﾝﾄﾞ = CDate("2019/01/01") Then
                年月.Text = cm.GetWareki(DateAdd("M", 5, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年度　：　" & cm.GetWareki(gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) & "年" & gﾈﾝｹﾞﾂ.ToString("M月")
            Else
                年月.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　：　" & cm.GetWareki(gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) & "年" & gﾈﾝｹﾞﾂ.ToString("M月")
            End If
            ' The heading above is built from the year start, except when the year start equals
            ' the 2019/01/01 literal. In that case the date five months later is passed to
            ' GetWareki instead. The month part is always GetWareki of gﾈﾝｹﾞﾂ followed by "年" and
            ' the month number with "月".
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            ' Set before Data_Set, because Gamen_Set parses this text to find the previous month.
            TUKI.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM/dd")

            '実施主体
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' Gamen_Set fills TNM and HNM again when a row exists. Its HNM lookup also filters on
            ' TCD.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            ' Padded with "000", so 5 becomes "005"; the padded text goes unquoted into the HNM
            ' lookup below.
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ' Data_Set must come after the assignments above, because Gamen_Set builds its lookups
            ' from TUKI.Text, TCD.Text and HCD.Text. Its Boolean result is not checked. A failed
            ' read has already registered its alert, and the page still renders with whatever text
            ' the controls hold.
            Call Data_Set()

            '入力項目にフォーカス設定
            For Each ctrl As Object In Page.Controls
                ' Looks only one level below the page's top-level controls and matches the exact
                ' type name, so a TextBox nested deeper, or a subclass of TextBox, is not
                ' considered. Exit For leaves only the inner loop.
                For Each c As Object In ctrl.Controls
                    If c.GetType.ToString() = "System.Web.UI.WebControls.TextBox" Then
                        If c.Visible = True And c.ReadOnly = False Then
                            c.Focus()   '初期フォーカス
                            Exit For
                        End If
                    End If
                Next
            Next
        End If

        '### 共通処理終了 ################################################################################

    End Sub

    '##### 画面初期表示処理
    Private Function Data_Set() As Boolean

        ' Opens its own connection, runs the statement from Sql_Select_Set and closes everything
        ' in Finally. The reader is disposed first and the connection second, so the reader is
        ' never used after its connection is gone.
        Dim myReader As OdbcDataReader = Nothing
        Dim SQLStr As String = ""
        Dim objDb As New OdbcDbIf

        ' Returns False and shows the error if the read fails. A missing row still returns True.
        Data_Set = False

        SQLStr = Sql_Select_Set()

        Try
            ' If Connect or the query throws, the Catch shows the message through JMsgBox and the
            ' function returns False. Finally still disposes any reader and calls Disconnect.
            objDb.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)

            myReader = objDb.ExecuteSql2(SQLStr, -1)

            ' When no row exists for the month, no field is filled from the database and no
            ' update-check key is stored.
            If myReader.HasRows Then
                ' Only the first returned row is read, and Gamen_Set takes all its values from it
                ' before the reader is disposed.
                myReader.Read()

                '画面表示設定
                Call Gamen_Set(myReader)

            End If

            Data_Set = True

        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)

        Finally
            If Not myReader Is Nothing Then myReader.Dispose()
            objDb.Disconnect()
        End Try

    End Function

    '更新処理
    Private Function Data_Update() As Boolean

        ' Saves the screen in one transaction. Returns False and shows the error when the row has
        ' changed since load or the database call fails.
        Dim SQLStr As String = ""
        ' Each save opens and closes its own connection, so no database state is held between
        ' requests. Only the update-check key carries over from one request to the next, through
        ' the session.
        Dim objDb As New OdbcDbIf
        Dim trnF As Boolean = False         'トランザクションどうか？

        'セッションの更新を取得
        Dim nowTime As Date = Date.Now
        ' The new update-check key is a 19-character timestamp with the millisecond count
        ' appended as 3 digits, then cut back to 20 characters. Only the tenths digit survives, so
        ' milliseconds 7 and 70 add "0" and 789 adds "7". Two saves within the same tenth of a second
        ' therefore produce the same key.
        gupdchk(0) = nowTime.ToString("yyyy/MM/dd HH:mm:ss") & nowTime.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Data_Update = False
        Try
            objDb.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)

            trnF = True

            objDb.BeginTransaction()        'トランザクション開始

            '1.UPDATE処理
            SQLStr = Sql_Update_Set_01()

            ' The WHERE clause also requires UPDCHK to equal the value read when the screen was
            ' loaded. A zero result is treated as another session having saved the row since then,
            ' and the exception below rolls the transaction back.
            If objDb.ExecuteSql5(SQLStr, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")

            End If

            ' The session is written only after the commit succeeds. If any step throws,
            ' gupdchk(1) keeps the old key, so a retry is tested against the same value the
            ' rejected or rolled-back UPDATE used.
            objDb.CommitTransaction()       'コミット

            objDb.Disconnect()

            '更新チェック用 更新前キーを更新後キーに変換
            gupdchk(1) = gupdchk(0)
            'セッション更新
            Session("UpdChk") = gupdchk

            Data_Update = True

        Catch ex As Exception

            ' trnF is set only after Connect succeeds, so a failed connection is reported without
            ' a rollback or disconnect.
            If trnF = True Then
                objDb.RollbackTransaction()
                objDb.Disconnect()
            End If

            ' Both the conflict message and database errors reach the user here. The function
            ' returns False, so the click handler leaves the back button's unsaved state
            ' untouched.
            JMsgBox("Data_Updatet", ex.Message)

        End Try

    End Function

    ' SELECT データ取得
    Private Function Sql_Select_Set() As String
        ' Every column gets a tb1_ alias, and Gamen_Set reads values only by those aliases. A
        ' column added here therefore needs a matching read there and a matching SET in
        ' Sql_Update_Set_01. H0001, H0011 and H0291 are selected, but Gamen_Set fills H001, H011
        ' and H291 from the previous month instead.
        Sql_Select_Set = ""
        Sql_Select_Set = "select "
        Sql_Select_Set = Sql_Select_Set & " tb1.TUKI as tb1_TUKI"
        Sql_Select_Set = Sql_Select_Set & ",tb1.DIV as tb1_DIV"
        Sql_Select_Set = Sql_Select_Set & ",tb1.TCD as tb1_TCD"
        Sql_Select_Set = Sql_Select_Set & ",tb1.HCD as tb1_HCD"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0002 as tb1_H0002"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0003 as tb1_H0003"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0012 as tb1_H0012"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0013 as tb1_H0013"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0292 as tb1_H0292"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0293 as tb1_H0293"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0061 as tb1_H0061"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0062 as tb1_H0062"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0063 as tb1_H0063"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0071 as tb1_H0071"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0072 as tb1_H0072"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0073 as tb1_H0073"
        '基金
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0081 as tb1_H0081"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0082 as tb1_H0082"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0083 as tb1_H0083"
        '基金
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0091 as tb1_H0091"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0092 as tb1_H0092"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0093 as tb1_H0093"

        Sql_Select_Set = Sql_Select_Set & ",tb1.H0064 as tb1_H0064"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0074 as tb1_H0074"
        '基金
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0084 as tb1_H0084"
        '基金
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0094 as tb1_H0094"

        Sql_Select_Set = Sql_Select_Set & ",tb1.H0101 as tb1_H0101"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0102 as tb1_H0102"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0103 as tb1_H0103"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0105 as tb1_H0105"
        '基金
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0141 as tb1_H0141"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0142 as tb1_H0142"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0143 as tb1_H0143"

        Sql_Select_Set = Sql_Select_Set & ",tb1.H0144 as tb1_H0144"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0001 as tb1_H0001"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0004 as tb1_H0004"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0011 as tb1_H0011"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0014 as tb1_H0014"
        '基金
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0291 as tb1_H0291"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0294 as tb1_H0294"


        Sql_Select_Set = Sql_Select_Set & ",tb1.H0065 as tb1_H0065"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0075 as tb1_H0075"
        '基金
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0085 as tb1_H0085"

        '基金
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0145 as tb1_H0145"

        '基金
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0095 as tb1_H0095"


        Sql_Select_Set = Sql_Select_Set & ",tb1.H0021 as tb1_H0021"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0022 as tb1_H0022"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0023 as tb1_H0023"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0024 as tb1_H0024"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0031 as tb1_H0031"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0032 as tb1_H0032"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0033 as tb1_H0033"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0034 as tb1_H0034"

        Sql_Select_Set = Sql_Select_Set & ",tb1.H0111 as tb1_H0111"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0115 as tb1_H0115"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0112 as tb1_H0112"
        Sql_Select_Set = Sql_Select_Set & ",tb1.H0113 as tb1_H0113"

        ' Read along with the values so that Gamen_Set can store it as the key the next update
        ' must match.
        Sql_Select_Set = Sql_Select_Set & ",tb1.UPDCHK as tb1_UPDCHK"

        Sql_Select_Set = Sql_Select_Set & " from HENKT01 as tb1"

        ' The Date is turned into text by the default VB conversion. The update and delete build
        ' TUKI the same way, so all three address the same row. DIV is not part of this key; it is
        ' read from the row.
        Sql_Select_Set = Sql_Select_Set & "  where tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' "
        ' The numbers go in unpadded, so TCD 3 is written as "tb1.TCD = 3" while the screen shows
        ' "03".
        Sql_Select_Set = Sql_Select_Set & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        Sql_Select_Set = Sql_Select_Set & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString

        Sql_Select_Set = Sql_Select_Set & ";"

    End Function

    '##### 画面項目設定
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean
        ' Fills every screen field from the open reader. It must be called while the reader sits
        ' on a row. It also stores the row's UPDCHK in session, which makes it the only place that
        ' arms the update check.
        Dim swap As String

        ' DIV must be set before the three carry-forward lookups below, which include it in their
        ' conditions. A null DIV becomes "0".
        DIV.Text = IIf(IsDBNull(Rd.Item("tb1_DIV")) = False, String.Format("{0:0}", Rd.Item("tb1_DIV")), "0")

        ' The opening value comes from the previous month's H0004 for the same TCD, HCD and DIV,
        ' not from this row's H0001. TUKI.Text must already hold the month, which Page_Load sets
        ' before calling Data_Set.
        H001.Text = String.Format("{0:###,###,##0}", cm.Refer2("HENKT01", "H0004", "TUKI='" & (DateAdd("m", -1, Date.Parse(TUKI.Text))) & "' and TCD = " & TCD.Text & " and HCD = " & HCD.Text & " and DIV = " & DIV.Text, ""))
        ' Values read directly from the row follow one pattern. A null column shows "0"; any other
        ' value is formatted with group separators and no decimal places, so 1234567 shows
        ' "1,234,567".
        H002.Text = IIf(IsDBNull(Rd.Item("tb1_H0002")) = False, String.Format("{0:###,###,##0}", Rd.Item("tb1_H0002")), "0")
        H003.Text = IIf(IsDBNull(Rd.Item("tb1_H0003")) = False, String.Format("{0:###,###,##0}", Rd.Item("tb1_H0003")), "0")
        H004.Text = IIf(IsDBNull(Rd.Item("tb1_H0004")) = False, String.Format("{0:###,###,##0}", Rd.Item("tb1_H0004")), "0")

        ' Same carry-forward, taken from the previous month's H0014.
        H011.Text = String.Format("{0:###,###,##0}", cm.Refer2("HENKT01", "H0014", "TUKI='" & (DateAdd("m", -1, Date.Parse(TUKI.Text))) & "' and TCD = " & TCD.Text & " and HCD = " & HCD.Text & " and DIV = " & DIV.Text, ""))
        ' H011 above takes the previous month's H0014, and H291 below takes its H0294. All three
        ' lookups move TUKI.Text back one month with DateAdd. DateAdd keeps the day where it
        ' exists and otherwise uses the last day of the earlier month.
        H012.Text = IIf(IsDBNull(Rd.Item("tb1_H0012")) = False, String.Format("{0:###,###,##0}", Rd.Item("tb1_H0012")), "0")
        H013.Text = IIf(IsDBNull(Rd.Item("tb1_H0013")) = False, String.Format("{0:###,###,##0}", Rd.Item("tb1_H0013")), "0")
        H014.Text = IIf(IsDBNull(Rd.Item("tb1_H0014")) = False, String.Format("{0:###,###,##0}", Rd.Item("tb1_H0014")), "0")
        H101.Text = IIf(IsDBNull(Rd.Item("tb1_H0101")) = False, String.Format("{0:###,###,##0}", Rd.Item("tb1_H0101")), "0")
        H105.Text = IIf(IsDBNull(Rd.Item("tb1_H0105")) = False, String.Format("{0:###,###,##0}", Rd.Item("tb1_H0105")), "0")
        H102.Text = IIf(IsDBNull(Rd.Item("tb1_H0102")) = False, String.Format("{0:###,###,##0}", Rd.Item("tb1_H0102")), "0")
        H103.Text = IIf(IsDBNull(Rd.Item("tb1_H0103")) = False, String.Format("{0:###,###,##0}", Rd.Item("tb1_H0103")), "0")

        '基金
        H291.Text = String.Format("{0:###,###,##0}", cm.Refer2("HENKT01", "H0294", "TUKI='" & (DateAdd("m", -1, Date.Parse(TUKI.Text))) & "' and TCD = " & TCD.Text & " and HCD = " & HCD.Text & " and DIV = " & DIV.Text, ""))
        H292.Text = IIf(IsDBNull(Rd.Item("tb1_H0292")) = False, String.Format("{0:###,###,##0}", Rd.Item("tb1_H0292")), "0")
        H293.Text = IIf(IsDBNull(Rd.Item("tb1_H0293")) = False, String.Format("{0:###,###,##0}", Rd.Item("tb1_H0293")), "0")
        H294.Text = IIf(IsDBNull(Rd.Item("tb1_H0294")) = False, String.Format("{0:###,###,##0}", Rd.Item("tb1_H0294")), "0")

        ' From H061 on, the format string has one more group of placeholders. A comma between
        ' placeholders turns on grouping for all integer digits, so both patterns give the same
        ' text; for example, 12345678901 shows "12,345,678,901".
        H061.Text = IIf(IsDBNull(Rd.Item("tb1_H0061")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_H0061")), "0")
        H062.Text = IIf(IsDBNull(Rd.Item("tb1_H0062")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_H0062")), "0")
        H063.Text = IIf(IsDBNull(Rd.Item("tb1_H0063")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_H0063")), "0")
        H064.Text = IIf(IsDBNull(Rd.Item("tb1_H0064")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_H0064")), "0")
        H065.Text = IIf(IsDBNull(Rd.Item("tb1_H0065")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_H0065")), "0")
        H071.Text = IIf(IsDBNull(Rd.Item("tb1_H0071")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_H0071")), "0")
        H072.Text = IIf(IsDBNull(Rd.Item("tb1_H0072")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_H0072")), "0")
        H073.Text = IIf(IsDBNull(Rd.Item("tb1_H0073")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_H0073")), "0")
        H074.Text = IIf(IsDBNull(Rd.Item("tb1_H0074")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_H0074")), "0")
        H075.Text = IIf(IsDBNull(Rd.Item("tb1_H0075")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_H0075")), "0")
        H081.Text = IIf(IsDBNull(Rd.Item("tb1_H0081")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_H0081")), "0")
        H082.Text = IIf(IsDBNull(Rd.Item("tb1_H0082")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_H0082")), "0")
        H083.Text = IIf(IsDBNull(Rd.Item("tb1_H0083")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_H0083")), "0")
        H084.Text = IIf(IsDBNull(Rd.Item("tb1_H0084")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_H0084")), "0")

        '基金
        H085.Text = IIf(IsDBNull(Rd.Item("tb1_H0085")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_H0085")), "0")

        H141.Text = IIf(IsDBNull(Rd.Item("tb1_H0141")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_H0141")), "0")
        H142.Text = IIf(IsDBNull(Rd.Item("tb1_H0142")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_H0142")), "0")
        H143.Text = IIf(IsDBNull(Rd.Item("tb1_H0143")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_H0143")), "0")
        H144.Text = IIf(IsDBNull(Rd.Item("tb1_H0144")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_H0144")), "0")

        '基金
        H145.Text = IIf(IsDBNull(Rd.Item("tb1_H0145")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_H0145")), "0")

        H091.Text = IIf(IsDBNull(Rd.Item("tb1_H0091")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_H0091")), "0")
        H092.Text = IIf(IsDBNull(Rd.Item("tb1_H0092")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_H0092")), "0")
        H093.Text = IIf(IsDBNull(Rd.Item("tb1_H0093")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_H0093")), "0")
        H094.Text = IIf(IsDBNull(Rd.Item("tb1_H0094")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_H0094")), "0")
        '基金
        H095.Text = IIf(IsDBNull(Rd.Item("tb1_H0095")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_H0095")), "0")

        ' The hidden fields are still loaded from the row, but Gamen_Check overwrites each with 0
        ' before any save, so these loaded values are never written back.
        H021.Text = IIf(IsDBNull(Rd.Item("tb1_H0021")) = False, String.Format("{0:###,###,##0}", Rd.Item("tb1_H0021")), "0")
        H022.Text = IIf(IsDBNull(Rd.Item("tb1_H0022")) = False, String.Format("{0:###,###,##0}", Rd.Item("tb1_H0022")), "0")
        H023.Text = IIf(IsDBNull(Rd.Item("tb1_H0023")) = False, String.Format("{0:###,###,##0}", Rd.Item("tb1_H0023")), "0")
        H024.Text = IIf(IsDBNull(Rd.Item("tb1_H0024")) = False, String.Format("{0:###,###,##0}", Rd.Item("tb1_H0024")), "0")
        H031.Text = IIf(IsDBNull(Rd.Item("tb1_H0031")) = False, String.Format("{0:###,###,##0}", Rd.Item("tb1_H0031")), "0")
        H032.Text = IIf(IsDBNull(Rd.Item("tb1_H0032")) = False, String.Format("{0:###,###,##0}", Rd.Item("tb1_H0032")), "0")
        H033.Text = IIf(IsDBNull(Rd.Item("tb1_H0033")) = False, String.Format("{0:###,###,##0}", Rd.Item("tb1_H0033")), "0")
        H034.Text = IIf(IsDBNull(Rd.Item("tb1_H0034")) = False, String.Format("{0:###,###,##0}", Rd.Item("tb1_H0034")), "0")

        H111.Text = IIf(IsDBNull(Rd.Item("tb1_H0111")) = False, String.Format("{0:###,###,##0}", Rd.Item("tb1_H0111")), "0")
        H0115.Text = IIf(IsDBNull(Rd.Item("tb1_H0115")) = False, String.Format("{0:###,###,##0}", Rd.Item("tb1_H0115")), "0")
        H112.Text = IIf(IsDBNull(Rd.Item("tb1_H0112")) = False, String.Format("{0:###,###,##0}", Rd.Item("tb1_H0112")), "0")
        H113.Text = IIf(IsDBNull(Rd.Item("tb1_H0113")) = False, String.Format("{0:###,###,##0}", Rd.Item("tb1_H0113")), "0")

        '年月
        swap = cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝｹﾞﾂ).ToString("yyyyMMdd"))
        ' The year label is GetWareki of the date one year before gﾈﾝｹﾞﾂ, followed by "年度". It
        ' replaces the yyyy/MM/dd text that Page_Load put into NENDO.
        NENDO.Text = swap & "年度"

        '実施主体
        TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD=" & TCD.Text, "")
        ' These repeat the lookups Page_Load made, so TNM and HNM are filled the same way whether
        ' or not a row exists.
        HNM.Text = cm.Refer("保険者マスタ", "HNM", "TCD=" & TCD.Text & " And HCD=" & HCD.Text, "")

        '更新前キーを格納
        gupdchk(0) = ""
        ' Stored as the key the next update must match. Index 0 stays empty until a save fills it.
        gupdchk(1) = Rd.Item("tb1_UPDCHK")
        'セッションに更新チェック用キーを格納
        Session("UpdChk") = gupdchk

        ' The result is always True. The only failure path is an exception, which reaches the
        ' Catch in Data_Set.
        Return True
    End Function

    ''' <summary>
    ''' Normalises and checks every input field, recomputes the derived totals and zeroes the hidden
    ''' fields. Returns True only when every input was numeric.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        ' te turns True at the first invalid field and then stays True. objFocus is assigned only
        ' at that moment, so later invalid fields are reset to 0 but do not take the focus.
        Dim te As Boolean = False             'エラー判定
        Dim objFocus As TextBox = Nothing   '初期フォーカス用
        Gamen_Check = False

        ' StrConv Narrow turns full-width digits and signs into half-width ones, so Decimal.TryParse and
        ' Decimal.Parse accept them.
        H002.Text = StrConv(H002.Text, VbStrConv.Narrow, 0)
        ' An invalid entry is replaced with 0, and only the first invalid field gets focus. Every
        ' field is still checked and reformatted, so the totals below are always computed, using 0
        ' for bad entries.
        If Not Decimal.TryParse(H002.Text, Nothing) Then
            ' Assigning the Integer 0 stores the text "0". An empty field also fails TryParse, so
            ' a blank entry is shown as 0 and still counts as an error.
            H002.Text = 0
            If te = False Then
                te = True
                objFocus = H002
            End If
        Else
            ' Reformatting with no decimal places rounds, so 1234.5 shows as "1,235". The rounded
            ' value is the one saved, because the update parses this text.
            H002.Text = String.Format("{0:###,###,##0}", CDec(H002.Text))
        End If

        H003.Text = StrConv(H003.Text, VbStrConv.Narrow, 0)
        ' TryParse uses the current culture with number style. So "1,234", "-50", "50-" and " 12 "
        ' are accepted, while "(50)" and "1e3" are rejected and become 0.
        If Not Decimal.TryParse(H003.Text, Nothing) Then
            H003.Text = 0
            If te = False Then
                te = True
                objFocus = H003
            End If
        Else
            H003.Text = String.Format("{0:###,###,##0}", CDec(H003.Text))
        End If

        H012.Text = StrConv(H012.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H012.Text, Nothing) Then
            H012.Text = 0
            If te = False Then
                te = True
                objFocus = H012
            End If
        Else
            H012.Text = String.Format("{0:###,###,##0}", CDec(H012.Text))
        End If

        H013.Text = StrConv(H013.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H013.Text, Nothing) Then
            H013.Text = 0
            If te = False Then
                te = True
                objFocus = H013
            End If
        Else
            H013.Text = String.Format("{0:###,###,##0}", CDec(H013.Text))
        End If

        H101.Text = StrConv(H101.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H101.Text, Nothing) Then
            H101.Text = 0
            If te = False Then
                te = True
                objFocus = H101
            End If
        Else
            H101.Text = String.Format("{0:###,###,##0}", CDec(H101.Text))
        End If

        H105.Text = StrConv(H105.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H105.Text, Nothing) Then
            H105.Text = 0
            If te = False Then
                te = True
                objFocus = H105
            End If
        Else
            H105.Text = String.Format("{0:###,###,##0}", CDec(H105.Text))
        End If

        H102.Text = StrConv(H102.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H102.Text, Nothing) Then
            H102.Text = 0
            If te = False Then
                te = True
                objFocus = H102
            End If
        Else
            H102.Text = String.Format("{0:###,###,##0}", CDec(H102.Text))
        End If

        H103.Text = StrConv(H103.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H103.Text, Nothing) Then
            H103.Text = 0
            If te = False Then
                te = True
                objFocus = H103
            End If
        Else
            H103.Text = String.Format("{0:###,###,##0}", CDec(H103.Text))
        End If

        '基金
        H292.Text = StrConv(H292.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H292.Text, Nothing) Then
            H292.Text = 0
            If te = False Then
                te = True
                objFocus = H292
            End If
        Else
            H292.Text = String.Format("{0:###,###,##0}", CDec(H292.Text))
        End If

        H293.Text = StrConv(H293.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H293.Text, Nothing) Then
            H293.Text = 0
            If te = False Then
                te = True
                objFocus = H293
            End If
        Else
            H293.Text = String.Format("{0:###,###,##0}", CDec(H293.Text))
        End If

        ' H061 to H094 follow the same check but reformat with the wider pattern that Gamen_Set
        ' uses for them.
        H061.Text = StrConv(H061.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H061.Text, Nothing) Then
            H061.Text = 0
            If te = False Then
                te = True
                objFocus = H061
            End If
        Else
            H061.Text = String.Format("{0:###,###,###,##0}", CDec(H061.Text))
        End If

        H062.Text = StrConv(H062.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H062.Text, Nothing) Then
            H062.Text = 0
            If te = False Then
                te = True
                objFocus = H062
            End If
        Else
            H062.Text = String.Format("{0:###,###,###,##0}", CDec(H062.Text))
        End If

        H063.Text = StrConv(H063.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H063.Text, Nothing) Then
            H063.Text = 0
            If te = False Then
                te = True
                objFocus = H063
            End If
        Else
            H063.Text = String.Format("{0:###,###,###,##0}", CDec(H063.Text))
        End If

        H064.Text = StrConv(H064.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H064.Text, Nothing) Then
            H064.Text = 0
            If te = False Then
                te = True
                objFocus = H064
            End If
        Else
            H064.Text = String.Format("{0:###,###,###,##0}", CDec(H064.Text))
        End If

        H071.Text = StrConv(H071.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H071.Text, Nothing) Then
            H071.Text = 0
            If te = False Then
                te = True
                objFocus = H071
            End If
        Else
            H071.Text = String.Format("{0:###,###,###,##0}", CDec(H071.Text))
        End If

        H072.Text = StrConv(H072.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H072.Text, Nothing) Then
            H072.Text = 0
            If te = False Then
                te = True
                objFocus = H072
            End If
        Else
            H072.Text = String.Format("{0:###,###,###,##0}", CDec(H072.Text))
        End If

        H073.Text = StrConv(H073.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H073.Text, Nothing) Then
            H073.Text = 0
            If te = False Then
                te = True
                objFocus = H073
            End If
        Else
            H073.Text = String.Format("{0:###,###,###,##0}", CDec(H073.Text))
        End If

        H074.Text = StrConv(H074.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H074.Text, Nothing) Then
            H074.Text = 0
            If te = False Then
                te = True
                objFocus = H074
            End If
        Else
            H074.Text = String.Format("{0:###,###,###,##0}", CDec(H074.Text))
        End If

        H081.Text = StrConv(H081.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H081.Text, Nothing) Then
            H081.Text = 0
            If te = False Then
                te = True
                objFocus = H081
            End If
        Else
            H081.Text = String.Format("{0:###,###,###,##0}", CDec(H081.Text))
        End If

        H082.Text = StrConv(H082.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H082.Text, Nothing) Then
            H082.Text = 0
            If te = False Then
                te = True
                objFocus = H082
            End If
        Else
            H082.Text = String.Format("{0:###,###,###,##0}", CDec(H082.Text))
        End If

        H083.Text = StrConv(H083.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H083.Text, Nothing) Then
            H083.Text = 0
            If te = False Then
                te = True
                objFocus = H083
            End If
        Else
            H083.Text = String.Format("{0:###,###,###,##0}", CDec(H083.Text))
        End If

        H084.Text = StrConv(H084.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H084.Text, Nothing) Then
            H084.Text = 0
            If te = False Then
                te = True
                objFocus = H084
            End If
        Else
            H084.Text = String.Format("{0:###,###,###,##0}", CDec(H084.Text))
        End If

        ' H141 to H144 are checked the same way and feed the H145 total.
        H141.Text = StrConv(H141.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H141.Text, Nothing) Then
            H141.Text = 0
            If te = False Then
                te = True
                objFocus = H141
            End If
        Else
            H141.Text = String.Format("{0:###,###,###,##0}", CDec(H141.Text))
        End If

        H142.Text = StrConv(H142.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H142.Text, Nothing) Then
            H142.Text = 0
            If te = False Then
                te = True
                objFocus = H142
            End If
        Else
            H142.Text = String.Format("{0:###,###,###,##0}", CDec(H142.Text))
        End If

        H143.Text = StrConv(H143.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H143.Text, Nothing) Then
            H143.Text = 0
            If te = False Then
                te = True
                objFocus = H143
            End If
        Else
            H143.Text = String.Format("{0:###,###,###,##0}", CDec(H143.Text))
        End If

        H144.Text = StrConv(H144.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H144.Text, Nothing) Then
            H144.Text = 0
            If te = False Then
                te = True
                objFocus = H144
            End If
        Else
            H144.Text = String.Format("{0:###,###,###,##0}", CDec(H144.Text))
        End If

        ' H091 to H094 are checked the same way and feed the H095 total.
        H091.Text = StrConv(H091.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H091.Text, Nothing) Then
            H091.Text = 0
            If te = False Then
                te = True
                objFocus = H091
            End If
        Else
            H091.Text = String.Format("{0:###,###,###,##0}", CDec(H091.Text))
        End If

        H092.Text = StrConv(H092.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H092.Text, Nothing) Then
            H092.Text = 0
            If te = False Then
                te = True
                objFocus = H092
            End If
        Else
            H092.Text = String.Format("{0:###,###,###,##0}", CDec(H092.Text))
        End If

        H093.Text = StrConv(H093.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H093.Text, Nothing) Then
            H093.Text = 0
            If te = False Then
                te = True
                objFocus = H093
            End If
        Else
            H093.Text = String.Format("{0:###,###,###,##0}", CDec(H093.Text))
        End If

        H094.Text = StrConv(H094.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H094.Text, Nothing) Then
            H094.Text = 0
            If te = False Then
                te = True
                objFocus = H094
            End If
        Else
            H094.Text = String.Format("{0:###,###,###,##0}", CDec(H094.Text))
        End If

        ' H004 = H001 + H002 - H003; for example, 1,000 + 500 - 200 = 1,300. The thousands
        ' separators parse back because Decimal.Parse accepts group separators by default.
        H004.Text = String.Format("{0:###,###,##0}", Decimal.Parse(H001.Text) + Decimal.Parse(H002.Text) - Decimal.Parse(H003.Text))
        ' The second row follows the same pattern: H014 = H011 + H012 - H013. No check rejects a
        ' negative result, so 0 + 250 - 300 gives "-50".
        H014.Text = String.Format("{0:###,###,##0}", Decimal.Parse(H011.Text) + Decimal.Parse(H012.Text) - Decimal.Parse(H013.Text))

        '基金
        H294.Text = String.Format("{0:###,###,##0}", Decimal.Parse(H291.Text) + Decimal.Parse(H292.Text) - Decimal.Parse(H293.Text))
        ' H065 = H061 - H062 + H063 + H064; for example, 1,000 - 300 + 200 + 100 = 1,000. H075,
        ' H085, H145 and H095 follow the same pattern on their own rows.
        H065.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H061.Text) - Decimal.Parse(H062.Text) + Decimal.Parse(H063.Text) + Decimal.Parse(H064.Text))
        ' H075 = H071 - H072 + H073 + H074; for example, 500 - 100 + 0 + 50 = 450.
        H075.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H071.Text) - Decimal.Parse(H072.Text) + Decimal.Parse(H073.Text) + Decimal.Parse(H074.Text))
        '基金
        H085.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H081.Text) - Decimal.Parse(H082.Text) + Decimal.Parse(H083.Text) + Decimal.Parse(H084.Text))

        ' H145 applies the same pattern to the H14x inputs; for example, 800 - 200 + 100 + 0 =
        ' 700.
        H145.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H141.Text) - Decimal.Parse(H142.Text) + Decimal.Parse(H143.Text) + Decimal.Parse(H144.Text))

        '基金
        H095.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H091.Text) - Decimal.Parse(H092.Text) + Decimal.Parse(H093.Text) + Decimal.Parse(H094.Text))

        ' The hidden fields are always saved as 0, whatever was loaded into them.
        H021.Text = String.Format("{0:###,###,##0}", 0)
        H022.Text = String.Format("{0:###,###,##0}", 0)
        H023.Text = String.Format("{0:###,###,##0}", 0)
        H024.Text = String.Format("{0:###,###,##0}", 0)
        H031.Text = String.Format("{0:###,###,##0}", 0)
        H032.Text = String.Format("{0:###,###,##0}", 0)
        H033.Text = String.Format("{0:###,###,##0}", 0)
        H034.Text = String.Format("{0:###,###,##0}", 0)

        H111.Text = String.Format("{0:###,###,##0}", 0)
        H0115.Text = String.Format("{0:###,###,##0}", 0)
        H112.Text = String.Format("{0:###,###,##0}", 0)
        H113.Text = String.Format("{0:###,###,##0}", 0)

        ' objFocus is set whenever te becomes True, so it is never Nothing here.
        If te = True Then
            ' The alert and the focus both apply to the response of this postback. That response
            ' also carries the corrected inputs and recomputed totals.
            Call JMsgBox("データチェック", "入力内容を確認して下さい。")
            objFocus.Focus()
            Gamen_Check = False
        Else
            Gamen_Check = True
        End If

    End Function
    ''' <summary>
    ''' Builds the update from the screen. It relies on Gamen_Check having run, so every field holds
    ''' parseable text.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String

        ' Builds one statement that writes every screen field and the new key. Gamen_Check formats
        ' every input and total with no decimal places, so Decimal.ToString here gives plain
        ' integer text such as "1300" or "-50".
        Sql_Update_Set_01 = "UPDATE HENKT01 SET "
        ' Each value goes through Decimal.Parse and ToString, which drops the separators the
        ' screen shows, so "1,300" is written as 1300.
        Sql_Update_Set_01 = Sql_Update_Set_01 & " H0001 =  " & (Decimal.Parse(H001.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0002 =  " & (Decimal.Parse(H002.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0003 =  " & (Decimal.Parse(H003.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0004 =  " & (Decimal.Parse(H004.Text)).ToString

        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0011 =  " & (Decimal.Parse(H011.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0012 =  " & (Decimal.Parse(H012.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0013 =  " & (Decimal.Parse(H013.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0014 =  " & (Decimal.Parse(H014.Text)).ToString

        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0101 =  " & (Decimal.Parse(H101.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0105 =  " & (Decimal.Parse(H105.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0102 =  " & (Decimal.Parse(H102.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0103 =  " & (Decimal.Parse(H103.Text)).ToString

        '基金
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0291 =  " & (Decimal.Parse(H291.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0292 =  " & (Decimal.Parse(H292.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0293 =  " & (Decimal.Parse(H293.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0294 =  " & (Decimal.Parse(H294.Text)).ToString

        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0061 =  " & (Decimal.Parse(H061.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0062 =  " & (Decimal.Parse(H062.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0063 =  " & (Decimal.Parse(H063.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0064 =  " & (Decimal.Parse(H064.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0065 =  " & (Decimal.Parse(H065.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0071 =  " & (Decimal.Parse(H071.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0072 =  " & (Decimal.Parse(H072.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0073 =  " & (Decimal.Parse(H073.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0074 =  " & (Decimal.Parse(H074.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0075 =  " & (Decimal.Parse(H075.Text)).ToString

        '基金
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0081 =  " & (Decimal.Parse(H081.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0082 =  " & (Decimal.Parse(H082.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0083 =  " & (Decimal.Parse(H083.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0084 =  " & (Decimal.Parse(H084.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0085 =  " & (Decimal.Parse(H085.Text)).ToString


        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0141 =  " & (Decimal.Parse(H141.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0142 =  " & (Decimal.Parse(H142.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0143 =  " & (Decimal.Parse(H143.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0144 =  " & (Decimal.Parse(H144.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0145 =  " & (Decimal.Parse(H145.Text)).ToString

        '基金
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0091 =  " & (Decimal.Parse(H091.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0092 =  " & (Decimal.Parse(H092.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0093 =  " & (Decimal.Parse(H093.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0094 =  " & (Decimal.Parse(H094.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0095 =  " & (Decimal.Parse(H095.Text)).ToString

        ' The hidden fields are written as the 0 that Gamen_Check placed in them.
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0021 =  " & (Decimal.Parse(H021.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0022 =  " & (Decimal.Parse(H022.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0023 =  " & (Decimal.Parse(H023.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0024 =  " & (Decimal.Parse(H024.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0031 =  " & (Decimal.Parse(H031.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0032 =  " & (Decimal.Parse(H032.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0033 =  " & (Decimal.Parse(H033.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0034 =  " & (Decimal.Parse(H034.Text)).ToString


        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0111 =  " & (Decimal.Parse(H111.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0115 =  " & (Decimal.Parse(H0115.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0112 =  " & (Decimal.Parse(H112.Text)).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",H0113 =  " & (Decimal.Parse(H113.Text)).ToString


        ' The new key is written in the same statement that requires the old one, so the save and
        ' the conflict check happen as one update.
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",UPDCHK = '" & gupdchk(0) & "'"

        ' The same month, TCD and HCD conditions as the select, so the update addresses the row
        ' that was loaded.
        Sql_Update_Set_01 = Sql_Update_Set_01 & "  where TUKI =  '" & gﾈﾝｹﾞﾂ & "' "
        Sql_Update_Set_01 = Sql_Update_Set_01 & " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        Sql_Update_Set_01 = Sql_Update_Set_01 & " and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' Matches only while UPDCHK still holds the key read at load or written by this screen's
        ' last save.
        Sql_Update_Set_01 = Sql_Update_Set_01 & " AND UPDCHK = '" & gupdchk(1) & "';"
    End Function

    '##### 登録ボタンクリック処理
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        ' Nothing is saved when any field fails the check, but the corrected and recomputed values
        ' are still shown.
        If Gamen_Check() = True Then

            ' A failed save has already registered its alert. Leaving here keeps the confirm
            ' prompt on the back button, so leaving the screen afterwards still takes the delete
            ' path.
            If Data_Update() = False Then Exit Sub

            戻るボタン.OnClientClick = ""
            ' The OnClientClick cleared above is kept in view state. It stays empty on later
            ' postbacks, so the back button no longer prompts and its handler takes the saved
            ' path.
            Call JMsgBox("データ登録", "入力したデータを登録しました。")

        End If

    End Sub

    '##### 仕様ボタンクリック処理
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' Opens the PDF in a new browser window through startup script, without leaving this
        ' screen.
        Call Window_Open("PDF/HT01画8.pdf", "計算式表示")
    End Sub

    '##### 戻るボタンクリック処理
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        'ロック → メニューへジャンプ
        If pm.gLock = 1 Then
            ' The same gmenu rule as at the end of this handler picks the destination.
            ' Response.Redirect ends the request, so nothing below runs when the screen is locked.
            If gmenu = "" Then
                Response.Redirect("B1MENU11.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' Empty only after a save on this screen; any other state is treated as a row that was
        ' never registered.
        If 戻るボタン.OnClientClick = "" Then
            ' HT画 receives the two numeric keys and the month, with 0 as the last argument; DIV is
            ' not passed.
            Dim gen As New GanClass
            gen.HT画(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, 0)

            ' Logged only on the saved or locked path; the cancel path logs its own entry below.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "組合特定", "入力処理　別添１", "")

        Else

            'まだ登録前の為、データを削除
            Dim ObjOdbc As New OdbcDbIf
            ' Like the select and the update, this matches on month, TCD and HCD only, not on DIV.
            Dim StrSql As String = "Delete From HENKT01 Where TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' The row is removed only when gB2 is 0. Otherwise it stays, but the cancel is still
            ' logged.
            If pm.gB2 = 0 Then
                ' Connect sits outside the Try. If it throws, the exception leaves this handler,
                ' so neither the cancel log nor the redirect runs.
                ObjOdbc.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)

                Try
                    ' The number of deleted rows is not checked, so deleting nothing is not
                    ' treated as an error.
                    ObjOdbc.ExecuteSql5(StrSql, -1)

                Finally
                    ObjOdbc.Disconnect()
                    ObjOdbc.Dispose()
                End Try

            End If

            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "組合特定", "入力処理　別添１（キャンセル）", "")

        End If

        'メニューから起動された場合
        If gmenu = "" Then
            ' Both outcomes end here. Response.Redirect ends the request, so nothing after it
            ' runs.
            Response.Redirect("B1MENU11.aspx")    'B1メニューへ
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    ''' <summary>
    ''' The script is emitted with this response, so the window opens when the page reloads after
    ''' the click. pTitle becomes the window-name argument of window.open, and a browser reuses an
    ''' open window with the same name.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        ' A new Random is created on each call, used only to vary the script key.
        Dim rnd As New Random()
        ' RegisterStartupScript ignores a second script with the same type and key. The random
        ' suffix (0 to 99998, padded to five digits) lets each call register its own window.open.
        Call ClientScript.RegisterStartupScript(Me.GetType, "Key" & rnd.Next(99999).ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    ''' <summary>
    ''' Shows a browser alert after the postback, with pMsg1 on the first line and pMsg2 on the
    ''' second. The two are joined by a JavaScript "\n" escape inside the alert string. For example,
    ''' an exception message containing a single quote loses the quote, so the script still parses.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        ' The message is placed inside a single-quoted JavaScript string, so line breaks and
        ' quotes are removed from pMsg2. pMsg1 is inserted unchanged, and every caller here passes
        ' fixed text for it.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' Because the key "Mess1" is fixed, only the first message registered in a request is
        ' shown; later calls in the same request are ignored.
        Call ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub

    '###########################################
    'BackColor初期化処理
    '###########################################
    Private Function BkColorReset() As Boolean

        ' Resets each text box to one of two background values. DIV, the carry-forward and total
        ' fields, and the hidden H021, H024, H031 to H034, H111 to H113 and H0115 share one value.
        ' The editable inputs and the hidden H022 and H023 share the other. Every box except DIV
        ' gets the same foreground value.
        DIV.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        DIV.ForeColor = Drawing.ColorTranslator.FromHtml("")
        H001.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H001.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H002.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H002.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H003.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H003.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H004.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H004.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H011.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H011.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H012.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H012.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H013.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H013.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H014.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H014.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H101.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H101.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H105.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H105.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H102.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H102.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H103.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H103.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H291.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H291.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H292.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H292.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H293.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H293.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H294.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H294.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H061.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H061.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H062.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H062.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H063.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H063.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H064.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H064.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H065.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H065.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H071.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H071.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H072.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H072.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H073.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H073.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H074.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H074.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H075.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H075.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H081.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H081.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H082.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H082.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H083.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H083.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H084.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H084.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H085.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H085.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H141.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H141.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H142.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H142.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H143.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H143.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H144.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H144.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H145.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H145.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H091.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H091.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H092.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H092.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H093.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H093.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H094.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H094.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H095.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H095.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H021.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H021.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H022.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H022.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H023.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H023.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H024.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H024.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H031.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H031.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H032.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H032.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H033.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H033.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H034.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H034.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H111.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H111.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H0115.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H0115.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H112.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H112.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")
        H113.BackColor = Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H113.ForeColor = Drawing.ColorTranslator.FromHtml("0x000000")



        ' The result is always True, whatever the controls held before.
        Return True
    End Function

End Class
