' Shows and edits one pair of rows from JISY07011 and JISY07012. The pair is joined on NENDO, TCD
' and HCD, keyed by the session's gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, with DIV 1. Page_Load
' refills the fields from Session("Param") on every request, and fills the boxes once through
' Data_Set and Gamen_Set. Registering validates the two editable totals, then updates both tables,
' runs ClsKousin and re-reads the row, all in one transaction. The UPDCHK stamps in gupdchk, kept
' in Session("UpdChk") between requests, make an update fail when its row changed after it was
' read.
Imports System.Web.UI
Imports System.Web.UI.WebControls

''' <summary>
''' A new instance serves each request, so the g fields below are refilled in Page_Load every time;
''' only Session and view state carry values between postbacks.
''' </summary>
Public Class J06012画
    Inherits System.Web.UI.Page

    'セッション処理
    Dim guserid As String           'ユーザーＩＤ
    ''' <summary>
    ''' Part of the row key in every SELECT, UPDATE and DELETE built here, concatenated as a bare
    ''' number, so 5 appears as TCD = 5.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer        '統一file項目 都道府県   ： 2008.04.22
    ''' <summary>
    ''' Also a row key. Sql_Select_Set and both update statements further require it to lie between
    ''' 300 and 887, so any other value matches no row.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer           '統一file項目 保険者     ： 2008.04.22
    ''' <summary>
    ''' Used only to build gchkkey and handed to ClsCheck; no SQL on this page filters on it.
    ''' </summary>
    Dim gﾈﾝｹﾞﾂ As Date              '統一file項目 処理date年月
    ''' <summary>
    ''' Matched against NENDO as quoted text made by VB's Date-to-String conversion, which follows
    ''' the current culture. Its year also picks the PDF file and feeds the era labels.
    ''' </summary>
    Dim gﾈﾝﾄﾞ As Date               '年度　P1 20160519
    ''' <summary>
    ''' Handed to ClsCheck only; every SQL statement on this page filters on DIV = 01 whatever this
    ''' holds.
    ''' </summary>
    Dim gdiv As Integer             '01:国費 02:府繰 03:府補
    ''' <summary>
    ''' Redirect target of the back button; when empty, the user is sent to JMENU1.aspx instead.
    ''' </summary>
    Dim gmenu As String

    Dim gikbn1, gikbn2, gikbn3 As Integer
    Dim gskbn1, gskbn2, gskbn3 As String

    Dim gchkkey As String           '国保・後期用年月日キー

    ''' <summary>
    ''' Nine slots, of which this page uses indices 0 to 2. Slot 0 holds the stamp being written by
    ''' the current update, slot 1 the UPDCHK last read from JISY07011, and slot 2 the one from
    ''' JISY07012. The whole array is replaced by Session("UpdChk") on each request when that entry
    ''' exists.
    ''' </summary>
    Dim gupdchk(8) As String        '更新チェック用
    Dim cm As New ClsCommon()
    ''' <summary>
    ''' Replaced by the Param_Struct from Session("Param") on each request; Data_Check writes it
    ''' back after changing gikbn1.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct()
    ''' <summary>
    ''' Runs on every request before any button handler, so the fields and gupdchk are loaded before
    ''' those handlers use them. The controls are only set up and filled on the first, non-postback
    ''' request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'ユーザーID等の取得
        If Session("Param") Is Nothing Then
            ' Response.Redirect with one argument ends the response, so nothing below runs when
            ' the session parameter is missing.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' The struct read here is the same one Data_Check later stores back with gikbn1
            ' changed.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        guserid = pm.guserid                                        'ログインユーザーＩＤ
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                    '統一file項目 都道府県  ： 2008.04.22
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                          '統一file項目 保険者    ： 2008.04.22
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                                          '統一file項目 処理date年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                                             '年度　P1 20160519
        gdiv = pm.gdiv                                              '01:国費 02:府繰 03:府補
        gmenu = pm.gmenu

        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        ' Concatenates the four-digit year of gﾈﾝﾄﾞ, the year and month of gﾈﾝｹﾞﾂ, two-digit
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, three-digit gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and two-digit gdiv. With codes 27, 5 and 1, the
        ' ten date digits are followed by 2700501.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Loaded on postbacks too, so the stamps Gamen_Set stored on the first request are the
        ' ones the UPDATE statements compare against.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If
        ' ASP.NET keeps the texts, attributes and flags set here in view state, so this setup runs
        ' only once per page visit.
        If Not IsPostBack Then

            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            'データがロックされていたら
            If pm.gLock = 1 Then
                '登録ボタン、ﾁｪｯｸﾎﾞﾀﾝ等使用不可
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If


            '年度表示
            NENDO.Visible = False

            ' Of the J boxes, only J2191 and J3191 stay editable. The rest keep the text Gamen_Set
            ' wrote, which the update statements parse back into numbers.
            J2021.ReadOnly = True
            J2031.ReadOnly = True
            J204001.ReadOnly = True
            J204101.ReadOnly = True
            J204401.ReadOnly = True
            J204501.ReadOnly = True
            J204002.ReadOnly = True
            J204102.ReadOnly = True
            J204402.ReadOnly = True
            J204502.ReadOnly = True
            J204003.ReadOnly = True
            J204103.ReadOnly = True
            J204403.ReadOnly = True
            J204503.ReadOnly = True
            J204004.ReadOnly = True
            J204104.ReadOnly = True
            J204404.ReadOnly = True
            J204504.ReadOnly = True
            J204005.ReadOnly = True
            J204105.ReadOnly = True
            J204405.ReadOnly = True
            J204505.ReadOnly = True
            J204006.ReadOnly = True
            J204106.ReadOnly = True
            J204406.ReadOnly = True
            J204506.ReadOnly = True
            J204007.ReadOnly = True
            J204107.ReadOnly = True
            J204407.ReadOnly = True
            J204507.ReadOnly = True
            J2201.ReadOnly = True
            J2205.ReadOnly = True
            J2211.ReadOnly = True
            J2215.ReadOnly = True
            J3021.ReadOnly = True
            J3031.ReadOnly = True
            J304001.ReadOnly = True
            J304101.ReadOnly = True
            J304401.ReadOnly = True
            J304501.ReadOnly = True
            J304002.ReadOnly = True
            J304102.ReadOnly = True
            J304402.ReadOnly = True
            J304502.ReadOnly = True
            J304003.ReadOnly = True
            J304103.ReadOnly = True
            J304403.ReadOnly = True
            J304503.ReadOnly = True
            J304004.ReadOnly = True
            J304104.ReadOnly = True
            J304404.ReadOnly = True
            J304504.ReadOnly = True
            J304005.ReadOnly = True
            J304105.ReadOnly = True
            J304405.ReadOnly = True
            J304505.ReadOnly = True
            J304006.ReadOnly = True
            J304106.ReadOnly = True
            J304406.ReadOnly = True
            J304506.ReadOnly = True
            J304007.ReadOnly = True
            J304107.ReadOnly = True
            J304407.ReadOnly = True
            J304507.ReadOnly = True
            J3201.ReadOnly = True
            J3205.ReadOnly = True
            J3211.ReadOnly = True
            J3215.ReadOnly = True
            J5211.ReadOnly = True
            J5215.ReadOnly = True
            J5191.ReadOnly = True

            'テキストボックスの設定
            Text006.Attributes.Add("onfocus", "this.select();")
            ' Selecting the whole content on focus lets a typed value replace a formatted one such
            ' as 1,234, rather than being inserted into it.
            J2021.Attributes.Add("onfocus", "this.select();")
            J2031.Attributes.Add("onfocus", "this.select();")
            J204001.Attributes.Add("onfocus", "this.select();")
            J204101.Attributes.Add("onfocus", "this.select();")
            J204401.Attributes.Add("onfocus", "this.select();")
            J204501.Attributes.Add("onfocus", "this.select();")
            J204002.Attributes.Add("onfocus", "this.select();")
            J204102.Attributes.Add("onfocus", "this.select();")
            J204402.Attributes.Add("onfocus", "this.select();")
            J204502.Attributes.Add("onfocus", "this.select();")
            J204003.Attributes.Add("onfocus", "this.select();")
            J204103.Attributes.Add("onfocus", "this.select();")
            J204403.Attributes.Add("onfocus", "this.select();")
            J204503.Attributes.Add("onfocus", "this.select();")
            J204004.Attributes.Add("onfocus", "this.select();")
            J204104.Attributes.Add("onfocus", "this.select();")
            J204404.Attributes.Add("onfocus", "this.select();")
            J204504.Attributes.Add("onfocus", "this.select();")
            J204005.Attributes.Add("onfocus", "this.select();")
            J204105.Attributes.Add("onfocus", "this.select();")
            J204405.Attributes.Add("onfocus", "this.select();")
            J204505.Attributes.Add("onfocus", "this.select();")
            J204006.Attributes.Add("onfocus", "this.select();")
            J204106.Attributes.Add("onfocus", "this.select();")
            J204406.Attributes.Add("onfocus", "this.select();")
            J204506.Attributes.Add("onfocus", "this.select();")
            J204007.Attributes.Add("onfocus", "this.select();")
            J204107.Attributes.Add("onfocus", "this.select();")
            J204407.Attributes.Add("onfocus", "this.select();")
            J204507.Attributes.Add("onfocus", "this.select();")
            J2201.Attributes.Add("onfocus", "this.select();")
            J2205.Attributes.Add("onfocus", "this.select();")
            J2211.Attributes.Add("onfocus", "this.select();")
            J2215.Attributes.Add("onfocus", "this.select();")
            Text008.Attributes.Add("onfocus", "this.select();")
            J3021.Attributes.Add("onfocus", "this.select();")
            J3031.Attributes.Add("onfocus", "this.select();")
            J304001.Attributes.Add("onfocus", "this.select();")
            J304101.Attributes.Add("onfocus", "this.select();")
            J304401.Attributes.Add("onfocus", "this.select();")
            J304501.Attributes.Add("onfocus", "this.select();")
            J304002.Attributes.Add("onfocus", "this.select();")
            J304102.Attributes.Add("onfocus", "this.select();")
            J304402.Attributes.Add("onfocus", "this.select();")
            J304502.Attributes.Add("onfocus", "this.select();")
            J304003.Attributes.Add("onfocus", "this.select();")
            J304103.Attributes.Add("onfocus", "this.select();")
            J304403.Attributes.Add("onfocus", "this.select();")
            J304503.Attributes.Add("onfocus", "this.select();")
            J304004.Attributes.Add("onfocus", "this.select();")
            J304104.Attributes.Add("onfocus", "this.select();")
            J304404.Attributes.Add("onfocus", "this.select();")
            J304504.Attributes.Add("onfocus", "this.select();")
            J304005.Attributes.Add("onfocus", "this.select();")
            J304105.Attributes.Add("onfocus", "this.select();")
            J304405.Attributes.Add("onfocus", "this.select();")
            J304505.Attributes.Add("onfocus", "this.select();")
            J304006.Attributes.Add("onfocus", "this.select();")
            J304106.Attributes.Add("onfocus", "this.select();")
            J304406.Attributes.Add("onfocus", "this.select();")
            J304506.Attributes.Add("onfocus", "this.select();")
            J304007.Attributes.Add("onfocus", "this.select();")
            J304107.Attributes.Add("onfocus", "this.select();")
            J304407.Attributes.Add("onfocus", "this.select();")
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
            Text009.Attributes.Add("onfocus", "this.select();")


            ' cm.GetWareki receives the yyyyMMdd text of gﾈﾝﾄﾞ; the label is filled but stays
            ' hidden.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　国民健康保険組合療養給付費補助金対象費用額内訳表（従来分）"

            ' Formats 5 as "05"; the same text is placed unquoted in the cm.Refer condition,
            ' giving TCD = 05.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            ' Formats 5 as "005"; the lookup then filters by both HCD and TCD.
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ' Runs after the labels and ReadOnly flags are set; it fills the boxes and stores the
            ' UPDCHK stamps in Session. When no joined row exists, the boxes keep their markup
            ' values and gupdchk stays as loaded.
            Call Data_Set()

            '1つめのテキストボックスにフォーカスをセットする
            For Each oControl As Object In Page.Controls
                ' Only direct children of the top-level page controls are searched, so a box
                ' nested deeper is not found. The full type name is compared first, and AndAlso
                ' ensures the late-bound Visible and ReadOnly are read only on a TextBox. Exit For
                ' ends the inner loop only; the outer loop goes on to the next top-level control.
                For Each oobj As Object In oControl.Controls
                    If oobj.GetType().ToString() = "System.Web.UI.WebControls.TextBox" AndAlso (oobj.Visible = True And oobj.ReadOnly = False) Then
                        oobj.Focus()
                        Exit For
                    End If
                Next
            Next

        End If

    End Sub

    ''' <summary>
    ''' Opens its own connection, reads the first row of Sql_Select_Set and passes it to Gamen_Set.
    ''' Returns True when the query ran, whether or not a row came back. On any exception it shows
    ''' the message through JMsgBox and returns False; Finally releases the connection and reader on
    ''' both paths.
    ''' </summary>
    Private Function Data_Set() As Boolean
        'データ取得
        Dim Rd As Odbc.OdbcDataReader = Nothing
        Dim sSql As String = ""                 'SQL
        Dim db_bunseki As New OdbcDbIf
        Dim rtn As Boolean = False

        sSql = Sql_Select_Set()

        Try

            db_bunseki.Connect("kokuho", "kokuho", "kokuho", -1)
            Rd = db_bunseki.ExecuteSql2(sSql, -1)
            ' Only the first row is read; when there is none, the boxes and gupdchk are left
            ' untouched.
            If Rd.HasRows Then
                Rd.Read()
                Gamen_Set(Rd)
            End If
            rtn = True

        Catch ex As Exception
            ' Shown to the user rather than rethrown, so Page_Load carries on and the page still
            ' renders.
            JMsgBox("Data_Set", ex.Message)
        Finally
            db_bunseki.Disconnect()
            If Rd IsNot Nothing Then Rd.Dispose()
        End Try

        Return rtn

    End Function

    ''' <summary>
    ''' Runs the same query on the caller's connection, so inside 登録ボタン_Click it sees the rows just
    ''' updated in the still-open transaction. It refreshes the boxes and gupdchk(1) and gupdchk(2)
    ''' with the new UPDCHK values. Unlike the other overload, it logs and rethrows errors, leaving
    ''' the rollback to the caller.
    ''' </summary>
    Private Function Data_Set(db As OdbcDbIf) As Boolean
        'データ取得
        Dim Rd As Odbc.OdbcDataReader = Nothing
        Dim sSql As String = ""                 'SQL
        Dim rtn As Boolean = False
        ' The method name goes into the log line as its title.
        Dim Title As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        sSql = Sql_Select_Set()

        Try

            Rd = db.ExecuteSql2(sSql, -1)
            ' When no row matches, Gamen_Set is not called and gupdchk keeps the stamps
            ' Data_Update put there.
            If Rd.HasRows Then
                Rd.Read()
                Gamen_Set(Rd)
            End If
            ' Disposed here because the connection stays open for the caller, who commits on it
            ' next.
            Rd.Dispose()
            rtn = True

        Catch ex As Exception
            If Rd IsNot Nothing Then Rd.Dispose()
            Dim usr_ipadr As String = System.Web.HttpContext.Current.Request.UserHostAddress()
            Dim usr_browser As String = Me.Request.Browser.Browser & Me.Request.Browser.Version
            ' The format receives address, browser name and version, user, page name, method
            ' title, exception source and message, in that order.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, usr_ipadr, usr_browser, guserid, "J06012画", Title, ex.Source, ex.Message))
            ' Rethrown so 登録ボタン_Click restores gupdchk and rolls the transaction back.
            Throw ex
        End Try

        Return rtn
    End Function


    '登録更新
    Private Function Data_Update() As Boolean
        Dim sSql As String = ""                 'SQL
        Dim db_bunseki As New OdbcDbIf
        Dim wTran As Boolean = False
        Dim rtn As Boolean = False
        Dim wNow As Date = Date.Now

        gupdchk(0) = wNow.ToString("yyyy/MM/dd HH:mm:ss") & wNow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)            '更新チェック用

        Try
            db_bunseki.Connect("kokuho", "kokuho", "kokuho", -1)
            wTran = True
            db_bunseki.BeginTransaction()

            sSql = Sql_Update_Set_01()
            If db_bunseki.ExecuteSql5(sSql, -1) = 0 Then
                '更新0件の場合エラー
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            sSql = Sql_Update_Set_02()
            If db_bunseki.ExecuteSql5(sSql, -1) = 0 Then
                '更新0件の場合エラー
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            db_bunseki.CommitTransaction()
            db_bunseki.Disconnect()

            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk
            rtn = True

        Catch ex As Exception
            If wTran = True Then
                db_bunseki.RollbackTransaction()
                db_bunseki.Disconnect()
            End If
            JMsgBox("Data_Updatet", ex.Message)
        End Try

        Return rtn

    End Function
    ''' <summary>
    ''' Writes both tables on the caller's connection and transaction. A fresh stamp is made first
    ''' because both UPDATE statements embed gupdchk(0) as the new UPDCHK, and gupdchk(1) or
    ''' gupdchk(2) as the value the row must still hold. A zero count from either statement means no
    ''' row matched, because another session changed the stamp or the row is gone; it becomes an
    ''' exception so the caller rolls back both.
    ''' </summary>
    Private Function Data_Update(db As OdbcDbIf) As Boolean
        Dim sSql As String = ""
        Dim rtn As Boolean = False
        Dim wTitle As String = System.Reflection.MethodBase.GetCurrentMethod().Name    'この関数名
        Dim wNow As Date = Date.Now
        ' The pattern yields 19 characters and the milliseconds add three. Cutting to 20 keeps
        ' only the first millisecond digit, so 456 ms contributes 4, and two updates within the
        ' same tenth of a second get the same stamp.
        gupdchk(0) = wNow.ToString("yyyy/MM/dd HH:mm:ss") & wNow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            sSql = Sql_Update_Set_01()
            If db.ExecuteSql5(sSql, -1) = 0 Then
                '更新0件の場合エラー
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Runs only after the first table succeeded; if it affects no row, the exception also
            ' undoes the first update once the caller rolls back.
            sSql = Sql_Update_Set_02()
            If db.ExecuteSql5(sSql, -1) = 0 Then
                '更新0件の場合エラー
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The new stamp becomes the expected value for the next registration. Session is
            ' updated here, before the caller commits, which is why the caller keeps a backup.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk
            rtn = True

        Catch ex As Exception
            Dim usr_ipadr As String = System.Web.HttpContext.Current.Request.UserHostAddress()
            Dim usr_browser As String = Me.Request.Browser.Browser & Me.Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, usr_ipadr, usr_browser, guserid, "J06012画", wTitle, ex.Source, ex.Message))
            ' Rethrown so the caller restores gupdchk and rolls back.
            Throw ex
        End Try

        Return rtn

    End Function

    '入力チェック
    Private Function Data_Check() As Boolean
        ' Starts as False, so an exception caught below returns False; the normal path returns
        ' True even when error codes were found.
        Data_Check = False

        Dim objCheck As New ClsCheck

        ' The session values are copied onto the checker before the Try, and Close in Finally
        ' releases it on both the normal and the error path.
        objCheck.Open()
        objCheck.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ             '統一file項目  都道府県 　　　外部変数    
        objCheck.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                   '統一file項目 保険者 　　　外部変数    
        objCheck.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ                             '統一file項目 処理date 　　　外部変数    
        objCheck.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ                             '統一file項目 処理date 　　　外部変数    
        objCheck.gdiv = gdiv                                '01:国費 02:府繰 03:府補

        Dim errSet As TextBox = Nothing

        Try
            'エラーメッセージ初期化
            J5211MK.Text = ""
            J5191MK.Text = ""
            errSet = Nothing    'グローバル変数のリセット

            ' The clearing calls come before J06012CHK(0) and HJERR作(3), so the Exist lookups
            ' below are made after this run's check.
            objCheck.HJERR削()       'エラーワークのデータを削除
            objCheck.HJERRW削()      'エラーワークのデータを削除

            '第一条単位チェック
            objCheck.J06012CHK(0)

            'エラーデータ（JHERR)⇒エラーデータワーク(JHERRW)移動
            objCheck.HJERR作(3)         'この処理の件数

            ' Each Exist call looks for one error code in HJERR under the given 正誤 condition;
            ' EJ61201 and EJ61202 mark their box "CHK".
            If objCheck.Exist(1, "EJ61201", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J5211MK.Text = "CHK"
            End If


            If objCheck.Exist(1, "EJ61202", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J5191MK.Text = "CHK"
            End If


            ' Tested after EJ61202, so when both codes are present J5191MK ends as "ERR", not
            ' "CHK".
            If objCheck.Exist(1, "EJ61203", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J5191MK.Text = "ERR"
            End If

            'フォーカスセット
            If Not errSet Is Nothing Then
                errSet.Focus()
            End If

            ' Stored in Session("Param") before the window is requested, so the value is already
            ' in Session when that window's request arrives.
            pm.gikbn1 = 2
            Session("Param") = pm

            'エラーリスト画面へ（パラメータにデータパス渡す）
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ' Returns True even when markers were set; ﾁｪｯｸボタン_Click ignores the result.
            Return True

        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
        Finally
            objCheck.Close()
        End Try

    End Function

    'データセットSQL
    Private Function Sql_Select_Set() As String
        ' Builds one SELECT that inner-joins JISY07011 as tb1 and JISY07012 as tb2 on NENDO, TCD,
        ' HCD and DIV, so a row comes back only when both tables hold the key. Each column is
        ' aliased with its table prefix, as tb1_J2021, and Gamen_Set reads these aliases. The
        ' UPDCHK of both tables is selected for the concurrency check.
        Sql_Select_Set = ""
        Sql_Select_Set = "select "
        Sql_Select_Set = Sql_Select_Set & " tb1.NENDO as tb1_NENDO"
        Sql_Select_Set = Sql_Select_Set & ",tb1.TCD as tb1_TCD"
        Sql_Select_Set = Sql_Select_Set & ",tb1.HCD as tb1_HCD"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204001 as tb1_J204001"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204002 as tb1_J204002"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204003 as tb1_J204003"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204004 as tb1_J204004"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204005 as tb1_J204005"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204006 as tb1_J204006"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204007 as tb1_J204007"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204101 as tb1_J204101"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204102 as tb1_J204102"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204103 as tb1_J204103"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204104 as tb1_J204104"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204105 as tb1_J204105"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204106 as tb1_J204106"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204107 as tb1_J204107"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204401 as tb1_J204401"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204402 as tb1_J204402"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204403 as tb1_J204403"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204404 as tb1_J204404"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204405 as tb1_J204405"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204406 as tb1_J204406"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204407 as tb1_J204407"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204501 as tb1_J204501"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204502 as tb1_J204502"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204503 as tb1_J204503"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204504 as tb1_J204504"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204505 as tb1_J204505"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204506 as tb1_J204506"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J204507 as tb1_J204507"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J2021 as tb1_J2021"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J2031 as tb1_J2031"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J2201 as tb1_J2201"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J2205 as tb1_J2205"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J2211 as tb1_J2211"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J2215 as tb1_J2215"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3191 as tb2_J3191"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304001 as tb2_J304001"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304002 as tb2_J304002"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304003 as tb2_J304003"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304004 as tb2_J304004"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304005 as tb2_J304005"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304006 as tb2_J304006"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304007 as tb2_J304007"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304101 as tb2_J304101"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304102 as tb2_J304102"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304103 as tb2_J304103"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304104 as tb2_J304104"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304105 as tb2_J304105"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304106 as tb2_J304106"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304107 as tb2_J304107"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304401 as tb2_J304401"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304402 as tb2_J304402"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304403 as tb2_J304403"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304404 as tb2_J304404"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304405 as tb2_J304405"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304406 as tb2_J304406"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304407 as tb2_J304407"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304501 as tb2_J304501"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304502 as tb2_J304502"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304503 as tb2_J304503"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304504 as tb2_J304504"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304505 as tb2_J304505"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304506 as tb2_J304506"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J304507 as tb2_J304507"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J2191 as tb2_J2191"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3021 as tb2_J3021"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3031 as tb2_J3031"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3201 as tb2_J3201"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3205 as tb2_J3205"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3211 as tb2_J3211"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J3215 as tb2_J3215"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J5211 as tb2_J5211"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J5215 as tb2_J5215"
        Sql_Select_Set = Sql_Select_Set & ",tb2.J5191 as tb2_J5191"

        Sql_Select_Set = Sql_Select_Set & ",tb1.UPDCHK as tb1_UPDCHK"
        Sql_Select_Set = Sql_Select_Set & ",tb2.UPDCHK as tb2_UPDCHK"
        Sql_Select_Set = Sql_Select_Set & " from JISY07011 as tb1"
        Sql_Select_Set = Sql_Select_Set & " inner join JISY07012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"
        ' The filter matches the keys of both UPDATE statements. NENDO is compared as quoted,
        ' culture-formatted date text and TCD and HCD as bare numbers; HCD must lie within 300 to
        ' 887 and DIV is 01, read by the database as 1. With gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 250, the range test
        ' fails and no row is returned.
        Sql_Select_Set = Sql_Select_Set & "  where" &
                                          " tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and  " &
                                          " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and  " &
                                          " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " & " and  " &
                                          " tb1.HCD between 300 and 887 " & "  and  " &
                                          " tb1.DIV = 01"

        Sql_Select_Set = Sql_Select_Set & ";"

    End Function

    '画面表示
    Private Function Gamen_Set(ByVal Rd As Odbc.OdbcDataReader) As Boolean

        ' Fills every box from the current reader row. Amounts get digit grouping, as 1234567
        ' becoming 1,234,567; NULL gives "0" for numbers and "" for text. IIf evaluates both arms,
        ' so String.Format also runs on a NULL value and its result is thrown away.
        J2021.Text = IIf(Not IsDBNull(Rd("tb1_J2021")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J2021")), "0")
        J2031.Text = IIf(Not IsDBNull(Rd("tb1_J2031")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J2031")), "0")

        ' J204001 to J204007 and J304001 to J304007 are text columns; they take the value
        ' unformatted, and the Object from IIf is converted to String on assignment.
        J204001.Text = IIf(Not IsDBNull(Rd("tb1_J204001")) = True, Rd("tb1_J204001"), "")
        J204101.Text = IIf(Not IsDBNull(Rd("tb1_J204101")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J204101")), "0")
        ' Rates keep four decimals, rounded, as 0.5 becoming 0.5000 and 12.345678 becoming
        ' 12.3457.
        J204401.Text = IIf(Not IsDBNull(Rd("tb1_J204401")) = True, String.Format("{0:##0.0000}", Rd("tb1_J204401")), "0")
        J204501.Text = IIf(Not IsDBNull(Rd("tb1_J204501")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J204501")), "0")
        J204002.Text = IIf(Not IsDBNull(Rd("tb1_J204002")) = True, Rd("tb1_J204002"), "")
        J204102.Text = IIf(Not IsDBNull(Rd("tb1_J204102")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J204102")), "0")
        J204402.Text = IIf(Not IsDBNull(Rd("tb1_J204402")) = True, String.Format("{0:##0.0000}", Rd("tb1_J204402")), "0")
        J204502.Text = IIf(Not IsDBNull(Rd("tb1_J204502")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J204502")), "0")
        J204003.Text = IIf(Not IsDBNull(Rd("tb1_J204003")) = True, Rd("tb1_J204003"), "")
        J204103.Text = IIf(Not IsDBNull(Rd("tb1_J204103")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J204103")), "0")
        J204403.Text = IIf(Not IsDBNull(Rd("tb1_J204403")) = True, String.Format("{0:##0.0000}", Rd("tb1_J204403")), "0")
        J204503.Text = IIf(Not IsDBNull(Rd("tb1_J204503")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J204503")), "0")
        J204004.Text = IIf(Not IsDBNull(Rd("tb1_J204004")) = True, Rd("tb1_J204004"), "")
        J204104.Text = IIf(Not IsDBNull(Rd("tb1_J204104")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J204104")), "0")
        J204404.Text = IIf(Not IsDBNull(Rd("tb1_J204404")) = True, String.Format("{0:##0.0000}", Rd("tb1_J204404")), "0")
        J204504.Text = IIf(Not IsDBNull(Rd("tb1_J204504")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J204504")), "0")
        J204005.Text = IIf(Not IsDBNull(Rd("tb1_J204005")) = True, Rd("tb1_J204005"), "")
        J204105.Text = IIf(Not IsDBNull(Rd("tb1_J204105")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J204105")), "0")
        J204405.Text = IIf(Not IsDBNull(Rd("tb1_J204405")) = True, String.Format("{0:##0.0000}", Rd("tb1_J204405")), "0")
        J204505.Text = IIf(Not IsDBNull(Rd("tb1_J204505")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J204505")), "0")
        J204006.Text = IIf(Not IsDBNull(Rd("tb1_J204006")) = True, Rd("tb1_J204006"), "")
        J204106.Text = IIf(Not IsDBNull(Rd("tb1_J204106")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J204106")), "0")
        J204406.Text = IIf(Not IsDBNull(Rd("tb1_J204406")) = True, String.Format("{0:##0.0000}", Rd("tb1_J204406")), "0")
        J204506.Text = IIf(Not IsDBNull(Rd("tb1_J204506")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J204506")), "0")
        J204007.Text = IIf(Not IsDBNull(Rd("tb1_J204007")) = True, Rd("tb1_J204007"), "")
        J204107.Text = IIf(Not IsDBNull(Rd("tb1_J204107")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J204107")), "0")
        J204407.Text = IIf(Not IsDBNull(Rd("tb1_J204407")) = True, String.Format("{0:##0.0000}", Rd("tb1_J204407")), "0")
        J204507.Text = IIf(Not IsDBNull(Rd("tb1_J204507")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J204507")), "0")
        J2201.Text = IIf(Not IsDBNull(Rd("tb1_J2201")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J2201")), "0")
        J2205.Text = IIf(Not IsDBNull(Rd("tb1_J2205")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J2205")), "0")
        J2211.Text = IIf(Not IsDBNull(Rd("tb1_J2211")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J2211")), "0")
        J2215.Text = IIf(Not IsDBNull(Rd("tb1_J2215")) = True, String.Format("{0:###,###,###,##0}", Rd("tb1_J2215")), "0")
        ' The tb2_ columns come from JISY07012 and fill the J3 boxes as well as J5211, J5215,
        ' J2191, J3191 and J5191.
        J3021.Text = IIf(Not IsDBNull(Rd("tb2_J3021")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J3021")), "0")
        J3031.Text = IIf(Not IsDBNull(Rd("tb2_J3031")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J3031")), "0")
        J304001.Text = IIf(Not IsDBNull(Rd("tb2_J304001")) = True, Rd("tb2_J304001"), "")
        J304101.Text = IIf(Not IsDBNull(Rd("tb2_J304101")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J304101")), "0")
        J304401.Text = IIf(Not IsDBNull(Rd("tb2_J304401")) = True, String.Format("{0:##0.0000}", Rd("tb2_J304401")), "0")
        J304501.Text = IIf(Not IsDBNull(Rd("tb2_J304501")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J304501")), "0")
        J304002.Text = IIf(Not IsDBNull(Rd("tb2_J304002")) = True, Rd("tb2_J304002"), "")
        J304102.Text = IIf(Not IsDBNull(Rd("tb2_J304102")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J304102")), "0")
        J304402.Text = IIf(Not IsDBNull(Rd("tb2_J304402")) = True, String.Format("{0:##0.0000}", Rd("tb2_J304402")), "0")
        J304502.Text = IIf(Not IsDBNull(Rd("tb2_J304502")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J304502")), "0")
        J304003.Text = IIf(Not IsDBNull(Rd("tb2_J304003")) = True, Rd("tb2_J304003"), "")
        J304103.Text = IIf(Not IsDBNull(Rd("tb2_J304103")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J304103")), "0")
        J304403.Text = IIf(Not IsDBNull(Rd("tb2_J304403")) = True, String.Format("{0:##0.0000}", Rd("tb2_J304403")), "0")
        J304503.Text = IIf(Not IsDBNull(Rd("tb2_J304503")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J304503")), "0")
        J304004.Text = IIf(Not IsDBNull(Rd("tb2_J304004")) = True, Rd("tb2_J304004"), "")
        J304104.Text = IIf(Not IsDBNull(Rd("tb2_J304104")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J304104")), "0")
        J304404.Text = IIf(Not IsDBNull(Rd("tb2_J304404")) = True, String.Format("{0:##0.0000}", Rd("tb2_J304404")), "0")
        J304504.Text = IIf(Not IsDBNull(Rd("tb2_J304504")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J304504")), "0")
        J304005.Text = IIf(Not IsDBNull(Rd("tb2_J304005")) = True, Rd("tb2_J304005"), "")
        J304105.Text = IIf(Not IsDBNull(Rd("tb2_J304105")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J304105")), "0")
        J304405.Text = IIf(Not IsDBNull(Rd("tb2_J304405")) = True, String.Format("{0:##0.0000}", Rd("tb2_J304405")), "0")
        J304505.Text = IIf(Not IsDBNull(Rd("tb2_J304505")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J304505")), "0")
        J304006.Text = IIf(Not IsDBNull(Rd("tb2_J304006")) = True, Rd("tb2_J304006"), "")
        J304106.Text = IIf(Not IsDBNull(Rd("tb2_J304106")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J304106")), "0")
        J304406.Text = IIf(Not IsDBNull(Rd("tb2_J304406")) = True, String.Format("{0:##0.0000}", Rd("tb2_J304406")), "0")
        J304506.Text = IIf(Not IsDBNull(Rd("tb2_J304506")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J304506")), "0")
        J304007.Text = IIf(Not IsDBNull(Rd("tb2_J304007")) = True, Rd("tb2_J304007"), "")
        J304107.Text = IIf(Not IsDBNull(Rd("tb2_J304107")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J304107")), "0")
        J304407.Text = IIf(Not IsDBNull(Rd("tb2_J304407")) = True, String.Format("{0:##0.0000}", Rd("tb2_J304407")), "0")
        J304507.Text = IIf(Not IsDBNull(Rd("tb2_J304507")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J304507")), "0")
        J3201.Text = IIf(Not IsDBNull(Rd("tb2_J3201")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J3201")), "0")
        J3205.Text = IIf(Not IsDBNull(Rd("tb2_J3205")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J3205")), "0")
        J3211.Text = IIf(Not IsDBNull(Rd("tb2_J3211")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J3211")), "0")
        J3215.Text = IIf(Not IsDBNull(Rd("tb2_J3215")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J3215")), "0")
        J5211.Text = IIf(Not IsDBNull(Rd("tb2_J5211")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J5211")), "0")
        J5215.Text = IIf(Not IsDBNull(Rd("tb2_J5215")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J5215")), "0")
        J2191.Text = IIf(Not IsDBNull(Rd("tb2_J2191")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J2191")), "0")
        J3191.Text = IIf(Not IsDBNull(Rd("tb2_J3191")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J3191")), "0")
        J5191.Text = IIf(Not IsDBNull(Rd("tb2_J5191")) = True, String.Format("{0:###,###,###,##0}", Rd("tb2_J5191")), "0")



        ' The period labels run from month 3 of gﾈﾝﾄﾞ's year to month 2 of the following year. For
        ' the end label, DateAdd with "yyyy" adds one year before the date goes to cm.GetWareki.
        Text002.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年 3月から"
        Text003.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年 4月 1日"
        Text004.Text = cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年 2月まで"

        Text001.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年 3月から"
        Text007.Text = cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年 2月まで"

        Text005.Text = "　年　月　日"

        ' Slot 0 is cleared, and slots 1 and 2 take the UPDCHK values just read, which the next
        ' UPDATE on each table must still find. Session keeps them for the registration postback.
        gupdchk(0) = ""                                             '更新チェック用
        gupdchk(1) = Rd("tb1_UPDCHK")
        gupdchk(2) = Rd("tb2_UPDCHK")

        Session("UpdChk") = gupdchk

        Return True

    End Function

    'データチェック
    Private Function Gamen_Check() As Boolean
        ' Validates only J2191 and J3191, the two J boxes not made read-only. Each is converted
        ' from full-width to half-width characters and must parse as Decimal. A valid value is
        ' rewritten with grouping, as "１２３４５" becoming 12,345; an invalid one is replaced by 0.
        ' Both boxes are processed every time, and focus goes to the first invalid one.
        Gamen_Check = False
        Dim errFlg As Boolean = False
        Dim errSet As TextBox = Nothing

        J2191.Text = StrConv(J2191.Text, vbNarrow)      '全角数字を半角数字に変換
        ' TryParse uses the default Number style, which accepts thousands separators, so grouped
        ' text written on an earlier pass parses again.
        If Not Decimal.TryParse(J2191.Text, Nothing) Then
            ' The Integer 0 is converted to the text "0"; errFlg and errSet record the first
            ' failing box only.
            J2191.Text = 0
            If errFlg = False Then
                errFlg = True
                errSet = J2191
            End If
        Else
            J2191.Text = String.Format("{0:###,###,###,##0}", CDec(J2191.Text))
        End If
        J3191.Text = StrConv(J3191.Text, vbNarrow)      '全角数字を半角数字に変換
        If Not Decimal.TryParse(J3191.Text, Nothing) Then
            J3191.Text = 0
            If errFlg = False Then
                errFlg = True
                errSet = J3191
            End If
        Else
            J3191.Text = String.Format("{0:###,###,###,##0}", CDec(J3191.Text))
        End If


        ' On failure the message is shown and False returned, so 登録ボタン_Click skips all database
        ' work.
        If errFlg = True Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            errSet.Focus()
            Return False
        Else
            Gamen_Check = True
        End If

    End Function

    'データ更新用SQL文
    Private Function Sql_Update_Set_01() As String
        ' Rewrites every JISY07011 column shown on the page from the box texts. Decimal.Parse
        ' accepts the grouped text and ToString drops the separators, so "1,234,567" is written as
        ' 1234567. The text columns go through cm.SanitizeSQL inside quotes. An empty numeric box
        ' would make Decimal.Parse throw, which Gamen_Set avoids by writing "0" for NULL.
        Sql_Update_Set_01 = "UPDATE JISY07011 SET "
        Sql_Update_Set_01 = Sql_Update_Set_01 _
                                           & " J2021 =  " & Decimal.Parse(J2021.Text).ToString() _
                                           & ",J2031 =  " & Decimal.Parse(J2031.Text).ToString() _
                                           & ",J204001 = '" & cm.SanitizeSQL(J204001.Text) & "'" _
                                           & ",J204101 =  " & Decimal.Parse(J204101.Text).ToString() _
                                           & ",J204401 =  " & Decimal.Parse(J204401.Text).ToString() _
                                           & ",J204501 =  " & Decimal.Parse(J204501.Text).ToString() _
                                           & ",J204002 = '" & cm.SanitizeSQL(J204002.Text) & "'" _
                                           & ",J204102 =  " & Decimal.Parse(J204102.Text).ToString() _
                                           & ",J204402 =  " & Decimal.Parse(J204402.Text).ToString() _
                                           & ",J204502 =  " & Decimal.Parse(J204502.Text).ToString() _
                                           & ",J204003 = '" & cm.SanitizeSQL(J204003.Text) & "'" _
                                           & ",J204103 =  " & Decimal.Parse(J204103.Text).ToString() _
                                           & ",J204403 =  " & Decimal.Parse(J204403.Text).ToString() _
                                           & ",J204503 =  " & Decimal.Parse(J204503.Text).ToString() _
                                           & ",J204004 = '" & cm.SanitizeSQL(J204004.Text) & "'" _
                                           & ",J204104 =  " & Decimal.Parse(J204104.Text).ToString() _
                                           & ",J204404 =  " & Decimal.Parse(J204404.Text).ToString() _
                                           & ",J204504 =  " & Decimal.Parse(J204504.Text).ToString() _
                                           & ",J204005 = '" & cm.SanitizeSQL(J204005.Text) & "'" _
                                           & ",J204105 =  " & Decimal.Parse(J204105.Text).ToString() _
                                           & ",J204405 =  " & Decimal.Parse(J204405.Text).ToString() _
                                           & ",J204505 =  " & Decimal.Parse(J204505.Text).ToString() _
                                           & ",J204006 = '" & cm.SanitizeSQL(J204006.Text) & "'" _
                                           & ",J204106 =  " & Decimal.Parse(J204106.Text).ToString() _
                                           & ",J204406 =  " & Decimal.Parse(J204406.Text).ToString() _
                                           & ",J204506 =  " & Decimal.Parse(J204506.Text).ToString() _
                                           & ",J204007 = '" & cm.SanitizeSQL(J204007.Text) & "'" _
                                           & ",J204107 =  " & Decimal.Parse(J204107.Text).ToString() _
                                           & ",J204407 =  " & Decimal.Parse(J204407.Text).ToString() _
                                           & ",J204507 =  " & Decimal.Parse(J204507.Text).ToString() _
                                           & ",J2201 =  " & Decimal.Parse(J2201.Text).ToString() _
                                           & ",J2205 =  " & Decimal.Parse(J2205.Text).ToString() _
                                           & ",J2211 =  " & Decimal.Parse(J2211.Text).ToString() _
                                           & ",J2215 =  " & Decimal.Parse(J2215.Text).ToString() _
                                           & ",UPDCHK = '" & gupdchk(0) & "'"
        ' The key matches Sql_Select_Set's filter, so the update reaches the row that was
        ' displayed.
        Sql_Update_Set_01 = Sql_Update_Set_01 _
                            & "  where" _
                            & " NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and  " &
                            " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and  " &
                            " HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " & " and  " &
                            " HCD between 300 and 887 " & "  and  " &
                            " DIV = 01"

        ' UPDCHK is set to the new stamp in gupdchk(0), and the row must still hold gupdchk(1),
        ' the value Gamen_Set read. If another session wrote the row since, no row matches and
        ' Data_Update raises its error.
        Sql_Update_Set_01 = Sql_Update_Set_01 & " AND UPDCHK = '" & gupdchk(1) & "';"

    End Function

    Private Function Sql_Update_Set_02() As String
        ' Same pattern for JISY07012, covering the J3 boxes, the J5 values and the editable J2191
        ' and J3191. Its stamp check uses gupdchk(2).
        Sql_Update_Set_02 = "UPDATE JISY07012 SET "
        Sql_Update_Set_02 = Sql_Update_Set_02 _
                                           & " J3021 =  " & Decimal.Parse(J3021.Text).ToString() _
                                           & ",J3031 =  " & Decimal.Parse(J3031.Text).ToString() _
                                           & ",J304001 = '" & cm.SanitizeSQL(J304001.Text) & "'" _
                                           & ",J304101 =  " & Decimal.Parse(J304101.Text).ToString() _
                                           & ",J304401 =  " & Decimal.Parse(J304401.Text).ToString() _
                                           & ",J304501 =  " & Decimal.Parse(J304501.Text).ToString() _
                                           & ",J304002 = '" & cm.SanitizeSQL(J304002.Text) & "'" _
                                           & ",J304102 =  " & Decimal.Parse(J304102.Text).ToString() _
                                           & ",J304402 =  " & Decimal.Parse(J304402.Text).ToString() _
                                           & ",J304502 =  " & Decimal.Parse(J304502.Text).ToString() _
                                           & ",J304003 = '" & cm.SanitizeSQL(J304003.Text) & "'" _
                                           & ",J304103 =  " & Decimal.Parse(J304103.Text).ToString() _
                                           & ",J304403 =  " & Decimal.Parse(J304403.Text).ToString() _
                                           & ",J304503 =  " & Decimal.Parse(J304503.Text).ToString() _
                                           & ",J304004 = '" & cm.SanitizeSQL(J304004.Text) & "'" _
                                           & ",J304104 =  " & Decimal.Parse(J304104.Text).ToString() _
                                           & ",J304404 =  " & Decimal.Parse(J304404.Text).ToString() _
                                           & ",J304504 =  " & Decimal.Parse(J304504.Text).ToString() _
                                           & ",J304005 = '" & cm.SanitizeSQL(J304005.Text) & "'" _
                                           & ",J304105 =  " & Decimal.Parse(J304105.Text).ToString() _
                                           & ",J304405 =  " & Decimal.Parse(J304405.Text).ToString() _
                                           & ",J304505 =  " & Decimal.Parse(J304505.Text).ToString() _
                                           & ",J304006 = '" & cm.SanitizeSQL(J304006.Text) & "'" _
                                           & ",J304106 =  " & Decimal.Parse(J304106.Text).ToString() _
                                           & ",J304406 =  " & Decimal.Parse(J304406.Text).ToString() _
                                           & ",J304506 =  " & Decimal.Parse(J304506.Text).ToString() _
                                           & ",J304007 = '" & cm.SanitizeSQL(J304007.Text) & "'" _
                                           & ",J304107 =  " & Decimal.Parse(J304107.Text).ToString() _
                                           & ",J304407 =  " & Decimal.Parse(J304407.Text).ToString() _
                                           & ",J304507 =  " & Decimal.Parse(J304507.Text).ToString() _
                                           & ",J3201 =  " & Decimal.Parse(J3201.Text).ToString() _
                                           & ",J3205 =  " & Decimal.Parse(J3205.Text).ToString() _
                                           & ",J3211 =  " & Decimal.Parse(J3211.Text).ToString() _
                                           & ",J3215 =  " & Decimal.Parse(J3215.Text).ToString() _
                                           & ",J5211 =  " & Decimal.Parse(J5211.Text).ToString() _
                                           & ",J5215 =  " & Decimal.Parse(J5215.Text).ToString() _
                                           & ",J2191 =  " & Decimal.Parse(J2191.Text).ToString() _
                                           & ",J3191 =  " & Decimal.Parse(J3191.Text).ToString() _
                                           & ",J5191 =  " & Decimal.Parse(J5191.Text).ToString() _
                                           & ",UPDCHK = '" & gupdchk(0) & "'"
        Sql_Update_Set_02 = Sql_Update_Set_02 _
                            & "  where" _
                            & " NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and  " &
                            " TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and  " &
                            " HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " & " and  " &
                            " HCD between 300 and 887 " & "  and  " &
                            " DIV = 01"

        Sql_Update_Set_02 = Sql_Update_Set_02 & " AND UPDCHK = '" & gupdchk(2) & "';"

    End Function

    'チェックボタン
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' The Boolean result is not used.
        Call Data_Check()
    End Sub

    '登録ボタン
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        ' Validates first, then runs the update, the ClsKousin calls and the re-read on one
        ' connection inside one transaction, so they commit or roll back together.
        Dim db As New OdbcDbIf
        Dim bakupdchk() As String = {String.Empty, String.Empty, String.Empty}
        ' The method name serves as both the log title and the message caption.
        Dim msg As String = System.Reflection.MethodBase.GetCurrentMethod().Name    'この関数名

        If Gamen_Check() = True Then

            'ロールバックでgupdchk情報が消えるので、バックアップしておく
            bakupdchk(0) = gupdchk(0)
            ' Data_Update and Data_Set write new stamps into gupdchk and Session before the
            ' commit. The backups restore the old stamps after a rollback; without them, the next
            ' attempt would compare against stamps never committed and update no row.
            bakupdchk(1) = gupdchk(1)
            bakupdchk(2) = gupdchk(2)

            Try
                db.Connect("kokuho", "kokuho", "kokuho", -1)    '同期別防止のためタイムアウト無制限でコネクション
                db.BeginTransaction()

                ' Throws when either table's stamp no longer matches, skipping the rest of the
                ' Try.
                Call Data_Update(db)

                'データ更新
                Dim kousin2 As New ClsKousin(db)

                ' The three keys are copied onto the ClsKousin instance, which shares the open
                ' connection, before its two methods run.
                kousin2.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ                    '統一file項目 年度　P1 20160519
                kousin2.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ              '統一file項目 都道府県  ： 2008.04.22
                kousin2.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                  '統一file項目 保険者    ： 2008.04.22


                ' Called in this order, after Data_Update and inside the same transaction.
                kousin2.J06012更51(0)                           '更新・作成処理を行う
                kousin2.J06012更52(0)                           '更新・作成処理を行う

                ' Runs before the commit on the same transaction, so the boxes show what the
                ' ClsKousin calls left, and gupdchk(1) and gupdchk(2) match the UPDCHK values
                ' about to be committed.
                Call Data_Set(db)                               '再度日付連番をとりなおす

                ' The next line clears OnClientClick, which drops the unsaved-data confirm.
                ' 戻るボタン_Click reads the empty value as the sign of a registration, and the button
                ' keeps it in view state across postbacks.
                db.CommitTransaction()
                戻るボタン.OnClientClick = ""
                ' JMsgBox uses a fixed key, so this is the only message shown in this response.
                JMsgBox("データ登録", "入力したデータを登録しました。")
                戻るボタン.Focus()

            Catch ex As Exception
                'エラーの時(データベース更新失敗時　など)にgupdchkの値をもとに戻す
                gupdchk(0) = String.Empty
                ' Slot 0 is emptied, slots 1 and 2 get the stamps from before the click, and
                ' Session is updated to match, all before the rollback.
                gupdchk(1) = bakupdchk(1)
                gupdchk(2) = bakupdchk(2)
                Session("UpdChk") = gupdchk

                ' The rollback also undoes Data_Update's writes and any work the ClsKousin calls
                ' did on this connection.
                db.RollbackTransaction()

                Dim usr_ipadr As String = System.Web.HttpContext.Current.Request.UserHostAddress()
                Dim usr_browser As String = Me.Request.Browser.Browser & Me.Request.Browser.Version
                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, usr_ipadr, usr_browser, guserid, "J06012画", msg, ex.Source, ex.Message))
                JMsgBox(msg, ex.Message)

            Finally
                ' Disconnects after the commit on success, or after the rollback on failure.
                db.Disconnect()
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Opens PDF/J060102_ followed by the four-digit year of gﾈﾝﾄﾞ and .pdf, in a new window
    ''' through Window_Open.
    ''' </summary>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        Window_Open("PDF/J060102_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")    '補助金対応　年度表示追加
    End Sub

    ''' <summary>
    ''' Takes one of three paths. Locked data redirects at once. After a registration in this visit,
    ''' it runs ClsJan.JS画 and logs. Otherwise it deletes both rows when cm.Refer2 returns 0 and
    ''' logs a cancel. The last two paths end with the same redirect.
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' Response.Redirect ends the response, so in the locked case nothing below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then      '直接ログイン後アクセスした場合
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick means a registration succeeded in this page visit. Only the
        ' register handler and the locked case clear it, and the locked case has already left.
        If 戻るボタン.OnClientClick = "" Then
            'データ更新
            Dim jan As New ClsJan
            ' 0, 0, 300 and 887 are passed as literals; 300 and 887 equal the bounds of the HCD
            ' range used in the SQL above.
            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)                                  '2015/05/19 P1指摘No51対応

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６－１（２）", "")
        Else
            Dim db As New OdbcDbIf

            'データ更新
            Dim csql As String = ""
            ' Both deletes target the key with DIV = 01; unlike the SELECT, they have no HCD range
            ' test.
            csql = "Delete From JISY07011 Where NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = 01 " & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            csql = csql & "Delete From JISY07012 Where NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = 01 " & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"

            ' The delete runs only when cm.Refer2 returns 0 for FLG78 of 実績有無表 under this key.
            If cm.Refer2("実績有無表", "FLG78", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                db.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    ' Finally releases the connection even when the delete fails; the exception
                    ' itself is not caught in this handler.
                    db.ExecuteSql5(csql, -1)
                Finally
                    db.Disconnect()
                    db.Dispose()
                End Try
            End If

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式６－１（２）（キャンセル）", "")
        End If

        If gmenu = "" Then      '直接ログイン後アクセスした場合
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    ''' <summary>
    ''' Registers a startup script that opens pName in a new browser window named pTitle. The key is
    ''' a random number from 0 to 99998 padded to five digits, as 42 giving Key00042. Several calls
    ''' in one response therefore normally register separate scripts, since ClientScript ignores a
    ''' second script with the same type and key.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        Dim dynamicKey As Integer = New System.Random().Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & dynamicKey.ToString("00000"),
            "<script type='text/javascript'>" &
              "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')" &
            "</script>")
    End Sub
    ''' <summary>
    ''' Shows pMsg1 and pMsg2 on two lines of a browser alert. Carriage returns, line feeds and both
    ''' quote characters are removed from pMsg2 so they do not break the single-quoted JavaScript
    ''' literal; pMsg1 is inserted as given. Because the key Mess1 is fixed, only the first call in
    ''' a response is registered.
    ''' </summary>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        pMsg2 = pMsg2.Replace(ControlChars.Cr, "").Replace(ControlChars.Lf, "").Replace("'", "").Replace("""", "")
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>" & "alert('" & pMsg1 & "\n" & pMsg2 & "'); </" & "script>")

    End Sub

End Class
