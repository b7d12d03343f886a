' Shows and saves one record held as a pair of rows, one in JISY07011 and one in JISY07012, for
' the key taken from the session Param (gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, DIV 14). Page_Load
' reads the joined row through Data_Set and Gamen_Set, which also keep each row's UPDCHK stamp in
' gupdchk and Session("UpdChk"). Registering runs Gamen_Check first. Data_Update then writes both
' rows inside one transaction, and only where the stored stamps still match, after which Data_Set
' reloads them. The check button hands the same key to ClsCheck, and the back button either logs
' and leaves or deletes both rows before leaving.
Option Explicit On

Imports System.Data.Odbc
Imports System.Math
Imports System.Threading
Imports System.Reflection
Imports System.Web

Partial Public Class J060124画
    Inherits System.Web.UI.Page

    'キーデータ格納用
    Dim guserid As String
    ''' <summary>
    ''' Key values are copied from the session Param on every request. The SELECT, both UPDATEs, the
    ''' DELETEs, ClsCheck and ClsKousin all build their row selection from these fields.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    ''' <summary>
    ''' gdiv goes into gchkkey and ClsCheck, while the SQL text in this page selects DIV = 14 as a
    ''' literal rather than using gdiv.
    ''' </summary>
    Dim gdiv As Integer
    ''' <summary>
    ''' Return address for the back button. When it is empty, the page redirects to JMENU1.aspx.
    ''' </summary>
    Dim gmenu As String
    Dim gikbn1, gikbn2, gikbn3 As Integer
    Dim gskbn1, gskbn2, gskbn3 As String

    ''' <summary>
    ''' Filled in Page_Load by concatenating the four-digit year of gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ as yyyyMM, and
    ''' three zero-padded codes. With codes 5, 42 and 14 the tail is "05" "042" "14", giving
    ''' 4+6+2+3+2 = 17 characters. Padding only widens short values, so a code wider than its width
    ''' keeps all its digits and lengthens the key.
    ''' </summary>
    Dim gchkkey As String

    '更新チェックデータ格納用
    Dim gupdchk() As String = {"", "", "", "", "", "", "", "", ""}

    ''' <summary>
    ''' Shared helper used for the lookups, headings, SanitizeSQL, Refer2 and the log writes in this
    ''' page.
    ''' </summary>
    Dim cm As New ClsCommon

    ''' <summary>
    ''' Replaced in Page_Load by the session's Param. Data_Check changes gikbn1 and stores the
    ''' structure back into the session.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    ''' <summary>
    ''' Runs on every request and copies the session key into fields and restores the stamps. The
    ''' control setup, headings, data load and first focus run only on the first request, because
    ''' ViewState carries them across postbacks.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A single-argument Response.Redirect ends the response. Without Session("Param"), nothing
        ' below runs and the user lands on the login page with mode=timeout.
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

        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        '更新チェックデータを取得する
        If Not Session("UpdChk") Is Nothing Then
            ' Replaces the empty default with the stamps saved by an earlier request. A postback
            ' that registers then compares against the UPDCHK values Gamen_Set read when the page
            ' was first shown.
            gupdchk = Session("UpdChk")
        End If

        ' The back button starts with a browser confirm. 登録ボタン_Click clears it after a successful
        ' save, and 戻るボタン_Click reads an empty OnClientClick as that saved state. When pm.gLock is
        ' 1, both action buttons are hidden and the confirm is removed.
        If Not Page.IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            '照会画面から来た場合はボタンを表示しない
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            NENDO.Visible = False

            'テキストボックスをReadOnlyに設定
            J2021.ReadOnly = True
            ' ASP.NET ignores posted values for a read-only TextBox. Every field listed here
            ' therefore keeps the value Gamen_Set loaded, and Sql_Update_Set_01/02 write it back
            ' unchanged. J2191 and J3191 are left out of this list, so they are the two values
            ' written by the UPDATEs that the user can change.
            J2031.ReadOnly = True
            J204001.ReadOnly = True
            J204401.ReadOnly = True
            J204101.ReadOnly = True
            J204501.ReadOnly = True
            J204002.ReadOnly = True
            J204402.ReadOnly = True
            J204102.ReadOnly = True
            J204502.ReadOnly = True
            J204003.ReadOnly = True
            J204403.ReadOnly = True
            J204103.ReadOnly = True
            J204503.ReadOnly = True
            J204004.ReadOnly = True
            J204404.ReadOnly = True
            J204104.ReadOnly = True
            J204504.ReadOnly = True
            J204005.ReadOnly = True
            J204405.ReadOnly = True
            J204105.ReadOnly = True
            J204505.ReadOnly = True
            J204006.ReadOnly = True
            J204406.ReadOnly = True
            J204106.ReadOnly = True
            J204506.ReadOnly = True
            J204007.ReadOnly = True
            J204407.ReadOnly = True
            J204107.ReadOnly = True
            J204507.ReadOnly = True
            J2201.ReadOnly = True
            J2205.ReadOnly = True
            J2211.ReadOnly = True
            J2215.ReadOnly = True
            J3021.ReadOnly = True
            J3031.ReadOnly = True
            J304001.ReadOnly = True
            J304401.ReadOnly = True
            J304101.ReadOnly = True
            J304501.ReadOnly = True
            J304002.ReadOnly = True
            J304402.ReadOnly = True
            J304102.ReadOnly = True
            J304502.ReadOnly = True
            J304003.ReadOnly = True
            J304403.ReadOnly = True
            J304103.ReadOnly = True
            J304503.ReadOnly = True
            J304004.ReadOnly = True
            J304404.ReadOnly = True
            J304104.ReadOnly = True
            J304504.ReadOnly = True
            J304005.ReadOnly = True
            J304405.ReadOnly = True
            J304105.ReadOnly = True
            J304505.ReadOnly = True
            J304006.ReadOnly = True
            J304406.ReadOnly = True
            J304106.ReadOnly = True
            J304506.ReadOnly = True
            J304007.ReadOnly = True
            J304407.ReadOnly = True
            J304107.ReadOnly = True
            J304507.ReadOnly = True
            J3201.ReadOnly = True
            J3205.ReadOnly = True
            J3211.ReadOnly = True
            J3215.ReadOnly = True
            J5211.ReadOnly = True
            J5215.ReadOnly = True
            J5191.ReadOnly = True

            'テキストエリアのフォーカスイン
            J2021.Attributes.Add("onfocus", "this.select();")
            ' Selecting the whole text on focus lets a typed value replace the old one. J2191 and
            ' J3191 get this handler as well, although they are not in the read-only list.
            J2031.Attributes.Add("onfocus", "this.select();")
            J204001.Attributes.Add("onfocus", "this.select();")
            J204401.Attributes.Add("onfocus", "this.select();")
            J204101.Attributes.Add("onfocus", "this.select();")
            J204501.Attributes.Add("onfocus", "this.select();")
            J204002.Attributes.Add("onfocus", "this.select();")
            J204402.Attributes.Add("onfocus", "this.select();")
            J204102.Attributes.Add("onfocus", "this.select();")
            J204502.Attributes.Add("onfocus", "this.select();")
            J204003.Attributes.Add("onfocus", "this.select();")
            J204403.Attributes.Add("onfocus", "this.select();")
            J204103.Attributes.Add("onfocus", "this.select();")
            J204503.Attributes.Add("onfocus", "this.select();")
            J204004.Attributes.Add("onfocus", "this.select();")
            J204404.Attributes.Add("onfocus", "this.select();")
            J204104.Attributes.Add("onfocus", "this.select();")
            J204504.Attributes.Add("onfocus", "this.select();")
            J204005.Attributes.Add("onfocus", "this.select();")
            J204405.Attributes.Add("onfocus", "this.select();")
            J204105.Attributes.Add("onfocus", "this.select();")
            J204505.Attributes.Add("onfocus", "this.select();")
            J204006.Attributes.Add("onfocus", "this.select();")
            J204406.Attributes.Add("onfocus", "this.select();")
            J204106.Attributes.Add("onfocus", "this.select();")
            J204506.Attributes.Add("onfocus", "this.select();")
            J204007.Attributes.Add("onfocus", "this.select();")
            J204407.Attributes.Add("onfocus", "this.select();")
            J204107.Attributes.Add("onfocus", "this.select();")
            J204507.Attributes.Add("onfocus", "this.select();")
            J2201.Attributes.Add("onfocus", "this.select();")
            J2205.Attributes.Add("onfocus", "this.select();")
            J2211.Attributes.Add("onfocus", "this.select();")
            J2215.Attributes.Add("onfocus", "this.select();")
            J3021.Attributes.Add("onfocus", "this.select();")
            J3031.Attributes.Add("onfocus", "this.select();")
            J304001.Attributes.Add("onfocus", "this.select();")
            J304401.Attributes.Add("onfocus", "this.select();")
            J304101.Attributes.Add("onfocus", "this.select();")
            J304501.Attributes.Add("onfocus", "this.select();")
            J304002.Attributes.Add("onfocus", "this.select();")
            J304402.Attributes.Add("onfocus", "this.select();")
            J304102.Attributes.Add("onfocus", "this.select();")
            J304502.Attributes.Add("onfocus", "this.select();")
            J304003.Attributes.Add("onfocus", "this.select();")
            J304403.Attributes.Add("onfocus", "this.select();")
            J304103.Attributes.Add("onfocus", "this.select();")
            J304503.Attributes.Add("onfocus", "this.select();")
            J304004.Attributes.Add("onfocus", "this.select();")
            J304404.Attributes.Add("onfocus", "this.select();")
            J304104.Attributes.Add("onfocus", "this.select();")
            J304504.Attributes.Add("onfocus", "this.select();")
            J304005.Attributes.Add("onfocus", "this.select();")
            J304405.Attributes.Add("onfocus", "this.select();")
            J304105.Attributes.Add("onfocus", "this.select();")
            J304505.Attributes.Add("onfocus", "this.select();")
            J304006.Attributes.Add("onfocus", "this.select();")
            J304406.Attributes.Add("onfocus", "this.select();")
            J304106.Attributes.Add("onfocus", "this.select();")
            J304506.Attributes.Add("onfocus", "this.select();")
            J304007.Attributes.Add("onfocus", "this.select();")
            J304407.Attributes.Add("onfocus", "this.select();")
            J304107.Attributes.Add("onfocus", "this.select();")
            J304507.Attributes.Add("onfocus", "this.select();")
            J3201.Attributes.Add("onfocus", "this.select();")
            J3205.Attributes.Add("onfocus", "this.select();")
            J3211.Attributes.Add("onfocus", "this.select();")
            J3215.Attributes.Add("onfocus", "this.select();")
            J5211.Attributes.Add("onfocus", "this.select();")
            J5215.Attributes.Add("onfocus", "this.select();")
            J2191.Attributes.Add("onfocus", "this.select();")
            J3191.Attributes.Add("onfocus", "this.select();")
            J5191.Attributes.Add("onfocus", "this.select();")

            '年度見出し設定
            NENDO.Text = cm.GetWareki((gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年度"
            ' NENDO stays hidden even after its text is set, so only 見出し shows the heading. Both
            ' are built from gﾈﾝﾄﾞ formatted as yyyyMMdd, through GetWareki and GetWarekiR
            ' respectively.
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR((gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年度　国民健康保険組合療養給付費補助金対象費用額内訳表（従来分）"

            ' The codes are shown zero-padded, so 5 becomes "05" and 42 becomes "042". The same
            ' text goes unquoted into the conditions passed to cm.Refer.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' HNM is also passed to cm.Log_Put by the back button. It must be set here, and as a
            ' label its text survives postbacks through ViewState.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ' Loads the record and its UPDCHK stamps. When no joined row exists, the fields keep
            ' their markup text and gupdchk keeps whatever Page_Load restored.
            Data_Set()

            '最初にフォーカスを設定する
            For Each child As Object In Me.Page.Controls
                Dim ctr As Object
                For Each ctr In child.Controls
                    ' The type test must come first. ReadOnly is late-bound on Object and only a
                    ' TextBox has it, and AndAlso skips the second part for other controls.
                    If ctr.GetType().ToString() = "System.Web.UI.WebControls.TextBox" _
                    AndAlso (ctr.Visible = True _
                    And ctr.ReadOnly = False) Then
                        ctr.Focus()
                        Exit For
                    End If
                Next
            Next
        End If

    End Sub

    ''' <summary>
    ''' Opens its own connection, reads only the first row, hands it to Gamen_Set, and closes the
    ''' reader and connection in Finally. It returns True even when no row matched, and on an
    ''' exception it shows an alert and returns False.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim Rd As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim db As OdbcDbIf = New OdbcDbIf

        Data_Set = False

        'SQL文の設定
        strSQL = Sql_Select_Set()

        Try
            'コネクションのオープン
            db.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)

            Rd = db.ExecuteSql2(strSQL, -1)
            If Rd.HasRows Then
                Rd.Read()
                Call Gamen_Set(Rd)
            End If

            Data_Set = True
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            If Not Rd Is Nothing Then Rd.Dispose()
            db.Disconnect()
        End Try
    End Function

    ''' <summary>
    ''' Performs the same load on the caller's open connection, so it runs inside 登録ボタン_Click's
    ''' transaction and reads the rows just written. It neither connects nor disconnects. It logs
    ''' any exception and rethrows it so the caller can roll back.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        Dim Rd As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Data_Set = False

        Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        'SQL文の設定
        strSQL = Sql_Select_Set()

        Try
            Rd = db.ExecuteSql2(strSQL, -1)

            If Rd.HasRows Then
                Rd.Read()
                Call Gamen_Set(Rd)
            End If

            ' This overload has no Finally, so the reader is disposed here on success and in Catch
            ' on failure.
            Rd.Dispose()

            Data_Set = True
        Catch ex As Exception
            If Rd IsNot Nothing Then Rd.Dispose()
            Dim sUser As String = HttpContext.Current.Request.UserHostAddress
            Dim sBrowser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, sUser, sBrowser, guserid, "J060124画", strMethodName, ex.Source, ex.Message))
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Writes both rows under optimistic locking. Each UPDATE matches only while UPDCHK still
    ''' equals the stamp Gamen_Set read, and it sets UPDCHK to the new stamp in gupdchk(0). The
    ''' caller must hold a transaction: if the second UPDATE fails, the first one is left for the
    ''' caller's rollback.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim strSQL As String = ""
        Data_Update = False
        Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Dim stp As DateTime = DateTime.Now
        ' The new stamp is set before the UPDATE text is built, because both statements write
        ' gupdchk(0) into UPDCHK. "yyyy/MM/dd HH:mm:ss" is 19 characters and the millisecond is
        ' appended padded to 3 digits.
        gupdchk(0) = stp.ToString("yyyy/MM/dd HH:mm:ss") & stp.Millisecond.ToString("000")
        ' Keeps 20 characters, so only the tenths digit survives. Milliseconds 7, 70
        ' and 0 all give the same stamp. The result is never shorter than 20 because three
        ' digits are always appended.
        gupdchk(0) = gupdchk(0).Substring(0, 20)  'ミリ秒を短く
        Try
            'SQL文の設定
            strSQL = Sql_Update_Set_01()
            'SQL文の実行
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                ' A zero return from ExecuteSql5 is treated as no row matching the old stamp,
                ' meaning the row changed since it was read or is absent. The exception reaches
                ' 登録ボタン_Click, which rolls back.
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'SQL文の設定
            strSQL = Sql_Update_Set_02()
            'SQL文の実行
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '登録に成功したら更新チェック用データに書き込んだ刻印を書き込む
            gupdchk(1) = gupdchk(0)
            ' Both saved stamps now equal the one just written, so another registration from this
            ' page matches the rows again. Data_Set(db) later reads the same values back from the
            ' database.
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk

            Data_Update = True
        Catch ex As Exception
            Dim sUser As String = HttpContext.Current.Request.UserHostAddress
            Dim sBrowser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, sUser, sBrowser, guserid, "J060124画", strMethodName, ex.Source, ex.Message))
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Runs the server-side checks through ClsCheck for the current key and marks J5191MK with
    ''' "ERR" when the error table holds a row whose 正誤 is '×'. It then registers the error print
    ''' window. The ClsCheck calls run in a set order: clear earlier error rows, run this screen's
    ''' checks, build the computed items, then query the result.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Data_Check = False

        Dim ck As ClsCheck = New ClsCheck
        ' ck.Open runs before the Try, so a failure there leaves Data_Check without the alert.
        ' Close in Finally is reached only after Open has succeeded.
        ck.Open()
        ck.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ck.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ck.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        ck.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        ck.gdiv = gdiv

        Dim focusCtrl As TextBox = Nothing

        Try
            'ｴﾗｰ情報の初期化
            J5191MK.Text = ""
            focusCtrl = Nothing
            ck.HJERR削()   '同じｻｰﾊﾞｰでの複数のﾕｰｻﾞｰ処理を考慮
            ck.HJERRW削()  '同じｻｰﾊﾞｰでの複数のﾕｰｻﾞｰ処理を考慮

            '各画面毎のチェックｸﾗｽ作成
            ck.J060124CHK(0)

            '計算項目
            ck.HJERR作(3)

            'ｴﾗｰがある場合
            If ck.Exist(1, "EJ61211", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' The marker is cleared at the start of every run, so it reflects only the latest
                ' check.
                J5191MK.Text = "ERR"
            End If

            If Not focusCtrl Is Nothing Then
                focusCtrl.Focus()
            End If

            ' Param is written back with gikbn1 = 2 before the print window is registered. Later
            ' requests in this session, including this page's own Page_Load, copy that value.
            pm.gikbn1 = 2
            Session("Param") = pm

            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            Data_Check = True
        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
        Finally
            ck.Close()
        End Try

    End Function

    ''' <summary>
    ''' Builds one SELECT joining the two tables on NENDO, TCD, HCD and DIV, so a row comes back
    ''' only when both tables hold the key. Each column carries a tb1_ or tb2_ alias that Gamen_Set
    ''' reads by name, so a renamed column must change in both places.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        'SQL文の設定

        Sql_Select_Set = ""
        Sql_Select_Set = "select "
        Sql_Select_Set += " tb1.NENDO as tb1_NENDO"
        Sql_Select_Set += ",tb1.TCD as tb1_TCD"
        Sql_Select_Set += ",tb1.HCD as tb1_HCD"
        Sql_Select_Set += ",tb1.J204001 as tb1_J204001"
        Sql_Select_Set += ",tb1.J204002 as tb1_J204002"
        Sql_Select_Set += ",tb1.J204003 as tb1_J204003"
        Sql_Select_Set += ",tb1.J204004 as tb1_J204004"
        Sql_Select_Set += ",tb1.J204005 as tb1_J204005"
        Sql_Select_Set += ",tb1.J204006 as tb1_J204006"
        Sql_Select_Set += ",tb1.J204007 as tb1_J204007"
        Sql_Select_Set += ",tb1.J204101 as tb1_J204101"
        Sql_Select_Set += ",tb1.J204102 as tb1_J204102"
        Sql_Select_Set += ",tb1.J204103 as tb1_J204103"
        Sql_Select_Set += ",tb1.J204104 as tb1_J204104"
        Sql_Select_Set += ",tb1.J204105 as tb1_J204105"
        Sql_Select_Set += ",tb1.J204106 as tb1_J204106"
        Sql_Select_Set += ",tb1.J204107 as tb1_J204107"
        Sql_Select_Set += ",tb1.J204401 as tb1_J204401"
        Sql_Select_Set += ",tb1.J204402 as tb1_J204402"
        Sql_Select_Set += ",tb1.J204403 as tb1_J204403"
        Sql_Select_Set += ",tb1.J204404 as tb1_J204404"
        Sql_Select_Set += ",tb1.J204405 as tb1_J204405"
        Sql_Select_Set += ",tb1.J204406 as tb1_J204406"
        Sql_Select_Set += ",tb1.J204407 as tb1_J204407"
        Sql_Select_Set += ",tb1.J204501 as tb1_J204501"
        Sql_Select_Set += ",tb1.J204502 as tb1_J204502"
        Sql_Select_Set += ",tb1.J204503 as tb1_J204503"
        Sql_Select_Set += ",tb1.J204504 as tb1_J204504"
        Sql_Select_Set += ",tb1.J204505 as tb1_J204505"
        Sql_Select_Set += ",tb1.J204506 as tb1_J204506"
        Sql_Select_Set += ",tb1.J204507 as tb1_J204507"
        Sql_Select_Set += ",tb1.J2021 as tb1_J2021"
        Sql_Select_Set += ",tb1.J2031 as tb1_J2031"
        Sql_Select_Set += ",tb1.J2201 as tb1_J2201"
        Sql_Select_Set += ",tb1.J2205 as tb1_J2205"
        Sql_Select_Set += ",tb1.J2211 as tb1_J2211"
        Sql_Select_Set += ",tb1.J2215 as tb1_J2215"
        Sql_Select_Set += ",tb2.J304001 as tb2_J304001"
        Sql_Select_Set += ",tb2.J304002 as tb2_J304002"
        Sql_Select_Set += ",tb2.J304003 as tb2_J304003"
        Sql_Select_Set += ",tb2.J304004 as tb2_J304004"
        Sql_Select_Set += ",tb2.J304005 as tb2_J304005"
        Sql_Select_Set += ",tb2.J304006 as tb2_J304006"
        Sql_Select_Set += ",tb2.J304007 as tb2_J304007"
        Sql_Select_Set += ",tb2.J304101 as tb2_J304101"
        Sql_Select_Set += ",tb2.J304102 as tb2_J304102"
        Sql_Select_Set += ",tb2.J304103 as tb2_J304103"
        Sql_Select_Set += ",tb2.J304104 as tb2_J304104"
        Sql_Select_Set += ",tb2.J304105 as tb2_J304105"
        Sql_Select_Set += ",tb2.J304106 as tb2_J304106"
        Sql_Select_Set += ",tb2.J304107 as tb2_J304107"
        Sql_Select_Set += ",tb2.J304401 as tb2_J304401"
        Sql_Select_Set += ",tb2.J304402 as tb2_J304402"
        Sql_Select_Set += ",tb2.J304403 as tb2_J304403"
        Sql_Select_Set += ",tb2.J304404 as tb2_J304404"
        Sql_Select_Set += ",tb2.J304405 as tb2_J304405"
        Sql_Select_Set += ",tb2.J304406 as tb2_J304406"
        Sql_Select_Set += ",tb2.J304407 as tb2_J304407"
        Sql_Select_Set += ",tb2.J304501 as tb2_J304501"
        Sql_Select_Set += ",tb2.J304502 as tb2_J304502"
        Sql_Select_Set += ",tb2.J304503 as tb2_J304503"
        Sql_Select_Set += ",tb2.J304504 as tb2_J304504"
        Sql_Select_Set += ",tb2.J304505 as tb2_J304505"
        Sql_Select_Set += ",tb2.J304506 as tb2_J304506"
        Sql_Select_Set += ",tb2.J304507 as tb2_J304507"
        Sql_Select_Set += ",tb2.J2191 as tb2_J2191"
        Sql_Select_Set += ",tb2.J3191 as tb2_J3191"
        Sql_Select_Set += ",tb2.J3021 as tb2_J3021"
        Sql_Select_Set += ",tb2.J3031 as tb2_J3031"
        Sql_Select_Set += ",tb2.J3201 as tb2_J3201"
        Sql_Select_Set += ",tb2.J3205 as tb2_J3205"
        Sql_Select_Set += ",tb2.J3211 as tb2_J3211"
        Sql_Select_Set += ",tb2.J3215 as tb2_J3215"
        Sql_Select_Set += ",tb2.J5211 as tb2_J5211"
        Sql_Select_Set += ",tb2.J5215 as tb2_J5215"
        Sql_Select_Set += ",tb2.J5191 as tb2_J5191"
        Sql_Select_Set += ",tb1.UPDCHK as tb1_UPDCHK"
        Sql_Select_Set += ",tb2.UPDCHK as tb2_UPDCHK"

        Sql_Select_Set += " from JISY07011 as tb1"
        Sql_Select_Set += " inner join JISY07012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"
        ' gﾈﾝﾄﾞ is concatenated as a Date, so the quoted literal takes the Date's default string
        ' form. The UPDATEs and DELETEs build it the same way and therefore address the same rows.
        ' The HCD range 300 to 887 and DIV 14 are fixed here and in both UPDATEs.
        Sql_Select_Set += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                       & "  and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                       & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                       & "  and   tb1.HCD between 300 and 887 " _
                       & "  and   tb1.DIV = 14"
        Sql_Select_Set += ";"
    End Function

    ''' <summary>
    ''' Fills the text boxes from the reader row in three shapes. Amounts get thousands separators,
    ''' so 1234567 shows as "1,234,567" and null as "0". Ratios get four decimals, so 0.5 shows as
    ''' "0.5000" and 12.34567 rounds to "12.3457". The J2040xx and J3040xx text columns are shown as
    ''' stored, with null as an empty string.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean
        J2021.Text = IIf(Not IsDBNull(Rd("tb1_J2021")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2021")), "0")
        J2031.Text = IIf(Not IsDBNull(Rd("tb1_J2031")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2031")), "0")
        J204001.Text = IIf(Not IsDBNull(Rd("tb1_J204001")), Rd("tb1_J204001"), "")
        J204401.Text = IIf(Not IsDBNull(Rd("tb1_J204401")), String.Format("{0:##0.0000}", Rd("tb1_J204401")), "0")
        J204101.Text = IIf(Not IsDBNull(Rd("tb1_J204101")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204101")), "0")
        J204501.Text = IIf(Not IsDBNull(Rd("tb1_J204501")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204501")), "0")
        J204002.Text = IIf(Not IsDBNull(Rd("tb1_J204002")), Rd("tb1_J204002"), "")
        J204402.Text = IIf(Not IsDBNull(Rd("tb1_J204402")), String.Format("{0:##0.0000}", Rd("tb1_J204402")), "0")
        J204102.Text = IIf(Not IsDBNull(Rd("tb1_J204102")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204102")), "0")
        J204502.Text = IIf(Not IsDBNull(Rd("tb1_J204502")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204502")), "0")
        J204003.Text = IIf(Not IsDBNull(Rd("tb1_J204003")), Rd("tb1_J204003"), "")
        J204403.Text = IIf(Not IsDBNull(Rd("tb1_J204403")), String.Format("{0:##0.0000}", Rd("tb1_J204403")), "0")
        J204103.Text = IIf(Not IsDBNull(Rd("tb1_J204103")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204103")), "0")
        J204503.Text = IIf(Not IsDBNull(Rd("tb1_J204503")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204503")), "0")
        J204004.Text = IIf(Not IsDBNull(Rd("tb1_J204004")), Rd("tb1_J204004"), "")
        J204404.Text = IIf(Not IsDBNull(Rd("tb1_J204404")), String.Format("{0:##0.0000}", Rd("tb1_J204404")), "0")
        J204104.Text = IIf(Not IsDBNull(Rd("tb1_J204104")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204104")), "0")
        J204504.Text = IIf(Not IsDBNull(Rd("tb1_J204504")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204504")), "0")
        J204005.Text = IIf(Not IsDBNull(Rd("tb1_J204005")), Rd("tb1_J204005"), "")
        J204405.Text = IIf(Not IsDBNull(Rd("tb1_J204405")), String.Format("{0:##0.0000}", Rd("tb1_J204405")), "0")
        J204105.Text = IIf(Not IsDBNull(Rd("tb1_J204105")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204105")), "0")
        J204505.Text = IIf(Not IsDBNull(Rd("tb1_J204505")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204505")), "0")
        J204006.Text = IIf(Not IsDBNull(Rd("tb1_J204006")), Rd("tb1_J204006"), "")
        J204406.Text = IIf(Not IsDBNull(Rd("tb1_J204406")), String.Format("{0:##0.0000}", Rd("tb1_J204406")), "0")
        J204106.Text = IIf(Not IsDBNull(Rd("tb1_J204106")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204106")), "0")
        J204506.Text = IIf(Not IsDBNull(Rd("tb1_J204506")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204506")), "0")
        J204007.Text = IIf(Not IsDBNull(Rd("tb1_J204007")), Rd("tb1_J204007"), "")
        J204407.Text = IIf(Not IsDBNull(Rd("tb1_J204407")), String.Format("{0:##0.0000}", Rd("tb1_J204407")), "0")
        J204107.Text = IIf(Not IsDBNull(Rd("tb1_J204107")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204107")), "0")
        J204507.Text = IIf(Not IsDBNull(Rd("tb1_J204507")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204507")), "0")
        J2201.Text = IIf(Not IsDBNull(Rd("tb1_J2201")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2201")), "0")
        J2205.Text = IIf(Not IsDBNull(Rd("tb1_J2205")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2205")), "0")
        J2211.Text = IIf(Not IsDBNull(Rd("tb1_J2211")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2211")), "0")
        J2215.Text = IIf(Not IsDBNull(Rd("tb1_J2215")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2215")), "0")
        J3021.Text = IIf(Not IsDBNull(Rd("tb2_J3021")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3021")), "0")
        J3031.Text = IIf(Not IsDBNull(Rd("tb2_J3031")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3031")), "0")
        J304001.Text = IIf(Not IsDBNull(Rd("tb2_J304001")), Rd("tb2_J304001"), "")
        J304401.Text = IIf(Not IsDBNull(Rd("tb2_J304401")), String.Format("{0:##0.0000}", Rd("tb2_J304401")), "0")
        J304101.Text = IIf(Not IsDBNull(Rd("tb2_J304101")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304101")), "0")
        J304501.Text = IIf(Not IsDBNull(Rd("tb2_J304501")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304501")), "0")
        J304002.Text = IIf(Not IsDBNull(Rd("tb2_J304002")), Rd("tb2_J304002"), "")
        J304402.Text = IIf(Not IsDBNull(Rd("tb2_J304402")), String.Format("{0:##0.0000}", Rd("tb2_J304402")), "0")
        J304102.Text = IIf(Not IsDBNull(Rd("tb2_J304102")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304102")), "0")
        J304502.Text = IIf(Not IsDBNull(Rd("tb2_J304502")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304502")), "0")
        J304003.Text = IIf(Not IsDBNull(Rd("tb2_J304003")), Rd("tb2_J304003"), "")
        J304403.Text = IIf(Not IsDBNull(Rd("tb2_J304403")), String.Format("{0:##0.0000}", Rd("tb2_J304403")), "0")
        J304103.Text = IIf(Not IsDBNull(Rd("tb2_J304103")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304103")), "0")
        J304503.Text = IIf(Not IsDBNull(Rd("tb2_J304503")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304503")), "0")
        J304004.Text = IIf(Not IsDBNull(Rd("tb2_J304004")), Rd("tb2_J304004"), "")
        J304404.Text = IIf(Not IsDBNull(Rd("tb2_J304404")), String.Format("{0:##0.0000}", Rd("tb2_J304404")), "0")
        J304104.Text = IIf(Not IsDBNull(Rd("tb2_J304104")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304104")), "0")
        J304504.Text = IIf(Not IsDBNull(Rd("tb2_J304504")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304504")), "0")
        J304005.Text = IIf(Not IsDBNull(Rd("tb2_J304005")), Rd("tb2_J304005"), "")
        J304405.Text = IIf(Not IsDBNull(Rd("tb2_J304405")), String.Format("{0:##0.0000}", Rd("tb2_J304405")), "0")
        J304105.Text = IIf(Not IsDBNull(Rd("tb2_J304105")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304105")), "0")
        J304505.Text = IIf(Not IsDBNull(Rd("tb2_J304505")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304505")), "0")
        J304006.Text = IIf(Not IsDBNull(Rd("tb2_J304006")), Rd("tb2_J304006"), "")
        J304406.Text = IIf(Not IsDBNull(Rd("tb2_J304406")), String.Format("{0:##0.0000}", Rd("tb2_J304406")), "0")
        J304106.Text = IIf(Not IsDBNull(Rd("tb2_J304106")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304106")), "0")
        J304506.Text = IIf(Not IsDBNull(Rd("tb2_J304506")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304506")), "0")
        J304007.Text = IIf(Not IsDBNull(Rd("tb2_J304007")), Rd("tb2_J304007"), "")
        J304407.Text = IIf(Not IsDBNull(Rd("tb2_J304407")), String.Format("{0:##0.0000}", Rd("tb2_J304407")), "0")
        J304107.Text = IIf(Not IsDBNull(Rd("tb2_J304107")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304107")), "0")
        J304507.Text = IIf(Not IsDBNull(Rd("tb2_J304507")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304507")), "0")
        J3201.Text = IIf(Not IsDBNull(Rd("tb2_J3201")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3201")), "0")
        J3205.Text = IIf(Not IsDBNull(Rd("tb2_J3205")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3205")), "0")
        J3211.Text = IIf(Not IsDBNull(Rd("tb2_J3211")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3211")), "0")
        J3215.Text = IIf(Not IsDBNull(Rd("tb2_J3215")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3215")), "0")
        J5211.Text = IIf(Not IsDBNull(Rd("tb2_J5211")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5211")), "0")
        J5215.Text = IIf(Not IsDBNull(Rd("tb2_J5215")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5215")), "0")
        J2191.Text = IIf(Not IsDBNull(Rd("tb2_J2191")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2191")), "0")
        J3191.Text = IIf(Not IsDBNull(Rd("tb2_J3191")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3191")), "0")
        J5191.Text = IIf(Not IsDBNull(Rd("tb2_J5191")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5191")), "0")

        '更新チェック用データの退避
        gupdchk(0) = ""
        ' gupdchk(0) is cleared, and the two UPDCHK values are kept for the WHERE clauses of
        ' Sql_Update_Set_01 and _02. These columns must hold a value, because assigning DBNull to
        ' a String element throws.
        gupdchk(1) = Rd("tb1_UPDCHK")
        gupdchk(2) = Rd("tb2_UPDCHK")
        Session("UpdChk") = gupdchk

        Return True
    End Function

    ''' <summary>
    ''' Validates J2191 and J3191 only. Both are checked even after the first fails. Each failing
    ''' field is set to "0", the first failure gets focus, and one alert covers both.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        Dim bError As Boolean = False
        Dim focusCtrl As TextBox = Nothing

        ' Narrow conversion turns full-width digits into half-width ones, so "１２３" passes
        ' Decimal.TryParse.
        J2191.Text = StrConv(J2191.Text, VbStrConv.Narrow, 0)
        ' Empty text fails too and becomes "0". TryParse with the default style accepts
        ' separators, so a value reformatted as "1,234" on an earlier pass parses again.
        If Not Decimal.TryParse(J2191.Text, Nothing) Then
            J2191.Text = 0
            If Not bError Then
                bError = True
                focusCtrl = J2191
            End If
        Else
            ' The format shows no fraction, and Sql_Update_Set_02 parses this text, so the rounded
            ' value is the one stored. For example, "1234.4" becomes "1,234".
            J2191.Text = String.Format("{0:###,###,###,##0}", CDec(J2191.Text))
        End If

        J3191.Text = StrConv(J3191.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J3191.Text, Nothing) Then
            J3191.Text = 0
            If Not bError Then
                bError = True
                focusCtrl = J3191
            End If
        Else
            J3191.Text = String.Format("{0:###,###,###,##0}", CDec(J3191.Text))
        End If

        If bError Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' focusCtrl is assigned whenever bError is set, so it holds a control here.
            focusCtrl.Focus()
            Gamen_Check = False
        Else
            Gamen_Check = True
        End If

    End Function

    ''' <summary>
    ''' Builds the UPDATE for JISY07011 from the screen text. Decimal.Parse with the default style
    ''' accepts the separators Gamen_Set added, so "1,234,567" is written as 1234567 and "0.5000"
    ''' keeps its four decimals. Text columns pass through cm.SanitizeSQL and are quoted.
    ''' Non-numeric text makes Decimal.Parse throw, and Data_Update logs and rethrows that
    ''' exception.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        'SQL文の設定
        Sql_Update_Set_01 = "UPDATE JISY07011 SET "
        Sql_Update_Set_01 += " J2021 =  " & Decimal.Parse(J2021.Text).ToString
        Sql_Update_Set_01 += ",J2031 =  " & Decimal.Parse(J2031.Text).ToString
        Sql_Update_Set_01 += ",J204001 = '" & cm.SanitizeSQL(J204001.Text) & "'"
        Sql_Update_Set_01 += ",J204401 =  " & Decimal.Parse(J204401.Text).ToString
        Sql_Update_Set_01 += ",J204101 =  " & Decimal.Parse(J204101.Text).ToString
        Sql_Update_Set_01 += ",J204501 =  " & Decimal.Parse(J204501.Text).ToString
        Sql_Update_Set_01 += ",J204002 = '" & cm.SanitizeSQL(J204002.Text) & "'"
        Sql_Update_Set_01 += ",J204402 =  " & Decimal.Parse(J204402.Text).ToString
        Sql_Update_Set_01 += ",J204102 =  " & Decimal.Parse(J204102.Text).ToString
        Sql_Update_Set_01 += ",J204502 =  " & Decimal.Parse(J204502.Text).ToString
        Sql_Update_Set_01 += ",J204003 = '" & cm.SanitizeSQL(J204003.Text) & "'"
        Sql_Update_Set_01 += ",J204403 =  " & Decimal.Parse(J204403.Text).ToString
        Sql_Update_Set_01 += ",J204103 =  " & Decimal.Parse(J204103.Text).ToString
        Sql_Update_Set_01 += ",J204503 =  " & Decimal.Parse(J204503.Text).ToString
        Sql_Update_Set_01 += ",J204004 = '" & cm.SanitizeSQL(J204004.Text) & "'"
        Sql_Update_Set_01 += ",J204404 =  " & Decimal.Parse(J204404.Text).ToString
        Sql_Update_Set_01 += ",J204104 =  " & Decimal.Parse(J204104.Text).ToString
        Sql_Update_Set_01 += ",J204504 =  " & Decimal.Parse(J204504.Text).ToString
        Sql_Update_Set_01 += ",J204005 = '" & cm.SanitizeSQL(J204005.Text) & "'"
        Sql_Update_Set_01 += ",J204405 =  " & Decimal.Parse(J204405.Text).ToString
        Sql_Update_Set_01 += ",J204105 =  " & Decimal.Parse(J204105.Text).ToString
        Sql_Update_Set_01 += ",J204505 =  " & Decimal.Parse(J204505.Text).ToString
        Sql_Update_Set_01 += ",J204006 = '" & cm.SanitizeSQL(J204006.Text) & "'"
        Sql_Update_Set_01 += ",J204406 =  " & Decimal.Parse(J204406.Text).ToString
        Sql_Update_Set_01 += ",J204106 =  " & Decimal.Parse(J204106.Text).ToString
        Sql_Update_Set_01 += ",J204506 =  " & Decimal.Parse(J204506.Text).ToString
        Sql_Update_Set_01 += ",J204007 = '" & cm.SanitizeSQL(J204007.Text) & "'"
        Sql_Update_Set_01 += ",J204407 =  " & Decimal.Parse(J204407.Text).ToString
        Sql_Update_Set_01 += ",J204107 =  " & Decimal.Parse(J204107.Text).ToString
        Sql_Update_Set_01 += ",J204507 =  " & Decimal.Parse(J204507.Text).ToString
        Sql_Update_Set_01 += ",J2201 =  " & Decimal.Parse(J2201.Text).ToString
        Sql_Update_Set_01 += ",J2205 =  " & Decimal.Parse(J2205.Text).ToString
        Sql_Update_Set_01 += ",J2211 =  " & Decimal.Parse(J2211.Text).ToString
        Sql_Update_Set_01 += ",J2215 =  " & Decimal.Parse(J2215.Text).ToString

        Sql_Update_Set_01 += ",UPDCHK = '" & gupdchk(0) & "'"
        Sql_Update_Set_01 += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                          & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                          & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                          & "  and   HCD between 300 and 887 " _
                          & "  and   DIV = 14"
        ' UPDCHK is set to the new stamp while the WHERE requires the old one. Of two competing
        ' saves, only the first changes the row, and the second matches zero rows.
        Sql_Update_Set_01 += " AND UPDCHK = '" & gupdchk(1) & "';"
    End Function

    ''' <summary>
    ''' Has the same shape as Sql_Update_Set_01, but for JISY07012, stamped and guarded with
    ''' gupdchk(2). It carries J2191 and J3191, the two values Gamen_Check validated.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String
        'SQL文の設定
        Sql_Update_Set_02 = "UPDATE JISY07012 SET "
        Sql_Update_Set_02 += " J3021 =  " & Decimal.Parse(J3021.Text).ToString
        Sql_Update_Set_02 += ",J3031 =  " & Decimal.Parse(J3031.Text).ToString
        Sql_Update_Set_02 += ",J304001 = '" & cm.SanitizeSQL(J304001.Text) & "'"
        Sql_Update_Set_02 += ",J304401 =  " & Decimal.Parse(J304401.Text).ToString
        Sql_Update_Set_02 += ",J304101 =  " & Decimal.Parse(J304101.Text).ToString
        Sql_Update_Set_02 += ",J304501 =  " & Decimal.Parse(J304501.Text).ToString
        Sql_Update_Set_02 += ",J304002 = '" & cm.SanitizeSQL(J304002.Text) & "'"
        Sql_Update_Set_02 += ",J304402 =  " & Decimal.Parse(J304402.Text).ToString
        Sql_Update_Set_02 += ",J304102 =  " & Decimal.Parse(J304102.Text).ToString
        Sql_Update_Set_02 += ",J304502 =  " & Decimal.Parse(J304502.Text).ToString
        Sql_Update_Set_02 += ",J304003 = '" & cm.SanitizeSQL(J304003.Text) & "'"
        Sql_Update_Set_02 += ",J304403 =  " & Decimal.Parse(J304403.Text).ToString
        Sql_Update_Set_02 += ",J304103 =  " & Decimal.Parse(J304103.Text).ToString
        Sql_Update_Set_02 += ",J304503 =  " & Decimal.Parse(J304503.Text).ToString
        Sql_Update_Set_02 += ",J304004 = '" & cm.SanitizeSQL(J304004.Text) & "'"
        Sql_Update_Set_02 += ",J304404 =  " & Decimal.Parse(J304404.Text).ToString
        Sql_Update_Set_02 += ",J304104 =  " & Decimal.Parse(J304104.Text).ToString
        Sql_Update_Set_02 += ",J304504 =  " & Decimal.Parse(J304504.Text).ToString
        Sql_Update_Set_02 += ",J304005 = '" & cm.SanitizeSQL(J304005.Text) & "'"
        Sql_Update_Set_02 += ",J304405 =  " & Decimal.Parse(J304405.Text).ToString
        Sql_Update_Set_02 += ",J304105 =  " & Decimal.Parse(J304105.Text).ToString
        Sql_Update_Set_02 += ",J304505 =  " & Decimal.Parse(J304505.Text).ToString
        Sql_Update_Set_02 += ",J304006 = '" & cm.SanitizeSQL(J304006.Text) & "'"
        Sql_Update_Set_02 += ",J304406 =  " & Decimal.Parse(J304406.Text).ToString
        Sql_Update_Set_02 += ",J304106 =  " & Decimal.Parse(J304106.Text).ToString
        Sql_Update_Set_02 += ",J304506 =  " & Decimal.Parse(J304506.Text).ToString
        Sql_Update_Set_02 += ",J304007 = '" & cm.SanitizeSQL(J304007.Text) & "'"
        Sql_Update_Set_02 += ",J304407 =  " & Decimal.Parse(J304407.Text).ToString
        Sql_Update_Set_02 += ",J304107 =  " & Decimal.Parse(J304107.Text).ToString
        Sql_Update_Set_02 += ",J304507 =  " & Decimal.Parse(J304507.Text).ToString
        Sql_Update_Set_02 += ",J3201 =  " & Decimal.Parse(J3201.Text).ToString
        Sql_Update_Set_02 += ",J3205 =  " & Decimal.Parse(J3205.Text).ToString
        Sql_Update_Set_02 += ",J3211 =  " & Decimal.Parse(J3211.Text).ToString
        Sql_Update_Set_02 += ",J3215 =  " & Decimal.Parse(J3215.Text).ToString
        Sql_Update_Set_02 += ",J5211 =  " & Decimal.Parse(J5211.Text).ToString
        Sql_Update_Set_02 += ",J5215 =  " & Decimal.Parse(J5215.Text).ToString
        Sql_Update_Set_02 += ",J2191 =  " & Decimal.Parse(J2191.Text).ToString
        Sql_Update_Set_02 += ",J3191 =  " & Decimal.Parse(J3191.Text).ToString
        Sql_Update_Set_02 += ",J5191 =  " & Decimal.Parse(J5191.Text).ToString

        Sql_Update_Set_02 += ",UPDCHK = '" & gupdchk(0) & "'"
        Sql_Update_Set_02 += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                          & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                          & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                          & "  and   HCD between 300 and 887 " _
                          & "  and   DIV = 14"
        Sql_Update_Set_02 += " AND UPDCHK = '" & gupdchk(2) & "';"
    End Function

    ''' <summary>
    ''' Data_Check reports its own failures through JMsgBox, so its Boolean result is dropped here.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ﾁｪｯｸボタン.Click
        Call Data_Check()
    End Sub

    ''' <summary>
    ''' Saves only when Gamen_Check passes. Data_Update, the ClsKousin updates and the reload all
    ''' share db's transaction, so any exception rolls all of them back together.
    ''' </summary>
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 登録ボタン.Click

        Dim db As New OdbcDbIf

        ' Nine elements, matching gupdchk, so both Array.Copy calls with length 9 cover the whole
        ' array.
        Dim bak_gupdchk(8) As String

        Dim strMethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        If Gamen_Check() Then

            'データを退避
            Array.Copy(gupdchk, bak_gupdchk, 9)

            Try
                'データベースコネクション接続
                db.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
                'オートコミットオフ開始
                db.BeginTransaction()

                ' The Boolean result is not checked, so a failed save reaches Catch only as an
                ' exception.
                Data_Update(db)

                '---------------------------------------------------------
                '  2016/03 追加  108行目
                '　　点検項目は「0」
                '---------------------------------------------------------
                Dim addata As New ClsKousin(db)
                ' ClsKousin was given the same db, so J060124更51 and J060124更52 run inside this
                ' transaction with the key set on these lines.
                addata.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                addata.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                addata.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                addata.J060124更51(0)
                addata.J060124更52(0)

                ' Reloads the screen from the rows just written, still inside the transaction.
                ' This also refreshes gupdchk(1) and (2) and clears gupdchk(0).
                Data_Set(db)

                'オートコミット
                db.CommitTransaction()
                戻るボタン.OnClientClick = ""
                ' With OnClientClick now empty, the back button no longer asks for confirmation,
                ' and 戻るボタン_Click treats the empty value as a completed save.
                JMsgBox("データ登録", "入力したデータを登録しました。")
                戻るボタン.Focus()

            Catch ex As Exception

                ' Restores the stamps held before this attempt. If Data_Update succeeded but a
                ' later step threw, gupdchk(1) and (2) already hold the new stamp, which the
                ' rollback removes from the database. Keeping it would make the next save match
                ' zero rows.
                Array.Copy(bak_gupdchk, gupdchk, 9)
                '更新データチェック用変数に値が入っていれば、ブランクにする
                gupdchk(0) = String.Empty
                Session("UpdChk") = gupdchk

                'ロールバック
                db.RollbackTransaction()
                Dim sUser As String = HttpContext.Current.Request.UserHostAddress
                Dim sBrowser As String = Request.Browser.Browser & Request.Browser.Version
                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, sUser, sBrowser, guserid, "J060124画", strMethodName, ex.Source, ex.Message))
                JMsgBox(strMethodName, ex.Message)
            Finally
                db.Disconnect()
            End Try
        End If
    End Sub

    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 仕様ボタン.Click
        ' Opens "PDF/J0601024_" followed by the four-digit year of gﾈﾝﾄﾞ and ".pdf", in a window
        ' named by the second argument.
        Call Window_Open("PDF/J0601024_" & (gﾈﾝﾄﾞ).ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    ''' <summary>
    ''' Leaves the page for gmenu, or JMENU1.aspx when gmenu is empty. In view-only mode it
    ''' redirects at once. After a save it calls ClsJan.JS画 and writes the normal log. Without a
    ''' save it deletes this key's rows in both tables when cm.Refer2 returns 0 for FLG375, then
    ''' writes the cancel log.
    ''' </summary>
    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 戻るボタン.Click

        ' A single-argument Redirect ends the response, so nothing after this block runs in
        ' view-only mode.
        If pm.gLock = 1 Then
            '照会から来た場合
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick here means 登録ボタン_Click completed during this page's life. The
        ' gLock case also leaves it empty, but that case has already redirected.
        If 戻るボタン.OnClientClick = "" Then
            'ログ書き込み
            Dim wk As ClsJan = New ClsJan
            wk.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, Me.HNM.Text, "実績報告", "入力処理　様式６－１（その２－４）", "")
        Else
            '全部行カラを消してロック解除
            Dim sql As String
            Dim db As New OdbcDbIf
            ' The DELETEs match NENDO, DIV, TCD and HCD without the 300 to 887 range used by the
            ' SELECT and UPDATEs. Both statements are joined into one string and sent by a single
            ' ExecuteSql5 call.
            sql = "Delete From JISY07011 Where NENDO =" & "'" & gﾈﾝﾄﾞ & "' And DIV = 14 And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            sql = sql & "Delete From JISY07012 Where NENDO =" & "'" & gﾈﾝﾄﾞ & "' And DIV = 14 And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            '実績有無表チェック
            If cm.Refer2("実績有無表", "FLG375", "NENDO =" & "'" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                ' The connection opens only when the check returns 0. Finally disconnects and
                ' disposes even when the DELETE throws, and in that case the exception leaves this
                ' handler before the log and redirect.
                db.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
                Try
                    db.ExecuteSql5(sql, -1)
                Finally
                    db.Disconnect()
                    db.Dispose()
                End Try
            End If
            'ログ書き込み
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, Me.HNM.Text, "実績報告", "入力処理　様式６－１（その２－４）（キャンセル）", "")
        End If

        ' Both exits use this fallback: an empty gmenu sends the user to JMENU1.aspx.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)

        End If
    End Sub

    ''' <summary>
    ''' Registers a startup script that opens pName in a new window named pTitle. The key is "Key"
    ''' plus a random 0 to 99998 padded to five digits, so 42 gives "Key00042". ASP.NET keeps only
    ''' the first script for a given type and key, so distinct keys let several windows open from
    ''' one response.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        '別ウィンドウを開く
        Dim wRandomNum As Integer
        Dim wRandom As New Random
        wRandomNum = wRandom.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & wRandomNum.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Strips CR, LF and both quote kinds from pMsg2 so it cannot end the single-quoted
        ' JavaScript literal, so "it's" becomes "its". pMsg1 is inserted as given. The "\n"
        ' between them is a JavaScript escape that puts a line break in the alert.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key "Mess1" is fixed, so only the first alert registered in a request is rendered
        ' and later calls in the same request are ignored.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
End Class
