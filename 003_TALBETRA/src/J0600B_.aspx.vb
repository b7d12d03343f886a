' Serves the entry screen for the form 6-B amounts of one insurer and fiscal year. The row's key
' comes from session parameters, and the table, insurer-number range and formula PDF name come
' from protected fields. Page_Load restores session state and, on first load only, sets up the
' controls and fills them through Data_Set, Sql_Select_Set and Gamen_Set. Registration runs
' Gamen_Check, then opens one transaction for Data_Update, the overridable 登録更新 and a reload over
' the same connection. The UPDCHK stamp kept in gupdchk and Session("UpdChk") makes the update
' fail if the row changed since it was read. The check button marks fields that have error
' records, and the back button either finishes or cancels the entry before returning to the menu.
Imports System.Web.UI.WebControls

Public Class J0600B画
    Inherits System.Web.UI.Page

    Dim guserid As String                        'ユーザＩＤ
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer       'ユーザー所属
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date                    '処理年月
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    ''' <summary>
    ''' Return URL for the back button; an empty value sends the user to JMENU1.aspx instead.
    ''' </summary>
    Dim gmenu As String                     '前処理接続保持

    Dim gikbn1 As Integer                   '画面クリア
    Dim gikbn2 As Integer                   '画面クリア
    Dim gikbn3 As Integer                   '画面クリア
        '選択項目取得
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    ''' <summary>
    ''' Built in Page_Load as year of gﾈﾝﾄﾞ, yyyyMM of gﾈﾝｹﾞﾂ, TCD in 2 digits, HCD in 3 and gdiv in
    ''' 2. For 2020, 2021-03, 5, 12 and 1 that gives "20202021030501201", 17 characters.
    ''' </summary>
    Dim gchkkey As String                    '入力項目チェックキー
    ''' <summary>
    ''' Update-check stamps: index 0 holds the stamp the pending UPDATE writes, index 1 the UPDCHK
    ''' value last read or written, and index 2 is only saved and restored. Instance fields are
    ''' rebuilt on every request, so the array travels between postbacks through Session("UpdChk").
    ''' </summary>
    Dim gupdchk() As String = {"", "", "", "", "", "", "", "", ""}

    ''' <summary>
    ''' Shared helper for master lookups, wareki (Japanese era) date text and log writing.
    ''' </summary>
    Dim cm As New ClsCommon
    'パラメータ
    Dim pm As New ClsCommon.Param_Struct

    ' 入力する表と保険者番号の範囲、計算式の PDF。様式６－Ｂの県の画面 J0600B公画（市町村計 999）はこのクラスを継ぎ、
    ' これらと登録時の更新処理、戻るを替える
    Protected g入力表 As String = "JISY07001C"
    ''' <summary>
    ''' SQL fragment appended after "HCD ". For HCD 12 the WHERE clause reads "HCD = 12 and HCD
    ''' between 001 and 299", so an insurer outside the range finds no row to show or update.
    ''' </summary>
    Protected gHCD範囲 As String = "between 001 and 299"
    ''' <summary>
    ''' Base name of the formula PDF opened by 仕様ボタン_Click.
    ''' </summary>
    Protected g計算式 As String = "J06000B"

    ''' <summary>
    ''' Runs inside the registration transaction, after Data_Update has written the row and before
    ''' Data_Set reloads it, using the connection the ClsKousin instance was built with.
    ''' </summary>
    Protected Overridable Sub 登録更新(ByVal cKousin As ClsKousin)
        cKousin.J0600B更(0)
    End Sub


    ''' <summary>
    ''' Every request copies the session parameters into fields and restores the update stamps.
    ''' Control setup and the database read happen only on the first load, so postbacks keep the
    ''' user's edits from view state.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load



        If Session("Param") Is Nothing Then
            ' Response.Redirect ends the response here, so the lines below never run without a
            ' session.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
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
        ' Example: fiscal 2020, month 2021-03, TCD 5, HCD 12, gdiv 1 produce "2020" & "202103" &
        ' "05" & "012" & "01".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        '更新チェック用のデータをセッションより復元
        If Session("UpdChk") IsNot Nothing Then
            ' Without this, a postback would start with empty stamps and the UPDATE's UPDCHK
            ' condition would match nothing.
            gupdchk = DirectCast(Session("UpdChk"), String())
        End If


        ' OnClientClick also serves as a flag. 戻るボタン_Click treats an empty value as "registered or
        ' read-only" and anything else as "cancel the entry".
        If Not IsPostBack Then
            '戻る確認メッセージ設定
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            '更新権限なしの場合の処理
            If pm.gLock = 1 Then
                '登録・チェックボタン非表示
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            NENDO.Visible = False
            ' These five fields are filled only from the database. Gamen_Check does not parse
            ' them, and Sql_Update_Set_01 writes them back exactly as they were loaded.
            J5225.ReadOnly = True
            J5264.ReadOnly = True
            J5214.ReadOnly = True
            J5303.ReadOnly = True
            J5313.ReadOnly = True


            ' Selecting all text on focus lets a typed value replace the formatted amount at once.
            J5222.Attributes.Add("onfocus", "this.select();")
            J5223.Attributes.Add("onfocus", "this.select();")
            J5225.Attributes.Add("onfocus", "this.select();")
            J5241.Attributes.Add("onfocus", "this.select();")
            J5252.Attributes.Add("onfocus", "this.select();")
            J5264.Attributes.Add("onfocus", "this.select();")
            J5211.Attributes.Add("onfocus", "this.select();")
            J5212.Attributes.Add("onfocus", "this.select();")
            J5214.Attributes.Add("onfocus", "this.select();")
            J5301.Attributes.Add("onfocus", "this.select();")
            J5302.Attributes.Add("onfocus", "this.select();")
            J5303.Attributes.Add("onfocus", "this.select();")
            J5311.Attributes.Add("onfocus", "this.select();")
            J5312.Attributes.Add("onfocus", "this.select();")
            J5313.Attributes.Add("onfocus", "this.select();")

            '年月
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"

            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　　療養給付費等負担金対象費用額内訳表（市町村分）"



            ' Zero-padded for display, e.g. 5 becomes "05" and HCD 12 becomes "012". The same text
            ' is placed in the lookup conditions.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            'データ...
            Call Data_Set()

            '最初のテキストボックスにフォーカスを設定します。
            For Each ctrl1 As Object In Me.Page.Controls
                ' Walks the page controls two levels deep and focuses an editable, visible
                ' TextBox. Exit For leaves only the inner loop, so a later container holding such
                ' a box calls Focus again.
                For Each ctrl2 As Object In ctrl1.Controls
                    If ctrl2.GetType().ToString() = "System.Web.UI.WebControls.TextBox" Then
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
    ''' Reads the row on its own connection. It returns True even when no row exists; on an error it
    ''' shows an alert and returns False. The Finally block disposes the reader and disconnects on
    ''' both paths.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim Rd As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim objDB As New OdbcDbIf

        Data_Set = False

        strSQL = Sql_Select_Set()           'Select文を取得

        Try
            'コネクションの生成
            objDB.Connect("kokuho", "kokuho", "kokuho", -1)
            'データリーダーに取得
            Rd = objDB.ExecuteSql2(strSQL, -1)

            ' With no row, the fields keep their markup values and gupdchk keeps whatever the
            ' session held.
            If Rd.HasRows Then      'データがある場合True,ない場合False
                Rd.Read() 'データリーダーから１行読込
                '画面項目に取得データをセット
                Call Gamen_Set(Rd)
            End If

            Return True

        Catch ex As Exception
            ' The alert is registered for the client; control then falls through to Finally and
            ' the function result stays False.
            Call JMsgBox("Data_Set", ex.Message)
        Finally
            If Not Rd Is Nothing Then Rd.Dispose()
            objDB.Disconnect()
        End Try

    End Function

    ''' <summary>
    ''' Reload used inside the registration transaction. It runs on the caller's connection and does
    ''' not disconnect it. Errors are logged and rethrown so 登録ボタン_Click can roll back.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        Dim Rd As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim objDB As OdbcDbIf = db
        Dim bSts As Boolean = False
        Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name


        strSQL = Sql_Select_Set()           'Select文を取得

        Try
            'データリーダーに取得
            Rd = objDB.ExecuteSql2(strSQL, -1)

            If Rd.HasRows Then      'データがある場合True,ない場合False
                Rd.Read() 'データリーダーから１行読込
                '画面項目に取得データをセット
                Call Gamen_Set(Rd)
            End If

            Rd.Dispose()

            bSts = True

        Catch ex As Exception
            Dim usrAddr As String = Web.HttpContext.Current.Request.UserHostAddress
            Dim usrBrowser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, usrAddr, usrBrowser, guserid, "J0600B画", strMethodName, ex.Source, ex.Message))
            ' Rethrowing sends the failure to the caller's Catch block, which restores the stamps
            ' and rolls back the transaction.
            Throw ex
        End Try
        Return bSts

    End Function


    ''' <summary>
    ''' Writes the screen values with a fresh UPDCHK stamp, matching only a row whose UPDCHK still
    ''' equals gupdchk(1).
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim strSQL As String = ""
        Dim objDB As OdbcDbIf = db
        Dim bSts As Boolean = False
        Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name


        ' One DateTime.Now value is read so that the seconds and milliseconds in the stamp come
        ' from the same moment.
        Dim NOWDAY As DateTime = DateTime.Now

        ' "yyyy/MM/dd HH:mm:ss" is 19 characters, and the millisecond integer is appended padded
        ' to 3 digits.
        gupdchk(0) = NOWDAY.ToString("yyyy/MM/dd HH:mm:ss") & NOWDAY.Millisecond.ToString("000")
        ' Keeps one millisecond digit, the tenths. 345 ms adds "3", 7 ms adds "0" and 700 ms adds "7".
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            strSQL = Sql_Update_Set_01()        'Update文を取得
            'Updateの実行
            If objDB.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            Else
                ' The new stamp becomes the expected value for the next update, and it is stored
                ' at once so later requests see it.
                gupdchk(1) = gupdchk(0)
                Session("UpdChk") = gupdchk
                bSts = True
            End If


        Catch ex As Exception
            Dim usrAddr As String = Web.HttpContext.Current.Request.UserHostAddress
            Dim usrBrowser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, usrAddr, usrBrowser, guserid, "J0600B画", strMethodName, ex.Source, ex.Message))
            Throw ex
        End Try

        Return bSts

    End Function
    '--------------------------------------------------------------+
    '   機能：データのチェック                                     |
    '       引数：なし                                              |
    '       戻値：なし                                              |
    '       機能：                                                 |
    '--------------------------------------------------------------+
    Private Function Data_Check() As Boolean
        '       必須コントロールのチェック                              |
        'ミスコード
        Data_Check = False

        ' Check routine for the check button. ClsCheck is given the same year, month, prefecture,
        ' insurer and gdiv, then its delete, check and create steps run in order. Fields are then
        ' marked from HJERR rows whose 正誤 is '△'. It opens the error print window and returns True
        ' unless an exception produces an alert.
        Dim Ｃｌs As New ClsCheck           'エラーチェッククラス生成

        Ｃｌs.Open()
        Ｃｌs.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        Ｃｌs.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        Ｃｌs.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ   '処理年月
        Ｃｌs.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ   '年度
        Ｃｌs.gdiv = gdiv
        ' Holds the first marked field. Later matches keep the earlier choice.
        Dim focusTextBox As TextBox = Nothing

        ' All eight marks are cleared first, so a field fixed since the last check loses its
        ' "CHK".
        Try

            'ミスチェックエラーリストクリア処理
            J5241MK.Text = ""
            J5252MK.Text = ""
            J5211MK.Text = ""
            J5212MK.Text = ""
            J5301MK.Text = ""
            J5311MK.Text = ""
            J5302MK.Text = ""
            J5312MK.Text = ""

            focusTextBox = Nothing

            Ｃｌs.HJERR削()

            Ｃｌs.HJERRW削()                               '2020/03/26

            Ｃｌs.J0600BCHK(0)

            Ｃｌs.HJERR作(12)


            'ミスチェックリストマーキング
            If Ｃｌs.Exist(1, "EJ06B07", "HJERR", "ERRCD", "正誤 = '△' ") = True Then    'ミスコード
                ' The checks run in the order J5241, J5252, J5211, J5212, J5301, J5302, J5311,
                ' J5312, and that order decides which marked field gets focus.
                J5241MK.Text = "CHK"  '正確チェック
                If focusTextBox Is Nothing Then focusTextBox = J5241
            End If

            If Ｃｌs.Exist(1, "EJ06B14", "HJERR", "ERRCD", "正誤 = '△' ") = True Then    'ミスコード
                J5252MK.Text = "CHK"  '正確チェック
                If focusTextBox Is Nothing Then focusTextBox = J5252
            End If

            If Ｃｌs.Exist(1, "EJ06B03", "HJERR", "ERRCD", "正誤 = '△' ") = True Then    'ミスコード
                J5211MK.Text = "CHK"  '正確チェック
                If focusTextBox Is Nothing Then focusTextBox = J5211
            End If

            If Ｃｌs.Exist(1, "EJ06B04", "HJERR", "ERRCD", "正誤 = '△' ") = True Then    'ミスコード
                J5212MK.Text = "CHK"  '正確チェック
                If focusTextBox Is Nothing Then focusTextBox = J5212
            End If

            If Ｃｌs.Exist(1, "EJ06B12", "HJERR", "ERRCD", "正誤 = '△' ") = True Then    'ミスコード
                J5301MK.Text = "CHK"  '正確チェック
                If focusTextBox Is Nothing Then focusTextBox = J5301
            End If

            If Ｃｌs.Exist(1, "EJ06B17", "HJERR", "ERRCD", "正誤 = '△' ") = True Then    'ミスコード
                J5302MK.Text = "CHK"  '正確チェック
                If focusTextBox Is Nothing Then focusTextBox = J5302
            End If

            If Ｃｌs.Exist(1, "EJ06B13", "HJERR", "ERRCD", "正誤 = '△' ") = True Then    'ミスコード
                J5311MK.Text = "CHK"  '正確チェック
                If focusTextBox Is Nothing Then focusTextBox = J5311
            End If

            If Ｃｌs.Exist(1, "EJ06B18", "HJERR", "ERRCD", "正誤 = '△' ") = True Then    'ミスコード
                J5312MK.Text = "CHK"  '正確チェック
                If focusTextBox Is Nothing Then focusTextBox = J5312
            End If


            ' Stays Nothing when no error code matched, so focus is left unchanged.
            If (focusTextBox IsNot Nothing) Then
                focusTextBox.Focus()
            End If


            ' pm is a copy taken from the session, so the changed gikbn1 must be written back to
            ' persist.
            pm.gikbn1 = 2
            Session("Param") = pm

            'PrintAction
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")


            ' Reached only after the print window script is registered; any exception above skips
            ' it.
            Data_Check = True

        Catch ex As Exception
            ' Finally still closes ClsCheck after the alert.
            Call JMsgBox("Data_Check", ex.Message)
        Finally

            Ｃｌs.Close()
        End Try

    End Function
    ''' <summary>
    ''' Builds the SELECT for the one row keyed by year, prefecture and insurer, limited by gHCD範囲.
    ''' The UPDCHK column is read with the amounts for the update check.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Sql_Select_Set = ""
        Sql_Select_Set = "select "
        Sql_Select_Set = Sql_Select_Set & " tb1.NENDO as tb1_NENDO"
        Sql_Select_Set = Sql_Select_Set & ",tb1.TCD as tb1_TCD"
        Sql_Select_Set = Sql_Select_Set & ",tb1.HCD as tb1_HCD"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J5222 as tb1_J5222"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J5211 as tb1_J5211"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J5212 as tb1_J5212"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J5223 as tb1_J5223"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J5241 as tb1_J5241"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J5301 as tb1_J5301"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J5311 as tb1_J5311"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J5252 as tb1_J5252"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J5302 as tb1_J5302"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J5312 as tb1_J5312"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J5225 as tb1_J5225"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J5264 as tb1_J5264"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J5214 as tb1_J5214"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J5303 as tb1_J5303"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J5313 as tb1_J5313"
        Sql_Select_Set = Sql_Select_Set & ",tb1.UPDCHK as tb1_UPDCHK"

        Sql_Select_Set = Sql_Select_Set & " from " & g入力表 & " as tb1"
        ' gﾈﾝﾄﾞ is converted to text by VB's implicit Date-to-String conversion. The UPDATE and
        ' the DELETE use the same conversion, so their NENDO conditions match this one.
        Sql_Select_Set = Sql_Select_Set & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        Sql_Select_Set = Sql_Select_Set & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        Sql_Select_Set = Sql_Select_Set & "  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        Sql_Select_Set = Sql_Select_Set & " and  tb1.HCD " & gHCD範囲
        Sql_Select_Set = Sql_Select_Set & ";"

        Return Sql_Select_Set
    End Function
    ''' <summary>
    ''' Copies the read row into the fields. A NULL amount shows as "0", and a value such as 1234567
    ''' shows as "1,234,567". It also records the row's UPDCHK as the expected stamp.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As Odbc.OdbcDataReader) As Boolean


        ' IIf evaluates both branches, so String.Format also runs on a NULL value; its result is
        ' simply discarded.
        J5222.Text = IIf(Not IsDBNull(Rd("tb1_J5222")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5222")), "0")
        J5223.Text = IIf(Not IsDBNull(Rd("tb1_J5223")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5223")), "0")
        J5225.Text = IIf(Not IsDBNull(Rd("tb1_J5225")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5225")), "0")
        J5241.Text = IIf(Not IsDBNull(Rd("tb1_J5241")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5241")), "0")
        J5252.Text = IIf(Not IsDBNull(Rd("tb1_J5252")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5252")), "0")
        J5264.Text = IIf(Not IsDBNull(Rd("tb1_J5264")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5264")), "0")
        J5211.Text = IIf(Not IsDBNull(Rd("tb1_J5211")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5211")), "0")
        J5212.Text = IIf(Not IsDBNull(Rd("tb1_J5212")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5212")), "0")
        J5214.Text = IIf(Not IsDBNull(Rd("tb1_J5214")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5214")), "0")
        J5301.Text = IIf(Not IsDBNull(Rd("tb1_J5301")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5301")), "0")
        J5302.Text = IIf(Not IsDBNull(Rd("tb1_J5302")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5302")), "0")
        J5303.Text = IIf(Not IsDBNull(Rd("tb1_J5303")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5303")), "0")
        J5311.Text = IIf(Not IsDBNull(Rd("tb1_J5311")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5311")), "0")
        J5312.Text = IIf(Not IsDBNull(Rd("tb1_J5312")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5312")), "0")
        J5313.Text = IIf(Not IsDBNull(Rd("tb1_J5313")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5313")), "0")

        Text006.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度老人保健拠出金"
        Text005.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"

        Text003.Text = "(" & cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度単年度分)"
        ' Labels for adjustment amounts two years back: fiscal 2020 produces the wareki text for
        ' 2018.
        Text004.Text = "(" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年度精算額･調整金額)"

        Text001.Text = "(" & cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度単年度分)"
        Text002.Text = "(" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年度精算額･調整金額)"


        Text007.Text = "(" & cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度単年度分)"
        Text009.Text = "(" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年度精算額･調整金額)"

        Text008.Text = "(" & cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度単年度分)"
        Text010.Text = "(" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年度精算額･調整金額)"


        ' Clearing index 0 and storing the read UPDCHK in index 1 is what lets a later Data_Update
        ' match this row.
        gupdchk(0) = ""
        gupdchk(1) = Rd("tb1_UPDCHK")
        Session("UpdChk") = gupdchk
        Return True
    End Function
    ''' <summary>
    ''' Normalizes and validates the ten editable amount fields. Each is converted to half-width, a
    ''' value that does not parse is replaced by 0, and a valid one is reformatted. The first
    ''' failing field gets focus, one alert is shown and False is returned.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        Dim MaxItem As Int16 = 1           'エラーの場合 (MAXITEM - 1)= エラーのコントロールの個数

        Gamen_Check = True

        Dim bErr As Boolean = False
        Dim focusTextBox As TextBox = Nothing
        ' StrConv with vbNarrow turns full-width digits into half-width, so "１２３" becomes "123"
        ' before parsing.
        J5222.Text = StrConv(J5222.Text, vbNarrow)
        ' Decimal.TryParse in the current culture accepts group separators, so a redisplayed
        ' "1,234" passes again.
        If Not Decimal.TryParse(J5222.Text, Nothing) Then
            ' Every bad field is zeroed, but only the first one in check order is kept for focus.
            J5222.Text = 0
            If Not bErr Then
                bErr = True
                focusTextBox = J5222
            End If
        Else
            ' The format shows no fraction, so an entry of 1234.6 is displayed as "1,235".
            J5222.Text = String.Format("{0:###,###,###,##0}", CDec(J5222.Text))
        End If

        J5223.Text = StrConv(J5223.Text, vbNarrow)
        If Not Decimal.TryParse(J5223.Text, Nothing) Then
            J5223.Text = 0
            If Not bErr Then
                bErr = True
                focusTextBox = J5223
            End If
        Else
            J5223.Text = String.Format("{0:###,###,###,##0}", CDec(J5223.Text))
        End If

        J5241.Text = StrConv(J5241.Text, vbNarrow)
        If Not Decimal.TryParse(J5241.Text, Nothing) Then
            J5241.Text = 0
            If Not bErr Then
                bErr = True
                focusTextBox = J5241
            End If
        Else
            J5241.Text = String.Format("{0:###,###,###,##0}", CDec(J5241.Text))
        End If

        J5252.Text = StrConv(J5252.Text, vbNarrow)
        If Not Decimal.TryParse(J5252.Text, Nothing) Then
            J5252.Text = 0
            If Not bErr Then
                bErr = True
                focusTextBox = J5252
            End If
        Else
            J5252.Text = String.Format("{0:###,###,###,##0}", CDec(J5252.Text))
        End If

        J5211.Text = StrConv(J5211.Text, vbNarrow)
        If Not Decimal.TryParse(J5211.Text, Nothing) Then
            J5211.Text = 0
            If Not bErr Then
                bErr = True
                focusTextBox = J5211
            End If
        Else
            J5211.Text = String.Format("{0:###,###,###,##0}", CDec(J5211.Text))
        End If

        J5212.Text = StrConv(J5212.Text, vbNarrow)
        If Not Decimal.TryParse(J5212.Text, Nothing) Then
            J5212.Text = 0
            If Not bErr Then
                bErr = True
                focusTextBox = J5212
            End If
        Else
            J5212.Text = String.Format("{0:###,###,###,##0}", CDec(J5212.Text))
        End If

        J5301.Text = StrConv(J5301.Text, vbNarrow)
        If Not Decimal.TryParse(J5301.Text, Nothing) Then
            J5301.Text = 0
            If Not bErr Then
                bErr = True
                focusTextBox = J5301
            End If
        Else
            J5301.Text = String.Format("{0:###,###,###,##0}", CDec(J5301.Text))
        End If

        J5302.Text = StrConv(J5302.Text, vbNarrow)
        If Not Decimal.TryParse(J5302.Text, Nothing) Then
            J5302.Text = 0
            If Not bErr Then
                bErr = True
                focusTextBox = J5302
            End If
        Else
            J5302.Text = String.Format("{0:###,###,###,##0}", CDec(J5302.Text))
        End If

        J5311.Text = StrConv(J5311.Text, vbNarrow)
        If Not Decimal.TryParse(J5311.Text, Nothing) Then
            J5311.Text = 0
            If Not bErr Then
                bErr = True
                focusTextBox = J5311
            End If
        Else
            J5311.Text = String.Format("{0:###,###,###,##0}", CDec(J5311.Text))
        End If

        J5312.Text = StrConv(J5312.Text, vbNarrow)
        If Not Decimal.TryParse(J5312.Text, Nothing) Then
            J5312.Text = 0
            If Not bErr Then
                bErr = True
                focusTextBox = J5312
            End If
        Else
            J5312.Text = String.Format("{0:###,###,###,##0}", CDec(J5312.Text))
        End If

        ' focusTextBox is always set whenever bErr is True, because both are assigned together at
        ' the first failure.
        If bErr Then
            Call JMsgBox("データチェック", "入力内容を確認して下さい。")
            focusTextBox.Focus()
            Gamen_Check = False
        End If

    End Function
    ''' <summary>
    ''' Builds the guarded UPDATE. Every amount is read back from the field text, so Gamen_Check
    ''' must already have normalized the editable fields.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String

        Sql_Update_Set_01 = "UPDATE " & g入力表 & " SET "
        ' Decimal.Parse drops the display formatting: "1,234" becomes 1234 in the SQL text.
        Sql_Update_Set_01 = Sql_Update_Set_01 & " J5222 =  " & Decimal.Parse(J5222.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J5223 =  " & Decimal.Parse(J5223.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J5225 =  " & Decimal.Parse(J5225.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J5241 =  " & Decimal.Parse(J5241.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J5252 =  " & Decimal.Parse(J5252.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J5264 =  " & Decimal.Parse(J5264.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J5211 =  " & Decimal.Parse(J5211.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J5212 =  " & Decimal.Parse(J5212.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J5214 =  " & Decimal.Parse(J5214.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J5301 =  " & Decimal.Parse(J5301.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J5302 =  " & Decimal.Parse(J5302.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J5303 =  " & Decimal.Parse(J5303.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J5311 =  " & Decimal.Parse(J5311.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J5312 =  " & Decimal.Parse(J5312.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J5313 =  " & Decimal.Parse(J5313.Text).ToString
        ' New stamp from gupdchk(0), assigned in Data_Update before this text is built.
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",UPDCHK = '" & gupdchk(0) & "'"

        Sql_Update_Set_01 = Sql_Update_Set_01 & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & "  and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        Sql_Update_Set_01 = Sql_Update_Set_01 & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        Sql_Update_Set_01 = Sql_Update_Set_01 & " and  HCD " & gHCD範囲
        ' Optimistic check: the row is changed only if its UPDCHK still equals the value last read
        ' or written by this screen.
        Sql_Update_Set_01 = Sql_Update_Set_01 & " AND UPDCHK = '" & gupdchk(1) & "'"
        Sql_Update_Set_01 = Sql_Update_Set_01 & ";"
    End Function

    ''' <summary>
    ''' Only runs the check; nothing on the screen is saved here.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ﾁｪｯｸボタン.Click

        Data_Check()

    End Sub

    ''' <summary>
    ''' Registration: validate, then update, run the hook, reload and commit in one transaction. On
    ''' any failure it rolls back, restores the stamps and shows the error.
    ''' </summary>
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 登録ボタン.Click
        Dim objDB As New OdbcDbIf
        Dim chkParam() As String = {String.Empty, String.Empty, String.Empty}

        Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        '入力項目チェック
        If Gamen_Check() = False Then
            Exit Sub
        End If

        ' Copies the stamps before Data_Update changes them, so a rollback can restore the state
        ' that matches the database.
        chkParam(0) = gupdchk(0)
        chkParam(1) = gupdchk(1)
        chkParam(2) = gupdchk(2)

        Try

            'コネクションの生成
            objDB.Connect("kokuho", "kokuho", "kokuho", -1)
            'トランザクション開始
            objDB.BeginTransaction()

            'レコードの登録
            Call Data_Update(objDB)

            ' The update class is built on the same connection that holds the open transaction.
            Dim cKousin As New ClsKousin(objDB)
            cKousin.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            cKousin.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            cKousin.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            Call 登録更新(cKousin)

            ' The reload refreshes the fields and sets gupdchk(1) to the stamp just written, so a
            ' second registration without leaving the page still matches.
            Call Data_Set(objDB)

            'トランザクションコミット
            objDB.CommitTransaction()
            '戻る確認メッセージクリア
            戻るボタン.OnClientClick = ""

            ' Clearing 戻るボタン.OnClientClick just before this line makes the back button take its
            ' "registered" branch and skip the confirm prompt.
            Call JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        Catch ex As Exception

            ' Index 0 is cleared rather than restored. Index 1 goes back to the pre-update stamp,
            ' because the rollback undid the new one.
            gupdchk(0) = String.Empty
            gupdchk(1) = chkParam(1)
            gupdchk(2) = chkParam(2)
            Session("UpdChk") = gupdchk
            'ロールバック
            objDB.RollbackTransaction()

            Dim usrAddr As String = Web.HttpContext.Current.Request.UserHostAddress
            Dim usrBrowser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, usrAddr, usrBrowser, guserid, "J0600B画", strMethodName, ex.Source, ex.Message))

            Call JMsgBox(strMethodName, ex.Message)

        Finally
            '切断処理
            objDB.Disconnect()
        End Try
    End Sub

    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 仕様ボタン.Click
        ' Fiscal year 2020 with the base name J06000B opens "PDF/J06000B_2020.pdf".
        Window_Open("PDF/" & g計算式 & "_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    ''' <summary>
    ''' Leaves the screen. A read-only user is redirected at once. A registered entry runs the
    ''' ClsJan call and logs completion. Otherwise it may delete the row, logs a cancel, and then
    ''' redirects.
    ''' </summary>
    Protected Overridable Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 戻るボタン.Click
        '更新権限なしの場合の処理
        If pm.gLock = 1 Then
            ' Response.Redirect ends the response, so a read-only user never reaches the branches
            ' below.
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' Empty means the entry was registered on this page; first-load setup left the confirm
        ' text in place otherwise.
        If 戻るボタン.OnClientClick = "" Then

            Dim Cs001 As New ClsJan

            ' Called only on the registered path; the numeric arguments are passed as they stand.
            Call Cs001.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式第６－Ｂ", "")

        Else
            Dim objDB As New OdbcDbIf

            Dim SQL As String
            ' Removes the row for this year, prefecture and insurer from JISY07001C regardless of
            ' gHCD範囲.
            SQL = "Delete From JISY07001C Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' The DELETE runs only when Refer2 returns 0 for FLG41 of this year, prefecture and
            ' insurer. Otherwise the row stays and only the cancel log is written.
            If cm.Refer2("実績有無表", "FLG41", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                objDB.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    objDB.ExecuteSql5(SQL, -1)
                Finally
                    objDB.Disconnect()
                    objDB.Dispose()
                End Try
            End If

            ' The cancel log entry is written whether or not the row was deleted.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式第６－Ｂ（キャンセル）", "")
        End If

        ' Both the registered and cancel paths end here; gmenu overrides the default menu.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    ''' <summary>
    ''' Opens a client window by registering a startup script.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")

        Dim rnd As New Random()
        ' Next(99999) yields 0 to 99998, shown as five digits (42 gives "Key00042"). Registration
        ' ignores a repeated key, and the random part lets several windows in one response each
        ' get a key.
        Dim key As Integer = rnd.Next(99999)

        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & key.ToString("00000"),
            "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")

    End Sub

    ''' <summary>
    ''' Shows a browser alert built from a title and a message.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)

        ' CR, LF and both quote characters are stripped so the message cannot end the
        ' single-quoted JavaScript literal it is placed in.
        pMsg2 = pMsg2.Replace(ControlChars.Cr, "").Replace(ControlChars.Lf, "").Replace("'", "").Replace("""", "")
        ' The fixed key "Mess1" means only the first JMsgBox call in a response is registered;
        ' later calls in the same response add nothing.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub

End Class
