' Shows one JISY11 row, chosen by the year, prefecture and insurer carried in Session("Param"), as
' formatted amounts. From that row the user can run a check, save, open a spec PDF or go back.
' Page_Load copies the session values into fields on every request and, on the first request only,
' sets up the boxes and captions and loads the row through Data_Set. Saving runs in one
' transaction: Data_Update writes the boxes back, ClsKousin.J10更 runs, and Data_Set(db) reloads
' the row before the commit. The gupdchk array, kept in Session("UpdChk") between requests,
' carries the UPDCHK value read at load. The update only matches while the row still holds that
' value, so a change made elsewhere since the load makes the save fail. Going back without a save
' may delete the row.
Imports System.Data.Odbc
Imports System.Reflection

Public Class J10画
    Inherits System.Web.UI.Page

    Dim guserid As String   '' ログインユーザーID
    ''' <summary>
    ''' Copied from the session parameters on every request; gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
    ''' together pick the single JISY11 row that this page reads, updates and may delete.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String   ' 処理状況（データの有り無し）
    Dim gskbn2 As String   ' 処理状況（確定が押されたか）
    Dim gskbn3 As String   ' 処理状況（帳票出力が押されたか）
    Dim gchkkey As String  ' 排他制御用  
    ''' <summary>
    ''' Only indexes 0 to 2 are used here: 0 holds the token written by the latest save (empty after
    ''' a load), 1 the UPDCHK value the row must still hold for an update to match, and 2 is only
    ''' saved and restored by the register handler.
    ''' </summary>
    Dim gupdchk() As String = {"", "", "", "", "", "", "", "", ""}

    Dim cm As New ClsCommon
    Dim pm As ClsCommon.Param_Struct


    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Response.Redirect with one argument ends the response, so the copying below never runs
        ' without a parameter structure.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")          '' ﾀｲﾑｱｳﾄ 前画面へ
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
            '' セッション内から対象⇒レベルへ落とす
        End If
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ        '' ﾒﾆｭｰ・検索画面からの引き継ぎ項目
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ        '' ﾒﾆｭｰ・検索画面からの引き継ぎ項目
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3

        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        ' Builds a fixed-width key; e.g. year 2012, month 2012/05, prefecture 13, insurer 5 and
        ' gdiv 1 give "2012"+"201205"+"13"+"005"+"01" = "20122012051300501".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") _
                 & gﾈﾝｹﾞﾂ.ToString("yyyyMM") _
                 & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") _
                 & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") _
                 & gdiv.ToString("d2")
        '' 排他制御用（更新時のチェックデータ） 相手先に渡す
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If
        ''-----------------------------------------------------------------
        ''      初期処理
        ''-----------------------------------------------------------------
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' When locked, save and check are hidden and the back button loses its confirm prompt;
            ' 戻るボタン_Click then redirects before touching any data.
            If (pm.gLock = 1) Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            ' Every amount box is read-only on this page, so the values written back on save are
            ' exactly the formatted text Gamen_Set put there.
            NENDO.Visible = False
            J0011.ReadOnly = True
            J0021.ReadOnly = True
            J0031.ReadOnly = True
            J0041.ReadOnly = True
            J0042.ReadOnly = True
            J0201.ReadOnly = True
            J0202.ReadOnly = True
            J0141.ReadOnly = True
            J0142.ReadOnly = True
            J0151.ReadOnly = True
            J0152.ReadOnly = True
            J0051.ReadOnly = True
            J0052.ReadOnly = True
            J0061.ReadOnly = True
            J0062.ReadOnly = True
            J0101.ReadOnly = True
            J0102.ReadOnly = True
            J0111.ReadOnly = True
            J0112.ReadOnly = True
            J0161.ReadOnly = True
            J0162.ReadOnly = True
            J0191.ReadOnly = True
            J0192.ReadOnly = True
            J0171.ReadOnly = True
            J0172.ReadOnly = True
            J0091.ReadOnly = True
            J0092.ReadOnly = True
            J0121.ReadOnly = True
            J0122.ReadOnly = True
            J0131.ReadOnly = True
            J0132.ReadOnly = True
            J0301.ReadOnly = True
            J0302.ReadOnly = True
            ' Selecting the whole text on focus lets a value be copied or replaced in one action.
            J0011.Attributes.Add("onfocus", "this.select();")
            J0021.Attributes.Add("onfocus", "this.select();")
            J0031.Attributes.Add("onfocus", "this.select();")
            J0041.Attributes.Add("onfocus", "this.select();")
            J0042.Attributes.Add("onfocus", "this.select();")
            J0201.Attributes.Add("onfocus", "this.select();")
            J0202.Attributes.Add("onfocus", "this.select();")
            J0141.Attributes.Add("onfocus", "this.select();")
            J0142.Attributes.Add("onfocus", "this.select();")
            J0151.Attributes.Add("onfocus", "this.select();")
            J0152.Attributes.Add("onfocus", "this.select();")
            J0051.Attributes.Add("onfocus", "this.select();")
            J0052.Attributes.Add("onfocus", "this.select();")
            J0061.Attributes.Add("onfocus", "this.select();")
            J0062.Attributes.Add("onfocus", "this.select();")
            J0101.Attributes.Add("onfocus", "this.select();")
            J0102.Attributes.Add("onfocus", "this.select();")
            J0111.Attributes.Add("onfocus", "this.select();")
            J0112.Attributes.Add("onfocus", "this.select();")
            J0161.Attributes.Add("onfocus", "this.select();")
            J0162.Attributes.Add("onfocus", "this.select();")
            J0191.Attributes.Add("onfocus", "this.select();")
            J0192.Attributes.Add("onfocus", "this.select();")
            J0171.Attributes.Add("onfocus", "this.select();")
            J0172.Attributes.Add("onfocus", "this.select();")
            J0091.Attributes.Add("onfocus", "this.select();")
            J0092.Attributes.Add("onfocus", "this.select();")
            J0121.Attributes.Add("onfocus", "this.select();")
            J0122.Attributes.Add("onfocus", "this.select();")
            J0131.Attributes.Add("onfocus", "this.select();")
            J0132.Attributes.Add("onfocus", "this.select();")
            J0301.Attributes.Add("onfocus", "this.select();")
            J0302.Attributes.Add("onfocus", "this.select();")

            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False

            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度" & ChrW(12288) & ChrW(12288) _
                          & "国民健康保険療養給付費等負担金等算出表"

            ' Zero-padded for display, e.g. prefecture 1 shows "01" and insurer 5 shows "005"; the
            ' same text is used in the name lookups below.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")
            ' When no row matches, Gamen_Set is not called, so the boxes keep their markup values
            ' and gupdchk keeps whatever the session held.
            Data_Set()
            ' Searches only the page's top-level controls and their direct children; Exit For
            ' leaves the inner loop only, so a later container's box can replace an earlier
            ' choice.
            Dim ctl As Object
            For Each ctl In Me.Page.Controls
                Dim childCtl As Object
                For Each childCtl In ctl.Controls
                    If childCtl.GetType().ToString() = "System.Web.UI.WebControls.TextBox" Then
                        If childCtl.Visible = True And childCtl.ReadOnly = False Then
                            childCtl.Focus()
                            Exit For
                        End If
                    End If
                Next childCtl
            Next ctl
        End If
    End Sub
    ''' <summary>
    ''' Reads the row on its own connection and fills the screen from the first record; returns True
    ''' even when no row exists and False only after an exception, which is shown as an alert
    ''' instead of being thrown.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim Rd As OdbcDataReader = Nothing
        Dim Sql As String = ""
        Dim db As New OdbcDbIf
        Data_Set = False

        Sql = Sql_Select_Set()
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            Rd = db.ExecuteSql2(Sql, -1)
            If Rd.HasRows = True Then       ' 2011/09/01 
                Rd.Read()
                Gamen_Set(Rd)
            End If
            Data_Set = True
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            ' The reader is disposed before the connection is closed, and both run whether the
            ' read succeeded or not.
            If Not Rd Is Nothing Then Rd.Dispose()
            db.Disconnect()     '' ＤＢの切断
        End Try
    End Function
    ''' <summary>
    ''' Transaction-bound variant used after a save: it uses the caller's connection and leaves it
    ''' open, and it logs and rethrows any failure so that the caller rolls back.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        Dim Rd As OdbcDataReader = Nothing
        Dim Sql As String = ""

        Data_Set = False
        Dim MethodNm As String = MethodBase.GetCurrentMethod().Name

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
            Dim TagetIp As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim UserAgent As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, TagetIp, UserAgent, guserid, "J10画", MethodNm, ex.Source, ex.Message))
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' Writes the boxes back under an optimistic lock: the update matches only while UPDCHK still
    ''' equals gupdchk(1), and it stores the new token gupdchk(0) in that column.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim sql As String = ""
        Data_Update = False
        Dim MethodNm As String = MethodBase.GetCurrentMethod().Name

        Dim dtnow As Date = DateTime.Now
        ' The token is "yyyy/MM/dd HH:mm:ss" (19 characters) followed by the milliseconds padded
        ' to 3 digits. Cutting it to 20 keeps only the first millisecond digit: 457 ms gives
        ' "...:ss4", and 0 ms gives "...:ss0". The millisecond part always has at least one digit,
        ' so the string is never shorter than 20 and Substring cannot fail.
        gupdchk(0) = dtnow.ToString("yyyy/MM/dd HH:mm:ss") & dtnow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        Try
            sql = Sql_Update_Set_01()
            ' A zero result means no row matched the key plus the UPDCHK condition, so another
            ' session has saved since this page loaded; throwing makes the caller roll back and
            ' show the message.
            If db.ExecuteSql5(sql, -1) = 0 Then
                '更新されていない場合     2011/10/02
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' After a successful write, the new token becomes the expected value, so a second save
            ' from the same page compares against what this save wrote.
            gupdchk(1) = gupdchk(0)                                         ' 比較ﾃﾞｰﾀに戻す
            Session("UpdChk") = gupdchk
            Data_Update = True
        Catch ex As Exception
            Dim TagetIp As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim UserAgent As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, TagetIp, UserAgent, guserid, "J10画", MethodNm, ex.Source, ex.Message))
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' Runs the J10 checks through ClsCheck for this page's keys and marks each failing field's MK
    ''' label with "ERR". It then opens the error print window. A failure inside the Try is shown as
    ''' an alert, and Close always runs.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Data_Check = False
        Dim ck As New ClsCheck
        ck.Open()
        ck.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ck.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ck.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        ck.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        ck.gdiv = gdiv

        Try
            ' Marks are cleared first so that only errors from this run stay visible.
            J0041MK.Text = ""
            J0051MK.Text = ""
            J0091MK.Text = ""
            J0101MK.Text = ""
            J0121MK.Text = ""
            J0141MK.Text = ""
            J0151MK.Text = ""
            J0161MK.Text = ""
            J0191MK.Text = ""
            J0201MK.Text = ""
            J0301MK.Text = ""

            ' The order matters: old error rows are removed, J10CHK runs, and HJERR作 copies its
            ' errors into HJERR, which the Exist calls below then query.
            ck.HJERR削()
            ck.HJERRW削()
            ck.J10CHK(0)        '＊＊.JスキーマＣＨＫ('JISY10値取得)
            ck.HJERR作(12)      '今回処理中に作られたエラーをＨＪＥＲＲにコピー

            '' .エラーコード
            If ck.Exist(1, "EJ10001", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0041MK.Text = "ERR"
            End If
            If ck.Exist(1, "EJ10002", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0051MK.Text = "ERR"
            End If
            If ck.Exist(1, "EJ10005", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0091MK.Text = "ERR"
            End If
            If ck.Exist(1, "EJ10006", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0141MK.Text = "ERR"
            End If
            If ck.Exist(1, "EJ10007", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0101MK.Text = "ERR"
            End If
            If ck.Exist(1, "EJ10008", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0121MK.Text = "ERR"
            End If
            If ck.Exist(1, "EJ10009", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0151MK.Text = "ERR"
            End If
            If ck.Exist(1, "EJ10010", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0161MK.Text = "ERR"
            End If
            If ck.Exist(1, "EJ10012", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0191MK.Text = "ERR"
            End If
            If ck.Exist(1, "EJ10013", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0201MK.Text = "ERR"
            End If
            If ck.Exist(1, "EJ10014", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0301MK.Text = "ERR"
            End If

            ' The changed parameter is written back to Session("Param") before the print window is
            ' registered, so that it travels in the session from this point on.
            pm.gikbn1 = 2               ' 強制2
            Session("Param") = pm
            ' The window opens in the browser only after this response is rendered, because
            ' Window_Open registers a startup script.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            Data_Check = True
        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
        Finally
            ck.Close()
        End Try
    End Function

    ''' <summary>
    ''' Selects every amount column plus UPDCHK, each aliased with a tb1_ prefix that Gamen_Set
    ''' reads by name.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim Sql As String = ""
        Sql = "select "
        Sql = Sql & " tb1.NENDO as tb1_NENDO"
        Sql = Sql & ",tb1.TCD as tb1_TCD"
        Sql = Sql & ",tb1.HCD as tb1_HCD"
        Sql = Sql & ",tb1.J0011 as tb1_J0011"
        Sql = Sql & ",tb1.J0021 as tb1_J0021"
        Sql = Sql & ",tb1.J0031 as tb1_J0031"
        Sql = Sql & ",tb1.J0041 as tb1_J0041"
        Sql = Sql & ",tb1.J0042 as tb1_J0042"
        Sql = Sql & ",tb1.J0201 as tb1_J0201"
        Sql = Sql & ",tb1.J0202 as tb1_J0202"
        Sql = Sql & ",tb1.J0141 as tb1_J0141"
        Sql = Sql & ",tb1.J0142 as tb1_J0142"
        Sql = Sql & ",tb1.J0151 as tb1_J0151"
        Sql = Sql & ",tb1.J0152 as tb1_J0152"
        Sql = Sql & ",tb1.J0051 as tb1_J0051"
        Sql = Sql & ",tb1.J0052 as tb1_J0052"
        Sql = Sql & ",tb1.J0061 as tb1_J0061"
        Sql = Sql & ",tb1.J0062 as tb1_J0062"
        Sql = Sql & ",tb1.J0101 as tb1_J0101"
        Sql = Sql & ",tb1.J0102 as tb1_J0102"
        Sql = Sql & ",tb1.J0111 as tb1_J0111"
        Sql = Sql & ",tb1.J0112 as tb1_J0112"
        Sql = Sql & ",tb1.J0161 as tb1_J0161"
        Sql = Sql & ",tb1.J0162 as tb1_J0162"
        Sql = Sql & ",tb1.J0191 as tb1_J0191"
        Sql = Sql & ",tb1.J0192 as tb1_J0192"
        Sql = Sql & ",tb1.J0171 as tb1_J0171"
        Sql = Sql & ",tb1.J0172 as tb1_J0172"
        Sql = Sql & ",tb1.J0091 as tb1_J0091"
        Sql = Sql & ",tb1.J0092 as tb1_J0092"
        Sql = Sql & ",tb1.J0121 as tb1_J0121"
        Sql = Sql & ",tb1.J0122 as tb1_J0122"
        Sql = Sql & ",tb1.J0131 as tb1_J0131"
        Sql = Sql & ",tb1.J0132 as tb1_J0132"
        Sql = Sql & ",tb1.J0301 as tb1_J0301"
        Sql = Sql & ",tb1.J0302 as tb1_J0302"
        Sql = Sql & ",tb1.UPDCHK as tb1_UPDCHK"
        Sql = Sql & " from JISY11 as tb1"
        ' The same NENDO, TCD and HCD conditions appear in the update and in the back-button
        ' delete, so all three statements address the same row.
        Sql = Sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        ' Insurer numbers outside 1 to 299 match no row; e.g. insurer 300 loads nothing and the
        ' boxes stay unfilled.
        Sql = Sql & " and " & " tb1.HCD between 001 and 299"
        Sql = Sql & ";"
        Return Sql
    End Function

    ''' <summary>
    ''' Formats each amount with digit grouping and shows "0" for a NULL column, e.g. 1234567
    ''' becomes "1,234,567" and a stored 0 still prints "0" because of the final 0 in the pattern.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean
        J0011.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
        J0021.Text = IIf(IsDBNull(Rd("tb1_J0021")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0021")), "0")
        J0031.Text = IIf(IsDBNull(Rd("tb1_J0031")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0031")), "0")
        J0041.Text = IIf(IsDBNull(Rd("tb1_J0041")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0041")), "0")
        J0042.Text = IIf(IsDBNull(Rd("tb1_J0042")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0042")), "0")
        J0201.Text = IIf(IsDBNull(Rd("tb1_J0201")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0201")), "0")
        J0202.Text = IIf(IsDBNull(Rd("tb1_J0202")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0202")), "0")
        J0141.Text = IIf(IsDBNull(Rd("tb1_J0141")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0141")), "0")
        J0142.Text = IIf(IsDBNull(Rd("tb1_J0142")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0142")), "0")
        J0151.Text = IIf(IsDBNull(Rd("tb1_J0151")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0151")), "0")
        J0152.Text = IIf(IsDBNull(Rd("tb1_J0152")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0152")), "0")
        J0051.Text = IIf(IsDBNull(Rd("tb1_J0051")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0051")), "0")
        J0052.Text = IIf(IsDBNull(Rd("tb1_J0052")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0052")), "0")
        J0061.Text = IIf(IsDBNull(Rd("tb1_J0061")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0061")), "0")
        J0062.Text = IIf(IsDBNull(Rd("tb1_J0062")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0062")), "0")
        J0101.Text = IIf(IsDBNull(Rd("tb1_J0101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0101")), "0")
        J0102.Text = IIf(IsDBNull(Rd("tb1_J0102")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0102")), "0")
        J0111.Text = IIf(IsDBNull(Rd("tb1_J0111")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0111")), "0")
        J0112.Text = IIf(IsDBNull(Rd("tb1_J0112")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0112")), "0")
        J0161.Text = IIf(IsDBNull(Rd("tb1_J0161")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0161")), "0")
        J0162.Text = IIf(IsDBNull(Rd("tb1_J0162")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0162")), "0")
        J0191.Text = IIf(IsDBNull(Rd("tb1_J0191")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0191")), "0")
        J0192.Text = IIf(IsDBNull(Rd("tb1_J0192")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0192")), "0")
        J0171.Text = IIf(IsDBNull(Rd("tb1_J0171")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0171")), "0")
        J0172.Text = IIf(IsDBNull(Rd("tb1_J0172")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0172")), "0")
        J0091.Text = IIf(IsDBNull(Rd("tb1_J0091")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0091")), "0")
        J0092.Text = IIf(IsDBNull(Rd("tb1_J0092")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0092")), "0")
        J0121.Text = IIf(IsDBNull(Rd("tb1_J0121")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0121")), "0")
        J0122.Text = IIf(IsDBNull(Rd("tb1_J0122")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0122")), "0")
        J0131.Text = IIf(IsDBNull(Rd("tb1_J0131")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0131")), "0")
        J0132.Text = IIf(IsDBNull(Rd("tb1_J0132")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0132")), "0")
        J0301.Text = IIf(IsDBNull(Rd("tb1_J0301")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0301")), "0")
        J0302.Text = IIf(IsDBNull(Rd("tb1_J0302")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0302")), "0")

        Text001.Text = "(平成24年度から" & cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度分"
        Text005.Text = "(" & cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度単年度分)"
        ' The settlement captions use the year two before gﾈﾝﾄﾞ; e.g. 2014/04/01 becomes
        ' 2012/04/01 and is passed to GetWareki as "20120401".
        Text006.Text = "(" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年度精算額･調整金額)"
        Text002.Text = "(" & cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度単年度分)"
        Text003.Text = "(" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年度精算額･調整金額)"

        ' Loading resets the lock state: no pending token, and the row's current UPDCHK becomes
        ' the value the next update must find.
        gupdchk(0) = ""
        gupdchk(1) = Rd("tb1_UPDCHK")
        Session("UpdChk") = gupdchk
        Return True
    End Function

    ''' <summary>
    ''' Gate for 登録ボタン_Click; a False result skips the whole save, including the connection and
    ''' transaction.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        Dim i_err As Integer = 0
        Dim LErrctl As System.Web.UI.WebControls.TextBox = Nothing
        '-----------------------------------------------------------------
        '      チェック１項目別
        '-----------------------------------------------------------------
        If i_err <> 0 Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            LErrctl.Focus()
            Gamen_Check = False
        Else
            Gamen_Check = True
        End If
    End Function
    ''' <summary>
    ''' Builds the guarded update from the box texts. Decimal.Parse's default style accepts the
    ''' grouping commas, so "1,234,567" is written as 1234567. Text that does not parse throws
    ''' inside Data_Update's Try, which leads to a log entry and a rollback.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim Sql As String = ""
        Sql = "UPDATE JISY11 SET "
        Sql = Sql & " J0011 =  " & Decimal.Parse(J0011.Text).ToString
        Sql = Sql & ",J0021 =  " & Decimal.Parse(J0021.Text).ToString
        Sql = Sql & ",J0031 =  " & Decimal.Parse(J0031.Text).ToString
        Sql = Sql & ",J0041 =  " & Decimal.Parse(J0041.Text).ToString
        Sql = Sql & ",J0042 =  " & Decimal.Parse(J0042.Text).ToString
        Sql = Sql & ",J0201 =  " & Decimal.Parse(J0201.Text).ToString
        Sql = Sql & ",J0202 =  " & Decimal.Parse(J0202.Text).ToString
        Sql = Sql & ",J0141 =  " & Decimal.Parse(J0141.Text).ToString
        Sql = Sql & ",J0142 =  " & Decimal.Parse(J0142.Text).ToString
        Sql = Sql & ",J0151 =  " & Decimal.Parse(J0151.Text).ToString
        Sql = Sql & ",J0152 =  " & Decimal.Parse(J0152.Text).ToString
        Sql = Sql & ",J0051 =  " & Decimal.Parse(J0051.Text).ToString
        Sql = Sql & ",J0052 =  " & Decimal.Parse(J0052.Text).ToString
        Sql = Sql & ",J0061 =  " & Decimal.Parse(J0061.Text).ToString
        Sql = Sql & ",J0062 =  " & Decimal.Parse(J0062.Text).ToString
        Sql = Sql & ",J0101 =  " & Decimal.Parse(J0101.Text).ToString
        Sql = Sql & ",J0102 =  " & Decimal.Parse(J0102.Text).ToString
        Sql = Sql & ",J0111 =  " & Decimal.Parse(J0111.Text).ToString
        Sql = Sql & ",J0112 =  " & Decimal.Parse(J0112.Text).ToString
        Sql = Sql & ",J0161 =  " & Decimal.Parse(J0161.Text).ToString
        Sql = Sql & ",J0162 =  " & Decimal.Parse(J0162.Text).ToString
        Sql = Sql & ",J0191 =  " & Decimal.Parse(J0191.Text).ToString
        Sql = Sql & ",J0192 =  " & Decimal.Parse(J0192.Text).ToString
        Sql = Sql & ",J0171 =  " & Decimal.Parse(J0171.Text).ToString
        Sql = Sql & ",J0172 =  " & Decimal.Parse(J0172.Text).ToString
        Sql = Sql & ",J0091 =  " & Decimal.Parse(J0091.Text).ToString
        Sql = Sql & ",J0092 =  " & Decimal.Parse(J0092.Text).ToString
        Sql = Sql & ",J0121 =  " & Decimal.Parse(J0121.Text).ToString
        Sql = Sql & ",J0122 =  " & Decimal.Parse(J0122.Text).ToString
        Sql = Sql & ",J0131 =  " & Decimal.Parse(J0131.Text).ToString
        Sql = Sql & ",J0132 =  " & Decimal.Parse(J0132.Text).ToString
        Sql = Sql & ",J0301 =  " & Decimal.Parse(J0301.Text).ToString
        Sql = Sql & ",J0302 =  " & Decimal.Parse(J0302.Text).ToString
        ' Stores the new token so that any other page still holding the old UPDCHK value no longer
        ' matches.
        Sql = Sql & ",UPDCHK = '" & gupdchk(0) & "'"
        Sql = Sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        Sql = Sql & " and " & " HCD between 001 and 299"
        ' Optimistic-lock condition: the row must still hold the value read at load or written by
        ' this page's previous save.
        Sql = Sql & " AND UPDCHK = '" & gupdchk(1) & "'"
        Sql = Sql & ";"
        Return Sql
    End Function

    ''' <summary>
    ''' The result of Data_Check is not used; errors are already reported inside it.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ﾁｪｯｸボタン.Click
        '-----------------------------------------------------------------
        '      チェックボタン押下処理
        '-----------------------------------------------------------------
        Call Data_Check()
    End Sub

    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 登録ボタン.Click
        '-----------------------------------------------------------------
        '      登録ボタン押下処理
        '-----------------------------------------------------------------
        Dim db As New OdbcDbIf                  ' ﾃﾞｰﾀﾍﾞｰｽ処理クラス
        ' Snapshot of gupdchk taken before the save, so the lock state can be restored if any step
        ' fails.
        Dim chk(2) As String                    ' 排他処理用

        chk = {String.Empty, String.Empty, String.Empty}
        Dim MethodNm As String = MethodBase.GetCurrentMethod().Name

        If Gamen_Check() = True Then
            chk(0) = gupdchk(0)         ' 更新チェック
            chk(1) = gupdchk(1)
            chk(2) = gupdchk(2)
            Try
                db.Connect("kokuho", "kokuho", "kokuho", -1)    ' ＤＢの接続
                ' Data_Update, J10更 and the reload all run on this connection inside one
                ' transaction, so a throw from any of them undoes all of them.
                db.BeginTransaction()
                Data_Update(db)
                Dim kousin As New ClsKousin(db)      ' 更新共通
                kousin.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kousin.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kousin.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kousin.J10更(0)

                ' Reloading shows the values J10更 left in the row and resets gupdchk to an empty
                ' token plus the row's current UPDCHK.
                Data_Set(db)                        ' データの再取得
                ' After the commit the back button's confirm is cleared; OnClientClick is kept in
                ' ViewState, so on the next postback 戻るボタン_Click takes the saved path instead of
                ' the delete path.
                db.CommitTransaction()
                戻るボタン.OnClientClick = ""
                JMsgBox("データ登録", "入力したデータを登録しました。")
                戻るボタン.Focus()

            Catch ex As Exception
                ' The rollback undid the row change, so the lock values from before this attempt
                ' are restored and the next save compares against the UPDCHK value the row still
                ' holds.
                gupdchk(0) = String.Empty
                gupdchk(1) = chk(1)
                gupdchk(2) = chk(2)
                Session("UpdChk") = gupdchk
                db.RollbackTransaction()
                Dim TagetIp As String = System.Web.HttpContext.Current.Request.UserHostAddress
                Dim UserAgent As String = Request.Browser.Browser & Request.Browser.Version
                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, TagetIp, UserAgent, guserid, "J10画", MethodNm, ex.Source, ex.Message))
                JMsgBox(MethodNm, ex.Message)
            Finally
                db.Disconnect()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' The file name carries the year, e.g. 2014 opens "PDF/J100000_2014.pdf".
    ''' </summary>
    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 仕様ボタン.Click
        '-----------------------------------------------------------------
        '      仕様書示
        '-----------------------------------------------------------------
        Window_Open("PDF/J100000_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub
    ''' <summary>
    ''' A locked page leaves at once; otherwise an empty OnClientClick means a save succeeded on
    ''' this page, and a non-empty one means nothing was saved.
    ''' </summary>
    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 戻るボタン.Click
        '-----------------------------------------------------------------
        '      戻るボタン押下処理
        '-----------------------------------------------------------------
        If (pm.gLock = 1) Then
            ' An empty gmenu falls back to JMENU1.aspx; the same choice is repeated at the end for
            ' the unlocked paths.
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        If 戻るボタン.OnClientClick = "" Then
            Dim jan As New ClsJan
            ' Saved path: passes this page's keys with fixed arguments to ClsJan.JS画, then writes
            ' a log entry for the input.
            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式１０", "")
        Else
            Dim db As New OdbcDbIf
            Dim SqlStr As String
            ' The delete is built first but runs only when the FLG31 lookup in 実績有無表 for the same
            ' keys returns 0.
            SqlStr = "Delete From JISY11 Where NENDO ='" & gﾈﾝﾄﾞ & "' " & "And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " " & "And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            If cm.Refer2("実績有無表", "FLG31", "NENDO ='" & gﾈﾝﾄﾞ & "' " & "And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " " & "And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                db.Connect("kokuho", "kokuho", "kokuho", -1)
                ' The connection is closed and disposed even when the delete throws; with no
                ' Catch, the exception then leaves the handler before the log entry and the
                ' redirect.
                Try
                    db.ExecuteSql5(SqlStr, -1)
                Finally
                    db.Disconnect()
                    db.Dispose()
                End Try
            End If
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式１０（キャンセル）", "")
        End If
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------
    '　　Sub Name 　　   : Window_Open　
    '　　戻り値　   　　 : なし
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub Window_Open(ByVal pName As String, Optional pTitle As String = "印刷画面")
        ' Next(99999) yields 0 to 99998; the key is then e.g. "Key00042". A random key lets two
        ' windows in one response usually register separately, because a second script with the
        ' same type and key is ignored.
        Dim objRandom As New Random
        Dim random As Integer = objRandom.Next(99999)
        Page.ClientScript.RegisterStartupScript(Me.GetType(), "Key" & random.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    ' JS SCRIPT MSG
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Only pMsg2 is cleaned: line breaks and both quote marks are removed so that it fits
        ' inside the single-quoted alert literal, e.g. "it's" becomes "its".
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        Dim script As String = "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>"
        ' The key is fixed, so only the first alert registered in a response is sent; later calls
        ' in the same request are ignored.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", script)
    End Sub
End Class
