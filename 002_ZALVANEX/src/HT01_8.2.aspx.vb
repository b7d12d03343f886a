' Shows and saves one month's figures for a prefecture and insurer pair, held as one row of
' HENKT01 chosen by TUKI, TCD and HCD, with the login parameters read again from session on every
' request. On the first request Page_Load sets up the boxes and calls Data_Set. Data_Set runs the
' query from Sql_Select_Set and hands the open reader to Gamen_Set, which fills the boxes and
' stores the row's UPDCHK stamp in session. The register button runs Gamen_Check to normalise
' input and recompute totals, then Data_Update. Data_Update writes every box through
' Sql_Update_Set_01 inside a transaction and succeeds only while UPDCHK still equals the stamp
' last read or written. The back button either runs a follow-up GanClass step after a save or
' deletes the month's row on cancel, then returns to the menu.
Imports System.Data.Odbc

'================================
'''別添１入力処理クラス
'''<remarks></remarks>
'''
'================================
Partial Public Class HT01画8
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Read only when writing the log entries in 戻るボタン_Click.
    ''' </summary>
    Dim guserid As String                '//ログインＩＤ
    ''' <summary>
    ''' These two numbers, with gﾈﾝｹﾞﾂ, pick the HENKT01 row for the select, the UPDATE and the
    ''' cancel delete alike. DIV plays no part in those three conditions.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer    '//道府県番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer        '//保険者番号
    ''' <summary>
    ''' gﾈﾝｹﾞﾂ picks the row and, through TUKI.Text, gives the previous month. gﾈﾝﾄﾞ is used only
    ''' for the heading, gchkkey, NENDO's first text and the log entries.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date                '//処理年月
    Dim gﾈﾝﾄﾞ As Date                 '//処理年度
    ''' <summary>
    ''' gdiv feeds only gchkkey. The DIV used in the previous-month lookups comes from the row
    ''' itself, through DIV.Text.
    ''' </summary>
    Dim gdiv As Integer               '//データ区分
    Dim gmenu As String               '//メニュー
    Dim gikbn1 As Integer             '//一般１：1 一般２：2 退職 ：3
    Dim gikbn2 As Integer             '//一般１：1 一般２：2 退職 ：3
    Dim gikbn3 As Integer             '//一般１：1 一般２：2 退職 ：3
    Dim gskbn1 As String              '//正常、精特
    Dim gskbn2 As String              '//正常、精特
    Dim gskbn3 As String              '//正常、精特
    Dim gchkkey As String                 '//更新権取得キー
    ''' <summary>
    ''' Only slots 0 and 1 of the nine are used here. Slot 1 holds the UPDCHK value the row is
    ''' expected to hold now. Slot 0 holds the new stamp that Data_Update writes.
    ''' </summary>
    Dim gupdchk(8) As String            '更新チェック用変数　０：更新前　１：更新後
    ''' <summary>
    ''' Provides the Refer and Refer2 lookups, GetWareki for the heading and NENDO text, and Log_Put
    ''' for the log entries in 戻るボタン_Click.
    ''' </summary>
    Dim cm As New ClsCommon        '汎用クラス
    ''' <summary>
    ''' Filled from Session("Param") on each load. gLock and gB2 are read straight from it in the
    ''' handlers rather than copied to fields.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct  'セッション管理

    '================================
    '''ページロード時処理
    '''<remarks></remarks>
    '''
    '================================
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Session "Param" is filled elsewhere. Without it the user goes to the login page, and
        ' Response.Redirect with only a URL ends the request, so nothing below runs.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        ' Copied on every request, postbacks included, because page fields start empty each time.
        ' ASP.NET runs Page_Load before the click handlers, so those handlers can rely on these
        ' fields.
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

        ' Example: year 2020/04/01, month 2020/05/01, prefecture 1, insurer 23 and division 4 give
        ' "2020" & "202005" & "01" & "023" & "04", that is "20202020050102304".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Restores the stamp pair so that a postback's Data_Update compares against the UPDCHK
        ' read by Gamen_Set, or the one written by the last successful save on this page.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If
        ' Set-up and loading run only on the first request. On postbacks the boxes keep the values
        ' the browser sent back or that view state kept.
        If Not IsPostBack Then
            '初期処理
            '戻るボタンクリック前処理
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' With the data locked the register button is hidden and the confirm prompt is
            ' dropped. 戻るボタン_Click checks gLock first and leaves at once.
            If pm.gLock = 1 Then 'データロックされていたら、更新ボタンを押させない。
                登録ボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' NENDO, DIV and TUKI stay hidden but carry text: Gamen_Set reads TUKI.Text and
            ' DIV.Text for the previous-month lookups. The read-only boxes are those Gamen_Set
            ' takes from the previous month (H001, H011, H291) and those Gamen_Check computes
            ' (H004, H014, H294, H065, H075, H085, H145, H095).
            NENDO.Visible = False
            DIV.ReadOnly = True : DIV.Visible = False
            TUKI.ReadOnly = True : TUKI.Visible = False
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
            ' The H021 to H034 boxes and H111, H0115, H112, H113 are hidden and read-only.
            ' Gamen_Check sets each of them to 0, so every save writes 0 to their columns.
            H021.ReadOnly = True : H021.Visible = False
            H022.ReadOnly = True : H022.Visible = False
            H023.ReadOnly = True : H023.Visible = False
            H024.ReadOnly = True : H024.Visible = False
            H031.ReadOnly = True : H031.Visible = False
            H032.ReadOnly = True : H032.Visible = False
            H033.ReadOnly = True : H033.Visible = False
            H034.ReadOnly = True : H034.Visible = False
            H111.ReadOnly = True : H111.Visible = False
            H0115.ReadOnly = True : H0115.Visible = False
            H112.ReadOnly = True : H112.Visible = False
            H113.ReadOnly = True : H113.Visible = False
            ' Each box selects its whole text on focus, so typing replaces the formatted number
            ' shown instead of adding digits to it.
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
            '要注意
            If gﾈﾝﾄﾞ = "2019/01/01" Then
                年月.Text = cm.GetWareki(DateAdd("M", 5, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年度　：　" & cm.GetWareki(gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) & "年" & gﾈﾝｹﾞﾂ.ToString("M月")
            Else
                年月.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　：　" & cm.GetWareki(gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) & "年" & gﾈﾝｹﾞﾂ.ToString("M月")
            End If
            ' In the heading above, gﾈﾝﾄﾞ equal to the literal date is moved five months first:
            ' 2019/01/01 becomes 2019/06/01 before GetWareki. Any other value is passed as is.
            ' NENDO gets the year date here, and Gamen_Set overwrites it when a row is found.
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            ' TUKI, TCD and HCD must be filled before Data_Set. Gamen_Set parses TUKI.Text and
            ' puts TCD.Text and HCD.Text into its lookup conditions.
            TUKI.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM/dd")
            ' Example: prefecture 7 gives "07" and insurer 12 gives "012". These texts go into the
            ' master lookups here and into the previous-month conditions in Gamen_Set.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")
            ' The Boolean result is not checked. On failure Data_Set has already queued an alert,
            ' and the boxes keep whatever the markup gave them.
            Call Data_Set()

            '入力可能な最初のテキストにフォーカス
            For Each ctl1 In Page.Controls
                ' Searches only two levels: each top-level page control and its direct children.
                ' Exit For leaves just the inner loop, so the outer loop goes on to the next
                ' top-level control.
                For Each ctl As Object In ctl1.Controls
                    ' The type is matched by its full name, so a class derived from TextBox does
                    ' not match. AndAlso makes sure the late-bound Visible and ReadOnly are read
                    ' only on a TextBox, which has both.
                    If ctl.GetType().ToString = "System.Web.UI.WebControls.TextBox" AndAlso (ctl.Visible = True And ctl.ReadOnly = False) Then
                        ' Sets focus to the first visible, editable box found, which in layout
                        ' order is normally the first input field.
                        ctl.Focus()
                        Exit For
                    End If
                Next
            Next
        End If
    End Sub

    '================================
    '''データセット
    '''<remarks></remarks>
    '''
    '================================
    Private Function Data_Set() As Boolean
        ' Starts as Nothing so the Finally block can tell whether a reader was ever opened before
        ' disposing it.
        Dim MyRd As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim MyDa As New OdbcDbIf
        ' The result stays False unless every step up to the end of the Try succeeds.
        Data_Set = False
        '------------------------------
        '①ＳＱＬ文編集
        '------------------------------
        SQLSTR = Sql_Select_Set()
        Try
            '------------------------------
            '②ＳＱＬ文実行
            '------------------------------
            MyDa.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Any failure in connecting or querying goes to the Catch, which reports it and
            ' returns False.
            MyRd = MyDa.ExecuteSql2(SQLSTR, -1)

            ' With no matching row the boxes are left unfilled and gupdchk is not refreshed, yet
            ' the method still returns True. A later save then compares against whatever
            ' gupdchk(1) held in session.
            If MyRd.HasRows Then
                '------------------------------
                '③データセット
                '------------------------------
                MyRd.Read()
                ' Gamen_Set reads from this reader, so it must run before the Finally block
                ' disposes the reader and disconnects. Only the first row is used, though the
                ' query could match more than one if several DIV values share a month.
                Gamen_Set(MyRd)
            End If

            ' Reached only when the query ran, whether or not a row was found.
            Data_Set = True

        Catch ex As Exception
            ' The Finally block still runs after Exit Function, so the reader and connection are
            ' closed on the error path too.
            Call JMsgBox("Data_Set", ex.Message)
            Exit Function
        Finally
            ' The reader is disposed before Disconnect because it depends on the open connection.
            If Not MyRd Is Nothing Then MyRd.Dispose()
            '-----------------------------------
            'ＤＢ切断
            '-----------------------------------
            MyDa.Disconnect()
        End Try
    End Function
    '================================
    '''データアップデート
    '''<remarks></remarks>
    '''
    '================================
    Private Function Data_Update() As Boolean
        Dim SQLSTR As String = ""
        Dim MyDa As New OdbcDbIf
        ' tr is set only after Connect succeeds, so the Catch rolls back and disconnects only when
        ' a connection exists.
        Dim tr As Boolean = False
        Dim bln As Boolean = False
        '------------------------------
        '更新チェック用　更新時間取得
        '------------------------------
        Dim dt As DateTime = DateTime.Now
        ' The stamp is "yyyy/MM/dd HH:mm:ss" (19 characters) followed by the millisecond padded to
        ' 3 digits. Substring(0, 20) keeps only its first digit, so 123 ms gives ":451" after 45 s
        ' and 7 ms gives ":450". The millisecond always has three digits, so the length is
        ' never under 20.
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        ' The stamp above is built before the Try because Sql_Update_Set_01 writes gupdchk(0) into
        ' UPDCHK. It must be set before that SQL is built.
        Try
            '-----------------------------------
            'ＤＢ接続
            '-----------------------------------
            MyDa.Connect("kokuho", "kokuho", "kokuho", -1)
            ' From here on a failure needs rollback and disconnect, handled by the Catch through
            ' tr.
            tr = True
            'トランザクションの開始
            MyDa.BeginTransaction()
            '----------------------------
            'データを更新
            '----------------------------
            SQLSTR = Sql_Update_Set_01()
            ' The UPDATE matches no row when UPDCHK no longer equals gupdchk(1), meaning another
            ' save changed it, or when the row is missing. Throwing then sends control to the
            ' rollback, and the message tells the user to return to the menu.
            If MyDa.ExecuteSql5(SQLSTR, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'トランザクションのコミット
            MyDa.CommitTransaction()
            '-----------------------------------
            'ＤＢ切断
            '-----------------------------------
            MyDa.Disconnect()

            ' After a commit, the written stamp becomes the expected one. A second register on the
            ' same page then matches the row again instead of failing. Example: read S0, write S1,
            ' and the next save expects S1.
            gupdchk(1) = gupdchk(0)
            ' Stored in session so the next postback, whose Page_Load reloads gupdchk from
            ' "UpdChk", sees the new expected stamp.
            Session("UpdChk") = gupdchk
            Data_Update = True

        Catch ex As Exception
            ' A failure before the transaction started leaves tr False, and nothing is rolled back
            ' or closed.
            If tr Then
                'トランザクションロールバック
                MyDa.RollbackTransaction()
                MyDa.Disconnect()
            End If
            Call JMsgBox("Data_Updatet", ex.Message)
            ' gupdchk(0) already holds the new stamp, but session keeps slot 1 unchanged, so a
            ' retry still expects the value the row held before.
            Data_Update = False
            Exit Function
        End Try

    End Function
    '================================
    '''SQL文作成
    '''<remarks></remarks>
    '''
    '================================
    Private Function Sql_Select_Set() As String

        ' Builds one SELECT for every stored column plus UPDCHK. Each column gets a tb1_ alias,
        ' and Gamen_Set reads values only by those aliases.
        Dim SQLSTR As String = ""

        SQLSTR = "select "
        '年月度
        SQLSTR = SQLSTR & " tb1.TUKI as tb1_TUKI"
        ''divデータ区分
        SQLSTR = SQLSTR & ",tb1.DIV as tb1_DIV"
        ''道府県番号
        SQLSTR = SQLSTR & ",tb1.TCD as tb1_TCD"
        ''保険者番号
        SQLSTR = SQLSTR & ",tb1.HCD as tb1_HCD"
        ' These columns match the boxes one to one: H0002 goes to H002, H0115 to H0115. Adding a
        ' box needs a column here, a line in Gamen_Set and a SET item in Sql_Update_Set_01.
        SQLSTR = SQLSTR & ",tb1.H0002 as tb1_H0002"
        SQLSTR = SQLSTR & ",tb1.H0003 as tb1_H0003"
        SQLSTR = SQLSTR & ",tb1.H0012 as tb1_H0012"
        SQLSTR = SQLSTR & ",tb1.H0013 as tb1_H0013"
        SQLSTR = SQLSTR & ",tb1.H0292 as tb1_H0292"
        SQLSTR = SQLSTR & ",tb1.H0293 as tb1_H0293"
        SQLSTR = SQLSTR & ",tb1.H0061 as tb1_H0061"
        SQLSTR = SQLSTR & ",tb1.H0062 as tb1_H0062"
        SQLSTR = SQLSTR & ",tb1.H0063 as tb1_H0063"
        SQLSTR = SQLSTR & ",tb1.H0071 as tb1_H0071"
        SQLSTR = SQLSTR & ",tb1.H0072 as tb1_H0072"
        SQLSTR = SQLSTR & ",tb1.H0073 as tb1_H0073"
        SQLSTR = SQLSTR & ",tb1.H0081 as tb1_H0081"
        SQLSTR = SQLSTR & ",tb1.H0082 as tb1_H0082"
        SQLSTR = SQLSTR & ",tb1.H0083 as tb1_H0083"
        SQLSTR = SQLSTR & ",tb1.H0091 as tb1_H0091"
        SQLSTR = SQLSTR & ",tb1.H0092 as tb1_H0092"
        SQLSTR = SQLSTR & ",tb1.H0093 as tb1_H0093"
        SQLSTR = SQLSTR & ",tb1.H0064 as tb1_H0064"
        SQLSTR = SQLSTR & ",tb1.H0074 as tb1_H0074"
        SQLSTR = SQLSTR & ",tb1.H0084 as tb1_H0084"
        SQLSTR = SQLSTR & ",tb1.H0094 as tb1_H0094"
        SQLSTR = SQLSTR & ",tb1.H0101 as tb1_H0101"
        SQLSTR = SQLSTR & ",tb1.H0102 as tb1_H0102"
        SQLSTR = SQLSTR & ",tb1.H0103 as tb1_H0103"
        SQLSTR = SQLSTR & ",tb1.H0105 as tb1_H0105"
        SQLSTR = SQLSTR & ",tb1.H0141 as tb1_H0141"
        SQLSTR = SQLSTR & ",tb1.H0142 as tb1_H0142"
        SQLSTR = SQLSTR & ",tb1.H0143 as tb1_H0143"
        SQLSTR = SQLSTR & ",tb1.H0144 as tb1_H0144"
        SQLSTR = SQLSTR & ",tb1.H0001 as tb1_H0001"
        SQLSTR = SQLSTR & ",tb1.H0004 as tb1_H0004"
        SQLSTR = SQLSTR & ",tb1.H0011 as tb1_H0011"
        SQLSTR = SQLSTR & ",tb1.H0014 as tb1_H0014"
        SQLSTR = SQLSTR & ",tb1.H0291 as tb1_H0291"
        SQLSTR = SQLSTR & ",tb1.H0294 as tb1_H0294"
        SQLSTR = SQLSTR & ",tb1.H0065 as tb1_H0065"
        SQLSTR = SQLSTR & ",tb1.H0075 as tb1_H0075"
        SQLSTR = SQLSTR & ",tb1.H0085 as tb1_H0085"
        SQLSTR = SQLSTR & ",tb1.H0145 as tb1_H0145"
        SQLSTR = SQLSTR & ",tb1.H0095 as tb1_H0095"
        SQLSTR = SQLSTR & ",tb1.H0021 as tb1_H0021"
        SQLSTR = SQLSTR & ",tb1.H0022 as tb1_H0022"
        SQLSTR = SQLSTR & ",tb1.H0023 as tb1_H0023"
        SQLSTR = SQLSTR & ",tb1.H0024 as tb1_H0024"
        SQLSTR = SQLSTR & ",tb1.H0031 as tb1_H0031"
        SQLSTR = SQLSTR & ",tb1.H0032 as tb1_H0032"
        SQLSTR = SQLSTR & ",tb1.H0033 as tb1_H0033"
        SQLSTR = SQLSTR & ",tb1.H0034 as tb1_H0034"
        SQLSTR = SQLSTR & ",tb1.H0111 as tb1_H0111"
        SQLSTR = SQLSTR & ",tb1.H0115 as tb1_H0115"
        SQLSTR = SQLSTR & ",tb1.H0112 as tb1_H0112"
        SQLSTR = SQLSTR & ",tb1.H0113 as tb1_H0113"

        ''共通項目
        SQLSTR = SQLSTR & ",tb1.UPDCHK as tb1_UPDCHK"
        ' The alias tb1 lets every column name above and in the condition be qualified the same
        ' way.
        SQLSTR = SQLSTR & " from HENKT01 as tb1"
        ' gﾈﾝｹﾞﾂ is a Date joined into text, so VB writes it in its default Date-to-String form,
        ' which drops the time at midnight. The UPDATE and the cancel delete build the same
        ' literal, so all three address the same row.
        SQLSTR = SQLSTR & "  where tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        SQLSTR = SQLSTR & ";"

        ' Returns the text only; Data_Set runs it.
        Sql_Select_Set = SQLSTR

    End Function

    '================================
    '''記録セット
    '''<remarks></remarks>
    '''
    '================================
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        ' DIV is filled first because the three previous-month lookups below put DIV.Text into
        ' their conditions. A null division becomes "0".
        DIV.Text = IIf(Not (IsDBNull(Rd("tb1_DIV"))), String.Format("{0:0}", Rd("tb1_DIV")), "0")

        ' H001 is not read from this row. It is the previous month's H0004 for the same TCD, HCD
        ' and DIV. Example: TUKI.Text "2020/05/01" gives 2020/04/01, so April's closing figure
        ' becomes May's opening one.
        H001.Text = String.Format("{0:###,###,##0}", cm.Refer2("HENKT01", "H0004", "TUKI='" & DateAdd("m", -1, Date.Parse(TUKI.Text)) & "' and TCD = " & TCD.Text & " and HCD = " & HCD.Text & " and DIV = " & DIV.Text, ""))
        ' A null column shows "0". Otherwise the number is grouped by thousands with no decimals:
        ' 1234567 shows "1,234,567" and 0 shows "0". IIf evaluates both branches, so String.Format
        ' also runs on DBNull values, which gives empty text that is then not used.
        H002.Text = IIf(Not (IsDBNull(Rd("tb1_H0002"))), String.Format("{0:###,###,##0}", Rd("tb1_H0002")), "0")
        H003.Text = IIf(Not (IsDBNull(Rd("tb1_H0003"))), String.Format("{0:###,###,##0}", Rd("tb1_H0003")), "0")
        H004.Text = IIf(Not (IsDBNull(Rd("tb1_H0004"))), String.Format("{0:###,###,##0}", Rd("tb1_H0004")), "0")
        ' Same carry-over as H001: H011 takes the previous month's H0014 for this prefecture,
        ' insurer and division.
        H011.Text = String.Format("{0:###,###,##0}", cm.Refer2("HENKT01", "H0014", "TUKI='" & DateAdd("m", -1, Date.Parse(TUKI.Text)) & "' and TCD = " & TCD.Text & " and HCD = " & HCD.Text & " and DIV = " & DIV.Text, ""))
        H012.Text = IIf(Not (IsDBNull(Rd("tb1_H0012"))), String.Format("{0:###,###,##0}", Rd("tb1_H0012")), "0")
        H013.Text = IIf(Not (IsDBNull(Rd("tb1_H0013"))), String.Format("{0:###,###,##0}", Rd("tb1_H0013")), "0")
        H014.Text = IIf(Not (IsDBNull(Rd("tb1_H0014"))), String.Format("{0:###,###,##0}", Rd("tb1_H0014")), "0")
        H101.Text = IIf(Not (IsDBNull(Rd("tb1_H0101"))), String.Format("{0:###,###,##0}", Rd("tb1_H0101")), "0")
        H105.Text = IIf(Not (IsDBNull(Rd("tb1_H0105"))), String.Format("{0:###,###,##0}", Rd("tb1_H0105")), "0")
        H102.Text = IIf(Not (IsDBNull(Rd("tb1_H0102"))), String.Format("{0:###,###,##0}", Rd("tb1_H0102")), "0")
        H103.Text = IIf(Not (IsDBNull(Rd("tb1_H0103"))), String.Format("{0:###,###,##0}", Rd("tb1_H0103")), "0")

        ' H291 takes the previous month's H0294 in the same way, so Gamen_Check's totals start
        ' from the last month's closing values.
        H291.Text = String.Format("{0:###,###,##0}", cm.Refer2("HENKT01", "H0294", "TUKI='" & DateAdd("m", -1, Date.Parse(TUKI.Text)) & "' and TCD = " & TCD.Text & " and HCD = " & HCD.Text & " and DIV = " & DIV.Text, ""))
        H292.Text = IIf(Not (IsDBNull(Rd("tb1_H0292"))), String.Format("{0:###,###,##0}", Rd("tb1_H0292")), "0")
        H293.Text = IIf(Not (IsDBNull(Rd("tb1_H0293"))), String.Format("{0:###,###,##0}", Rd("tb1_H0293")), "0")
        H294.Text = IIf(Not (IsDBNull(Rd("tb1_H0294"))), String.Format("{0:###,###,##0}", Rd("tb1_H0294")), "0")
        ' The wider pattern gives the same result as the shorter one. Grouping applies to all
        ' integer digits, so 12345678901 shows "12,345,678,901" with either pattern.
        H061.Text = IIf(Not (IsDBNull(Rd("tb1_H0061"))), String.Format("{0:###,###,###,##0}", Rd("tb1_H0061")), "0")
        H062.Text = IIf(Not (IsDBNull(Rd("tb1_H0062"))), String.Format("{0:###,###,###,##0}", Rd("tb1_H0062")), "0")
        H063.Text = IIf(Not (IsDBNull(Rd("tb1_H0063"))), String.Format("{0:###,###,###,##0}", Rd("tb1_H0063")), "0")
        H064.Text = IIf(Not (IsDBNull(Rd("tb1_H0064"))), String.Format("{0:###,###,###,##0}", Rd("tb1_H0064")), "0")
        H065.Text = IIf(Not (IsDBNull(Rd("tb1_H0065"))), String.Format("{0:###,###,###,##0}", Rd("tb1_H0065")), "0")
        H071.Text = IIf(Not (IsDBNull(Rd("tb1_H0071"))), String.Format("{0:###,###,###,##0}", Rd("tb1_H0071")), "0")
        H072.Text = IIf(Not (IsDBNull(Rd("tb1_H0072"))), String.Format("{0:###,###,###,##0}", Rd("tb1_H0072")), "0")
        H073.Text = IIf(Not (IsDBNull(Rd("tb1_H0073"))), String.Format("{0:###,###,###,##0}", Rd("tb1_H0073")), "0")
        H074.Text = IIf(Not (IsDBNull(Rd("tb1_H0074"))), String.Format("{0:###,###,###,##0}", Rd("tb1_H0074")), "0")
        H075.Text = IIf(Not (IsDBNull(Rd("tb1_H0075"))), String.Format("{0:###,###,###,##0}", Rd("tb1_H0075")), "0")
        H081.Text = IIf(Not (IsDBNull(Rd("tb1_H0081"))), String.Format("{0:###,###,###,##0}", Rd("tb1_H0081")), "0")
        H082.Text = IIf(Not (IsDBNull(Rd("tb1_H0082"))), String.Format("{0:###,###,###,##0}", Rd("tb1_H0082")), "0")
        H083.Text = IIf(Not (IsDBNull(Rd("tb1_H0083"))), String.Format("{0:###,###,###,##0}", Rd("tb1_H0083")), "0")
        H084.Text = IIf(Not (IsDBNull(Rd("tb1_H0084"))), String.Format("{0:###,###,###,##0}", Rd("tb1_H0084")), "0")
        H085.Text = IIf(Not (IsDBNull(Rd("tb1_H0085"))), String.Format("{0:###,###,###,##0}", Rd("tb1_H0085")), "0")

        H141.Text = IIf(Not (IsDBNull(Rd("tb1_H0141"))), String.Format("{0:###,###,###,##0}", Rd("tb1_H0141")), "0")
        H142.Text = IIf(Not (IsDBNull(Rd("tb1_H0142"))), String.Format("{0:###,###,###,##0}", Rd("tb1_H0142")), "0")
        H143.Text = IIf(Not (IsDBNull(Rd("tb1_H0143"))), String.Format("{0:###,###,###,##0}", Rd("tb1_H0143")), "0")
        H144.Text = IIf(Not (IsDBNull(Rd("tb1_H0144"))), String.Format("{0:###,###,###,##0}", Rd("tb1_H0144")), "0")
        H145.Text = IIf(Not (IsDBNull(Rd("tb1_H0145"))), String.Format("{0:###,###,###,##0}", Rd("tb1_H0145")), "0")

        H091.Text = IIf(Not (IsDBNull(Rd("tb1_H0091"))), String.Format("{0:###,###,###,##0}", Rd("tb1_H0091")), "0")
        H092.Text = IIf(Not (IsDBNull(Rd("tb1_H0092"))), String.Format("{0:###,###,###,##0}", Rd("tb1_H0092")), "0")
        H093.Text = IIf(Not (IsDBNull(Rd("tb1_H0093"))), String.Format("{0:###,###,###,##0}", Rd("tb1_H0093")), "0")
        H094.Text = IIf(Not (IsDBNull(Rd("tb1_H0094"))), String.Format("{0:###,###,###,##0}", Rd("tb1_H0094")), "0")
        H095.Text = IIf(Not (IsDBNull(Rd("tb1_H0095"))), String.Format("{0:###,###,###,##0}", Rd("tb1_H0095")), "0")

        ' These hidden boxes are loaded too, though Gamen_Check replaces them with 0 before any
        ' save.
        H021.Text = IIf(Not (IsDBNull(Rd("tb1_H0021"))), String.Format("{0:###,###,##0}", Rd("tb1_H0021")), "0")
        H022.Text = IIf(Not (IsDBNull(Rd("tb1_H0022"))), String.Format("{0:###,###,##0}", Rd("tb1_H0022")), "0")
        H023.Text = IIf(Not (IsDBNull(Rd("tb1_H0023"))), String.Format("{0:###,###,##0}", Rd("tb1_H0023")), "0")
        H024.Text = IIf(Not (IsDBNull(Rd("tb1_H0024"))), String.Format("{0:###,###,##0}", Rd("tb1_H0024")), "0")
        H031.Text = IIf(Not (IsDBNull(Rd("tb1_H0031"))), String.Format("{0:###,###,##0}", Rd("tb1_H0031")), "0")
        H032.Text = IIf(Not (IsDBNull(Rd("tb1_H0032"))), String.Format("{0:###,###,##0}", Rd("tb1_H0032")), "0")
        H033.Text = IIf(Not (IsDBNull(Rd("tb1_H0033"))), String.Format("{0:###,###,##0}", Rd("tb1_H0033")), "0")
        H034.Text = IIf(Not (IsDBNull(Rd("tb1_H0034"))), String.Format("{0:###,###,##0}", Rd("tb1_H0034")), "0")

        H111.Text = IIf(Not (IsDBNull(Rd("tb1_H0111"))), String.Format("{0:###,###,##0}", Rd("tb1_H0111")), "0")
        H0115.Text = IIf(Not (IsDBNull(Rd("tb1_H0115"))), String.Format("{0:###,###,##0}", Rd("tb1_H0115")), "0")
        H112.Text = IIf(Not (IsDBNull(Rd("tb1_H0112"))), String.Format("{0:###,###,##0}", Rd("tb1_H0112")), "0")
        H113.Text = IIf(Not (IsDBNull(Rd("tb1_H0113"))), String.Format("{0:###,###,##0}", Rd("tb1_H0113")), "0")

        ' NENDO becomes the GetWareki text of one year before the month, plus "年度". Example:
        ' 2020/05/01 passes "20190501".
        NENDO.Text = cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝｹﾞﾂ).ToString("yyyyMMdd")) & "年度"
        ' Repeats the Page_Load lookups; the conditions are written without spaces but select the
        ' same records.
        TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD=" & TCD.Text, "")
        HNM.Text = cm.Refer("保険者マスタ", "HNM", "TCD=" & TCD.Text & " And HCD=" & HCD.Text, "")
        '更新権取得キー
        gupdchk(0) = ""
        ' UPDCHK must not be null: converting DBNull to a String raises an exception, and
        ' Data_Set's Catch reports it. Slot 0 is emptied above because only Data_Update fills it.
        gupdchk(1) = Rd("tb1_UPDCHK")
        ' From now on postbacks compare saves against this stamp.
        Session("UpdChk") = gupdchk

        ' Always returns True; failures surface as exceptions caught in Data_Set.
        Return True

    End Function


    '================================
    '''画面チェック
    '''<remarks></remarks>
    '''
    '================================
    Private Function Gamen_Check() As Boolean
        ' ErrFlg records any failure. F keeps the first failing box so focus goes to the top-most
        ' error.
        Dim ErrFlg As Boolean = False
        Dim F As TextBox = Nothing
        '// 数値のみで正しい

        H002.Text = StrConv(H002.Text, VbStrConv.Narrow, 0)
        ' StrConv with Narrow turns full-width digits and signs into ASCII, so "１２３" parses as
        ' 123. Decimal.TryParse accepts thousands separators, so the formatted "1,234" shown
        ' earlier parses back. Empty text fails.
        If Not Decimal.TryParse(H002.Text, Nothing) Then
            ' Bad text is replaced by "0" so the Decimal.Parse calls in the totals below cannot
            ' fail, while ErrFlg still blocks the save.
            H002.Text = "0"
            ' Later failures still reset their own boxes to "0" but leave F on the first one.
            If ErrFlg = False Then
                ErrFlg = True
                F = H002
            End If
        Else
            ' Valid input is shown again in the grouped form, so "1234" becomes "1,234".
            H002.Text = String.Format("{0:###,###,##0}", CDec(H002.Text))
        End If

        H003.Text = StrConv(H003.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H003.Text, Nothing) Then
            H003.Text = "0"
            If ErrFlg = False Then
                ErrFlg = True
                F = H003
            End If
        Else
            H003.Text = String.Format("{0:###,###,##0}", CDec(H003.Text))
        End If

        H012.Text = StrConv(H012.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H012.Text, Nothing) Then
            H012.Text = "0"
            If ErrFlg = False Then
                ErrFlg = True
                F = H012
            End If
        Else
            H012.Text = String.Format("{0:###,###,##0}", CDec(H012.Text))
        End If

        H013.Text = StrConv(H013.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H013.Text, Nothing) Then
            H013.Text = "0"
            If ErrFlg = False Then
                ErrFlg = True
                F = H013
            End If
        Else
            H013.Text = String.Format("{0:###,###,##0}", CDec(H013.Text))
        End If

        H101.Text = StrConv(H101.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H101.Text, Nothing) Then
            H101.Text = "0"
            If ErrFlg = False Then
                ErrFlg = True
                F = H101
            End If
        Else
            H101.Text = String.Format("{0:###,###,##0}", CDec(H101.Text))
        End If

        H105.Text = StrConv(H105.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H105.Text, Nothing) Then
            H105.Text = "0"
            If ErrFlg = False Then
                ErrFlg = True
                F = H105
            End If
        Else
            H105.Text = String.Format("{0:###,###,##0}", CDec(H105.Text))
        End If

        H102.Text = StrConv(H102.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H102.Text, Nothing) Then
            H102.Text = "0"
            If ErrFlg = False Then
                ErrFlg = True
                F = H102
            End If
        Else
            H102.Text = String.Format("{0:###,###,##0}", CDec(H102.Text))
        End If
        H103.Text = StrConv(H103.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H103.Text, Nothing) Then
            H103.Text = "0"
            If ErrFlg = False Then
                ErrFlg = True
                F = H103
            End If
        Else
            H103.Text = String.Format("{0:###,###,##0}", CDec(H103.Text))
        End If

        H292.Text = StrConv(H292.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H292.Text, Nothing) Then
            H292.Text = "0"
            If ErrFlg = False Then
                ErrFlg = True
                F = H292
            End If
        Else
            H292.Text = String.Format("{0:###,###,##0}", CDec(H292.Text))
        End If
        H293.Text = StrConv(H293.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H293.Text, Nothing) Then
            H293.Text = "0"
            If ErrFlg = False Then
                ErrFlg = True
                F = H293
            End If
        Else
            H293.Text = String.Format("{0:###,###,##0}", CDec(H293.Text))
        End If

        ' H061 to H094 are checked the same way and use the wider display pattern.
        H061.Text = StrConv(H061.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H061.Text, Nothing) Then
            H061.Text = "0"
            If ErrFlg = False Then
                ErrFlg = True
                F = H061
            End If
        Else
            H061.Text = String.Format("{0:###,###,###,##0}", CDec(H061.Text))
        End If
        H062.Text = StrConv(H062.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H062.Text, Nothing) Then
            H062.Text = "0"
            If ErrFlg = False Then
                ErrFlg = True
                F = H062
            End If
        Else
            H062.Text = String.Format("{0:###,###,###,##0}", CDec(H062.Text))
        End If
        H063.Text = StrConv(H063.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H063.Text, Nothing) Then
            H063.Text = "0"
            If ErrFlg = False Then
                ErrFlg = True
                F = H063
            End If
        Else
            H063.Text = String.Format("{0:###,###,###,##0}", CDec(H063.Text))
        End If
        H064.Text = StrConv(H064.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H064.Text, Nothing) Then
            H064.Text = "0"
            If ErrFlg = False Then
                ErrFlg = True
                F = H064
            End If
        Else
            H064.Text = String.Format("{0:###,###,###,##0}", CDec(H064.Text))
        End If

        H071.Text = StrConv(H071.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H071.Text, Nothing) Then
            H071.Text = "0"
            If ErrFlg = False Then
                ErrFlg = True
                F = H071
            End If
        Else
            H071.Text = String.Format("{0:###,###,###,##0}", CDec(H071.Text))
        End If
        H072.Text = StrConv(H072.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H072.Text, Nothing) Then
            H072.Text = "0"
            If ErrFlg = False Then
                ErrFlg = True
                F = H072
            End If
        Else
            H072.Text = String.Format("{0:###,###,###,##0}", CDec(H072.Text))
        End If
        H073.Text = StrConv(H073.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H073.Text, Nothing) Then
            H073.Text = "0"
            If ErrFlg = False Then
                ErrFlg = True
                F = H073
            End If
        Else
            H073.Text = String.Format("{0:###,###,###,##0}", CDec(H073.Text))
        End If
        H074.Text = StrConv(H074.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H074.Text, Nothing) Then
            H074.Text = "0"
            If ErrFlg = False Then
                ErrFlg = True
                F = H074
            End If
        Else
            H074.Text = String.Format("{0:###,###,###,##0}", CDec(H074.Text))
        End If

        H081.Text = StrConv(H081.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H081.Text, Nothing) Then
            H081.Text = "0"
            If ErrFlg = False Then
                ErrFlg = True
                F = H081
            End If
        Else
            H081.Text = String.Format("{0:###,###,###,##0}", CDec(H081.Text))
        End If
        H082.Text = StrConv(H082.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H082.Text, Nothing) Then
            H082.Text = "0"
            If ErrFlg = False Then
                ErrFlg = True
                F = H082
            End If
        Else
            H082.Text = String.Format("{0:###,###,###,##0}", CDec(H082.Text))
        End If
        H083.Text = StrConv(H083.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H083.Text, Nothing) Then
            H083.Text = "0"
            If ErrFlg = False Then
                ErrFlg = True
                F = H083
            End If
        Else
            H083.Text = String.Format("{0:###,###,###,##0}", CDec(H083.Text))
        End If
        H084.Text = StrConv(H084.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H084.Text, Nothing) Then
            H084.Text = "0"
            If ErrFlg = False Then
                ErrFlg = True
                F = H084
            End If
        Else
            H084.Text = String.Format("{0:###,###,###,##0}", CDec(H084.Text))
        End If

        H141.Text = StrConv(H141.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H141.Text, Nothing) Then
            H141.Text = "0"
            If ErrFlg = False Then
                ErrFlg = True
                F = H141
            End If
        Else
            H141.Text = String.Format("{0:###,###,###,##0}", CDec(H141.Text))
        End If
        H142.Text = StrConv(H142.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H142.Text, Nothing) Then
            H142.Text = "0"
            If ErrFlg = False Then
                ErrFlg = True
                F = H142
            End If
        Else
            H142.Text = String.Format("{0:###,###,###,##0}", CDec(H142.Text))
        End If
        H143.Text = StrConv(H143.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H143.Text, Nothing) Then
            H143.Text = "0"
            If ErrFlg = False Then
                ErrFlg = True
                F = H143
            End If
        Else
            H143.Text = String.Format("{0:###,###,###,##0}", CDec(H143.Text))
        End If
        H144.Text = StrConv(H144.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H144.Text, Nothing) Then
            H144.Text = "0"
            If ErrFlg = False Then
                ErrFlg = True
                F = H144
            End If
        Else
            H144.Text = String.Format("{0:###,###,###,##0}", CDec(H144.Text))
        End If


        H091.Text = StrConv(H091.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H091.Text, Nothing) Then
            H091.Text = "0"
            If ErrFlg = False Then
                ErrFlg = True
                F = H091
            End If
        Else
            H091.Text = String.Format("{0:###,###,###,##0}", CDec(H091.Text))
        End If
        H092.Text = StrConv(H092.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H092.Text, Nothing) Then
            H092.Text = "0"
            If ErrFlg = False Then
                ErrFlg = True
                F = H092
            End If
        Else
            H092.Text = String.Format("{0:###,###,###,##0}", CDec(H092.Text))
        End If
        H093.Text = StrConv(H093.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H093.Text, Nothing) Then
            H093.Text = "0"
            If ErrFlg = False Then
                ErrFlg = True
                F = H093
            End If
        Else
            H093.Text = String.Format("{0:###,###,###,##0}", CDec(H093.Text))
        End If
        H094.Text = StrConv(H094.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(H094.Text, Nothing) Then
            H094.Text = "0"
            If ErrFlg = False Then
                ErrFlg = True
                F = H094
            End If
        Else
            H094.Text = String.Format("{0:###,###,###,##0}", CDec(H094.Text))
        End If

        ' Closing figure = previous-month opening + additions - reductions. Example: 1,000 + 200 -
        ' 50 gives "1,150". H001, H011 and H291 are parsed without checks, so they must hold
        ' numeric text from Gamen_Set. Totals are recomputed even when a field failed, using 0 for
        ' that field.
        H004.Text = String.Format("{0:###,###,##0}", Decimal.Parse(H001.Text) + Decimal.Parse(H002.Text) - Decimal.Parse(H003.Text))
        H014.Text = String.Format("{0:###,###,##0}", Decimal.Parse(H011.Text) + Decimal.Parse(H012.Text) - Decimal.Parse(H013.Text))
        H294.Text = String.Format("{0:###,###,##0}", Decimal.Parse(H291.Text) + Decimal.Parse(H292.Text) - Decimal.Parse(H293.Text))

        ' Here the second field is subtracted and the other three added: 500 - 100 + 20 + 5 gives
        ' "425". The same rule gives H075, H085, H145 and H095.
        H065.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H061.Text) - Decimal.Parse(H062.Text) + Decimal.Parse(H063.Text) + Decimal.Parse(H064.Text))
        H075.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H071.Text) - Decimal.Parse(H072.Text) + Decimal.Parse(H073.Text) + Decimal.Parse(H074.Text))

        H085.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H081.Text) - Decimal.Parse(H082.Text) + Decimal.Parse(H083.Text) + Decimal.Parse(H084.Text))

        H145.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H141.Text) - Decimal.Parse(H142.Text) + Decimal.Parse(H143.Text) + Decimal.Parse(H144.Text))
        H095.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H091.Text) - Decimal.Parse(H092.Text) + Decimal.Parse(H093.Text) + Decimal.Parse(H094.Text))

        ' The hidden boxes are forced to 0 on every check, so a save overwrites whatever values
        ' their columns held.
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

        '画面情報のチェック
        If ErrFlg = True Then
            ' F is never Nothing here, because ErrFlg and F are set together for the first
            ' failure.
            Call JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Focus goes to the first box that failed, which now shows "0".
            F.Focus()
            Gamen_Check = False
        Else
            Gamen_Check = True
        End If

        Exit Function

    End Function

    '================================
    '''Update用 SQL文字列作成
    '''<remarks></remarks>
    '''
    '================================
    Private Function Sql_Update_Set_01() As String
        ' Writes every box back to its column in one statement, then sets the new stamp. The
        ' condition requires the row to still carry the old stamp, which is what makes the save
        ' fail after another user's change.
        Dim SQLSTR As String = ""

        '********************************
        'テーブル更新
        '********************************
        SQLSTR = "UPDATE HENKT01 SET "

        ' Decimal.Parse removes the grouping added for display, and ToString writes the plain
        ' digits: "1,150" becomes 1150. The text must already be numeric, as Gamen_Check leaves
        ' it.
        SQLSTR = SQLSTR & " H0001 = " & " " & Decimal.Parse(H001.Text).ToString
        SQLSTR = SQLSTR & ",H0002 = " & " " & Decimal.Parse(H002.Text).ToString
        SQLSTR = SQLSTR & ",H0003 = " & " " & Decimal.Parse(H003.Text).ToString
        SQLSTR = SQLSTR & ",H0004 = " & " " & Decimal.Parse(H004.Text).ToString

        SQLSTR = SQLSTR & ",H0011 = " & " " & Decimal.Parse(H011.Text).ToString
        SQLSTR = SQLSTR & ",H0012 = " & " " & Decimal.Parse(H012.Text).ToString
        SQLSTR = SQLSTR & ",H0013 = " & " " & Decimal.Parse(H013.Text).ToString
        SQLSTR = SQLSTR & ",H0014 = " & " " & Decimal.Parse(H014.Text).ToString

        SQLSTR = SQLSTR & ",H0101 = " & " " & Decimal.Parse(H101.Text).ToString
        SQLSTR = SQLSTR & ",H0105 = " & " " & Decimal.Parse(H105.Text).ToString
        SQLSTR = SQLSTR & ",H0102 = " & " " & Decimal.Parse(H102.Text).ToString
        SQLSTR = SQLSTR & ",H0103 = " & " " & Decimal.Parse(H103.Text).ToString

        SQLSTR = SQLSTR & ",H0291 = " & " " & Decimal.Parse(H291.Text).ToString
        SQLSTR = SQLSTR & ",H0292 = " & " " & Decimal.Parse(H292.Text).ToString
        SQLSTR = SQLSTR & ",H0293 = " & " " & Decimal.Parse(H293.Text).ToString
        SQLSTR = SQLSTR & ",H0294 = " & " " & Decimal.Parse(H294.Text).ToString

        SQLSTR = SQLSTR & ",H0061 = " & " " & Decimal.Parse(H061.Text).ToString
        SQLSTR = SQLSTR & ",H0062 = " & " " & Decimal.Parse(H062.Text).ToString
        SQLSTR = SQLSTR & ",H0063 = " & " " & Decimal.Parse(H063.Text).ToString
        SQLSTR = SQLSTR & ",H0064 = " & " " & Decimal.Parse(H064.Text).ToString
        SQLSTR = SQLSTR & ",H0065 = " & " " & Decimal.Parse(H065.Text).ToString

        SQLSTR = SQLSTR & ",H0071 = " & " " & Decimal.Parse(H071.Text).ToString
        SQLSTR = SQLSTR & ",H0072 = " & " " & Decimal.Parse(H072.Text).ToString
        SQLSTR = SQLSTR & ",H0073 = " & " " & Decimal.Parse(H073.Text).ToString
        SQLSTR = SQLSTR & ",H0074 = " & " " & Decimal.Parse(H074.Text).ToString
        SQLSTR = SQLSTR & ",H0075 = " & " " & Decimal.Parse(H075.Text).ToString

        SQLSTR = SQLSTR & ",H0081 = " & " " & Decimal.Parse(H081.Text).ToString
        SQLSTR = SQLSTR & ",H0082 = " & " " & Decimal.Parse(H082.Text).ToString
        SQLSTR = SQLSTR & ",H0083 = " & " " & Decimal.Parse(H083.Text).ToString
        SQLSTR = SQLSTR & ",H0084 = " & " " & Decimal.Parse(H084.Text).ToString
        SQLSTR = SQLSTR & ",H0085 = " & " " & Decimal.Parse(H085.Text).ToString

        SQLSTR = SQLSTR & ",H0141 = " & " " & Decimal.Parse(H141.Text).ToString
        SQLSTR = SQLSTR & ",H0142 = " & " " & Decimal.Parse(H142.Text).ToString
        SQLSTR = SQLSTR & ",H0143 = " & " " & Decimal.Parse(H143.Text).ToString
        SQLSTR = SQLSTR & ",H0144 = " & " " & Decimal.Parse(H144.Text).ToString
        SQLSTR = SQLSTR & ",H0145 = " & " " & Decimal.Parse(H145.Text).ToString

        SQLSTR = SQLSTR & ",H0091 = " & " " & Decimal.Parse(H091.Text).ToString
        SQLSTR = SQLSTR & ",H0092 = " & " " & Decimal.Parse(H092.Text).ToString
        SQLSTR = SQLSTR & ",H0093 = " & " " & Decimal.Parse(H093.Text).ToString
        SQLSTR = SQLSTR & ",H0094 = " & " " & Decimal.Parse(H094.Text).ToString
        SQLSTR = SQLSTR & ",H0095 = " & " " & Decimal.Parse(H095.Text).ToString

        SQLSTR = SQLSTR & ",H0021 = " & " " & Decimal.Parse(H021.Text).ToString
        SQLSTR = SQLSTR & ",H0022 = " & " " & Decimal.Parse(H022.Text).ToString
        SQLSTR = SQLSTR & ",H0023 = " & " " & Decimal.Parse(H023.Text).ToString
        SQLSTR = SQLSTR & ",H0024 = " & " " & Decimal.Parse(H024.Text).ToString

        SQLSTR = SQLSTR & ",H0031 = " & " " & Decimal.Parse(H031.Text).ToString
        SQLSTR = SQLSTR & ",H0032 = " & " " & Decimal.Parse(H032.Text).ToString
        SQLSTR = SQLSTR & ",H0033 = " & " " & Decimal.Parse(H033.Text).ToString
        SQLSTR = SQLSTR & ",H0034 = " & " " & Decimal.Parse(H034.Text).ToString

        SQLSTR = SQLSTR & ",H0111 = " & " " & Decimal.Parse(H111.Text).ToString
        SQLSTR = SQLSTR & ",H0115 = " & " " & Decimal.Parse(H0115.Text).ToString
        SQLSTR = SQLSTR & ",H0112 = " & " " & Decimal.Parse(H112.Text).ToString
        SQLSTR = SQLSTR & ",H0113 = " & " " & Decimal.Parse(H113.Text).ToString

        ' gupdchk(0) must be set by Data_Update before this text is built; otherwise UPDCHK would
        ' receive an old or empty value.
        SQLSTR = SQLSTR & ",UPDCHK = " & "'" & gupdchk(0) & "'"

        '請求年月・道府県番号・保険者番号
        SQLSTR = SQLSTR & "  where TUKI =  '" & gﾈﾝｹﾞﾂ & "'  and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString

        '更新チェック
        SQLSTR = SQLSTR & " AND UPDCHK = " & "'" & gupdchk(1) & "';"

        ' Returns only the text; Data_Update runs it within its transaction.
        Sql_Update_Set_01 = SQLSTR

    End Function

    '================================
    '''登録ボタンクリック
    '''<remarks></remarks>
    '''
    '================================
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        ' Nothing is saved unless every input box parses. After a successful save, OnClientClick
        ' is cleared, which drops the confirm prompt. 戻るボタン_Click also reads that empty value as
        ' proof that data was saved. Button OnClientClick is kept in view state, so this survives
        ' later postbacks.
        If Gamen_Check() Then
            '画面情報の更新
            If Data_Update() = False Then Exit Sub
            戻るボタン.OnClientClick = ""
            ' Shown only on success, because a failed Data_Update leaves the handler before this
            ' line.
            Call JMsgBox("データ登録", "入力したデータを登録しました。")
        End If
    End Sub
    '================================
    '''計算式表示
    '''<remarks></remarks>
    '''
    '================================
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' Opens the formula PDF in a new window through a startup script.
        Call Window_Open("PDF/HT01画8.pdf", "計算式表示")
    End Sub

    '================================
    '''戻るボタンクリック
    '''<remarks></remarks>
    '''
    '================================
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' With the lock set nothing is run or deleted; Response.Redirect ends the request, so the
        ' code below is skipped.
        If pm.gLock = 1 Then 'データロックされていたら、そのままメニューに戻る。
            ' An empty gmenu falls back to the default menu page.
            If gmenu = "" Then
                Response.Redirect("B1MENU11.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        ' An empty OnClientClick means a save succeeded on this page. A non-empty one means the
        ' user confirmed leaving unsaved, because the browser only posts back when the confirm
        ' returns true.
        If 戻るボタン.OnClientClick = "" Then
            Dim Logic As New GanClass
            ' After a save the GanClass step runs with the prefecture, insurer, month and 0, and
            ' then a log entry is written.
            Logic.HT画(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, 0)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "組合特定", "入力処理　別添１", "")
        Else
            Dim MyDa As New OdbcDbIf
            ' On cancel, every HENKT01 row for this month, prefecture and insurer is removed,
            ' whatever its DIV, using the same Date-to-text form as the select.
            Dim strsql As String = "Delete From HENKT01 " & _
                "Where TUKI ='" & gﾈﾝｹﾞﾂ & "'" & _
                " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & _
                " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' The delete runs only when gB2 is 0; otherwise the cancel is just logged.
            If pm.gB2 = 0 Then
                MyDa.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    ' The affected row count is not checked, so deleting nothing is treated like
                    ' success.
                    MyDa.ExecuteSql5(strsql, -1)
                Finally
                    MyDa.Disconnect()
                    MyDa.Dispose()
                End Try
            End If
            ' The cancel log entry is written whether or not the delete ran.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "組合特定", "入力処理　別添１（キャンセル）", "")
        End If
        ' Both paths end here by returning to the menu that opened the page, or to the default
        ' one.
        If gmenu = "" Then
            Response.Redirect("B1MENU11.aspx")
        Else
            Response.Redirect(gmenu)
        End If

        Exit Sub

    End Sub

    '================================
    '''//ウィンドウ表示
    '''<remarks></remarks>
    '''
    '================================
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' Random.Next(99999) gives 0 to 99998, written as five digits, so several windows opened
        ' in one request get different script keys. A repeated key would drop the later script.
        Dim MyRandom As New Random
        Dim Key As Integer = MyRandom.Next(99999)
        ' pName and pTitle are written into single-quoted JavaScript strings, so they must not
        ' contain a single quote.
        ClientScript.RegisterStartupScript(Me.GetType, "Key" & Key.ToString("00000"),
            "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    '================================
    '''//メッセージなし　アラート
    '''<remarks></remarks>
    '''
    '================================
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        'pMsg1 = タイトル
        'pMsg2 = メッセージ
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key "Mess1" is fixed, and a script block registered again under the same type and
        ' key is ignored. So only the first JMsgBox in a request appears. If Data_Update fails,
        ' its error alert is shown and no success message follows.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

    '================================
    '''//フィールドすべて背景をもとに戻す
    '''<remarks></remarks>
    '''
    '================================
    Private Function BkColorReset() As Boolean
        ' Sets every box back to one of two fixed backgrounds: most read-only boxes get 0xFFFFC0
        ' and input boxes 0xFFFFFF. H022 and H023 are the exceptions, read-only but given
        ' 0xFFFFFF.
        DIV.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        DIV.ForeColor = System.Drawing.ColorTranslator.FromHtml("")
        ' Unlike DIV, each H box also gets the fixed foreground value 0x000000.
        H001.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H001.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H002.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H002.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H003.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H003.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H004.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H004.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H011.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H011.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H012.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H012.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H013.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H013.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H014.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H014.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H101.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H101.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H105.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H105.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H102.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H102.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H103.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H103.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H291.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H291.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H292.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H292.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H293.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H293.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H294.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H294.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H061.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H061.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H062.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H062.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H063.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H063.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H064.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H064.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H065.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H065.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H071.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H071.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H072.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H072.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H073.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H073.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H074.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H074.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H075.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H075.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H081.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H081.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H082.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H082.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H083.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H083.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H084.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H084.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H085.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H085.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H141.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H141.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H142.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H142.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H143.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H143.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H144.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H144.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H145.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H145.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H091.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H091.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H092.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H092.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H093.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H093.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H094.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H094.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H095.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H095.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' The hidden boxes are reset too, so their colours are already set if they are ever shown.
        H021.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H021.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H022.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H022.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H023.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H023.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H024.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H024.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H031.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H031.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H032.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H032.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H033.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H033.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H034.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H034.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H111.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H111.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H0115.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H0115.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H112.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H112.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        H113.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H113.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        ' Always returns True.
        Return True
    End Function
End Class
