''' <summary>
''' Shows one HENKT02 row, chosen by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ from the session
''' parameter, as a form of amount text boxes, and lets the user check, save or abandon it.
''' Page_Load copies the session parameter into fields on every request; on the first request only,
''' it prepares the controls and fills them through Data_Set, Sql_Select_Set and Gamen_Set. The
''' register button runs Gamen_Check, which normalises every input and recomputes the five read-only
''' totals. It then runs Data_Update, which writes the row through Sql_Update_Set_01 inside a
''' transaction. The UPDCHK value read at load time is kept in gupdchk and in the session, and a
''' save succeeds only while the row still carries that value. The check button passes the keys to
''' ClsCheck and marks sections from HJERR, and the back button either finishes through ClsBan or,
''' when nothing was saved, deletes the row (if pm.gB2 is 0).
''' </summary>
Public Class HT02画6
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' User id from the session parameter; in this class it is read only as the first argument of
    ''' the two Log_Put calls made by the back button.
    ''' </summary>
    Dim guserid As String

    ''' <summary>
    ''' These key and mode values are copied from the session parameter on every request, postbacks
    ''' included, because the page object is rebuilt for each request and its fields do not survive
    ''' between requests.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' gdiv feeds gchkkey and ClsCheck but is not one of the HENKT02 conditions, which use only
    ''' NENDO, TCD and HCD.
    ''' </summary>
    Dim gdiv As Integer
    ''' <summary>
    ''' Return address for the back button; an empty value falls back to B2MENU11.aspx.
    ''' </summary>
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String

    ''' <summary>
    ''' Key string rebuilt in Page_Load from the year, the month, the two codes and gdiv; see the
    ''' worked example there.
    ''' </summary>
    Dim gchkkey As String
    ''' <summary>
    ''' Nine slots, indices 0 to 8; this class reads and writes only slot 0, the value about to be
    ''' written to UPDCHK, and slot 1, the UPDCHK value the row held when last read or saved here.
    ''' The array is kept in Session("UpdChk") so slot 1 survives postbacks.
    ''' </summary>
    Dim gupdchk(8) As String

    ''' <summary>
    ''' Supplies the Refer lookups, GetWareki and Log_Put calls used below.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Replaced in Page_Load by the value stored in Session("Param"); Data_Check stores it back
    ''' after setting gikbn1.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

#Region " Windows フォーム デザイナで生成されたコード "

    ''' <summary>
    ''' Runs on every request, before any button handler. The session copy and the key string are
    ''' refreshed each time, while control setup, master lookups, loading and focus placement happen
    ''' only on the first request; postbacks keep the posted text box values.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'コントロールの初期化

        Dim ctrl As Object
        Dim ctrl2 As Object

        ' Without Session("Param") there are no keys to work with, so the user is sent to the
        ' login page; Redirect with only a URL ends the response, so nothing below runs in that
        ' case.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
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

        ' Example: gﾈﾝﾄﾞ in 2020, gﾈﾝｹﾞﾂ in May 2021, codes 7 and 12 and gdiv 3 give "2020" &
        ' "202105" & "07" & "012" & "03" = "20202021050701203". The d2 and d3 formats pad to at
        ' least that many digits and never cut a longer value.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        ' On postbacks gupdchk is restored here, which is how the UPDCHK value read by Gamen_Set
        ' on the first request reaches Sql_Update_Set_01 later. With no session entry the array
        ' keeps its nine Nothing slots.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If

        ' Setup runs once per visit; on postbacks the controls keep their state, including a back
        ' button OnClientClick that a successful save has cleared.
        If IsPostBack = False Then

            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            ' 参照モードの場合の制御
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' テキストボックス初期設定
            DIV.ReadOnly = True
            DIV.Visible = False
            月S.Visible = False
            ' STUKI and ETUKI stay hidden but still carry the period dates that Gamen_Set parses
            ' to build the range label.
            STUKI.ReadOnly = True
            STUKI.Visible = False
            ETUKI.ReadOnly = True
            ETUKI.Visible = False
            ' The five total boxes H065, H075, H085, H145 and H095 are read-only because
            ' Gamen_Check overwrites them with computed sums; the other H boxes are the editable
            ' inputs.
            H065.ReadOnly = True
            エラー数.ReadOnly = True
            エラー数.Visible = False
            H075.ReadOnly = True
            H085.ReadOnly = True
            H145.ReadOnly = True
            H095.ReadOnly = True

            エラー表示.ReadOnly = True
            エラー表示.Visible = False
            エラー表示.Visible = False

            '数字項目のFOCUS時選択

            DIV.Attributes.Add("onfocus", "this.select();")
            月S.Attributes.Add("onfocus", "this.select();")
            STUKI.Attributes.Add("onfocus", "this.select();")
            ETUKI.Attributes.Add("onfocus", "this.select();")
            ' Selecting the whole text on focus lets a typed value replace a formatted one such as
            ' "1,234" instead of being added to it.
            H004.Attributes.Add("onfocus", "this.select();")
            H014.Attributes.Add("onfocus", "this.select();")
            H101.Attributes.Add("onfocus", "this.select();")
            H105.Attributes.Add("onfocus", "this.select();")
            H102.Attributes.Add("onfocus", "this.select();")
            H103.Attributes.Add("onfocus", "this.select();")
            H294.Attributes.Add("onfocus", "this.select();")
            H005.Attributes.Add("onfocus", "this.select();")
            H015.Attributes.Add("onfocus", "this.select();")
            H121.Attributes.Add("onfocus", "this.select();")
            H122.Attributes.Add("onfocus", "this.select();")
            H123.Attributes.Add("onfocus", "this.select();")
            H124.Attributes.Add("onfocus", "this.select();")
            H295.Attributes.Add("onfocus", "this.select();")
            H061.Attributes.Add("onfocus", "this.select();")
            H062.Attributes.Add("onfocus", "this.select();")
            H063.Attributes.Add("onfocus", "this.select();")
            H064.Attributes.Add("onfocus", "this.select();")
            H065.Attributes.Add("onfocus", "this.select();")
            エラー数.Attributes.Add("onfocus", "this.select();")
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
            エラー表示.Attributes.Add("onfocus", "this.select();")

            ' NENDO is shown as yyyy/MM/dd here; when a row is found, Gamen_Set replaces this with
            ' GetWareki text and hides the box.
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")

            ' TCD and HCD are zero-padded for display, e.g. 7 becomes "07" and 12 becomes "012",
            ' and the padded text is then placed in the lookup conditions, e.g. "TCD = 07".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' Gamen_Set repeats both lookups with equivalent conditions, so for a found row these
            ' names are fetched twice.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ' データの表示
            Call Data_Set()

            ' 初期フォーカス設定
            ' テキストボックスにフォーカス設定
            For Each ctrl In Me.Page.Controls()
                ' Only top-level controls and their direct children are searched, so deeper text
                ' boxes are never chosen. Exit For leaves only the inner loop; the outer loop
                ' moves on to the next top-level control, which can make its own Focus call.
                For Each ctrl2 In ctrl.Controls
                    ' The exact type name matches TextBox itself but not classes derived from it,
                    ' and it limits the late-bound Visible and ReadOnly reads to objects that have
                    ' them.
                    If ctrl2.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        ' The Visible and ReadOnly test skips the hidden boxes and the read-only
                        ' total boxes set up above.
                        If ctrl2.Visible = True And ctrl2.ReadOnly = False Then
                            ctrl2.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next

        End If
    End Sub

    ''' <summary>
    ''' Loads the HENKT02 row for the page keys and hands the first row to Gamen_Set. It returns
    ''' True only when the whole sequence, disconnect included, completes; any exception is shown
    ''' through JMsgBox and leaves False. Page_Load does not look at the result.
    ''' </summary>
    Private Function Data_Set() As Boolean

        Dim Rd As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim db_HT01 As New OdbcDbIf
        ' dbstop is True exactly while the connection is open, so the Catch block disconnects only
        ' a connection that was opened and not yet closed.
        Dim dbstop As Boolean = False
        Data_Set = False

        ' 取得用SQL （見出部分）
        strSQL = Sql_Select_Set()

        Try

            ' DB接続
            db_HT01.Connect("kokuho", "kokuho", "kokuho", -1)
            dbstop = True

            ' SQL発行
            Rd = db_HT01.ExecuteSql2(strSQL, -1)

            ' データが取得できた場合
            If Rd.HasRows = True Then
                ' データの読み込み
                Rd.Read()

                ' Only the first row is used. With no row, Gamen_Set is skipped, the boxes keep
                ' their markup values and slot 1 of gupdchk is not taken from the database.
                Call Gamen_Set(Rd)

            End If

            ' 切断
            db_HT01.Disconnect()
            dbstop = False

            Rd.Dispose()
            Rd = Nothing

            Data_Set = True

        Catch ex As Exception
            ' A failure before Disconnect releases the reader and the connection, then raises the
            ' alert.
            If Rd IsNot Nothing Then
                Rd.Dispose()
            End If
            If dbstop = True Then
                db_HT01.Disconnect()
            End If
            JMsgBox("Data_Set", ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Writes the screen values through Sql_Update_Set_01 in one transaction. The update requires
    ''' UPDCHK to still equal gupdchk(1), so zero affected rows means the row was changed or removed
    ''' since it was read. That case is raised as an exception so it takes the same rollback and
    ''' alert path as a database error.
    ''' </summary>
    Private Function Data_Update() As Boolean

        Dim strSQL As String = ""
        Dim db_HT01 As New OdbcDbIf
        Dim dbstop As Boolean = False

        Data_Update = False

        Dim T As DateTime = DateTime.Now
        ' New stamp for UPDCHK: 19 characters of "yyyy/MM/dd HH:mm:ss" followed by the millisecond
        ' value padded to 3 digits. For example, 15 s and 347 ms gives "…:15347", and the substring
        ' keeps 20 characters, "…:153". The 20th character is the tenths of a second, so 5 ms and
        ' 500 ms give different stamps ("0" and "5").
        gupdchk(0) = T.ToString("yyyy/MM/dd HH:mm:ss") & T.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)              '更新用との比較ﾃﾞｰﾀ

        Try

            ' DB接続
            db_HT01.Connect("kokuho", "kokuho", "kokuho", -1)
            dbstop = True

            db_HT01.BeginTransaction()      'beginﾄﾗﾝｻﾞｸｼｮﾝ宣言

            ' Update実行 HT01
            strSQL = Sql_Update_Set_01()
            If db_HT01.ExecuteSql5(strSQL, -1) = 0 Then
                ' Thrown inside the Try so the Catch below rolls back, disconnects and shows this
                ' text as the alert.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            db_HT01.CommitTransaction()

            ' 切断
            db_HT01.Disconnect()

            ' After the commit, the value just written becomes the expected one, so a second save
            ' in the same visit matches it instead of failing against the old value. The session
            ' copy must be refreshed too, because the next postback restores gupdchk from it.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            Data_Update = True

        Catch ex As Exception
            ' Rollback and disconnect run only if Connect succeeded; a failure in Connect itself
            ' leaves nothing open to release.
            If dbstop = True Then
                db_HT01.RollbackTransaction()
                db_HT01.Disconnect()
            End If

            JMsgBox("Data_Updatet", ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Runs the server-side checks for the current keys and marks each section that has errors.
    ''' ClsCheck is given only the keys, not the text box values. The method returns True once the
    ''' marks, the count and the print window are set up; an exception is alerted, and Close still
    ''' runs in Finally.
    ''' </summary>
    Private Function Data_Check() As Boolean

        Data_Check = False

        Dim db_HT01 As New ClsCheck
        db_HT01.Open()
        db_HT01.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        db_HT01.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        db_HT01.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        db_HT01.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        db_HT01.gdiv = gdiv

        Dim FirstErr As TextBox = Nothing
        Dim iCnt As Integer = 0

        Try
            ' The count and every mark label are reset at the start of each run, so marks from an
            ' earlier check do not remain once their error is gone.
            iCnt = 0

            ' エラーラベルクリア
            H14MK.Text = ""
            H24MK.Text = ""
            H34MK.Text = ""
            H44MK.Text = ""
            H54MK.Text = ""
            H61MK.Text = ""
            H71MK.Text = ""
            H91MK.Text = ""

            FirstErr = Nothing

            ' These three ClsCheck calls run in this order before any Exist query, and the Exist
            ' queries below all name the HJERR table, so they come after these calls.
            db_HT01.HJERRW削()

            db_HT01.HT02CHK4(0)

            db_HT01.HJERR作(8)


            ' Each Exist call gets an error code, the HJERR table, the ERRCD column and the
            ' condition 正誤 = '×'. When it returns True, the section label shows ERR, the count
            ' goes up by one and, if no earlier section failed, that section's box is kept for
            ' focus. Example: hits for EHB2002 and EHB2007 give a count of 2 and focus on H014.
            If db_HT01.Exist(1, "EHB2001", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                H14MK.Text = "ERR"
                iCnt = iCnt + 1
                If FirstErr Is Nothing Then
                    FirstErr = H004
                End If
            End If

            If db_HT01.Exist(1, "EHB2002", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                H24MK.Text = "ERR"
                iCnt = iCnt + 1
                If FirstErr Is Nothing Then
                    FirstErr = H014
                End If
            End If

            If db_HT01.Exist(1, "EHB2005", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                H54MK.Text = "ERR"
                iCnt = iCnt + 1
                If FirstErr Is Nothing Then
                    FirstErr = H294
                End If
            End If

            If db_HT01.Exist(1, "EHB2006", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                H61MK.Text = "ERR"
                iCnt = iCnt + 1
                If FirstErr Is Nothing Then
                    FirstErr = H061
                End If
            End If

            If db_HT01.Exist(1, "EHB2007", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                H71MK.Text = "ERR"
                iCnt = iCnt + 1
                If FirstErr Is Nothing Then
                    FirstErr = H071
                End If
            End If

            If db_HT01.Exist(1, "EHB2008", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                H91MK.Text = "ERR"
                iCnt = iCnt + 1
                If FirstErr Is Nothing Then
                    FirstErr = H091
                End If
            End If

            エラー表示.Visible = True
            エラー数.Text = CStr(iCnt)

            ' Focus goes to the first failing section in the order of the checks above.
            If FirstErr IsNot Nothing Then
                FirstErr.Focus()
            End If

            ' gikbn1 is set and pm is stored back before the print window is registered, so
            ' requests made by the new window in the same session see the updated parameter. The
            ' window is opened even when the count is 0.
            pm.gikbn1 = 1
            Session("Param") = pm
            Call Window_Open("BPRINT.aspx?P=ERR1", "エラー印刷")

            エラー表示.Text = "エラー　" + iCnt.ToString("#0") + " 件"

            Data_Check = True

        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Closes ClsCheck on success and failure alike; Open was called before the Try, so an
            ' exception from Open is not handled here.
            db_HT01.Close()
        End Try

    End Function

    ''' <summary>
    ''' Builds the select for the single HENKT02 row of the page keys. Each column gets a tb1_
    ''' alias, and Gamen_Set reads columns only by these aliases, so renaming one needs the same
    ''' change there.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim strSQL As String = ""
        '-- SQL 作成 ----------------------------------------------------------------------------

        strSQL = "select "

        strSQL = strSQL & " tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.STUKI as tb1_STUKI"
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.ETUKI as tb1_ETUKI"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.H0004 as tb1_H0004"
        strSQL = strSQL & ",tb1.H0014 as tb1_H0014"
        strSQL = strSQL & ",tb1.H0294 as tb1_H0294"
        strSQL = strSQL & ",tb1.H0061 as tb1_H0061"
        strSQL = strSQL & ",tb1.H0062 as tb1_H0062"
        strSQL = strSQL & ",tb1.H0063 as tb1_H0063"
        strSQL = strSQL & ",tb1.H0071 as tb1_H0071"
        strSQL = strSQL & ",tb1.H0072 as tb1_H0072"
        strSQL = strSQL & ",tb1.H0073 as tb1_H0073"
        strSQL = strSQL & ",tb1.H0081 as tb1_H0081"
        strSQL = strSQL & ",tb1.H0082 as tb1_H0082"
        strSQL = strSQL & ",tb1.H0083 as tb1_H0083"
        strSQL = strSQL & ",tb1.H0091 as tb1_H0091"
        strSQL = strSQL & ",tb1.H0092 as tb1_H0092"
        strSQL = strSQL & ",tb1.H0093 as tb1_H0093"
        strSQL = strSQL & ",tb1.H0064 as tb1_H0064"
        strSQL = strSQL & ",tb1.H0074 as tb1_H0074"
        strSQL = strSQL & ",tb1.H0084 as tb1_H0084"
        strSQL = strSQL & ",tb1.H0094 as tb1_H0094"
        strSQL = strSQL & ",tb1.H0101 as tb1_H0101"
        strSQL = strSQL & ",tb1.H0102 as tb1_H0102"
        strSQL = strSQL & ",tb1.H0103 as tb1_H0103"
        strSQL = strSQL & ",tb1.H0005 as tb1_H0005"
        strSQL = strSQL & ",tb1.H0015 as tb1_H0015"
        strSQL = strSQL & ",tb1.H0295 as tb1_H0295"
        strSQL = strSQL & ",tb1.H0105 as tb1_H0105"
        strSQL = strSQL & ",tb1.H0121 as tb1_H0121"
        strSQL = strSQL & ",tb1.H0122 as tb1_H0122"
        strSQL = strSQL & ",tb1.H0123 as tb1_H0123"
        strSQL = strSQL & ",tb1.H0124 as tb1_H0124"
        strSQL = strSQL & ",tb1.H0141 as tb1_H0141"
        strSQL = strSQL & ",tb1.H0142 as tb1_H0142"
        strSQL = strSQL & ",tb1.H0143 as tb1_H0143"
        strSQL = strSQL & ",tb1.H0144 as tb1_H0144"
        strSQL = strSQL & ",tb1.H0065 as tb1_H0065"
        strSQL = strSQL & ",tb1.H0075 as tb1_H0075"
        strSQL = strSQL & ",tb1.H0085 as tb1_H0085"
        strSQL = strSQL & ",tb1.H0145 as tb1_H0145"
        strSQL = strSQL & ",tb1.H0095 as tb1_H0095"
        strSQL = strSQL & ",tb1.UPDCHK as tb1_UPDCHK"

        strSQL = strSQL & " from HENKT02 as tb1"

        ' gﾈﾝﾄﾞ enters the text through VB's Date-to-String conversion inside quotes, while TCD
        ' and HCD are unquoted numbers. Sql_Update_Set_01 and the delete in 戻るボタン_Click build the
        ' same three conditions, and all three must stay aligned to address the same row.
        strSQL = strSQL & "  where " &
                 "tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " &
                 " and  tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
                 " and  tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & ";"
        Return strSQL

    End Function

    ''' <summary>
    ''' Copies one reader row into the form and records its UPDCHK. A DBNull amount shows "0"; other
    ''' values use the group format, e.g. 1234567 gives "1,234,567", 0 gives "0" because the last
    ''' placeholder is a 0, and -1500 gives "-1,500". The only return is True; failures leave as
    ''' exceptions that Data_Set catches.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As System.Data.Odbc.OdbcDataReader) As Boolean

        H004.Text = IIf(Not IsDBNull(Rd("tb1_H0004")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0004")), "0")
        H014.Text = IIf(Not IsDBNull(Rd("tb1_H0014")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0014")), "0")
        H101.Text = IIf(Not IsDBNull(Rd("tb1_H0101")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0101")), "0")
        H105.Text = IIf(Not IsDBNull(Rd("tb1_H0105")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0105")), "0")
        H102.Text = IIf(Not IsDBNull(Rd("tb1_H0102")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0102")), "0")
        H103.Text = IIf(Not IsDBNull(Rd("tb1_H0103")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0103")), "0")
        H294.Text = IIf(Not IsDBNull(Rd("tb1_H0294")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0294")), "0")
        H005.Text = IIf(Not IsDBNull(Rd("tb1_H0005")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0005")), "0")
        H015.Text = IIf(Not IsDBNull(Rd("tb1_H0015")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0015")), "0")
        H121.Text = IIf(Not IsDBNull(Rd("tb1_H0121")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0121")), "0")
        H122.Text = IIf(Not IsDBNull(Rd("tb1_H0122")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0122")), "0")
        H123.Text = IIf(Not IsDBNull(Rd("tb1_H0123")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0123")), "0")
        H124.Text = IIf(Not IsDBNull(Rd("tb1_H0124")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0124")), "0")
        H295.Text = IIf(Not IsDBNull(Rd("tb1_H0295")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0295")), "0")
        H061.Text = IIf(Not IsDBNull(Rd("tb1_H0061")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0061")), "0")
        H062.Text = IIf(Not IsDBNull(Rd("tb1_H0062")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0062")), "0")
        H063.Text = IIf(Not IsDBNull(Rd("tb1_H0063")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0063")), "0")
        H064.Text = IIf(Not IsDBNull(Rd("tb1_H0064")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0064")), "0")
        H065.Text = IIf(Not IsDBNull(Rd("tb1_H0065")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0065")), "0")
        H071.Text = IIf(Not IsDBNull(Rd("tb1_H0071")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0071")), "0")
        H072.Text = IIf(Not IsDBNull(Rd("tb1_H0072")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0072")), "0")
        H073.Text = IIf(Not IsDBNull(Rd("tb1_H0073")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0073")), "0")
        H074.Text = IIf(Not IsDBNull(Rd("tb1_H0074")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0074")), "0")
        H075.Text = IIf(Not IsDBNull(Rd("tb1_H0075")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0075")), "0")
        H081.Text = IIf(Not IsDBNull(Rd("tb1_H0081")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0081")), "0")
        H082.Text = IIf(Not IsDBNull(Rd("tb1_H0082")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0082")), "0")
        H083.Text = IIf(Not IsDBNull(Rd("tb1_H0083")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0083")), "0")
        H084.Text = IIf(Not IsDBNull(Rd("tb1_H0084")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0084")), "0")
        H085.Text = IIf(Not IsDBNull(Rd("tb1_H0085")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0085")), "0")
        H141.Text = IIf(Not IsDBNull(Rd("tb1_H0141")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0141")), "0")
        H142.Text = IIf(Not IsDBNull(Rd("tb1_H0142")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0142")), "0")
        H143.Text = IIf(Not IsDBNull(Rd("tb1_H0143")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0143")), "0")
        H144.Text = IIf(Not IsDBNull(Rd("tb1_H0144")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0144")), "0")
        H145.Text = IIf(Not IsDBNull(Rd("tb1_H0145")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0145")), "0")
        H091.Text = IIf(Not IsDBNull(Rd("tb1_H0091")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0091")), "0")
        H092.Text = IIf(Not IsDBNull(Rd("tb1_H0092")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0092")), "0")
        H093.Text = IIf(Not IsDBNull(Rd("tb1_H0093")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0093")), "0")
        H094.Text = IIf(Not IsDBNull(Rd("tb1_H0094")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0094")), "0")
        H095.Text = IIf(Not IsDBNull(Rd("tb1_H0095")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_H0095")), "0")

        ' A null STUKI or ETUKI leaves an empty string, and the range label below is then left
        ' empty.
        STUKI.Text = IIf(Not IsDBNull(Rd("tb1_STUKI")) = True, String.Format("{0:yyyy/MM/dd}", Rd("tb1_STUKI")), "")
        ETUKI.Text = IIf(Not IsDBNull(Rd("tb1_ETUKI")) = True, String.Format("{0:yyyy/MM/dd}", Rd("tb1_ETUKI")), "")

        ' NENDO now holds the GetWareki text of gﾈﾝﾄﾞ followed by 年度 and is hidden, replacing the
        ' yyyy/MM/dd text set in Page_Load.
        NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
        NENDO.Visible = False
        ' With both dates present, each date is parsed back from its yyyy/MM/dd text and shown as
        ' GetWareki text plus the 年MM月分 format; the two parts are joined with ～ and wrapped in
        ' full-width parentheses.
        If STUKI.Text <> "" And ETUKI.Text <> "" Then
            年月範囲1.Text = "（" & cm.GetWareki(Date.Parse(STUKI.Text).ToString("yyyyMMdd")) & Date.Parse(STUKI.Text).ToString("年MM月分") & "　～　" & cm.GetWareki(Date.Parse(ETUKI.Text).ToString("yyyyMMdd")) & Date.Parse(ETUKI.Text).ToString("年MM月分") & "）"
        End If

        ' The same names as in Page_Load are looked up again, with conditions written without
        ' spaces, e.g. "TCD=07 And HCD=012".
        TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD=" & TCD.Text, "")
        HNM.Text = cm.Refer("保険者マスタ", "HNM", "TCD=" & TCD.Text & " And HCD=" & HCD.Text, "")

        ' Slot 0 is emptied because no new value exists until a save; slot 1 takes the row's
        ' UPDCHK, which Sql_Update_Set_01 requires in its WHERE clause. The session copy is what
        ' later postbacks restore.
        gupdchk(0) = ""
        gupdchk(1) = CStr(Rd("tb1_UPDCHK"))
        Session("UpdChk") = gupdchk

        ' OK

        Return True

    End Function

    ''' <summary>
    ''' Normalises and validates every editable amount box, then recomputes the totals. Every box is
    ''' processed even after a failure, so each bad entry is reset to 0 in one pass. The first bad
    ''' box in processing order gets focus and the result is False, which stops 登録ボタン_Click before
    ''' any database work.
    ''' </summary>
    Private Function Gamen_Check() As Boolean

        Gamen_Check = False
        Dim FirstErr As TextBox = Nothing

        ' Narrow turns full-width digits and signs into half-width ones before Decimal.TryParse. Input
        ' typed in full-width form is then accepted.
        H004.Text = StrConv(H004.Text, VbStrConv.Narrow)
        ' This TryParse overload uses NumberStyles.Number, which accepts group separators, so a
        ' value already shown as "1,234" passes again; an empty box or text such as "12a" fails
        ' and is set to 0.
        If Decimal.TryParse(H004.Text, Nothing) = False Then
            H004.Text = CStr(0)
            If FirstErr Is Nothing Then
                FirstErr = H004
            End If
        Else
            ' Valid input is shown again in the group format, e.g. full-width "１２３４５" narrowed to
            ' "12345" is shown as "12,345".
            H004.Text = String.Format("{0:###,###,###,##0}", CDec(H004.Text))
        End If
        H014.Text = StrConv(H014.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H014.Text, Nothing) = False Then
            H014.Text = CStr(0)
            If FirstErr Is Nothing Then
                FirstErr = H014
            End If
        Else
            H014.Text = String.Format("{0:###,###,###,##0}", CDec(H014.Text))
        End If
        H101.Text = StrConv(H101.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H101.Text, Nothing) = False Then
            H101.Text = CStr(0)
            If FirstErr Is Nothing Then
                FirstErr = H101
            End If
        Else
            H101.Text = String.Format("{0:###,###,###,##0}", CDec(H101.Text))
        End If
        H105.Text = StrConv(H105.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H105.Text, Nothing) = False Then
            H105.Text = CStr(0)
            If FirstErr Is Nothing Then
                FirstErr = H105
            End If
        Else
            H105.Text = String.Format("{0:###,###,###,##0}", CDec(H105.Text))
        End If
        H102.Text = StrConv(H102.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H102.Text, Nothing) = False Then
            H102.Text = CStr(0)
            If FirstErr Is Nothing Then
                FirstErr = H102
            End If
        Else
            H102.Text = String.Format("{0:###,###,###,##0}", CDec(H102.Text))
        End If
        H103.Text = StrConv(H103.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H103.Text, Nothing) = False Then
            H103.Text = CStr(0)
            If FirstErr Is Nothing Then
                FirstErr = H103
            End If
        Else
            H103.Text = String.Format("{0:###,###,###,##0}", CDec(H103.Text))
        End If
        H294.Text = StrConv(H294.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H294.Text, Nothing) = False Then
            H294.Text = CStr(0)
            If FirstErr Is Nothing Then
                FirstErr = H294
            End If
        Else
            H294.Text = String.Format("{0:###,###,###,##0}", CDec(H294.Text))
        End If
        H005.Text = StrConv(H005.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H005.Text, Nothing) = False Then
            H005.Text = CStr(0)
            If FirstErr Is Nothing Then
                FirstErr = H005
            End If
        Else
            H005.Text = String.Format("{0:###,###,###,##0}", CDec(H005.Text))
        End If
        H015.Text = StrConv(H015.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H015.Text, Nothing) = False Then
            H015.Text = CStr(0)
            If FirstErr Is Nothing Then
                FirstErr = H015
            End If
        Else
            H015.Text = String.Format("{0:###,###,###,##0}", CDec(H015.Text))
        End If
        H121.Text = StrConv(H121.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H121.Text, Nothing) = False Then
            H121.Text = CStr(0)
            If FirstErr Is Nothing Then
                FirstErr = H121
            End If
        Else
            H121.Text = String.Format("{0:###,###,###,##0}", CDec(H121.Text))
        End If
        H122.Text = StrConv(H122.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H122.Text, Nothing) = False Then
            H122.Text = CStr(0)
            If FirstErr Is Nothing Then
                FirstErr = H122
            End If
        Else
            H122.Text = String.Format("{0:###,###,###,##0}", CDec(H122.Text))
        End If
        H123.Text = StrConv(H123.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H123.Text, Nothing) = False Then
            H123.Text = CStr(0)
            If FirstErr Is Nothing Then
                FirstErr = H123
            End If
        Else
            H123.Text = String.Format("{0:###,###,###,##0}", CDec(H123.Text))
        End If
        H124.Text = StrConv(H124.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H124.Text, Nothing) = False Then
            H124.Text = CStr(0)
            If FirstErr Is Nothing Then
                FirstErr = H124
            End If
        Else
            H124.Text = String.Format("{0:###,###,###,##0}", CDec(H124.Text))
        End If
        H295.Text = StrConv(H295.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H295.Text, Nothing) = False Then
            H295.Text = CStr(0)
            If FirstErr Is Nothing Then
                FirstErr = H295
            End If
        Else
            H295.Text = String.Format("{0:###,###,###,##0}", CDec(H295.Text))
        End If
        H061.Text = StrConv(H061.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H061.Text, Nothing) = False Then
            H061.Text = CStr(0)
            If FirstErr Is Nothing Then
                FirstErr = H061
            End If
        Else
            H061.Text = String.Format("{0:###,###,###,##0}", CDec(H061.Text))
        End If
        H062.Text = StrConv(H062.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H062.Text, Nothing) = False Then
            H062.Text = CStr(0)
            If FirstErr Is Nothing Then
                FirstErr = H062
            End If
        Else
            H062.Text = String.Format("{0:###,###,###,##0}", CDec(H062.Text))
        End If
        H063.Text = StrConv(H063.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H063.Text, Nothing) = False Then
            H063.Text = CStr(0)
            If FirstErr Is Nothing Then
                FirstErr = H063
            End If
        Else
            H063.Text = String.Format("{0:###,###,###,##0}", CDec(H063.Text))
        End If
        H064.Text = StrConv(H064.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H064.Text, Nothing) = False Then
            H064.Text = CStr(0)
            If FirstErr Is Nothing Then
                FirstErr = H064
            End If
        Else
            H064.Text = String.Format("{0:###,###,###,##0}", CDec(H064.Text))
        End If

        H071.Text = StrConv(H071.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H071.Text, Nothing) = False Then
            H071.Text = CStr(0)
            If FirstErr Is Nothing Then
                FirstErr = H071
            End If
        Else
            H071.Text = String.Format("{0:###,###,###,##0}", CDec(H071.Text))
        End If
        H072.Text = StrConv(H072.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H072.Text, Nothing) = False Then
            H072.Text = CStr(0)
            If FirstErr Is Nothing Then
                FirstErr = H072
            End If
        Else
            H072.Text = String.Format("{0:###,###,###,##0}", CDec(H072.Text))
        End If
        H073.Text = StrConv(H073.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H073.Text, Nothing) = False Then
            H073.Text = CStr(0)
            If FirstErr Is Nothing Then
                FirstErr = H073
            End If
        Else
            H073.Text = String.Format("{0:###,###,###,##0}", CDec(H073.Text))
        End If
        H074.Text = StrConv(H074.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H074.Text, Nothing) = False Then
            H074.Text = CStr(0)
            If FirstErr Is Nothing Then
                FirstErr = H074
            End If
        Else
            H074.Text = String.Format("{0:###,###,###,##0}", CDec(H074.Text))
        End If

        H081.Text = StrConv(H081.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H081.Text, Nothing) = False Then
            H081.Text = CStr(0)
            If FirstErr Is Nothing Then
                FirstErr = H081
            End If
        Else
            H081.Text = String.Format("{0:###,###,###,##0}", CDec(H081.Text))
        End If
        H082.Text = StrConv(H082.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H082.Text, Nothing) = False Then
            H082.Text = CStr(0)
            If FirstErr Is Nothing Then
                FirstErr = H082
            End If
        Else
            H082.Text = String.Format("{0:###,###,###,##0}", CDec(H082.Text))
        End If
        H083.Text = StrConv(H083.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H083.Text, Nothing) = False Then
            H083.Text = CStr(0)
            If FirstErr Is Nothing Then
                FirstErr = H083
            End If
        Else
            H083.Text = String.Format("{0:###,###,###,##0}", CDec(H083.Text))
        End If
        H084.Text = StrConv(H084.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H084.Text, Nothing) = False Then
            H084.Text = CStr(0)
            If FirstErr Is Nothing Then
                FirstErr = H084
            End If
        Else
            H084.Text = String.Format("{0:###,###,###,##0}", CDec(H084.Text))
        End If

        H141.Text = StrConv(H141.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H141.Text, Nothing) = False Then
            H141.Text = CStr(0)
            If FirstErr Is Nothing Then
                FirstErr = H141
            End If
        Else
            H141.Text = String.Format("{0:###,###,###,##0}", CDec(H141.Text))
        End If
        H142.Text = StrConv(H142.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H142.Text, Nothing) = False Then
            H142.Text = CStr(0)
            If FirstErr Is Nothing Then
                FirstErr = H142
            End If
        Else
            H142.Text = String.Format("{0:###,###,###,##0}", CDec(H142.Text))
        End If
        H143.Text = StrConv(H143.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H143.Text, Nothing) = False Then
            H143.Text = CStr(0)
            If FirstErr Is Nothing Then
                FirstErr = H143
            End If
        Else
            H143.Text = String.Format("{0:###,###,###,##0}", CDec(H143.Text))
        End If
        H144.Text = StrConv(H144.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H144.Text, Nothing) = False Then
            H144.Text = CStr(0)
            If FirstErr Is Nothing Then
                FirstErr = H144
            End If
        Else
            H144.Text = String.Format("{0:###,###,###,##0}", CDec(H144.Text))
        End If

        H091.Text = StrConv(H091.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H091.Text, Nothing) = False Then
            H091.Text = CStr(0)
            If FirstErr Is Nothing Then
                FirstErr = H091
            End If
        Else
            H091.Text = String.Format("{0:###,###,###,##0}", CDec(H091.Text))
        End If
        H092.Text = StrConv(H092.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H092.Text, Nothing) = False Then
            H092.Text = CStr(0)
            If FirstErr Is Nothing Then
                FirstErr = H092
            End If
        Else
            H092.Text = String.Format("{0:###,###,###,##0}", CDec(H092.Text))
        End If
        H093.Text = StrConv(H093.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H093.Text, Nothing) = False Then
            H093.Text = CStr(0)
            If FirstErr Is Nothing Then
                FirstErr = H093
            End If
        Else
            H093.Text = String.Format("{0:###,###,###,##0}", CDec(H093.Text))
        End If
        H094.Text = StrConv(H094.Text, VbStrConv.Narrow)
        If Decimal.TryParse(H094.Text, Nothing) = False Then
            H094.Text = CStr(0)
            If FirstErr Is Nothing Then
                FirstErr = H094
            End If
        Else
            H094.Text = String.Format("{0:###,###,###,##0}", CDec(H094.Text))
        End If
        ' Each total is the first box minus the second plus the third and fourth of its group,
        ' e.g. H061 1,000, H062 200, H063 50 and H064 0 give H065 "850", and 100 - 300 + 0 + 0
        ' gives "-200". Decimal.Parse reads the grouped text, and every part is a valid number
        ' because failed boxes were already reset to 0, so the totals are computed even when the
        ' check fails.
        H065.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H061.Text) - Decimal.Parse(H062.Text) + Decimal.Parse(H063.Text) + Decimal.Parse(H064.Text)))
        H075.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H071.Text) - Decimal.Parse(H072.Text) + Decimal.Parse(H073.Text) + Decimal.Parse(H074.Text)))
        H085.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H081.Text) - Decimal.Parse(H082.Text) + Decimal.Parse(H083.Text) + Decimal.Parse(H084.Text)))
        H145.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H141.Text) - Decimal.Parse(H142.Text) + Decimal.Parse(H143.Text) + Decimal.Parse(H144.Text)))
        H095.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(H091.Text) - Decimal.Parse(H092.Text) + Decimal.Parse(H093.Text) + Decimal.Parse(H094.Text)))

        ' The totals are refreshed before this return, so the user sees sums that match the zeros
        ' put into the failed boxes.
        If FirstErr IsNot Nothing Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            FirstErr.Focus()
            Return False
        End If

        ' OK
        Return True
    End Function

    ''' <summary>
    ''' Builds the conditional update from the current box texts and gupdchk. It depends on
    ''' Gamen_Check having run first, because Decimal.Parse throws on text that is not a number.
    ''' Parse followed by ToString drops the group separators, e.g. "12,345" becomes 12345.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        '-- SQL 作成 ----------------------------------------------------------------------------

        Dim strSQL As String = ""

        strSQL = "UPDATE HENKT02 SET "
        strSQL = strSQL & " H0004 =  " & Decimal.Parse(H004.Text).ToString() & ""
        strSQL = strSQL & ",H0014 =  " & Decimal.Parse(H014.Text).ToString() & ""
        strSQL = strSQL & ",H0101 =  " & Decimal.Parse(H101.Text).ToString() & ""
        strSQL = strSQL & ",H0105 =  " & Decimal.Parse(H105.Text).ToString() & ""
        strSQL = strSQL & ",H0102 =  " & Decimal.Parse(H102.Text).ToString() & ""
        strSQL = strSQL & ",H0103 =  " & Decimal.Parse(H103.Text).ToString() & ""
        strSQL = strSQL & ",H0294 =  " & Decimal.Parse(H294.Text).ToString() & ""
        strSQL = strSQL & ",H0005 =  " & Decimal.Parse(H005.Text).ToString() & ""
        strSQL = strSQL & ",H0015 =  " & Decimal.Parse(H015.Text).ToString() & ""
        strSQL = strSQL & ",H0121 =  " & Decimal.Parse(H121.Text).ToString() & ""
        strSQL = strSQL & ",H0122 =  " & Decimal.Parse(H122.Text).ToString() & ""
        strSQL = strSQL & ",H0123 =  " & Decimal.Parse(H123.Text).ToString() & ""
        strSQL = strSQL & ",H0124 =  " & Decimal.Parse(H124.Text).ToString() & ""
        strSQL = strSQL & ",H0295 =  " & Decimal.Parse(H295.Text).ToString() & ""
        strSQL = strSQL & ",H0061 =  " & Decimal.Parse(H061.Text).ToString() & ""
        strSQL = strSQL & ",H0062 =  " & Decimal.Parse(H062.Text).ToString() & ""
        strSQL = strSQL & ",H0063 =  " & Decimal.Parse(H063.Text).ToString() & ""
        strSQL = strSQL & ",H0064 =  " & Decimal.Parse(H064.Text).ToString() & ""
        strSQL = strSQL & ",H0065 =  " & Decimal.Parse(H065.Text).ToString() & ""
        strSQL = strSQL & ",H0071 =  " & Decimal.Parse(H071.Text).ToString() & ""
        strSQL = strSQL & ",H0072 =  " & Decimal.Parse(H072.Text).ToString() & ""
        strSQL = strSQL & ",H0073 =  " & Decimal.Parse(H073.Text).ToString() & ""
        strSQL = strSQL & ",H0074 =  " & Decimal.Parse(H074.Text).ToString() & ""
        strSQL = strSQL & ",H0075 =  " & Decimal.Parse(H075.Text).ToString() & ""
        strSQL = strSQL & ",H0081 =  " & Decimal.Parse(H081.Text).ToString() & ""
        strSQL = strSQL & ",H0082 =  " & Decimal.Parse(H082.Text).ToString() & ""
        strSQL = strSQL & ",H0083 =  " & Decimal.Parse(H083.Text).ToString() & ""
        strSQL = strSQL & ",H0084 =  " & Decimal.Parse(H084.Text).ToString() & ""
        strSQL = strSQL & ",H0085 =  " & Decimal.Parse(H085.Text).ToString() & ""
        strSQL = strSQL & ",H0141 =  " & Decimal.Parse(H141.Text).ToString() & ""
        strSQL = strSQL & ",H0142 =  " & Decimal.Parse(H142.Text).ToString() & ""
        strSQL = strSQL & ",H0143 =  " & Decimal.Parse(H143.Text).ToString() & ""
        strSQL = strSQL & ",H0144 =  " & Decimal.Parse(H144.Text).ToString() & ""
        strSQL = strSQL & ",H0145 =  " & Decimal.Parse(H145.Text).ToString() & ""
        strSQL = strSQL & ",H0091 =  " & Decimal.Parse(H091.Text).ToString() & ""
        strSQL = strSQL & ",H0092 =  " & Decimal.Parse(H092.Text).ToString() & ""
        strSQL = strSQL & ",H0093 =  " & Decimal.Parse(H093.Text).ToString() & ""
        strSQL = strSQL & ",H0094 =  " & Decimal.Parse(H094.Text).ToString() & ""
        strSQL = strSQL & ",H0095 =  " & Decimal.Parse(H095.Text).ToString() & ""
        ' UPDCHK is set to the new value in gupdchk(0), while the WHERE clause below requires the
        ' old value in gupdchk(1). A row saved by another user in between no longer matches, and
        ' the update touches no rows.
        strSQL = strSQL & ",UPDCHK = " & "'" & gupdchk(0) & "'"

        strSQL = strSQL & "  where " &
                 "NENDO = " & " '" & gﾈﾝﾄﾞ & "' " &
                 " and  TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
                 " and  HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & " AND UPDCHK = '" & gupdchk(1) & "'" & ";"

        Return strSQL


    End Function

    ''' <summary>
    ''' Runs the server checks only; this button neither validates nor saves the screen values.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ﾁｪｯｸボタン.Click

        ' チェック実行
        Call Data_Check()


    End Sub

    ''' <summary>
    ''' Saving happens only after Gamen_Check passes. A successful save clears the back button's
    ''' confirmation, which also switches 戻るボタン_Click from the cancel path to the completion path.
    ''' The cleared value persists across postbacks because Button keeps OnClientClick in view
    ''' state.
    ''' </summary>
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 登録ボタン.Click

        If Gamen_Check() = True Then
            ' 更新
            If Data_Update() = False Then Exit Sub
            戻るボタン.OnClientClick = ""

            ' 完了メッセージ
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Opens the PDF in a new window named 計算式表示 through a startup script.
    ''' </summary>
    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 仕様ボタン.Click

        ' PDFファイルを開く
        Call Window_Open("PDF/HT02画6.pdf", "計算式表示")


    End Sub

    ''' <summary>
    ''' Leaves the page. When pm.gLock is 1, it redirects at once, and Redirect with only a URL ends
    ''' the response, so nothing below runs. Otherwise an empty OnClientClick, left by a successful
    ''' save, selects the completion path, and a non-empty one selects the cancel path.
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        Dim db_HT01 As OdbcDbIf
        Dim sSQL As String

        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("B2MENU11.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        If 戻るボタン.OnClientClick = "" Then
            Dim b As New ClsBan
            ' Called with the three keys and four fixed numbers before the completion log entry is
            ' written.
            b.HT2画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "入力処理　別添２（変更申請）", "")
        Else
            db_HT01 = New OdbcDbIf
            ' On the cancel path, the row for the page keys is deleted using the same three
            ' conditions as the select and the update.
            sSQL = "Delete From HENKT02 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' The delete runs only when pm.gB2 is 0; with any other value only the cancel log
            ' entry is written.
            If pm.gB2 = 0 Then
                db_HT01.Connect("kokuho", "kokuho", "kokuho", -1)
                ' Finally disconnects and disposes even if the delete fails; with no Catch here,
                ' the exception then leaves this handler.
                Try
                    db_HT01.ExecuteSql5(sSQL, -1)
                Finally
                    db_HT01.Disconnect()
                    db_HT01.Dispose()
                End Try
            End If

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "入力処理　別添２（変更申請）（キャンセル）", "")
        End If

        ' Both the completion and cancel paths end here, with the same fallback to B2MENU11.aspx
        ' as the gLock branch.
        If gmenu = "" Then
            Response.Redirect("B2MENU11.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub


#End Region

    ''' <summary>
    ''' Registers a startup script that opens pName in a window named pTitle once the browser
    ''' renders the response; window.open with a name already in use loads into that window instead
    ''' of creating another.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' ----------------------------------------------------------------
        ' 機能      : 指定した画面を新しいウィンドウで開く
        ' 返り値    : 
        ' 機能説明  : 
        ' 備考      : JavaScriptから
        ' ----------------------------------------------------------------

        Dim rnd As New Random
        ' Next(99999) returns 0 to 99998, padded to five digits, so 42 gives the key "Key00042"; a
        ' key per call lets more than one such script be registered in one response.
        Dim ran As Integer = rnd.Next(99999)

        ClientScript.RegisterStartupScript(Me.GetType, "Key" + ran.ToString("00000"),
                    "<script type='text/javascript'>" +
                    "window.open('" + pName + "','" + pTitle +
                    "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" +
                    "</script>")

    End Sub

    ''' <summary>
    ''' Shows pMsg1 and pMsg2 on two lines of a browser alert through a client script block.
    ''' Exception text is passed in as pMsg2, so its quotes and line breaks are removed to keep the
    ''' JavaScript string literal intact.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' " と ' と CrLf を削除
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "")

        ' The key Mess1 is fixed, and a second block with the same type and key in one response is
        ' not registered, so only the first message of a request is shown.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1",
            "<script type='text/javascript'>" +
            "alert('" + pMsg1 + "\n" + pMsg2 + "'); " +
            "</script>")

    End Sub

End Class
