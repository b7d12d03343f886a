' Shows one JISY10 row (DIV 03) for the session's fiscal year, prefecture and insurer as fifteen
' read-only amounts and ratios, and lets the user run a check, register the figures or go back.
' Page_Load copies the session Param into fields; on the first load Data_Set reads the row, and
' Gamen_Set formats it and keeps its UPDCHK stamp in gupdchk(1) and Session("UpdChk"). Registering
' writes the shown values back in one transaction, guarded by that stamp, then runs ClsKousin,
' rereads the row and commits. The back button either records completion or, for an unregistered
' entry, may delete the row before redirecting to the menu.
Imports System.Data.Odbc
Imports System.Web.UI.WebControls
Public Class J09004画
    Inherits System.Web.UI.Page
    '共通クラス
    Dim cm As New ClsCommon
    ''' <summary>
    ''' Working copy of the session parameters, read in Page_Load and written back to
    ''' Session("Param") by Data_Check.
    ''' </summary>
    Dim pm As ClsCommon.Param_Struct
    'ポスト値-------------------------------------------------------
    Dim guserid As String                       'ユーザーＩＤ
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer                       '都道府県番号
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                       '保険者番号
    Dim gﾈﾝｹﾞﾂ As DateTime                      '年月
    Dim gﾈﾝﾄﾞ As DateTime                       '年度
    Dim gdiv As Integer                         '集計分類区分 0=月単位,1=年単位,4=速報
    Dim gmenu As String                         'メニュー
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String

    Dim gchkkey As String

    ''' <summary>
    ''' Update-stamp slots kept in Session("UpdChk"): index 0 holds a new stamp being written, index
    ''' 1 the stamp last read or committed, which the UPDATE must match, and index 2 is only saved
    ''' and restored by 登録ボタン_Click.
    ''' </summary>
    Dim gupdchk(8) As String               'ロック制御用

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("Param") Is Nothing Then
            ' Without the session parameters nothing on the page can be keyed, so the user is sent
            ' to the login page in timeout mode.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        'ポスト値(非表示項目も含める)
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

        ' Concatenates fixed-width parts: fiscal year 2023, month 2023-04, prefecture 1, insurer 5
        ' and gdiv 0 give "2023" & "202304" & "01" & "005" & "00".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        '更新チェック
        If Not (Session("UpdChk") Is Nothing) Then
            ' Page fields start fresh on every request, so the stamps are reloaded from the
            ' session copy that Gamen_Set and the update methods keep current.
            gupdchk = Session("UpdChk")
        End If

        If Not IsPostBack Then
            'ボタン制御
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' gLock = 1 makes the page view-only: the register and check buttons are hidden and
            ' the back button leaves without the unregistered-data confirm.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            '初期処理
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
            J0511.ReadOnly = True
            J0521.ReadOnly = True
            J0531.ReadOnly = True
            J0532.ReadOnly = True
            J0533.ReadOnly = True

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
            J0511.Attributes.Add("onfocus", "this.select();")
            J0521.Attributes.Add("onfocus", "this.select();")
            J0531.Attributes.Add("onfocus", "this.select();")
            J0532.Attributes.Add("onfocus", "this.select();")
            J0533.Attributes.Add("onfocus", "this.select();")

            ' NENDO is filled but hidden; the visible heading uses GetWarekiR on the same
            ' fiscal-year date.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度" & "　　" & "療養給付費負担金対象費用額算出表（市町村（平成18年度から平成23年度分再掲））"
            ' The code is padded to two digits for display, so 5 becomes "05", and that text goes
            ' unquoted into the Refer condition as "TCD = 05".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The insurer name is looked up by HCD and TCD together, since the condition requires
            ' both.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            Label_年度１.Text = "平成24年 2月以前の"
            ' When no row matches, the boxes keep their markup text and gupdchk(1) is not taken
            ' from the database.
            Data_Set()

            'テキストボックスにフォーカス
            For Each ct In Page.Controls
                For Each ctChild In ct.Controls
                    ' The type test comes first because Visible and ReadOnly are then read
                    ' late-bound from ctChild.
                    If ctChild.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then

                        If ctChild.Visible = True And ctChild.ReadOnly = False Then
                            ctChild.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next
        End If
    End Sub
    ''' <summary>
    ''' Opens its own connection, reads the single matching row and hands it to Gamen_Set; a failure
    ''' is shown as an alert and the function returns False.
    ''' </summary>
    Private Function Data_Set() As Boolean
        '*******************************************
        'データ検索
        '*******************************************
        Dim Rd As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim MyDB As New OdbcDbIf

        Data_Set = False
        strSQL = Sql_Select_Set()

        Try
            ' データベース接続

            MyDB.Connect("kokuho", "kokuho", "kokuho")
            Rd = MyDB.ExecuteSql2(strSQL)
            ' With no matching row nothing is displayed or stamped, yet the function still returns
            ' True.
            If Rd.HasRows() Then
                Rd.Read()
                Gamen_Set(Rd)
            End If
            Data_Set = True
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            ' Rd is Nothing if ExecuteSql2 threw, hence the check before disposing; the connection
            ' is closed in every case.
            If Not Rd Is Nothing Then Rd.Dispose()
            MyDB.Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Same read as Data_Set(), but on the caller's connection and transaction; failures are logged
    ''' and rethrown so 登録ボタン_Click can roll back.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        '*******************************************
        'データ検索
        '*******************************************
        Dim Rd As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Data_Set = False
        Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
        strSQL = Sql_Select_Set()
        Try
            Rd = db.ExecuteSql2(strSQL)
            If Rd.HasRows() Then
                Rd.Read()
                Gamen_Set(Rd)
            End If
            Rd.Dispose()
            Data_Set = True
        Catch ex As Exception
            If Rd IsNot Nothing Then Rd.Dispose()
            Dim IpAddress As String = Web.HttpContext.Current.Request.UserHostAddress
            Dim Browser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, IpAddress, Browser, guserid, "J09004画", strMethodName, ex.Source, ex.Message))
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Writes the shown values under a new stamp on its own connection and transaction, showing an
    ''' alert and returning False on any failure.
    ''' </summary>
    Private Function Data_Update() As Boolean
        '*******************************************
        'データ更新
        '*******************************************
        Dim strSQL As String = ""
        Dim MyDB As New OdbcDbIf
        Dim IsDBOpen As Boolean = False

        Data_Update = False

        '更新チェック
        Dim udt As DateTime = System.DateTime.Now

        ' The 19-character stamp gets the millisecond appended padded to 3 digits and is cut to 20
        ' characters, so only the millisecond's first digit stays: 457 ms ends in "4" and 45 ms in
        ' "0". The string is always at least 20 characters long, so Substring cannot fail.
        gupdchk(0) = udt.ToString("yyyy/MM/dd HH:mm:ss") & udt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            MyDB.Connect("kokuho", "kokuho", "kokuho")
            IsDBOpen = True
            MyDB.BeginTransaction()
            strSQL = Sql_Update_Set_01()
            ' The WHERE also matches UPDCHK against gupdchk(1), so a row already re-stamped by
            ' another session is not updated; a result of 0 throws and the transaction rolls back.
            If MyDB.ExecuteSql5(strSQL) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            MyDB.CommitTransaction()
            MyDB.Disconnect()
            '更新チェック
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True
            '******************************************************
        Catch ex As Exception
            ' Rollback and disconnect only run once Connect has succeeded; a failed Connect goes
            ' straight to the alert.
            If IsDBOpen = True Then
                MyDB.RollbackTransaction()
                MyDB.Disconnect()
            End If
            JMsgBox("Data_Updatet", ex.Message)
        End Try
    End Function


    ''' <summary>
    ''' Transaction-free variant used inside 登録ボタン_Click: the caller owns connection, commit and
    ''' rollback, and any failure is logged and rethrown.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        '*******************************************
        'データ更新
        '*******************************************
        Dim strSQL As String = ""
        Data_Update = False
        Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name

        '更新チェック
        Dim udt As DateTime = System.DateTime.Now

        ' Builds the same 20-character stamp as the self-connecting overload.
        gupdchk(0) = udt.ToString("yyyy/MM/dd HH:mm:ss") & udt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            strSQL = Sql_Update_Set_01()
            ' A result of 0 here throws into the caller's Catch, which rolls back and restores the
            ' saved stamps.
            If db.ExecuteSql5(strSQL) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            '更新チェック
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True
            '******************************************************
        Catch ex As Exception
            Dim IpAddress As String = Web.HttpContext.Current.Request.UserHostAddress
            Dim Browser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, IpAddress, Browser, guserid, "J09004画", strMethodName, ex.Source, ex.Message))
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' Reruns the form's checks through ClsCheck, marks each field whose error code is flagged with
    ''' "ERR", and opens the error print page; an exception is shown as an alert.
    ''' </summary>
    Private Function Data_Check() As Boolean
        '*******************************************
        'データチェック（チェック内容リスト）
        '*******************************************
        Dim MyCk As New ClsCheck

        MyCk.Open()

        'チェッククラスへキーをセット
        MyCk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        MyCk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        MyCk.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        MyCk.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        MyCk.gdiv = gdiv
        Try
            ' Markers exist for ten of the fifteen fields; J0231, J0331 and J0531 to J0533 are
            ' never marked.
            J0211MK.Text = ""
            J0221MK.Text = ""
            J0232MK.Text = ""
            J0233MK.Text = ""
            J0311MK.Text = ""
            J0321MK.Text = ""
            J0332MK.Text = ""
            J0333MK.Text = ""
            J0511MK.Text = ""
            J0521MK.Text = ""

            ' The Exist queries below read HJERR, so these four calls must come first: clear the
            ' error and work tables, run J09004CHK, then HJERR作.
            MyCk.HJERR削()
            MyCk.HJERRW削()  'エラーワーク削除
            MyCk.J09004CHK(0)
            MyCk.HJERR作(10)

            ' Each Exist call looks in HJERR for one error code with 正誤 = '×' and marks one field;
            ' for example an EJ09413 row marks J0311.
            If MyCk.Exist(1, "EJ09409", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0211MK.Text = "ERR"
            End If
            If MyCk.Exist(1, "EJ09410", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0221MK.Text = "ERR"
            End If
            If MyCk.Exist(1, "EJ09411", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0232MK.Text = "ERR"
            End If
            If MyCk.Exist(1, "EJ09412", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0233MK.Text = "ERR"
            End If
            If MyCk.Exist(1, "EJ09413", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0311MK.Text = "ERR"
            End If
            If MyCk.Exist(1, "EJ09414", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0321MK.Text = "ERR"
            End If

            If MyCk.Exist(1, "EJ09415", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0332MK.Text = "ERR"
            End If
            If MyCk.Exist(1, "EJ09416", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0333MK.Text = "ERR"
            End If
            If MyCk.Exist(1, "EJ09421", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0511MK.Text = "ERR"
            End If
            If MyCk.Exist(1, "EJ09422", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0521MK.Text = "ERR"
            End If

            'フラグセット
            pm.gikbn1 = 2
            Session("Param") = pm
            ' The error list opens in a separate window through a startup script.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            Data_Check = True
        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Close runs even after a failed check, but Open is outside the Try, so an Open
            ' failure is not caught here.
            MyCk.Close()
        End Try
    End Function
    ''' <summary>
    ''' Builds the SELECT for the single JISY10 row; every column gets a tb1_ alias, which is the
    ''' name Gamen_Set reads.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        '===================================================
        'データセット用SQL文作成
        '===================================================
        Sql_Select_Set = ""

        Sql_Select_Set = "select "
        Sql_Select_Set &= " tb1.NENDO as tb1_NENDO"
        Sql_Select_Set &= ",tb1.TCD as tb1_TCD"
        Sql_Select_Set &= ",tb1.HCD as tb1_HCD"
        Sql_Select_Set &= ",tb1.J0211 as tb1_J0211"
        Sql_Select_Set &= ",tb1.J0221 as tb1_J0221"
        Sql_Select_Set &= ",tb1.J0231 as tb1_J0231"
        Sql_Select_Set &= ",tb1.J0232 as tb1_J0232"
        Sql_Select_Set &= ",tb1.J0233 as tb1_J0233"
        Sql_Select_Set &= ",tb1.J0311 as tb1_J0311"
        Sql_Select_Set &= ",tb1.J0321 as tb1_J0321"
        Sql_Select_Set &= ",tb1.J0331 as tb1_J0331"
        Sql_Select_Set &= ",tb1.J0332 as tb1_J0332"
        Sql_Select_Set &= ",tb1.J0333 as tb1_J0333"
        Sql_Select_Set &= ",tb1.J0511 as tb1_J0511"
        Sql_Select_Set &= ",tb1.J0521 as tb1_J0521"
        Sql_Select_Set &= ",tb1.J0531 as tb1_J0531"
        Sql_Select_Set &= ",tb1.J0532 as tb1_J0532"
        Sql_Select_Set &= ",tb1.J0533 as tb1_J0533"

        Sql_Select_Set &= ",tb1.UPDCHK as tb1_UPDCHK"
        Sql_Select_Set &= " from JISY10 as tb1"

        ' The key matches Sql_Update_Set_01: NENDO as quoted text, TCD and HCD unpadded, HCD
        ' within 1 to 299, DIV 03; e.g. TCD 13 and HCD 5 give "tb1.TCD = 13 and tb1.HCD = 5".
        Sql_Select_Set &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " and  tb1.HCD between 001 and 299  and  tb1.DIV = 03"
        Sql_Select_Set &= ";"
    End Function
    ''' <summary>
    ''' Formats each column for display and records the row's update stamp; NULL columns show as
    ''' "0".
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean
        '*******************************************
        '画面表示（データセット）
        '*******************************************
        J0211.Text = IIf(IsDBNull(Rd("tb1_J0211")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0211")), "0")
        J0221.Text = IIf(IsDBNull(Rd("tb1_J0221")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0221")), "0")
        J0231.Text = IIf(IsDBNull(Rd("tb1_J0231")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0231")), "0")
        ' J0232, J0332 and J0532 are ratios shown with eight decimals, so 0.5 becomes
        ' "0.50000000".
        J0232.Text = IIf(IsDBNull(Rd("tb1_J0232")) = False, String.Format("{0:###0.00000000}", Rd("tb1_J0232")), "0")
        J0233.Text = IIf(IsDBNull(Rd("tb1_J0233")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0233")), "0")
        J0311.Text = IIf(IsDBNull(Rd("tb1_J0311")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0311")), "0")
        J0321.Text = IIf(IsDBNull(Rd("tb1_J0321")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0321")), "0")
        J0331.Text = IIf(IsDBNull(Rd("tb1_J0331")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0331")), "0")
        J0332.Text = IIf(IsDBNull(Rd("tb1_J0332")) = False, String.Format("{0:###0.00000000}", Rd("tb1_J0332")), "0")
        J0333.Text = IIf(IsDBNull(Rd("tb1_J0333")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0333")), "0")
        J0511.Text = IIf(IsDBNull(Rd("tb1_J0511")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0511")), "0")
        J0521.Text = IIf(IsDBNull(Rd("tb1_J0521")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0521")), "0")
        J0531.Text = IIf(IsDBNull(Rd("tb1_J0531")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0531")), "0")
        J0532.Text = IIf(IsDBNull(Rd("tb1_J0532")) = False, String.Format("{0:###0.00000000}", Rd("tb1_J0532")), "0")
        J0533.Text = IIf(IsDBNull(Rd("tb1_J0533")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0533")), "0")

        '更新チェック
        gupdchk(0) = ""
        ' Clears any pending stamp and keeps the row's UPDCHK as the value the next UPDATE must
        ' match.
        gupdchk(1) = Rd("tb1_UPDCHK")
        Session("UpdChk") = gupdchk


        Gamen_Set = True
    End Function
    ''' <summary>
    ''' Returns True unless errSw is nonzero, in which case it alerts and moves focus to errCtl;
    ''' 登録ボタン_Click stops when it returns False.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        '******************************************************
        '入力チェック
        '******************************************************
        Dim errSw As Integer = 0
        Dim errCtl As TextBox = Nothing

        '******************************************************
        'フォーカス設定
        '******************************************************
        If errSw <> 0 Then

            JMsgBox("データチェック", "入力内容を確認して下さい。")
            errCtl.Focus()
            Gamen_Check = False
        Else
            Gamen_Check = True
        End If

    End Function

    ''' <summary>
    ''' Builds the guarded UPDATE from the text boxes; it must run after gupdchk(0) holds the new
    ''' stamp, which it writes into UPDCHK.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Sql_Update_Set_01 = "UPDATE JISY10 SET "
        ' The boxes are read-only, so their text is what Gamen_Set wrote; Decimal.Parse accepts
        ' its group separators, turning "1,234,567" back into 1234567, and throws on text it
        ' cannot parse.
        Sql_Update_Set_01 &= " J0211 =  " & Decimal.Parse(J0211.Text).ToString()
        Sql_Update_Set_01 &= ",J0221 =  " & Decimal.Parse(J0221.Text).ToString()
        Sql_Update_Set_01 &= ",J0231 =  " & Decimal.Parse(J0231.Text).ToString()
        Sql_Update_Set_01 &= ",J0232 =  " & Decimal.Parse(J0232.Text).ToString()

        Sql_Update_Set_01 &= ",J0233 =  " & Decimal.Parse(J0233.Text).ToString()
        Sql_Update_Set_01 &= ",J0311 =  " & Decimal.Parse(J0311.Text).ToString()
        Sql_Update_Set_01 &= ",J0321 =  " & Decimal.Parse(J0321.Text).ToString()
        Sql_Update_Set_01 &= ",J0331 =  " & Decimal.Parse(J0331.Text).ToString()
        Sql_Update_Set_01 &= ",J0332 =  " & Decimal.Parse(J0332.Text).ToString()
        Sql_Update_Set_01 &= ",J0333 =  " & Decimal.Parse(J0333.Text).ToString()
        Sql_Update_Set_01 &= ",J0511 =  " & Decimal.Parse(J0511.Text).ToString()
        Sql_Update_Set_01 &= ",J0521 =  " & Decimal.Parse(J0521.Text).ToString()
        Sql_Update_Set_01 &= ",J0531 =  " & Decimal.Parse(J0531.Text).ToString()
        Sql_Update_Set_01 &= ",J0532 =  " & Decimal.Parse(J0532.Text).ToString()
        Sql_Update_Set_01 &= ",J0533 =  " & Decimal.Parse(J0533.Text).ToString()
        Sql_Update_Set_01 &= ",UPDCHK = '" & gupdchk(0) & "'"
        Sql_Update_Set_01 &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'  and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " and  HCD between 001 and 299  and  DIV = 03"
        ' Only the row still carrying the stamp this page last read is updated.
        Sql_Update_Set_01 &= " AND UPDCHK = '" & gupdchk(1) & "';"

    End Function
#Region "         ＊＊＊＊＊　ボタンイベント　＊＊＊＊＊         "


    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()
    End Sub

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        '******************************************************
        'クリック処理（登録）
        '******************************************************
        Dim db As New OdbcDbIf
        ' Copies the three stamp slots so a failed registration can put the session back to its
        ' state before the attempt.
        Dim SAVE_UPDCHK() As String = {String.Empty, String.Empty, String.Empty}
        Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod().Name
        If Gamen_Check() = False Then Exit Sub

        '******************************************************
        'データ更新処理
        '******************************************************
        SAVE_UPDCHK(0) = gupdchk(0)
        SAVE_UPDCHK(1) = gupdchk(1)
        SAVE_UPDCHK(2) = gupdchk(2)

        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            db.BeginTransaction()
            ' Data_Update throws when UPDCHK no longer matches, so the back button's confirm is
            ' cleared only after the commit. An empty OnClientClick is what 戻るボタン_Click
            ' takes as "registered".
            Data_Update(db)
            Dim ku As New ClsKousin(db)
            ku.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            ku.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ku.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ku.J09004更(0)
            ' Rereads the row inside the same transaction, so the boxes show the stored values and
            ' gupdchk(1) takes the UPDCHK now in the row.
            Data_Set(db)
            db.CommitTransaction()
            戻るボタン.OnClientClick = ""
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        Catch ex As Exception
            ' The pending stamp is dropped and the earlier expected stamp restored, so a retry
            ' matches the unchanged row after rollback.
            gupdchk(0) = String.Empty
            gupdchk(1) = SAVE_UPDCHK(1)
            gupdchk(2) = SAVE_UPDCHK(2)
            Session("UpdChk") = gupdchk

            db.RollbackTransaction()
            Dim IpAddress As String = Web.HttpContext.Current.Request.UserHostAddress
            Dim Browser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, IpAddress, Browser, guserid, "J09004画", strMethodName, ex.Source, ex.Message))
            JMsgBox(strMethodName, ex.Message)
        Finally
            db.Disconnect()
        End Try
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' Opens the fiscal year's PDF, e.g. a 2023 fiscal year opens "PDF/J090004_2023.pdf".
        Window_Open("PDF/J090004_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub

    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        '******************************************************
        'クリック処理(戻る)
        '******************************************************
        If pm.gLock = 1 Then
            ' Response.Redirect ends the response, so in view-only mode none of the code below
            ' runs.
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If


        ' OnClientClick is kept in ViewState, so it is empty here only after a successful
        ' registration on this page.
        If 戻るボタン.OnClientClick = "" Then
            Dim ck As New ClsJan
            ' Records the registered state through ClsJan, then logs the input as done.
            ck.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式９（４）", "")
        Else
            Dim MyDb As New OdbcDbIf
            Dim str As String = "Delete From JISY10 " & "Where NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = 03 " & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ &
                                " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' The JISY10 row is deleted only when FLG88 for this year, prefecture and insurer in
            ' 実績有無表 equals 0; otherwise it stays.
            If cm.Refer2("実績有無表", "FLG88", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                MyDb.Connect("kokuho", "kokuho", "kokuho")
                Try
                    MyDb.ExecuteSql5(str)
                Finally
                    MyDb.Disconnect()
                    MyDb.Dispose()
                End Try
            End If

            ' The cancellation is logged whether or not the row was deleted.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式９（４）（キャンセル）", "")
        End If
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub
#End Region
#Region "画面制御"
    ''' <summary>
    ''' Opens pName in a 900×750 popup via a startup script; the random key (0 to 99998, padded to
    ''' five digits) keeps separate calls from being merged under one key.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional pTitle As String = "印刷画面")
        Dim Ran As New Random
        Dim str_Rnd As Integer = Ran.Next(99999)
        ClientScript.RegisterStartupScript _
        (Me.GetType(), "Key" & str_Rnd.ToString("00000"), _
        "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub
    ''' <summary>
    ''' Shows a browser alert of pMsg1, a line break, and pMsg2; pMsg2 loses CR, LF and both quote
    ''' marks so it cannot end the JavaScript string early.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        'サーバーコントロールを使えばMsgBoxと同じ
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key is always "Mess1", so within one request only the first registered alert is
        ' emitted.
        ClientScript.RegisterClientScriptBlock(
        Me.GetType(), "Mess1",
        "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>"
        )
    End Sub
#End Region

End Class
