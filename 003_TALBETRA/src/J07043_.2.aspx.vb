' Drives a web form that loads one database row into its text boxes and writes the form back with
' a conflict check. Page_Load copies the session parameter block into page fields and builds a
' composite key. On the first request it also locks computed fields, fills the prefecture and
' insurer headers, loads the row through Data_Set and focuses the first editable box. Data_Set and
' Data_Update each have two overloads. One opens and closes its own ODBC connection (and, for the
' update, its own transaction) and reports failures in a message box. The other works on a
' connection the caller owns, logs the error and rethrows it.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports KLCommon.ClsCommon
Imports TALBETRA.ClsCommon
Imports KLCommon.ClsMessage
Imports System.Reflection

Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System
Imports System.Data.Odbc

Partial Public Class J07043画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request, postbacks included. The session copy and key building happen each
    ''' time, so the page fields are valid for whichever handler runs next; control setup and the
    ''' data load run only on the first request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("Param") Is Nothing Then
            ' The single-argument Redirect ends the response, so when the session has expired the
            ' code below does not run with an empty pm.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' Every value the page uses comes from this one session object; nothing here reads
            ' them from the query string or the form.
            pm = CType(Session("Param"), Param_Struct)
        End If

        ' These are copied into page-level fields so that the data methods and the SQL builders
        ' can read them without going back to the session.
        guserid = pm.guserid                    ' ログインユーザーID
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ     ' 認証情報（都道府県番号）
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ         ' 認証情報（保険者番号）    
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                        ' 支払請求年月日
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                            ' 処理年月日
        gdiv = pm.gdiv                              ' 国保組合区分（内部処理用）
        gmenu = pm.gmenu

        gikbn1 = pm.gikbn1 ' 保険区分（国保）（入力チェック用）
        gikbn2 = pm.gikbn2   ' 保険区分（組合）（入力チェック用）
        gikbn3 = pm.gikbn3   ' 保険区分（後期）（入力チェック用）
        gskbn1 = pm.gskbn1   ' 資格抜け様式（国保）（入力チェック用）
        gskbn2 = pm.gskbn2   ' 資格抜け様式（組合）（入力チェック用）
        gskbn3 = pm.gskbn3   ' 資格抜け様式（後期）（入力チェック用）

        ' Builds a 17-character key from 4 + 6 + 2 + 3 + 2 digits. For example, fiscal date
        ' 2015-04-01, billing month 2016-03, prefecture 7, insurer 12 and division 1 give "2015" &
        ' "201603" & "07" & "012" & "01" = "20152016030701201". The "d" formats need integral
        ' values and pad with zeros so that each part keeps a fixed width.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' 更新チェックデータ
        If Session("UpdChk") IsNot Nothing Then
            ' The array stays as it was if the session has no "UpdChk" entry. Data_Update writes
            ' elements 0 and 1, so the array must already hold at least two elements before an
            ' update.
            gupdchk = CType(Session("UpdChk"), String())
        End If

        ' This block runs only on the first GET, so values the user typed are not overwritten on
        ' postback.
        If IsPostBack = False Then

            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            '２重処理対策
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' These boxes are display-only and are filled by Gamen_Set. Their headings name sums,
            ' differences and intermediate categories, and ReadOnly stops the user from typing
            ' into them.
            J0001.ReadOnly = True  ' 収入額
            J0013.ReadOnly = True  ' 一般被保険者療養給付費(A)
            J0018.ReadOnly = True  ' 一般被保険者療養給付費(A)
            J0019.ReadOnly = True  ' 未就学者の給付費(C)
            J0021.ReadOnly = True  ' 退職被保険者療養給付費(F)
            J0022.ReadOnly = True
            J0023.ReadOnly = True  ' 中間区分 
            J0025.ReadOnly = True  ' 中間区分 
            J0026.ReadOnly = True  ' 介護給付対象
            J0027.ReadOnly = True  ' 非介護給付対象
            J0028.ReadOnly = True    ' 中間区分 
            J0029.ReadOnly = True  ' 中間区分 
            J0033.ReadOnly = True  ' 特例対象者に係る療養給付費
            J0038.ReadOnly = True  ' 療養給付費負担金対象給付費
            J0039.ReadOnly = True  ' 中間区分 
            J0041.ReadOnly = True  ' 介護給付対象
            J0042.ReadOnly = True  ' 非介護給付対象
            J0043.ReadOnly = True    ' 中間区分 
            J0045.ReadOnly = True  ' 中間区分 
            J0046.ReadOnly = True  ' 介護給付対象
            J0047.ReadOnly = True  ' 非介護給付対象
            J0048.ReadOnly = True    ' 中間区分 
            J0049.ReadOnly = True  ' 中間区分 
            J0053.ReadOnly = True  ' 介護納付金納付対象額
            J0058.ReadOnly = True  ' 特例対象者(前期)に係る療養給付費
            J0059.ReadOnly = True  ' 特例対象者(後期)に係る療養給付費
            J0061.ReadOnly = True  ' 特例対象者(Ⅱ)に係る療養給付費
            J0062.ReadOnly = True  ' 特例対象者(Ⅲ)に係る療養給付費
            J0073.ReadOnly = True    ' 中間区分 
            J0078.ReadOnly = True  ' 中間区分 
            J0079.ReadOnly = True  ' 中間区分 
            J0081.ReadOnly = True  ' 中間区分 
            J0082.ReadOnly = True  ' 中間区分 
            J0083.ReadOnly = True  ' 高額医療費共同事業医療費負担金(高額)交付額
            J0085.ReadOnly = True  ' 高額医療費共同事業医療費負担金(保健)交付額
            J0086.ReadOnly = True  ' 高額医療費共同事業事務費負担金(高額)交付額
            J0088.ReadOnly = True  ' 高額医療費共同事業事務費負担金(保健)交付額
            J0089.ReadOnly = True  ' 高額医療費共同事業医療費拠出金
            J0093.ReadOnly = True  ' 中間区分 
            J0098.ReadOnly = True  ' 中間区分 
            J0099.ReadOnly = True  ' 中間区分 
            J0101.ReadOnly = True  ' 中間区分 
            J0102.ReadOnly = True  ' 中間区分 
            J0103.ReadOnly = True  ' 保険財政共同事業拠出金対象保険給付費
            J0105.ReadOnly = True  ' 実績に基づく精算額交付額
            J0106.ReadOnly = True  ' 実績に基づく精算額納付額
            J0108.ReadOnly = True  ' 実績に基づく精算額交付額
            J0109.ReadOnly = True  ' 実績に基づく精算額納付額
            J0113.ReadOnly = True  ' ジェネリック
            J0118.ReadOnly = True  ' 増減１
            J0119.ReadOnly = True  ' 増減２
            J0121.ReadOnly = True  ' 増減１
            J0122.ReadOnly = True  ' 増減２
            J0133.ReadOnly = True    ' 中間区分
            J0138.ReadOnly = True  ' 中間区分
            J0139.ReadOnly = True  ' 中間区分
            J0143.ReadOnly = True  ' 中間区分
            J0148.ReadOnly = True  ' 中間区分
            J0149.ReadOnly = True  ' 中間区分
            J0151.ReadOnly = True  ' 実績に基づく精算額交付額
            J0152.ReadOnly = True    ' 実績に基づく精算額納付額
            J0163.ReadOnly = True    ' 中間区分
            J0168.ReadOnly = True  ' 中間区分
            J0169.ReadOnly = True  ' 中間区分
            J0173.ReadOnly = True  ' 中間区分
            J0178.ReadOnly = True  ' 中間区分
            J0179.ReadOnly = True  ' 中間区分
            J0181.ReadOnly = True  ' 特定健康診査等負担金交付額
            J0182.ReadOnly = True    '  特定健康診査等負担金納付額
            J0191.ReadOnly = True    ' 精神及び療養病床に入院する被保険者に係る入院外の標準負担額減額療養
            J0192.ReadOnly = True    ' 精神及び療養病床に入院する被保険者に係る入院外の標準負担額減額療養
            J0193.ReadOnly = True    ' 精神及び療養病床に入院する被保険者に係る入院外の標準負担額減額療養

            ' Selects all existing text when a box gets focus, so a typed value replaces the old
            ' one instead of being appended. The read-only boxes get this too, which makes their
            ' whole value easy to copy.
            J0001.Attributes.Add("onfocus", "this.select();")
            J0011.Attributes.Add("onfocus", "this.select();")
            J0012.Attributes.Add("onfocus", "this.select();")
            J0013.Attributes.Add("onfocus", "this.select();")
            J0015.Attributes.Add("onfocus", "this.select();")
            J0016.Attributes.Add("onfocus", "this.select();")
            J0017.Attributes.Add("onfocus", "this.select();")
            J0018.Attributes.Add("onfocus", "this.select();")
            J0019.Attributes.Add("onfocus", "this.select();")
            J0021.Attributes.Add("onfocus", "this.select();")
            J0022.Attributes.Add("onfocus", "this.select();")
            J0023.Attributes.Add("onfocus", "this.select();")
            J0025.Attributes.Add("onfocus", "this.select();")
            J0026.Attributes.Add("onfocus", "this.select();")
            J0027.Attributes.Add("onfocus", "this.select();")
            J0028.Attributes.Add("onfocus", "this.select();")
            J0029.Attributes.Add("onfocus", "this.select();")
            J0031.Attributes.Add("onfocus", "this.select();")
            J0032.Attributes.Add("onfocus", "this.select();")
            J0033.Attributes.Add("onfocus", "this.select();")
            J0035.Attributes.Add("onfocus", "this.select();")
            J0036.Attributes.Add("onfocus", "this.select();")
            J0037.Attributes.Add("onfocus", "this.select();")
            J0038.Attributes.Add("onfocus", "this.select();")
            J0039.Attributes.Add("onfocus", "this.select();")
            J0041.Attributes.Add("onfocus", "this.select();")
            J0042.Attributes.Add("onfocus", "this.select();")
            J0043.Attributes.Add("onfocus", "this.select();")
            J0045.Attributes.Add("onfocus", "this.select();")
            J0046.Attributes.Add("onfocus", "this.select();")
            J0047.Attributes.Add("onfocus", "this.select();")
            J0048.Attributes.Add("onfocus", "this.select();")
            J0049.Attributes.Add("onfocus", "this.select();")
            J0051.Attributes.Add("onfocus", "this.select();")
            J0052.Attributes.Add("onfocus", "this.select();")
            J0053.Attributes.Add("onfocus", "this.select();")
            J0055.Attributes.Add("onfocus", "this.select();")
            J0056.Attributes.Add("onfocus", "this.select();")
            J0057.Attributes.Add("onfocus", "this.select();")
            J0058.Attributes.Add("onfocus", "this.select();")
            J0059.Attributes.Add("onfocus", "this.select();")
            J0061.Attributes.Add("onfocus", "this.select();")
            J0062.Attributes.Add("onfocus", "this.select();")
            J0071.Attributes.Add("onfocus", "this.select();")
            J0072.Attributes.Add("onfocus", "this.select();")
            J0073.Attributes.Add("onfocus", "this.select();")
            J0075.Attributes.Add("onfocus", "this.select();")
            J0076.Attributes.Add("onfocus", "this.select();")
            J0078.Attributes.Add("onfocus", "this.select();")
            J0079.Attributes.Add("onfocus", "this.select();")
            J0081.Attributes.Add("onfocus", "this.select();")
            J0082.Attributes.Add("onfocus", "this.select();")
            J0083.Attributes.Add("onfocus", "this.select();")
            J0085.Attributes.Add("onfocus", "this.select();")
            J0086.Attributes.Add("onfocus", "this.select();")
            J0088.Attributes.Add("onfocus", "this.select();")
            J0089.Attributes.Add("onfocus", "this.select();")
            J0091.Attributes.Add("onfocus", "this.select();")
            J0092.Attributes.Add("onfocus", "this.select();")
            J0093.Attributes.Add("onfocus", "this.select();")
            J0095.Attributes.Add("onfocus", "this.select();")
            J0096.Attributes.Add("onfocus", "this.select();")
            J0098.Attributes.Add("onfocus", "this.select();")
            J0099.Attributes.Add("onfocus", "this.select();")
            J0101.Attributes.Add("onfocus", "this.select();")
            J0102.Attributes.Add("onfocus", "this.select();")
            J0103.Attributes.Add("onfocus", "this.select();")
            J0105.Attributes.Add("onfocus", "this.select();")
            J0106.Attributes.Add("onfocus", "this.select();")
            J0108.Attributes.Add("onfocus", "this.select();")
            J0109.Attributes.Add("onfocus", "this.select();")
            J0111.Attributes.Add("onfocus", "this.select();")
            J0112.Attributes.Add("onfocus", "this.select();")
            J0113.Attributes.Add("onfocus", "this.select();")
            J0115.Attributes.Add("onfocus", "this.select();")
            J0116.Attributes.Add("onfocus", "this.select();")
            J0118.Attributes.Add("onfocus", "this.select();")
            J0119.Attributes.Add("onfocus", "this.select();")
            J0121.Attributes.Add("onfocus", "this.select();")
            J0122.Attributes.Add("onfocus", "this.select();")
            J0131.Attributes.Add("onfocus", "this.select();")
            J0132.Attributes.Add("onfocus", "this.select();")
            J0133.Attributes.Add("onfocus", "this.select();")
            J0135.Attributes.Add("onfocus", "this.select();")
            J0136.Attributes.Add("onfocus", "this.select();")
            J0137.Attributes.Add("onfocus", "this.select();")
            J0138.Attributes.Add("onfocus", "this.select();")
            J0139.Attributes.Add("onfocus", "this.select();")
            J0141.Attributes.Add("onfocus", "this.select();")
            J0142.Attributes.Add("onfocus", "this.select();")
            J0143.Attributes.Add("onfocus", "this.select();")
            J0145.Attributes.Add("onfocus", "this.select();")
            J0146.Attributes.Add("onfocus", "this.select();")
            J0147.Attributes.Add("onfocus", "this.select();")
            J0148.Attributes.Add("onfocus", "this.select();")
            J0149.Attributes.Add("onfocus", "this.select();")
            J0151.Attributes.Add("onfocus", "this.select();")
            J0152.Attributes.Add("onfocus", "this.select();")
            J0161.Attributes.Add("onfocus", "this.select();")
            J0162.Attributes.Add("onfocus", "this.select();")
            J0163.Attributes.Add("onfocus", "this.select();")
            J0165.Attributes.Add("onfocus", "this.select();")
            J0166.Attributes.Add("onfocus", "this.select();")
            J0167.Attributes.Add("onfocus", "this.select();")
            J0168.Attributes.Add("onfocus", "this.select();")
            J0169.Attributes.Add("onfocus", "this.select();")
            J0171.Attributes.Add("onfocus", "this.select();")
            J0172.Attributes.Add("onfocus", "this.select();")
            J0173.Attributes.Add("onfocus", "this.select();")
            J0175.Attributes.Add("onfocus", "this.select();")
            J0176.Attributes.Add("onfocus", "this.select();")
            J0177.Attributes.Add("onfocus", "this.select();")
            J0178.Attributes.Add("onfocus", "this.select();")
            J0179.Attributes.Add("onfocus", "this.select();")
            J0181.Attributes.Add("onfocus", "this.select();")
            J0182.Attributes.Add("onfocus", "this.select();")
            J0191.Attributes.Add("onfocus", "this.select();")
            J0192.Attributes.Add("onfocus", "this.select();")
            J0193.Attributes.Add("onfocus", "this.select();")

            ' The header code and name boxes get the same select-on-focus behaviour.
            TCD.Attributes.Add("onfocus", "this.select();")
            TNM.Attributes.Add("onfocus", "this.select();")
            HCD.Attributes.Add("onfocus", "this.select();")
            HNM.Attributes.Add("onfocus", "this.select();")


            ' The codes are zero-padded to 2 and 3 digits, the same widths used in gchkkey.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The name lookups build their WHERE text from the padded codes. If no master row
            ' matches, the last argument is passed as the fallback value shown.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ' The era-style fiscal year label is computed but hidden. Only the heading below is
            ' visible, and it uses the GetWarekiR form of the same date.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度"              ' 処理年度（現在の年号と年度）
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度　" + "療養給付費負担金対象給付費算出表"

            'DB接続    
            Data_Set()


            ' 初期フォーカス
            Dim ctl As Object
            ' The focus search walks only two levels: each top-level page control and its direct
            ' children. A text box nested any deeper is not found.
            Dim obj As Object
            For Each ctl In Page.Controls
                For Each obj In ctl.Controls
                    ' The test compares the exact runtime type name, so a control derived from
                    ' TextBox does not match.
                    If obj.GetType().ToString() = "System.Web.UI.WebControls.TextBox" Then
                        ' Visible and ReadOnly are read through late binding on Object. And
                        ' evaluates both sides, which is harmless here because only TextBox
                        ' instances reach this test.
                        If obj.Visible = True And obj.ReadOnly = False Then
                            obj.Focus()
                            ' Exit For leaves only the inner loop, and the outer loop goes on to
                            ' the next top-level control.
                            Exit For
                        End If
                    End If
                Next obj
            Next ctl


        End If

    End Sub
    '********************************************************************************
    '*    関数名 : Boolean データセット処理                                         *
    '*--------------------------------------------------------------------------------*
    '*  機能 : 検索を行い、DBからデータ取得する                                      *
    '********************************************************************************
    Private Function Data_Set() As Boolean

        'DB関係の宣言
        Dim dr As OdbcDataReader = Nothing
        ' Loads the screen on a connection it opens itself. It returns True when the query ran,
        ' even if no row came back, and returns False after showing the error message.
        Dim sql As String = ""
        Dim db As New OdbcDbIf
        Dim fg_rtn As Boolean = False

        ' The SQL text is built before the connection opens, so an error while building it is
        ' thrown outside the Try.
        sql = Sql_Select_Set()

        ' The Finally block always disposes the reader and disconnects, whether the read succeeded
        ' or failed.
        Try
            'DB接続
            db.Connect("kokuho", "kokuho", "kokuho")

            'DBからデータを取得
            dr = db.ExecuteSql2(sql)

            ' Only the first row is read. With no rows, Gamen_Set is never called and the controls
            ' keep whatever they had before.
            If dr.HasRows = True Then
                dr.Read()

                '画面へのデータセット
                Gamen_Set(dr)

            End If

            ' Success means the query ran without throwing, not that a row was found.
            fg_rtn = True
        Catch oExcept As Exception
            ' The exception is turned into a message box and is not rethrown, so the caller sees
            ' only the False result.
            JMsgBox("Data_Set", oExcept.Message)
        Finally
            'OdbcDataReaderクローズ
            If Not dr Is Nothing Then dr.Dispose()
            '切断
            db.Disconnect()
        End Try
        ' False is returned only on the exception path.
        Return fg_rtn
    End Function

    ''' <summary>
    ''' Same load as the overload above, but on a connection the caller opened. This method neither
    ''' connects nor disconnects, so the caller keeps control of the connection and any transaction
    ''' around it.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        'DB関係の宣言
        Dim dr As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim fg_rtn As Boolean = False
        ' The method name is captured for the error log line.
        Dim _MethodName As String = MethodBase.GetCurrentMethod.Name

        sql = Sql_Select_Set()

        Try

            'DBからデータを取得
            dr = db.ExecuteSql2(sql)

            ' As in the other overload, only the first row reaches Gamen_Set, and an empty result
            ' still counts as success.
            If dr.HasRows = True Then
                dr.Read()

                '画面へのデータセット
                Gamen_Set(dr)

            End If

            'OdbcDataReaderクローズ
            dr.Dispose()
            ' The reader is disposed before this point on success and in the Catch block on
            ' failure, so it is closed once on either path.
            fg_rtn = True
        Catch ex As Exception
            ' The reader is closed before logging so that the caller's connection is free for its
            ' own rollback or cleanup.
            If dr IsNot Nothing Then dr.Dispose()
            Dim _IPAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim _browserInfo As String = Request.Browser.Browser + Request.Browser.Version
            ' The log line records the client address, the browser name and version, the user id,
            ' the page and the method.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, _IPAddress, _browserInfo, guserid, "J07043画", _MethodName, ex.Source, ex.Message))
            ' The error is rethrown so that the caller decides whether to roll back. This overload
            ' never returns False.
            Throw ex
        End Try
        Return fg_rtn
    End Function
    '********************************************************************************
    '*    関数名 : Boolean データ登録_更新（排他制御あり）処理                *
    '*--------------------------------------------------------------------------------*
    '*  機能 : 検索を行い、DBからデータを更新（排他制御あり）する            *
    '********************************************************************************
    Private Function Data_Update() As Boolean

        'DB関係の宣言
        Dim sql As String = ""
        ' Writes the form in its own connection and transaction. It returns True after commit, and
        ' returns False after a rollback and a message box.
        Dim db As New OdbcDbIf
        Dim fg_tran As Boolean = False
        Dim fg_rtn As Boolean = False

        ' The new stamp is written into gupdchk(0) before the Try, so it stays there even if the
        ' update later fails.
        Dim upddate As DateTime

        ' 更新チェックデータ
        upddate = DateTime.Now
        gupdchk(0) = upddate.ToString("yyyy/MM/dd HH:mm:ss") & upddate.Millisecond.ToString("000")
        ' The stamp is 19 characters of date and time plus the millisecond padded to three
        ' digits. Cutting to 20 therefore keeps only the first millisecond digit: 456 ms keeps "4",
        ' and 45 ms and 7 ms keep "0". The string is never shorter than 20, so the cut
        ' cannot fail.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            db.Connect("kokuho", "kokuho", "kokuho")
            ' The flag is set only after Connect succeeds, so the Catch block rolls back and
            ' disconnects only when a connection exists.
            fg_tran = True

            'トランザクション開始
            db.BeginTransaction()

            'SQL文の作成
            sql = Sql_Update_Set_01()

            'DBに書き込み
            If db.ExecuteSql5(sql) = 0 Then
                ' A zero row count means the UPDATE matched nothing. It is treated as another user
                ' having changed the row first, and the Catch block rolls back.
                Throw (New Exception("他のユーザが処理しました。メニューに戻ってください。"))
            End If

            'コミット
            db.CommitTransaction()
            '切断
            db.Disconnect()

            ' 更新チェックデータ
            gupdchk(1) = gupdchk(0)
            ' After commit, both elements hold the new stamp and the array is stored back in
            ' session for the next request.
            Session("UpdChk") = gupdchk

            fg_rtn = True

        Catch oExcept As Exception

            ' When Connect itself failed, there is no transaction to roll back and nothing to
            ' disconnect.
            If fg_tran Then
                'ロールバック
                db.RollbackTransaction()
                '切断
                db.Disconnect()
            End If

            ' The conflict message from the zero-row case, or any database error, is shown to the
            ' user and is not rethrown.
            JMsgBox("Data_Updatet", oExcept.Message)
        End Try
        ' True only when the UPDATE changed at least one row and the commit succeeded.
        Return fg_rtn
    End Function

    ''' <summary>
    ''' Same update on a caller-owned connection. It does not begin, commit or roll back a
    ''' transaction, so the caller commits or rolls back after it returns or throws.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        'DB関係の宣言
        Dim sql As String = ""
        Dim fg_rtn As Boolean = False
        Dim _MethodName As String = MethodBase.GetCurrentMethod.Name
        Dim upddate As DateTime

        ' 更新チェックデータ
        upddate = DateTime.Now
        gupdchk(0) = upddate.ToString("yyyy/MM/dd HH:mm:ss") & upddate.Millisecond.ToString("000")
        ' This is the same 20-character cut as in the other overload, so both overloads produce
        ' stamps in the same format.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            'SQL文の作成
            sql = Sql_Update_Set_01()

            'DBに書き込み
            If db.ExecuteSql5(sql) = 0 Then
                ' A zero row count is raised as the same conflict message. The Catch block below
                ' logs it and passes it on to the caller.
                Throw (New Exception("他のユーザが処理しました。メニューに戻ってください。"))
            End If

            ' 更新チェックデータ
            gupdchk(1) = gupdchk(0)
            ' The session copy is updated as soon as the UPDATE succeeds, even though the caller
            ' has not yet committed.
            Session("UpdChk") = gupdchk

            fg_rtn = True
        Catch ex As Exception
            Dim _IPAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim _browserInfo As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, _IPAddress, _browserInfo, guserid, "J07043画", _MethodName, ex.Source, ex.Message))
            ' The exception is rethrown so that the caller can roll back. This overload reports
            ' failure only by exception.
            Throw ex
        End Try
        ' False is never returned, because every failure throws.
        Return fg_rtn
    End Function

End Class
