' Shows one JISY10 row for the key held in the session Param (年度, 都道府県, 保険者, DIV 00) and lets the
' user edit and save J0081, run checks, or leave the page. Page_Load copies the session keys into
' the page fields and fills the boxes through Data_Set, which uses Sql_Select_Set and Gamen_Set.
' Saving runs in one transaction: Gamen_Check, then Data_Update(db), then ClsKousin.J09001更, then
' Data_Set(db) to reload. The gupdchk array, kept in Session("UpdChk"), carries the row's UPDCHK
' stamp between requests so an update only succeeds if nobody changed the row since it was read.
' 戻るボタン_Click treats a cleared OnClientClick as a committed save and anything else as a cancel.
Option Strict Off

Imports System.Data.Odbc

Partial Public Class J09001画
    Inherits System.Web.UI.Page

    ''共通クラス
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Replaced on each load by the session copy; Data_Check changes gikbn1 and writes it back to
    ''' the session.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    Dim guserid As String               ' ログインユースＩＤ
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer       ' 当画のキー １．導入都道府県
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer           ' 当画のキー ２．保険者
    Dim gﾈﾝｹﾞﾂ As Date                  ' 当画のキー ３．年月
    Dim gﾈﾝﾄﾞ As Date                   ' 当画のキー ４．年度
    Dim gdiv As Integer                 ' 当画のキー 共通．表番号SEQ
    ''' <summary>
    ''' Return URL used by 戻るボタン_Click; when empty the page goes to JMENU1.aspx.
    ''' </summary>
    Dim gmenu As String
    Dim gikbn1 As Integer               '  1:月次,2:事業年報,3:審査用(紙),4:集計処理での利用
    Dim gikbn2 As Integer               '  1:変更可,0:変更不可
    Dim gikbn3 As Integer               '  1:チェック時利用
    Dim gskbn1 As String                ' 1:窓口負担有り
    Dim gskbn2 As String                ' 1:電算
    Dim gskbn3 As String

    ''' <summary>
    ''' Built in Page_Load by concatenating fixed-width parts, e.g. 年度 2023-04-01, 年月 2023-05-01,
    ''' TCD 7, HCD 12 and div 3 give "2023" &amp; "202305" &amp; "07" &amp; "012" &amp; "03" =
    ''' "20232023050701203".
    ''' </summary>
    Dim gchkkey As String

    ''' <summary>
    ''' Nine slots shared across postbacks through Session("UpdChk"). Slot 0 holds the new stamp an
    ''' update writes, slot 1 the UPDCHK value the row must still have, and slot 2 is saved and
    ''' restored by the register handler.
    ''' </summary>
    Dim gupdchk(8) As String

    ''' <summary>
    ''' ロード時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' A missing Param means the session has ended, so the user is sent to login;
        ' Response.Redirect ends the request by default, so the copy below is skipped.
        If Session.Item("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session.Item("Param"), ClsCommon.Param_Struct)
        End If

        guserid = pm.guserid            ' ログインユースＩＤ
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ     ' 当画のキー １．導入都道府県
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ          ' 当画のキー ２．保険者
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ              ' 当画のキー ３．年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                ' 当画のキー ４．年度
        gdiv = pm.gdiv                  ' 当画のキー 審査支払実績入力
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        ' Fixed widths keep the key the same length for any TCD up to 99 and HCD up to 999.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Restores the stamps from the earlier request. Without this, slot 1 would be empty on a
        ' save postback and the update's UPDCHK match would not use the value read on first load.
        If Session.Item("UpdChk") IsNot Nothing Then
            gupdchk = CType(Session.Item("UpdChk"), String())
        End If

        ' Runs only on the first request; on postbacks the box texts and OnClientClick come back
        ' from view state.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            ' With gLock = 1 the page is view-only: save and check are hidden and the back button
            ' leaves without a prompt.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' Every amount box is read-only except J0081, which is the one value the user types;
            ' the others are only filled from the database.
            J0111.ReadOnly = True
            J0121.ReadOnly = True
            J0131.ReadOnly = True
            J0132.ReadOnly = True
            J0133.ReadOnly = True
            J0161.ReadOnly = True
            J0162.ReadOnly = True

            J0211.ReadOnly = True
            J0221.ReadOnly = True
            J0231.ReadOnly = True
            J0232.ReadOnly = True
            J0233.ReadOnly = True
            J0261.ReadOnly = True
            J0262.ReadOnly = True

            J0311.ReadOnly = True
            J0321.ReadOnly = True
            J0331.ReadOnly = True
            J0332.ReadOnly = True
            J0333.ReadOnly = True
            J0361.ReadOnly = True
            J0362.ReadOnly = True

            J0411.ReadOnly = True
            J0421.ReadOnly = True
            J0431.ReadOnly = True
            J0432.ReadOnly = True
            J0433.ReadOnly = True
            J0461.ReadOnly = True
            J0462.ReadOnly = True

            J0511.ReadOnly = True
            J0521.ReadOnly = True
            J0531.ReadOnly = True
            J0532.ReadOnly = True
            J0533.ReadOnly = True
            J0561.ReadOnly = True
            J0562.ReadOnly = True

            J0051.ReadOnly = True
            J0061.ReadOnly = True
            J0071.ReadOnly = True
            J0082.ReadOnly = True


            ' Selecting the whole value on focus lets a new number replace the old one in one
            ' keystroke; J0081 is included here.
            J0111.Attributes.Add("onfocus", "this.select();")
            J0121.Attributes.Add("onfocus", "this.select();")
            J0131.Attributes.Add("onfocus", "this.select();")
            J0132.Attributes.Add("onfocus", "this.select();")
            J0133.Attributes.Add("onfocus", "this.select();")
            J0161.Attributes.Add("onfocus", "this.select();")
            J0162.Attributes.Add("onfocus", "this.select();")
            J0211.Attributes.Add("onfocus", "this.select();")
            J0221.Attributes.Add("onfocus", "this.select();")
            J0231.Attributes.Add("onfocus", "this.select();")
            J0232.Attributes.Add("onfocus", "this.select();")
            J0233.Attributes.Add("onfocus", "this.select();")
            J0261.Attributes.Add("onfocus", "this.select();")
            J0262.Attributes.Add("onfocus", "this.select();")
            J0311.Attributes.Add("onfocus", "this.select();")
            J0321.Attributes.Add("onfocus", "this.select();")
            J0331.Attributes.Add("onfocus", "this.select();")
            J0332.Attributes.Add("onfocus", "this.select();")
            J0333.Attributes.Add("onfocus", "this.select();")
            J0361.Attributes.Add("onfocus", "this.select();")
            J0362.Attributes.Add("onfocus", "this.select();")
            J0411.Attributes.Add("onfocus", "this.select();")
            J0421.Attributes.Add("onfocus", "this.select();")
            J0431.Attributes.Add("onfocus", "this.select();")
            J0432.Attributes.Add("onfocus", "this.select();")
            J0433.Attributes.Add("onfocus", "this.select();")
            J0461.Attributes.Add("onfocus", "this.select();")
            J0462.Attributes.Add("onfocus", "this.select();")
            J0511.Attributes.Add("onfocus", "this.select();")
            J0521.Attributes.Add("onfocus", "this.select();")
            J0531.Attributes.Add("onfocus", "this.select();")
            J0532.Attributes.Add("onfocus", "this.select();")
            J0533.Attributes.Add("onfocus", "this.select();")
            J0561.Attributes.Add("onfocus", "this.select();")
            J0562.Attributes.Add("onfocus", "this.select();")
            J0051.Attributes.Add("onfocus", "this.select();")
            J0061.Attributes.Add("onfocus", "this.select();")
            J0071.Attributes.Add("onfocus", "this.select();")
            J0081.Attributes.Add("onfocus", "this.select();")
            J0082.Attributes.Add("onfocus", "this.select();")

            ' The label is filled and then hidden, so only the heading below shows the year.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　　療養給付費負担金対象費用額算出表（市町村（全体分））"

            ' Two-digit text, e.g. 7 becomes "07"; the same text is placed unquoted in the Refer
            ' condition "TCD = 07".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")

            ' Three-digit text, e.g. 12 becomes "012", used both for display and in the Refer
            ' condition.
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ' Each format has one {0} slot; the result is read at indexes 0 and 1, so it must hold
            ' at least two strings.
            Dim strFormatArray As String() = {"{0}年 3月( 4月)～ ", "{0}年 2月( 3月)実績"}
            Dim labels = cm.CreateItemStringWithPeriod(strFormatArray, gﾈﾝﾄﾞ.ToString("yyyyMMdd"), 1)
            Label_年度１.Text = labels(0)
            Label_年度２.Text = labels(1)

            ' Filling the boxes first also loads gupdchk slot 1 from the row, before any save can
            ' happen.
            Data_Set()
            '---------------------------------------------------------------------------
            ' フォーカスセット
            '---------------------------------------------------------------------------
            Dim ctl1 As Object
            ' Searches only the page's controls and their direct children for a visible, editable
            ' TextBox. Exit For ends only the inner loop, so each outer container can call Focus
            ' again.
            For Each ctl1 In Page.Controls
                Dim ctl2 As Object
                For Each ctl2 In ctl1.Controls
                    If ctl2.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then

                        If ctl2.Visible = True And ctl2.ReadOnly = False Then
                            ctl2.Focus()
                            Exit For
                        End If

                    End If
                Next
            Next
        End If

    End Sub

    ''' <summary>
    ''' データ追加 
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Data_Set() As Boolean

        ' The reader is declared outside Try so Finally can dispose it.
        Dim dr As OdbcDataReader = Nothing  ' データリーダー
        Dim strSQL As String = ""           ' SQLステートメント
        Dim CN As New OdbcDbIf      ' コネクション

        ' Stays False unless the query runs without an exception.
        Data_Set = False

        strSQL = Sql_Select_Set()

        Try
            ' Opens a private connection, used only for the first-load read; the overload taking
            ' db reuses the caller's transaction instead.
            CN.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)

            dr = CN.ExecuteSql2(strSQL, -1)

            ' With no matching row the boxes keep their current text and gupdchk is not refreshed,
            ' yet the method still returns True.
            If dr.HasRows Then
                dr.Read()

                Gamen_Set(dr)

            End If

            Data_Set = True
        Catch ex As Exception
            ' Errors become a browser alert and the method returns False instead of throwing.
            JMsgBox("Data_Set", ex.Message)
        Finally
            ' Runs on both success and failure, so the reader and connection are always released.
            If Not dr Is Nothing Then dr.Dispose()
            CN.Disconnect()
        End Try

    End Function

    ''' <summary>
    ''' データ追加 
    ''' </summary>
    ''' <remarks></remarks>
    ''' <param name="db"></param>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        ' Reads through the caller's open connection and transaction and never disconnects; the
        ' caller owns it.
        Dim dr As OdbcDataReader = Nothing  ' データリーダー
        Dim strSQL As String = ""           ' SQLステートメント
        ' The method name goes into the error log line.
        Dim strpname = Reflection.MethodInfo.GetCurrentMethod().Name

        Data_Set = False

        strSQL = Sql_Select_Set()

        Try
            ' Inside the register transaction this read sees the just-updated row, so the boxes
            ' and slot 1 show the saved values.
            dr = db.ExecuteSql2(strSQL, -1)

            If dr.HasRows Then
                dr.Read()

                Gamen_Set(dr)

            End If

            ' Disposed before returning so the connection is free for the caller's commit.
            dr.Dispose()

            Data_Set = True
        Catch ex As Exception
            ' The error is logged with the client address and browser, then rethrown so
            ' 登録ボタン_Click rolls back.
            If dr IsNot Nothing Then dr.Dispose()
            Dim userhostaddress As String = Web.HttpContext.Current.Request.UserHostAddress
            Dim browser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, userhostaddress, browser, guserid, "J09001画", strpname, ex.Source, ex.Message))
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' データ更新 
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Data_Update() As Boolean

        Dim strSQL As String = ""       ' SQLステートメント
        Dim CN As New OdbcDbIf  ' コネクション
        ' Becomes True once a transaction is open, so the catch only rolls back and disconnects
        ' when there is something to undo.
        Dim trns As Boolean = False
        Dim res As Integer

        Data_Update = False

        Dim dt As DateTime
        dt = DateTime.Now
        ' The stamp is 19 characters of date and time plus the millisecond padded to 3 digits. Cutting to 20
        ' keeps only the tenths digit, so 457 ms gives "4", 7 ms gives "0" and 700 ms
        ' give "7".
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            CN.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)
            trns = True
            CN.BeginTransaction()

            ' 更新処理
            strSQL = Sql_Update_Set_01()

            res = CN.ExecuteSql5(strSQL, -1)

            ' Zero rows means UPDCHK no longer equals slot 1, so someone saved the row after it
            ' was read; throwing sends the flow to rollback.
            If res = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            CN.CommitTransaction()

            CN.Disconnect()

            ' Slot 1 takes the new stamp so the next save from this page matches the row it just
            ' wrote.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            Data_Update = True

        Catch ex As Exception
            If trns = True Then
                CN.RollbackTransaction()
                CN.Disconnect()
            End If
            ' Any error ends as an alert and a False result.
            JMsgBox("Data_Updatet", ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' データ更新 
    ''' </summary>
    ''' <remarks></remarks>
    ''' <param name="db"></param>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        ' Same update as the overload above but on the caller's connection and transaction; it
        ' neither commits nor rolls back.
        Dim strSQL As String = ""       ' SQLステートメント
        Dim res As Integer
        Dim strpname = Reflection.MethodInfo.GetCurrentMethod().Name

        Data_Update = False

        Dim dt As DateTime
        dt = DateTime.Now
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        ' The new stamp is built the same way as in the other overload: 19 characters plus the
        ' first digit of the millisecond padded to 3 digits.
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try

            ' 更新処理
            strSQL = Sql_Update_Set_01()

            ' Runs inside the register handler's transaction, so the row stays uncommitted until
            ' ClsKousin and the reload also succeed.
            res = db.ExecuteSql5(strSQL, -1)

            ' Zero rows means another user saved first, because the where clause also requires
            ' UPDCHK to equal slot 1.
            If res = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Slot 1 moves to the new stamp here, before commit; 登録ボタン_Click restores it if the
            ' transaction later rolls back.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            Data_Update = True

        Catch ex As Exception
            Dim userhostaddress As String = Web.HttpContext.Current.Request.UserHostAddress
            Dim browser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, userhostaddress, browser, guserid, "J09001画", strpname, ex.Source, ex.Message))
            ' Rethrown after logging so the caller's catch performs the rollback.
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' エラーチェック処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Data_Check() As Boolean

        ' Returns True only when the check run, the marker updates and the print window
        ' registration all finish without an exception.
        Data_Check = False

        ' The checker is opened first and given the same key as the page so its tables and checks
        ' use this row.
        Dim vc As New ClsCheck
        Call vc.Open()
        vc.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        vc.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        vc.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        vc.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        vc.gdiv = gdiv

        Try
            ' Markers are cleared first so an ERR from an earlier check disappears when that error
            ' is gone.
            J0051MK.Text = ""
            J0061MK.Text = ""
            J0111MK.Text = ""
            J0121MK.Text = ""
            J0132MK.Text = ""
            J0133MK.Text = ""
            J0161MK.Text = ""
            J0211MK.Text = ""
            J0221MK.Text = ""
            J0232MK.Text = ""
            J0233MK.Text = ""
            J0261MK.Text = ""
            J0311MK.Text = ""
            J0321MK.Text = ""
            J0332MK.Text = ""
            J0333MK.Text = ""
            J0361MK.Text = ""
            J0411MK.Text = ""
            J0421MK.Text = ""
            J0432MK.Text = ""
            J0433MK.Text = ""
            J0461MK.Text = ""
            J0511MK.Text = ""
            J0521MK.Text = ""

            ' Order matters: HJERR and HJERRW are cleared, J09001CHK(0) runs, then HJERR作(26)
            ' runs; the Exist lookups below read what these calls left.
            vc.HJERR削()
            vc.HJERRW削()
            vc.J09001CHK(0)
            vc.HJERR作(26)

            ' Each lookup checks HJERR for one error code with 正誤 = '×' and marks one box, e.g.
            ' EJ09123 marks J0161MK; codes and boxes pair one to one.
            If vc.Exist(1, "EJ09102", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0051MK.Text = "ERR"
            End If
            If vc.Exist(1, "EJ09103", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0061MK.Text = "ERR"
            End If
            If vc.Exist(1, "EJ09105", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0111MK.Text = "ERR"
            End If
            If vc.Exist(1, "EJ09106", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0121MK.Text = "ERR"
            End If
            If vc.Exist(1, "EJ09107", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0132MK.Text = "ERR"
            End If
            If vc.Exist(1, "EJ09108", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0133MK.Text = "ERR"
            End If
            If vc.Exist(1, "EJ09123", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0161MK.Text = "ERR"
            End If
            If vc.Exist(1, "EJ09109", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0211MK.Text = "ERR"
            End If
            If vc.Exist(1, "EJ09110", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0221MK.Text = "ERR"
            End If
            If vc.Exist(1, "EJ09111", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0232MK.Text = "ERR"
            End If
            If vc.Exist(1, "EJ09112", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0233MK.Text = "ERR"
            End If
            If vc.Exist(1, "EJ09124", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0261MK.Text = "ERR"
            End If
            If vc.Exist(1, "EJ09113", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0311MK.Text = "ERR"
            End If
            If vc.Exist(1, "EJ09114", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0321MK.Text = "ERR"
            End If
            If vc.Exist(1, "EJ09115", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0332MK.Text = "ERR"
            End If
            If vc.Exist(1, "EJ09116", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0333MK.Text = "ERR"
            End If
            If vc.Exist(1, "EJ09125", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0361MK.Text = "ERR"
            End If
            If vc.Exist(1, "EJ09117", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0411MK.Text = "ERR"
            End If
            If vc.Exist(1, "EJ09118", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0421MK.Text = "ERR"
            End If
            If vc.Exist(1, "EJ09119", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0432MK.Text = "ERR"
            End If
            If vc.Exist(1, "EJ09120", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0433MK.Text = "ERR"
            End If
            If vc.Exist(1, "EJ09126", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0461MK.Text = "ERR"
            End If
            If vc.Exist(1, "EJ09121", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0511MK.Text = "ERR"
            End If
            If vc.Exist(1, "EJ09122", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0521MK.Text = "ERR"
            End If
            ' The session copy of Param carries gikbn1 = 2 when the error print window opens.
            pm.gikbn1 = 2
            Session.Item("Param") = pm
            ' The window opens when the response reaches the browser, after the markers above are
            ' set.
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            Data_Check = True
        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Closed in Finally so the checker is released even when a step throws.
            vc.Close()
        End Try
    End Function

    ''' <summary>
    ''' 対象データ作成の Select
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Sql_Select_Set() As String

        ' The select reads every box column plus UPDCHK, which Gamen_Set stores for the
        ' concurrency check.
        Dim strSQL As String = ""           ' SQLステートメント

        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.J0081 as tb1_J0081"

        strSQL = strSQL & ",tb1.J0111 as tb1_J0111"
        strSQL = strSQL & ",tb1.J0121 as tb1_J0121"
        strSQL = strSQL & ",tb1.J0131 as tb1_J0131"
        strSQL = strSQL & ",tb1.J0132 as tb1_J0132"
        strSQL = strSQL & ",tb1.J0133 as tb1_J0133"
        strSQL = strSQL & ",tb1.J0161 as tb1_J0161"
        strSQL = strSQL & ",tb1.J0162 as tb1_J0162"

        strSQL = strSQL & ",tb1.J0211 as tb1_J0211"
        strSQL = strSQL & ",tb1.J0221 as tb1_J0221"
        strSQL = strSQL & ",tb1.J0231 as tb1_J0231"
        strSQL = strSQL & ",tb1.J0232 as tb1_J0232"
        strSQL = strSQL & ",tb1.J0233 as tb1_J0233"
        strSQL = strSQL & ",tb1.J0261 as tb1_J0261"
        strSQL = strSQL & ",tb1.J0262 as tb1_J0262"

        strSQL = strSQL & ",tb1.J0311 as tb1_J0311"
        strSQL = strSQL & ",tb1.J0321 as tb1_J0321"
        strSQL = strSQL & ",tb1.J0331 as tb1_J0331"
        strSQL = strSQL & ",tb1.J0332 as tb1_J0332"
        strSQL = strSQL & ",tb1.J0333 as tb1_J0333"
        strSQL = strSQL & ",tb1.J0361 as tb1_J0361"
        strSQL = strSQL & ",tb1.J0362 as tb1_J0362"

        strSQL = strSQL & ",tb1.J0411 as tb1_J0411"
        strSQL = strSQL & ",tb1.J0421 as tb1_J0421"
        strSQL = strSQL & ",tb1.J0431 as tb1_J0431"
        strSQL = strSQL & ",tb1.J0432 as tb1_J0432"
        strSQL = strSQL & ",tb1.J0433 as tb1_J0433"
        strSQL = strSQL & ",tb1.J0461 as tb1_J0461"
        strSQL = strSQL & ",tb1.J0462 as tb1_J0462"

        strSQL = strSQL & ",tb1.J0511 as tb1_J0511"
        strSQL = strSQL & ",tb1.J0521 as tb1_J0521"
        strSQL = strSQL & ",tb1.J0531 as tb1_J0531"
        strSQL = strSQL & ",tb1.J0532 as tb1_J0532"
        strSQL = strSQL & ",tb1.J0533 as tb1_J0533"
        strSQL = strSQL & ",tb1.J0561 as tb1_J0561"
        strSQL = strSQL & ",tb1.J0562 as tb1_J0562"

        strSQL = strSQL & ",tb1.J0051 as tb1_J0051"
        strSQL = strSQL & ",tb1.J0061 as tb1_J0061"
        strSQL = strSQL & ",tb1.J0071 as tb1_J0071"

        strSQL = strSQL & ",tb1.J0082 as tb1_J0082"

        strSQL = strSQL & ",tb1.UPDCHK as tb1_UPDCHK"

        strSQL = strSQL & " from JISY10 as tb1"

        ' gﾈﾝﾄﾞ is a Date joined into a quoted literal, so its text comes from Visual Basic's
        ' Date-to-String conversion.
        strSQL = strSQL & "  where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' Only 保険者 numbers 1 to 299 can match, so any other HCD finds no row and the boxes are not
        ' filled.
        strSQL = strSQL & " and  tb1.HCD between 001 and 299 "
        ' DIV is fixed at 00; gdiv is not used in this query.
        strSQL = strSQL & " and  tb1.DIV = 00"

        strSQL = strSQL & ";"

        Sql_Select_Set = strSQL


    End Function

    ''' <summary>
    ''' レコード情報を画面にセット 
    ''' </summary>
    ''' <param name="Rd">レコードオブジェクト</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        ' NULL columns show "0"; others get thousands separators, e.g. 1234567 shows "1,234,567"
        ' and 0 shows "0".
        J0111.Text = IIf(Not IsDBNull(Rd("tb1_J0111")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0111")), "0")
        J0121.Text = IIf(Not IsDBNull(Rd("tb1_J0121")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0121")), "0")
        J0131.Text = IIf(Not IsDBNull(Rd("tb1_J0131")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0131")), "0")
        ' The five columns ending in 32 (J0132, J0232, J0332, J0432, J0532) show eight decimals
        ' with no grouping, e.g. 0.5 shows "0.50000000".
        J0132.Text = IIf(Not IsDBNull(Rd("tb1_J0132")), String.Format("{0:###0.00000000}", Rd("tb1_J0132")), "0")
        J0133.Text = IIf(Not IsDBNull(Rd("tb1_J0133")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0133")), "0")
        J0161.Text = IIf(Not IsDBNull(Rd("tb1_J0161")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0161")), "0")
        J0162.Text = IIf(Not IsDBNull(Rd("tb1_J0162")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0162")), "0")

        J0211.Text = IIf(Not IsDBNull(Rd("tb1_J0211")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0211")), "0")
        J0221.Text = IIf(Not IsDBNull(Rd("tb1_J0221")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0221")), "0")
        J0231.Text = IIf(Not IsDBNull(Rd("tb1_J0231")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0231")), "0")
        J0232.Text = IIf(Not IsDBNull(Rd("tb1_J0232")), String.Format("{0:###0.00000000}", Rd("tb1_J0232")), "0")
        J0233.Text = IIf(Not IsDBNull(Rd("tb1_J0233")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0233")), "0")
        J0261.Text = IIf(Not IsDBNull(Rd("tb1_J0261")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0261")), "0")
        J0262.Text = IIf(Not IsDBNull(Rd("tb1_J0262")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0262")), "0")

        J0311.Text = IIf(Not IsDBNull(Rd("tb1_J0311")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0311")), "0")
        J0321.Text = IIf(Not IsDBNull(Rd("tb1_J0321")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0321")), "0")
        J0331.Text = IIf(Not IsDBNull(Rd("tb1_J0331")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0331")), "0")
        J0332.Text = IIf(Not IsDBNull(Rd("tb1_J0332")), String.Format("{0:###0.00000000}", Rd("tb1_J0332")), "0")
        J0333.Text = IIf(Not IsDBNull(Rd("tb1_J0333")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0333")), "0")
        J0361.Text = IIf(Not IsDBNull(Rd("tb1_J0361")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0361")), "0")
        J0362.Text = IIf(Not IsDBNull(Rd("tb1_J0362")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0362")), "0")

        J0411.Text = IIf(Not IsDBNull(Rd("tb1_J0411")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0411")), "0")
        J0421.Text = IIf(Not IsDBNull(Rd("tb1_J0421")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0421")), "0")
        J0431.Text = IIf(Not IsDBNull(Rd("tb1_J0431")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0431")), "0")
        J0432.Text = IIf(Not IsDBNull(Rd("tb1_J0432")), String.Format("{0:###0.00000000}", Rd("tb1_J0432")), "0")
        J0433.Text = IIf(Not IsDBNull(Rd("tb1_J0433")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0433")), "0")
        J0461.Text = IIf(Not IsDBNull(Rd("tb1_J0461")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0461")), "0")
        J0462.Text = IIf(Not IsDBNull(Rd("tb1_J0462")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0462")), "0")

        J0511.Text = IIf(Not IsDBNull(Rd("tb1_J0511")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0511")), "0")
        J0521.Text = IIf(Not IsDBNull(Rd("tb1_J0521")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0521")), "0")
        J0531.Text = IIf(Not IsDBNull(Rd("tb1_J0531")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0531")), "0")
        J0532.Text = IIf(Not IsDBNull(Rd("tb1_J0532")), String.Format("{0:###0.00000000}", Rd("tb1_J0532")), "0")
        J0533.Text = IIf(Not IsDBNull(Rd("tb1_J0533")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0533")), "0")
        J0561.Text = IIf(Not IsDBNull(Rd("tb1_J0561")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0561")), "0")
        J0562.Text = IIf(Not IsDBNull(Rd("tb1_J0562")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0562")), "0")

        J0051.Text = IIf(Not IsDBNull(Rd("tb1_J0051")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0051")), "0")
        J0061.Text = IIf(Not IsDBNull(Rd("tb1_J0061")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0061")), "0")
        J0071.Text = IIf(Not IsDBNull(Rd("tb1_J0071")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0071")), "0")

        J0081.Text = IIf(Not IsDBNull(Rd("tb1_J0081")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0081")), "0")
        J0082.Text = IIf(Not IsDBNull(Rd("tb1_J0082")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0082")), "0")

        ' Slot 0 is cleared and slot 1 takes the row's current UPDCHK, which the next update must
        ' match; storing it in the session keeps it for later postbacks.
        gupdchk(0) = ""
        gupdchk(1) = Rd("tb1_UPDCHK")
        Session("UpdChk") = gupdchk

        Return True

    End Function

    ''' <summary>
    ''' 入力値チェック
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Gamen_Check() As Boolean

        ' wOBJ keeps the first invalid box so focus can go there after the alert.
        Dim wOBJ As TextBox = Nothing
        Dim wErr As Boolean = False

        ' Full-width digits such as "１２３" become "123" so Decimal.TryParse accepts them.
        J0081.Text = StrConv(J0081.Text, VbStrConv.Narrow)

        ' Decimal.TryParse accepts grouped input such as "1,234" by default. Invalid text is
        ' replaced by 0 and the box is remembered.
        If Decimal.TryParse(J0081.Text, Nothing) = False Then
            J0081.Text = 0
            If wErr = False Then
                wErr = True
                wOBJ = J0081
            End If
        Else
            ' Valid input is shown again in grouped form, e.g. "1234" becomes "1,234", which
            ' Decimal.Parse reads back when the update is built.
            J0081.Text = String.Format("{0:###,###,###,##0}", CDec(J0081.Text))
        End If

        ' On error the function leaves with its default False after the alert, and the register
        ' handler stops before any database work.
        If wErr Then
            Call JMsgBox("データチェック", "入力内容を確認して下さい。")
            wOBJ.Focus()
            Exit Function
        End If

        ' Reached only when every checked box parsed.
        Gamen_Check = True

    End Function

    ''' <summary>
    ''' 対象データ作成の Update 1
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Sql_Update_Set_01() As String

        Dim strSQL As String = ""           ' SQLステートメント

        strSQL = "UPDATE JISY10 SET "

        ' Decimal.Parse reads the grouped display text, e.g. "1,234,567" becomes 1234567, so every
        ' box must hold parseable text; the read-only boxes keep what Gamen_Set wrote.
        strSQL = strSQL & " J0111 =  " & Decimal.Parse(J0111.Text).ToString
        strSQL = strSQL & ",J0121 =  " & Decimal.Parse(J0121.Text).ToString
        strSQL = strSQL & ",J0131 =  " & Decimal.Parse(J0131.Text).ToString
        strSQL = strSQL & ",J0132 =  " & Decimal.Parse(J0132.Text).ToString
        strSQL = strSQL & ",J0133 =  " & Decimal.Parse(J0133.Text).ToString
        strSQL = strSQL & ",J0161 =  " & Decimal.Parse(J0161.Text).ToString
        strSQL = strSQL & ",J0162 =  " & Decimal.Parse(J0162.Text).ToString
        strSQL = strSQL & ",J0211 =  " & Decimal.Parse(J0211.Text).ToString
        strSQL = strSQL & ",J0221 =  " & Decimal.Parse(J0221.Text).ToString
        strSQL = strSQL & ",J0231 =  " & Decimal.Parse(J0231.Text).ToString
        strSQL = strSQL & ",J0232 =  " & Decimal.Parse(J0232.Text).ToString
        strSQL = strSQL & ",J0233 =  " & Decimal.Parse(J0233.Text).ToString
        strSQL = strSQL & ",J0261 =  " & Decimal.Parse(J0261.Text).ToString
        strSQL = strSQL & ",J0262 =  " & Decimal.Parse(J0262.Text).ToString
        strSQL = strSQL & ",J0311 =  " & Decimal.Parse(J0311.Text).ToString
        strSQL = strSQL & ",J0321 =  " & Decimal.Parse(J0321.Text).ToString
        strSQL = strSQL & ",J0331 =  " & Decimal.Parse(J0331.Text).ToString
        strSQL = strSQL & ",J0332 =  " & Decimal.Parse(J0332.Text).ToString
        strSQL = strSQL & ",J0333 =  " & Decimal.Parse(J0333.Text).ToString
        strSQL = strSQL & ",J0361 =  " & Decimal.Parse(J0361.Text).ToString
        strSQL = strSQL & ",J0362 =  " & Decimal.Parse(J0362.Text).ToString
        strSQL = strSQL & ",J0411 =  " & Decimal.Parse(J0411.Text).ToString
        strSQL = strSQL & ",J0421 =  " & Decimal.Parse(J0421.Text).ToString
        strSQL = strSQL & ",J0431 =  " & Decimal.Parse(J0431.Text).ToString
        strSQL = strSQL & ",J0432 =  " & Decimal.Parse(J0432.Text).ToString
        strSQL = strSQL & ",J0433 =  " & Decimal.Parse(J0433.Text).ToString
        strSQL = strSQL & ",J0461 =  " & Decimal.Parse(J0461.Text).ToString
        strSQL = strSQL & ",J0462 =  " & Decimal.Parse(J0462.Text).ToString
        strSQL = strSQL & ",J0511 =  " & Decimal.Parse(J0511.Text).ToString
        strSQL = strSQL & ",J0521 =  " & Decimal.Parse(J0521.Text).ToString
        strSQL = strSQL & ",J0531 =  " & Decimal.Parse(J0531.Text).ToString
        strSQL = strSQL & ",J0532 =  " & Decimal.Parse(J0532.Text).ToString
        strSQL = strSQL & ",J0533 =  " & Decimal.Parse(J0533.Text).ToString
        strSQL = strSQL & ",J0561 =  " & Decimal.Parse(J0561.Text).ToString
        strSQL = strSQL & ",J0562 =  " & Decimal.Parse(J0562.Text).ToString
        strSQL = strSQL & ",J0051 =  " & Decimal.Parse(J0051.Text).ToString
        strSQL = strSQL & ",J0061 =  " & Decimal.Parse(J0061.Text).ToString
        strSQL = strSQL & ",J0071 =  " & Decimal.Parse(J0071.Text).ToString
        strSQL = strSQL & ",J0081 =  " & Decimal.Parse(J0081.Text).ToString
        strSQL = strSQL & ",J0082 =  " & Decimal.Parse(J0082.Text).ToString
        ' Writes the new stamp from slot 0 so the next save must match this value.
        strSQL = strSQL & ",UPDCHK = '" & gupdchk(0) & "'"

        strSQL = strSQL & "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL & "  and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL = strSQL & " and  HCD between 001 and 299 "
        strSQL = strSQL & " and  DIV = 00"

        ' The row is updated only if UPDCHK still equals slot 1; otherwise zero rows change and
        ' the callers treat that as another user's save.
        strSQL = strSQL & " AND UPDCHK = '" & gupdchk(1) & "';"

        Sql_Update_Set_01 = strSQL


    End Function

    ''' <summary>
    ''' チェックボタンイベント処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click

        ' The result is not used; Data_Check has already shown any error as an alert.
        Call Data_Check()

    End Sub

    ''' <summary>
    ''' 登録ボタンイベント処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        ' One connection carries the update, the ClsKousin step and the reload, so all three
        ' commit or roll back together.
        Dim db As New OdbcDbIf
        ' Three slots hold a copy of gupdchk(0..2) taken before the save so the catch can restore
        ' them.
        Dim strUpdChk(2) As String ' 編集時点のUpdate日時を保持
        Dim strpname = Reflection.MethodInfo.GetCurrentMethod().Name

        '------------------------------------------------------
        ' 入力データのチェック
        '------------------------------------------------------
        If Gamen_Check() = False Then Exit Sub

        ' Copies are taken after the input check and before Data_Update changes the slots.
        strUpdChk(0) = gupdchk(0)
        strUpdChk(1) = gupdchk(1)
        strUpdChk(2) = gupdchk(2)
        '------------------------------------------------------
        ' 更新処理
        ' 更新成功後に最新のデータを取得
        '------------------------------------------------------
        Try

            ' Opened inside Try so any failure reaches the rollback and the Finally disconnect.
            db.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)

            'トランザクション開始
            db.BeginTransaction()

            ' The return value is not checked; a conflict or database error arrives as an
            ' exception.
            Data_Update(db)

            ' ClsKousin gets the same connection, so its work is part of the open transaction.
            Dim k As New ClsKousin(db)
            k.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            k.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            k.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

            ' Runs after the row update, so it works with the values just written.
            k.J09001更(0)

            ' The reload sets the boxes from the saved row and resets slot 0 to empty and slot 1
            ' to the committed stamp.
            Data_Set(db)

            'Commit
            db.CommitTransaction()
            戻るボタン.OnClientClick = ""

            ' Before this, the back button's confirm was cleared, which tells 戻るボタン_Click a save
            ' was committed.
            Call JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        Catch ex As Exception
            'rollback
            gupdchk(0) = String.Empty
            ' Slot 1 goes back to the stamp read before this attempt, because Data_Update(db) may
            ' have moved it to a stamp that the rollback discarded; otherwise the next save would
            ' match nothing.
            gupdchk(1) = strUpdChk(1)
            gupdchk(2) = strUpdChk(2)
            Session("UpdChk") = gupdchk
            ' Undoes the row update and the ClsKousin work together.
            db.RollbackTransaction()
            Dim userhostaddress As String = Web.HttpContext.Current.Request.UserHostAddress
            Dim browser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, userhostaddress, browser, guserid, "J09001画", strpname, ex.Source, ex.Message))
            ' The user sees the error as an alert after it is logged.
            Call JMsgBox(strpname, ex.Message)
        Finally
            '切断
            db.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' 仕様ボタンイベント処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click

        ' The file name depends on the fiscal year, e.g. 年度 2023 opens PDF/J090001_2023.pdf in a
        ' new window.
        Call Window_Open("PDF/J090001_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub

    ''' <summary>
    ''' 戻るボタンイベント処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' A locked page redirects at once; Response.Redirect ends the request by default, so
        ' neither the JS画 call nor the deletion below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' The register handler clears OnClientClick once the save commits, and the cleared
        ' value is kept in view state. Otherwise, leaving is treated as a cancel.
        If 戻るボタン.OnClientClick = "" Then

            ''仕訳
            Dim JAN As New ClsJan
            ' Called only after a committed save with fixed arguments 0, 0, 1 and 887.
            JAN.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 887)

            ' Logs a normal exit from the input screen.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式９（１）", "")

        Else

            Dim db As New OdbcDbIf

            ' The cancel path deletes this key's JISY10 row with DIV 00; unlike the select and
            ' update, it has no HCD range condition.
            Dim strSQL As String = "Delete From JISY10 Where NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = 00  " & _
                        "And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " " & _
                        "And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' The deletion runs only when Refer2 returns 0 for FLG28 of this key; otherwise the
            ' row is kept and only the cancel is logged.
            If cm.Refer2("実績有無表", "FLG28", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                db.Connect("kokuho", "kokuho", "DB_PASSWORD", -1)

                ' Try with only Finally lets a delete error surface after the connection is
                ' released.
                Try
                    db.ExecuteSql5(strSQL, -1)

                Finally
                    db.Disconnect()

                    db.Dispose()
                End Try

            End If

            ' Logged on the cancel path whether or not the row was deleted.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式９（１）（キャンセル）", "")

        End If

        ' Both exit paths end with the same redirect to gmenu or JMENU1.aspx.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    ''' <summary>
    ''' 入力用ウィンドウオープン
    ''' </summary>
    ''' <param name="pName">ウィンドウオープン時のファイル名</param>
    ''' <param name="pTitle">ウィンドウタイトル</param>
    ''' <remarks></remarks>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")

        ' Random.Next(99999) gives 0 to 99998, formatted as five digits for the script key; a
        ' repeated key would make a second registration in the same response be ignored.
        Dim rnd As New Random
        Dim Ret As Integer = rnd.Next(99999)

        ' The script opens pName in a window named pTitle once the page loads; both values sit
        ' inside single-quoted JavaScript strings.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & Ret.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")

    End Sub

    ''' <summary>
    ''' ﾒｯｾｰｼﾞﾎﾞｯｸｽ表示
    ''' </summary>
    ''' <param name="pMsg1">メッセージタイトル</param>
    ''' <param name="pMsg2">メッセージ内容</param>
    ''' <remarks></remarks>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        '改行の制御文字をはずす
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "")

        'アポストロフィ、ダブルコートを取り除く
        pMsg2 = pMsg2.Replace("'", "").Replace("""", "")

        ' The fixed key "Mess1" means only the first alert registered in a response is sent;
        ' removing line breaks and quotes keeps pMsg2 from ending the JavaScript string early.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub
End Class
