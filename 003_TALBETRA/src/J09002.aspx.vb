' Shows one JISY10 row for the session's year, prefecture code and insurer code in read-only text
' boxes, and lets the user run a check, register the row, or leave. Page_Load copies the session
' Param_Struct into fields and, on the first request, sets up the controls and calls Data_Set,
' which runs the query built by Sql_Select_Set and fills the boxes through Gamen_Set. Registration
' runs in one transaction on a shared connection, in this order: Data_Update, then
' ClsKousin.J09002更, then Data_Set to reload the row. gupdchk and its Session("UpdChk") copy carry
' the UPDCHK token between postbacks, and the update matches on that token. Leaving while the
' confirm prompt is still set deletes the row, unless cm.Refer2 returns a nonzero value.
Imports System.Data.Odbc
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Data

Public Class J09002画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Copied from the session on every request and written into each error log line.
    ''' </summary>
    Dim guserid As String
    ''' <summary>
    ''' These values and gdiv are copied from pm on every request, so postbacks need no view state
    ''' for them. gdiv is passed only to gchkkey and ClsCheck, because the SQL on this page filters
    ''' on a literal DIV = 01.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer

    ''' <summary>
    ''' Where 戻るボタン_Click redirects. An empty string means JMENU1.aspx.
    ''' </summary>
    Dim gmenu As String

    Dim gikbn1 As Integer   'メニューで使用
    Dim gikbn2 As Integer   'エラーメッセージで使用
    Dim gikbn3 As Integer   '処理フラグ３
    Dim gskbn1 As String   '処理フラグ
    Dim gskbn2 As String   'エラーメッセージを表示させる場合に使用
    Dim gskbn3 As String   '処理フラグ
    Dim gchkkey As String

    ''' <summary>
    ''' Slots 0 to 2 are the only ones used here. Slot 1 holds the UPDCHK value last read from the
    ''' database. Slot 0 holds the new token while an update is being written and is emptied
    ''' otherwise. Page_Load replaces this array with the one held in Session("UpdChk") when there
    ''' is one.
    ''' </summary>
    Dim gupdchk(8) As String

    ''' <summary>
    ''' pm is replaced by Session("Param") in Page_Load on each request. Data_Check stores it back
    ''' after changing gikbn1.
    ''' </summary>
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    '***　Page_Load（ページロード処理）
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'セッションタイムアウトチェック

        If Session("Param") Is Nothing Then
            ' Redirect with no second argument ends the response here, so the code below never
            ' runs with an empty pm.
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

        'メニュー、エラーメッセージ用
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        ' The key concatenates zero-padded parts. For example, prefecture 5, insurer 12 and gdiv 1
        ' become "05", "012" and "01", after four year digits and six year-month digits.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        ' On postbacks this brings back the token that Gamen_Set or the last successful update
        ' stored, so the next UPDATE compares against it.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = CType(Session("UpdChk"), String())

        End If

        ' Control setup and the first load happen once. Later postbacks rely on view state to keep
        ' the text, the ReadOnly flags and OnClientClick.
        If IsPostBack = False Then

            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            ' When locked, both action buttons are hidden and the prompt is cleared, so leaving
            ' never offers the delete path.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' ASP.NET does not load posted text into a read-only TextBox. The values written back
            ' by Sql_Update_Set_01 are therefore the ones Gamen_Set put in the boxes.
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

            'テキストフォーカス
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

            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度"  '年度データ取得
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度　　療養給付費負担金対象費用額算出表（市町村（全体分））"

            ' The codes are padded ("00", "000"), and the same text is concatenated into the
            ' filter strings for cm.Refer. For example, insurer 7 becomes "007".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " + TCD.Text, "")

            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " + HCD.Text + " and TCD = " + TCD.Text, "")

            Dim format(1) As String
            format(0) = "{0}年 3月( 4月)～ "
            format(1) = "{0}年 2月( 3月)実績"
            ' The two format strings and the year are passed to cm.CreateItemStringWithPeriod, and
            ' its first two results become the two period labels.
            Dim arr() As String = cm.CreateItemStringWithPeriod(format, gﾈﾝﾄﾞ.ToString("yyyyMMdd"), 1)
            Label_年度１.Text = arr(0)
            Label_年度２.Text = arr(1)

            ' The result is ignored. On a failure Data_Set has already shown an alert and the
            ' boxes keep their markup values.
            Data_Set()

            ' Only controls two levels deep are searched, through late binding on Object. Exit For
            ' leaves only the inner loop, so each top-level container can still give focus to its
            ' own first editable box.
            For Each ct As Object In Page.Controls
                For Each ct2 As Object In ct.Controls
                    If ct2.GetType().ToString() = "System.Web.UI.WebControls.TextBox" _
                        AndAlso (ct2.Visible = True And ct2.ReadOnly = False) Then
                        ct2.Focus()
                        Exit For
                    End If
                Next
            Next
        End If
    End Sub

    '***　Data_Set（画面データセット処理）　***
    Private Function Data_Set() As Boolean

        ' This version opens its own connection for the first load. It catches every error, shows
        ' it as an alert, and returns False instead of throwing.
        Dim Rd As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim db1 As OdbcDbIf = New OdbcDbIf

        Data_Set = False
        sql = Sql_Select_Set()

        Try
            db1.Connect("kokuho", "kokuho", "kokuho", -1)

            Rd = db1.ExecuteSql2(sql, -1)

            ' Only the first row is read. When no row matches, the boxes and gupdchk stay as they
            ' were.
            If Rd.HasRows = True Then
                Rd.Read()
                Call Gamen_Set(Rd)
            End If

            Data_Set = True

        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            ' Rd is checked for Nothing because ExecuteSql2 may have thrown before assigning it.
            ' Disconnect runs on both paths.
            If Not Rd Is Nothing Then Rd.Dispose()
            db1.Disconnect()
        End Try
    End Function

    ''' <summary>
    ''' This overload runs on the caller's connection and transaction, so it can see rows that are
    ''' not yet committed. It logs an error and rethrows it, which lets 登録ボタン_Click roll back.
    ''' </summary>
    Private Function Data_Set(db As OdbcDbIf) As Boolean

        Dim Rd As OdbcDataReader = Nothing
        Dim sql As String = ""
        Data_Set = False
        Dim msg As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        sql = Sql_Select_Set()

        Try
            Rd = db.ExecuteSql2(sql, -1)

            If Rd.HasRows = True Then
                Rd.Read()
                Call Gamen_Set(Rd)
            End If
            ' The reader is disposed before the caller runs more commands on the same connection.
            Rd.Dispose()
            Data_Set = True
        Catch ex As Exception
            If Rd IsNot Nothing Then Rd.Dispose()
            Dim host As String = Web.HttpContext.Current.Request.UserHostAddress
            Dim browserCode As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, host, browserCode, guserid, "J09002画", msg, ex.Source, ex.Message))
            Throw ex
        End Try


    End Function

    '***　Data_Update（データ更新処理）　***
    Private Function Data_Update() As Boolean

        Dim sql As String = ""
        Dim db1 As OdbcDbIf = New OdbcDbIf
        Dim trans As Boolean = False

        Data_Update = False

        Dim dt = DateTime.Now
        ' This is the new lock token. "yyyy/MM/dd HH:mm:ss" is 19 characters and the millisecond
        ' is padded to 3 digits, so Substring(0, 20) keeps only its first digit. For
        ' example, seconds ":30" plus 123 become ":30123", which is cut to ":301". The millisecond
        ' always adds at least one digit, so the cut never runs short.
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        'データ更新

        Try
            db1.Connect("kokuho", "kokuho", "kokuho", -1)

            ' The flag is set before BeginTransaction, so a failure from that point on gets a
            ' rollback and a disconnect. A failure inside Connect skips both.
            trans = True
            db1.BeginTransaction()

            sql = Sql_Update_Set_01()
            ' Zero affected rows means that no row with the read UPDCHK value is left, for example
            ' because another session updated it first. Throwing sends control to the rollback
            ' path.
            If db1.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            db1.CommitTransaction()
            db1.Disconnect()

            ' From now on the new token is the expected value, so a second Register click in this
            ' session passes the UPDCHK match.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            Data_Update = True

        Catch ex As Exception
            If trans = True Then
                db1.RollbackTransaction()
                db1.Disconnect()
            End If
            JMsgBox("Data_Updatet", ex.Message)
        End Try


    End Function

    ''' <summary>
    ''' This overload does not commit. The token is promoted and written to the session before the
    ''' caller commits, so the caller must restore gupdchk if a later step fails.
    ''' </summary>
    Private Function Data_Update(db As OdbcDbIf) As Boolean

        Dim sql As String = ""

        Data_Update = False
        Dim msg As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim dt = DateTime.Now
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        'データ更新

        Try
            sql = Sql_Update_Set_01()
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk

            Data_Update = True
        Catch ex As Exception
            Dim host As String = Web.HttpContext.Current.Request.UserHostAddress
            Dim browserCode As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, host, browserCode, guserid, "J09002画", msg, ex.Source, ex.Message))
            Throw ex
        End Try
    End Function


    '***　Data_Check（データチェック処理）
    Private Function Data_Check() As Boolean

        ' The 14 ERR marks are cleared first, so a mark from an earlier run does not stay when its
        ' error no longer appears.
        Data_Check = False

        Dim obj As New ClsCheck

        'DBオープン

        obj.Open()

        obj.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        obj.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        obj.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        obj.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ

        obj.gdiv = gdiv

        Try

            J0051MK.Text = ""
            J0061MK.Text = ""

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
            J0511MK.Text = ""
            J0521MK.Text = ""

            'ワーク作成
            obj.HJERR削()
            obj.HJERRW削()

            obj.J09002CHK(0)

            obj.HJERR作(14)

            'エラー情報取得

            If obj.Exist(1, "EJ09202", "HJERR", "ERRCD", "正誤 = '×' ") = True Then J0051MK.Text = "ERR"
            If obj.Exist(1, "EJ09203", "HJERR", "ERRCD", "正誤 = '×' ") = True Then J0061MK.Text = "ERR"

            If obj.Exist(1, "EJ09204", "HJERR", "ERRCD", "正誤 = '×' ") = True Then J0211MK.Text = "ERR"

            If obj.Exist(1, "EJ09205", "HJERR", "ERRCD", "正誤 = '×' ") = True Then J0221MK.Text = "ERR"

            If obj.Exist(1, "EJ09206", "HJERR", "ERRCD", "正誤 = '×' ") = True Then J0232MK.Text = "ERR"
            If obj.Exist(1, "EJ09207", "HJERR", "ERRCD", "正誤 = '×' ") = True Then J0233MK.Text = "ERR"

            If obj.Exist(1, "EJ09223", "HJERR", "ERRCD", "正誤 = '×' ") = True Then J0261MK.Text = "ERR"

            If obj.Exist(1, "EJ09213", "HJERR", "ERRCD", "正誤 = '×' ") = True Then J0311MK.Text = "ERR"
            If obj.Exist(1, "EJ09214", "HJERR", "ERRCD", "正誤 = '×' ") = True Then J0321MK.Text = "ERR"

            If obj.Exist(1, "EJ09215", "HJERR", "ERRCD", "正誤 = '×' ") = True Then J0332MK.Text = "ERR"
            If obj.Exist(1, "EJ09216", "HJERR", "ERRCD", "正誤 = '×' ") = True Then J0333MK.Text = "ERR"

            If obj.Exist(1, "EJ09224", "HJERR", "ERRCD", "正誤 = '×' ") = True Then J0361MK.Text = "ERR"

            If obj.Exist(1, "EJ09221", "HJERR", "ERRCD", "正誤 = '×' ") = True Then J0511MK.Text = "ERR"
            If obj.Exist(1, "EJ09222", "HJERR", "ERRCD", "正誤 = '×' ") = True Then J0521MK.Text = "ERR"

            ' gikbn1 is stored in the session Param before the print window opens, so JPRINT.aspx
            ' reads the updated value.
            pm.gikbn1 = 2
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            Data_Check = True

        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
        Finally
            'DBクローズ
            obj.Close()
        End Try
    End Function

    '***　Sql_Select_Set（SQL文生成処理）
    Private Function Sql_Select_Set() As String

        Dim Sql As String = ""

        Sql = "select "

        Sql += " tb1.NENDO as tb1_NENDO"
        Sql += ",tb1.TCD as tb1_TCD"
        Sql += ",tb1.HCD as tb1_HCD"
        Sql += ",tb1.J0211 as tb1_J0211"
        Sql += ",tb1.J0221 as tb1_J0221"
        Sql += ",tb1.J0231 as tb1_J0231"
        Sql += ",tb1.J0232 as tb1_J0232"
        Sql += ",tb1.J0233 as tb1_J0233"
        Sql += ",tb1.J0261 as tb1_J0261"
        Sql += ",tb1.J0262 as tb1_J0262"
        Sql += ",tb1.J0311 as tb1_J0311"
        Sql += ",tb1.J0321 as tb1_J0321"
        Sql += ",tb1.J0331 as tb1_J0331"
        Sql += ",tb1.J0332 as tb1_J0332"
        Sql += ",tb1.J0333 as tb1_J0333"
        Sql += ",tb1.J0361 as tb1_J0361"
        Sql += ",tb1.J0362 as tb1_J0362"
        Sql += ",tb1.J0511 as tb1_J0511"
        Sql += ",tb1.J0521 as tb1_J0521"
        Sql += ",tb1.J0531 as tb1_J0531"
        Sql += ",tb1.J0532 as tb1_J0532"
        Sql += ",tb1.J0533 as tb1_J0533"
        Sql += ",tb1.J0561 as tb1_J0561"
        Sql += ",tb1.J0562 as tb1_J0562"
        Sql += ",tb1.J0051 as tb1_J0051"
        Sql += ",tb1.J0061 as tb1_J0061"
        Sql += ",tb1.J0071 as tb1_J0071"
        Sql += ",tb1.UPDCHK as tb1_UPDCHK"

        Sql += " from JISY10 as tb1"

        Sql += "  where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'" & " " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() &
                            " and  tb1.HCD between 001 and 299 " &
                            " and  tb1.DIV = 01"

        Sql += ";"

        Return Sql

    End Function

    '***　Gamen_Set（画面移送処理）
    Private Function Gamen_Set(Rd As OdbcDataReader) As Boolean

        ' A null column shows "0". Other amounts get group separators, for example 1234567 becomes
        ' "1,234,567" and 0 stays "0".
        J0211.Text = IIf(Not IsDBNull(Rd("tb1_J0211")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0211")), "0")

        J0221.Text = IIf(Not IsDBNull(Rd("tb1_J0221")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0221")), "0")

        J0231.Text = IIf(Not IsDBNull(Rd("tb1_J0231")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0231")), "0")
        ' Rate columns keep eight decimal places, so 0.5 becomes "0.50000000".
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

        ' The UPDCHK just read becomes the expected token and slot 0 is emptied. Saving to the
        ' session carries both to the Register postback.
        gupdchk(0) = ""
        gupdchk(1) = Rd("tb1_UPDCHK")
        Session("UpdChk") = gupdchk

        Return True

    End Function

    '***　Gamen_Check（画面他チェック処理）
    Private Function Gamen_Check() As Boolean

        'チェック処理

        Dim cnt As Integer = 0

        Dim tbox As TextBox = Nothing

        ' A nonzero cnt shows the alert and returns False, which makes 登録ボタン_Click skip the
        ' update.
        If cnt <> 0 Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            tbox.Focus()
            Gamen_Check = False
        Else
            Gamen_Check = True
        End If
    End Function

    '***　Sql_Update_Set_01（更新SQL文生成処理）　***
    Private Function Sql_Update_Set_01() As String


        Dim Sql As String = ""

        Sql = "UPDATE JISY10 SET "


        ' Decimal.Parse accepts the group separators that Gamen_Set adds, so "1,234,567" is
        ' written as 1234567.
        Sql += " J0211 =  " & Decimal.Parse(J0211.Text).ToString()
        Sql += ",J0221 =  " & Decimal.Parse(J0221.Text).ToString()
        Sql += ",J0231 =  " & Decimal.Parse(J0231.Text).ToString()
        Sql += ",J0232 =  " & Decimal.Parse(J0232.Text).ToString()
        Sql += ",J0233 =  " & Decimal.Parse(J0233.Text).ToString()
        Sql += ",J0261 =  " & Decimal.Parse(J0261.Text).ToString()
        Sql += ",J0262 =  " & Decimal.Parse(J0262.Text).ToString()
        Sql += ",J0311 =  " & Decimal.Parse(J0311.Text).ToString()
        Sql += ",J0321 =  " & Decimal.Parse(J0321.Text).ToString()
        Sql += ",J0331 =  " & Decimal.Parse(J0331.Text).ToString()
        Sql += ",J0332 =  " & Decimal.Parse(J0332.Text).ToString()
        Sql += ",J0333 =  " & Decimal.Parse(J0333.Text).ToString()
        Sql += ",J0361 =  " & Decimal.Parse(J0361.Text).ToString()
        Sql += ",J0362 =  " & Decimal.Parse(J0362.Text).ToString()
        Sql += ",J0511 =  " & Decimal.Parse(J0511.Text).ToString()
        Sql += ",J0521 =  " & Decimal.Parse(J0521.Text).ToString()
        Sql += ",J0531 =  " & Decimal.Parse(J0531.Text).ToString()
        Sql += ",J0532 =  " & Decimal.Parse(J0532.Text).ToString()
        Sql += ",J0533 =  " & Decimal.Parse(J0533.Text).ToString()
        Sql += ",J0561 =  " & Decimal.Parse(J0561.Text).ToString()
        Sql += ",J0562 =  " & Decimal.Parse(J0562.Text).ToString()
        Sql += ",J0051 =  " & Decimal.Parse(J0051.Text).ToString()
        Sql += ",J0061 =  " & Decimal.Parse(J0061.Text).ToString()
        Sql += ",J0071 =  " & Decimal.Parse(J0071.Text).ToString()

        ' The new token from gupdchk(0) is written together with the values.
        Sql += ",UPDCHK = " & "'" & gupdchk(0) & "'"

        Sql += "  where NENDO =  " & "'" & gﾈﾝﾄﾞ & "'" & " " & " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & " and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() &
                " and  HCD between 001 and 299 " &
                " and  DIV = 01"

        ' Matching the old token makes this an optimistic lock. If another writer changed UPDCHK
        ' after this page read it, the UPDATE affects zero rows.
        Sql += " AND UPDCHK = '" + gupdchk(1) + "';"


        Return Sql

    End Function

    '***　ﾁｪｯｸボタン_Click（エラー一覧表印刷処理）
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click

        'エラーチェック

        Data_Check()

    End Sub

    '***　登録ボタン_Click（登録ボタンクリック処理）
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        Dim db1 As OdbcDbIf = New OdbcDbIf

        ' A snapshot of the token slots is taken, because Data_Update and Data_Set change gupdchk
        ' and the session before the commit.
        Dim updchk() As String = {String.Empty, String.Empty, String.Empty}
        Dim msg As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '更新処理

        If Gamen_Check() = True Then

            updchk(0) = gupdchk(0)
            updchk(1) = gupdchk(1)
            updchk(2) = gupdchk(2)

            Try
                db1.Connect("kokuho", "kokuho", "kokuho", -1)

                db1.BeginTransaction()

                ' The update, J09002更 and the reload share db1's transaction. If any one fails,
                ' all are rolled back.
                Call Data_Update(db1)

                Dim o As New ClsKousin(db1)

                o.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                o.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                o.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

                o.J09002更(0)

                ' The reload runs after J09002更, so the boxes and gupdchk(1) reflect the row as it
                ' will be committed.
                Data_Set(db1)
                db1.CommitTransaction()
                '戻る強制表示
                戻るボタン.OnClientClick = ""

                JMsgBox("データ登録", "入力したデータを登録しました。")
                戻るボタン.Focus()

            Catch ex As Exception
                ' The token still in the database is restored and slot 0 is emptied. A retry then
                ' matches the unchanged row instead of the token that was rolled back.
                gupdchk(0) = String.Empty
                gupdchk(1) = updchk(1)
                gupdchk(2) = updchk(2)
                Session("UpdChk") = gupdchk
                db1.RollbackTransaction()
                Dim host As String = Web.HttpContext.Current.Request.UserHostAddress
                Dim browserCode As String = Request.Browser.Browser + Request.Browser.Version
                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, host, browserCode, guserid, "J09002画", msg, ex.Source, ex.Message))
                JMsgBox(msg, ex.Message)
            Finally
                db1.Disconnect()
            End Try
        End If

    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' The PDF name is J090002_ followed by the four-digit year of gﾈﾝﾄﾞ.
        Window_Open("PDF/J090002_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
    End Sub
    '***　戻るボタン_Click（戻るボタンクリック処理）　***
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' A locked page redirects at once, and Redirect ends the response before the rest of the
        ' method runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        ' An empty prompt means the data was registered here or the page never set one. Otherwise
        ' this is a cancel.
        If 戻るボタン.OnClientClick = "" Then
            '年度初期画面に遷移

            Dim ji As ClsJan
            ji = New ClsJan

            ji.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 887)

            '遷移可能
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式９（２）", "")

        Else

            'キャンセルの場合は、登録されていないデータの削除を行う
            Dim Db1 As OdbcDbIf = New OdbcDbIf
            ' This delete does not check the HCD range that Sql_Select_Set applies.
            Dim Sql As String = "Delete From JISY10 " &
                                "Where NENDO ='" & gﾈﾝﾄﾞ & "' " &
                                "And DIV = 01  " &
                                "And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " " &
                                "And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            '実績有無表のレコードあり、且つ、FLG81が1以上の場合、データを削除しない
            If cm.Refer2("実績有無表", "FLG81", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                ' The delete runs only when cm.Refer2 returns 0 for this year, prefecture and
                ' insurer. Disconnect and Dispose run even if the delete throws.
                Db1.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    Db1.ExecuteSql5(Sql, -1)
                Finally
                    Db1.Disconnect()
                    Db1.Dispose()
                End Try
            End If
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式９（２）（キャンセル）", "")

        End If

        ' Both the saved path and the cancel path end here.
        If gmenu = "" Then

            Response.Redirect("JMENU1.aspx")
        Else

            Response.Redirect(gmenu)

        End If

    End Sub

    '***　Window_Open（ウインドウ表示処理）　***
    Private Sub Window_Open(ByVal pName As String, Optional pTitle As String = "印刷画面")
        Dim key As Integer
        Dim rd As Random = New Random()

        ' Next(99999) gives 0 to 99998, padded to five digits, so 42 becomes "Key00042". A
        ' distinct key lets more than one window script be registered in the same response.
        key = rd.Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" + key.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    '***　JMsgBox（メッセージボックス表示処理）　***
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Line breaks and both kinds of quote are removed from pMsg2 so the text fits inside the
        ' single-quoted JavaScript string.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key "Mess1" is fixed, and a second registration with the same type and key is
        ' ignored. Only the first JMsgBox call in a request reaches the browser.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
End Class
