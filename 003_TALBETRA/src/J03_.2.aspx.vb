' Shows and saves one row of table JISY041, picked by the year, prefecture code and insurer code
' held in the session Param structure, as thirty numeric text boxes; six of them are read-only. On
' first load, Page_Load copies the session values into fields and fills the headings and names.
' Data_Set then reads the row into the boxes through Gamen_Set, which also stores the row's UPDCHK
' key in the session array "UpdChk". The register button runs Gamen_Check, then in one transaction
' Data_Update writes every value with an UPDATE that requires the stored key and sets a new one,
' ClsKousin.J03更 runs, and Data_Set rereads the row before commit. The back button either calls
' ClsJan.JS画 after a save or, when nothing was saved, may delete the row, and then redirects to
' the menu.
Imports System
Imports System.Data
Imports System.Data.Odbc
Imports System.Math
Imports System.Reflection
Imports System.Web.UI.WebControls

Partial Public Class J03画
    Inherits System.Web.UI.Page

    ''システムコモン
    Private cm As ClsCommon = New ClsCommon

    ''引き渡しパラメタ構造体
    Private pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    ''ログインユーザーID
    Dim guserid As String

    '***************************************************************
    '共通項目宣言
    '***************************************************************
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer         '都道府県コード
    ''' <summary>
    ''' These session-derived values are copied again on every request in Page_Load, because a new
    ''' page instance is built for each postback and fields do not survive between requests.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer           '保険者コード
    Dim gﾈﾝｹﾞﾂ As Date                   '年月

    ''' <summary>
    ''' Only the year part is used for the check key and the PDF name, while the whole Date is
    ''' joined into the SQL WHERE clauses as quoted text.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer                 'データ有無フラグ

    ''' <summary>
    ''' URL the back button returns to; when empty, JMENU1.aspx is used instead.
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
    ''' Update check keys kept in session "UpdChk": index 1 holds the UPDCHK value last read from
    ''' the database and index 0 the new key being written; the UPDATE succeeds only while the row
    ''' still carries index 1.
    ''' </summary>
    Dim gupdchk(8) As String

    '_****************************************************************
    '* 処理概要／ Page Load  *
    '****************************************************************
    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        '''/// <summary>
        '''/// Page_Loadイベントハンドラ
        '''/// </summary>
        If Session("Param") Is Nothing Then
            ' Response.Redirect ends the response by default, so with no session the rest of
            ' Page_Load does not run.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout") '//タイムアウト
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' Every request reloads the login, area, year and flag values from the session structure,
        ' so postback handlers see the same keys as the first load.
        guserid = pm.guserid                     '//ユーザーid

        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ      '//保険者番号

        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                '//処理年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ

        gdiv = pm.gdiv

        gmenu = pm.gmenu

        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        ' Worked example: year 2016, month 2016-05, prefecture 1, insurer 23, gdiv 0 give "2016" &
        ' "201605" & "01" & "023" & "00" = "20162016050102300"; d2/d3 pad with zeros.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")


        ' The keys read at first load must reach the register click on a later postback, so they
        ' are restored from the session here, before any handler runs.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If

        ' Everything below runs only on the first GET; on postbacks, text, read-only state and
        ' OnClientClick come back from view state.
        If IsPostBack = False Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' When locked, there is nothing to save: the register button is hidden and the back
            ' button skips the unsaved-data confirm. An empty OnClientClick is also what the back
            ' handler checks later.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            NENDO.Visible = False

            ''   使用不可とするテキストボックス（計算項目）
            J0051.ReadOnly = True
            ' These six boxes are not validated by Gamen_Check, yet Sql_Update_Set_01 still parses
            ' their text, so they must keep the numeric text Gamen_Set puts in them.
            J0052.ReadOnly = True
            J0141.ReadOnly = True
            J0142.ReadOnly = True
            J0151.ReadOnly = True
            J0152.ReadOnly = True

            '  テキストボックスの内容を選択状態とするスクリプト
            J0011.Attributes.Add("onfocus", "this.select();")
            J0012.Attributes.Add("onfocus", "this.select();")
            J0021.Attributes.Add("onfocus", "this.select();")
            J0022.Attributes.Add("onfocus", "this.select();")
            J0031.Attributes.Add("onfocus", "this.select();")
            J0032.Attributes.Add("onfocus", "this.select();")
            J0041.Attributes.Add("onfocus", "this.select();")
            J0042.Attributes.Add("onfocus", "this.select();")
            J0051.Attributes.Add("onfocus", "this.select();")
            J0052.Attributes.Add("onfocus", "this.select();")
            J0061.Attributes.Add("onfocus", "this.select();")
            J0062.Attributes.Add("onfocus", "this.select();")
            J0071.Attributes.Add("onfocus", "this.select();")
            J0072.Attributes.Add("onfocus", "this.select();")
            J0081.Attributes.Add("onfocus", "this.select();")
            J0082.Attributes.Add("onfocus", "this.select();")
            J0091.Attributes.Add("onfocus", "this.select();")
            J0092.Attributes.Add("onfocus", "this.select();")
            J0101.Attributes.Add("onfocus", "this.select();")
            J0102.Attributes.Add("onfocus", "this.select();")
            J0111.Attributes.Add("onfocus", "this.select();")
            J0112.Attributes.Add("onfocus", "this.select();")
            J0121.Attributes.Add("onfocus", "this.select();")
            J0122.Attributes.Add("onfocus", "this.select();")
            J0131.Attributes.Add("onfocus", "this.select();")
            J0132.Attributes.Add("onfocus", "this.select();")
            J0141.Attributes.Add("onfocus", "this.select();")
            J0142.Attributes.Add("onfocus", "this.select();")
            J0151.Attributes.Add("onfocus", "this.select();")
            J0152.Attributes.Add("onfocus", "this.select();")

            '年度
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"

            ' The year label stays hidden; the visible year appears only in the heading text.
            NENDO.Visible = False

            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　事務費の支出状況"   '2016/04/20

            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")                      '//都道府県コード
            ' The code text is placed straight into the condition, e.g. prefecture 1 gives "TCD =
            ' 01", which the database compares as a number.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")   '都道府県名

            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")                   '//保険者コード
            ' The insurer lookup filters by both codes, e.g. "HCD = 023 and TCD = 01".
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")   '//保険者名

            ' This overload opens and closes its own connection; on failure it shows an alert and
            ' the boxes keep their markup values.
            Call Data_Set()

            ' Only controls two levels deep are searched, and the match is on the exact type name,
            ' so a TextBox nested deeper or a subclass of TextBox is not considered for first
            ' focus.
            For Each ctl In Me.Page.Controls
                For Each ctl2 In ctl.Controls
                    If ctl2.GetType().ToString() = "System.Web.UI.WebControls.TextBox" Then
                        If ctl2.Visible = True And ctl2.ReadOnly = False Then
                            ctl2.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next

        End If

    End Sub

    '_***************************************************************
    '* 処理概要／J03情報SET処理 *
    '****************************************************************
    Private Function Data_Set() As Boolean
        ''データリーダー
        Dim Dr As OdbcDataReader = Nothing
        ''SQL作成
        Dim sql As String = ""
        ''ＤＢクラス呼び出し
        Dim cdb As New OdbcDbIf

        ' The result stays False unless the read finishes; an exception leaves through the Catch
        ' with False.
        Data_Set = False

        '// SQL文の設定

        sql = Sql_Select_Set()


        Try
            '// READ
            cdb.Connect("kokuho", "kokuho", "kokuho", -1)

            'SQL文の実行
            Dr = cdb.ExecuteSql2(sql, -1)


            ' Only the first row is used. With no row, Gamen_Set is not called, so the boxes and
            ' gupdchk stay as they were, and a later UPDATE matches nothing and reports the
            ' other-user message.
            If Dr.HasRows Then       '// データ有り
                Dr.Read()
                Call Gamen_Set(Dr)

            End If

            Data_Set = True

        Catch ex As Exception
            ' Errors become a browser alert instead of propagating, so the page still renders.
            JMsgBox("Data_Set", ex.Message)

            Exit Function

        Finally
            ' Finally runs even after Exit Function in the Catch, so the reader and connection are
            ' always released here.
            If Not Dr Is Nothing Then Dr.Dispose()
            '// CLOSE
            cdb.Disconnect()
        End Try

    End Function

    '_***************************************************************
    '* 処理概要／J03情報SET処理 *
    '****************************************************************
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        ''データリーダー
        Dim Dr As OdbcDataReader = Nothing
        ''SQL作成
        Dim sql As String = ""
        ' Reflection gives "Data_Set", which is written into the error log line.
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        Data_Set = False

        '// SQL文の設定

        sql = Sql_Select_Set()


        Try
            'SQL文の実行
            Dr = db.ExecuteSql2(sql, -1)


            ' The caller owns db and its transaction; this overload neither connects nor
            ' disconnects, so the reread sees the caller's uncommitted update on the same
            ' connection.
            If Dr.HasRows Then       '// データ有り
                Dr.Read()
                Call Gamen_Set(Dr)

            End If

            ' The reader is closed here because the caller keeps using the connection to commit.
            Dr.Dispose()

            Data_Set = True

        Catch ex As Exception
            ' The reader is also closed on the error path before the exception is rethrown.
            If Dr IsNot Nothing Then Dr.Dispose()
            Dim uip As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim ubr As String = Request.Browser.Browser & Request.Browser.Version

            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, _
                                   uip, _
                                   ubr, _
                                   guserid, _
                                   "J03画", _
                                   methodName, _
                                   ex.Source, _
                                   ex.Message))

            ' Rethrowing lets 登録ボタン_Click roll back the whole transaction and restore the update
            ' keys.
            Throw

        End Try

    End Function

    '_***************************************************************
    '* 処理概要／KOBETU情報UPDATE処理 *
    '****************************************************************
    Private Function Data_Update() As Boolean

        Dim sql As String = ""
        Dim cdb As New OdbcDbIf
        Data_Update = False
        ' Marks that Connect succeeded, so the Catch only rolls back and disconnects a connection
        ' that was opened.
        Dim updt As Boolean = False

        '//新しい更新チェックキー
        Dim now As DateTime = DateTime.Now
        ' The key is the time to the second plus the millisecond count padded to 3 digits, cut to 20
        ' characters. Only the tenths digit survives: 7 ms and 45 ms give "...:ss0", and
        ' 450 ms gives "...:ss4". The text before the cut is always at least 20
        ' characters, so Substring never runs short.
        gupdchk(0) = now.ToString("yyyy/MM/dd HH:mm:ss") & now.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            cdb.Connect("kokuho", "kokuho", "kokuho", -1)
            updt = True
            cdb.BeginTransaction()          '//トランザクション開始

            sql = Sql_Update_Set_01()

            ' A result of 0 means no row matched the old UPDCHK, meaning another session changed
            ' the row or it was never read; this becomes an exception and a rollback.
            If (cdb.ExecuteSql5(sql, -1) = 0) Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            cdb.CommitTransaction()         '//コミット

            ' On success the connection is closed inside the Try; on failure the Catch closes it
            ' after rollback.
            cdb.Disconnect()                '//DB切断

            ''更新チェックキーの更新
            gupdchk(1) = gupdchk(0)
            ' After commit the database holds the new key, so it becomes the expected key for the
            ' next save and is kept in the session.
            Session("UpdChk") = gupdchk

            Data_Update = True

        Catch ex As Exception
            If updt Then
                cdb.RollbackTransaction()   '//ロールバック
                cdb.Disconnect()            '//DB切断
            End If

            ' The error is only shown as an alert; the method returns False without rethrowing.
            JMsgBox("Data_Updatet", ex.Message)
            Exit Function

        End Try

    End Function


    '_***************************************************************
    '* 処理概要／KOBETU情報UPDATE処理 *
    '****************************************************************
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        Dim sql As String = ""
        Data_Update = False
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        '//新しい更新チェックキー
        Dim now As DateTime = DateTime.Now
        ' Builds the same 20-character key as the other overload, from the current time to the
        ' tenth of a second.
        gupdchk(0) = now.ToString("yyyy/MM/dd HH:mm:ss") & now.Millisecond.ToString("000")
        ' gupdchk(0) is set before the Try, so the SQL built next writes this key into UPDCHK.
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            sql = Sql_Update_Set_01()

            ' No transaction handling here: the caller began the transaction on db and commits or
            ' rolls back after this returns or throws.
            If (db.ExecuteSql5(sql, -1) = 0) Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ''更新チェックキーの更新
            gupdchk(1) = gupdchk(0)
            ' The session is updated before the caller commits; if a later step throws,
            ' 登録ボタン_Click puts back the saved keys so the session matches the rolled-back row.
            Session("UpdChk") = gupdchk

            Data_Update = True

        Catch ex As Exception
            Dim uip As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim ubr As String = Request.Browser.Browser & Request.Browser.Version

            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, _
                                   uip, _
                                   ubr, _
                                   guserid, _
                                   "J03画", _
                                  methodName, _
                                   ex.Source, _
                                   ex.Message))

            ' Rethrows after logging so the caller's Catch performs the rollback.
            Throw
        End Try


    End Function

    '_**************************************
    '* 処理概要／J03情報SELECT文の生成     *
    '***************************************
    Private Function Sql_Select_Set() As String

        ' Every column is aliased with a "tb1_" prefix, and Gamen_Set reads fields by these alias
        ' names, so both must change together.
        Dim sql As String = ""
        '  SELECT
        sql = "select "
        ' COLUMN
        sql = sql & " tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.J0011 as tb1_J0011"
        sql = sql & ",tb1.J0012 as tb1_J0012"
        sql = sql & ",tb1.J0021 as tb1_J0021"
        sql = sql & ",tb1.J0022 as tb1_J0022"
        sql = sql & ",tb1.J0031 as tb1_J0031"
        sql = sql & ",tb1.J0032 as tb1_J0032"
        sql = sql & ",tb1.J0041 as tb1_J0041"
        sql = sql & ",tb1.J0042 as tb1_J0042"
        sql = sql & ",tb1.J0061 as tb1_J0061"
        sql = sql & ",tb1.J0062 as tb1_J0062"
        sql = sql & ",tb1.J0071 as tb1_J0071"
        sql = sql & ",tb1.J0072 as tb1_J0072"
        sql = sql & ",tb1.J0081 as tb1_J0081"
        sql = sql & ",tb1.J0082 as tb1_J0082"
        sql = sql & ",tb1.J0091 as tb1_J0091"
        sql = sql & ",tb1.J0092 as tb1_J0092"
        sql = sql & ",tb1.J0101 as tb1_J0101"
        sql = sql & ",tb1.J0102 as tb1_J0102"
        sql = sql & ",tb1.J0111 as tb1_J0111"
        sql = sql & ",tb1.J0112 as tb1_J0112"
        sql = sql & ",tb1.J0121 as tb1_J0121"
        sql = sql & ",tb1.J0122 as tb1_J0122"
        sql = sql & ",tb1.J0131 as tb1_J0131"
        sql = sql & ",tb1.J0132 as tb1_J0132"
        sql = sql & ",tb1.TCD as tb1_TCD"
        ' The six read-only fields are also selected, so the screen shows their stored values.
        sql = sql & ",tb1.HCD as tb1_HCD"

        sql = sql & ",tb1.J0051 as tb1_J0051"
        sql = sql & ",tb1.J0052 as tb1_J0052"
        sql = sql & ",tb1.J0141 as tb1_J0141"
        sql = sql & ",tb1.J0142 as tb1_J0142"
        sql = sql & ",tb1.J0151 as tb1_J0151"
        sql = sql & ",tb1.J0152 as tb1_J0152"

        ' UPDCHK is read so Gamen_Set can record it as the key that the next UPDATE must match.
        sql = sql & ",tb1.UPDCHK as tb1_UPDCHK"

        ' FROM
        sql = sql & " from JISY041 as tb1"

        '  WHERE
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                  & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
                  & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  & " and  tb1.HCD between 300 and 887"

        ' The WHERE above selects one row by year, prefecture and insurer. Because it also
        ' requires HCD between 300 and 887, an insurer code outside that range finds no row.
        sql = sql & ";"

        ' The SQL is built by joining text, and the year is a Date turned into text through VB's
        ' culture-dependent Date-to-String conversion.
        Sql_Select_Set = sql
    End Function
    '_***************************************************************
    '* 処理概要／画面情報セット処理（J03) *
    '****************************************************************
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean


        ' Values are shown with thousands separators, and the final 0 placeholder prints zero as
        ' "0", e.g. 1234567 → "1,234,567"; a NULL column shows "0".
        J0011.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
        J0012.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
        J0021.Text = IIf(Not IsDBNull(Rd("tb1_J0021")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0021")), "0")
        J0022.Text = IIf(Not IsDBNull(Rd("tb1_J0022")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0022")), "0")
        J0031.Text = IIf(Not IsDBNull(Rd("tb1_J0031")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0031")), "0")
        J0032.Text = IIf(Not IsDBNull(Rd("tb1_J0032")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0032")), "0")
        J0041.Text = IIf(Not IsDBNull(Rd("tb1_J0041")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0041")), "0")
        J0042.Text = IIf(Not IsDBNull(Rd("tb1_J0042")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0042")), "0")
        J0051.Text = IIf(Not IsDBNull(Rd("tb1_J0051")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0051")), "0")
        J0052.Text = IIf(Not IsDBNull(Rd("tb1_J0052")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0052")), "0")
        J0061.Text = IIf(Not IsDBNull(Rd("tb1_J0061")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0061")), "0")
        J0062.Text = IIf(Not IsDBNull(Rd("tb1_J0062")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0062")), "0")
        J0071.Text = IIf(Not IsDBNull(Rd("tb1_J0071")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0071")), "0")
        J0072.Text = IIf(Not IsDBNull(Rd("tb1_J0072")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0072")), "0")
        J0081.Text = IIf(Not IsDBNull(Rd("tb1_J0081")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0081")), "0")
        J0082.Text = IIf(Not IsDBNull(Rd("tb1_J0082")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0082")), "0")
        J0091.Text = IIf(Not IsDBNull(Rd("tb1_J0091")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0091")), "0")
        J0092.Text = IIf(Not IsDBNull(Rd("tb1_J0092")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0092")), "0")
        J0101.Text = IIf(Not IsDBNull(Rd("tb1_J0101")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0101")), "0")
        J0102.Text = IIf(Not IsDBNull(Rd("tb1_J0102")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0102")), "0")
        J0111.Text = IIf(Not IsDBNull(Rd("tb1_J0111")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0111")), "0")
        J0112.Text = IIf(Not IsDBNull(Rd("tb1_J0112")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0112")), "0")
        J0121.Text = IIf(Not IsDBNull(Rd("tb1_J0121")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0121")), "0")
        J0122.Text = IIf(Not IsDBNull(Rd("tb1_J0122")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0122")), "0")
        J0131.Text = IIf(Not IsDBNull(Rd("tb1_J0131")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0131")), "0")
        J0132.Text = IIf(Not IsDBNull(Rd("tb1_J0132")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0132")), "0")

        ' The read-only fields get the same formatting, so Decimal.Parse in the UPDATE can read
        ' "3,400" back as 3400.
        J0141.Text = IIf(Not IsDBNull(Rd("tb1_J0141")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0141")), "0")
        J0142.Text = IIf(Not IsDBNull(Rd("tb1_J0142")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0142")), "0")
        J0151.Text = IIf(Not IsDBNull(Rd("tb1_J0151")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0151")), "0")
        J0152.Text = IIf(Not IsDBNull(Rd("tb1_J0152")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0152")), "0")
        '過去の更新チェックキー
        gupdchk(0) = ""
        ' The stored key becomes the one the next UPDATE must match; index 0 is cleared because no
        ' new key is pending yet.
        gupdchk(1) = Rd("tb1_UPDCHK")
        ' The array goes to the session so the key survives until the register postback.
        Session("UpdChk") = gupdchk

        Gamen_Set = True


    End Function


    '_***************************************************************
    '* 処理概要／J03情報チェック処理 *
    '****************************************************************
    Private Function Gamen_Check() As Boolean

        '画面情報チェック
        '       エラーが無ければTrue

        Dim flg As Boolean = False
        ' Holds the first box that failed, so focus can go to the earliest error after every field
        ' is checked.
        Dim tb As TextBox = Nothing

        ' Full-width input from an IME is narrowed first, e.g. "１，２００" becomes "1,200", which
        ' TryParse then accepts.
        J0011.Text = StrConv(J0011.Text, VbStrConv.Narrow)
        ' Decimal.TryParse accepts thousands separators, so an unchanged formatted value such as "1,200"
        ' passes and Decimal.Parse reads it back as 1200.
        If Not Decimal.TryParse(J0011.Text, Nothing) Then
            ' Bad text, including an empty box, is replaced by "0" on screen; because flg is set,
            ' no UPDATE runs with it.
            J0011.Text = 0
            ' Only the first failing box is remembered; later failures are still reset to "0" but
            ' do not move the focus target.
            If Not flg Then
                flg = True
                tb = J0011
            End If
        Else
            ' Valid text is reformatted with separators and rounded to a whole number by the
            ' format, e.g. "12.4" → "12" and "-500" → "-500".
            J0011.Text = (String.Format("{0:###,###,###,##0}", CDec(J0011.Text)))

        End If

        ' The same narrow, check and reformat steps repeat for each editable field; the six
        ' read-only fields are skipped.
        J0012.Text = StrConv(J0012.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0012.Text, Nothing) Then
            J0012.Text = 0
            If Not flg Then
                flg = True
                tb = J0012
            End If
        Else
            J0012.Text = (String.Format("{0:###,###,###,##0}", CDec(J0012.Text)))

        End If

        J0021.Text = StrConv(J0021.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0021.Text, Nothing) Then
            J0021.Text = 0
            If Not flg Then
                flg = True
                tb = J0021
            End If
        Else
            J0021.Text = (String.Format("{0:###,###,###,##0}", CDec(J0021.Text)))

        End If

        J0022.Text = StrConv(J0022.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0022.Text, Nothing) Then
            J0022.Text = 0
            If Not flg Then
                flg = True
                tb = J0022
            End If
        Else
            J0022.Text = (String.Format("{0:###,###,###,##0}", CDec(J0022.Text)))

        End If

        J0031.Text = StrConv(J0031.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0031.Text, Nothing) Then
            J0031.Text = 0
            If Not flg Then
                flg = True
                tb = J0031
            End If
        Else
            J0031.Text = (String.Format("{0:###,###,###,##0}", CDec(J0031.Text)))

        End If

        J0032.Text = StrConv(J0032.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0032.Text, Nothing) Then
            J0032.Text = 0
            If Not flg Then
                flg = True
                tb = J0032
            End If
        Else
            J0032.Text = (String.Format("{0:###,###,###,##0}", CDec(J0032.Text)))

        End If

        J0041.Text = StrConv(J0041.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0041.Text, Nothing) Then
            J0041.Text = 0
            If Not flg Then
                flg = True
                tb = J0041
            End If
        Else
            J0041.Text = (String.Format("{0:###,###,###,##0}", CDec(J0041.Text)))

        End If

        J0042.Text = StrConv(J0042.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0042.Text, Nothing) Then
            J0042.Text = 0
            If Not flg Then
                flg = True
                tb = J0042
            End If
        Else
            J0042.Text = (String.Format("{0:###,###,###,##0}", CDec(J0042.Text)))

        End If

        J0061.Text = StrConv(J0061.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0061.Text, Nothing) Then
            J0061.Text = 0
            If Not flg Then
                flg = True
                tb = J0061
            End If
        Else
            J0061.Text = (String.Format("{0:###,###,###,##0}", CDec(J0061.Text)))

        End If

        J0062.Text = StrConv(J0062.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0062.Text, Nothing) Then
            J0062.Text = 0
            If Not flg Then
                flg = True
                tb = J0062
            End If
        Else
            J0062.Text = (String.Format("{0:###,###,###,##0}", CDec(J0062.Text)))

        End If

        J0071.Text = StrConv(J0071.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0071.Text, Nothing) Then
            J0071.Text = 0
            If Not flg Then
                flg = True
                tb = J0071
            End If
        Else
            J0071.Text = (String.Format("{0:###,###,###,##0}", CDec(J0071.Text)))

        End If

        J0072.Text = StrConv(J0072.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0072.Text, Nothing) Then
            J0072.Text = 0
            If Not flg Then
                flg = True
                tb = J0072
            End If
        Else
            J0072.Text = (String.Format("{0:###,###,###,##0}", CDec(J0072.Text)))

        End If

        J0081.Text = StrConv(J0081.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0081.Text, Nothing) Then
            J0081.Text = 0
            If Not flg Then
                flg = True
                tb = J0081
            End If
        Else
            J0081.Text = (String.Format("{0:###,###,###,##0}", CDec(J0081.Text)))

        End If

        J0082.Text = StrConv(J0082.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0082.Text, Nothing) Then
            J0082.Text = 0
            If Not flg Then
                flg = True
                tb = J0082
            End If
        Else
            J0082.Text = (String.Format("{0:###,###,###,##0}", CDec(J0082.Text)))

        End If

        J0091.Text = StrConv(J0091.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0091.Text, Nothing) Then
            J0091.Text = 0
            If Not flg Then
                flg = True
                tb = J0091
            End If
        Else
            J0091.Text = (String.Format("{0:###,###,###,##0}", CDec(J0091.Text)))

        End If

        J0092.Text = StrConv(J0092.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0092.Text, Nothing) Then
            J0092.Text = 0
            If Not flg Then
                flg = True
                tb = J0092
            End If
        Else
            J0092.Text = (String.Format("{0:###,###,###,##0}", CDec(J0092.Text)))

        End If

        J0101.Text = StrConv(J0101.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0101.Text, Nothing) Then
            J0101.Text = 0
            If Not flg Then
                flg = True
                tb = J0101
            End If
        Else
            J0101.Text = (String.Format("{0:###,###,###,##0}", CDec(J0101.Text)))

        End If

        J0102.Text = StrConv(J0102.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0102.Text, Nothing) Then
            J0102.Text = 0
            If Not flg Then
                flg = True
                tb = J0102
            End If
        Else
            J0102.Text = (String.Format("{0:###,###,###,##0}", CDec(J0102.Text)))

        End If

        J0111.Text = StrConv(J0111.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0111.Text, Nothing) Then
            J0111.Text = 0
            If Not flg Then
                flg = True
                tb = J0111
            End If
        Else
            J0111.Text = (String.Format("{0:###,###,###,##0}", CDec(J0111.Text)))

        End If

        J0112.Text = StrConv(J0112.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0112.Text, Nothing) Then
            J0112.Text = 0
            If Not flg Then
                flg = True
                tb = J0112
            End If
        Else
            J0112.Text = (String.Format("{0:###,###,###,##0}", CDec(J0112.Text)))

        End If

        J0121.Text = StrConv(J0121.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0121.Text, Nothing) Then
            J0121.Text = 0
            If Not flg Then
                flg = True
                tb = J0121
            End If
        Else
            J0121.Text = (String.Format("{0:###,###,###,##0}", CDec(J0121.Text)))

        End If

        J0122.Text = StrConv(J0122.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0122.Text, Nothing) Then
            J0122.Text = 0
            If Not flg Then
                flg = True
                tb = J0122
            End If
        Else
            J0122.Text = (String.Format("{0:###,###,###,##0}", CDec(J0122.Text)))

        End If

        J0131.Text = StrConv(J0131.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0131.Text, Nothing) Then
            J0131.Text = 0
            If Not flg Then
                flg = True
                tb = J0131
            End If
        Else
            J0131.Text = (String.Format("{0:###,###,###,##0}", CDec(J0131.Text)))

        End If

        J0132.Text = StrConv(J0132.Text, VbStrConv.Narrow)
        If Not Decimal.TryParse(J0132.Text, Nothing) Then
            J0132.Text = 0
            If Not flg Then
                flg = True
                tb = J0132
            End If
        Else
            J0132.Text = (String.Format("{0:###,###,###,##0}", CDec(J0132.Text)))

        End If

        ' Any failure blocks the save: the caller exits before any database work.
        If flg Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Focus goes to the first failing box in field order.
            tb.Focus()
            Gamen_Check = False
        Else
            Gamen_Check = True
        End If
    End Function

    '_**************************************
    '* 処理概要／KOBETU情報UPDATE文の生成  *
    '***************************************
    Private Function Sql_Update_Set_01() As String
        ' Values come from text already checked by Gamen_Check, so each Decimal.Parse here reads
        ' text like "1,200" as 1200 and writes it without separators.
        Dim sql As String = ""

        ''UPDATE文生成
        'UPDATE
        sql = "UPDATE JISY041 SET "

        'SET
        sql = sql & " J0011 =  " & Decimal.Parse(J0011.Text).ToString()
        ' Each field is written as a plain number joined into the statement, e.g. "1,234" becomes
        ' "J0012 =  1234".
        sql = sql & ",J0012 =  " & Decimal.Parse(J0012.Text).ToString()

        sql = sql & ",J0021 =  " & Decimal.Parse(J0021.Text).ToString()
        sql = sql & ",J0022 =  " & Decimal.Parse(J0022.Text).ToString()

        sql = sql & ",J0031 =  " & Decimal.Parse(J0031.Text).ToString()
        sql = sql & ",J0032 =  " & Decimal.Parse(J0032.Text).ToString()

        sql = sql & ",J0041 =  " & Decimal.Parse(J0041.Text).ToString()
        sql = sql & ",J0042 =  " & Decimal.Parse(J0042.Text).ToString()

        ' The read-only fields are not checked by Gamen_Check; their text is whatever Gamen_Set
        ' displayed for the row.
        sql = sql & ",J0051 =  " & Decimal.Parse(J0051.Text).ToString()
        sql = sql & ",J0052 =  " & Decimal.Parse(J0052.Text).ToString()

        sql = sql & ",J0061 =  " & Decimal.Parse(J0061.Text).ToString()
        sql = sql & ",J0062 =  " & Decimal.Parse(J0062.Text).ToString()

        sql = sql & ",J0071 =  " & Decimal.Parse(J0071.Text).ToString()
        sql = sql & ",J0072 =  " & Decimal.Parse(J0072.Text).ToString()

        sql = sql & ",J0081 =  " & Decimal.Parse(J0081.Text).ToString()
        sql = sql & ",J0082 =  " & Decimal.Parse(J0082.Text).ToString()

        sql = sql & ",J0091 =  " & Decimal.Parse(J0091.Text).ToString()
        sql = sql & ",J0092 =  " & Decimal.Parse(J0092.Text).ToString()

        sql = sql & ",J0101 =  " & Decimal.Parse(J0101.Text).ToString()
        sql = sql & ",J0102 =  " & Decimal.Parse(J0102.Text).ToString()

        sql = sql & ",J0111 =  " & Decimal.Parse(J0111.Text).ToString()
        sql = sql & ",J0112 =  " & Decimal.Parse(J0112.Text).ToString()

        sql = sql & ",J0121 =  " & Decimal.Parse(J0121.Text).ToString()
        sql = sql & ",J0122 =  " & Decimal.Parse(J0122.Text).ToString()

        sql = sql & ",J0131 =  " & Decimal.Parse(J0131.Text).ToString()
        sql = sql & ",J0132 =  " & Decimal.Parse(J0132.Text).ToString()

        ' All thirty fields are always written, so every value on screen replaces the stored one.
        sql = sql & ",J0141 =  " & Decimal.Parse(J0141.Text).ToString()
        sql = sql & ",J0142 =  " & Decimal.Parse(J0142.Text).ToString()

        sql = sql & ",J0151 =  " & Decimal.Parse(J0151.Text).ToString()
        sql = sql & ",J0152 =  " & Decimal.Parse(J0152.Text).ToString()

        sql = sql & ",UPDCHK = '" & gupdchk(0) & "'"


        'WHERE
        sql = sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                  & " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
                  & " and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                  & " and  HCD between 300 and 887"

        ''多重処理チェック
        sql = sql & " AND UPDCHK = '" & gupdchk(1) & "';"

        ' SET writes the new key gupdchk(0) while the WHERE requires the old key gupdchk(1). For
        ' example, after reading key A and writing key B, a second session still holding A matches
        ' no row.
        Sql_Update_Set_01 = sql

    End Function

    '_***************************************************************
    '* 処理概要／登録ボタン押下時処理（J03)                 *
    '****************************************************************
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 登録ボタン.Click

        ''ＤＢクラス呼び出し
        Dim cdb As New OdbcDbIf
        ''更新チェックキー取消用
        Dim updChk_cansel(2) As String
        ' Gives "登録ボタン_Click" for both the log line and the alert title.
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        ' Holds copies of the session keys so they can be restored if any step of the save fails.
        updChk_cansel(0) = String.Empty
        updChk_cansel(1) = String.Empty
        updChk_cansel(2) = String.Empty

        ' Validation runs before any connection is opened; on failure the keys and database are
        ' untouched.
        If Gamen_Check() = False Then Exit Sub

        '更新チェックキー
        updChk_cansel(0) = gupdchk(0)
        ' Data_Update overwrites gupdchk and the session before commit, so the pre-save keys are
        ' copied here first.
        updChk_cansel(1) = gupdchk(1)
        ' Index 2 is saved and restored along with the other two.
        updChk_cansel(2) = gupdchk(2)

        ' Everything from the update to the reread runs on one connection in one transaction, so a
        ' failure in any step undoes them all.
        Try


            ' The transaction begins right after Connect; both run inside the Try, so the Catch
            ' and Finally handle their failures too.
            cdb.Connect("kokuho", "kokuho", "kokuho", -1)  ' DBオープン
            cdb.BeginTransaction()  '//トランザクション開始

            '//データ更新
            Call Data_Update(cdb)

            '更新チェック
            Dim kousin As New ClsKousin(cdb) With {.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ, .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ}
            ' Runs on the same connection inside the transaction, so its work commits or rolls
            ' back together with the update.
            Call kousin.J03更(0)

            '//データ取得
            Call Data_Set(cdb)

            ' The row was reread before this commit, so the boxes and gupdchk(1) already hold the
            ' newly written key.
            cdb.CommitTransaction() '//コミット
            戻るボタン.OnClientClick = ""

            '結果メッセージ
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        Catch ex As Exception
            ''更新チェックキーを戻す
            gupdchk(0) = String.Empty
            ' The expected key returns to the pre-save value, which is what the rolled-back row
            ' still holds, so the user can retry.
            gupdchk(1) = updChk_cansel(1)
            gupdchk(2) = updChk_cansel(2)
            ' Without this, the session would keep the new key from Data_Update and every retry
            ' would match no row.
            Session("UpdChk") = gupdchk

            ' This rollback also covers the other steps that ran on cdb.
            cdb.RollbackTransaction() '//ロールバック

            '2016/06/23 修正(S)
            Dim uip As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim ubr As String = Request.Browser.Browser & Request.Browser.Version

            ' The log line records client address, browser, user, screen name, method, and the
            ' exception's source and message.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, _
                                   uip, _
                                   ubr, _
                                   guserid, _
                                   "J03画", _
                                  methodName, _
                                   ex.Source, _
                                   ex.Message))
            '2016/06/23 修正(E)
            JMsgBox(methodName, ex.Message)
            ' Exit Sub still runs the Finally, so the connection is closed on both paths.
            Exit Sub
        Finally
            ' The single disconnect point for this handler.
            cdb.Disconnect() '//DBクローズ
        End Try

    End Sub

    '_***************************************************************
    '* 処理概要／仕様ボタン押下時処理（J03)                 *
    '****************************************************************
    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 仕様ボタン.Click

        ' The file name comes from the year, e.g. year 2016 opens "PDF/J030000_2016.pdf" in a new
        ' window.
        Call Window_Open("PDF/J030000_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    '_***************************************************************
    '* 処理概要／戻るボタン押下時処理（J03)                 *
    '****************************************************************
    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 戻るボタン.Click

        ' A locked screen returns to the menu at once; Redirect ends the response by default, so
        ' nothing below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        ' An empty OnClientClick is restored from view state. It means a save finished in this
        ' session of the screen, since 登録ボタン_Click clears it after commit; a locked screen already
        ' left above.
        If 戻るボタン.OnClientClick = "" Then

            Dim ip3 As New ClsJan
            ' Runs after a save, with the year, both codes, two zeros and the same 300 to 887
            ' insurer range used in this page's SQL.
            Call ip3.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            ' Writes an activity log entry for the finished input.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式３", "")

        Else

            ''********************************************************
            ''********************************************************
            '' 実績有無表「JISY009」が未処理の場合、登録データ「JISY041」を削除する。TCD、HCD指定
            ''********************************************************
            ''********************************************************
            Dim db As New OdbcDbIf
            ' Deletes the row for this year, prefecture and insurer; unlike the SELECT and UPDATE,
            ' no HCD range is applied.
            Dim sqldel As String = "Delete From JISY041 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' FLG01 is read for the same year and codes; only a value of 0 allows the delete.
            Dim Flg As Decimal = cm.Refer2("実績有無表", "FLG01", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
            ' When the flag is not 0, the row is kept even though this visit did not save.
            If Flg = 0 Then
                ' A new connection is used only for the delete and closed in the Finally.
                db.Connect("kokuho", "kokuho", "kokuho", -1)

                Try
                    ' Runs without a transaction and ignores the affected-row count, so deleting a
                    ' row that does not exist is not treated as an error.
                    db.ExecuteSql5(sqldel, -1)

                Finally
                    ' Finally closes and disposes the connection even if the delete throws; the
                    ' exception still propagates.
                    db.Disconnect()
                    db.Dispose()
                End Try

            End If
            ' The cancel path is logged with a different label than the save path.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式３（キャンセル）", "")   '// 2014/11/29 ADD
        End If

        ' Both the save and cancel paths end here with the same menu redirect as the locked case.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    ''' <summary>
    ''' Opens a URL in a new browser window through a startup script that runs when the page loads.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")

        ' A random number from 0 to 99998 names the script, so several calls in one response
        ' usually get distinct keys, e.g. 42 → "Key00042".
        Dim key As Integer = New Random().Next(99999)

        ' pName and pTitle are placed inside single-quoted JavaScript, so neither may contain a
        ' single quote.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & key.ToString("00000"), _
            "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")

    End Sub

    ''' <summary>
    ''' Shows an alert with a title line and a message; the script key is fixed, so within one
    ''' response only the first call's alert is registered.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Line breaks and quotes are removed from the message so it stays inside the single-quoted
        ' JavaScript string; pMsg1 is inserted as given.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' RegisterClientScriptBlock places the script near the start of the form, so the alert can
        ' appear before the rest of the page is shown.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub


End Class
