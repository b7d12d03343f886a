' Shows one row of table JBNG as formatted numbers in text boxes, lets the user edit some of them,
' and writes all of them back. The row is chosen by the session's gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾈﾝﾄﾞ values
' with HCD fixed at 999. On first display Page_Load copies the session parameters and marks the
' read-only boxes, then Data_Set runs Sql_Select_Set and passes the row to Gamen_Set. Saving runs
' 登録ボタン_Click, Gamen_Check, Data_Update with Sql_Update_Set_01, ClsKousin.JBG公集2 and then
' Data_Set(db), all inside one transaction. Concurrency rests on the gupdchk pair kept in
' Session("UpdChk"), and an update that matches no row is reported as another user's change. The
' back button logs whether the visit ended after a save or as a cancellation, then redirects to
' the menu.
Imports System.Data.Odbc

Public Class JBG公画
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' These fields are refilled from the session parameter structure on every request, because
    ''' each request gets a new page object. The methods below read these copies rather than the
    ''' session.
    ''' </summary>
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    ''' <summary>
    ''' gmenu holds the page address that 戻るボタン_Click redirects to; when it is empty, JMENU3.aspx is
    ''' used instead.
    ''' </summary>
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String
    ''' <summary>
    ''' Concurrency token pair shared through Session("UpdChk"). Slot 1 is the UPDCHK value the page
    ''' expects to find in the row, and slot 0 is the value the next update writes; slot 0 is empty
    ''' when no update is under way. This page uses only slots 0 and 1, but 登録ボタン_Click backs up and
    ''' restores exactly nine elements, so the array size must stay nine.
    ''' </summary>
    Dim gupdchk() As String = {"", "", "", "", "", "", "", "", ""}
    ''' <summary>
    ''' Helper instance created with the page on each request; it is used for era text, the master
    ''' lookup and both kinds of logging.
    ''' </summary>
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Holds the value taken from Session("Param") in Page_Load; 戻るボタン_Click checks its gLock value
    ''' again.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct()
    '------------------------------------------------------------------------------
    '　処理概要：ページロード処理
    '　引　数　：sender　：呼び出し元オブジェクト、e : イベントアグレメント
    '------------------------------------------------------------------------------
    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        'セッションタイムアウト
        If Session("Param") Is Nothing Then
            ' Without session parameters none of the query keys exist, so the user is sent back to
            ' login. Response.Redirect ends the response here, so nothing below runs with an empty
            ' structure.
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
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

        ' Key built from fixed-width parts so each combination gives a single string. It joins the
        ' four-digit year of gﾈﾝﾄﾞ, the year and month of gﾈﾝｹﾞﾂ, then gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ padded to
        ' two digits, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ to three and gdiv to two. For example, the values 7, 5 and 1
        ' add "07", "005" and "01" after the ten date digits.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' On postbacks the token pair saved by Gamen_Set or Data_Update is restored from the
        ' session. The update check therefore compares against the value read when the screen was
        ' filled, not against a fresh read.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = DirectCast(Session("UpdChk"), String())
        End If

        ' Setup below runs only on first display. On postbacks the controls keep their text and
        ' attributes through view state, and calling Data_Set again would overwrite what the user
        ' typed.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' A lock value of 1 makes the page view-only. The save button is hidden and the back
            ' button loses its unsaved-data prompt; 戻るボタン_Click checks the same flag and redirects
            ' without logging.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            NENDO.Visible = False
            ' These boxes get their values only from the database row. A read-only TextBox does no
            ' server processing of posted text, so Sql_Update_Set_01 writes back the numbers
            ' Gamen_Set last showed, and Gamen_Check leaves them out.
            J0015.ReadOnly = True
            J0025.ReadOnly = True
            J0035.ReadOnly = True
            J0045.ReadOnly = True
            J0055.ReadOnly = True
            J0065.ReadOnly = True

            J0073.ReadOnly = True
            J0133.ReadOnly = True
            J0083.ReadOnly = True
            J0093.ReadOnly = True
            J0123.ReadOnly = True
            J0103.ReadOnly = True
            J0111.ReadOnly = True
            J0112.ReadOnly = True
            J0113.ReadOnly = True
            J0115.ReadOnly = True

            HCD.Visible = False

            ' テキストの入力あり
            J0011.Attributes.Add("onfocus", "this.select();")
            ' Each box listed here selects its whole content on focus. A typed number therefore
            ' replaces the formatted value instead of being added to it.
            J0012.Attributes.Add("onfocus", "this.select();")
            J0013.Attributes.Add("onfocus", "this.select();")
            J0014.Attributes.Add("onfocus", "this.select();")
            J0015.Attributes.Add("onfocus", "this.select();")
            J0021.Attributes.Add("onfocus", "this.select();")
            J0022.Attributes.Add("onfocus", "this.select();")
            J0023.Attributes.Add("onfocus", "this.select();")
            J0024.Attributes.Add("onfocus", "this.select();")
            J0025.Attributes.Add("onfocus", "this.select();")
            J0031.Attributes.Add("onfocus", "this.select();")
            J0032.Attributes.Add("onfocus", "this.select();")
            J0033.Attributes.Add("onfocus", "this.select();")
            J0034.Attributes.Add("onfocus", "this.select();")
            J0035.Attributes.Add("onfocus", "this.select();")
            J0041.Attributes.Add("onfocus", "this.select();")
            J0042.Attributes.Add("onfocus", "this.select();")
            J0043.Attributes.Add("onfocus", "this.select();")
            J0044.Attributes.Add("onfocus", "this.select();")
            J0045.Attributes.Add("onfocus", "this.select();")
            J0051.Attributes.Add("onfocus", "this.select();")
            J0052.Attributes.Add("onfocus", "this.select();")
            J0053.Attributes.Add("onfocus", "this.select();")
            J0054.Attributes.Add("onfocus", "this.select();")
            J0055.Attributes.Add("onfocus", "this.select();")
            J0061.Attributes.Add("onfocus", "this.select();")
            J0062.Attributes.Add("onfocus", "this.select();")
            J0063.Attributes.Add("onfocus", "this.select();")
            J0064.Attributes.Add("onfocus", "this.select();")
            J0065.Attributes.Add("onfocus", "this.select();")
            J0071.Attributes.Add("onfocus", "this.select();")
            J0072.Attributes.Add("onfocus", "this.select();")

            J0073.Attributes.Add("onfocus", "this.select();")
            J0075.Attributes.Add("onfocus", "this.select();")
            J0131.Attributes.Add("onfocus", "this.select();")
            J0132.Attributes.Add("onfocus", "this.select();")
            J0133.Attributes.Add("onfocus", "this.select();")
            J0135.Attributes.Add("onfocus", "this.select();")
            J0082.Attributes.Add("onfocus", "this.select();")
            J0083.Attributes.Add("onfocus", "this.select();")
            J0085.Attributes.Add("onfocus", "this.select();")
            J0091.Attributes.Add("onfocus", "this.select();")
            J0092.Attributes.Add("onfocus", "this.select();")

            J0093.Attributes.Add("onfocus", "this.select();")
            J0095.Attributes.Add("onfocus", "this.select();")
            J0121.Attributes.Add("onfocus", "this.select();")
            J0122.Attributes.Add("onfocus", "this.select();")
            J0123.Attributes.Add("onfocus", "this.select();")
            J0125.Attributes.Add("onfocus", "this.select();")
            J0101.Attributes.Add("onfocus", "this.select();")
            J0102.Attributes.Add("onfocus", "this.select();")
            J0103.Attributes.Add("onfocus", "this.select();")
            J0105.Attributes.Add("onfocus", "this.select();")
            J0111.Attributes.Add("onfocus", "this.select();")
            J0112.Attributes.Add("onfocus", "this.select();")
            J0113.Attributes.Add("onfocus", "this.select();")

            J0115.Attributes.Add("onfocus", "this.select();")
            Text001.Attributes.Add("onfocus", "this.select();")
            Text002.Attributes.Add("onfocus", "this.select();")

            '年度をセット
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            ' NENDO receives the era year text but stays hidden; the visible year appears only
            ' inside the 見出し heading built on the next line.
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　国民健康保険退職者医療事業状況報告書（退職者医療事業年報）Ｇ表"

            ' TCD shows the number padded to two digits, so 7 becomes "07". That same text forms
            ' the lookup filter on the next line, giving "TCD = 07".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            ' HCD is filled but hidden; both queries use the literal 999 in place of this value.
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")

            ' Reads the row and fills the boxes. If the query fails, Data_Set shows an alert and
            ' the page still renders with the boxes' markup text.
            Call Data_Set()

            ' Gives focus to the first visible, editable TextBox among the page's top-level
            ' controls and their direct children; deeper controls are not visited. Exit For ends
            ' only the scan of the current container, so the outer loop goes on to the next
            ' container.
            For Each ctlz As Object In Me.Page.Controls
                For Each ctlw As Object In ctlz.Controls
                    ' The type is compared by its full name, so a control derived from TextBox
                    ' does not match. This test also keeps the late-bound Visible and ReadOnly
                    ' calls away from controls that lack ReadOnly.
                    If ctlw.GetType().ToString() = "System.Web.UI.WebControls.TextBox" Then
                        If ctlw.Visible = True And ctlw.ReadOnly = False Then
                            ctlw.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next
        End If
    End Sub
    '------------------------------------------------------------------------------
    '　処理概要：画面表示データ取得
    '    機能詳細：テーブルから画面表示に必要なデータを取得する
    '    備　　考：
    '    　　　　：
    '  　引　数：無 
    '  リターン：True:取得OK、False:取得NG
    '------------------------------------------------------------------------------
    Private Function Data_Set() As Boolean
        ' The reader is declared outside the Try so the Finally block can test it and dispose it,
        ' even when ExecuteSql2 throws before assigning it.
        Dim Rs As OdbcDataReader = Nothing      'データリーダークラス
        Dim strSQL As String = ""               'SQL文
        Dim Db As New OdbcDbIf
        ' Stays False unless every step in the Try finishes, so any exception leaves the result
        ' False.
        Dim rtn As Boolean = False
        '検索用にSQL文を作成
        strSQL = Sql_Select_Set()
        Try
            ' Opens a connection of its own, because on first display there is no transaction to
            ' share; the overload taking db is used instead during a save.
            Db.Connect("kokuho", "kokuho", "kokuho", -1)
            'SQL実行
            Rs = Db.ExecuteSql2(strSQL, -1)
            ' Only the first row is read. With no matching row Gamen_Set is skipped, so the boxes
            ' and the token pair keep their previous values, and rtn still becomes True.
            If Rs.HasRows = True Then
                Rs.Read()
                'データを画面にセット
                Call Gamen_Set(Rs)
            End If
            rtn = True
        Catch ex As Exception
            ' The error is not rethrown here. JMsgBox shows it and the method returns False, so
            ' the page still finishes rendering.
            Call JMsgBox("Data_Set", ex.Message)
        Finally
            ' Runs after success and failure alike, so Disconnect is called on every path,
            ' including when Connect itself failed.
            If Not Rs Is Nothing Then Rs.Dispose()
            'データベース切断
            Call Db.Disconnect()
        End Try

        Return rtn
    End Function

    '------------------------------------------------------------------------------
    '　処理概要：画面表示データ取得（明細舗装）
    '    機能詳細：テーブルから画面表示に必要なデータを取得する
    '    備　　考：
    '    　　　　：
    '  　引　数：db 
    '  リターン：True:取得OK、False:取得NG
    '------------------------------------------------------------------------------
    Private Function Data_Set(db As OdbcDbIf) As Boolean
        ' Works on the caller's connection and transaction, so it neither connects nor
        ' disconnects; 登録ボタン_Click uses it to redisplay the row before committing.
        Dim Rs As OdbcDataReader = Nothing      'データリーダークラス
        Dim strSQL As String = ""               'SQL文
        Dim sMethodName As String               'メソッド名
        Dim rtn As Boolean = False

        ' The name is looked up at run time for the log entry; both overloads report "Data_Set".
        sMethodName = System.Reflection.MethodBase.GetCurrentMethod().Name
        '検索用にSQL文を作成
        strSQL = Sql_Select_Set()
        Try
            '   対象データ取得SQL発行(Reader取得)
            Rs = db.ExecuteSql2(strSQL, -1)
            If Rs.HasRows = True Then
                Rs.Read()
                'データを画面にセット
                Call Gamen_Set(Rs)
            End If
            ' With no Finally block here, the reader is disposed on this line after success and in
            ' the Catch after failure.
            Rs.Dispose()
            rtn = True
        Catch e As Exception
            If Rs IsNot Nothing Then Rs.Dispose()
            Dim sUser As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim sBr As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, sUser, sBr, guserid, "JBG公画",
                sMethodName, e.Source, e.Message))
            ' The error is logged and then rethrown so 登録ボタン_Click rolls the transaction back and
            ' shows the message; unlike the overload without arguments, this one shows no alert
            ' itself.
            Throw e
        End Try

        Return rtn
    End Function

    '------------------------------------------------------------------------------
    '　処理概要：データ更新実行処理
    ''  備　　考：
    ''  　　　　：
    ''　引　数：db
    ''リターン：True:取得OK、False:取得NG
    '------------------------------------------------------------------------------
    Private Function Data_Update(db As OdbcDbIf) As Boolean
        Dim strSQL As String = ""        'SQL文
        Dim sMethodName As String        'メソッド名
        Dim rtn As Boolean = False

        ' The slot 0 token must be set before Sql_Update_Set_01 runs, because that function writes
        ' slot 0 into UPDCHK.
        sMethodName = System.Reflection.MethodBase.GetCurrentMethod().Name '実行中メソッド名
        '排他制御用更新チェックデータ(yyyy/MM/dd HH:mm:ss999 20バイト)をカレントにセット
        Dim dtkousin = DateTime.Now
        ' Builds the new concurrency token. "yyyy/MM/dd HH:mm:ss" is 19 characters and Millisecond
        ' adds three zero-padded digits, so the next line always has at least 20 characters to
        ' cut. At 5 ms the token ends ":ss005", cut to ":ss0"; at 123 ms ":ss123" is cut to ":ss1".
        gupdchk(0) = dtkousin.ToString("yyyy/MM/dd HH:mm:ss") & dtkousin.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            'SQL
            strSQL = Sql_Update_Set_01()
            ' A result of zero is treated as no row updated. The WHERE clause requires the old
            ' UPDCHK value, so zero means the row's token has changed since this page read it, and
            ' the save stops with a message sending the user back to the menu.
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            '排他制御用更新チェックデータ退避
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            rtn = True
        Catch e As Exception
            Dim sUser As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim sBr As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, sUser, sBr, guserid, "JBG公画",
                sMethodName, e.Source, e.Message))
            ' Rethrown after logging so the caller rolls back and shows the message, including the
            ' other-user text thrown above.
            Throw e
        End Try

        Return rtn
    End Function

    '------------------------------------------------------------------------------
    '　処理概要：データ画面表示用ＳＱＬ文作成
    '    機能詳細：
    '    ：    
    '    備　　考：
    '  　引　数：無 
    '  リターン：SQL文
    '------------------------------------------------------------------------------
    Private Function Sql_Select_Set() As String
        Dim strSQL As String = ""   'SQL文

        ' Every column is aliased with a tb1_ prefix, and Gamen_Set reads columns only by these
        ' aliases. Adding or renaming a column therefore needs the matching change there.
        strSQL = "select "
        strSQL += " tb1.TCD as tb1_TCD"                                '都道府県コード
        strSQL += ",tb1.HCD as tb1_HCD"                                '保険者コード
        strSQL += ",tb1.NENDO as tb1_NENDO"                            '年度
        strSQL += ",tb1.JB0075 as tb1_JB0075"
        strSQL += ",tb1.JB0072 as tb1_JB0072"
        strSQL += ",tb1.JB0071 as tb1_JB0071"
        strSQL += ",tb1.JB0082 as tb1_JB0082"
        strSQL += ",tb1.JB0085 as tb1_JB0085"
        strSQL += ",tb1.JB0091 as tb1_JB0091"
        strSQL += ",tb1.JB0092 as tb1_JB0092"
        strSQL += ",tb1.JB0095 as tb1_JB0095"
        strSQL += ",tb1.JB0101 as tb1_JB0101"
        strSQL += ",tb1.JB0102 as tb1_JB0102"
        strSQL += ",tb1.JB0105 as tb1_JB0105"
        strSQL += ",tb1.JB0012 as tb1_JB0012"
        strSQL += ",tb1.JB0013 as tb1_JB0013"
        strSQL += ",tb1.JB0014 as tb1_JB0014"
        strSQL += ",tb1.JB0011 as tb1_JB0011"
        strSQL += ",tb1.JB0021 as tb1_JB0021"
        strSQL += ",tb1.JB0022 as tb1_JB0022"
        strSQL += ",tb1.JB0023 as tb1_JB0023"
        strSQL += ",tb1.JB0024 as tb1_JB0024"
        strSQL += ",tb1.JB0031 as tb1_JB0031"
        strSQL += ",tb1.JB0032 as tb1_JB0032"
        strSQL += ",tb1.JB0033 as tb1_JB0033"
        strSQL += ",tb1.JB0034 as tb1_JB0034"
        strSQL += ",tb1.JB0041 as tb1_JB0041"
        strSQL += ",tb1.JB0042 as tb1_JB0042"
        strSQL += ",tb1.JB0043 as tb1_JB0043"
        strSQL += ",tb1.JB0044 as tb1_JB0044"
        strSQL += ",tb1.JB0051 as tb1_JB0051"
        strSQL += ",tb1.JB0052 as tb1_JB0052"
        strSQL += ",tb1.JB0053 as tb1_JB0053"
        strSQL += ",tb1.JB0054 as tb1_JB0054"
        strSQL += ",tb1.JB0061 as tb1_JB0061"
        strSQL += ",tb1.JB0062 as tb1_JB0062"
        strSQL += ",tb1.JB0063 as tb1_JB0063"
        strSQL += ",tb1.JB0064 as tb1_JB0064"
        strSQL += ",tb1.JB0121 as tb1_JB0121"
        strSQL += ",tb1.JB0122 as tb1_JB0122"
        strSQL += ",tb1.JB0125 as tb1_JB0125"
        strSQL += ",tb1.JB0131 as tb1_JB0131"
        strSQL += ",tb1.JB0132 as tb1_JB0132"
        strSQL += ",tb1.JB0135 as tb1_JB0135"
        strSQL += ",tb1.JB0015 as tb1_JB0015"
        strSQL += ",tb1.JB0025 as tb1_JB0025"
        strSQL += ",tb1.JB0035 as tb1_JB0035"
        strSQL += ",tb1.JB0045 as tb1_JB0045"
        strSQL += ",tb1.JB0055 as tb1_JB0055"
        strSQL += ",tb1.JB0065 as tb1_JB0065"

        strSQL += ",tb1.JB0073 as tb1_JB0073"
        strSQL += ",tb1.JB0133 as tb1_JB0133"
        strSQL += ",tb1.JB0083 as tb1_JB0083"
        strSQL += ",tb1.JB0093 as tb1_JB0093"
        strSQL += ",tb1.JB0123 as tb1_JB0123"
        strSQL += ",tb1.JB0103 as tb1_JB0103"
        strSQL += ",tb1.JB0111 as tb1_JB0111"
        strSQL += ",tb1.JB0112 as tb1_JB0112"
        strSQL += ",tb1.JB0113 as tb1_JB0113"
        strSQL += ",tb1.JB0115 as tb1_JB0115"
        ' UPDCHK is selected so Gamen_Set can keep it as the token that the next update must find.
        strSQL += ",tb1.UPDCHK as tb1_UPDCHK"                          '更新チェック

        strSQL += " from JBNG as tb1"
        ' This filter must match the one in Sql_Update_Set_01: TCD from the session number, NENDO
        ' from gﾈﾝﾄﾞ, and HCD fixed at 999 whatever gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ holds.
        strSQL += "  where tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' gﾈﾝﾄﾞ is a Date, so the & operator turns it into text through VB's string conversion
        ' before it is quoted. The update builds its NENDO condition the same way, which keeps
        ' both statements on one row.
        strSQL += "  and  tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL += " and  tb1.HCD = 999"
        strSQL += ";"
        Return strSQL
    End Function
    '------------------------------------------------------------------------------
    '　処理概要：データを画面に設定
    '    機能詳細：
    '    ：    
    '    備　　考：
    '  　引　数：Rd  ：読込んだデータ
    '  リターン：True:セット成功、False:セット失敗
    '------------------------------------------------------------------------------
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        ' Each box gets its column as thousands-separated whole-number text: 1234567 becomes
        ' "1,234,567", and 0 stays "0" because of the final ##0. IIf evaluates both branches, but
        ' formatting a DBNull gives empty text without an error, and a NULL column then shows "0".
        ' Saving writes that 0 back in place of the NULL.
        J0011.Text = IIf(Not IsDBNull(Rd("tb1_JB0011")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0011")), "0")
        J0012.Text = IIf(Not IsDBNull(Rd("tb1_JB0012")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0012")), "0")
        J0013.Text = IIf(Not IsDBNull(Rd("tb1_JB0013")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0013")), "0")
        J0014.Text = IIf(Not IsDBNull(Rd("tb1_JB0014")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0014")), "0")
        J0015.Text = IIf(Not IsDBNull(Rd("tb1_JB0015")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0015")), "0")
        J0021.Text = IIf(Not IsDBNull(Rd("tb1_JB0021")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0021")), "0")
        J0022.Text = IIf(Not IsDBNull(Rd("tb1_JB0022")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0022")), "0")
        J0023.Text = IIf(Not IsDBNull(Rd("tb1_JB0023")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0023")), "0")
        J0024.Text = IIf(Not IsDBNull(Rd("tb1_JB0024")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0024")), "0")
        J0025.Text = IIf(Not IsDBNull(Rd("tb1_JB0025")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0025")), "0")
        J0031.Text = IIf(Not IsDBNull(Rd("tb1_JB0031")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0031")), "0")
        J0032.Text = IIf(Not IsDBNull(Rd("tb1_JB0032")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0032")), "0")
        J0033.Text = IIf(Not IsDBNull(Rd("tb1_JB0033")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0033")), "0")
        J0034.Text = IIf(Not IsDBNull(Rd("tb1_JB0034")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0034")), "0")
        J0035.Text = IIf(Not IsDBNull(Rd("tb1_JB0035")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0035")), "0")
        J0041.Text = IIf(Not IsDBNull(Rd("tb1_JB0041")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0041")), "0")
        J0042.Text = IIf(Not IsDBNull(Rd("tb1_JB0042")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0042")), "0")
        J0043.Text = IIf(Not IsDBNull(Rd("tb1_JB0043")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0043")), "0")
        J0044.Text = IIf(Not IsDBNull(Rd("tb1_JB0044")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0044")), "0")
        J0045.Text = IIf(Not IsDBNull(Rd("tb1_JB0045")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0045")), "0")
        J0051.Text = IIf(Not IsDBNull(Rd("tb1_JB0051")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0051")), "0")
        J0052.Text = IIf(Not IsDBNull(Rd("tb1_JB0052")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0052")), "0")
        J0053.Text = IIf(Not IsDBNull(Rd("tb1_JB0053")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0053")), "0")
        J0054.Text = IIf(Not IsDBNull(Rd("tb1_JB0054")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0054")), "0")
        J0055.Text = IIf(Not IsDBNull(Rd("tb1_JB0055")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0055")), "0")
        J0061.Text = IIf(Not IsDBNull(Rd("tb1_JB0061")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0061")), "0")
        J0062.Text = IIf(Not IsDBNull(Rd("tb1_JB0062")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0062")), "0")
        J0063.Text = IIf(Not IsDBNull(Rd("tb1_JB0063")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0063")), "0")
        J0064.Text = IIf(Not IsDBNull(Rd("tb1_JB0064")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0064")), "0")
        J0065.Text = IIf(Not IsDBNull(Rd("tb1_JB0065")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0065")), "0")
        J0071.Text = IIf(Not IsDBNull(Rd("tb1_JB0071")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0071")), "0")
        J0072.Text = IIf(Not IsDBNull(Rd("tb1_JB0072")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0072")), "0")
        J0073.Text = IIf(Not IsDBNull(Rd("tb1_JB0073")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0073")), "0")
        J0075.Text = IIf(Not IsDBNull(Rd("tb1_JB0075")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0075")), "0")
        J0131.Text = IIf(Not IsDBNull(Rd("tb1_JB0131")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0131")), "0")
        J0132.Text = IIf(Not IsDBNull(Rd("tb1_JB0132")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0132")), "0")
        J0133.Text = IIf(Not IsDBNull(Rd("tb1_JB0133")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0133")), "0")
        J0135.Text = IIf(Not IsDBNull(Rd("tb1_JB0135")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0135")), "0")
        J0082.Text = IIf(Not IsDBNull(Rd("tb1_JB0082")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0082")), "0")
        J0083.Text = IIf(Not IsDBNull(Rd("tb1_JB0083")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0083")), "0")
        J0085.Text = IIf(Not IsDBNull(Rd("tb1_JB0085")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0085")), "0")
        J0091.Text = IIf(Not IsDBNull(Rd("tb1_JB0091")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0091")), "0")
        J0092.Text = IIf(Not IsDBNull(Rd("tb1_JB0092")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0092")), "0")
        J0093.Text = IIf(Not IsDBNull(Rd("tb1_JB0093")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0093")), "0")
        J0095.Text = IIf(Not IsDBNull(Rd("tb1_JB0095")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0095")), "0")
        J0121.Text = IIf(Not IsDBNull(Rd("tb1_JB0121")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0121")), "0")
        J0122.Text = IIf(Not IsDBNull(Rd("tb1_JB0122")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0122")), "0")
        J0123.Text = IIf(Not IsDBNull(Rd("tb1_JB0123")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0123")), "0")
        J0125.Text = IIf(Not IsDBNull(Rd("tb1_JB0125")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0125")), "0")
        J0101.Text = IIf(Not IsDBNull(Rd("tb1_JB0101")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0101")), "0")
        J0102.Text = IIf(Not IsDBNull(Rd("tb1_JB0102")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0102")), "0")
        J0103.Text = IIf(Not IsDBNull(Rd("tb1_JB0103")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0103")), "0")
        J0105.Text = IIf(Not IsDBNull(Rd("tb1_JB0105")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0105")), "0")
        J0111.Text = IIf(Not IsDBNull(Rd("tb1_JB0111")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0111")), "0")
        J0112.Text = IIf(Not IsDBNull(Rd("tb1_JB0112")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0112")), "0")
        J0113.Text = IIf(Not IsDBNull(Rd("tb1_JB0113")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0113")), "0")

        J0115.Text = IIf(Not IsDBNull(Rd("tb1_JB0115")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0115")), "0")

        ' Slot 0 is cleared and slot 1 takes the row's UPDCHK, which the next update must find.
        ' Storing the array in the session carries the pair into the save postback.
        gupdchk(0) = ""
        gupdchk(1) = Rd("tb1_UPDCHK")                'チェック用更新日時
        Session("UpdChk") = gupdchk

        ' Always returns True; problems such as a missing column surface as exceptions to the
        ' Data_Set overload that called it.
        Return True
    End Function
    '------------------------------------------------------------------------------
    '　処理概要：入力チェック
    '　処理詳細：必要な入力値がセットされているか確認する
    '　　　　　：
    '　　　　　：
    '　引　数　:無
    '　戻り値　：False:エラーあり、True:エラー無し
    '------------------------------------------------------------------------------
    Private Function Gamen_Check() As Boolean
        ' Set only by the first failing box, so focus goes to the earliest wrong entry in check
        ' order, while later failing boxes are still reset to 0.
        Dim focusflg As Boolean = False     '     0:初期値           1:エラー有り
        ' objfocus stays Nothing while focusflg is False, and it is used only when an error was
        ' found.
        Dim objfocus As TextBox = Nothing   '     0:初期値           オブジェクト

        ' StrConv with vbNarrow turns full-width characters into half-width ones before parsing,
        ' so "１，２３４" becomes "1,234".
        J0011.Text = StrConv(J0011.Text, vbNarrow)
        ' Decimal.TryParse with its default number style accepts thousands separators, a sign and
        ' a decimal point, so text formatted earlier passes. Text that fails, including an empty
        ' box, is replaced by 0 and marked for focus.
        If Not Decimal.TryParse(J0011.Text, Nothing) Then
            J0011.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0011
            End If
        Else
            ' A valid entry is rewritten in display form, so "1234" becomes "1,234". The format
            ' has no decimal places, so a fractional entry is shown as a whole number, and that
            ' text is what Sql_Update_Set_01 later parses.
            J0011.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0011.Text))
        End If
        J0012.Text = StrConv(J0012.Text, vbNarrow)
        If Not Decimal.TryParse(J0012.Text, Nothing) Then
            J0012.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0012
            End If
        Else
            J0012.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0012.Text))
        End If
        J0013.Text = StrConv(J0013.Text, vbNarrow)
        If Not Decimal.TryParse(J0013.Text, Nothing) Then
            J0013.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0013
            End If
        Else
            J0013.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0013.Text))
        End If
        J0014.Text = StrConv(J0014.Text, vbNarrow)
        If Not Decimal.TryParse(J0014.Text, Nothing) Then
            J0014.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0014
            End If
        Else
            J0014.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0014.Text))
        End If
        J0021.Text = StrConv(J0021.Text, vbNarrow)
        If Not Decimal.TryParse(J0021.Text, Nothing) Then
            J0021.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0021
            End If
        Else
            J0021.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0021.Text))
        End If
        J0022.Text = StrConv(J0022.Text, vbNarrow)
        If Not Decimal.TryParse(J0022.Text, Nothing) Then
            J0022.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0022
            End If
        Else
            J0022.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0022.Text))
        End If
        J0023.Text = StrConv(J0023.Text, vbNarrow)
        If Not Decimal.TryParse(J0023.Text, Nothing) Then
            J0023.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0023
            End If
        Else
            J0023.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0023.Text))
        End If
        J0024.Text = StrConv(J0024.Text, vbNarrow)
        If Not Decimal.TryParse(J0024.Text, Nothing) Then
            J0024.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0024
            End If
        Else
            J0024.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0024.Text))
        End If
        J0031.Text = StrConv(J0031.Text, vbNarrow)
        If Not Decimal.TryParse(J0031.Text, Nothing) Then
            J0031.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0031
            End If
        Else
            J0031.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0031.Text))
        End If
        J0032.Text = StrConv(J0032.Text, vbNarrow)
        If Not Decimal.TryParse(J0032.Text, Nothing) Then
            J0032.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0032
            End If
        Else
            J0032.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0032.Text))
        End If
        J0033.Text = StrConv(J0033.Text, vbNarrow)
        If Not Decimal.TryParse(J0033.Text, Nothing) Then
            J0033.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0033
            End If
        Else
            J0033.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0033.Text))
        End If
        J0034.Text = StrConv(J0034.Text, vbNarrow)
        If Not Decimal.TryParse(J0034.Text, Nothing) Then
            J0034.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0034
            End If
        Else
            J0034.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0034.Text))
        End If
        J0041.Text = StrConv(J0041.Text, vbNarrow)
        If Not Decimal.TryParse(J0041.Text, Nothing) Then
            J0041.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0041
            End If
        Else
            J0041.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0041.Text))
        End If
        J0042.Text = StrConv(J0042.Text, vbNarrow)
        If Not Decimal.TryParse(J0042.Text, Nothing) Then
            J0042.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0042
            End If
        Else
            J0042.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0042.Text))
        End If
        J0043.Text = StrConv(J0043.Text, vbNarrow)
        If Not Decimal.TryParse(J0043.Text, Nothing) Then
            J0043.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0043
            End If
        Else
            J0043.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0043.Text))
        End If
        J0044.Text = StrConv(J0044.Text, vbNarrow)
        If Not Decimal.TryParse(J0044.Text, Nothing) Then
            J0044.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0044
            End If
        Else
            J0044.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0044.Text))
        End If
        J0051.Text = StrConv(J0051.Text, vbNarrow)
        If Not Decimal.TryParse(J0051.Text, Nothing) Then
            J0051.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0051
            End If
        Else
            J0051.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0051.Text))
        End If
        J0052.Text = StrConv(J0052.Text, vbNarrow)
        If Not Decimal.TryParse(J0052.Text, Nothing) Then
            J0052.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0052
            End If
        Else
            J0052.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0052.Text))
        End If
        J0053.Text = StrConv(J0053.Text, vbNarrow)
        If Not Decimal.TryParse(J0053.Text, Nothing) Then
            J0053.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0053
            End If
        Else
            J0053.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0053.Text))
        End If
        J0054.Text = StrConv(J0054.Text, vbNarrow)
        If Not Decimal.TryParse(J0054.Text, Nothing) Then
            J0054.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0054
            End If
        Else
            J0054.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0054.Text))
        End If
        J0061.Text = StrConv(J0061.Text, vbNarrow)
        If Not Decimal.TryParse(J0061.Text, Nothing) Then
            J0061.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0061
            End If
        Else
            J0061.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0061.Text))
        End If
        J0062.Text = StrConv(J0062.Text, vbNarrow)
        If Not Decimal.TryParse(J0062.Text, Nothing) Then
            J0062.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0062
            End If
        Else
            J0062.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0062.Text))
        End If
        J0063.Text = StrConv(J0063.Text, vbNarrow)
        If Not Decimal.TryParse(J0063.Text, Nothing) Then
            J0063.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0063
            End If
        Else
            J0063.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0063.Text))
        End If
        J0064.Text = StrConv(J0064.Text, vbNarrow)
        If Not Decimal.TryParse(J0064.Text, Nothing) Then
            J0064.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0064
            End If
        Else
            J0064.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0064.Text))
        End If
        J0071.Text = StrConv(J0071.Text, vbNarrow)
        If Not Decimal.TryParse(J0071.Text, Nothing) Then
            J0071.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0071
            End If
        Else
            J0071.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0071.Text))
        End If
        J0072.Text = StrConv(J0072.Text, vbNarrow)
        If Not Decimal.TryParse(J0072.Text, Nothing) Then
            J0072.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0072
            End If
        Else
            J0072.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0072.Text))
        End If
        ' The same narrow-parse-format steps continue for the other editable boxes. The read-only
        ' boxes such as J0073, J0133 and J0083 are not in this list, because their text comes only
        ' from the database.
        J0075.Text = StrConv(J0075.Text, vbNarrow)
        If Not Decimal.TryParse(J0075.Text, Nothing) Then
            J0075.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0075
            End If
        Else
            J0075.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0075.Text))
        End If

        J0131.Text = StrConv(J0131.Text, vbNarrow)
        If Not Decimal.TryParse(J0131.Text, Nothing) Then
            J0131.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0131
            End If
        Else
            J0131.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0131.Text))
        End If
        J0132.Text = StrConv(J0132.Text, vbNarrow)
        If Not Decimal.TryParse(J0132.Text, Nothing) Then
            J0132.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0132
            End If
        Else
            J0132.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0132.Text))
        End If

        J0135.Text = StrConv(J0135.Text, vbNarrow)
        If Not Decimal.TryParse(J0135.Text, Nothing) Then
            J0135.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0135
            End If
        Else
            J0135.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0135.Text))
        End If

        J0082.Text = StrConv(J0082.Text, vbNarrow)
        If Not Decimal.TryParse(J0082.Text, Nothing) Then
            J0082.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0082
            End If
        Else
            J0082.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0082.Text))
        End If
        J0085.Text = StrConv(J0085.Text, vbNarrow)
        If Not Decimal.TryParse(J0085.Text, Nothing) Then
            J0085.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0085
            End If
        Else
            J0085.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0085.Text))
        End If

        J0091.Text = StrConv(J0091.Text, vbNarrow)
        If Not Decimal.TryParse(J0091.Text, Nothing) Then
            J0091.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0091
            End If
        Else
            J0091.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0091.Text))
        End If
        J0092.Text = StrConv(J0092.Text, vbNarrow)
        If Not Decimal.TryParse(J0092.Text, Nothing) Then
            J0092.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0092
            End If
        Else
            J0092.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0092.Text))
        End If
        J0095.Text = StrConv(J0095.Text, vbNarrow)
        If Not Decimal.TryParse(J0095.Text, Nothing) Then
            J0095.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0095
            End If
        Else
            J0095.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0095.Text))
        End If

        J0121.Text = StrConv(J0121.Text, vbNarrow)
        If Not Decimal.TryParse(J0121.Text, Nothing) Then
            J0121.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0121
            End If
        Else
            J0121.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0121.Text))
        End If
        J0122.Text = StrConv(J0122.Text, vbNarrow)
        If Not Decimal.TryParse(J0122.Text, Nothing) Then
            J0122.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0122
            End If
        Else
            J0122.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0122.Text))
        End If
        J0125.Text = StrConv(J0125.Text, vbNarrow)
        If Not Decimal.TryParse(J0125.Text, Nothing) Then
            J0125.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0125
            End If
        Else
            J0125.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0125.Text))
        End If

        J0101.Text = StrConv(J0101.Text, vbNarrow)
        If Not Decimal.TryParse(J0101.Text, Nothing) Then
            J0101.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0101
            End If
        Else
            J0101.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0101.Text))
        End If
        J0102.Text = StrConv(J0102.Text, vbNarrow)
        If Not Decimal.TryParse(J0102.Text, Nothing) Then
            J0102.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0102
            End If
        Else
            J0102.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0102.Text))
        End If
        J0105.Text = StrConv(J0105.Text, vbNarrow)
        If Not Decimal.TryParse(J0105.Text, Nothing) Then
            J0105.Text = 0
            If focusflg = False Then
                focusflg = True
                objfocus = J0105
            End If
        Else
            J0105.Text = String.Format("{0:###,###,###,###,##0}", CDec(J0105.Text))
        End If


        '全てのチェックが終わった時点でフォーカスエラーがあるか確認する
        If focusflg = True Then
            ' All listed boxes are normalised before anything is reported. Then one alert is shown
            ' and the first failing box gets focus, and the False result makes 登録ボタン_Click return
            ' before touching the database.
            Call JMsgBox("データチェック", "入力内容を確認して下さい。")
            objfocus.Focus()
            Gamen_Check = False
        Else
            Gamen_Check = True
        End If
    End Function
    '------------------------------------------------------------------------------
    '　処理概要：更新用SQL文作成（JBNGテーブル仮目的）
    '    機能詳細：
    '    ：    
    '    備　　考：
    '  　引　数：無 
    '  リターン：SQL文
    '------------------------------------------------------------------------------
    Private Function Sql_Update_Set_01() As String
        Dim strSQL As String = ""             'SQL文
        '更新用SQL作成
        strSQL = "UPDATE JBNG SET "
        ' Each value is parsed back from the box text. Decimal.Parse accepts the separators added
        ' by Gamen_Check and Gamen_Set, so "1,234" is written as 1234. Gamen_Check must run first,
        ' because text it did not normalise makes Parse throw a FormatException, which Data_Update
        ' logs and rethrows.
        strSQL += " JB0011 =  " & Decimal.Parse(J0011.Text).ToString()
        strSQL += ",JB0012 =  " & Decimal.Parse(J0012.Text).ToString()
        strSQL += ",JB0013 =  " & Decimal.Parse(J0013.Text).ToString()
        strSQL += ",JB0014 =  " & Decimal.Parse(J0014.Text).ToString()
        strSQL += ",JB0015 =  " & Decimal.Parse(J0015.Text).ToString()
        strSQL += ",JB0021 =  " & Decimal.Parse(J0021.Text).ToString()
        strSQL += ",JB0022 =  " & Decimal.Parse(J0022.Text).ToString()
        strSQL += ",JB0023 =  " & Decimal.Parse(J0023.Text).ToString()
        strSQL += ",JB0024 =  " & Decimal.Parse(J0024.Text).ToString()
        strSQL += ",JB0025 =  " & Decimal.Parse(J0025.Text).ToString()
        strSQL += ",JB0031 =  " & Decimal.Parse(J0031.Text).ToString()
        strSQL += ",JB0032 =  " & Decimal.Parse(J0032.Text).ToString()
        strSQL += ",JB0033 =  " & Decimal.Parse(J0033.Text).ToString()
        strSQL += ",JB0034 =  " & Decimal.Parse(J0034.Text).ToString()
        strSQL += ",JB0035 =  " & Decimal.Parse(J0035.Text).ToString()
        strSQL += ",JB0041 =  " & Decimal.Parse(J0041.Text).ToString()
        strSQL += ",JB0042 =  " & Decimal.Parse(J0042.Text).ToString()
        strSQL += ",JB0043 =  " & Decimal.Parse(J0043.Text).ToString()
        strSQL += ",JB0044 =  " & Decimal.Parse(J0044.Text).ToString()
        strSQL += ",JB0045 =  " & Decimal.Parse(J0045.Text).ToString()
        strSQL += ",JB0051 =  " & Decimal.Parse(J0051.Text).ToString()
        strSQL += ",JB0052 =  " & Decimal.Parse(J0052.Text).ToString()
        strSQL += ",JB0053 =  " & Decimal.Parse(J0053.Text).ToString()
        strSQL += ",JB0054 =  " & Decimal.Parse(J0054.Text).ToString()
        strSQL += ",JB0055 =  " & Decimal.Parse(J0055.Text).ToString()
        strSQL += ",JB0061 =  " & Decimal.Parse(J0061.Text).ToString()
        strSQL += ",JB0062 =  " & Decimal.Parse(J0062.Text).ToString()
        strSQL += ",JB0063 =  " & Decimal.Parse(J0063.Text).ToString()
        strSQL += ",JB0064 =  " & Decimal.Parse(J0064.Text).ToString()
        strSQL += ",JB0065 =  " & Decimal.Parse(J0065.Text).ToString()
        strSQL += ",JB0071 =  " & Decimal.Parse(J0071.Text).ToString()
        strSQL += ",JB0072 =  " & Decimal.Parse(J0072.Text).ToString()
        strSQL += ",JB0073 =  " & Decimal.Parse(J0073.Text).ToString()
        strSQL += ",JB0075 =  " & Decimal.Parse(J0075.Text).ToString()
        strSQL += ",JB0131 =  " & Decimal.Parse(J0131.Text).ToString()
        strSQL += ",JB0132 =  " & Decimal.Parse(J0132.Text).ToString()
        strSQL += ",JB0133 =  " & Decimal.Parse(J0133.Text).ToString()
        strSQL += ",JB0135 =  " & Decimal.Parse(J0135.Text).ToString()
        strSQL += ",JB0082 =  " & Decimal.Parse(J0082.Text).ToString()
        strSQL += ",JB0083 =  " & Decimal.Parse(J0083.Text).ToString()
        strSQL += ",JB0085 =  " & Decimal.Parse(J0085.Text).ToString()
        strSQL += ",JB0091 =  " & Decimal.Parse(J0091.Text).ToString()
        strSQL += ",JB0092 =  " & Decimal.Parse(J0092.Text).ToString()
        strSQL += ",JB0093 =  " & Decimal.Parse(J0093.Text).ToString()
        strSQL += ",JB0095 =  " & Decimal.Parse(J0095.Text).ToString()
        strSQL += ",JB0121 =  " & Decimal.Parse(J0121.Text).ToString()
        strSQL += ",JB0122 =  " & Decimal.Parse(J0122.Text).ToString()
        strSQL += ",JB0123 =  " & Decimal.Parse(J0123.Text).ToString()
        strSQL += ",JB0125 =  " & Decimal.Parse(J0125.Text).ToString()
        strSQL += ",JB0101 =  " & Decimal.Parse(J0101.Text).ToString()
        strSQL += ",JB0102 =  " & Decimal.Parse(J0102.Text).ToString()
        strSQL += ",JB0103 =  " & Decimal.Parse(J0103.Text).ToString()
        strSQL += ",JB0105 =  " & Decimal.Parse(J0105.Text).ToString()
        strSQL += ",JB0111 =  " & Decimal.Parse(J0111.Text).ToString()
        strSQL += ",JB0112 =  " & Decimal.Parse(J0112.Text).ToString()
        strSQL += ",JB0113 =  " & Decimal.Parse(J0113.Text).ToString()
        strSQL += ",JB0115 =  " & Decimal.Parse(J0115.Text).ToString()
        ' SET writes the new token from slot 0, which Data_Update fills just before calling this
        ' function.
        strSQL += ",UPDCHK = '" & gupdchk(0) & "'"
        ' The row filter repeats Sql_Select_Set's TCD, NENDO and HCD 999 conditions so the update
        ' hits the same row the screen was filled from.
        strSQL += "  where TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        strSQL += "  and  NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL += " and  HCD = 999"

        ' The extra UPDCHK condition uses the slot 1 value. If anyone has saved since this screen
        ' read the row, the statement matches no row, and Data_Update reports that as a conflict.
        strSQL += " AND UPDCHK = '" & gupdchk(1) & "';"
        Sql_Update_Set_01 = strSQL
    End Function
    '------------------------------------------------------------------------------
    '　処理概要：登録ボタンクリック処理
    '    機能詳細：登録ボタンクリック処理
    '    ：    
    '    備　　考：
    '  　引　数：sender : オブジェクト自身
    '  　　　　：e　　　：引数
    '  リターン：
    '------------------------------------------------------------------------------
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        ' Saves the screen in one transaction: the checked update, JBG公集2 on the same connection,
        ' and the re-read for display all commit or roll back together.
        Dim db As New OdbcDbIf                '対象データベース
        ' Backup of the token pair, taken before Data_Update changes slots 0 and 1. A failure can
        ' then put back the pair that still matches the database after rollback.
        Dim keep_gupdchk(8) As String         '排他制御用更新チェックデータ退避エリア
        Dim sMethodName As String             'メソッド名
        sMethodName = System.Reflection.MethodBase.GetCurrentMethod().Name '実行中メソッド名
        '入力チェック
        If Gamen_Check() = False Then
            Exit Sub
        End If
        '排他制御用更新チェックデータ退避
        Array.Copy(gupdchk, keep_gupdchk, 9)
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            db.BeginTransaction()
            'JBNGテーブルメンテ
            Data_Update(db)
            'J0G[2]
            Dim clskous As New ClsKousin(db)
            ' ClsKousin is built on the same db object, and it receives this page's gﾈﾝﾄﾞ,
            ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ before JBG公集2 runs.
            clskous.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            clskous.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            clskous.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            clskous.JBG公集2()

            ' Re-reads the row inside the transaction, so the boxes, read-only ones included, show
            ' the values after Data_Update and JBG公集2, and slot 1 takes the UPDCHK just written.
            ' Because it runs before the commit, a read error also rolls the save back.
            Call Data_Set(db)
            ' The commit comes only after every step above succeeds. Clearing OnClientClick next
            ' removes the unsaved-data prompt and also tells 戻るボタン_Click on a later postback that
            ' a save happened, since the property is kept in view state.
            db.CommitTransaction()
            戻るボタン.OnClientClick = ""   '確認メッセージなし
            Call JMsgBox("データ登録", "入力したデータを登録しました。")

            戻るボタン.Focus()
        Catch ex As Exception
            ' Restores the pair from before Data_Update, clears slot 0 and saves the array to the
            ' session. After the rollback, the page still expects the UPDCHK value the database
            ' holds, so a retry can match it.
            Array.Copy(keep_gupdchk, gupdchk, 9)
            gupdchk(0) = String.Empty
            Session("UpdChk") = gupdchk
            db.RollbackTransaction()
            Dim sUser As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim sBr As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, sUser, sBr, guserid, "JBG公画",
                sMethodName, ex.Source, ex.Message))
            ' The error is both logged and shown. JMsgBox removes quotes and line breaks from the
            ' message before placing it in the alert.
            Call JMsgBox(sMethodName, ex.Message)
        Finally
            ' Runs on every path, after either the commit or the rollback.
            db.Disconnect()
        End Try
    End Sub
    '------------------------------------------------------------------------------
    '　処理概要：仕様リンククリック処理
    '    機能詳細：仕様リンククリック処理
    '    ：    
    '    備　　考：
    '  　引　数：sender : オブジェクト自身
    '  　　　　：e　　　：引数
    '  リターン：
    '------------------------------------------------------------------------------
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The PDF path carries the four-digit year of gﾈﾝﾄﾞ, so each year opens its own J0G0000T_
        ' file in a new window through a startup script.
        Call Window_Open("PDF/J0G0000T_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub
    '------------------------------------------------------------------------------
    '　処理概要：ボタン戻るクリック処理
    '    機能詳細：J0G001へ戻る
    '    ：    
    '    備　　考：
    '  　引　数：sender : オブジェクト自身
    '  　　　　：e　　　：引数
    '  リターン：
    '------------------------------------------------------------------------------
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' A locked page goes straight to the menu. Response.Redirect ends the response, so
        ' view-only visits skip the logging below.
        If pm.gLock = 1 Then
            '明細一覧画面へ遷移
            If gmenu = "" Then
                'セッションTimeOutの時の戻るを考慮
                Response.Redirect("JMENU3.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' LKEY2 is the label written to the log, chosen from gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. The values 0, 999 and
        ' 888 each map to one label, and any other number leaves it empty.
        Dim LKEY2 As String
        LKEY2 = ""
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Then
            LKEY2 = "都道府県計"
        End If
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Then
            LKEY2 = "市町村計"
        End If
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888 Then
            LKEY2 = "組合計"
        End If

        'ログ出力
        If 戻るボタン.OnClientClick = "" Then
            ' An empty OnClientClick on an unlocked page means 登録ボタン_Click saved during this
            ' visit, because Page_Load sets the prompt and only a successful save clears it. In
            ' that case ClsJan.JSK画 runs for the year and prefecture before the normal log entry.
            Dim clsjan = New ClsJan
            clsjan.JSK画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
            ' The two Log_Put calls differ only in the message text; the else branch marks the
            ' visit as a cancellation.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, LKEY2, "実績報告", "入力処理　年報Ｇ（公）", "")
        Else
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, LKEY2, "実績報告", "入力処理　年報Ｇ（公）（キャンセル）", "")
        End If

        'セッションTimeOutの時の戻るを考慮
        If gmenu = "" Then
            ' When gmenu is empty the user goes to JMENU3.aspx; otherwise gmenu is used as given
            ' as the redirect target.
            Response.Redirect("JMENU3.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub
    '------------------------------------------------------------------------------
    '　処理概要：別ブラウザを起動
    '    機能詳細：Window_Open
    '    ：    
    '    備　　考：
    '  　引　数：pName    : 起動するURL
    '  　　　　：pTitle　 : タイトル
    '  リターン：
    '------------------------------------------------------------------------------
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        ' Random.Next(99999) returns 0 to 99998, and five-digit padding turns 42 into "Key00042".
        ' A different key per call stops RegisterStartupScript from ignoring a second script
        ' registered with the same type and key in one response.
        Dim Wnum As Integer
        Dim Wkey As String
        ' The URL and title go between single quotes unescaped, so both must be free of quote
        ' characters; the title becomes the window name given to window.open.
        Dim Wscript As String
        Dim Ob As Object
        '一定の乱数を発生
        Wnum = (New Random).Next(99999)

        'キーと文字列を結合してKey名を作成
        Wkey = "Key" + Wnum.ToString("00000")

        'スクリプト作成
        Wscript = "<script type='text/javascript'>window.open('" + pName + "','" + pTitle + "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>"

        'スクリプト文の登録
        Ob = Me.GetType()
        ' A startup script runs once the returned page has loaded in the browser, so the new
        ' window opens when the postback response arrives.
        ClientScript.RegisterStartupScript(Ob, Wkey, Wscript)
    End Sub
    '------------------------------------------------------------------------------
    '　処理概要：メッセージボックスの表示処理
    '　処理詳細：引数のメッセージをメッセージボックスに表示する
    '　　　　　：
    '　　　　　：
    '　引　数　：pMsg1        : タイトル （e.g."ｴﾗｰ"）
    '　　　　　：pMsg2        : 本分     （e.g."ｴﾗｰが発生しました。"）
    '　戻り値　：無
    '------------------------------------------------------------------------------
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Line breaks and both quote kinds are removed from the body so it fits inside the
        ' single-quoted JavaScript string. The title goes in unchanged, and the literal \n in the
        ' VB string becomes a line break in the alert.
        Dim ScriptString As String
        'Web MessageBox
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ScriptString = "<script type='text/javascript'>alert('" + pMsg1 + "\n" + pMsg2 + "'); </script>"
        ' The fixed key "Mess1" means only the first message registered in a response is shown,
        ' and any later JMsgBox call in the same request is ignored.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", ScriptString)
    End Sub

End Class
