' Loads one row of table JB06011, selected by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ from the
' session "Param" struct, and shows its numeric columns as comma-grouped text. When the row is
' read, its UPDCHK stamp is kept in gupdchk(1) and in session "UpdChk". On save, Gamen_Check
' normalises the input boxes and recomputes the read-only total boxes. Data_Update then writes a
' new stamp with an UPDATE whose WHERE requires the old one, so a row changed since it was read is
' not overwritten. The back button logs the exit and redirects to the menu. It reads the back
' button's confirm script to tell a completed save from a cancel.
Imports System
Imports System.Data
Imports System.Data.Odbc
Public Class JB61画
    Inherits System.Web.UI.Page
    ' 共通クラス
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Replaced by the session copy in Page_Load on every request; only gLock is read from it
    ''' directly after that.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct
    '値の継承項目
    Dim guserid As String
    ''' <summary>
    ''' These fields are copied from pm again on each request, because the page object is rebuilt
    ''' for every request and its fields do not survive a postback.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    ''' <summary>
    ''' Redirect target used by the back button; when empty the page goes to JMENU3.aspx instead.
    ''' </summary>
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    'データ更新用　主キー
    Dim gchkkey As String
    'データ更新用
    Dim gupdchk(8) As String
    ''' <summary>
    ''' Runs on every request, including postbacks from the buttons, so the copying of fields and
    ''' the restoring of gupdchk below happen before any click handler.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' With no session struct, the request is sent to the login page. Response.Redirect with
        ' one argument ends the response, so the copying below does not run with an empty pm.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' From here on, every g field and gLock come from this struct.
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
        '主キー
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        ' On a postback this brings back the stamp stored when the row was loaded or last saved.
        ' Without it, gupdchk(1) would not hold the value that the UPDATE's WHERE clause must
        ' match.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If

        ' The setup below runs only on the first request. On postbacks the controls keep their
        ' text, ReadOnly flags and OnClientClick through view state, so these values are not
        ' rebuilt.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            'ロックされている場合は参照
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            '計算表示項目
            '入力項目
            NENDO.ReadOnly = True
            ' Hidden but still posted back; Sql_Update_Set_01 writes NENDO.Text into the NENDO
            ' column.
            NENDO.Visible = False   '年度
            ' The JB003x, JB006x, JB007x, JB008x and JB009x boxes are read-only because
            ' Gamen_Check overwrites them with sums of the input boxes on every save.
            JB0031.ReadOnly = True
            JB0032.ReadOnly = True
            JB0033.ReadOnly = True
            JB0034.ReadOnly = True
            JB0035.ReadOnly = True
            JB0036.ReadOnly = True
            JB0038.ReadOnly = True
            ' Hidden and never filled or read in this page's code apart from the focus attribute
            ' added below.
            Text001.Visible = False '検証結果
            JB0061.ReadOnly = True
            JB0062.ReadOnly = True
            JB0063.ReadOnly = True
            JB0064.ReadOnly = True
            JB0065.ReadOnly = True
            JB0066.ReadOnly = True
            JB0067.ReadOnly = True
            JB0068.ReadOnly = True
            Text002.Visible = False '検証結果
            JB0071.ReadOnly = True
            JB0072.ReadOnly = True
            JB0073.ReadOnly = True
            JB0081.ReadOnly = True
            JB0082.ReadOnly = True
            JB0083.ReadOnly = True
            JB0091.ReadOnly = True
            JB0092.ReadOnly = True
            JB0093.ReadOnly = True
            Text003.Visible = False '検証結果
            ' Hidden; it only holds gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ padded to three digits.
            HCD.Visible = False     '保健者コード
            '全て全選択する
            JB0011.Attributes.Add("onfocus", "this.select();")
            JB0012.Attributes.Add("onfocus", "this.select();")
            JB0013.Attributes.Add("onfocus", "this.select();")
            JB0021.Attributes.Add("onfocus", "this.select();")
            JB0022.Attributes.Add("onfocus", "this.select();")
            JB0023.Attributes.Add("onfocus", "this.select();")
            JB0024.Attributes.Add("onfocus", "this.select();")
            JB0025.Attributes.Add("onfocus", "this.select();")
            JB0026.Attributes.Add("onfocus", "this.select();")
            JB0028.Attributes.Add("onfocus", "this.select();")
            JB0031.Attributes.Add("onfocus", "this.select();")
            JB0032.Attributes.Add("onfocus", "this.select();")
            JB0033.Attributes.Add("onfocus", "this.select();")
            JB0034.Attributes.Add("onfocus", "this.select();")
            JB0035.Attributes.Add("onfocus", "this.select();")
            JB0036.Attributes.Add("onfocus", "this.select();")
            JB0038.Attributes.Add("onfocus", "this.select();")
            Text001.Attributes.Add("onfocus", "this.select();")
            JB0043.Attributes.Add("onfocus", "this.select();")
            JB0044.Attributes.Add("onfocus", "this.select();")
            JB0045.Attributes.Add("onfocus", "this.select();")
            JB0046.Attributes.Add("onfocus", "this.select();")
            JB0047.Attributes.Add("onfocus", "this.select();")
            JB0048.Attributes.Add("onfocus", "this.select();")
            JB0051.Attributes.Add("onfocus", "this.select();")
            JB0052.Attributes.Add("onfocus", "this.select();")
            JB0053.Attributes.Add("onfocus", "this.select();")
            JB0054.Attributes.Add("onfocus", "this.select();")
            JB0055.Attributes.Add("onfocus", "this.select();")
            JB0056.Attributes.Add("onfocus", "this.select();")
            JB0057.Attributes.Add("onfocus", "this.select();")
            JB0058.Attributes.Add("onfocus", "this.select();")
            JB0061.Attributes.Add("onfocus", "this.select();")
            JB0062.Attributes.Add("onfocus", "this.select();")
            JB0063.Attributes.Add("onfocus", "this.select();")
            JB0064.Attributes.Add("onfocus", "this.select();")
            JB0065.Attributes.Add("onfocus", "this.select();")
            JB0066.Attributes.Add("onfocus", "this.select();")
            JB0067.Attributes.Add("onfocus", "this.select();")
            JB0068.Attributes.Add("onfocus", "this.select();")
            Text002.Attributes.Add("onfocus", "this.select();")
            JB0071.Attributes.Add("onfocus", "this.select();")
            JB0072.Attributes.Add("onfocus", "this.select();")
            JB0073.Attributes.Add("onfocus", "this.select();")
            JB0081.Attributes.Add("onfocus", "this.select();")
            JB0082.Attributes.Add("onfocus", "this.select();")
            JB0083.Attributes.Add("onfocus", "this.select();")
            JB0091.Attributes.Add("onfocus", "this.select();")
            JB0092.Attributes.Add("onfocus", "this.select();")
            JB0093.Attributes.Add("onfocus", "this.select();")
            Text003.Attributes.Add("onfocus", "this.select();")

            ' A placeholder in yyyy/MM/dd form. Gamen_Set replaces it with the stored NENDO when a
            ' row is found.
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            ' The "000" format pads to three digits, for example 5 becomes "005".
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　　高額療養費平均給付率算出用集計表（その１）"
            ' The "00" format pads to two digits, for example 7 becomes "07". The same text is
            ' used unquoted in the lookup filter below. It is written back as the number 7 by
            ' Sql_Update_Set_01.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' The suffix depends only on whether gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 999; every other number,
            ' including 0 and 888, gets the second label.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "") &
                        IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, "（市町村計）", "（組 合 計）")
            ' Called after the header values are set, so a found row overwrites NENDO and TCD. Its
            ' Boolean result is ignored; a failure shows only through the alert raised inside it.
            Data_Set()
            'カーソル設定処理
            For Each c In Page.Controls
                For Each c2 In c.Controls
                    ' The exact type name is compared, so a control derived from TextBox is not
                    ' matched. ReadOnly is read late-bound only after this check has passed.
                    If c2.GetType().ToString() = "System.Web.UI.WebControls.TextBox" Then
                        If c2.Visible = True And c2.ReadOnly = False Then
                            c2.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next
        End If
    End Sub
    '******************************************************************************
    'Private Sub Data_Set()　 : データセット処理
    '戻り値　　Boolean　　：　True（実行OK）　False（実行NG）
    '******************************************************************************
    Private Function Data_Set() As Boolean
        ' Starts as Nothing so that the Finally block can tell whether a reader was ever created.
        Dim Rs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        ' A new connection wrapper is used per call; Data_Update creates its own.
        Dim OdbcDb As New OdbcDbIf
        'データセット完了フラグ
        Data_Set = False
        'SQL作成
        strSQL = Sql_Select_Set()

        Try
            ' The arguments passed here are the same as in Data_Update.
            OdbcDb.Connect("kokuho", "kokuho", "kokuho", -1)  'DBオープン
            ' Only the first row of the result is read. When no row matches, no box is filled and
            ' gupdchk is left as restored from the session.
            Rs = OdbcDb.ExecuteSql2(strSQL, -1)
            'データ有り
            If Rs.HasRows = True Then
                ' １レコードずつ処理する
                Rs.Read()
                ' 画面にデータを表示
                Gamen_Set(Rs)
            End If

            ' Reached only when connecting, querying and filling all finished without an
            ' exception.
            Data_Set = True
        Catch ex As Exception
            ' Any exception, including one raised inside Gamen_Set, becomes a browser alert; the
            ' method then returns False.
            JMsgBox("Data_Set", ex.Message)
        Finally
            ' The reader is disposed before the connection is closed.
            If Not Rs Is Nothing Then Rs.Dispose()
            OdbcDb.Disconnect()
        End Try

        Return Data_Set
    End Function
    '******************************************************************************
    'Private Function Data_Update()　 : データ登録処理
    '　目的　　Ｔｒｙ文にてエラーの場合ＤＢのロールバック処理を行う
    '　機能　　テーブル　"JB06011"　を更新する
    '  引数      なし
    '戻り値　　Boolean　　：　True（実行OK）　False（実行NG）
    '******************************************************************************
    Private Function Data_Update() As Boolean
        ' Nothing is written before Gamen_Check has succeeded, because the SQL below reads the box
        ' texts with Decimal.Parse.
        Dim strSQL As String = ""
        Dim OdbcDb As New OdbcDbIf
        ' Set only after Connect returns, so the Catch block rolls back and disconnects only a
        ' connection that was actually opened.
        Dim Db_Flag As Boolean = False   'False：DB未OPEN,TRUE:DB_OPEN
        Data_Update = False
        '更新前に更新チェック用データを作成し、セッションで保持しておく
        Dim dtnow As DateTime = DateTime.Now
        ' The stamp that this save will write. The date and time part is 19 characters, and
        ' Millisecond is appended padded to 3 digits. Cutting to 20 keeps only its first digit, so 7
        ' ms ends in "0" and 734 ms in "7". Millisecond always gives at least one digit, so the
        ' string is never shorter than 20.
        gupdchk(0) = dtnow.ToString("yyyy/MM/dd HH:mm:ss") & dtnow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        ' Connect, update and commit run as one transaction, so a failed or rejected update leaves
        ' the row as it was.
        Try
            OdbcDb.Connect("kokuho", "kokuho", "kokuho", -1)  'DBオープン
            Db_Flag = True
            OdbcDb.BeginTransaction()

            ' Built after gupdchk(0) holds the new stamp, because the SET clause writes gupdchk(0)
            ' and the WHERE clause requires gupdchk(1).
            strSQL = Sql_Update_Set_01()                   'SQL文  
            ' A zero result is treated as no row having matched the key plus the stamp read at
            ' load, meaning the row was saved elsewhere in the meantime. Throwing here sends
            ' control to the rollback below.
            If OdbcDb.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Commits before the session is updated, so the session never holds a stamp that was
            ' not stored.
            OdbcDb.CommitTransaction()

            OdbcDb.Disconnect()
            '更新チェックデータ更新
            gupdchk(1) = gupdchk(0)
            ' Stored so the next postback's Page_Load restores the new stamp.
            Session("UpdChk") = gupdchk
            Data_Update = True
        Catch ex As Exception
            ' On any failure the transaction is rolled back and the connection closed, provided
            ' Connect had succeeded.
            If Db_Flag Then
                OdbcDb.RollbackTransaction()
                OdbcDb.Disconnect()
            End If
            ' The exception text, including the "other user" message thrown above, is shown as an
            ' alert; the method then returns False.
            JMsgBox("Data_Updatet", ex.Message)
        End Try

        Return Data_Update
    End Function
    '******************************************************************************
    'Function Sql_Select_Set() : SQL文「SELECT」作成処理
    ' 機能          : 取得するSQL文を作成する
    ' 返り値        : 作成されたSQL文
    '******************************************************************************
    Private Function Sql_Select_Set() As String
        ' The statement is built from fixed column names plus the three key fields.
        Dim strSQL As String = ""

        ' Every column gets a tb1_ alias, and Gamen_Set reads values by these alias names, so a
        ' renamed alias must be changed in both places.
        strSQL = "select "
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.JB0011 as tb1_JB0011"
        strSQL += ",tb1.JB0012 as tb1_JB0012"
        strSQL += ",tb1.JB0013 as tb1_JB0013"
        strSQL += ",tb1.JB0021 as tb1_JB0021"
        strSQL += ",tb1.JB0022 as tb1_JB0022"
        strSQL += ",tb1.JB0023 as tb1_JB0023"
        strSQL += ",tb1.JB0024 as tb1_JB0024"
        strSQL += ",tb1.JB0025 as tb1_JB0025"
        strSQL += ",tb1.JB0026 as tb1_JB0026"
        strSQL += ",tb1.JB0028 as tb1_JB0028"
        strSQL += ",tb1.JB0043 as tb1_JB0043"
        strSQL += ",tb1.JB0044 as tb1_JB0044"
        strSQL += ",tb1.JB0045 as tb1_JB0045"
        strSQL += ",tb1.JB0046 as tb1_JB0046"
        strSQL += ",tb1.JB0047 as tb1_JB0047"
        strSQL += ",tb1.JB0048 as tb1_JB0048"
        strSQL += ",tb1.JB0051 as tb1_JB0051"
        strSQL += ",tb1.JB0052 as tb1_JB0052"
        strSQL += ",tb1.JB0053 as tb1_JB0053"
        strSQL += ",tb1.JB0054 as tb1_JB0054"
        strSQL += ",tb1.JB0055 as tb1_JB0055"
        strSQL += ",tb1.JB0056 as tb1_JB0056"
        strSQL += ",tb1.JB0057 as tb1_JB0057"
        strSQL += ",tb1.JB0058 as tb1_JB0058"
        strSQL += ",tb1.JB0031 as tb1_JB0031"
        strSQL += ",tb1.JB0032 as tb1_JB0032"
        strSQL += ",tb1.JB0033 as tb1_JB0033"
        strSQL += ",tb1.JB0034 as tb1_JB0034"
        strSQL += ",tb1.JB0035 as tb1_JB0035"
        strSQL += ",tb1.JB0036 as tb1_JB0036"
        strSQL += ",tb1.JB0038 as tb1_JB0038"
        strSQL += ",tb1.JB0061 as tb1_JB0061"
        strSQL += ",tb1.JB0062 as tb1_JB0062"
        strSQL += ",tb1.JB0063 as tb1_JB0063"
        strSQL += ",tb1.JB0064 as tb1_JB0064"
        strSQL += ",tb1.JB0065 as tb1_JB0065"
        strSQL += ",tb1.JB0066 as tb1_JB0066"
        strSQL += ",tb1.JB0067 as tb1_JB0067"
        strSQL += ",tb1.JB0068 as tb1_JB0068"
        strSQL += ",tb1.JB0071 as tb1_JB0071"
        strSQL += ",tb1.JB0072 as tb1_JB0072"
        strSQL += ",tb1.JB0073 as tb1_JB0073"
        strSQL += ",tb1.JB0081 as tb1_JB0081"
        strSQL += ",tb1.JB0082 as tb1_JB0082"
        strSQL += ",tb1.JB0083 as tb1_JB0083"
        strSQL += ",tb1.JB0091 as tb1_JB0091"
        strSQL += ",tb1.JB0092 as tb1_JB0092"
        strSQL += ",tb1.JB0093 as tb1_JB0093"
        strSQL += ",tb1.UPDCHK as tb1_UPDCHK"
        ' In the WHERE clause, NENDO is compared with gﾈﾝﾄﾞ turned into text by string
        ' concatenation, which follows the current culture's date format. Sql_Update_Set_01 builds
        ' its WHERE clause the same way, so both must stay alike.
        strSQL += " from JB06011 as tb1"

        '条件コード
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                    " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & _
                    " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        ' A trailing semicolon closes the single statement.
        strSQL += ";"
        Return strSQL
    End Function
    '******************************************************************************
    'Private Sub Gamen_Set()
    ' 機能          : データを画面にセットする
    ' 返り値        : True:成功、False:失敗
    '******************************************************************************
    Private Function Gamen_Set(ByVal Rd As System.Data.Odbc.OdbcDataReader) As Boolean
        '表示項目
        '計算表示項目
        '入力項目
        NENDO.Text = IIf(IsDBNull(Rd("tb1_NENDO")) = False, Rd("tb1_NENDO"), "") '年度
        ' IIf evaluates both branches, but String.Format does not fail on DBNull, so a null column
        ' still falls through to "0". The format groups by thousands, for example 1234567 gives
        ' "1,234,567", -1500 gives "-1,500" and 0 gives "0". A fractional value is rounded to
        ' whole units.
        JB0011.Text = IIf(IsDBNull(Rd("tb1_JB0011")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0011")), "0")

        JB0012.Text = IIf(IsDBNull(Rd("tb1_JB0012")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0012")), "0")

        JB0013.Text = IIf(IsDBNull(Rd("tb1_JB0013")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0013")), "0")

        JB0021.Text = IIf(IsDBNull(Rd("tb1_JB0021")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0021")), "0")

        JB0022.Text = IIf(IsDBNull(Rd("tb1_JB0022")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0022")), "0")

        JB0023.Text = IIf(IsDBNull(Rd("tb1_JB0023")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0023")), "0")

        JB0024.Text = IIf(IsDBNull(Rd("tb1_JB0024")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0024")), "0")

        JB0025.Text = IIf(IsDBNull(Rd("tb1_JB0025")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0025")), "0")

        JB0026.Text = IIf(IsDBNull(Rd("tb1_JB0026")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0026")), "0")

        JB0028.Text = IIf(IsDBNull(Rd("tb1_JB0028")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0028")), "0")

        ' Stored totals are shown as they are in the table; they are recomputed only when the
        ' register button runs Gamen_Check.
        JB0031.Text = IIf(IsDBNull(Rd("tb1_JB0031")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0031")), "0")

        JB0032.Text = IIf(IsDBNull(Rd("tb1_JB0032")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0032")), "0")

        JB0033.Text = IIf(IsDBNull(Rd("tb1_JB0033")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0033")), "0")

        JB0034.Text = IIf(IsDBNull(Rd("tb1_JB0034")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0034")), "0")

        JB0035.Text = IIf(IsDBNull(Rd("tb1_JB0035")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0035")), "0")

        JB0036.Text = IIf(IsDBNull(Rd("tb1_JB0036")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0036")), "0")

        JB0038.Text = IIf(IsDBNull(Rd("tb1_JB0038")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0038")), "0")

        JB0043.Text = IIf(IsDBNull(Rd("tb1_JB0043")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0043")), "0")

        JB0044.Text = IIf(IsDBNull(Rd("tb1_JB0044")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0044")), "0")

        JB0045.Text = IIf(IsDBNull(Rd("tb1_JB0045")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0045")), "0")

        JB0046.Text = IIf(IsDBNull(Rd("tb1_JB0046")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0046")), "0")

        JB0047.Text = IIf(IsDBNull(Rd("tb1_JB0047")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0047")), "0")

        JB0048.Text = IIf(IsDBNull(Rd("tb1_JB0048")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0048")), "0")

        JB0051.Text = IIf(IsDBNull(Rd("tb1_JB0051")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0051")), "0")

        JB0052.Text = IIf(IsDBNull(Rd("tb1_JB0052")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0052")), "0")

        JB0053.Text = IIf(IsDBNull(Rd("tb1_JB0053")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0053")), "0")

        JB0054.Text = IIf(IsDBNull(Rd("tb1_JB0054")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0054")), "0")

        JB0055.Text = IIf(IsDBNull(Rd("tb1_JB0055")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0055")), "0")

        JB0056.Text = IIf(IsDBNull(Rd("tb1_JB0056")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0056")), "0")

        JB0057.Text = IIf(IsDBNull(Rd("tb1_JB0057")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0057")), "0")

        JB0058.Text = IIf(IsDBNull(Rd("tb1_JB0058")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0058")), "0")

        JB0061.Text = IIf(IsDBNull(Rd("tb1_JB0061")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0061")), "0")

        JB0062.Text = IIf(IsDBNull(Rd("tb1_JB0062")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0062")), "0")

        JB0063.Text = IIf(IsDBNull(Rd("tb1_JB0063")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0063")), "0")

        JB0064.Text = IIf(IsDBNull(Rd("tb1_JB0064")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0064")), "0")

        JB0065.Text = IIf(IsDBNull(Rd("tb1_JB0065")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0065")), "0")

        JB0066.Text = IIf(IsDBNull(Rd("tb1_JB0066")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0066")), "0")

        JB0067.Text = IIf(IsDBNull(Rd("tb1_JB0067")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0067")), "0")

        JB0068.Text = IIf(IsDBNull(Rd("tb1_JB0068")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0068")), "0")

        JB0071.Text = IIf(IsDBNull(Rd("tb1_JB0071")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0071")), "0")

        JB0072.Text = IIf(IsDBNull(Rd("tb1_JB0072")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0072")), "0")

        JB0073.Text = IIf(IsDBNull(Rd("tb1_JB0073")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0073")), "0")

        JB0081.Text = IIf(IsDBNull(Rd("tb1_JB0081")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0081")), "0")

        JB0082.Text = IIf(IsDBNull(Rd("tb1_JB0082")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0082")), "0")

        JB0083.Text = IIf(IsDBNull(Rd("tb1_JB0083")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0083")), "0")

        JB0091.Text = IIf(IsDBNull(Rd("tb1_JB0091")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0091")), "0")

        JB0092.Text = IIf(IsDBNull(Rd("tb1_JB0092")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0092")), "0")

        JB0093.Text = IIf(IsDBNull(Rd("tb1_JB0093")) = False, String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB0093")), "0")

        ' Two-digit padding, as in Page_Load; a null column shows "0".
        TCD.Text = IIf(IsDBNull(Rd("tb1_TCD")) = False, String.Format("{0:00}", Rd("tb1_TCD")), "0")   '都道府県

        '更新用データ
        gupdchk(0) = ""     '排他制御用２つ目（更新データとの比較用）
        ' This keeps the stamp the update must match. A null UPDCHK makes this conversion throw,
        ' and Data_Set reports it as an alert.
        gupdchk(1) = Rd("tb1_UPDCHK")
        ' Written to the session so postbacks restore both slots.
        Session("UpdChk") = gupdchk

        ' Always True; Data_Set ignores the result.
        Return True
    End Function
    '******************************************************************************
    'Private Function Gamen_Check() 　 : データチェック処理
    '戻り値　　Boolean　　：　True（正常）　False（エラー）
    '******************************************************************************
    Private Function Gamen_Check() As Boolean
        ' Each input box is converted to narrow characters, checked as a Decimal, and rewritten in
        ' grouped form. A box that fails is set to "0" so the totals below can still be computed.
        Gamen_Check = False
        ' Tracks whether any input failed; textobj keeps only the first failing box, in field
        ' order, for focusing.
        Dim f_error As Boolean = False
        Dim textobj As System.Web.UI.WebControls.TextBox = Nothing
        'データチェック
        '全角を半角に変換
        JB0011.Text = StrConv(JB0011.Text, VbStrConv.Narrow, 0)
        '入力チェック（半角英数で入力されているかチェック）
        If Decimal.TryParse(JB0011.Text, Nothing) = False Then
            ' Assigning the integer 0 gives the text "0". For example "12a" fails the check and
            ' becomes "0", as does any value too large for Decimal.
            JB0011.Text = 0
            ' Only the first failure is recorded; later failures are still reset to "0" but do not
            ' move the focus target.
            If f_error = False Then
                f_error = True
                textobj = JB0011
            End If
        Else
            ' TryParse with default number styles accepts a sign, a decimal point and group
            ' separators. For example a full-width "１，２３４" becomes "1,234" after narrowing, parses
            ' as 1234 and is written back as "1,234".
            JB0011.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0011.Text))
        End If
        '全角を半角に変換
        JB0012.Text = StrConv(JB0012.Text, VbStrConv.Narrow, 0)
        '入力チェック（半角英数で入力されているかチェック）
        If Decimal.TryParse(JB0012.Text, Nothing) = False Then
            JB0012.Text = 0
            If f_error = False Then
                f_error = True
                textobj = JB0012
            End If
        Else
            JB0012.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0012.Text))
        End If
        '全角を半角に変換
        JB0013.Text = StrConv(JB0013.Text, VbStrConv.Narrow, 0)
        '入力チェック（半角英数で入力されているかチェック）
        If Decimal.TryParse(JB0013.Text, Nothing) = False Then
            JB0013.Text = 0
            If f_error = False Then
                f_error = True
                textobj = JB0013
            End If
        Else
            JB0013.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0013.Text))
        End If
        '全角を半角に変換
        JB0021.Text = StrConv(JB0021.Text, VbStrConv.Narrow, 0)
        '入力チェック（半角英数で入力されているかチェック）
        If Decimal.TryParse(JB0021.Text, Nothing) = False Then
            JB0021.Text = 0
            If f_error = False Then
                f_error = True
                textobj = JB0021
            End If
        Else
            JB0021.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0021.Text))
        End If
        '全角を半角に変換
        JB0022.Text = StrConv(JB0022.Text, VbStrConv.Narrow, 0)
        '入力チェック（半角英数で入力されているかチェック）
        If Decimal.TryParse(JB0022.Text, Nothing) = False Then
            JB0022.Text = 0
            If f_error = False Then
                f_error = True
                textobj = JB0022
            End If
        Else
            JB0022.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0022.Text))
        End If
        '全角を半角に変換
        JB0023.Text = StrConv(JB0023.Text, VbStrConv.Narrow, 0)
        '入力チェック（半角英数で入力されているかチェック）
        If Decimal.TryParse(JB0023.Text, Nothing) = False Then
            JB0023.Text = 0
            If f_error = False Then
                f_error = True
                textobj = JB0023
            End If
        Else
            JB0023.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0023.Text))
        End If
        '全角を半角に変換
        JB0024.Text = StrConv(JB0024.Text, VbStrConv.Narrow, 0)
        '入力チェック（半角英数で入力されているかチェック）
        If Decimal.TryParse(JB0024.Text, Nothing) = False Then
            JB0024.Text = 0
            If f_error = False Then
                f_error = True
                textobj = JB0024
            End If
        Else
            JB0024.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0024.Text))
        End If
        '全角を半角に変換
        JB0025.Text = StrConv(JB0025.Text, VbStrConv.Narrow, 0)
        '入力チェック（半角英数で入力されているかチェック）
        If Decimal.TryParse(JB0025.Text, Nothing) = False Then
            JB0025.Text = 0
            If f_error = False Then
                f_error = True
                textobj = JB0025
            End If
        Else
            JB0025.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0025.Text))
        End If
        '全角を半角に変換
        JB0026.Text = StrConv(JB0026.Text, VbStrConv.Narrow, 0)
        '入力チェック（半角英数で入力されているかチェック）
        If Decimal.TryParse(JB0026.Text, Nothing) = False Then
            JB0026.Text = 0
            If f_error = False Then
                f_error = True
                textobj = JB0026
            End If
        Else
            JB0026.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0026.Text))
        End If
        '全角を半角に変換
        JB0028.Text = StrConv(JB0028.Text, VbStrConv.Narrow, 0)
        '入力チェック（半角英数で入力されているかチェック）
        If Decimal.TryParse(JB0028.Text, Nothing) = False Then
            JB0028.Text = 0
            If f_error = False Then
                f_error = True
                textobj = JB0028
            End If
        Else
            JB0028.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0028.Text))
        End If
        '全角を半角に変換
        JB0043.Text = StrConv(JB0043.Text, VbStrConv.Narrow, 0)
        '入力チェック（半角英数で入力されているかチェック）
        If Decimal.TryParse(JB0043.Text, Nothing) = False Then
            JB0043.Text = 0
            If f_error = False Then
                f_error = True
                textobj = JB0043
            End If
        Else
            JB0043.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0043.Text))
        End If
        '全角を半角に変換
        JB0044.Text = StrConv(JB0044.Text, VbStrConv.Narrow, 0)
        '入力チェック（半角英数で入力されているかチェック）
        If Decimal.TryParse(JB0044.Text, Nothing) = False Then
            JB0044.Text = 0
            If f_error = False Then
                f_error = True
                textobj = JB0044
            End If
        Else
            JB0044.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0044.Text))
        End If
        '全角を半角に変換
        JB0045.Text = StrConv(JB0045.Text, VbStrConv.Narrow, 0)
        '入力チェック（半角英数で入力されているかチェック）
        If Decimal.TryParse(JB0045.Text, Nothing) = False Then
            JB0045.Text = 0
            If f_error = False Then
                f_error = True
                textobj = JB0045
            End If
        Else
            JB0045.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0045.Text))
        End If
        '全角を半角に変換
        JB0046.Text = StrConv(JB0046.Text, VbStrConv.Narrow, 0)
        '入力チェック（半角英数で入力されているかチェック）
        If Decimal.TryParse(JB0046.Text, Nothing) = False Then
            JB0046.Text = 0
            If f_error = False Then
                f_error = True
                textobj = JB0046
            End If
        Else
            JB0046.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0046.Text))
        End If
        '全角を半角に変換
        JB0047.Text = StrConv(JB0047.Text, VbStrConv.Narrow, 0)
        '入力チェック（半角英数で入力されているかチェック）
        If Decimal.TryParse(JB0047.Text, Nothing) = False Then
            JB0047.Text = 0
            If f_error = False Then
                f_error = True
                textobj = JB0047
            End If
        Else
            JB0047.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0047.Text))
        End If
        '全角を半角に変換
        JB0048.Text = StrConv(JB0048.Text, VbStrConv.Narrow, 0)
        '入力チェック（半角英数で入力されているかチェック）
        If Decimal.TryParse(JB0048.Text, Nothing) = False Then
            JB0048.Text = 0
            If f_error = False Then
                f_error = True
                textobj = JB0048
            End If
        Else
            JB0048.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0048.Text))
        End If
        '全角を半角に変換
        JB0051.Text = StrConv(JB0051.Text, VbStrConv.Narrow, 0)
        '入力チェック（半角英数で入力されているかチェック）
        If Decimal.TryParse(JB0051.Text, Nothing) = False Then
            JB0051.Text = 0
            If f_error = False Then
                f_error = True
                textobj = JB0051
            End If
        Else
            JB0051.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0051.Text))
        End If
        '全角を半角に変換
        JB0052.Text = StrConv(JB0052.Text, VbStrConv.Narrow, 0)
        '入力チェック（半角英数で入力されているかチェック）
        If Decimal.TryParse(JB0052.Text, Nothing) = False Then
            JB0052.Text = 0
            If f_error = False Then
                f_error = True
                textobj = JB0052
            End If
        Else
            JB0052.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0052.Text))
        End If
        '全角を半角に変換
        JB0053.Text = StrConv(JB0053.Text, VbStrConv.Narrow, 0)
        '入力チェック（半角英数で入力されているかチェック）
        If Decimal.TryParse(JB0053.Text, Nothing) = False Then
            JB0053.Text = 0
            If f_error = False Then
                f_error = True
                textobj = JB0053
            End If
        Else
            JB0053.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0053.Text))
        End If
        '全角を半角に変換
        JB0054.Text = StrConv(JB0054.Text, VbStrConv.Narrow, 0)
        '入力チェック（半角英数で入力されているかチェック）
        If Decimal.TryParse(JB0054.Text, Nothing) = False Then
            JB0054.Text = 0
            If f_error = False Then
                f_error = True
                textobj = JB0054
            End If
        Else
            JB0054.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0054.Text))
        End If
        '全角を半角に変換
        JB0055.Text = StrConv(JB0055.Text, VbStrConv.Narrow, 0)
        '入力チェック（半角英数で入力されているかチェック）
        If Decimal.TryParse(JB0055.Text, Nothing) = False Then
            JB0055.Text = 0
            If f_error = False Then
                f_error = True
                textobj = JB0055
            End If
        Else
            JB0055.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0055.Text))
        End If
        '全角を半角に変換
        JB0056.Text = StrConv(JB0056.Text, VbStrConv.Narrow, 0)
        '入力チェック（半角英数で入力されているかチェック）
        If Decimal.TryParse(JB0056.Text, Nothing) = False Then
            JB0056.Text = 0
            If f_error = False Then
                f_error = True
                textobj = JB0056
            End If
        Else
            JB0056.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0056.Text))
        End If
        '全角を半角に変換
        JB0057.Text = StrConv(JB0057.Text, VbStrConv.Narrow, 0)
        '入力チェック（半角英数で入力されているかチェック）
        If Decimal.TryParse(JB0057.Text, Nothing) = False Then
            JB0057.Text = 0
            If f_error = False Then
                f_error = True
                textobj = JB0057
            End If
        Else
            JB0057.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0057.Text))
        End If
        '全角を半角に変換
        JB0058.Text = StrConv(JB0058.Text, VbStrConv.Narrow, 0)
        '入力チェック（半角英数で入力されているかチェック）
        If Decimal.TryParse(JB0058.Text, Nothing) = False Then
            JB0058.Text = 0
            If f_error = False Then
                f_error = True
                textobj = JB0058
            End If
        Else
            ' After the last input box, the read-only totals are recomputed from the normalised
            ' input texts. Decimal.Parse accepts the commas just added. JB0091 to JB0093 read the
            ' JB007x and JB008x results, so those sums must be computed first.
            JB0058.Text = String.Format("{0:###,###,###,###,##0}", CDec(JB0058.Text))
        End If
        '計算項目設定
        '	JB0031 = JB0011 + JB0021 
        JB0031.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Parse(JB0011.Text), Decimal.Parse(JB0021.Text)))
        '	JB0032 = JB0012 + JB0022 
        JB0032.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Parse(JB0012.Text), Decimal.Parse(JB0022.Text)))
        '	JB0033 = JB0013 + JB0023 
        JB0033.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Parse(JB0013.Text), Decimal.Parse(JB0023.Text)))
        '	JB0034 = JB0024 
        JB0034.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0024.Text))
        '	JB0035 = JB0025 
        JB0035.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0025.Text))
        '	JB0036 = JB0026 
        JB0036.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0026.Text))
        '	JB0038 = JB0028 
        JB0038.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0028.Text))
        '	JB0061 = JB0051 
        JB0061.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0051.Text))
        '	JB0062 = JB0052 
        JB0062.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Parse(JB0052.Text))
        '	JB0063 = JB0043 + JB0053 
        JB0063.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Parse(JB0043.Text), Decimal.Parse(JB0053.Text)))
        '	JB0064 = JB0044 + JB0054 
        JB0064.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Parse(JB0044.Text), Decimal.Parse(JB0054.Text)))
        '	JB0065 = JB0045 + JB0055 
        JB0065.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Parse(JB0045.Text), Decimal.Parse(JB0055.Text)))
        '	JB0066 = JB0046 + JB0056 
        JB0066.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Parse(JB0046.Text), Decimal.Parse(JB0056.Text)))
        '	JB0067 = JB0047 + JB0057 
        JB0067.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Parse(JB0047.Text), Decimal.Parse(JB0057.Text)))
        '	JB0068 = JB0048 + JB0058 
        JB0068.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Parse(JB0048.Text), Decimal.Parse(JB0058.Text)))
        '	JB0071 = JB0011 + JB0043 + JB0046 
        JB0071.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Parse(JB0011.Text), Decimal.Parse(JB0043.Text)), Decimal.Parse(JB0046.Text)))
        '	JB0072 = JB0012 + JB0044 + JB0047 
        JB0072.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Parse(JB0012.Text), Decimal.Parse(JB0044.Text)), Decimal.Parse(JB0047.Text)))
        '	JB0073 = JB0013 + JB0045 + JB0048 
        JB0073.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Parse(JB0013.Text), Decimal.Parse(JB0045.Text)), Decimal.Parse(JB0048.Text)))
        '	JB0081 = JB0021 + JB0026 + JB0028 + JB0053 + JB0056 
        JB0081.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(JB0021.Text), Decimal.Parse(JB0026.Text)), Decimal.Parse(JB0028.Text)), Decimal.Parse(JB0053.Text)), Decimal.Parse(JB0056.Text)))
        '	JB0082 = JB0022 + JB0051 + JB0054 + JB0057 
        JB0082.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(JB0022.Text), Decimal.Parse(JB0051.Text)), Decimal.Parse(JB0054.Text)), Decimal.Parse(JB0057.Text)))
        '	JB0083 = JB0023 + JB0052 + JB0055 + JB0058 
        JB0083.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(JB0023.Text), Decimal.Parse(JB0052.Text)), Decimal.Parse(JB0055.Text)), Decimal.Parse(JB0058.Text)))
        '	JB0091 = JB0071 + JB0081 
        JB0091.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Parse(JB0071.Text), Decimal.Parse(JB0081.Text)))
        '	JB0092 = JB0072 + JB0082 
        JB0092.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Parse(JB0072.Text), Decimal.Parse(JB0082.Text)))
        '	JB0093 = JB0073 + JB0083 
        JB0093.Text = String.Format("{0:###,###,###,###,##0}", Decimal.Add(Decimal.Parse(JB0073.Text), Decimal.Parse(JB0083.Text)))

        ' The totals are already filled in even when an input failed, using "0" for each bad box,
        ' so the screen shows them alongside the error.
        If f_error = True Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Puts the cursor on the first box that failed.
            textobj.Focus()
            ' With False returned, the register handler skips Data_Update, so nothing is written.
            Return False
        End If


        '正常処理
        Return True
    End Function

    '******************************************************************************
    'Function Sql_Update_Set() : SQL文「UPDATE」作成処理
    ' 機能          : 更新するSQL文を作成する
    ' 返り値        : 作成されたSQL文
    '******************************************************************************
    Private Function Sql_Update_Set_01() As String
        ' The statement is built in the function's own name variable, which is its return value.
        Sql_Update_Set_01 = "UPDATE JB06011 SET "
        'NENDO
        Sql_Update_Set_01 += " NENDO = " & IIf(NENDO.Text = "", "null", "'" & NENDO.Text & "'")
        '入力項目
        Sql_Update_Set_01 += ",JB0011 =  " & Decimal.Parse(JB0011.Text).ToString()    '１－１
        ' Each box's grouped text goes through Decimal.Parse and ToString to become a bare number,
        ' for example "1,234" becomes 1234. Gamen_Check must run first so that every box parses.
        Sql_Update_Set_01 += ",JB0012 =  " & Decimal.Parse(JB0012.Text).ToString()    '１－２
        Sql_Update_Set_01 += ",JB0013 =  " & Decimal.Parse(JB0013.Text).ToString()    '１－３
        Sql_Update_Set_01 += ",JB0021 =  " & Decimal.Parse(JB0021.Text).ToString()    '２－１
        Sql_Update_Set_01 += ",JB0022 =  " & Decimal.Parse(JB0022.Text).ToString()    '２－２
        Sql_Update_Set_01 += ",JB0023 =  " & Decimal.Parse(JB0023.Text).ToString()    '２－３
        Sql_Update_Set_01 += ",JB0024 =  " & Decimal.Parse(JB0024.Text).ToString()    '２－４
        Sql_Update_Set_01 += ",JB0025 =  " & Decimal.Parse(JB0025.Text).ToString()    '２－５
        Sql_Update_Set_01 += ",JB0026 =  " & Decimal.Parse(JB0026.Text).ToString()    '２－６
        Sql_Update_Set_01 += ",JB0028 =  " & Decimal.Parse(JB0028.Text).ToString()    '２－８
        Sql_Update_Set_01 += ",JB0031 =  " & Decimal.Parse(JB0031.Text).ToString()    '３－１
        Sql_Update_Set_01 += ",JB0032 =  " & Decimal.Parse(JB0032.Text).ToString()    '３－２
        Sql_Update_Set_01 += ",JB0033 =  " & Decimal.Parse(JB0033.Text).ToString()    '３－３
        Sql_Update_Set_01 += ",JB0034 =  " & Decimal.Parse(JB0034.Text).ToString()    '３－４
        Sql_Update_Set_01 += ",JB0035 =  " & Decimal.Parse(JB0035.Text).ToString()    '３－５
        Sql_Update_Set_01 += ",JB0036 =  " & Decimal.Parse(JB0036.Text).ToString()    '３－６
        Sql_Update_Set_01 += ",JB0038 =  " & Decimal.Parse(JB0038.Text).ToString()    '３－８
        Sql_Update_Set_01 += ",JB0043 =  " & Decimal.Parse(JB0043.Text).ToString()    '４－３
        Sql_Update_Set_01 += ",JB0044 =  " & Decimal.Parse(JB0044.Text).ToString()    '４－４
        Sql_Update_Set_01 += ",JB0045 =  " & Decimal.Parse(JB0045.Text).ToString()    '４－５
        Sql_Update_Set_01 += ",JB0046 =  " & Decimal.Parse(JB0046.Text).ToString()    '４－６
        Sql_Update_Set_01 += ",JB0047 =  " & Decimal.Parse(JB0047.Text).ToString()    '４－７
        Sql_Update_Set_01 += ",JB0048 =  " & Decimal.Parse(JB0048.Text).ToString()    '４－８
        Sql_Update_Set_01 += ",JB0051 =  " & Decimal.Parse(JB0051.Text).ToString()    '５－１
        Sql_Update_Set_01 += ",JB0052 =  " & Decimal.Parse(JB0052.Text).ToString()    '５－２
        Sql_Update_Set_01 += ",JB0053 =  " & Decimal.Parse(JB0053.Text).ToString()    '５－３
        Sql_Update_Set_01 += ",JB0054 =  " & Decimal.Parse(JB0054.Text).ToString()    '５－４
        Sql_Update_Set_01 += ",JB0055 =  " & Decimal.Parse(JB0055.Text).ToString()    '５－５
        Sql_Update_Set_01 += ",JB0056 =  " & Decimal.Parse(JB0056.Text).ToString()    '５－６
        Sql_Update_Set_01 += ",JB0057 =  " & Decimal.Parse(JB0057.Text).ToString()    '５－７
        Sql_Update_Set_01 += ",JB0058 =  " & Decimal.Parse(JB0058.Text).ToString()    '５－８
        Sql_Update_Set_01 += ",JB0061 =  " & Decimal.Parse(JB0061.Text).ToString()    '６－１
        Sql_Update_Set_01 += ",JB0062 =  " & Decimal.Parse(JB0062.Text).ToString()    '６－２
        Sql_Update_Set_01 += ",JB0063 =  " & Decimal.Parse(JB0063.Text).ToString()    '６－３
        Sql_Update_Set_01 += ",JB0064 =  " & Decimal.Parse(JB0064.Text).ToString()    '６－４
        Sql_Update_Set_01 += ",JB0065 =  " & Decimal.Parse(JB0065.Text).ToString()    '６－５
        Sql_Update_Set_01 += ",JB0066 =  " & Decimal.Parse(JB0066.Text).ToString()    '６－６
        Sql_Update_Set_01 += ",JB0067 =  " & Decimal.Parse(JB0067.Text).ToString()    '６－７
        Sql_Update_Set_01 += ",JB0068 =  " & Decimal.Parse(JB0068.Text).ToString()    '６－８
        Sql_Update_Set_01 += ",JB0071 =  " & Decimal.Parse(JB0071.Text).ToString()    '７－１
        Sql_Update_Set_01 += ",JB0072 =  " & Decimal.Parse(JB0072.Text).ToString()    '７－２
        Sql_Update_Set_01 += ",JB0073 =  " & Decimal.Parse(JB0073.Text).ToString()    '７－３
        Sql_Update_Set_01 += ",JB0081 =  " & Decimal.Parse(JB0081.Text).ToString()    '８－１
        Sql_Update_Set_01 += ",JB0082 =  " & Decimal.Parse(JB0082.Text).ToString()    '８－２
        Sql_Update_Set_01 += ",JB0083 =  " & Decimal.Parse(JB0083.Text).ToString()    '８－３
        Sql_Update_Set_01 += ",JB0091 =  " & Decimal.Parse(JB0091.Text).ToString()    '９－１
        Sql_Update_Set_01 += ",JB0092 =  " & Decimal.Parse(JB0092.Text).ToString()    '９－２
        Sql_Update_Set_01 += ",JB0093 =  " & Decimal.Parse(JB0093.Text).ToString()    '９－３
        ' TCD goes back as a number, so a displayed "07" is stored as 7.
        Sql_Update_Set_01 += ",TCD =  " & Decimal.Parse(TCD.Text).ToString()    '都道府県コード
        ' The SET part writes the new stamp made at the start of Data_Update.
        Sql_Update_Set_01 += ",UPDCHK = '" & gupdchk(0) & "'"      '更新チェック用

        '条件セット
        Sql_Update_Set_01 += " " & " where NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                    " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & _
                    " and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        ' Requiring the stamp read at load makes the UPDATE match nothing if another save changed
        ' UPDCHK in between; Data_Update treats that as a rejected save.
        Sql_Update_Set_01 += " AND UPDCHK = '" & gupdchk(1) & "';"
    End Function

    '--------------------------------------------------------------------------------------------------
    '   各ボタン処理 START
    '--------------------------------------------------------------------------------------------------
    '登録ボタン処理
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        '更新処理
        If Gamen_Check() = False Then
        Else
            ' The update runs only after every input box has passed the check.
            If Data_Update() = False Then
            Else
                戻るボタン.OnClientClick = ""
                ' The back button's confirm script was cleared just above. 戻るボタン_Click takes an
                ' empty script to mean a save happened and writes the completion log instead of
                ' the cancel log.
                JMsgBox("データ登録", "入力したデータを登録しました。")
                戻るボタン.Focus()
            End If
        End If
    End Sub
    '帳票仕様書ボタン処理
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' Opens the PDF whose name carries the four-digit year of gﾈﾝﾄﾞ, under the PDF folder
        ' relative to this page.
        Window_Open("PDF/JB60001_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub
    '戻るボタン処理
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ''処理年月・都道府県名取得
        If pm.gLock = 1 Then    '参照の場合はログ記録は行わない
            ' A locked screen leaves without any log entry. Response.Redirect ends the response
            ' here, so the logging below is not reached.
            If gmenu = "" Then
                Response.Redirect("JMENU3.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        ' Label for the log entry: 0, 999 and 888 each map to a fixed text; any other gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' leaves it empty.
        Dim strPref As String = ""
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Then
            strPref = "都道府県計"
        End If

        ' These checks are separate, but only one of the three values can match, so only one text
        ' is ever set.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Then
            strPref = "市町村計"
        End If
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888 Then
            strPref = "組合計"
        End If
        'ログ出力
        If 戻るボタン.OnClientClick = "" Then
            '更新終了後のログ出力処理(実績全体の状態をログに記録)
            Dim jn060 As New ClsJan
            ' Runs only on the saved path, before the completion log entry is written.
            jn060.JSK画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
            '集計終了
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), strPref, "実績報告", "入力処理　別紙６（１）", "")
        Else
            '更新せずに戻る場合（差分ログ）
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), strPref, "実績報告", "入力処理　別紙６（１）（キャンセル）", "")
        End If

        ' Same menu choice as the locked path above.
        If gmenu = "" Then
            Response.Redirect("JMENU3.aspx")
        Else
            Response.Redirect(gmenu)
        End If
        Exit Sub
    End Sub
    '--------------------------------------------------------------------------------------------------
    '   各ボタン処理 END
    '--------------------------------------------------------------------------------------------------
    '--------- Windows Open '--------------------------------------------------------------------------
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' A random number makes the script key unique, so more than one window script in a
        ' response is not dropped as a duplicate.
        Dim Rnd As New Random
        ' The value ranges from 0 to 99998, and "00000" pads it to five digits, for example 42
        ' gives the key "Key00042".
        Dim RndId As Integer = Rnd.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType, "Key" & RndId.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub
    '-------- JavaScript メッセージBOX表示 ------------------------------------------------------------
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String) '改行・シングルクォーテイション・ダブルクォーテーション除去
        ' Carriage returns, line feeds and both quote characters are removed from the second text
        ' so it fits in the single-quoted, one-line alert string.
        pMsg2 = pMsg2.Replace(Chr(13), "").Replace(Chr(10), "").Replace("'", "").Replace(Chr(34), "")
        ' The fixed key "Mess1" means only the first message registered in a response is sent;
        ' later calls in the same request are ignored by ClientScript. The "\n" stays as a
        ' JavaScript escape, so the alert shows the two texts on separate lines.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
End Class
