' Shows and saves one JISY10B row of 25 amount and ratio fields, keyed by the fiscal year,
' prefecture number and insurer number carried in the session's Param structure. On the first
' request Page_Load copies that structure into page fields, prepares the read-only boxes and
' headings, and calls Data_Set, which builds the query in Sql_Select_Set and fills the boxes in
' Gamen_Set. Gamen_Set also records the row's UPDCHK value in gupdchk and Session("UpdChk"). The
' register handler then writes the boxes back in one transaction: Data_Update runs an UPDATE that
' must match that value, ClsKousin.J09006更 follows, and the row is read again. The check button
' runs ClsCheck and marks failing fields, and the back button either records completion or may
' delete the row before redirecting.
Imports System.Web
Imports System.Web.UI.WebControls
Public Class J09006画
    Inherits System.Web.UI.Page
    Dim guserid As String       'ログインユーザID
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    ''' <summary>
    ''' Built in Page_Load from the 4-digit year, the year-month, the 2-digit prefecture, the
    ''' 3-digit insurer and the 2-digit gdiv, 17 characters in all.
    ''' </summary>
    Dim gchkkey As String
    ''' <summary>
    ''' Nine slots shared with Session("UpdChk") across postbacks. Slot 0 holds the token about to
    ''' be written to UPDCHK, slot 1 the UPDCHK value the row is expected to hold now, and slot 2 is
    ''' saved and restored with slot 1 when a save fails.
    ''' </summary>
    Dim gupdchk(8) As String
    Dim cm As ClsCommon = New ClsCommon
    ''' <summary>
    ''' Replaced by the session copy on every request; Data_Check writes it back to the session
    ''' after changing gikbn1.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '権限によるコントロール
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        guserid = pm.guserid                '操作者ID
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
        ' Example: year 2004-04-01, month 2005-03, prefecture 13, insurer 5 and gdiv 1 give "2004"
        ' & "200503" & "13" & "005" & "01" = "20042005031300501".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Restores the concurrency slots kept in the session by an earlier request.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If

        If IsPostBack = False Then
            '★戻るボタン　固有メッセージ挿入
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' gLock = 1 opens the screen for viewing only: there is no save or check, no confirm
            ' on leaving, and the back handler redirects at once.
            If pm.gLock = 1 Then
                '読み込み専用
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            ' All 25 value boxes are read-only; their text, filled by Gamen_Set, is what
            ' Sql_Update_Set_01 parses and writes back.
            J0111.ReadOnly = True
            J0121.ReadOnly = True
            J0131.ReadOnly = True
            J0132.ReadOnly = True
            J0133.ReadOnly = True
            J0211.ReadOnly = True
            J0221.ReadOnly = True
            J0231.ReadOnly = True
            J0232.ReadOnly = True
            J0233.ReadOnly = True
            J0311.ReadOnly = True
            J0321.ReadOnly = True
            J0331.ReadOnly = True
            J0332.ReadOnly = True
            J0333.ReadOnly = True
            J0411.ReadOnly = True
            J0421.ReadOnly = True
            J0431.ReadOnly = True
            J0432.ReadOnly = True
            J0433.ReadOnly = True
            J0511.ReadOnly = True
            J0521.ReadOnly = True
            J0531.ReadOnly = True
            J0532.ReadOnly = True
            J0533.ReadOnly = True

            ' Selecting the whole text on focus lets the value be copied in one step.
            J0111.Attributes.Add("onfocus", "this.select();")
            J0121.Attributes.Add("onfocus", "this.select();")
            J0131.Attributes.Add("onfocus", "this.select();")
            J0132.Attributes.Add("onfocus", "this.select();")
            J0133.Attributes.Add("onfocus", "this.select();")
            J0211.Attributes.Add("onfocus", "this.select();")
            J0221.Attributes.Add("onfocus", "this.select();")
            J0231.Attributes.Add("onfocus", "this.select();")
            J0232.Attributes.Add("onfocus", "this.select();")
            J0233.Attributes.Add("onfocus", "this.select();")
            J0311.Attributes.Add("onfocus", "this.select();")
            J0321.Attributes.Add("onfocus", "this.select();")
            J0331.Attributes.Add("onfocus", "this.select();")
            J0332.Attributes.Add("onfocus", "this.select();")
            J0333.Attributes.Add("onfocus", "this.select();")
            J0411.Attributes.Add("onfocus", "this.select();")
            J0421.Attributes.Add("onfocus", "this.select();")
            J0431.Attributes.Add("onfocus", "this.select();")
            J0432.Attributes.Add("onfocus", "this.select();")
            J0433.Attributes.Add("onfocus", "this.select();")
            J0511.Attributes.Add("onfocus", "this.select();")
            J0521.Attributes.Add("onfocus", "this.select();")
            J0531.Attributes.Add("onfocus", "this.select();")
            J0532.Attributes.Add("onfocus", "this.select();")
            J0533.Attributes.Add("onfocus", "this.select();")

            '画面初期設定
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False

            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　　療養給付費負担金対象費用額算出表（市町村（平成１６年度以前分再掲））"

            ' Codes are zero-padded for display, so prefecture 3 becomes "03" and insurer 5
            ' becomes "005". The same text is placed unquoted in the Refer conditions that look up
            ' the names.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            Label_年度１.Text = "平成17年 2月以前の"

            ' The parameterless overload opens and closes its own connection, since no transaction
            ' is open on first display.
            Call Data_Set()

            'INPUTに初期フォーカス
            For Each ctr0 As Object In Page.Controls
                For Each ctr As Object In ctr0.Controls
                    ' AndAlso runs the type test first, so the late-bound ReadOnly property is
                    ' only read on TextBox controls.
                    If ctr.GetType.ToString = "System.Web.UI.WebControls.TextBox" AndAlso (ctr.Visible = True And ctr.ReadOnly = False) Then
                        ctr.Focus()
                        Exit For
                    End If
                Next
            Next
        End If
    End Sub
    ''' <summary>
    ''' Fills the screen on first display. With no matching row, the boxes and slots are left as
    ''' they are and the function still returns True. Errors are shown as an alert and give False,
    ''' and the reader and connection are released in Finally either way.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim Rd As Odbc.OdbcDataReader = Nothing
        Dim Sql As String = ""
        Dim DbAccess As OdbcDbIf = New OdbcDbIf
        Data_Set = False

        Sql = Sql_Select_Set()

        Try
            DbAccess.Connect("kokuho", "kokuho", "kokuho", -1)              'sqlserver接続
            Rd = DbAccess.ExecuteSql2(Sql, -1)
            If Rd.HasRows = True Then
                Rd.Read()
                Gamen_Set(Rd)
            End If
            Data_Set = True
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            If Not Rd Is Nothing Then Rd.Dispose()
            DbAccess.Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Re-reads the row on the caller's connection, inside its transaction, so the boxes and the
    ''' UPDCHK slot reflect what will be committed. It neither opens nor closes the connection. On
    ''' failure it logs the request's address, browser and user, then rethrows so the caller can
    ''' roll back.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        Dim Rd As Odbc.OdbcDataReader = Nothing
        Dim Sql As String = ""
        Data_Set = False
        Dim mName As String = Reflection.MethodBase.GetCurrentMethod().Name

        Sql = Sql_Select_Set()

        Try
            Rd = db.ExecuteSql2(Sql, -1)
            If Rd.HasRows = True Then
                Rd.Read()
                Gamen_Set(Rd)
            End If
            Rd.Dispose()
            Data_Set = True
        Catch ex As Exception
            If Rd IsNot Nothing Then Rd.Dispose()
            Dim P_ADD As String = HttpContext.Current.Request.UserHostAddress
            Dim P_BRW As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, P_ADD, P_BRW, guserid, "J09006画", mName, ex.Source, ex.Message))
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Saves the boxes in a transaction of its own. The UPDATE carries the old UPDCHK in its WHERE
    ''' clause, so a zero result means no row matched both the key and the value read earlier, and
    ''' this is reported as processed by another user.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim Sql As String = ""
        Dim DbAccess As OdbcDbIf = New OdbcDbIf
        Dim sqlConnect As Boolean = False
        Data_Update = False

        ' The token must be set before Sql_Update_Set_01 runs, because that statement writes
        ' gupdchk(0) into UPDCHK.
        Dim dt As DateTime = DateTime.Now
        ' The token is "yyyy/MM/dd HH:mm:ss" (19 characters) plus the millisecond padded to 3 digits, cut to
        ' 20. So only the first millisecond digit is kept: 456 ms gives "...:ss4" and 7 ms gives
        ' "...:ss0". The length is always exactly 20.
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            DbAccess.Connect("kokuho", "kokuho", "kokuho", -1)              'sqlserver接続
            sqlConnect = True

            DbAccess.BeginTransaction()

            Sql = Sql_Update_Set_01()

            If DbAccess.ExecuteSql5(Sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            DbAccess.CommitTransaction()

            DbAccess.Disconnect()

            ' Once committed, the new token is what the row holds, so it becomes the expected
            ' value for the next save.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            Data_Update = True
        Catch ex As Exception
            ' Rollback and disconnect happen only when Connect succeeded; the session slots are
            ' not touched on this path.
            If sqlConnect = True Then
                DbAccess.RollbackTransaction()
                DbAccess.Disconnect()
            End If
            JMsgBox("Data_Updatet", ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Runs the same guarded update as the parameterless overload, but on the caller's connection
    ''' and transaction. It moves the new token into slot 1 and into the session before the caller
    ''' commits, so a caller that rolls back must restore slot 1, as the register handler does from
    ''' its tmp copy.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim Sql As String = ""
        Data_Update = False
        Dim mName As String = Reflection.MethodBase.GetCurrentMethod().Name

        Dim dt As DateTime = DateTime.Now
        ' Builds the same 20-character token as the parameterless overload.
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            Sql = Sql_Update_Set_01()

            If db.ExecuteSql5(Sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            Data_Update = True
        Catch ex As Exception
            Dim P_ADD As String = HttpContext.Current.Request.UserHostAddress
            Dim P_BRW As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, P_ADD, P_BRW, guserid, "J09006画", mName, ex.Source, ex.Message))
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Runs the server-side checks for this screen and marks each failing field with "ERR". The
    ''' order matters: the HJERR and HJERRW results are cleared, J09006CHK(0) checks the data,
    ''' HJERR作 builds the results, and only then are they read through Exist. Returns True whenever
    ''' no exception occurs, whether or not errors were found.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Dim bln As Boolean = False
        Dim ck As New ClsCheck

        ck.Open()
        ck.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ck.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ck.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        ck.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        ck.gdiv = gdiv

        Try
            ' Eighteen marks are cleared and set below; J0131, J0231, J0331, J0431 and J0531 to
            ' J0533 have none.
            J0111MK.Text = "" : J0121MK.Text = "" : J0132MK.Text = "" : J0133MK.Text = "" : J0211MK.Text = ""
            J0221MK.Text = "" : J0232MK.Text = "" : J0233MK.Text = "" : J0311MK.Text = "" : J0321MK.Text = ""
            J0332MK.Text = "" : J0333MK.Text = "" : J0411MK.Text = "" : J0421MK.Text = "" : J0432MK.Text = ""
            J0433MK.Text = "" : J0511MK.Text = "" : J0521MK.Text = ""

            ck.HJERR削()
            ck.HJERRW削()

            ck.J09006CHK(0)

            ck.HJERR作(18)

            ' Error codes EJ09605 to EJ09622 map one by one to the marks, in the same order as the
            ' labels cleared above. A field is marked when HJERR holds its code with 正誤 = '×'.
            If ck.Exist(1, "EJ09605", "HJERR", "ERRCD", "正誤 = '×' ") = True Then J0111MK.Text = "ERR"
            If ck.Exist(1, "EJ09606", "HJERR", "ERRCD", "正誤 = '×' ") = True Then J0121MK.Text = "ERR"
            If ck.Exist(1, "EJ09607", "HJERR", "ERRCD", "正誤 = '×' ") = True Then J0132MK.Text = "ERR"
            If ck.Exist(1, "EJ09608", "HJERR", "ERRCD", "正誤 = '×' ") = True Then J0133MK.Text = "ERR"
            If ck.Exist(1, "EJ09609", "HJERR", "ERRCD", "正誤 = '×' ") = True Then J0211MK.Text = "ERR"
            If ck.Exist(1, "EJ09610", "HJERR", "ERRCD", "正誤 = '×' ") = True Then J0221MK.Text = "ERR"
            If ck.Exist(1, "EJ09611", "HJERR", "ERRCD", "正誤 = '×' ") = True Then J0232MK.Text = "ERR"
            If ck.Exist(1, "EJ09612", "HJERR", "ERRCD", "正誤 = '×' ") = True Then J0233MK.Text = "ERR"
            If ck.Exist(1, "EJ09613", "HJERR", "ERRCD", "正誤 = '×' ") = True Then J0311MK.Text = "ERR"
            If ck.Exist(1, "EJ09614", "HJERR", "ERRCD", "正誤 = '×' ") = True Then J0321MK.Text = "ERR"
            If ck.Exist(1, "EJ09615", "HJERR", "ERRCD", "正誤 = '×' ") = True Then J0332MK.Text = "ERR"
            If ck.Exist(1, "EJ09616", "HJERR", "ERRCD", "正誤 = '×' ") = True Then J0333MK.Text = "ERR"
            If ck.Exist(1, "EJ09617", "HJERR", "ERRCD", "正誤 = '×' ") = True Then J0411MK.Text = "ERR"
            If ck.Exist(1, "EJ09618", "HJERR", "ERRCD", "正誤 = '×' ") = True Then J0421MK.Text = "ERR"
            If ck.Exist(1, "EJ09619", "HJERR", "ERRCD", "正誤 = '×' ") = True Then J0432MK.Text = "ERR"
            If ck.Exist(1, "EJ09620", "HJERR", "ERRCD", "正誤 = '×' ") = True Then J0433MK.Text = "ERR"
            If ck.Exist(1, "EJ09621", "HJERR", "ERRCD", "正誤 = '×' ") = True Then J0511MK.Text = "ERR"
            If ck.Exist(1, "EJ09622", "HJERR", "ERRCD", "正誤 = '×' ") = True Then J0521MK.Text = "ERR"

            ' Stored in the session structure so later screens read the changed gikbn1.
            pm.gikbn1 = 2 'エラー時は常に計算
            Session("Param") = pm

            ' The error list opens in a new window after the marks are set.
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            bln = True
        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
        Finally
            ck.Close()
        End Try

        Data_Check = bln
    End Function
    ''' <summary>
    ''' Column aliases carry a tb1_ prefix that Gamen_Set reads by name, so a column added or
    ''' renamed here must be changed there too. The key matches the WHERE clause of
    ''' Sql_Update_Set_01.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim Sql As String = ""

        Sql = "select "
        Sql = Sql & " tb1.NENDO as tb1_NENDO"
        Sql = Sql & ",tb1.TCD as tb1_TCD"
        Sql = Sql & ",tb1.HCD as tb1_HCD"
        Sql = Sql & ",tb1.J0111 as tb1_J0111"
        Sql = Sql & ",tb1.J0121 as tb1_J0121"
        Sql = Sql & ",tb1.J0131 as tb1_J0131"
        Sql = Sql & ",tb1.J0132 as tb1_J0132"
        Sql = Sql & ",tb1.J0133 as tb1_J0133"
        Sql = Sql & ",tb1.J0211 as tb1_J0211"
        Sql = Sql & ",tb1.J0221 as tb1_J0221"
        Sql = Sql & ",tb1.J0231 as tb1_J0231"
        Sql = Sql & ",tb1.J0232 as tb1_J0232"
        Sql = Sql & ",tb1.J0233 as tb1_J0233"
        Sql = Sql & ",tb1.J0311 as tb1_J0311"
        Sql = Sql & ",tb1.J0321 as tb1_J0321"
        Sql = Sql & ",tb1.J0331 as tb1_J0331"
        Sql = Sql & ",tb1.J0332 as tb1_J0332"
        Sql = Sql & ",tb1.J0333 as tb1_J0333"
        Sql = Sql & ",tb1.J0411 as tb1_J0411"
        Sql = Sql & ",tb1.J0421 as tb1_J0421"
        Sql = Sql & ",tb1.J0431 as tb1_J0431"
        Sql = Sql & ",tb1.J0432 as tb1_J0432"
        Sql = Sql & ",tb1.J0433 as tb1_J0433"
        Sql = Sql & ",tb1.J0511 as tb1_J0511"
        Sql = Sql & ",tb1.J0521 as tb1_J0521"
        Sql = Sql & ",tb1.J0531 as tb1_J0531"
        Sql = Sql & ",tb1.J0532 as tb1_J0532"
        Sql = Sql & ",tb1.J0533 as tb1_J0533"
        Sql = Sql & ",tb1.UPDCHK as tb1_UPDCHK"
        Sql = Sql & " from JISY10B as tb1"

        ' NENDO is compared as text taken from the Date's default string form, while TCD and HCD
        ' are compared unquoted. The range test keeps only insurer numbers 1 to 299, so any other
        ' insurer gets no row.
        Sql = Sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and " & " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " & " tb1.HCD between 001 and 299"

        Sql = Sql & ";"

        Sql_Select_Set = Sql
    End Function
    ''' <summary>
    ''' Copies one row into the boxes, and a NULL column shows "0". Amount columns use grouped
    ''' integers, so 1234567 gives "1,234,567" and 0 gives "0". The ratio columns J0132, J0232,
    ''' J0332, J0432 and J0532 keep eight decimals, so 0.5 gives "0.50000000".
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As Odbc.OdbcDataReader) As Boolean

        Gamen_Set = False

        ' IIf evaluates both branches, so String.Format also runs on NULL values; that result is
        ' then discarded.
        J0111.Text = IIf(IsDBNull(Rd.Item("tb1_J0111")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0111")), "0")
        J0121.Text = IIf(IsDBNull(Rd.Item("tb1_J0121")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0121")), "0")
        J0131.Text = IIf(IsDBNull(Rd.Item("tb1_J0131")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0131")), "0")
        J0132.Text = IIf(IsDBNull(Rd.Item("tb1_J0132")) = False, String.Format("{0:###0.00000000}", Rd.Item("tb1_J0132")), "0")
        J0133.Text = IIf(IsDBNull(Rd.Item("tb1_J0133")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0133")), "0")
        J0211.Text = IIf(IsDBNull(Rd.Item("tb1_J0211")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0211")), "0")
        J0221.Text = IIf(IsDBNull(Rd.Item("tb1_J0221")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0221")), "0")
        J0231.Text = IIf(IsDBNull(Rd.Item("tb1_J0231")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0231")), "0")
        J0232.Text = IIf(IsDBNull(Rd.Item("tb1_J0232")) = False, String.Format("{0:###0.00000000}", Rd.Item("tb1_J0232")), "0")
        J0233.Text = IIf(IsDBNull(Rd.Item("tb1_J0233")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0233")), "0")
        J0311.Text = IIf(IsDBNull(Rd.Item("tb1_J0311")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0311")), "0")
        J0321.Text = IIf(IsDBNull(Rd.Item("tb1_J0321")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0321")), "0")
        J0331.Text = IIf(IsDBNull(Rd.Item("tb1_J0331")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0331")), "0")
        J0332.Text = IIf(IsDBNull(Rd.Item("tb1_J0332")) = False, String.Format("{0:###0.00000000}", Rd.Item("tb1_J0332")), "0")
        J0333.Text = IIf(IsDBNull(Rd.Item("tb1_J0333")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0333")), "0")
        J0411.Text = IIf(IsDBNull(Rd.Item("tb1_J0411")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0411")), "0")
        J0421.Text = IIf(IsDBNull(Rd.Item("tb1_J0421")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0421")), "0")
        J0431.Text = IIf(IsDBNull(Rd.Item("tb1_J0431")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0431")), "0")
        J0432.Text = IIf(IsDBNull(Rd.Item("tb1_J0432")) = False, String.Format("{0:###0.00000000}", Rd.Item("tb1_J0432")), "0")
        J0433.Text = IIf(IsDBNull(Rd.Item("tb1_J0433")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0433")), "0")
        J0511.Text = IIf(IsDBNull(Rd.Item("tb1_J0511")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0511")), "0")
        J0521.Text = IIf(IsDBNull(Rd.Item("tb1_J0521")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0521")), "0")
        J0531.Text = IIf(IsDBNull(Rd.Item("tb1_J0531")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0531")), "0")
        J0532.Text = IIf(IsDBNull(Rd.Item("tb1_J0532")) = False, String.Format("{0:###0.00000000}", Rd.Item("tb1_J0532")), "0")
        J0533.Text = IIf(IsDBNull(Rd.Item("tb1_J0533")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0533")), "0")

        ' Clearing slot 0 and storing the row's UPDCHK in slot 1 gives the next save the value its
        ' WHERE clause must match.
        gupdchk(0) = ""
        gupdchk(1) = Rd.Item("tb1_UPDCHK")
        Session("UpdChk") = gupdchk

        Gamen_Set = True
    End Function
    ''' <summary>
    ''' Called by the register handler before any database work; a False result ends the save
    ''' without a change.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        Dim errSw As Integer = 0
        Dim errCtr As TextBox = Nothing

        If errSw <> 0 Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            errCtr.Focus()
            Gamen_Check = False
        Else
            Gamen_Check = True
        End If

    End Function
    ''' <summary>
    ''' Builds the UPDATE from the box texts. Decimal.Parse accepts the group separators that
    ''' Gamen_Set adds, so "1,234,567" becomes 1234567, and text that does not parse throws, which
    ''' leads the caller to roll back. UPDCHK is set to the new token in slot 0 while the WHERE
    ''' clause requires the old value in slot 1, so the statement changes nothing if another save
    ''' came in between.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim Sql As String
        Sql = "UPDATE JISY10B" & " SET "

        Sql = Sql & " J0111 =  " & Decimal.Parse(J0111.Text).ToString
        Sql = Sql & ",J0121 =  " & Decimal.Parse(J0121.Text).ToString
        Sql = Sql & ",J0131 =  " & Decimal.Parse(J0131.Text).ToString
        Sql = Sql & ",J0132 =  " & Decimal.Parse(J0132.Text).ToString
        Sql = Sql & ",J0133 =  " & Decimal.Parse(J0133.Text).ToString
        Sql = Sql & ",J0211 =  " & Decimal.Parse(J0211.Text).ToString
        Sql = Sql & ",J0221 =  " & Decimal.Parse(J0221.Text).ToString
        Sql = Sql & ",J0231 =  " & Decimal.Parse(J0231.Text).ToString
        Sql = Sql & ",J0232 =  " & Decimal.Parse(J0232.Text).ToString
        Sql = Sql & ",J0233 =  " & Decimal.Parse(J0233.Text).ToString
        Sql = Sql & ",J0311 =  " & Decimal.Parse(J0311.Text).ToString
        Sql = Sql & ",J0321 =  " & Decimal.Parse(J0321.Text).ToString
        Sql = Sql & ",J0331 =  " & Decimal.Parse(J0331.Text).ToString
        Sql = Sql & ",J0332 =  " & Decimal.Parse(J0332.Text).ToString
        Sql = Sql & ",J0333 =  " & Decimal.Parse(J0333.Text).ToString
        Sql = Sql & ",J0411 =  " & Decimal.Parse(J0411.Text).ToString
        Sql = Sql & ",J0421 =  " & Decimal.Parse(J0421.Text).ToString
        Sql = Sql & ",J0431 =  " & Decimal.Parse(J0431.Text).ToString
        Sql = Sql & ",J0432 =  " & Decimal.Parse(J0432.Text).ToString
        Sql = Sql & ",J0433 =  " & Decimal.Parse(J0433.Text).ToString
        Sql = Sql & ",J0511 =  " & Decimal.Parse(J0511.Text).ToString
        Sql = Sql & ",J0521 =  " & Decimal.Parse(J0521.Text).ToString
        Sql = Sql & ",J0531 =  " & Decimal.Parse(J0531.Text).ToString
        Sql = Sql & ",J0532 =  " & Decimal.Parse(J0532.Text).ToString
        Sql = Sql & ",J0533 =  " & Decimal.Parse(J0533.Text).ToString

        Sql = Sql & ",UPDCHK = '" & gupdchk(0) & "'"

        Sql = Sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and " & " HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " & " HCD between 001 and 299"

        'UPDCHKを条件に追加
        Sql = Sql & " AND UPDCHK = '" & gupdchk(1) & "'"

        Sql = Sql & ";"

        Sql_Update_Set_01 = Sql
    End Function
    ''' <summary>
    ''' The result of Data_Check is not used; its outcome reaches the user through the alert, the
    ''' marks and the error window.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ﾁｪｯｸボタン.Click

        Call Data_Check()

    End Sub
    ''' <summary>
    ''' Saves, recalculates and re-reads in a single transaction, so either all three steps take
    ''' effect or none do.
    ''' </summary>
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 登録ボタン.Click
        Dim DbAccess As OdbcDbIf = New OdbcDbIf
        Dim tmp() As String = {String.Empty, String.Empty, String.Empty}
        Dim mName As String = Reflection.MethodBase.GetCurrentMethod().Name

        'チェック処理
        If Gamen_Check() = False Then Exit Sub

        'データベース処理
        tmp(0) = gupdchk(0)
        tmp(1) = gupdchk(1)
        tmp(2) = gupdchk(2)

        Try
            DbAccess.Connect("kokuho", "kokuho", "kokuho", -1)              'sqlserver接続

            DbAccess.BeginTransaction()

            ' Failures surface as exceptions rather than a False result, so the return value is
            ' not needed here.
            Call Data_Update(DbAccess)

            ' J09006更 runs on the same connection after the UPDATE and before the re-read.
            Dim ku As New ClsKousin(DbAccess)
            ku.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            ku.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ku.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ku.J09006更(0)

            ' The re-read shows the values as they stand after J09006更 and clears slot 0.
            Call Data_Set(DbAccess)

            DbAccess.CommitTransaction()
            戻るボタン.OnClientClick = ""

            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        Catch ex As Exception

            ' After the rollback the row still holds its earlier UPDCHK. For example, if the row
            ' held A and Data_Update had moved slot 1 to the new token B, putting A back lets the
            ' next save match.
            gupdchk(0) = String.Empty
            gupdchk(1) = tmp(1)
            gupdchk(2) = tmp(2)
            Session("UpdChk") = gupdchk

            DbAccess.RollbackTransaction()

            Dim P_ADD As String = HttpContext.Current.Request.UserHostAddress
            Dim P_BRW As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, P_ADD, P_BRW, guserid, "J09006画", mName, ex.Source, ex.Message))
            JMsgBox(mName, ex.Message)
        Finally
            DbAccess.Disconnect()
        End Try

    End Sub
    ''' <summary>
    ''' The PDF name carries the four-digit fiscal year, for example J090006_2004.pdf.
    ''' </summary>
    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 仕様ボタン.Click

        Window_Open("PDF/J090006_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub
    ''' <summary>
    ''' The locked case redirects before anything else, since Response.Redirect ends the request.
    ''' </summary>
    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 戻るボタン.Click
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty script means the register handler cleared it after a save; ClsJan.JS画 and a
        ' completion log entry follow.
        If 戻るボタン.OnClientClick = "" Then
            Dim jan = New ClsJan
            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式９（６）", "")
        Else
            Dim bd As New OdbcDbIf
            Dim sq1 As String
            sq1 = "Delete From JISY10B Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            If cm.Refer2("実績有無表", "FLG82", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                bd.Connect("kokuho", "kokuho", "kokuho", -1)              'sqlserver接続
                Try
                    bd.ExecuteSql5(sq1, -1)
                Finally
                    bd.Disconnect()
                    bd.Dispose()
                End Try
            End If
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式９（６）（キャンセル）", "")
        End If

        ' gmenu holds the page to return to; an empty value falls back to JMENU1.aspx.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub
    ''' <summary>
    ''' Opens pName in a new browser window through a startup script. Each call gets a random key
    ''' such as "Key00042", since Next(99999) gives 0 to 99998. The key varies because scripts
    ''' registered under the same type and key are emitted only once per request.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional pTitle As String = "印刷画面")
        Dim vbWinCtrlName As String
        'Windowオープン
        'ランダムキー（文字型）生成
        Dim ival As New System.Random
        vbWinCtrlName = "Key" & ival.Next(99999).ToString("00000")
        ClientScript.RegisterStartupScript(Me.GetType(), vbWinCtrlName, "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub
    ''' <summary>
    ''' Shows a browser alert with a title line and a message. The message loses CR, LF and both
    ''' quote characters so its text stays inside the single-quoted script string, while the title
    ''' is inserted unchanged. Because the key "Mess1" is fixed, only the first alert registered in
    ''' a request is emitted.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        'メッセージボックス
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
End Class
