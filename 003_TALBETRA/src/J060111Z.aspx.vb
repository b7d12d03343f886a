' Shows and saves one row of table JISY07011 on an ASP.NET page. The row is picked by year,
' prefecture code, insurer code and DIV 02, with the insurer code between 300 and 887. On first
' load Page_Load reads its keys from the session Param struct, locks most boxes and calls
' Data_Set, which runs the Sql_Select_Set query and fills the controls through Gamen_Set. The
' register button runs one transaction: Data_Update writes the controls back, ClsKousin.J06011Z更51
' runs on the same connection, and Data_Set reloads the screen before commit. The gupdchk array in
' Session("UpdChk") carries the UPDCHK token that guards each update against a concurrent change.
Imports System.Data
Imports System.Data.Odbc
Imports System.Web.UI.WebControls

Public Class J06011Z画
    Inherits System.Web.UI.Page

    Dim guserid As String                       'ﾕｰｻﾞｰID
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer             '道府県番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                 '保険者番号
    Dim gﾈﾝｹﾞﾂ As Date                          '年月
    Dim gﾈﾝﾄﾞ As Date                          '年度
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gchkkey As String
    ''' <summary>
    ''' Only slots 0 to 2 are used. Slot 0 holds the new token this page is about to write (empty
    ''' when none is pending). Slot 1 holds the UPDCHK value the row is expected to have. The array
    ''' lives in Session("UpdChk") so it survives postbacks.
    ''' </summary>
    Dim gupdchk(8) As String                    '更新チェック用

    ''' <summary>
    ''' Page-level instance used for master lookups, era text, SQL sanitizing, ratio-category text
    ''' and logging.
    ''' </summary>
    Dim cm As New ClsCommon                     '共通関数
    ''' <summary>
    ''' Filled from Session("Param") on every request; gLock in it decides whether the page is
    ''' read-only.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim obj As Object

        ' A missing Param struct is treated as a timed-out session. Response.Redirect with one
        ' argument ends the request, so the key fields below are never read from an empty struct.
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

        ' Concatenates year, year-month, a two-digit prefecture code, a three-digit insurer code
        ' and a two-digit div. For example, year 2023, month 2024-03, prefecture 13, insurer 301
        ' and div 2 give "2023" & "202403" & "13" & "301" & "02" = "20232024031330102".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Reload the token saved by the previous request, because fields of the page instance do
        ' not survive a postback.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = DirectCast(Session("UpdChk"), String())
        End If

        ' Everything below runs only on the first GET. Button settings such as OnClientClick are
        ' then carried across postbacks by view state, and 戻るボタン_Click depends on that.
        If IsPostBack = False Then

            '確認メッセージ付加
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' With the lock flag set, saving is impossible, so the unsaved-data confirmation on
            ' the back button is also dropped.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            NENDO.Visible = False

            '項目に入力制限を付加
            J204001.ReadOnly = True
            J204101.ReadOnly = True
            J200101.ReadOnly = True
            ' The J2001xx boxes stay hidden but still carry their values. Gamen_Set turns them
            ' into the visible 割合区分 labels, and the update writes them back.
            J200101.Visible = False
            J204401.ReadOnly = True
            J204501.ReadOnly = True

            J204002.ReadOnly = True
            J204102.ReadOnly = True
            J200102.ReadOnly = True
            J200102.Visible = False
            J204402.ReadOnly = True
            J204502.ReadOnly = True

            J204003.ReadOnly = True
            J204103.ReadOnly = True
            J200103.ReadOnly = True
            J200103.Visible = False
            J204403.ReadOnly = True
            J204503.ReadOnly = True

            J204004.ReadOnly = True
            J204104.ReadOnly = True
            J200104.ReadOnly = True
            J200104.Visible = False
            J204404.ReadOnly = True
            J204504.ReadOnly = True


            J204005.ReadOnly = True
            J204105.ReadOnly = True
            J200105.ReadOnly = True
            J200105.Visible = False
            J204405.ReadOnly = True
            J204505.ReadOnly = True

            J204006.ReadOnly = True
            J204106.ReadOnly = True
            J200106.ReadOnly = True
            J200106.Visible = False
            J204406.ReadOnly = True
            J204506.ReadOnly = True

            J204007.ReadOnly = True
            J204107.ReadOnly = True
            J200107.ReadOnly = True
            J200107.Visible = False
            J204407.ReadOnly = True
            J204507.ReadOnly = True

            J204008.ReadOnly = True
            J204108.ReadOnly = True
            J200108.ReadOnly = True
            J200108.Visible = False
            J204408.ReadOnly = True
            J204508.ReadOnly = True

            J204009.ReadOnly = True
            J204109.ReadOnly = True
            J200109.ReadOnly = True
            J200109.Visible = False
            J204409.ReadOnly = True
            J204509.ReadOnly = True

            J2201.ReadOnly = True
            J2205.ReadOnly = True

            'フォーカス時に全選択
            Text005.Attributes.Add("onfocus", "this.select();")
            J204001.Attributes.Add("onfocus", "this.select();")
            J204101.Attributes.Add("onfocus", "this.select();")
            J200101.Attributes.Add("onfocus", "this.select();")
            J204401.Attributes.Add("onfocus", "this.select();")
            J204501.Attributes.Add("onfocus", "this.select();")

            J204002.Attributes.Add("onfocus", "this.select();")
            J204102.Attributes.Add("onfocus", "this.select();")
            J200102.Attributes.Add("onfocus", "this.select();")
            J204402.Attributes.Add("onfocus", "this.select();")
            J204502.Attributes.Add("onfocus", "this.select();")

            J204003.Attributes.Add("onfocus", "this.select();")
            J204103.Attributes.Add("onfocus", "this.select();")
            J200103.Attributes.Add("onfocus", "this.select();")
            J204403.Attributes.Add("onfocus", "this.select();")
            J204503.Attributes.Add("onfocus", "this.select();")

            J204004.Attributes.Add("onfocus", "this.select();")
            J204104.Attributes.Add("onfocus", "this.select();")
            J200104.Attributes.Add("onfocus", "this.select();")
            J204404.Attributes.Add("onfocus", "this.select();")
            J204504.Attributes.Add("onfocus", "this.select();")

            J204005.Attributes.Add("onfocus", "this.select();")
            J204105.Attributes.Add("onfocus", "this.select();")
            J200105.Attributes.Add("onfocus", "this.select();")
            J204405.Attributes.Add("onfocus", "this.select();")
            J204505.Attributes.Add("onfocus", "this.select();")

            J204006.Attributes.Add("onfocus", "this.select();")
            J204106.Attributes.Add("onfocus", "this.select();")
            J200106.Attributes.Add("onfocus", "this.select();")
            J204406.Attributes.Add("onfocus", "this.select();")
            J204506.Attributes.Add("onfocus", "this.select();")

            J204007.Attributes.Add("onfocus", "this.select();")
            J204107.Attributes.Add("onfocus", "this.select();")
            J200107.Attributes.Add("onfocus", "this.select();")
            J204407.Attributes.Add("onfocus", "this.select();")
            J204507.Attributes.Add("onfocus", "this.select();")

            J204008.Attributes.Add("onfocus", "this.select();")
            J204108.Attributes.Add("onfocus", "this.select();")
            J200108.Attributes.Add("onfocus", "this.select();")
            J204408.Attributes.Add("onfocus", "this.select();")
            J204508.Attributes.Add("onfocus", "this.select();")

            J204009.Attributes.Add("onfocus", "this.select();")
            J204109.Attributes.Add("onfocus", "this.select();")
            J200109.Attributes.Add("onfocus", "this.select();")
            J204409.Attributes.Add("onfocus", "this.select();")
            J204509.Attributes.Add("onfocus", "this.select();")

            J2201.Attributes.Add("onfocus", "this.select();")
            J2205.Attributes.Add("onfocus", "this.select();")

            Text006.Attributes.Add("onfocus", "this.select();")

            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度　国民健康保険組合療養給付費補助金対象費用額内訳表（従来分）"
            '---------------
            '都道府県、保険者（組合）名の出力
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' The code is inserted unquoted into the condition, so TCD.Text must hold digits only;
            ' the zero-padded "13" style value does that.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The insurer name is looked up by both insurer and prefecture code, since the insurer
            ' code alone is matched together with TCD.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")
            '---------------
            Data_Set()

            ' Searches the top-level controls and their direct children for a visible, editable
            ' TextBox to focus. Exit For stops the inner loop at the first one found in each
            ' container. Every J field is read-only, so only other boxes can qualify.
            For Each obj In Page.Controls
                For Each a In obj.Controls
                    If a.GetType().ToString() = "System.Web.UI.WebControls.TextBox" Then
                        If a.Visible = True And a.ReadOnly = False Then
                            a.Focus()
                            Exit For
                        End If
                    End If
                Next a
            Next obj
        End If

    End Sub

    ''' <summary>
    ''' Owns its own connection for the first-load read. Errors are shown in a browser alert and
    ''' reported as False rather than thrown. The reader is disposed and the connection closed in
    ''' every case.
    ''' </summary>
    Private Function Data_Set() As Boolean

        Dim OraReader As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim db As OdbcDbIf = New OdbcDbIf
        Dim ret As Boolean = False

        'SQL文の設定
        sql = Sql_Select_Set()
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            OraReader = db.ExecuteSql2(sql, -1)
            ' Only the first row is used. When there is none, Gamen_Set is skipped but the
            ' function still returns True.
            If OraReader.HasRows = True Then
                OraReader.Read()
                Gamen_Set(OraReader)
            End If
            ret = True
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            If Not OraReader Is Nothing Then OraReader.Dispose()
            db.Disconnect()
        End Try
        Data_Set = ret
    End Function


    ''' <summary>
    ''' Runs on a connection and transaction owned by the caller, so it neither connects nor
    ''' disconnects. It logs any error with the client address and browser, then rethrows, so the
    ''' caller's catch can roll back.
    ''' </summary>
    Private Function Data_Set(db As OdbcDbIf) As Boolean

        Dim OraReader As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim ret As Boolean = False
        Dim errsrc As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim sErrMsg As String
        Dim sCurIP As String 'Httpリモート情報(IPアドレス)
        Dim sBrowser As String 'Httpリモート情報(ブラウザ情報)
        'SQL文の設定
        sql = Sql_Select_Set()

        Try
            ' Running on the caller's transaction, this read sees the values and the new UPDCHK
            ' just written by Data_Update. That lets the session token follow the committed row.
            OraReader = db.ExecuteSql2(sql, -1)
            If OraReader.HasRows = True Then
                OraReader.Read()
                Gamen_Set(OraReader)
            End If
            OraReader.Dispose()
            ret = True
        Catch ex As Exception
            If OraReader IsNot Nothing Then OraReader.Dispose()
            sCurIP = System.Web.HttpContext.Current.Request.UserHostAddress
            sBrowser = Request.Browser.Browser & Request.Browser.Version
            sErrMsg = String.Format(cm.ErrorLogMessageFormat, sCurIP, sBrowser, guserid, "J06011Z画",
                                    errsrc, ex.Source, ex.Message)
            cm.LogWrite(sErrMsg)
            Throw ex
        Finally
        End Try

        Data_Set = ret
    End Function

    ''' <summary>
    ''' Does a self-contained save with its own connection and transaction. The UPDATE from
    ''' Sql_Update_Set_01 only matches while the row still has the token in gupdchk(1). On any
    ''' failure it rolls back, shows an alert and returns False, leaving gupdchk(1) unchanged.
    ''' </summary>
    Private Function Data_Update() As Boolean

        Dim sql As String = ""
        Dim db As OdbcDbIf = New OdbcDbIf
        Dim TransBegin As Boolean = False
        Dim ret As Boolean = False
        Dim dtNow As System.DateTime = System.DateTime.Now

        ' The token is the current time plus the millisecond count padded to 3 digits, cut to 20
        ' characters. For example, 2024/04/01 09:15:30 with 456 ms gives "2024/04/01 09:15:30456",
        ' which is kept as "2024/04/01 09:15:304".
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)

            TransBegin = True
            db.BeginTransaction()

            sql = Sql_Update_Set_01()
            ' A zero result means no row matched the key and old token together, so the change is
            ' refused as made by another user.
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            db.CommitTransaction()
            db.Disconnect()

            ' After commit the new token becomes the expected one, so the next save from this page
            ' matches the row it just wrote.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            ret = True
        Catch ex As Exception
            If TransBegin = True Then
                db.RollbackTransaction()
                db.Disconnect()
            End If
            JMsgBox("Data_Updatet", ex.Message)
        End Try

        Data_Update = ret
    End Function
    ''' <summary>
    ''' Transaction-scoped form of the save, used by the register button. It makes the same token
    ''' check but leaves commit, rollback and disconnect to the caller.
    ''' </summary>
    Private Function Data_Update(db As OdbcDbIf) As Boolean

        Dim sql As String = ""
        Dim ret As Boolean = False
        Dim errsrc As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim sErrMsg As String
        Dim sCurIP As String 'Httpリモート情報(IPアドレス)
        Dim sBrowser As String 'Httpリモート情報(ブラウザ情報)
        Dim dtNow As System.DateTime = System.DateTime.Now

        ' Builds the same 20-character time token as the parameterless overload. It only becomes
        ' the expected value after the UPDATE has matched.
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            sql = Sql_Update_Set_01()
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' Slot 1 is advanced before the caller commits. If the caller later rolls back, it
            ' must restore slot 1 itself.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            ret = True
        Catch ex As Exception
            sCurIP = System.Web.HttpContext.Current.Request.UserHostAddress
            sBrowser = Request.Browser.Browser & Request.Browser.Version
            sErrMsg = String.Format(cm.ErrorLogMessageFormat, sCurIP, sBrowser, guserid, "J06011Z画",
                                    errsrc, ex.Source, ex.Message)
            cm.LogWrite(sErrMsg)
            Throw ex
        End Try

        Data_Update = ret
    End Function

    ''' <summary>
    ''' Every column gets a tb1_ alias, and Gamen_Set reads the columns by exactly these aliases. A
    ''' column added here needs a matching read there.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Dim sql As String = ""

        sql = "select "
        sql = sql & " tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"

        sql = sql & ",tb1.J204001 as tb1_J204001"
        sql = sql & ",tb1.J204002 as tb1_J204002"
        sql = sql & ",tb1.J204003 as tb1_J204003"
        sql = sql & ",tb1.J204004 as tb1_J204004"
        sql = sql & ",tb1.J204005 as tb1_J204005"
        sql = sql & ",tb1.J204006 as tb1_J204006"
        sql = sql & ",tb1.J204007 as tb1_J204007"
        sql = sql & ",tb1.J204008 as tb1_J204008"
        sql = sql & ",tb1.J204009 as tb1_J204009"

        sql = sql & ",tb1.J204101 as tb1_J204101"
        sql = sql & ",tb1.J204102 as tb1_J204102"
        sql = sql & ",tb1.J204103 as tb1_J204103"
        sql = sql & ",tb1.J204104 as tb1_J204104"
        sql = sql & ",tb1.J204105 as tb1_J204105"
        sql = sql & ",tb1.J204106 as tb1_J204106"
        sql = sql & ",tb1.J204107 as tb1_J204107"
        sql = sql & ",tb1.J204108 as tb1_J204108"
        sql = sql & ",tb1.J204109 as tb1_J204109"

        sql = sql & ",tb1.J204401 as tb1_J204401"
        sql = sql & ",tb1.J204402 as tb1_J204402"
        sql = sql & ",tb1.J204403 as tb1_J204403"
        sql = sql & ",tb1.J204404 as tb1_J204404"
        sql = sql & ",tb1.J204405 as tb1_J204405"
        sql = sql & ",tb1.J204406 as tb1_J204406"
        sql = sql & ",tb1.J204407 as tb1_J204407"
        sql = sql & ",tb1.J204408 as tb1_J204408"
        sql = sql & ",tb1.J204409 as tb1_J204409"

        sql = sql & ",tb1.J204501 as tb1_J204501"
        sql = sql & ",tb1.J204502 as tb1_J204502"
        sql = sql & ",tb1.J204503 as tb1_J204503"
        sql = sql & ",tb1.J204504 as tb1_J204504"
        sql = sql & ",tb1.J204505 as tb1_J204505"
        sql = sql & ",tb1.J204506 as tb1_J204506"
        sql = sql & ",tb1.J204507 as tb1_J204507"
        sql = sql & ",tb1.J204508 as tb1_J204508"
        sql = sql & ",tb1.J204509 as tb1_J204509"

        sql = sql & ",tb1.J200101 as tb1_J200101"
        sql = sql & ",tb1.J200102 as tb1_J200102"
        sql = sql & ",tb1.J200103 as tb1_J200103"
        sql = sql & ",tb1.J200104 as tb1_J200104"
        sql = sql & ",tb1.J200105 as tb1_J200105"
        sql = sql & ",tb1.J200106 as tb1_J200106"
        sql = sql & ",tb1.J200107 as tb1_J200107"
        sql = sql & ",tb1.J200108 as tb1_J200108"
        sql = sql & ",tb1.J200109 as tb1_J200109"

        sql = sql & ",tb1.J2201 as tb1_J2201"
        sql = sql & ",tb1.J2205 as tb1_J2205"

        sql = sql & ",tb1.UPDCHK as tb1_UPDCHK"
        sql = sql & " from JISY07011 as tb1"

        ' The year is inserted as a quoted date string, while the codes and DIV are unquoted
        ' numbers. An insurer code outside 300 to 887 makes the query return no row. The update
        ' and delete statements must use the same key so they address the same row.
        sql = sql & " " &
            " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
            " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
            " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            " and  tb1.HCD between 300 and 887 " &
            " and  tb1.DIV = " & "02"
        sql = sql & ";"

        Sql_Select_Set = sql
    End Function


    ''' <summary>
    ''' Maps the current reader row onto the controls. Text columns become "" when NULL, and numeric
    ''' columns become "0", so Decimal.Parse in Sql_Update_Set_01 never sees an empty number box. It
    ''' also resets the concurrency token from the row.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        J204001.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204001")), Rd.Item("tb1_J204001"), "")
        ' Group separators are added for display: 1234567 shows as "1,234,567" and 0 as "0".
        ' Decimal.Parse accepts the commas again when the value is saved.
        J204101.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204101")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J204101")), "0")
        J200101.Text = IIf(Not IsDBNull(Rd.Item("tb1_J200101")), Rd.Item("tb1_J200101"), "")
        ' Shows four decimals, so 0.5 becomes "0.5000" and 12.34567 is rounded to "12.3457". The
        ' rounded text is what gets written back on save.
        J204401.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204401")), String.Format("{0:##0.0000}", Rd.Item("tb1_J204401")), "0")
        J204501.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204501")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J204501")), "0")

        J204002.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204002")), Rd.Item("tb1_J204002"), "")
        J204102.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204102")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J204102")), "0")
        J200102.Text = IIf(Not IsDBNull(Rd.Item("tb1_J200102")), Rd.Item("tb1_J200102"), "")
        J204402.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204402")), String.Format("{0:##0.0000}", Rd.Item("tb1_J204402")), "0")
        J204502.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204502")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J204502")), "0")

        J204003.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204003")), Rd.Item("tb1_J204003"), "")
        J204103.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204103")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J204103")), "0")
        J200103.Text = IIf(Not IsDBNull(Rd.Item("tb1_J200103")), Rd.Item("tb1_J200103"), "")
        J204403.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204403")), String.Format("{0:##0.0000}", Rd.Item("tb1_J204403")), "0")
        J204503.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204503")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J204503")), "0")

        J204004.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204004")), Rd.Item("tb1_J204004"), "")
        J204104.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204104")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J204104")), "0")
        J200104.Text = IIf(Not IsDBNull(Rd.Item("tb1_J200104")), Rd.Item("tb1_J200104"), "")
        J204404.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204404")), String.Format("{0:##0.0000}", Rd.Item("tb1_J204404")), "0")
        J204504.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204504")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J204504")), "0")


        J204005.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204005")), Rd.Item("tb1_J204005"), "")
        J204105.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204105")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J204105")), "0")
        J200105.Text = IIf(Not IsDBNull(Rd.Item("tb1_J200105")), Rd.Item("tb1_J200105"), "")
        J204405.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204405")), String.Format("{0:##0.0000}", Rd.Item("tb1_J204405")), "0")
        J204505.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204505")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J204505")), "0")

        J204006.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204006")), Rd.Item("tb1_J204006"), "")
        J204106.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204106")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J204106")), "0")
        J200106.Text = IIf(Not IsDBNull(Rd.Item("tb1_J200106")), Rd.Item("tb1_J200106"), "")
        J204406.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204406")), String.Format("{0:##0.0000}", Rd.Item("tb1_J204406")), "0")
        J204506.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204506")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J204506")), "0")

        J204007.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204007")), Rd.Item("tb1_J204007"), "")
        J204107.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204107")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J204107")), "0")
        J200107.Text = IIf(Not IsDBNull(Rd.Item("tb1_J200107")), Rd.Item("tb1_J200107"), "")
        J204407.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204407")), String.Format("{0:##0.0000}", Rd.Item("tb1_J204407")), "0")
        J204507.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204507")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J204507")), "0")

        J204008.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204008")), Rd.Item("tb1_J204008"), "")
        J204108.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204108")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J204108")), "0")
        J200108.Text = IIf(Not IsDBNull(Rd.Item("tb1_J200108")), Rd.Item("tb1_J200108"), "")
        J204408.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204408")), String.Format("{0:##0.0000}", Rd.Item("tb1_J204408")), "0")
        J204508.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204508")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J204508")), "0")

        J204009.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204009")), Rd.Item("tb1_J204009"), "")
        J204109.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204109")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J204109")), "0")
        J200109.Text = IIf(Not IsDBNull(Rd.Item("tb1_J200109")), Rd.Item("tb1_J200109"), "")
        J204409.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204409")), String.Format("{0:##0.0000}", Rd.Item("tb1_J204409")), "0")
        J204509.Text = IIf(Not IsDBNull(Rd.Item("tb1_J204509")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J204509")), "0")

        J2201.Text = IIf(Not IsDBNull(Rd.Item("tb1_J2201")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J2201")), "0")
        J2205.Text = IIf(Not IsDBNull(Rd.Item("tb1_J2205")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J2205")), "0")

        ' Text001 and Text002 use the year date itself, while Text003 uses the following year
        ' through DateAdd. For example, year 2023 gives the March text for 2023 and the February
        ' text for 2024.
        Text001.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年 3月から"
        Text002.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年 4月 1日"
        Text003.Text = cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) + "年 2月まで"
        Text004.Text = "年  月  日"

        割合区分01.Text = cm.割合区分表示(J200101.Text)
        割合区分02.Text = cm.割合区分表示(J200102.Text)
        割合区分03.Text = cm.割合区分表示(J200103.Text)
        割合区分04.Text = cm.割合区分表示(J200104.Text)
        割合区分05.Text = cm.割合区分表示(J200105.Text)
        割合区分06.Text = cm.割合区分表示(J200106.Text)
        割合区分07.Text = cm.割合区分表示(J200107.Text)
        割合区分08.Text = cm.割合区分表示(J200108.Text)
        割合区分09.Text = cm.割合区分表示(J200109.Text)

        ' Slot 0 is emptied because no write is pending. Slot 1 takes the row's current UPDCHK,
        ' which the next UPDATE must match.
        gupdchk(0) = ""
        gupdchk(1) = Rd.Item("tb1_UPDCHK")
        Session("UpdChk") = gupdchk

        Return True
    End Function

    Private Function Gamen_Check() As Boolean
        Dim cnt_err As Integer = 0
        Dim tBox As TextBox = Nothing
        Gamen_Check = True
        If cnt_err <> 0 Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            tBox.Focus()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Builds one UPDATE from the current control values. Text columns pass through cm.SanitizeSQL
    ''' and are quoted, numeric boxes go through Decimal.Parse, and a box that does not parse as a
    ''' number throws before any SQL runs.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String

        Dim sql As String = ""

        sql = "UPDATE JISY07011 SET "

        sql = sql & " J204001 = '" & cm.SanitizeSQL(J204001.Text) & "'"
        sql = sql & ",J204101 =  " & Decimal.Parse(J204101.Text).ToString
        sql = sql & ",J200101 = '" & cm.SanitizeSQL(J200101.Text) & "'"
        sql = sql & ",J204401 =  " & Decimal.Parse(J204401.Text).ToString
        sql = sql & ",J204501 =  " & Decimal.Parse(J204501.Text).ToString

        sql = sql & ",J204002 = '" & cm.SanitizeSQL(J204002.Text) & "'"
        sql = sql & ",J204102 =  " & Decimal.Parse(J204102.Text).ToString
        sql = sql & ",J200102 = '" & cm.SanitizeSQL(J200102.Text) & "'"
        sql = sql & ",J204402 =  " & Decimal.Parse(J204402.Text).ToString
        sql = sql & ",J204502 =  " & Decimal.Parse(J204502.Text).ToString

        sql = sql & ",J204003 = '" & cm.SanitizeSQL(J204003.Text) & "'"
        sql = sql & ",J204103 =  " & Decimal.Parse(J204103.Text).ToString
        sql = sql & ",J200103 = '" & cm.SanitizeSQL(J200103.Text) & "'"
        sql = sql & ",J204403 =  " & Decimal.Parse(J204403.Text).ToString
        sql = sql & ",J204503 =  " & Decimal.Parse(J204503.Text).ToString

        sql = sql & ",J204004 = '" & cm.SanitizeSQL(J204004.Text) & "'"
        sql = sql & ",J204104 =  " & Decimal.Parse(J204104.Text).ToString
        sql = sql & ",J200104 = '" & cm.SanitizeSQL(J200104.Text) & "'"
        sql = sql & ",J204404 =  " & Decimal.Parse(J204404.Text).ToString
        sql = sql & ",J204504 =  " & Decimal.Parse(J204504.Text).ToString

        sql = sql & ",J204005 = '" & cm.SanitizeSQL(J204005.Text) & "'"
        sql = sql & ",J204105 =  " & Decimal.Parse(J204105.Text).ToString
        sql = sql & ",J200105 = '" & cm.SanitizeSQL(J200105.Text) & "'"
        sql = sql & ",J204405 =  " & Decimal.Parse(J204405.Text).ToString
        sql = sql & ",J204505 =  " & Decimal.Parse(J204505.Text).ToString

        sql = sql & ",J204006 = '" & cm.SanitizeSQL(J204006.Text) & "'"
        sql = sql & ",J204106 =  " & Decimal.Parse(J204106.Text).ToString
        sql = sql & ",J200106 = '" & cm.SanitizeSQL(J200106.Text) & "'"
        sql = sql & ",J204406 =  " & Decimal.Parse(J204406.Text).ToString
        sql = sql & ",J204506 =  " & Decimal.Parse(J204506.Text).ToString

        sql = sql & ",J204007 = '" & cm.SanitizeSQL(J204007.Text) & "'"
        sql = sql & ",J204107 =  " & Decimal.Parse(J204107.Text).ToString
        sql = sql & ",J200107 = '" & cm.SanitizeSQL(J200107.Text) & "'"
        sql = sql & ",J204407 =  " & Decimal.Parse(J204407.Text).ToString
        sql = sql & ",J204507 =  " & Decimal.Parse(J204507.Text).ToString

        sql = sql & ",J204008 = '" & cm.SanitizeSQL(J204008.Text) & "'"
        sql = sql & ",J204108 =  " & Decimal.Parse(J204108.Text).ToString
        sql = sql & ",J200108 = '" & cm.SanitizeSQL(J200108.Text) & "'"
        sql = sql & ",J204408 =  " & Decimal.Parse(J204408.Text).ToString
        sql = sql & ",J204508 =  " & Decimal.Parse(J204508.Text).ToString

        sql = sql & ",J204009 = '" & cm.SanitizeSQL(J204009.Text) & "'"
        sql = sql & ",J204109 =  " & Decimal.Parse(J204109.Text).ToString
        sql = sql & ",J200109 = '" & cm.SanitizeSQL(J200109.Text) & "'"
        sql = sql & ",J204409 =  " & Decimal.Parse(J204409.Text).ToString
        sql = sql & ",J204509 =  " & Decimal.Parse(J204509.Text).ToString

        sql = sql & ",J2201 =  " & Decimal.Parse(J2201.Text).ToString
        sql = sql & ",J2205 =  " & Decimal.Parse(J2205.Text).ToString

        ' The row receives the fresh token built by Data_Update.
        sql = sql & ",UPDCHK = '" & gupdchk(0) & "'"
        sql = sql & " " & _
            " where NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
            " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & _
            " and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "" & _
            " and  HCD between 300 and 887 " & _
            " and  DIV = " & "02"

        ' Matching the old token makes the statement affect zero rows once anyone else has saved
        ' since this page last read the row.
        sql = sql & " AND UPDCHK = '" & gupdchk(1) & "'"
        sql = sql & ";"

        Sql_Update_Set_01 = sql
    End Function

    ''' <summary>
    ''' Runs the whole save in one transaction: update, ClsKousin processing, then reload. The
    ''' reload comes last, so the screen and session token show the state that is committed.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim db As OdbcDbIf = New OdbcDbIf
        ' Snapshot of the token slots before the save, used to restore the session if anything in
        ' the transaction fails.
        Dim oldupdchk() As String = {String.Empty, String.Empty, String.Empty}
        Dim errsrc As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        If Gamen_Check() = False Then
            Exit Sub
        End If

        oldupdchk(0) = gupdchk(0)
        oldupdchk(1) = gupdchk(1)
        oldupdchk(2) = gupdchk(2)

        Try

            db.Connect("kokuho", "kokuho", "kokuho", -1)                ' db接続

            db.BeginTransaction()                               'TRANSACTION開始

            Call Data_Update(db)

            ' The ClsKousin object gets the same db, so its work commits or rolls back together
            ' with the update.
            Dim obj As ClsKousin = New ClsKousin(db)
            obj.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            obj.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            obj.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

            Call obj.J06011Z更51(0)
            Call Data_Set(db)

            db.CommitTransaction()                                  'COMMIT
            戻るボタン.OnClientClick = ""                           '戻るボタンの確認メッセージ削除

            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        Catch ex As Exception
            ' The rollback undoes the new UPDCHK written to the database, so the expected token
            ' goes back to its value before the click. The pending slot is emptied.
            gupdchk(0) = String.Empty
            gupdchk(1) = oldupdchk(1)
            gupdchk(2) = oldupdchk(2)
            Session("UpdChk") = gupdchk

            db.RollbackTransaction()

            Dim sCurIP As String 'Httpリモート情報(IPアドレス)
            Dim sBrowser As String 'Httpリモート情報(ブラウザ情報)
            Dim sErrMsg As String

            sCurIP = System.Web.HttpContext.Current.Request.UserHostAddress
            sBrowser = Request.Browser.Browser & Request.Browser.Version
            sErrMsg = String.Format(cm.ErrorLogMessageFormat, sCurIP, sBrowser, guserid, "J06011Z画",
                                    errsrc, ex.Source, ex.Message)
            cm.LogWrite(sErrMsg)
            JMsgBox(errsrc, ex.Message)
        Finally
            ' Disconnect runs after commit or rollback, on both paths.
            db.Disconnect()

        End Try
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' For example, year 2023 opens "PDF/J060101Z_2023.pdf" in a window titled 計算式表示.
        Window_Open("PDF/J060101Z_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' A locked page leaves for the menu at once, with neither the ClsJan call nor the delete.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' Empty here means a save succeeded during this visit, since the confirmation text set on
        ' first load is only cleared by the register button.
        If 戻るボタン.OnClientClick = "" Then
            Dim jans As ClsJan = New ClsJan
            '対象保健者（組合）をWAIT状態にする
            Call jans.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６－１（１）続紙", "")
        Else
            Dim db As OdbcDbIf = New OdbcDbIf
            Dim sql As String
            ' The delete has no UPDCHK condition and removes the row for this year, DIV 02,
            ' prefecture and insurer whatever its token.
            sql = "Delete From JISY07011 " & "Where " & "NENDO ='" & gﾈﾝﾄﾞ & "' " & "And " & "DIV = " & "02  " & "And " & "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And " & "HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' The row is only deleted when the FLG216 lookup in 実績有無表 for the same year,
            ' prefecture and insurer returns 0. Otherwise the cancel is only logged.
            If cm.Refer2("実績有無表", "FLG216", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                db.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    db.ExecuteSql5(sql, -1)
                Finally
                    db.Disconnect()
                    db.Dispose()
                End Try
            End If
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６－１（１）続紙（キャンセル）", "")
        End If
        ' Return to the menu page stored in the Param struct, or to JMENU1.aspx when none is set.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    ''' <summary>
    ''' Registers a startup script that opens pName in a new window. The key gets a random suffix
    ''' from 0 to 99998, formatted to five digits (42 becomes "Key00042"), so several windows
    ''' registered in one response are less likely to share a key and be dropped.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")

        'スクリプトの作成
        Dim WIN_OPEN As String
        Dim rnd As New Random()
        Dim rndValue = rnd.Next(99999)

        WIN_OPEN = "<script type='text/javascript'>" &
                 "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" &
                 "</script>"

        'スクリプトの登録
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & rndValue.ToString("00000"), WIN_OPEN)

    End Sub

    ''' <summary>
    ''' Shows pMsg1 and pMsg2 as two lines of a browser alert. Only pMsg2 is cleaned, so callers
    ''' must pass a pMsg1 that contains no quotes or line breaks.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)

        Dim WIN_MASSAGE As String


        ' Line breaks and both kinds of quote are removed, so text from exception messages cannot
        ' end the JavaScript string literal early.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        WIN_MASSAGE = "<script type='text/javascript'>" &
            "alert('" & pMsg1 & "\n" & pMsg2 & "'); " &
        "</script>"

        ' The key is always "Mess1", and a second registration with the same type and key is
        ' ignored. Only the first message of a response reaches the browser.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", WIN_MASSAGE)
    End Sub

End Class
