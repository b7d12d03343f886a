' Loads, validates and saves one JISY062 row for the session's year, prefecture and insurer
' number, using the UPDCHK column as an optimistic lock. Each request refills its key fields from
' the session Param and the stamp pair from session UpdChk. The first load fills the text boxes
' through Data_Set, Sql_Select_Set and Gamen_Set. Registering runs Gamen_Check, then Data_Update,
' a ClsKousin update and a re-read in one transaction, and restores the stamps if any step fails.
' The check button runs ClsCheck and marks error labels; the back button either finishes through
' ClsJan or, when nothing was registered, may delete the row before returning to the menu.
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.UI.WebControls

''' <summary>
''' Each request gets a new page instance, so the fields below start empty every time; only Session,
''' view state and posted values carry across postbacks.
''' </summary>
Public Class J0502画
    Inherits System.Web.UI.Page
    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer                   '都道府県番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                     '保険者番号
    Dim gﾈﾝｹﾞﾂ As Date                              '処理年月
    ''' <summary>
    ''' Only the year is formatted for the heading, the check key and the PDF name, but the SQL
    ''' builders append the whole Date through Visual Basic's implicit Date-to-String conversion.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date                               '処理年度
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1, gikbn2, gikbn3 As Integer
    Dim gskbn1, gskbn2, gskbn3 As String
    Dim gchkkey As String
    ''' <summary>
    ''' Slot 0 holds the stamp about to be written and slot 1 the stamp last read from or written to
    ''' the row, which the UPDATE must match. Slot 2 is only saved and restored around registration.
    ''' </summary>
    Dim gupdchk(8) As String
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Local copy of the session parameters; Data_Check changes gikbn1 on this copy and writes it
    ''' back to the session.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("Param") Is Nothing Then
            ' Response.Redirect with one argument ends the response, so the assignments below do
            ' not run on a timed-out session.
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
        '
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") _
                & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        ' With no session copy, the array keeps its nine Nothing slots until Gamen_Set fills slots
        ' 0 and 1.
        If Not (Session("UpdChk") Is Nothing) Then
            gupdchk = CType(Session("UpdChk"), String())
        End If
        '
        If IsPostBack = False Then
            '
            '登録ボタン押されてない場合
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            'ロック中処理
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            '
            NENDO.Visible = False
            ' These boxes are display-only. The only boxes left editable are J0071, J0076, J0081,
            ' J0086, J0091, J0096, J0101 and J0106, which are the fields Gamen_Check validates.
            J0011.ReadOnly = True
            J0012.ReadOnly = True
            J0013.ReadOnly = True
            J0016.ReadOnly = True
            J0021.ReadOnly = True
            J0022.ReadOnly = True
            J0023.ReadOnly = True
            J0026.ReadOnly = True
            J0032.ReadOnly = True
            J0042.ReadOnly = True
            J0051.ReadOnly = True
            J0052.ReadOnly = True
            J0053.ReadOnly = True
            J0056.ReadOnly = True
            J0061.ReadOnly = True
            J0062.ReadOnly = True
            J0063.ReadOnly = True
            J0066.ReadOnly = True
            J0072.ReadOnly = True
            J0073.ReadOnly = True
            J0082.ReadOnly = True
            J0083.ReadOnly = True
            J0092.ReadOnly = True
            J0093.ReadOnly = True
            J0102.ReadOnly = True
            J0103.ReadOnly = True
            見えない１.Attributes.Add("onfocus", "this.select();")
            ' Selecting the whole text on focus lets a new number replace the formatted value, for
            ' example "1,234", instead of being inserted into it.
            J0011.Attributes.Add("onfocus", "this.select();")
            J0012.Attributes.Add("onfocus", "this.select();")
            J0013.Attributes.Add("onfocus", "this.select();")
            J0016.Attributes.Add("onfocus", "this.select();")
            J0021.Attributes.Add("onfocus", "this.select();")
            J0022.Attributes.Add("onfocus", "this.select();")
            J0023.Attributes.Add("onfocus", "this.select();")
            J0026.Attributes.Add("onfocus", "this.select();")
            J0032.Attributes.Add("onfocus", "this.select();")
            J0042.Attributes.Add("onfocus", "this.select();")
            J0051.Attributes.Add("onfocus", "this.select();")
            J0052.Attributes.Add("onfocus", "this.select();")
            J0053.Attributes.Add("onfocus", "this.select();")
            J0056.Attributes.Add("onfocus", "this.select();")
            J0061.Attributes.Add("onfocus", "this.select();")
            J0062.Attributes.Add("onfocus", "this.select();")
            J0063.Attributes.Add("onfocus", "this.select();")
            J0066.Attributes.Add("onfocus", "this.select();")
            J0071.Attributes.Add("onfocus", "this.select();")
            J0072.Attributes.Add("onfocus", "this.select();")
            J0073.Attributes.Add("onfocus", "this.select();")
            J0076.Attributes.Add("onfocus", "this.select();")
            J0081.Attributes.Add("onfocus", "this.select();")
            J0082.Attributes.Add("onfocus", "this.select();")
            J0083.Attributes.Add("onfocus", "this.select();")
            J0086.Attributes.Add("onfocus", "this.select();")
            J0091.Attributes.Add("onfocus", "this.select();")
            J0092.Attributes.Add("onfocus", "this.select();")
            J0093.Attributes.Add("onfocus", "this.select();")
            J0096.Attributes.Add("onfocus", "this.select();")
            J0101.Attributes.Add("onfocus", "this.select();")
            J0102.Attributes.Add("onfocus", "this.select();")
            J0103.Attributes.Add("onfocus", "this.select();")
            J0106.Attributes.Add("onfocus", "this.select();")
            見えない２.Attributes.Add("onfocus", "this.select();")
            ' The era-style year label is filled and then hidden, so it is not shown even though
            ' it carries text.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　国民健康保険組合療養給付費補助金対象費用額算出表"
            ' The code is zero-padded, for example prefecture 5 becomes "05" and insurer 42
            ' becomes "042"; the padded text is placed directly into the master lookups below.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")
            '
            Call Data_Set()
            '
            For Each C1 In Me.Page.Controls
                ' C1 and C2 are late-bound. AndAlso keeps ReadOnly from being read on controls
                ' that are not TextBoxes.
                For Each C2 In C1.Controls
                    If C2.GetType.ToString = "System.Web.UI.WebControls.TextBox" _
                    AndAlso (C2.Visible = True And C2.ReadOnly = False) Then
                        ' Exit For leaves only the inner loop, so a later top-level container can
                        ' call Focus on another box, and the last call sets the focus.
                        C2.Focus()
                        Exit For
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Opens its own connection and fills the screen from the first row. If no row matches, the
    ''' boxes and stamps are left untouched and the function still returns True. Any error appears
    ''' as an alert and the function returns False.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim strSql As String = ""
        Dim db As New OdbcDbIf
        Dim rtn As Boolean = False
        '
        strSql = Sql_Select_Set()
        '
        Try
            '
            db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            'SELECT実行
            dr = db.ExecuteSql2(strSql, -1)
            '
            If dr.HasRows Then
                ' Only one row is read; the key columns in Sql_Select_Set pick at most one row for
                ' a given year, prefecture and insurer.
                dr.Read()
                'データ有
                Call Gamen_Set(dr)
            Else
                'データ無
            End If
            rtn = True
            '
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            ' The reader is closed before the connection, in the Finally block, so a failed query
            ' still releases both.
            If Not dr Is Nothing Then dr.Dispose()
            '
            db.Disconnect()
        End Try
        '
        Return rtn
    End Function

    ''' <summary>
    ''' Variant used inside the registration transaction: it reuses the caller's connection, logs
    ''' any failure and rethrows it so the caller rolls back. It never disconnects.
    ''' </summary>
    Private Function Data_Set(db As OdbcDbIf) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim strSql As String = ""
        Dim rtn As Boolean = False
        Dim strMethodName As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        '
        strSql = Sql_Select_Set()
        '
        Try
            'SELECT実行
            dr = db.ExecuteSql2(strSql, -1)
            '
            If dr.HasRows Then
                dr.Read()
                'データ有
                Call Gamen_Set(dr)
            Else
                'データ無
            End If
            ' The reader is disposed before returning, because the caller commits on the same
            ' connection right after this call.
            dr.Dispose()
            rtn = True

        Catch ex As Exception
            If dr IsNot Nothing Then dr.Dispose()
            'ログ
            Dim strIPadress As String = HttpContext.Current.Request.UserHostAddress
            Dim strBrowser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strIPadress, strBrowser, guserid, "J0502画", strMethodName, ex.Source, ex.Message))
            'エラー画面に移動
            Throw ex
        End Try
        '
        Return rtn
    End Function

    ''' <summary>
    ''' Stand-alone update with its own connection and transaction. It stamps the row with the
    ''' current time, commits, and on failure rolls back and shows the message as an alert.
    ''' </summary>
    Private Function Data_Update() As Boolean
        '
        Dim strSql As String = ""
        Dim db As New OdbcDbIf
        Dim TrnFlg As Boolean = False
        Dim rtn As Boolean = False
        Dim TIM As DateTime = DateTime.Now
        '
        gupdchk(0) = TIM.ToString("yyyy/MM/dd HH:mm:ss") & TIM.Millisecond.ToString("000")
        ' The formatted time is 19 characters followed by three millisecond digits, so cutting to
        ' 20 keeps only the hundreds digit of the milliseconds; 457 ms leaves just "4".
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        '
        Try
            '
            db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            '
            TrnFlg = True
            db.BeginTransaction()
            '
            strSql = Sql_Update_Set_01()
            ' A result of 0 is treated as the row's UPDCHK no longer matching slot 1, meaning the
            ' row was saved elsewhere after this screen read it.
            If db.ExecuteSql5(strSql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            '
            db.CommitTransaction()
            db.Disconnect()
            '
            gupdchk(1) = gupdchk(0)
            ' Slot 1 moves to the new stamp only after commit, so the next update from this
            ' session matches the row as it now stands.
            Session("UpdChk") = gupdchk
            '
            rtn = True
            '
        Catch ex As Exception
            ' The flag is set just before BeginTransaction, so a failed Connect skips the rollback
            ' and disconnect.
            If TrnFlg = True Then
                db.RollbackTransaction()
                db.Disconnect()
            End If
            JMsgBox("Data_Updatet", ex.Message)
        End Try
        '
        Return rtn
    End Function

    ''' <summary>
    ''' Same stamp and update as the stand-alone version, but it runs inside the caller's
    ''' transaction. It moves slot 1 to the new stamp before the caller commits, which is why the
    ''' caller restores the stamps when a later step fails.
    ''' </summary>
    Private Function Data_Update(db As OdbcDbIf) As Boolean
        '
        Dim strSql As String = ""
        Dim rtn As Boolean = False
        Dim strMethodName As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        Dim TIM As DateTime = DateTime.Now
        '
        gupdchk(0) = TIM.ToString("yyyy/MM/dd HH:mm:ss") & TIM.Millisecond.ToString("000")
        ' Same 20-character cut as in the stand-alone update: seconds plus one millisecond digit.
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        '
        Try
            '
            strSql = Sql_Update_Set_01()
            ' A zero result raises the same "another user" exception, which the caller turns into
            ' a rollback.
            If db.ExecuteSql5(strSql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            '
            gupdchk(1) = gupdchk(0)
            ' Session is updated here, before commit. If the transaction is later rolled back, the
            ' row keeps the old stamp, and the caller must put slot 1 back.
            Session("UpdChk") = gupdchk
            '
            rtn = True
            '
        Catch ex As Exception
            ''ログ
            Dim strIPadress As String = HttpContext.Current.Request.UserHostAddress
            Dim strBrowser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strIPadress, strBrowser, guserid, "J0502画", strMethodName, ex.Source, ex.Message))
            'エラー画面に移動
            Throw ex
        End Try
        '
        Return rtn
    End Function

    ''' <summary>
    ''' Runs the server-side check for the current keys and turns the error codes it leaves in HJERR
    ''' into "ERR" marks beside the fields. It then stores a flag in the session parameters and
    ''' opens the error print page in a new window.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Data_Check = False
        '
        Dim rtn As Boolean = False
        Dim cn As New ClsCheck
        cn.Open()
        '
        cn.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        cn.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cn.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        cn.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        cn.gdiv = gdiv
        '

        Try
            'エラーラジオボタンクリア
            J0011MK.Text = ""
            ' Every mark that any code below can set is cleared first, so marks from an earlier
            ' check do not survive this one.
            J0012MK.Text = ""
            J0013MK.Text = ""
            J0016MK.Text = ""
            J0021MK.Text = ""
            J0022MK.Text = ""
            J0023MK.Text = ""
            J0026MK.Text = ""
            J0032MK.Text = ""
            J0042MK.Text = ""
            J0051MK.Text = ""
            J0052MK.Text = ""
            J0053MK.Text = ""
            J0056MK.Text = ""
            J0061MK.Text = ""
            J0062MK.Text = ""
            J0063MK.Text = ""
            J0066MK.Text = ""
            J0072MK.Text = ""
            J0082MK.Text = ""
            J0092MK.Text = ""
            J0102MK.Text = ""
            'エラーテーブル削除
            cn.HJERR削()
            ' The order matters: the error tables are emptied, J0502CHK(0) runs, and HJERR作(6)
            ' runs before the Exist lookups read HJERR.
            cn.HJERRW削()
            'チェック
            cn.J0502CHK(0)
            '
            cn.HJERR作(6)
            '
            If cn.Exist(1, "EJ52001", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' EJ52001 and EJ52002 mark a column of fields across rows; EJ52003 to EJ52006 each
                ' mark one row of four. J0012 and J0022 can therefore be marked by two different
                ' codes.
                J0012MK.Text = "ERR"
                J0032MK.Text = "ERR"
                J0072MK.Text = "ERR"
                J0092MK.Text = "ERR"
            End If
            If cn.Exist(1, "EJ52002", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0022MK.Text = "ERR"
                J0042MK.Text = "ERR"
                J0082MK.Text = "ERR"
                J0102MK.Text = "ERR"
            End If
            If cn.Exist(1, "EJ52003", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0011MK.Text = "ERR"
                J0012MK.Text = "ERR"
                J0013MK.Text = "ERR"
                J0016MK.Text = "ERR"
            End If
            If cn.Exist(1, "EJ52004", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0021MK.Text = "ERR"
                J0022MK.Text = "ERR"
                J0023MK.Text = "ERR"
                J0026MK.Text = "ERR"
            End If
            If cn.Exist(1, "EJ52005", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0051MK.Text = "ERR"
                J0052MK.Text = "ERR"
                J0053MK.Text = "ERR"
                J0056MK.Text = "ERR"
            End If
            If cn.Exist(1, "EJ52006", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0061MK.Text = "ERR"
                J0062MK.Text = "ERR"
                J0063MK.Text = "ERR"
                J0066MK.Text = "ERR"
            End If
            '
            pm.gikbn1 = 2
            ' gikbn1 = 2 goes back into the session so that JPRINT.aspx, opened next with P=ERR1,
            ' sees it.
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            '
            rtn = True
            '
        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
            ' Exit Try still runs the Finally block, so the check connection is closed on both
            ' success and failure.
            Exit Try
        Finally
            cn.Close()
        End Try
        '
        Return rtn
    End Function

    ''' <summary>
    ''' Builds the SELECT for one JISY062 row. The aliases are prefixed tb1_ so Gamen_Set can read
    ''' each column by that name.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strSql As String = ""
        '
        strSql = "select "
        ' UPDCHK is read along with the amounts so Gamen_Set can store the row's current stamp for
        ' the later UPDATE.
        strSql = strSql & " tb1.NENDO as tb1_NENDO"
        strSql = strSql & ",tb1.TCD as tb1_TCD"
        strSql = strSql & ",tb1.HCD as tb1_HCD"
        strSql = strSql & ",tb1.J0071 as tb1_J0071"
        strSql = strSql & ",tb1.J0081 as tb1_J0081"
        strSql = strSql & ",tb1.J0091 as tb1_J0091"
        strSql = strSql & ",tb1.J0101 as tb1_J0101"
        strSql = strSql & ",tb1.J0076 as tb1_J0076"
        strSql = strSql & ",tb1.J0086 as tb1_J0086"
        strSql = strSql & ",tb1.J0096 as tb1_J0096"
        strSql = strSql & ",tb1.J0106 as tb1_J0106"
        strSql = strSql & ",tb1.J0011 as tb1_J0011"
        strSql = strSql & ",tb1.J0012 as tb1_J0012"
        strSql = strSql & ",tb1.J0013 as tb1_J0013"
        strSql = strSql & ",tb1.J0016 as tb1_J0016"
        strSql = strSql & ",tb1.J0021 as tb1_J0021"
        strSql = strSql & ",tb1.J0022 as tb1_J0022"
        strSql = strSql & ",tb1.J0023 as tb1_J0023"
        strSql = strSql & ",tb1.J0026 as tb1_J0026"
        strSql = strSql & ",tb1.J0032 as tb1_J0032"
        strSql = strSql & ",tb1.J0042 as tb1_J0042"
        strSql = strSql & ",tb1.J0051 as tb1_J0051"
        strSql = strSql & ",tb1.J0052 as tb1_J0052"
        strSql = strSql & ",tb1.J0053 as tb1_J0053"
        strSql = strSql & ",tb1.J0056 as tb1_J0056"
        strSql = strSql & ",tb1.J0061 as tb1_J0061"
        strSql = strSql & ",tb1.J0062 as tb1_J0062"
        strSql = strSql & ",tb1.J0063 as tb1_J0063"
        strSql = strSql & ",tb1.J0066 as tb1_J0066"
        strSql = strSql & ",tb1.J0072 as tb1_J0072"
        strSql = strSql & ",tb1.J0073 as tb1_J0073"
        strSql = strSql & ",tb1.J0082 as tb1_J0082"
        strSql = strSql & ",tb1.J0083 as tb1_J0083"
        strSql = strSql & ",tb1.J0092 as tb1_J0092"
        strSql = strSql & ",tb1.J0093 as tb1_J0093"
        strSql = strSql & ",tb1.J0102 as tb1_J0102"
        strSql = strSql & ",tb1.J0103 as tb1_J0103"
        strSql = strSql & ",tb1.UPDCHK as tb1_UPDCHK"
        ' HCD must fall between 300 and 887 and DIV must be 0. For an insurer number outside that
        ' range no row is found, so the screen stays empty and a later update matches nothing.
        strSql = strSql & " from JISY062 as tb1"
        strSql = strSql _
               & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
               & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
               & "  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
               & " and  tb1.HCD between 300 and 887  and  tb1.DIV = 00"
        ' The statement ends with a semicolon and is run as a single statement by ExecuteSql2.
        strSql = strSql & ";"
        Return strSql
    End Function

    ''' <summary>
    ''' Copies every amount column into its box and records the row's stamp, so this must run before
    ''' any update is built.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean
        ' A NULL column shows as "0"; otherwise digits are grouped, for example 1234567 shows as
        ' "1,234,567" and 0 as "0". Decimal.Parse in Sql_Update_Set_01 accepts these separators
        ' when reading the text back.
        J0011.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
        J0012.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
        J0013.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
        J0016.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
        J0021.Text = IIf(IsDBNull(Rd("tb1_J0021")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0021")), "0")
        J0022.Text = IIf(IsDBNull(Rd("tb1_J0022")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0022")), "0")
        J0023.Text = IIf(IsDBNull(Rd("tb1_J0023")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0023")), "0")
        J0026.Text = IIf(IsDBNull(Rd("tb1_J0026")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0026")), "0")
        J0032.Text = IIf(IsDBNull(Rd("tb1_J0032")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0032")), "0")
        J0042.Text = IIf(IsDBNull(Rd("tb1_J0042")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0042")), "0")
        J0051.Text = IIf(IsDBNull(Rd("tb1_J0051")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0051")), "0")
        J0052.Text = IIf(IsDBNull(Rd("tb1_J0052")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0052")), "0")
        J0053.Text = IIf(IsDBNull(Rd("tb1_J0053")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0053")), "0")
        J0056.Text = IIf(IsDBNull(Rd("tb1_J0056")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0056")), "0")
        J0061.Text = IIf(IsDBNull(Rd("tb1_J0061")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0061")), "0")
        J0062.Text = IIf(IsDBNull(Rd("tb1_J0062")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0062")), "0")
        J0063.Text = IIf(IsDBNull(Rd("tb1_J0063")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0063")), "0")
        J0066.Text = IIf(IsDBNull(Rd("tb1_J0066")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0066")), "0")
        J0071.Text = IIf(IsDBNull(Rd("tb1_J0071")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0071")), "0")
        J0072.Text = IIf(IsDBNull(Rd("tb1_J0072")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0072")), "0")
        J0073.Text = IIf(IsDBNull(Rd("tb1_J0073")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0073")), "0")
        J0076.Text = IIf(IsDBNull(Rd("tb1_J0076")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0076")), "0")
        J0081.Text = IIf(IsDBNull(Rd("tb1_J0081")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0081")), "0")
        J0082.Text = IIf(IsDBNull(Rd("tb1_J0082")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0082")), "0")
        J0083.Text = IIf(IsDBNull(Rd("tb1_J0083")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0083")), "0")
        J0086.Text = IIf(IsDBNull(Rd("tb1_J0086")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0086")), "0")
        J0091.Text = IIf(IsDBNull(Rd("tb1_J0091")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0091")), "0")
        J0092.Text = IIf(IsDBNull(Rd("tb1_J0092")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0092")), "0")
        J0093.Text = IIf(IsDBNull(Rd("tb1_J0093")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0093")), "0")
        J0096.Text = IIf(IsDBNull(Rd("tb1_J0096")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0096")), "0")
        J0101.Text = IIf(IsDBNull(Rd("tb1_J0101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0101")), "0")
        J0102.Text = IIf(IsDBNull(Rd("tb1_J0102")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0102")), "0")
        J0103.Text = IIf(IsDBNull(Rd("tb1_J0103")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0103")), "0")
        J0106.Text = IIf(IsDBNull(Rd("tb1_J0106")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0106")), "0")
        '
        gupdchk(0) = ""
        ' Slot 0 is cleared because no write is pending. Slot 1 takes the stamp just read, and is
        ' what the next UPDATE's WHERE clause must match.
        gupdchk(1) = Rd("tb1_UPDCHK")
        '
        Session("UpdChk") = gupdchk
        '
        Return True
    End Function

    ''' <summary>
    ''' Checks the eight editable boxes in turn. Every invalid box is reset to "0", but only the
    ''' first invalid one receives focus. Returns False after showing one alert when any box failed.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        '
        Dim rtn As Boolean
        Dim ErrFLG As Boolean = False
        Dim focusobj As TextBox = Nothing
        '必須入力 ＆ 数値チェック
        J0071.Text = StrConv(J0071.Text, vbNarrow, 0)
        ' Full-width digits are narrowed first, so "１２３４" becomes "1234" and then shows as
        ' "1,234". Empty or non-numeric text fails TryParse; only the success result is used.
        If Not (Decimal.TryParse(J0071.Text, Nothing)) Then
            ' A failed box is overwritten with "0" here, so the text is always parsable when
            ' Sql_Update_Set_01 runs after a later successful check.
            J0071.Text = CStr(0)
            If ErrFLG = False Then
                ErrFLG = True
                focusobj = J0071
            End If
        Else
            ' Regrouping the accepted value keeps the box in the same format Gamen_Set uses, for
            ' example "12345" shows as "12,345".
            J0071.Text = String.Format("{0:###,###,###,##0}", CDec(J0071.Text))
        End If
        '
        J0076.Text = StrConv(J0076.Text, vbNarrow, 0)
        If Not (Decimal.TryParse(J0076.Text, Nothing)) Then
            J0076.Text = CStr(0)
            If ErrFLG = False Then
                ErrFLG = True
                focusobj = J0076
            End If
        Else
            J0076.Text = String.Format("{0:###,###,###,##0}", CDec(J0076.Text))
        End If
        '
        J0081.Text = StrConv(J0081.Text, vbNarrow, 0)
        If Not (Decimal.TryParse(J0081.Text, Nothing)) Then
            J0081.Text = CStr(0)
            If ErrFLG = False Then
                ErrFLG = True
                focusobj = J0081
            End If
        Else
            J0081.Text = String.Format("{0:###,###,###,##0}", CDec(J0081.Text))
        End If
        '
        J0086.Text = StrConv(J0086.Text, vbNarrow, 0)
        If Not (Decimal.TryParse(J0086.Text, Nothing)) Then
            J0086.Text = CStr(0)
            If ErrFLG = False Then
                ErrFLG = True
                focusobj = J0086
            End If
        Else
            J0086.Text = String.Format("{0:###,###,###,##0}", CDec(J0086.Text))
        End If
        '
        J0091.Text = StrConv(J0091.Text, vbNarrow, 0)
        If Not (Decimal.TryParse(J0091.Text, Nothing)) Then
            J0091.Text = CStr(0)
            If ErrFLG = False Then
                ErrFLG = True
                focusobj = J0091
            End If
        Else
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))
        End If
        '
        J0096.Text = StrConv(J0096.Text, vbNarrow, 0)
        If Not (Decimal.TryParse(J0096.Text, Nothing)) Then
            J0096.Text = CStr(0)
            If ErrFLG = False Then
                ErrFLG = True
                focusobj = J0096
            End If
        Else
            J0096.Text = String.Format("{0:###,###,###,##0}", CDec(J0096.Text))
        End If
        '
        J0101.Text = StrConv(J0101.Text, vbNarrow, 0)
        If Not (Decimal.TryParse(J0101.Text, Nothing)) Then
            J0101.Text = CStr(0)
            If ErrFLG = False Then
                ErrFLG = True
                focusobj = J0101
            End If
        Else
            J0101.Text = String.Format("{0:###,###,###,##0}", CDec(J0101.Text))
        End If
        '
        J0106.Text = StrConv(J0106.Text, vbNarrow, 0)
        If Not (Decimal.TryParse(J0106.Text, Nothing)) Then
            J0106.Text = CStr(0)
            If ErrFLG = False Then
                ErrFLG = True
                focusobj = J0106
            End If
        Else
            J0106.Text = String.Format("{0:###,###,###,##0}", CDec(J0106.Text))
        End If
        '
        If ErrFLG Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' focusobj is set whenever ErrFLG is True, because both are set together at the first
            ' failure.
            focusobj.Focus()
            rtn = False
        Else
            rtn = True
        End If
        '
        Return rtn
    End Function

    ''' <summary>
    ''' Builds the UPDATE that writes every amount box, both editable and display-only, plus the new
    ''' stamp. The final UPDCHK condition makes the statement change nothing when the stamp in the
    ''' row differs from slot 1.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim strSql As String = ""
        '
        strSql = "UPDATE JISY062 SET "
        ' Decimal.Parse removes the grouping commas added for display, so "1,234" is written as
        ' 1234.
        strSql = strSql & " J0011 =  " & Decimal.Parse(J0011.Text).ToString
        strSql = strSql & ",J0012 =  " & Decimal.Parse(J0012.Text).ToString
        strSql = strSql & ",J0013 =  " & Decimal.Parse(J0013.Text).ToString
        strSql = strSql & ",J0016 =  " & Decimal.Parse(J0016.Text).ToString
        strSql = strSql & ",J0021 =  " & Decimal.Parse(J0021.Text).ToString
        strSql = strSql & ",J0022 =  " & Decimal.Parse(J0022.Text).ToString
        strSql = strSql & ",J0023 =  " & Decimal.Parse(J0023.Text).ToString
        strSql = strSql & ",J0026 =  " & Decimal.Parse(J0026.Text).ToString
        strSql = strSql & ",J0032 =  " & Decimal.Parse(J0032.Text).ToString
        strSql = strSql & ",J0042 =  " & Decimal.Parse(J0042.Text).ToString
        strSql = strSql & ",J0051 =  " & Decimal.Parse(J0051.Text).ToString
        strSql = strSql & ",J0052 =  " & Decimal.Parse(J0052.Text).ToString
        strSql = strSql & ",J0053 =  " & Decimal.Parse(J0053.Text).ToString
        strSql = strSql & ",J0056 =  " & Decimal.Parse(J0056.Text).ToString
        strSql = strSql & ",J0061 =  " & Decimal.Parse(J0061.Text).ToString
        strSql = strSql & ",J0062 =  " & Decimal.Parse(J0062.Text).ToString
        strSql = strSql & ",J0063 =  " & Decimal.Parse(J0063.Text).ToString
        strSql = strSql & ",J0066 =  " & Decimal.Parse(J0066.Text).ToString
        strSql = strSql & ",J0071 =  " & Decimal.Parse(J0071.Text).ToString
        strSql = strSql & ",J0072 =  " & Decimal.Parse(J0072.Text).ToString
        strSql = strSql & ",J0073 =  " & Decimal.Parse(J0073.Text).ToString
        strSql = strSql & ",J0076 =  " & Decimal.Parse(J0076.Text).ToString
        strSql = strSql & ",J0081 =  " & Decimal.Parse(J0081.Text).ToString
        strSql = strSql & ",J0082 =  " & Decimal.Parse(J0082.Text).ToString
        strSql = strSql & ",J0083 =  " & Decimal.Parse(J0083.Text).ToString
        strSql = strSql & ",J0086 =  " & Decimal.Parse(J0086.Text).ToString
        strSql = strSql & ",J0091 =  " & Decimal.Parse(J0091.Text).ToString
        strSql = strSql & ",J0092 =  " & Decimal.Parse(J0092.Text).ToString
        strSql = strSql & ",J0093 =  " & Decimal.Parse(J0093.Text).ToString
        strSql = strSql & ",J0096 =  " & Decimal.Parse(J0096.Text).ToString
        strSql = strSql & ",J0101 =  " & Decimal.Parse(J0101.Text).ToString
        strSql = strSql & ",J0102 =  " & Decimal.Parse(J0102.Text).ToString
        strSql = strSql & ",J0103 =  " & Decimal.Parse(J0103.Text).ToString
        strSql = strSql & ",J0106 =  " & Decimal.Parse(J0106.Text).ToString
        ' Slot 0 must already hold the new stamp; the Data_Update variants set it before calling
        ' here.
        strSql = strSql & ",UPDCHK = '" & gupdchk(0) & "'"
        strSql = strSql _
               & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'" _
               & "  and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
               & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
               & " and  HCD between 300 and 887  and  DIV = 00"
        ' Optimistic lock: a row saved elsewhere since it was read carries a different UPDCHK, so
        ' no row matches and the caller raises the "another user" error.
        strSql = strSql & " AND UPDCHK = '" & gupdchk(1) & "';"
        Return strSql
    End Function

    ''' <summary>
    ''' The screen is neither validated nor saved first; the check works from the keys passed to
    ''' ClsCheck.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Call Data_Check()
    End Sub

    ''' <summary>
    ''' Saves the screen. Validation runs first. The update, the ClsKousin step and the re-read
    ''' share one transaction, so either all of them are committed or all are rolled back.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim db As New OdbcDbIf
        Dim recOld() As String = {String.Empty, String.Empty, String.Empty}
        Dim strMethodName As String = System.Reflection.MethodInfo.GetCurrentMethod.Name
        '
        If Not (Gamen_Check) Then Exit Sub
        '
        recOld(0) = gupdchk(0)
        ' The stamps are copied before anything changes so they can be put back if a later step
        ' fails after Data_Update(db) has already moved slot 1.
        recOld(1) = gupdchk(1)
        recOld(2) = gupdchk(2)
        '
        Try
            'DB接続
            db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            '
            db.BeginTransaction()
            ' The returned Boolean is not checked; every failure inside is rethrown and lands in
            ' the Catch below.
            Call Data_Update(db)
            'システム管理更新
            Dim cl As New ClsKousin(db)
            cl.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            cl.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            cl.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ' The 0 passed here matches the 0 passed to ClsCheck.J0502CHK and the DIV = 0 used in
            ' the SQL.
            cl.J0502更(0)
            'データ取得
            Call Data_Set(db)
            ' The re-read above runs before commit, so Gamen_Set stores the new stamp in slot 1
            ' and clears slot 0, leaving the session ready for another registration.
            db.CommitTransaction()
            戻るボタン.OnClientClick = ""
            '
            Call JMsgBox("データ登録", "入力したデータを登録しました。")
            '
            戻るボタン.Focus()
            '
        Catch ex As Exception
            ' Clearing slot 0 and restoring slots 1 and 2 keeps the session matching the
            ' rolled-back row, whose UPDCHK is still the old value.
            gupdchk(0) = String.Empty
            gupdchk(1) = recOld(1)
            gupdchk(2) = recOld(2)
            Session("UpdChk") = gupdchk
            '
            db.RollbackTransaction()
            ''ログ
            Dim strIPadress As String = HttpContext.Current.Request.UserHostAddress
            Dim strBrowser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strIPadress, strBrowser, guserid, "J0502画", strMethodName, ex.Source, ex.Message))
            'エラーメッセージ
            Call JMsgBox(strMethodName, ex.Message)
        Finally
            db.Disconnect()
        End Try
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' Opens the spec PDF named after the four-digit year, for example J050200_ followed by
        ' that year and .pdf, in a separate window.
        Window_Open("PDF/" & "J050200_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' On a locked screen the redirect ends the response at once, so neither the finishing step
        ' nor the delete below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        '
        If 戻るボタン.OnClientClick = "" Then
            ' An empty OnClientClick means a registration succeeded during this page's postbacks.
            ' Button.OnClientClick is kept in view state, so clearing it in 登録ボタン_Click persists.
            ' Every first load sets the confirm script again.
            Dim cl As New ClsJan
            cl.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式５－２", "")
        Else
            Dim db As New OdbcDbIf
            ' The user confirmed leaving without registering. The row for this year, prefecture
            ' and insurer with DIV 0 is deleted, with no HCD range condition.
            Dim strSql = "Delete From JISY062 Where NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = 0 " _
                       & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' The delete runs only when the FLG09 lookup in 実績有無表 for the same keys returns 0;
            ' otherwise the row is kept and only the cancel log is written.
            If (cm.Refer2("実績有無表", "FLG09", "NENDO ='" & gﾈﾝﾄﾞ & "'" & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")) = 0 Then
                db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
                Try
                    db.ExecuteSql5(strSql, -1)
                Finally
                    db.Disconnect()
                    db.Dispose()
                End Try
            End If
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式５－２（キャンセル）", "")
        End If
        '
        If gmenu = "" Then
            ' Both branches end here. An empty menu path falls back to JMENU1.aspx.
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    ''' <summary>
    ''' Opens pName in a new 900 by 750 browser window by registering a startup script, which runs
    ''' once the page has loaded in the browser.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        Dim r As New Random
        ' RegisterStartupScript ignores a second script with the same type and key, so each call
        ' takes a random key from 0 to 99998, padded to five digits, to let its script be
        ' registered.
        Dim key As Integer = r.Next(99999)
        Dim strScriptName As String = "Key" & key.ToString("00000")
        Dim strScript As String = "<script type='text/javascript'>" _
                            & "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" _
                            & "</script>"
        ClientScript.RegisterStartupScript(Me.GetType(), strScriptName, strScript)
    End Sub

    ''' <summary>
    ''' Shows an alert with pMsg1 and pMsg2 on two lines. The key is fixed as "Mess1" and duplicate
    ''' keys are ignored, so only the first call in a request is shown.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        ' Line breaks and both kinds of quote are removed from pMsg2 so an exception message
        ' cannot end the single-quoted JavaScript string early.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        Dim strScriptName As String = "Mess1"
        Dim strScript As String = "<script type='text/javascript'>" _
                            & "alert('" & pMsg1 & "\n" & pMsg2 & "'); " _
                            & "</script>"
        ' A client script block is emitted near the top of the form, so the alert appears while
        ' the page is still loading.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), strScriptName, strScript)
    End Sub
End Class
