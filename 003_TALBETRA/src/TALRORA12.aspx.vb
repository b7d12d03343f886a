' Serves an ASP.NET entry screen for one JISNC12 row, keyed by NENDO, TCD and HCD values taken
' from the session parameter structure. On first display, Page_Load loads the row through
' Data_Set, Sql_Select_Set and Gamen_Set. The register button checks and normalises the boxes with
' Gamen_Check. It then runs, in one transaction, the UPDATE built by Sql_Update_Set_01,
' ClsKousin.TALRORA12更 and a reload, and commits only if none of them throws. Concurrent saves are
' detected by an UPDCHK stamp kept between requests in the session array UpdChk, and the back
' button either logs a finished entry or deletes the row on cancel before returning to the menu.
Imports System.Data.Odbc

Public Class TALRORA12画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' User id from the session parameters; it is written into every error log line and into both
    ''' Log_Put entries of the back button.
    ''' </summary>
    Private guserid As String

    ''' <summary>
    ''' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are the TCD and HCD values that every query on this page
    ''' filters on, and gﾈﾝﾄﾞ supplies NENDO. Page fields do not survive between postbacks, so
    ''' Page_Load copies them again from pm on each request.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer

    ''' <summary>
    ''' Return URL for the back button; when it is empty, the button goes to JMENU1.aspx instead.
    ''' </summary>
    Private gmenu As String

    Private cm As New ClsCommon  '共通クラス
    ''' <summary>
    ''' Filled from Session("Param") in Page_Load; Data_Check changes gikbn1 on it and stores it
    ''' back into the session before opening the print window.
    ''' </summary>
    Private pm As ClsCommon.Param_Struct   'パラメータ
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String
    ''' <summary>
    ''' Concurrency stamps shared with the session key UpdChk. Index 0 holds the stamp a pending
    ''' UPDATE will write and is empty after a load. Index 1 holds the stamp the row is expected to
    ''' carry now. Index 2 is carried unchanged through a failed registration.
    ''' </summary>
    Private gupdchk(8) As String

    ''' <summary>
    ''' [イベント]ページロード
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' A missing Param entry is treated as a timed-out session. Response.Redirect with one
        ' argument ends the response, so nothing below runs for such a request.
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
        ' Concatenates the year of gﾈﾝﾄﾞ, the year and month of gﾈﾝｹﾞﾂ, and zero-padded codes. For
        ' example, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ 5, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 12 and gdiv 3 add "05", "012" and "03", giving a
        ' 17-character key in all.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Restores the stamps saved by Gamen_Set or Data_Update on an earlier request. Without
        ' this, the UPDATE's WHERE UPDCHK clause would compare against an empty stamp in the
        ' freshly declared array.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = Session("UpdChk")
        End If


        ' The initial setup runs only on the first request. On postbacks the boxes keep the user's
        ' input, so Data_Set is not repeated and cannot overwrite unsaved edits.
        If Not IsPostBack Then

            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' When pm.gLock is 1 the screen is view-only: saving and checking are hidden, the back
            ' button skips the unsaved-data confirm, and 戻るボタン_Click redirects straight away.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            ' The five J?019 boxes are display-only and Gamen_Check does not validate them.
            ' Sql_Update_Set_01 still writes their text back through Decimal.Parse, so they depend
            ' on holding the formatted number or "0" that Gamen_Set puts there.
            J1019.ReadOnly = True
            J6019.ReadOnly = True
            J2019.ReadOnly = True
            J3019.ReadOnly = True
            J4019.ReadOnly = True

            ' Selecting the whole value on focus lets a typed number replace the formatted one
            ' instead of being inserted into it.
            J1014.Attributes.Add("onfocus", "this.select();")
            J1015.Attributes.Add("onfocus", "this.select();")
            J1016.Attributes.Add("onfocus", "this.select();")
            J1017.Attributes.Add("onfocus", "this.select();")
            J1040.Attributes.Add("onfocus", "this.select();")
            J1018.Attributes.Add("onfocus", "this.select();")
            J1041.Attributes.Add("onfocus", "this.select();")
            J1019.Attributes.Add("onfocus", "this.select();")
            J1042.Attributes.Add("onfocus", "this.select();")
            J6014.Attributes.Add("onfocus", "this.select();")
            J6015.Attributes.Add("onfocus", "this.select();")
            J6016.Attributes.Add("onfocus", "this.select();")
            J6017.Attributes.Add("onfocus", "this.select();")
            J6040.Attributes.Add("onfocus", "this.select();")
            J6018.Attributes.Add("onfocus", "this.select();")
            J6041.Attributes.Add("onfocus", "this.select();")
            J6019.Attributes.Add("onfocus", "this.select();")
            J2014.Attributes.Add("onfocus", "this.select();")
            J2015.Attributes.Add("onfocus", "this.select();")
            J2016.Attributes.Add("onfocus", "this.select();")
            J2017.Attributes.Add("onfocus", "this.select();")
            J2040.Attributes.Add("onfocus", "this.select();")
            J2018.Attributes.Add("onfocus", "this.select();")
            J2041.Attributes.Add("onfocus", "this.select();")
            J2019.Attributes.Add("onfocus", "this.select();")
            J3014.Attributes.Add("onfocus", "this.select();")
            J3015.Attributes.Add("onfocus", "this.select();")
            J3016.Attributes.Add("onfocus", "this.select();")
            J3017.Attributes.Add("onfocus", "this.select();")
            J3040.Attributes.Add("onfocus", "this.select();")
            J3018.Attributes.Add("onfocus", "this.select();")
            J3041.Attributes.Add("onfocus", "this.select();")
            J3019.Attributes.Add("onfocus", "this.select();")
            J4014.Attributes.Add("onfocus", "this.select();")
            J4015.Attributes.Add("onfocus", "this.select();")
            J4016.Attributes.Add("onfocus", "this.select();")
            J4017.Attributes.Add("onfocus", "this.select();")
            J4040.Attributes.Add("onfocus", "this.select();")
            J4018.Attributes.Add("onfocus", "this.select();")
            J4041.Attributes.Add("onfocus", "this.select();")
            J4019.Attributes.Add("onfocus", "this.select();")
            J7014.Attributes.Add("onfocus", "this.select();")
            '/// 初期表示 /////////////////////////////////////////////////////////////////////////////////
            '画面名
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            ' NENDO is filled but hidden; 見出し carries the visible heading text.
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　　" & "国民健康保険事業年報Ｃ表（２）［実績報告用］"

            '都道府県・保険者
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' TCD.Text is gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ padded to two digits, so 5 becomes "05". Inside the
            ' unquoted SQL condition, 05 still compares as the number 5.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The HNM lookup uses both HCD and TCD. HNM.Text is later passed to Log_Put by the
            ' back button, so an empty lookup result is carried into those log entries.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            'DBデータ
            Data_Set()

            '初期フォーカス位置セット
            For Each ctl As Object In Me.Page.Controls
                ' Looks only two levels deep: the page's direct children and their children. Exit
                ' For leaves only the inner loop, so each top-level container can call Focus
                ' again, and the last Focus call decides the box that gets focus.
                For Each ct2 As Object In ctl.Controls
                    ' Compares the exact type name, so controls of a class derived from TextBox
                    ' never match. Read-only boxes such as J1019 are skipped.
                    If ct2.GetType.ToString = "System.Web.UI.WebControls.TextBox" AndAlso (ct2.Visible = True And ct2.ReadOnly = False) Then
                        ct2.Focus()
                        Exit For
                    End If
                Next
            Next
        Else

        End If
    End Sub

    ''' <summary>
    ''' データセット
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Data_Set() As Boolean
        ' Load used on first display. It opens its own connection, reads only the first row
        ' returned, and lets Gamen_Set fill the boxes. With no matching row, the boxes keep their
        ' markup values and gupdchk is not refreshed from the database. Errors appear as an alert
        ' and leave the result False, and Finally closes the reader and the connection in both
        ' cases.
        Dim Rs As OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim db As New OdbcDbIf

        Data_Set = False

        'sql文
        sqlstr = Sql_Select_Set()

        'SQL実行
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            Rs = db.ExecuteSql2(sqlstr, -1)

            'データが取得できた場合
            If Rs.HasRows Then
                Rs.Read()
                Gamen_Set(Rs)
            End If
            Data_Set = True
        Catch oExcept As Exception
            JMsgBox("Data_Set", oExcept.Message)
        Finally
            If Not Rs Is Nothing Then Rs.Dispose()
            db.Disconnect()
        End Try

    End Function

    ''' <summary>
    ''' データセット
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        ' Reload used inside the registration transaction. It runs on the caller's open
        ' connection, so it reads the row as just updated before commit, and it neither connects
        ' nor disconnects. Failures are logged and rethrown so that 登録ボタン_Click rolls back.
        Dim Rs As OdbcDataReader = Nothing
        Dim sqlstr As String = ""

        Data_Set = False

        ' The method name obtained by reflection is what the error log line records as the failing
        ' function.
        Dim method As System.Reflection.MethodBase = System.Reflection.MethodInfo.GetCurrentMethod()
        Dim FunctionName As String = method.Name

        'sql文
        sqlstr = Sql_Select_Set()

        'SQL実行
        Try
            Rs = db.ExecuteSql2(sqlstr, -1)

            'データが取得できた場合
            If Rs.HasRows Then
                Rs.Read()
                Gamen_Set(Rs)
            End If
            ' The reader is disposed on both the normal and the error path, because the connection
            ' belongs to the caller and stays open after this returns.
            Rs.Dispose()
            Data_Set = True
        Catch oExcept As Exception
            If Rs IsNot Nothing Then Rs.Dispose()
            Dim userHostAddress As String = HttpContext.Current.Request.UserHostAddress
            Dim userAgent As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat,
                                      userHostAddress, userAgent, guserid, "TALRORA12画", FunctionName, oExcept.Source, oExcept.Message))
            Throw oExcept
        End Try

    End Function

    ''' <summary>
    ''' アップデート
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Data_Update() As Boolean
        ' Standalone update with its own connection and transaction; 登録ボタン_Click uses the overload
        ' that takes a connection. Returns False after showing an alert when the update throws or
        ' matches no row.
        Dim sqlstr As String = ""
        Dim db As New OdbcDbIf
        Dim bTrn As Boolean = False
        Dim OK_flg As Boolean = False
        Dim WW As DateTime = DateTime.Now
        Dim WW_Updchk As String
        WW_Updchk = WW.ToString("yyyy/MM/dd HH:mm:ss") & WW.Millisecond.ToString("000")      'ミリ秒の精度で排他チェックをするため比較用キーにミリ秒を含める

        gupdchk(0) = WW_Updchk
        ' The 19-character "yyyy/MM/dd HH:mm:ss" text plus three millisecond digits makes 22
        ' characters, and keeping 20 leaves only the first millisecond digit. For example,
        ' 10:20:30 with 456 ms ends in "10:20:304", which is a resolution of a tenth of a second.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            'DB接続
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' bTrn is set before BeginTransaction, so once the connection is open the Catch always
            ' rolls back and disconnects.
            bTrn = True
            db.BeginTransaction()

            Dim lcnt As Integer
            sqlstr = Sql_Update_Set_01()
            lcnt = db.ExecuteSql5(sqlstr, -1)

            ' Zero rows means no row had this NENDO, TCD and HCD together with UPDCHK equal to
            ' gupdchk(1), typically because another session saved since this page read it.
            ' Throwing routes the case into the rollback and the alert.
            If lcnt = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            db.CommitTransaction()
            db.Disconnect()

            ' After commit, the new stamp becomes the expected one, so a second save from the same
            ' page matches the row it just wrote.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            OK_flg = True
        Catch oExcept As Exception
            If bTrn = True Then
                db.RollbackTransaction()
                db.Disconnect()
            End If
            JMsgBox("Data_Updatet", oExcept.Message)
        End Try

        Return OK_flg
    End Function

    ''' <summary>
    ''' アップデート
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        ' Same update as the standalone overload, but on the caller's connection and transaction.
        ' Instead of returning False it logs and rethrows, so a stale stamp or a database error
        ' aborts the caller's whole transaction.
        Dim sqlstr As String = ""
        Dim OK_flg As Boolean = False

        Dim method As System.Reflection.MethodBase = System.Reflection.MethodInfo.GetCurrentMethod()
        Dim FunctionName As String = method.Name

        Dim WW As DateTime = DateTime.Now
        Dim WW_Updchk As String
        WW_Updchk = WW.ToString("yyyy/MM/dd HH:mm:ss") & WW.Millisecond.ToString("000")      'ミリ秒の精度で排他チェックをするため比較用キーにミリ秒を含める

        gupdchk(0) = WW_Updchk
        ' Truncated to 20 characters exactly as in the standalone overload, so stamps from both
        ' overloads have the same form.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            Dim lcnt As Integer

            sqlstr = Sql_Update_Set_01()
            lcnt = db.ExecuteSql5(sqlstr, -1)

            ' Without this throw, a stale stamp would let registration continue and commit with
            ' nothing updated.
            If lcnt = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The session is updated before the caller commits. If a later step fails, 登録ボタン_Click
            ' puts back the copies it saved beforehand.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            OK_flg = True
        Catch oExcept As Exception
            Dim userHostAddress As String = HttpContext.Current.Request.UserHostAddress
            Dim userAgent As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat,
                                      userHostAddress, userAgent, guserid, "TALRORA12画", FunctionName, oExcept.Source, oExcept.Message))
            Throw oExcept
        End Try

        Return OK_flg
    End Function

    ''' <summary>
    ''' データチェック
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Data_Check() As Boolean
        ' Runs the ClsCheck routines for this key, marks the error label and focus when either of
        ' two error codes is found, and then opens the error print window. It does not save or
        ' validate the boxes first.
        Dim Err_Flg As Boolean = False

        Dim ClCheck As New ClsCheck
        ' Open here is paired with Close in Finally, so ClCheck is closed even when a step throws.
        ClCheck.Open()
        ClCheck.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ClCheck.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ClCheck.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        ClCheck.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        ClCheck.gdiv = gdiv
        Dim FcsTxtBox As TextBox = Nothing  'フォーカスセットするテキストボックスコントロール領域

        Try

            ' Markers from a previous check are cleared first, so "ERR" shows only for this run's
            ' result.
            J1019MK.Text = ""
            J7014MK.Text = ""
            FcsTxtBox = Nothing
            ' The calls run in a fixed order: HJERR削 and HJERRW削, then TALRORA12CHK(0) and
            ' HJERR作(1). Exist then queries the HJERR table after that sequence, so the order has
            ' to be kept.
            ClCheck.HJERR削()
            ClCheck.HJERRW削()

            'チェック項目INSERT

            ClCheck.TALRORA12CHK(0)
            ClCheck.HJERR作(1)

            '１件でもエラーがある場合
            If ClCheck.Exist(1, "EJ0C041", "HJERR", "ERRCD", "正誤 = '×' ") Or ClCheck.Exist(1, "EJ0C042", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J1019MK.Text = "ERR"
                J7014MK.Text = "ERR"
                If FcsTxtBox Is Nothing Then FcsTxtBox = J7014
            End If
            'エラーの場合
            If Not FcsTxtBox Is Nothing Then
                FcsTxtBox.Focus()
            End If

            ' The print window opens whether or not errors were found. gikbn1 is set to 2 and
            ' stored in Session("Param") before the window is registered, so the value is already
            ' in the session when JPRINT.aspx?P=ERR1 is requested.
            pm.gikbn1 = 2
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            ' True only when every step completed; an exception leaves the default False and shows
            ' an alert.
            Data_Check = True
        Catch oExcept As Exception
            JMsgBox("Data_Check", oExcept.Message)
        Finally
            ClCheck.Close()
        End Try

    End Function

    ''' <summary>
    ''' Select 文の取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Sql_Select_Set() As String

        ' Every column gets a tb1_ alias, and Gamen_Set reads the columns by those aliases, so a
        ' column added here also needs the matching alias there.
        Sql_Select_Set = ""

        Sql_Select_Set = "select "

        Sql_Select_Set += " tb1.TCD as tb1_TCD"
        Sql_Select_Set += ",tb1.HCD as tb1_HCD"
        'データの名称が同じなので取り込み用に別名を付ける
        Sql_Select_Set += ",tb1.NENDO as tb1_NENDO"
        Sql_Select_Set += ",tb1.J1014 as tb1_J1014"
        Sql_Select_Set += ",tb1.J1015 as tb1_J1015"
        Sql_Select_Set += ",tb1.J1016 as tb1_J1016"
        Sql_Select_Set += ",tb1.J1018 as tb1_J1018"
        Sql_Select_Set += ",tb1.J1017 as tb1_J1017"
        Sql_Select_Set += ",tb1.J2014 as tb1_J2014"
        Sql_Select_Set += ",tb1.J2015 as tb1_J2015"
        Sql_Select_Set += ",tb1.J2018 as tb1_J2018"
        Sql_Select_Set += ",tb1.J2017 as tb1_J2017"
        Sql_Select_Set += ",tb1.J3014 as tb1_J3014"
        Sql_Select_Set += ",tb1.J3015 as tb1_J3015"
        Sql_Select_Set += ",tb1.J3018 as tb1_J3018"
        Sql_Select_Set += ",tb1.J3017 as tb1_J3017"
        Sql_Select_Set += ",tb1.J4014 as tb1_J4014"
        Sql_Select_Set += ",tb1.J4015 as tb1_J4015"
        Sql_Select_Set += ",tb1.J4016 as tb1_J4016"
        Sql_Select_Set += ",tb1.J4018 as tb1_J4018"
        Sql_Select_Set += ",tb1.J4017 as tb1_J4017"
        Sql_Select_Set += ",tb1.J1040 as tb1_J1040"
        Sql_Select_Set += ",tb1.J1041 as tb1_J1041"
        Sql_Select_Set += ",tb1.J1042 as tb1_J1042"
        Sql_Select_Set += ",tb1.J2016 as tb1_J2016"
        Sql_Select_Set += ",tb1.J2040 as tb1_J2040"
        Sql_Select_Set += ",tb1.J2041 as tb1_J2041"
        Sql_Select_Set += ",tb1.J3016 as tb1_J3016"
        Sql_Select_Set += ",tb1.J3040 as tb1_J3040"
        Sql_Select_Set += ",tb1.J3041 as tb1_J3041"
        Sql_Select_Set += ",tb1.J4040 as tb1_J4040"
        Sql_Select_Set += ",tb1.J4041 as tb1_J4041"
        Sql_Select_Set += ",tb1.J6014 as tb1_J6014"
        Sql_Select_Set += ",tb1.J6015 as tb1_J6015"
        Sql_Select_Set += ",tb1.J6018 as tb1_J6018"
        Sql_Select_Set += ",tb1.J6017 as tb1_J6017"
        Sql_Select_Set += ",tb1.J6016 as tb1_J6016"
        Sql_Select_Set += ",tb1.J6040 as tb1_J6040"
        Sql_Select_Set += ",tb1.J6041 as tb1_J6041"
        Sql_Select_Set += ",tb1.J7014 as tb1_J7014"
        Sql_Select_Set += ",tb1.J1019 as tb1_J1019"
        Sql_Select_Set += ",tb1.J6019 as tb1_J6019"
        Sql_Select_Set += ",tb1.J2019 as tb1_J2019"
        Sql_Select_Set += ",tb1.J3019 as tb1_J3019"
        Sql_Select_Set += ",tb1.J4019 as tb1_J4019"
        ' UPDCHK is read so that Gamen_Set can record the row's current stamp in gupdchk(1) for
        ' the concurrency check in the UPDATE.
        Sql_Select_Set += ",tb1.UPDCHK as tb1_UPDCHK"

        Sql_Select_Set += " from JISNC12 as tb1"
        Sql_Select_Set += "  where "
        ' gﾈﾝﾄﾞ is a Date, and & converts it to text by VB's date conversion, which follows the
        ' current culture's short date format. Sql_Update_Set_01 and the cancel delete build the
        ' same literal the same way, so all three address the same row.
        Sql_Select_Set += "tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and "

        Sql_Select_Set += " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and "

        ' The HCD range matches Sql_Update_Set_01, and 001 and 887 are numeric literals. A
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of 0 or above 887 therefore finds no row here, and a later save matches
        ' nothing.
        Sql_Select_Set += " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and  tb1.HCD between 001 and 887"
        Sql_Select_Set += ";"

    End Function

    ''' <summary>
    ''' Expects Rd to be already positioned on a row by Read. Fills every box, including the
    ''' read-only totals, and records the row's stamp.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean
        'データセット
        J1014.Text = IIf(Not IsDBNull(Rd("tb1_J1014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1014")), "0")
        J1015.Text = IIf(Not IsDBNull(Rd("tb1_J1015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1015")), "0")
        J1016.Text = IIf(Not IsDBNull(Rd("tb1_J1016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1016")), "0")
        J1017.Text = IIf(Not IsDBNull(Rd("tb1_J1017")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1017")), "0")
        J1040.Text = IIf(Not IsDBNull(Rd("tb1_J1040")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1040")), "0")
        J1018.Text = IIf(Not IsDBNull(Rd("tb1_J1018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1018")), "0")
        J1041.Text = IIf(Not IsDBNull(Rd("tb1_J1041")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1041")), "0")
        J1019.Text = IIf(Not IsDBNull(Rd("tb1_J1019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1019")), "0")
        J1042.Text = IIf(Not IsDBNull(Rd("tb1_J1042")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1042")), "0")
        J6014.Text = IIf(Not IsDBNull(Rd("tb1_J6014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J6014")), "0")
        J6015.Text = IIf(Not IsDBNull(Rd("tb1_J6015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J6015")), "0")
        J6016.Text = IIf(Not IsDBNull(Rd("tb1_J6016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J6016")), "0")
        J6017.Text = IIf(Not IsDBNull(Rd("tb1_J6017")), String.Format("{0:###,###,###,##0}", Rd("tb1_J6017")), "0")
        J6040.Text = IIf(Not IsDBNull(Rd("tb1_J6040")), String.Format("{0:###,###,###,##0}", Rd("tb1_J6040")), "0")
        J6018.Text = IIf(Not IsDBNull(Rd("tb1_J6018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J6018")), "0")
        J6041.Text = IIf(Not IsDBNull(Rd("tb1_J6041")), String.Format("{0:###,###,###,##0}", Rd("tb1_J6041")), "0")
        J6019.Text = IIf(Not IsDBNull(Rd("tb1_J6019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J6019")), "0")
        J2014.Text = IIf(Not IsDBNull(Rd("tb1_J2014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2014")), "0")
        J2015.Text = IIf(Not IsDBNull(Rd("tb1_J2015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2015")), "0")
        J2016.Text = IIf(Not IsDBNull(Rd("tb1_J2016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2016")), "0")
        J2017.Text = IIf(Not IsDBNull(Rd("tb1_J2017")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2017")), "0")
        J2040.Text = IIf(Not IsDBNull(Rd("tb1_J2040")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2040")), "0")
        J2018.Text = IIf(Not IsDBNull(Rd("tb1_J2018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2018")), "0")
        J2041.Text = IIf(Not IsDBNull(Rd("tb1_J2041")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2041")), "0")
        J2019.Text = IIf(Not IsDBNull(Rd("tb1_J2019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2019")), "0")
        J3014.Text = IIf(Not IsDBNull(Rd("tb1_J3014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3014")), "0")
        J3015.Text = IIf(Not IsDBNull(Rd("tb1_J3015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3015")), "0")
        J3016.Text = IIf(Not IsDBNull(Rd("tb1_J3016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3016")), "0")
        J3017.Text = IIf(Not IsDBNull(Rd("tb1_J3017")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3017")), "0")
        J3040.Text = IIf(Not IsDBNull(Rd("tb1_J3040")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3040")), "0")
        J3018.Text = IIf(Not IsDBNull(Rd("tb1_J3018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3018")), "0")
        J3041.Text = IIf(Not IsDBNull(Rd("tb1_J3041")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3041")), "0")
        J3019.Text = IIf(Not IsDBNull(Rd("tb1_J3019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3019")), "0")
        J4014.Text = IIf(Not IsDBNull(Rd("tb1_J4014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4014")), "0")
        J4015.Text = IIf(Not IsDBNull(Rd("tb1_J4015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4015")), "0")
        J4016.Text = IIf(Not IsDBNull(Rd("tb1_J4016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4016")), "0")
        J4017.Text = IIf(Not IsDBNull(Rd("tb1_J4017")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4017")), "0")
        J4040.Text = IIf(Not IsDBNull(Rd("tb1_J4040")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4040")), "0")
        J4018.Text = IIf(Not IsDBNull(Rd("tb1_J4018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4018")), "0")
        J4041.Text = IIf(Not IsDBNull(Rd("tb1_J4041")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4041")), "0")
        J4019.Text = IIf(Not IsDBNull(Rd("tb1_J4019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4019")), "0")
        J7014.Text = IIf(Not IsDBNull(Rd("tb1_J7014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J7014")), "0")

        ' Index 0 is cleared because no update is pending right after a load, and index 1 takes
        ' the stamp now on the row. The array goes into the session so that the next postback's
        ' Page_Load restores it.
        gupdchk(0) = ""
        gupdchk(1) = Rd("tb1_UPDCHK")
        Session("UpdChk") = gupdchk
        Return True
    End Function

    ''' <summary>
    ''' 画面チェック
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Gamen_Check() As Boolean
        ' Normalises and checks every editable box in a fixed order. A box that does not parse
        ' becomes 0, and the save is refused while the first such box takes focus. Valid boxes are
        ' rewritten in grouped whole-number form, which is the text Sql_Update_Set_01 parses.
        Dim ErrFlg As Boolean = False
        Dim fcSTxt As TextBox = Nothing

        ' StrConv with VbStrConv.Narrow turns full-width characters into half-width ones, so
        ' "１，２３４" becomes "1,234" before parsing.
        J1014.Text = StrConv(J1014.Text, VbStrConv.Narrow, 0)
        ' Decimal.TryParse with its default number style accepts thousands separators, a sign,
        ' decimals and surrounding spaces, so "1,234" and " -5 " pass, while empty text or letters
        ' fail. Passing Nothing discards the parsed value.
        If Not Decimal.TryParse(J1014.Text, Nothing) Then
            ' A failing box is reset to 0, and only the first failing box in this order is
            ' remembered for focus. The boxes after it are still normalised.
            J1014.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J1014
            End If
        Else
            ' Reformatting with no decimal places rounds the value. For example, "1234.5" becomes
            ' "1,235", and that whole number is what the UPDATE later writes.
            J1014.Text = String.Format("{0:###,###,###,##0}", CDec(J1014.Text))
        End If
        J1015.Text = StrConv(J1015.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J1015.Text, Nothing) Then
            J1015.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J1015
            End If
        Else
            J1015.Text = String.Format("{0:###,###,###,##0}", CDec(J1015.Text))
        End If
        J1016.Text = StrConv(J1016.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J1016.Text, Nothing) Then
            J1016.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J1016
            End If
        Else
            J1016.Text = String.Format("{0:###,###,###,##0}", CDec(J1016.Text))
        End If
        J1017.Text = StrConv(J1017.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J1017.Text, Nothing) Then
            J1017.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J1017
            End If
        Else
            J1017.Text = String.Format("{0:###,###,###,##0}", CDec(J1017.Text))
        End If
        J1040.Text = StrConv(J1040.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J1040.Text, Nothing) Then
            J1040.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J1040
            End If
        Else
            J1040.Text = String.Format("{0:###,###,###,##0}", CDec(J1040.Text))
        End If
        J1018.Text = StrConv(J1018.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J1018.Text, Nothing) Then
            J1018.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J1018
            End If
        Else
            J1018.Text = String.Format("{0:###,###,###,##0}", CDec(J1018.Text))
        End If
        J1041.Text = StrConv(J1041.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J1041.Text, Nothing) Then
            J1041.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J1041
            End If
        Else
            J1041.Text = String.Format("{0:###,###,###,##0}", CDec(J1041.Text))
        End If
        J1042.Text = StrConv(J1042.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J1042.Text, Nothing) Then
            J1042.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J1042
            End If
        Else
            J1042.Text = String.Format("{0:###,###,###,##0}", CDec(J1042.Text))
        End If
        J6014.Text = StrConv(J6014.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J6014.Text, Nothing) Then
            J6014.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J6014
            End If
        Else
            J6014.Text = String.Format("{0:###,###,###,##0}", CDec(J6014.Text))
        End If
        J6015.Text = StrConv(J6015.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J6015.Text, Nothing) Then
            J6015.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J6015
            End If
        Else
            J6015.Text = String.Format("{0:###,###,###,##0}", CDec(J6015.Text))
        End If
        J6016.Text = StrConv(J6016.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J6016.Text, Nothing) Then
            J6016.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J6016
            End If
        Else
            J6016.Text = String.Format("{0:###,###,###,##0}", CDec(J6016.Text))
        End If
        J6017.Text = StrConv(J6017.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J6017.Text, Nothing) Then
            J6017.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J6017
            End If
        Else
            J6017.Text = String.Format("{0:###,###,###,##0}", CDec(J6017.Text))
        End If
        J6040.Text = StrConv(J6040.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J6040.Text, Nothing) Then
            J6040.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J6040
            End If
        Else
            J6040.Text = String.Format("{0:###,###,###,##0}", CDec(J6040.Text))
        End If
        J6018.Text = StrConv(J6018.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J6018.Text, Nothing) Then
            J6018.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J6018
            End If
        Else
            J6018.Text = String.Format("{0:###,###,###,##0}", CDec(J6018.Text))
        End If
        J6041.Text = StrConv(J6041.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J6041.Text, Nothing) Then
            J6041.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J6041
            End If
        Else
            J6041.Text = String.Format("{0:###,###,###,##0}", CDec(J6041.Text))
        End If
        J2014.Text = StrConv(J2014.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J2014.Text, Nothing) Then
            J2014.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J2014
            End If
        Else
            J2014.Text = String.Format("{0:###,###,###,##0}", CDec(J2014.Text))
        End If
        J2015.Text = StrConv(J2015.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J2015.Text, Nothing) Then
            J2015.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J2015
            End If
        Else
            J2015.Text = String.Format("{0:###,###,###,##0}", CDec(J2015.Text))
        End If
        J2016.Text = StrConv(J2016.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J2016.Text, Nothing) Then
            J2016.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J2016
            End If
        Else
            J2016.Text = String.Format("{0:###,###,###,##0}", CDec(J2016.Text))
        End If
        J2017.Text = StrConv(J2017.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J2017.Text, Nothing) Then
            J2017.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J2017
            End If
        Else
            J2017.Text = String.Format("{0:###,###,###,##0}", CDec(J2017.Text))
        End If
        J2040.Text = StrConv(J2040.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J2040.Text, Nothing) Then
            J2040.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J2040
            End If
        Else
            J2040.Text = String.Format("{0:###,###,###,##0}", CDec(J2040.Text))
        End If
        J2018.Text = StrConv(J2018.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J2018.Text, Nothing) Then
            J2018.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J2018
            End If
        Else
            J2018.Text = String.Format("{0:###,###,###,##0}", CDec(J2018.Text))
        End If
        J2041.Text = StrConv(J2041.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J2041.Text, Nothing) Then
            J2041.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J2041
            End If
        Else
            J2041.Text = String.Format("{0:###,###,###,##0}", CDec(J2041.Text))
        End If
        J3014.Text = StrConv(J3014.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J3014.Text, Nothing) Then
            J3014.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J3014
            End If
        Else
            J3014.Text = String.Format("{0:###,###,###,##0}", CDec(J3014.Text))
        End If
        J3015.Text = StrConv(J3015.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J3015.Text, Nothing) Then
            J3015.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J3015
            End If
        Else
            J3015.Text = String.Format("{0:###,###,###,##0}", CDec(J3015.Text))
        End If
        J3016.Text = StrConv(J3016.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J3016.Text, Nothing) Then
            J3016.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J3016
            End If
        Else
            J3016.Text = String.Format("{0:###,###,###,##0}", CDec(J3016.Text))
        End If
        J3017.Text = StrConv(J3017.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J3017.Text, Nothing) Then
            J3017.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J3017
            End If
        Else
            J3017.Text = String.Format("{0:###,###,###,##0}", CDec(J3017.Text))
        End If
        J3040.Text = StrConv(J3040.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J3040.Text, Nothing) Then
            J3040.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J3040
            End If
        Else
            J3040.Text = String.Format("{0:###,###,###,##0}", CDec(J3040.Text))
        End If
        J3018.Text = StrConv(J3018.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J3018.Text, Nothing) Then
            J3018.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J3018
            End If
        Else
            J3018.Text = String.Format("{0:###,###,###,##0}", CDec(J3018.Text))
        End If
        J3041.Text = StrConv(J3041.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J3041.Text, Nothing) Then
            J3041.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J3041
            End If
        Else
            J3041.Text = String.Format("{0:###,###,###,##0}", CDec(J3041.Text))
        End If
        J4014.Text = StrConv(J4014.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J4014.Text, Nothing) Then
            J4014.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J4014
            End If
        Else
            J4014.Text = String.Format("{0:###,###,###,##0}", CDec(J4014.Text))
        End If
        J4015.Text = StrConv(J4015.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J4015.Text, Nothing) Then
            J4015.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J4015
            End If
        Else
            J4015.Text = String.Format("{0:###,###,###,##0}", CDec(J4015.Text))
        End If
        J4016.Text = StrConv(J4016.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J4016.Text, Nothing) Then
            J4016.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J4016
            End If
        Else
            J4016.Text = String.Format("{0:###,###,###,##0}", CDec(J4016.Text))
        End If
        J4017.Text = StrConv(J4017.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J4017.Text, Nothing) Then
            J4017.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J4017
            End If
        Else
            J4017.Text = String.Format("{0:###,###,###,##0}", CDec(J4017.Text))
        End If
        J4040.Text = StrConv(J4040.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J4040.Text, Nothing) Then
            J4040.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J4040
            End If
        Else
            J4040.Text = String.Format("{0:###,###,###,##0}", CDec(J4040.Text))
        End If
        J4018.Text = StrConv(J4018.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J4018.Text, Nothing) Then
            J4018.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J4018
            End If
        Else
            J4018.Text = String.Format("{0:###,###,###,##0}", CDec(J4018.Text))
        End If
        J4041.Text = StrConv(J4041.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J4041.Text, Nothing) Then
            J4041.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J4041
            End If
        Else
            J4041.Text = String.Format("{0:###,###,###,##0}", CDec(J4041.Text))
        End If
        J7014.Text = StrConv(J7014.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J7014.Text, Nothing) Then
            ' J7014 is the last box checked, so it gets focus only when every earlier box parsed.
            J7014.Text = 0
            If ErrFlg = False Then
                ErrFlg = True
                fcSTxt = J7014
            End If
        Else
            J7014.Text = String.Format("{0:###,###,###,##0}", CDec(J7014.Text))
        End If

        ' A single alert covers all failures. The boxes already reset to 0 keep that value, so
        ' pressing register again without edits saves 0 for them.
        If ErrFlg = True Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            fcSTxt.Focus()
            Gamen_Check = False
        Else
            Gamen_Check = True
        End If
    End Function


    ''' <summary>
    ''' Builds the UPDATE for this key. Each box's text is re-parsed with Decimal.Parse, which
    ''' accepts the thousands separators Gamen_Check and Gamen_Set produce, so "1,235" is written as
    ''' 1235. This relies on Gamen_Check having run first for the editable boxes.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Sql_Update_Set_01 = "UPDATE JISNC12 SET "

        Sql_Update_Set_01 += " J1014 =  " & Decimal.Parse(J1014.Text).ToString
        Sql_Update_Set_01 += ",J1015 =  " & Decimal.Parse(J1015.Text).ToString
        Sql_Update_Set_01 += ",J1016 =  " & Decimal.Parse(J1016.Text).ToString
        Sql_Update_Set_01 += ",J1017 =  " & Decimal.Parse(J1017.Text).ToString
        Sql_Update_Set_01 += ",J1040 =  " & Decimal.Parse(J1040.Text).ToString
        Sql_Update_Set_01 += ",J1018 =  " & Decimal.Parse(J1018.Text).ToString
        Sql_Update_Set_01 += ",J1041 =  " & Decimal.Parse(J1041.Text).ToString
        Sql_Update_Set_01 += ",J1019 =  " & Decimal.Parse(J1019.Text).ToString
        Sql_Update_Set_01 += ",J1042 =  " & Decimal.Parse(J1042.Text).ToString
        Sql_Update_Set_01 += ",J6014 =  " & Decimal.Parse(J6014.Text).ToString
        Sql_Update_Set_01 += ",J6015 =  " & Decimal.Parse(J6015.Text).ToString
        Sql_Update_Set_01 += ",J6016 =  " & Decimal.Parse(J6016.Text).ToString
        Sql_Update_Set_01 += ",J6017 =  " & Decimal.Parse(J6017.Text).ToString
        Sql_Update_Set_01 += ",J6040 =  " & Decimal.Parse(J6040.Text).ToString
        Sql_Update_Set_01 += ",J6018 =  " & Decimal.Parse(J6018.Text).ToString
        Sql_Update_Set_01 += ",J6041 =  " & Decimal.Parse(J6041.Text).ToString
        Sql_Update_Set_01 += ",J6019 =  " & Decimal.Parse(J6019.Text).ToString
        Sql_Update_Set_01 += ",J2014 =  " & Decimal.Parse(J2014.Text).ToString
        Sql_Update_Set_01 += ",J2015 =  " & Decimal.Parse(J2015.Text).ToString
        Sql_Update_Set_01 += ",J2016 =  " & Decimal.Parse(J2016.Text).ToString
        Sql_Update_Set_01 += ",J2017 =  " & Decimal.Parse(J2017.Text).ToString
        Sql_Update_Set_01 += ",J2040 =  " & Decimal.Parse(J2040.Text).ToString
        Sql_Update_Set_01 += ",J2018 =  " & Decimal.Parse(J2018.Text).ToString
        Sql_Update_Set_01 += ",J2041 =  " & Decimal.Parse(J2041.Text).ToString
        Sql_Update_Set_01 += ",J2019 =  " & Decimal.Parse(J2019.Text).ToString
        Sql_Update_Set_01 += ",J3014 =  " & Decimal.Parse(J3014.Text).ToString
        Sql_Update_Set_01 += ",J3015 =  " & Decimal.Parse(J3015.Text).ToString
        Sql_Update_Set_01 += ",J3016 =  " & Decimal.Parse(J3016.Text).ToString
        Sql_Update_Set_01 += ",J3017 =  " & Decimal.Parse(J3017.Text).ToString
        Sql_Update_Set_01 += ",J3040 =  " & Decimal.Parse(J3040.Text).ToString
        Sql_Update_Set_01 += ",J3018 =  " & Decimal.Parse(J3018.Text).ToString
        Sql_Update_Set_01 += ",J3041 =  " & Decimal.Parse(J3041.Text).ToString
        Sql_Update_Set_01 += ",J3019 =  " & Decimal.Parse(J3019.Text).ToString
        Sql_Update_Set_01 += ",J4014 =  " & Decimal.Parse(J4014.Text).ToString
        Sql_Update_Set_01 += ",J4015 =  " & Decimal.Parse(J4015.Text).ToString
        Sql_Update_Set_01 += ",J4016 =  " & Decimal.Parse(J4016.Text).ToString
        Sql_Update_Set_01 += ",J4017 =  " & Decimal.Parse(J4017.Text).ToString
        Sql_Update_Set_01 += ",J4040 =  " & Decimal.Parse(J4040.Text).ToString
        Sql_Update_Set_01 += ",J4018 =  " & Decimal.Parse(J4018.Text).ToString
        Sql_Update_Set_01 += ",J4041 =  " & Decimal.Parse(J4041.Text).ToString
        Sql_Update_Set_01 += ",J4019 =  " & Decimal.Parse(J4019.Text).ToString
        Sql_Update_Set_01 += ",J7014 =  " & Decimal.Parse(J7014.Text).ToString


        '更新情報
        Sql_Update_Set_01 += ",UPDCHK = '" & gupdchk(0) & "'"    '更新チェック用キーワード

        Sql_Update_Set_01 += "  where "

        ' Same NENDO literal and the same TCD and HCD conditions as Sql_Select_Set, so the row
        ' updated is the row that was shown.
        Sql_Update_Set_01 += "NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and "

        Sql_Update_Set_01 += " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and "

        Sql_Update_Set_01 += " HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and  HCD between 001 and 887"
        Sql_Update_Set_01 += " AND UPDCHK = '" & gupdchk(1) & "';"

    End Function

    ''' <summary>
    ''' チェックボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' Runs the check without calling Gamen_Check or saving the boxes. The return value is
        ' ignored because Data_Check reports its own failures.
        Call Data_Check()
    End Sub

    ''' <summary>
    ''' 登録ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        ' Validates, then runs the update, ClsKousin.TALRORA12更 and the reload on one connection
        ' inside one transaction. It commits only if none of them throws; otherwise it rolls back,
        ' restores the stamps, logs and alerts.
        Dim db As New OdbcDbIf
        ' Copies of the stamps are taken before Data_Update(db) and Data_Set(db) overwrite
        ' gupdchk. On failure, indexes 1 and 2 are restored from here and index 0 is cleared.
        Dim wupdchk() As String = {String.Empty, String.Empty, String.Empty}
        Dim method As System.Reflection.MethodBase = System.Reflection.MethodInfo.GetCurrentMethod()
        Dim FunctionName As String = method.Name

        '画面チェック
        If Gamen_Check() = False Then
            Exit Sub
        End If

        wupdchk(0) = gupdchk(0)
        wupdchk(1) = gupdchk(1)
        wupdchk(2) = gupdchk(2)

        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            db.BeginTransaction()

            'データ更新
            Call Data_Update(db)

            ' ClsKousin is built on the same db object and given the same key values.
            ' TALRORA12更(0) runs after the update and before the reload.
            Dim Kousin As New ClsKousin(db)
            Kousin.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            Kousin.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            Kousin.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ


            Kousin.TALRORA12更(0)

            'データセット
            Call Data_Set(db)

            ' Commit comes after the reload, and through Gamen_Set the reload has already set
            ' gupdchk(1) to the stamp just written.
            db.CommitTransaction()
            戻るボタン.OnClientClick = ""

            ' With OnClientClick cleared above, 戻るボタン_Click treats the page as saved, so leaving
            ' runs the completion path instead of the cancel delete.
            JMsgBox("データ登録", "入力したデータを登録しました。")

            戻るボタン.Focus()

        Catch oExcept As Exception
            ' Index 0 is emptied and indexes 1 and 2 return to their values before the attempt.
            ' The next save then compares against the stamp the row still has after the rollback.
            gupdchk(0) = String.Empty
            gupdchk(1) = wupdchk(1)
            gupdchk(2) = wupdchk(2)
            Session("UpdChk") = gupdchk
            ' The session is restored before the rollback call, so the stamps are already back in
            ' place if that call or the logging throws.
            db.RollbackTransaction()

            Dim userHostAddress As String = HttpContext.Current.Request.UserHostAddress
            Dim userAgent As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat,
                                      userHostAddress, userAgent, guserid, "TALRORA12画", FunctionName, oExcept.Source, oExcept.Message))
            JMsgBox(FunctionName, oExcept.Message)

        Finally
            ' Disconnect runs on both success and failure, after either Commit or Rollback.
            db.Disconnect()

        End Try

    End Sub


    '仕様ボタン
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        Dim sStyle As String = "計算式表示"

        ' Opens PDF/J0C0002_ followed by the four-digit year of gﾈﾝﾄﾞ in a new window through
        ' Window_Open.
        Window_Open("PDF/J0C0002_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", sStyle)
    End Sub

    '戻るボタン
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' In view-only mode this redirects at once. The one-argument Redirect ends the response,
        ' so neither the completion path nor the cancel delete below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' OnClientClick is set in Page_Load and kept across postbacks. It is empty here only after
        ' a successful registration on this page, so the else branch is the cancel path.
        If 戻るボタン.OnClientClick = "" Then
            Dim CF As New ClsJan
            ' Calls JS画 with the year, the two codes, 0, 0 and the same 1 and 887 bounds the
            ' queries use for HCD.
            Call CF.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　実績年報Ｃ（２）", "")
        Else
            'キャンセル処理
            Dim db As New OdbcDbIf
            Dim sqlstr As String
            ' The cancel path builds a delete of the whole JISNC12 row for this NENDO, TCD and
            ' HCD, without the HCD range filter.
            sqlstr = "Delete From JISNC12 Where NENDO =" & Chr(39) & gﾈﾝﾄﾞ & Chr(39) _
                                & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' The delete runs only when the value cm.Refer2 returns for FLG42 in 実績有無表 under the
            ' same key is 0; any other value keeps the row.
            If cm.Refer2("実績有無表", "FLG42", "NENDO =" & Chr(39) & gﾈﾝﾄﾞ & Chr(39) _
                                & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                db.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    ' The Finally releases the connection even when the delete throws.
                    db.ExecuteSql5(sqlstr, -1)
                Finally
                    db.Disconnect()
                    db.Dispose()
                End Try
            End If

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　実績年報Ｃ（２）（キャンセル）", "")
        End If

        ' Both branches end here. An empty gmenu falls back to JMENU1.aspx, the same target as the
        ' view-only redirect.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    '印刷用別ウィンドウオープン
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        ' A random key lets several windows register in one response, since a startup script with
        ' an already registered type and key is ignored. If two calls draw the same number, the
        ' second window does not open.
        Dim iRnd As Integer = New Random().Next(99999)

        ' pName and pTitle are placed unescaped inside single-quoted JavaScript strings, so they
        ' must not contain quotes.
        ClientScript.RegisterStartupScript(
        Me.GetType(), "Key" & iRnd.ToString("00000"), "<script type='text/javascript'>" &
        "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" &
        "</script>")
    End Sub
    ''メッセージ処理(引数:メッセージ1,メッセージ2(表示するメッセージ))
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Carriage returns, line feeds and both quote characters are removed from pMsg2 so it fits
        ' inside the single-quoted alert string. pMsg1 is not cleaned, so callers pass fixed text
        ' there.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "")
        '発生したエラーにより文字数がドエライことになる可能性もあるためWindow_Openの関数は使わないように
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1",
                                             "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub


End Class
