' Shows one record of a per-insurer cost breakdown form and lets the user save and check it. The
' record is keyed by the year, month, prefecture number, insurer number and division that an
' earlier page left in Session("Param"). Page_Load must run first, since every other method reads
' the fields it copies from that session object. On the first request it locks most text boxes,
' adds select-on-focus script, fills the heading and names, and loads the record through Data_Set,
' which hands the first row to Gamen_Set. Data_Update runs two update statements on a connection
' the caller supplies and moves the Session("UpdChk") stamps forward only if both change rows.
' Data_Check rebuilds the error tables through ClsCheck, flags errors in J5191MK and opens the
' error print page.
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.UI.WebControls

Partial Public Class J060114画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request, postback or not. The session read and field copying above the
    ''' IsPostBack test happen each time, so the other methods always see current keys; only control
    ''' setup and the initial load are limited to the first request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Without Session("Param") the user is sent to the login page with mode=timeout;
        ' Response.Redirect with one argument ends the response, so the pm reads below are not
        ' reached in that case.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' pm holds the parameters for the whole request and is written back to the session in
            ' Data_Check after gikbn1 is changed.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' The keys are copied into page fields so that the query, update and check methods can use
        ' them without going back to pm.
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

        gskbn1 = pm.gskbn1  '作表区分設定
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3


        ' Concatenates five fixed-width parts: the four-digit year of gﾈﾝﾄﾞ, the six-digit year
        ' and month of gﾈﾝｹﾞﾂ, then the prefecture, insurer and division numbers zero-padded to 2,
        ' 3 and 2 digits. For example prefecture 5, insurer 12 and division 1 give "05", "012" and
        ' "01", so the key is 17 characters; a number wider than its pad, such as insurer 1234, is
        ' not cut and makes the key longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") _
                & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' gupdchk is only replaced when the session holds an array; otherwise it keeps its current
        ' value, and Data_Update indexes it without checking.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If

        ' Everything inside this block runs only on the first request. On postbacks these flags,
        ' scripts and texts are not reapplied, so they depend on the controls keeping them in view
        ' state.
        If Not IsPostBack Then

            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' When the parameters carry gLock = 1, the save and check buttons are hidden and the
            ' back button's confirm script is cleared, so the record can be viewed and left
            ' without a prompt.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            NENDO.Visible = False
            ' Of all the boxes given a focus script below, only J1191, J2191, J3191 and J4191 are
            ' left out of this read-only list.
            J1021.ReadOnly = True
            J1031.ReadOnly = True

            J104001.ReadOnly = True
            J104401.ReadOnly = True
            J104101.ReadOnly = True
            J104501.ReadOnly = True
            J104002.ReadOnly = True
            J104402.ReadOnly = True
            J104102.ReadOnly = True
            J104502.ReadOnly = True
            J104003.ReadOnly = True
            J104403.ReadOnly = True
            J104103.ReadOnly = True
            J104503.ReadOnly = True
            J104004.ReadOnly = True
            J104404.ReadOnly = True
            J104104.ReadOnly = True
            J104504.ReadOnly = True
            J104005.ReadOnly = True
            J104405.ReadOnly = True
            J104105.ReadOnly = True
            J104505.ReadOnly = True
            J104006.ReadOnly = True
            J104406.ReadOnly = True
            J104106.ReadOnly = True
            J104506.ReadOnly = True
            J104007.ReadOnly = True
            J104407.ReadOnly = True
            J104107.ReadOnly = True
            J104507.ReadOnly = True
            J104008.ReadOnly = True
            J104408.ReadOnly = True
            J104108.ReadOnly = True
            J104508.ReadOnly = True
            J104009.ReadOnly = True
            J104409.ReadOnly = True
            J104109.ReadOnly = True
            J104509.ReadOnly = True
            J1201.ReadOnly = True
            J1205.ReadOnly = True
            J1211.ReadOnly = True
            J1215.ReadOnly = True

            J2021.ReadOnly = True
            J2031.ReadOnly = True
            J204001.ReadOnly = True
            J204401.ReadOnly = True
            J204101.ReadOnly = True
            ' J200101 through J200109 are both read-only and hidden. They still get the focus
            ' script below, but the focus search skips them because it needs Visible to be true.
            J200101.ReadOnly = True
            J200101.Visible = False
            J204501.ReadOnly = True
            J204002.ReadOnly = True
            J204402.ReadOnly = True
            J204102.ReadOnly = True
            J200102.ReadOnly = True
            J200102.Visible = False
            J204502.ReadOnly = True
            J204003.ReadOnly = True
            J204403.ReadOnly = True
            J204103.ReadOnly = True
            J200103.ReadOnly = True
            J200103.Visible = False
            J204503.ReadOnly = True
            J204004.ReadOnly = True
            J204404.ReadOnly = True
            J204104.ReadOnly = True
            J200104.ReadOnly = True
            J200104.Visible = False
            J204504.ReadOnly = True
            J204005.ReadOnly = True
            J204405.ReadOnly = True
            J204105.ReadOnly = True
            J200105.ReadOnly = True
            J200105.Visible = False
            J204505.ReadOnly = True
            J204006.ReadOnly = True
            J204406.ReadOnly = True
            J204106.ReadOnly = True
            J200106.ReadOnly = True
            J200106.Visible = False
            J204506.ReadOnly = True
            J204007.ReadOnly = True
            J204407.ReadOnly = True
            J204107.ReadOnly = True
            J200107.ReadOnly = True
            J200107.Visible = False
            J204507.ReadOnly = True
            J204008.ReadOnly = True
            J204408.ReadOnly = True
            J204108.ReadOnly = True
            J200108.ReadOnly = True
            J200108.Visible = False
            J204508.ReadOnly = True
            J204009.ReadOnly = True
            J204409.ReadOnly = True
            J204109.ReadOnly = True
            J200109.ReadOnly = True
            J200109.Visible = False
            J204509.ReadOnly = True

            J2201.ReadOnly = True
            J2205.ReadOnly = True
            J2211.ReadOnly = True
            J2215.ReadOnly = True

            ' Blocks 3 and 4 have rows 01 to 07, while blocks 1 and 2 run from 01 to 09.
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

            J4021.ReadOnly = True
            J4031.ReadOnly = True
            J404001.ReadOnly = True
            J404401.ReadOnly = True
            J404101.ReadOnly = True
            J404501.ReadOnly = True
            J404002.ReadOnly = True
            J404402.ReadOnly = True
            J404102.ReadOnly = True
            J404502.ReadOnly = True
            J404003.ReadOnly = True
            J404403.ReadOnly = True
            J404103.ReadOnly = True
            J404503.ReadOnly = True
            J404004.ReadOnly = True
            J404404.ReadOnly = True
            J404104.ReadOnly = True
            J404504.ReadOnly = True
            J404005.ReadOnly = True
            J404405.ReadOnly = True
            J404105.ReadOnly = True
            J404505.ReadOnly = True
            J404006.ReadOnly = True
            J404406.ReadOnly = True
            J404106.ReadOnly = True
            J404506.ReadOnly = True
            J404007.ReadOnly = True
            J404407.ReadOnly = True
            J404107.ReadOnly = True
            J404507.ReadOnly = True

            J4201.ReadOnly = True
            J4205.ReadOnly = True
            J4211.ReadOnly = True
            J4215.ReadOnly = True

            ' The fifth block has only J5211, J5215 and J5191, and all three are locked.
            J5211.ReadOnly = True
            J5215.ReadOnly = True
            J5191.ReadOnly = True

            ' onfocus selects the whole text when a box gets focus, so typing replaces the value.
            ' The script is added to read-only boxes too.
            J1021.Attributes.Add("onfocus", "this.select();")
            J1031.Attributes.Add("onfocus", "this.select();")

            J104001.Attributes.Add("onfocus", "this.select();")
            J104401.Attributes.Add("onfocus", "this.select();")
            J104101.Attributes.Add("onfocus", "this.select();")
            J104501.Attributes.Add("onfocus", "this.select();")
            J104002.Attributes.Add("onfocus", "this.select();")
            J104402.Attributes.Add("onfocus", "this.select();")
            J104102.Attributes.Add("onfocus", "this.select();")
            J104502.Attributes.Add("onfocus", "this.select();")
            J104003.Attributes.Add("onfocus", "this.select();")
            J104403.Attributes.Add("onfocus", "this.select();")
            J104103.Attributes.Add("onfocus", "this.select();")
            J104503.Attributes.Add("onfocus", "this.select();")
            J104004.Attributes.Add("onfocus", "this.select();")
            J104404.Attributes.Add("onfocus", "this.select();")
            J104104.Attributes.Add("onfocus", "this.select();")
            J104504.Attributes.Add("onfocus", "this.select();")
            J104005.Attributes.Add("onfocus", "this.select();")
            J104405.Attributes.Add("onfocus", "this.select();")
            J104105.Attributes.Add("onfocus", "this.select();")
            J104505.Attributes.Add("onfocus", "this.select();")
            J104006.Attributes.Add("onfocus", "this.select();")
            J104406.Attributes.Add("onfocus", "this.select();")
            J104106.Attributes.Add("onfocus", "this.select();")
            J104506.Attributes.Add("onfocus", "this.select();")
            J104007.Attributes.Add("onfocus", "this.select();")
            J104407.Attributes.Add("onfocus", "this.select();")
            J104107.Attributes.Add("onfocus", "this.select();")
            J104507.Attributes.Add("onfocus", "this.select();")
            J104008.Attributes.Add("onfocus", "this.select();")
            J104408.Attributes.Add("onfocus", "this.select();")
            J104108.Attributes.Add("onfocus", "this.select();")
            J104508.Attributes.Add("onfocus", "this.select();")
            J104009.Attributes.Add("onfocus", "this.select();")
            J104409.Attributes.Add("onfocus", "this.select();")
            J104109.Attributes.Add("onfocus", "this.select();")
            J104509.Attributes.Add("onfocus", "this.select();")
            J1201.Attributes.Add("onfocus", "this.select();")
            J1205.Attributes.Add("onfocus", "this.select();")
            J1211.Attributes.Add("onfocus", "this.select();")
            J1215.Attributes.Add("onfocus", "this.select();")

            J2021.Attributes.Add("onfocus", "this.select();")
            J2031.Attributes.Add("onfocus", "this.select();")
            J204001.Attributes.Add("onfocus", "this.select();")
            J204401.Attributes.Add("onfocus", "this.select();")
            J204101.Attributes.Add("onfocus", "this.select();")
            J200101.Attributes.Add("onfocus", "this.select();")
            J204501.Attributes.Add("onfocus", "this.select();")
            J204002.Attributes.Add("onfocus", "this.select();")
            J204402.Attributes.Add("onfocus", "this.select();")
            J204102.Attributes.Add("onfocus", "this.select();")
            J200102.Attributes.Add("onfocus", "this.select();")
            J204502.Attributes.Add("onfocus", "this.select();")
            J204003.Attributes.Add("onfocus", "this.select();")
            J204403.Attributes.Add("onfocus", "this.select();")
            J204103.Attributes.Add("onfocus", "this.select();")
            J200103.Attributes.Add("onfocus", "this.select();")
            J204503.Attributes.Add("onfocus", "this.select();")
            J204004.Attributes.Add("onfocus", "this.select();")
            J204404.Attributes.Add("onfocus", "this.select();")
            J204104.Attributes.Add("onfocus", "this.select();")
            J200104.Attributes.Add("onfocus", "this.select();")
            J204504.Attributes.Add("onfocus", "this.select();")
            J204005.Attributes.Add("onfocus", "this.select();")
            J204405.Attributes.Add("onfocus", "this.select();")
            J204105.Attributes.Add("onfocus", "this.select();")
            J200105.Attributes.Add("onfocus", "this.select();")
            J204505.Attributes.Add("onfocus", "this.select();")
            J204006.Attributes.Add("onfocus", "this.select();")
            J204406.Attributes.Add("onfocus", "this.select();")
            J204106.Attributes.Add("onfocus", "this.select();")
            J200106.Attributes.Add("onfocus", "this.select();")
            J204506.Attributes.Add("onfocus", "this.select();")

            J204007.Attributes.Add("onfocus", "this.select();")
            J204407.Attributes.Add("onfocus", "this.select();")
            J204107.Attributes.Add("onfocus", "this.select();")
            J200107.Attributes.Add("onfocus", "this.select();")
            J204507.Attributes.Add("onfocus", "this.select();")
            J204008.Attributes.Add("onfocus", "this.select();")
            J204408.Attributes.Add("onfocus", "this.select();")
            J204108.Attributes.Add("onfocus", "this.select();")
            J200108.Attributes.Add("onfocus", "this.select();")
            J204508.Attributes.Add("onfocus", "this.select();")
            J204009.Attributes.Add("onfocus", "this.select();")
            J204409.Attributes.Add("onfocus", "this.select();")
            J204109.Attributes.Add("onfocus", "this.select();")
            J200109.Attributes.Add("onfocus", "this.select();")
            J204509.Attributes.Add("onfocus", "this.select();")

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

            J4021.Attributes.Add("onfocus", "this.select();")
            J4031.Attributes.Add("onfocus", "this.select();")
            J404001.Attributes.Add("onfocus", "this.select();")
            J404401.Attributes.Add("onfocus", "this.select();")
            J404101.Attributes.Add("onfocus", "this.select();")
            J404501.Attributes.Add("onfocus", "this.select();")
            J404002.Attributes.Add("onfocus", "this.select();")
            J404402.Attributes.Add("onfocus", "this.select();")
            J404102.Attributes.Add("onfocus", "this.select();")
            J404502.Attributes.Add("onfocus", "this.select();")
            J404003.Attributes.Add("onfocus", "this.select();")
            J404403.Attributes.Add("onfocus", "this.select();")
            J404103.Attributes.Add("onfocus", "this.select();")
            J404503.Attributes.Add("onfocus", "this.select();")
            J404004.Attributes.Add("onfocus", "this.select();")
            J404404.Attributes.Add("onfocus", "this.select();")
            J404104.Attributes.Add("onfocus", "this.select();")
            J404504.Attributes.Add("onfocus", "this.select();")
            J404005.Attributes.Add("onfocus", "this.select();")
            J404405.Attributes.Add("onfocus", "this.select();")
            J404105.Attributes.Add("onfocus", "this.select();")
            J404505.Attributes.Add("onfocus", "this.select();")
            J404006.Attributes.Add("onfocus", "this.select();")
            J404406.Attributes.Add("onfocus", "this.select();")
            J404106.Attributes.Add("onfocus", "this.select();")
            J404506.Attributes.Add("onfocus", "this.select();")
            J404007.Attributes.Add("onfocus", "this.select();")
            J404407.Attributes.Add("onfocus", "this.select();")
            J404107.Attributes.Add("onfocus", "this.select();")
            J404507.Attributes.Add("onfocus", "this.select();")

            J4201.Attributes.Add("onfocus", "this.select();")
            J4205.Attributes.Add("onfocus", "this.select();")
            J4211.Attributes.Add("onfocus", "this.select();")
            J4215.Attributes.Add("onfocus", "this.select();")

            J5211.Attributes.Add("onfocus", "this.select();")
            J5215.Attributes.Add("onfocus", "this.select();")


            ' The 191 boxes of blocks 1 to 4 are the editable ones among the boxes that get this
            ' script.
            J1191.Attributes.Add("onfocus", "this.select();")

            J2191.Attributes.Add("onfocus", "this.select();")

            J3191.Attributes.Add("onfocus", "this.select();")

            J4191.Attributes.Add("onfocus", "this.select();")

            J5191.Attributes.Add("onfocus", "this.select();")

            ' GetWareki receives the year date as an eight-digit yyyyMMdd string; NENDO is filled
            ' here but stays hidden.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　国民健康保険組合療養給付費補助金対象費用額内訳表（従来分）"
            ' TCD and HCD display the numbers padded to 2 and 3 digits, and that padded text is
            ' also what goes into the lookup conditions below.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' The condition is built from the padded text, so prefecture 5 gives "TCD = 05".
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The insurer name needs both numbers, since insurer numbers are looked up per
            ' prefecture; prefecture 5 and insurer 12 give "HCD = 012 and TCD = 05".
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ' This overload opens and closes its own connection. Its False result on failure is
            ' not checked here, after JMsgBox has already been called with the error.
            Data_Set()

            'フォーカス

            For Each item As Object In Page.Controls
                ' Searches only the direct children of each top-level page control for a box that
                ' is visible and editable. Exit For leaves only the inner loop, so each top-level
                ' control can supply one candidate, and each Focus call replaces the previous
                ' target.
                For Each c As Object In item.Controls
                    ' The type name must match exactly, so classes derived from TextBox are
                    ' skipped. Visible and ReadOnly are read late-bound on Object.
                    If c.GetType().ToString = "System.Web.UI.WebControls.TextBox" Then
                        If c.Visible = True And c.ReadOnly = False Then
                            c.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next

        End If


    End Sub

    ''' <summary>
    ''' Loads the record for the screen on its own connection. It runs the Sql_Select_Set query,
    ''' passes at most the first row to Gamen_Set, and closes the reader and connection in Finally.
    ''' Returns True when the query ran, whether or not a row came back. On any error it calls
    ''' JMsgBox and returns False, because Exit Function leaves the result at its default.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim dtReader As OdbcDataReader = Nothing
        Dim strSql As String = ""
        Dim db As OdbcDbIf = New OdbcDbIf
        Dim blnOk As Boolean = False


        strSql = Sql_Select_Set()
        Try
            'DB接続
            db.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)

            'select文実行
            dtReader = db.ExecuteSql2(strSql, -1)

            ' With no rows the controls keep their markup values; rows after the first are
            ' ignored.
            If dtReader.HasRows = True Then
                'データあり
                dtReader.Read()
                'データセット
                Gamen_Set(dtReader)
            End If

            ' blnOk is set only after Gamen_Set returns, so an error while filling the controls
            ' also yields False.
            blnOk = True
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
            Exit Function
        Finally
            'レコードセットクローズ
            If Not dtReader Is Nothing Then dtReader.Dispose()
            ' Disconnect runs even when Connect itself threw.
            db.Disconnect()
        End Try

        Data_Set = blnOk
    End Function

    ''' <summary>
    ''' Does the same load as Data_Set() but on a connection the caller opened, so it neither
    ''' connects nor disconnects. Errors are logged with the client address, browser, user id, page
    ''' and method name, then rethrown instead of shown, so the caller must handle them.
    ''' </summary>
    Private Function Data_Set(db As OdbcDbIf) As Boolean
        Dim dtReader As OdbcDataReader = Nothing
        Dim strSql As String = ""
        Dim blnOk As Boolean = False
        ' Reflection gives the running method's name, here "Data_Set", for the log entry.
        Dim sFuncName As String = System.Reflection.MethodInfo.GetCurrentMethod().Name

        strSql = Sql_Select_Set()
        Try
            'select文実行
            dtReader = db.ExecuteSql2(strSql, -1)

            If dtReader.HasRows = True Then
                'データあり
                dtReader.Read()
                'データセット
                Gamen_Set(dtReader)

            End If

            'レコードセットクローズ
            dtReader.Dispose()
            blnOk = True
        Catch ex As Exception
            ' The reader is disposed here as well, because the Dispose on the success path is
            ' skipped when an exception is thrown before it.
            If dtReader IsNot Nothing Then dtReader.Dispose()
            Dim UserHostAddress As String = HttpContext.Current.Request.UserHostAddress
            Dim UserHostInfo As String = Me.Request.Browser.Browser & Me.Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserHostAddress, UserHostInfo, guserid, "J060114画", sFuncName, ex.Source, ex.Message))
            Throw ex
        End Try

        Return blnOk
    End Function

    ''' <summary>
    ''' Writes the screen back with two update statements on the caller's connection and moves the
    ''' stored stamps forward only when both succeed. A result of 0 from ExecuteSql5 becomes an
    ''' exception whose message says another user has processed the data and asks the user to return
    ''' to the menu. Every error is logged and rethrown, so the method either returns True or
    ''' throws.
    ''' </summary>
    Private Function Data_Update(db As OdbcDbIf) As Boolean
        Dim strSql As String = ""
        Dim blnOk As Boolean = False
        Dim sFuncName As String = System.Reflection.MethodInfo.GetCurrentMethod().Name

        ' One Now value feeds both the date text and the milliseconds, so both parts of the stamp
        ' come from the same instant.
        Dim datetime_Now = DateTime.Now
        ' gupdchk must already hold at least three entries from Session("UpdChk"). This line runs
        ' outside the Try, so a missing array fails without being logged. The stamp is the
        ' 19-character "yyyy/MM/dd HH:mm:ss" text plus the millisecond count padded to 3 digits, so
        ' it is 22 characters long.
        gupdchk(0) = datetime_Now.ToString("yyyy/MM/dd HH:mm:ss") & datetime_Now.Millisecond.ToString("000")
        ' Cutting to 20 characters never fails and keeps only the first millisecond digit. For
        ' example, 7 ms and 47 ms keep "0" and 347 ms keeps "3".
        gupdchk(0) = gupdchk(0).Substring(0, 20)


        ' The new stamp is already in gupdchk(0) before either statement is built.
        Try
            'update
            strSql = Sql_Update_Set_01()

            If db.ExecuteSql5(strSql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'update
            strSql = Sql_Update_Set_02()

            ' By the time the second statement reports 0, the first one has already run; nothing
            ' here undoes it, so any rollback is left to the caller's handling of db.
            If db.ExecuteSql5(strSql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' Stamps 1 and 2 are copied and Session("UpdChk") is assigned only after both updates
            ' pass. If either update throws, gupdchk(0) already holds the new stamp, but these
            ' assignments are skipped.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk
            blnOk = True

        Catch ex As Exception
            Dim UserHostAddress As String = HttpContext.Current.Request.UserHostAddress
            Dim UserHostInfo As String = Me.Request.Browser.Browser & Me.Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserHostAddress, UserHostInfo, guserid, "J060114画", sFuncName, ex.Source, ex.Message))
            Throw ex
        End Try

        Data_Update = blnOk
    End Function


    ''' <summary>
    ''' Runs the server-side check for this form through ClsCheck and opens the error print page.
    ''' The old HJERR and HJERRW rows are deleted first; J060114CHK(0) then checks, HJERR作(3) builds
    ''' the list, and Exist looks in HJERR for entries matching 正誤 = '×'. Returns True when all
    ''' steps ran; on an exception it calls JMsgBox and returns False, and Close runs in either
    ''' case.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Dim blnFlag As Boolean = False
        Dim clsChk As ClsCheck
        clsChk = New ClsCheck

        ' Open runs before the Try, so if it throws, neither JMsgBox nor the Close in Finally is
        ' reached.
        clsChk.Open()

        ' The check object gets the same keys as the page, so it works on the record being shown.
        clsChk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        clsChk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        clsChk.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        clsChk.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        clsChk.gdiv = gdiv

        Dim ctlText As TextBox = Nothing

        Try
            ' The marker is cleared first, so a run without errors leaves it empty; it becomes ERR
            ' only when an error entry is found.
            J5191MK.Text = ""
            ctlText = Nothing

            'HJERR削除
            'HJERR作成前にHJERRW削除
            clsChk.HJERR削()
            clsChk.HJERRW削()

            'チェック
            clsChk.J060114CHK(0)

            'チェックリストの作成（HJERR作成）
            clsChk.HJERR作(3)

            'チェックリストの有無確認
            If clsChk.Exist(1, "EJ61111", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J5191MK.Text = "ERR"
            End If


            If Not ctlText Is Nothing Then ctlText.Focus()
            ' gikbn1 is set to 2 and pm is stored back in the session, so later requests that read
            ' Session("Param") see the new value.
            pm.gikbn1 = 2
            Session("Param") = pm

            ' The print window is opened whether or not errors were found, after the session has
            ' been updated.
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            blnFlag = True

        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
            Exit Function

        Finally
            'クローズ (必須)
            clsChk.Close()
        End Try

        Data_Check = blnFlag
    End Function

End Class
