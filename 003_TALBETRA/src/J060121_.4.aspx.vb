' Code-behind for one ASP.NET page that shows a fixed grid of text boxes, fills them from one
' database row, saves changes and runs a check routine that marks error rows. Page_Load copies the
' key values from Session("Param") into page-level fields and, on the first request only,
' configures the boxes and calls Data_Set. Data_Update and Data_Check run on later requests and
' rely on those fields, so Page_Load must always run first. Data_Set and Data_Update each have two
' forms. One opens its own ODBC connection and reports errors with JMsgBox. The other uses the
' caller's OdbcDbIf, writes a log line and rethrows.
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J060121画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request. Posted-back requests still refresh the session-derived fields here,
    ''' which the save and check handlers read, but they skip the one-time control setup inside the
    ''' IsPostBack block.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Both are declared As Object, so the focus loop below uses late-bound member access, such
        ' as 孫.ReadOnly, that is resolved at run time.
        Dim 子 As Object
        Dim 孫 As Object

        'ｾｯｼｮﾝのﾁｪｯｸ
        If Session("Param") Is Nothing Then
            ' Response.Redirect with a single argument ends the response, so the pm assignment and
            ' the lines after it do not run for an expired session.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' pm is the only source for the fields below. The session value is cast to
            ' ClsCommon.Param_Struct, so anything else stored under "Param" fails the cast here.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu                    'ﾒﾆｭｰ
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        ' The key is built from the year of gﾈﾝﾄﾞ, the year and month of gﾈﾝｹﾞﾂ, and three numbers
        ' padded with "d2", "d3" and "d2". For example, gﾈﾝﾄﾞ in 2020, gﾈﾝｹﾞﾂ in March 2021, 5, 12
        ' and 1 give "2020" & "202103" & "05" & "012" & "01" = "20202021030501201". "d" padding
        ' sets a minimum width only, so larger numbers make the key longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") _
         & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        ' gupdchk is replaced only when the session holds an array. Data_Update writes to indexes
        ' 0 to 2, so the stored array needs at least three elements.
        If Not Session("UpdChk") Is Nothing Then gupdchk = DirectCast(Session("UpdChk"), String())

        ' TextBox ReadOnly and the Attributes collection are kept in view state, so setting them
        ' once on the first request is enough for later postbacks.
        If Not IsPostBack Then

            '戻るボタン
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' With pm.gLock = 1 the page becomes view-only. Save and check are hidden, and the
            ' back button loses its unsaved-data confirm because nothing can be saved.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' NENDO stays hidden. The same line is repeated after its text is set below, so the
            ' label is filled but never shown.
            NENDO.Visible = False
            'ReadOnlyの設定
            J2021.ReadOnly = True
            ' These boxes are display-only. An ASP.NET TextBox with ReadOnly = True does not take
            ' its posted value on postback, so client-side edits to them are dropped. J2191,
            ' J2491, J2791 and the J3x91 boxes are not in this list and stay editable.
            J2321.ReadOnly = True
            J2621.ReadOnly = True
            J2031.ReadOnly = True
            J2331.ReadOnly = True
            J2631.ReadOnly = True
            J204001.ReadOnly = True
            J204401.ReadOnly = True
            J204101.ReadOnly = True
            J204501.ReadOnly = True
            J234101.ReadOnly = True
            J234501.ReadOnly = True
            J264101.ReadOnly = True
            J264501.ReadOnly = True
            J204002.ReadOnly = True
            J204402.ReadOnly = True
            J204102.ReadOnly = True
            J204502.ReadOnly = True
            J234102.ReadOnly = True
            J234502.ReadOnly = True
            J264102.ReadOnly = True
            J264502.ReadOnly = True
            J204003.ReadOnly = True
            J204403.ReadOnly = True
            J204103.ReadOnly = True
            J204503.ReadOnly = True
            J234103.ReadOnly = True
            J234503.ReadOnly = True
            J264103.ReadOnly = True
            J264503.ReadOnly = True
            J204004.ReadOnly = True
            J204404.ReadOnly = True
            J204104.ReadOnly = True
            J204504.ReadOnly = True
            J234104.ReadOnly = True
            J234504.ReadOnly = True
            J264104.ReadOnly = True
            J264504.ReadOnly = True
            J204005.ReadOnly = True
            J204405.ReadOnly = True
            J204105.ReadOnly = True
            J204505.ReadOnly = True
            J234105.ReadOnly = True
            J234505.ReadOnly = True
            J264105.ReadOnly = True
            J264505.ReadOnly = True
            J204006.ReadOnly = True
            J204406.ReadOnly = True
            J204106.ReadOnly = True
            J204506.ReadOnly = True
            J234106.ReadOnly = True
            J234506.ReadOnly = True
            J264106.ReadOnly = True
            J264506.ReadOnly = True
            J204007.ReadOnly = True
            J204407.ReadOnly = True
            J204107.ReadOnly = True
            J204507.ReadOnly = True
            J234107.ReadOnly = True
            J234507.ReadOnly = True
            J264107.ReadOnly = True
            J264507.ReadOnly = True
            J2201.ReadOnly = True
            J2205.ReadOnly = True
            J2501.ReadOnly = True
            J2505.ReadOnly = True
            J2801.ReadOnly = True
            J2805.ReadOnly = True
            J2211.ReadOnly = True
            J2215.ReadOnly = True
            J2511.ReadOnly = True
            J2515.ReadOnly = True
            J2811.ReadOnly = True
            J2815.ReadOnly = True
            J3021.ReadOnly = True
            J3321.ReadOnly = True
            J3621.ReadOnly = True
            J3031.ReadOnly = True
            J3331.ReadOnly = True
            J3631.ReadOnly = True
            J304001.ReadOnly = True
            J304401.ReadOnly = True
            J304101.ReadOnly = True
            J304501.ReadOnly = True
            J334101.ReadOnly = True
            J334501.ReadOnly = True
            J364101.ReadOnly = True
            J364501.ReadOnly = True
            J304002.ReadOnly = True
            J304402.ReadOnly = True
            J304102.ReadOnly = True
            J304502.ReadOnly = True
            J334102.ReadOnly = True
            J334502.ReadOnly = True
            J364102.ReadOnly = True
            J364502.ReadOnly = True
            J304003.ReadOnly = True
            J304403.ReadOnly = True
            J304103.ReadOnly = True
            J304503.ReadOnly = True
            J334103.ReadOnly = True
            J334503.ReadOnly = True
            J364103.ReadOnly = True
            J364503.ReadOnly = True
            J304004.ReadOnly = True
            J304404.ReadOnly = True
            J304104.ReadOnly = True
            J304504.ReadOnly = True
            J334104.ReadOnly = True
            J334504.ReadOnly = True
            J364104.ReadOnly = True
            J364504.ReadOnly = True
            J304005.ReadOnly = True
            J304405.ReadOnly = True
            J304105.ReadOnly = True
            J304505.ReadOnly = True
            J334105.ReadOnly = True
            J334505.ReadOnly = True
            J364105.ReadOnly = True
            J364505.ReadOnly = True
            J304006.ReadOnly = True
            J304406.ReadOnly = True
            J304106.ReadOnly = True
            J304506.ReadOnly = True
            J334106.ReadOnly = True
            J334506.ReadOnly = True
            J364106.ReadOnly = True
            J364506.ReadOnly = True
            J304007.ReadOnly = True
            J304407.ReadOnly = True
            J304107.ReadOnly = True
            J304507.ReadOnly = True
            J334107.ReadOnly = True
            J334507.ReadOnly = True
            J364107.ReadOnly = True
            J364507.ReadOnly = True
            J3201.ReadOnly = True
            J3205.ReadOnly = True
            J3501.ReadOnly = True
            J3505.ReadOnly = True
            J3801.ReadOnly = True
            J3805.ReadOnly = True
            J3211.ReadOnly = True
            J3215.ReadOnly = True
            J3511.ReadOnly = True
            J3515.ReadOnly = True
            J3811.ReadOnly = True
            J3815.ReadOnly = True
            J5211.ReadOnly = True
            J5215.ReadOnly = True
            J5511.ReadOnly = True
            J5515.ReadOnly = True
            J5811.ReadOnly = True
            J5815.ReadOnly = True
            J5191.ReadOnly = True
            J5491.ReadOnly = True
            J5791.ReadOnly = True

            'フォーカス時に全選択
            Text001.Attributes.Add("onfocus", "this.select();")
            ' Every box, including the read-only ones and Text001 to Text004, selects its whole
            ' content on focus, so typing replaces the value rather than appending to it.
            J2021.Attributes.Add("onfocus", "this.select();")
            J2321.Attributes.Add("onfocus", "this.select();")
            J2621.Attributes.Add("onfocus", "this.select();")
            J2031.Attributes.Add("onfocus", "this.select();")
            J2331.Attributes.Add("onfocus", "this.select();")
            J2631.Attributes.Add("onfocus", "this.select();")
            J204001.Attributes.Add("onfocus", "this.select();")
            J204401.Attributes.Add("onfocus", "this.select();")
            J204101.Attributes.Add("onfocus", "this.select();")
            J204501.Attributes.Add("onfocus", "this.select();")
            J234101.Attributes.Add("onfocus", "this.select();")
            J234501.Attributes.Add("onfocus", "this.select();")
            J264101.Attributes.Add("onfocus", "this.select();")
            J264501.Attributes.Add("onfocus", "this.select();")
            J204002.Attributes.Add("onfocus", "this.select();")
            J204402.Attributes.Add("onfocus", "this.select();")
            J204102.Attributes.Add("onfocus", "this.select();")
            J204502.Attributes.Add("onfocus", "this.select();")
            J234102.Attributes.Add("onfocus", "this.select();")
            J234502.Attributes.Add("onfocus", "this.select();")
            J264102.Attributes.Add("onfocus", "this.select();")
            J264502.Attributes.Add("onfocus", "this.select();")
            J204003.Attributes.Add("onfocus", "this.select();")
            J204403.Attributes.Add("onfocus", "this.select();")
            J204103.Attributes.Add("onfocus", "this.select();")
            J204503.Attributes.Add("onfocus", "this.select();")
            J234103.Attributes.Add("onfocus", "this.select();")
            J234503.Attributes.Add("onfocus", "this.select();")
            J264103.Attributes.Add("onfocus", "this.select();")
            J264503.Attributes.Add("onfocus", "this.select();")
            J204004.Attributes.Add("onfocus", "this.select();")
            J204404.Attributes.Add("onfocus", "this.select();")
            J204104.Attributes.Add("onfocus", "this.select();")
            J204504.Attributes.Add("onfocus", "this.select();")
            J234104.Attributes.Add("onfocus", "this.select();")
            J234504.Attributes.Add("onfocus", "this.select();")
            J264104.Attributes.Add("onfocus", "this.select();")
            J264504.Attributes.Add("onfocus", "this.select();")
            J204005.Attributes.Add("onfocus", "this.select();")
            J204405.Attributes.Add("onfocus", "this.select();")
            J204105.Attributes.Add("onfocus", "this.select();")
            J204505.Attributes.Add("onfocus", "this.select();")
            J234105.Attributes.Add("onfocus", "this.select();")
            J234505.Attributes.Add("onfocus", "this.select();")
            J264105.Attributes.Add("onfocus", "this.select();")
            J264505.Attributes.Add("onfocus", "this.select();")
            J204006.Attributes.Add("onfocus", "this.select();")
            J204406.Attributes.Add("onfocus", "this.select();")
            J204106.Attributes.Add("onfocus", "this.select();")
            J204506.Attributes.Add("onfocus", "this.select();")
            J234106.Attributes.Add("onfocus", "this.select();")
            J234506.Attributes.Add("onfocus", "this.select();")
            J264106.Attributes.Add("onfocus", "this.select();")
            J264506.Attributes.Add("onfocus", "this.select();")
            J204007.Attributes.Add("onfocus", "this.select();")
            J204407.Attributes.Add("onfocus", "this.select();")
            J204107.Attributes.Add("onfocus", "this.select();")
            J204507.Attributes.Add("onfocus", "this.select();")
            J234107.Attributes.Add("onfocus", "this.select();")
            J234507.Attributes.Add("onfocus", "this.select();")
            J264107.Attributes.Add("onfocus", "this.select();")
            J264507.Attributes.Add("onfocus", "this.select();")
            J2201.Attributes.Add("onfocus", "this.select();")
            J2205.Attributes.Add("onfocus", "this.select();")
            J2501.Attributes.Add("onfocus", "this.select();")
            J2505.Attributes.Add("onfocus", "this.select();")
            J2801.Attributes.Add("onfocus", "this.select();")
            J2805.Attributes.Add("onfocus", "this.select();")
            J2211.Attributes.Add("onfocus", "this.select();")
            J2215.Attributes.Add("onfocus", "this.select();")
            J2511.Attributes.Add("onfocus", "this.select();")
            J2515.Attributes.Add("onfocus", "this.select();")
            J2811.Attributes.Add("onfocus", "this.select();")
            J2815.Attributes.Add("onfocus", "this.select();")
            Text002.Attributes.Add("onfocus", "this.select();")
            J3021.Attributes.Add("onfocus", "this.select();")
            J3321.Attributes.Add("onfocus", "this.select();")
            J3621.Attributes.Add("onfocus", "this.select();")
            J3031.Attributes.Add("onfocus", "this.select();")
            J3331.Attributes.Add("onfocus", "this.select();")
            J3631.Attributes.Add("onfocus", "this.select();")
            J304001.Attributes.Add("onfocus", "this.select();")
            J304401.Attributes.Add("onfocus", "this.select();")
            J304101.Attributes.Add("onfocus", "this.select();")
            J304501.Attributes.Add("onfocus", "this.select();")
            J334101.Attributes.Add("onfocus", "this.select();")
            J334501.Attributes.Add("onfocus", "this.select();")
            J364101.Attributes.Add("onfocus", "this.select();")
            J364501.Attributes.Add("onfocus", "this.select();")
            J304002.Attributes.Add("onfocus", "this.select();")
            J304402.Attributes.Add("onfocus", "this.select();")
            J304102.Attributes.Add("onfocus", "this.select();")
            J304502.Attributes.Add("onfocus", "this.select();")
            J334102.Attributes.Add("onfocus", "this.select();")
            J334502.Attributes.Add("onfocus", "this.select();")
            J364102.Attributes.Add("onfocus", "this.select();")
            J364502.Attributes.Add("onfocus", "this.select();")
            J304003.Attributes.Add("onfocus", "this.select();")
            J304403.Attributes.Add("onfocus", "this.select();")
            J304103.Attributes.Add("onfocus", "this.select();")
            J304503.Attributes.Add("onfocus", "this.select();")
            J334103.Attributes.Add("onfocus", "this.select();")
            J334503.Attributes.Add("onfocus", "this.select();")
            J364103.Attributes.Add("onfocus", "this.select();")
            J364503.Attributes.Add("onfocus", "this.select();")
            J304004.Attributes.Add("onfocus", "this.select();")
            J304404.Attributes.Add("onfocus", "this.select();")
            J304104.Attributes.Add("onfocus", "this.select();")
            J304504.Attributes.Add("onfocus", "this.select();")
            J334104.Attributes.Add("onfocus", "this.select();")
            J334504.Attributes.Add("onfocus", "this.select();")
            J364104.Attributes.Add("onfocus", "this.select();")
            J364504.Attributes.Add("onfocus", "this.select();")
            J304005.Attributes.Add("onfocus", "this.select();")
            J304405.Attributes.Add("onfocus", "this.select();")
            J304105.Attributes.Add("onfocus", "this.select();")
            J304505.Attributes.Add("onfocus", "this.select();")
            J334105.Attributes.Add("onfocus", "this.select();")
            J334505.Attributes.Add("onfocus", "this.select();")
            J364105.Attributes.Add("onfocus", "this.select();")
            J364505.Attributes.Add("onfocus", "this.select();")
            J304006.Attributes.Add("onfocus", "this.select();")
            J304406.Attributes.Add("onfocus", "this.select();")
            J304106.Attributes.Add("onfocus", "this.select();")
            J304506.Attributes.Add("onfocus", "this.select();")
            J334106.Attributes.Add("onfocus", "this.select();")
            J334506.Attributes.Add("onfocus", "this.select();")
            J364106.Attributes.Add("onfocus", "this.select();")
            J364506.Attributes.Add("onfocus", "this.select();")
            J304007.Attributes.Add("onfocus", "this.select();")
            J304407.Attributes.Add("onfocus", "this.select();")
            J304107.Attributes.Add("onfocus", "this.select();")
            J304507.Attributes.Add("onfocus", "this.select();")
            J334107.Attributes.Add("onfocus", "this.select();")
            J334507.Attributes.Add("onfocus", "this.select();")
            J364107.Attributes.Add("onfocus", "this.select();")
            J364507.Attributes.Add("onfocus", "this.select();")
            J3201.Attributes.Add("onfocus", "this.select();")
            J3205.Attributes.Add("onfocus", "this.select();")
            J3501.Attributes.Add("onfocus", "this.select();")
            J3505.Attributes.Add("onfocus", "this.select();")
            J3801.Attributes.Add("onfocus", "this.select();")
            J3805.Attributes.Add("onfocus", "this.select();")
            J3211.Attributes.Add("onfocus", "this.select();")
            J3215.Attributes.Add("onfocus", "this.select();")
            J3511.Attributes.Add("onfocus", "this.select();")
            J3515.Attributes.Add("onfocus", "this.select();")
            J3811.Attributes.Add("onfocus", "this.select();")
            J3815.Attributes.Add("onfocus", "this.select();")
            J5211.Attributes.Add("onfocus", "this.select();")
            J5215.Attributes.Add("onfocus", "this.select();")
            J5511.Attributes.Add("onfocus", "this.select();")
            J5515.Attributes.Add("onfocus", "this.select();")
            J5811.Attributes.Add("onfocus", "this.select();")
            J5815.Attributes.Add("onfocus", "this.select();")
            Text004.Attributes.Add("onfocus", "this.select();")
            J2191.Attributes.Add("onfocus", "this.select();")
            J3191.Attributes.Add("onfocus", "this.select();")
            J5191.Attributes.Add("onfocus", "this.select();")
            J2491.Attributes.Add("onfocus", "this.select();")
            J3491.Attributes.Add("onfocus", "this.select();")
            J5491.Attributes.Add("onfocus", "this.select();")
            J2791.Attributes.Add("onfocus", "this.select();")
            J3791.Attributes.Add("onfocus", "this.select();")
            J5791.Attributes.Add("onfocus", "this.select();")
            Text003.Attributes.Add("onfocus", "this.select();")
            '見出し年月表示
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            ' NENDO is hidden again after its text is assigned. The visible heading is the 見出し
            ' label, built with cm.GetWarekiR from the same gﾈﾝﾄﾞ date.
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　国民健康保険組合療養給付費補助金対象費用額内訳表（従来分）"


            '基本情報の表示
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' The lookup condition is built by concatenating TCD.Text. TCD.Text comes from a
            ' number formatted "00", for example 5 becomes "05", and the condition reads TCD = 05.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            ' "000" pads the number to three digits, so 12 is shown as "012". The HNM lookup below
            ' filters on both HCD and TCD.
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            'データセット
            Data_Set()


            'カーソルセット
            For Each 子 In Me.Page.Controls
                ' Only controls two levels deep, the page's children and their children, are
                ' searched. The type test compares the exact type name, so a control derived from
                ' TextBox is skipped. AndAlso keeps the late-bound ReadOnly read away from
                ' controls that have no such member. Exit For leaves only the inner loop, so each
                ' top-level control can issue one Focus call, and the last call made is the one
                ' that takes effect.
                For Each 孫 In 子.Controls
                    If 孫.GetType().ToString() = "System.Web.UI.WebControls.TextBox" AndAlso (孫.Visible = True And 孫.ReadOnly = False) Then
                        孫.Focus()
                        Exit For
                    End If
                Next
            Next
        End If
    End Sub
    ''' <summary>
    ''' Opens its own connection, runs the select built by Sql_Select_Set and passes the reader,
    ''' positioned on the first row, to Gamen_Set. An empty result leaves the controls as they are
    ''' and still returns True. Any exception is shown with JMsgBox, and the function returns False.
    ''' </summary>
    Private Function Data_Set() As Boolean

        ' The reader starts as Nothing so the Finally block can tell whether ExecuteSql2 returned
        ' one before disposing it.
        Dim odr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim db As New OdbcDbIf
        Data_Set = False
        '参照SQL作成
        strSQL = Sql_Select_Set()
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            odr = db.ExecuteSql2(strSQL, -1)
            ' Only the first row is read. Any further rows the query returns are ignored.
            If odr.HasRows Then
                odr.Read()
                Gamen_Set(odr)
            End If
            Data_Set = True
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
            ' Exit Function returns the False set above. The Finally block still runs first, so
            ' the reader is disposed and the connection closed on both paths.
            Exit Function
        Finally
            If Not odr Is Nothing Then odr.Dispose()
            db.Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' データセット
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Data_Set(db As OdbcDbIf) As Boolean

        Dim odr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Data_Set = False

        ' Gives the running method's name, "Data_Set", which the error log line records.
        Dim クラス名 As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '参照SQL作成
        strSQL = Sql_Select_Set()
        Try
            odr = db.ExecuteSql2(strSQL, -1)
            If odr.HasRows Then
                odr.Read()
                Gamen_Set(odr)
            End If
            ' The reader is disposed here on success and in the Catch block on failure, so it is
            ' released on both paths even without a Finally block.
            odr.Dispose()
            Data_Set = True

        Catch ex As Exception
            If odr IsNot Nothing Then odr.Dispose()
            ' The client address and the browser name joined to its version go into the log line,
            ' together with guserid, the page name and the exception's source and message.
            Dim clientIp As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim clientEnv As String = Me.Request.Browser.Browser + Me.Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, clientIp, clientEnv, guserid, "J060121画", クラス名, ex.Source, ex.Message))
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' Saves the screen in one transaction on its own connection. It stamps gupdchk(0) with the
    ''' current time, runs the two update statements, and commits only when each changed at least
    ''' one row. A zero count throws, which rolls back both updates, shows the message and returns
    ''' False. On success all three gupdchk slots hold the new stamp and the array is written back
    ''' to Session("UpdChk").
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim strSQL As String = ""
        Dim db As New OdbcDbIf
        ' flg turns True only after Connect succeeds, so the Catch block rolls back and
        ' disconnects only when a connection was opened.
        Dim flg As Boolean = False
        Dim ret As Boolean = False
        ''更新日時取得
        Dim strDate As DateTime = DateTime.Now
        ' The stamp is 19 characters of date and time followed by the milliseconds zero-padded to 3
        ' digits. Substring(0, 20) keeps only the first digit of the milliseconds, so 7 ms ends in
        ' "0" and 789 ms in "7". Millisecond always adds three digits, so the string is
        ' never shorter than 20 and Substring cannot throw. gupdchk must hold at least three
        ' elements, as loaded from Session("UpdChk") in Page_Load.
        gupdchk(0) = strDate.ToString("yyyy/MM/dd HH:mm:ss") & strDate.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Data_Update = False
        '更新SQL作成
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            flg = True
            db.BeginTransaction()

            strSQL = Sql_Update_Set_01()
            ' An update that changes no rows is treated as another user having processed the data
            ' first. The throw sends control to the rollback, so a first statement that already
            ' succeeded is undone as well.
            If db.ExecuteSql5(strSQL, -1) = 0 Then Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            strSQL = Sql_Update_Set_02()
            If db.ExecuteSql5(strSQL, -1) = 0 Then Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")

            db.CommitTransaction()
            db.Disconnect()
            ' Slots 1 and 2 are copied from the new stamp only after the commit. If the save
            ' fails, only slot 0 has the new time.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk

            ret = True
        Catch ex As Exception
            If flg = True Then
                db.RollbackTransaction()
                db.Disconnect()
            End If
            ' Returns False through Exit Function. The transaction has already been rolled back
            ' and the connection closed above when one was open.
            JMsgBox("Data_Updatet", ex.Message)
            Exit Function
        End Try
        Return ret

    End Function
    ''' <summary>
    ''' データ更新
    ''' </summary>
    ''' <param name="db"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Data_Update(db As OdbcDbIf) As Boolean
        Dim strSQL As String = ""
        Dim ret As Boolean = False
        Dim クラス名 As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ''更新日時取得
        Dim strDate As DateTime = DateTime.Now
        ' Gives the same 20-character stamp as the other Data_Update overload, with only the first
        ' digit of the milliseconds kept.
        gupdchk(0) = strDate.ToString("yyyy/MM/dd HH:mm:ss") & strDate.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        '更新SQL作成
        Try
            strSQL = Sql_Update_Set_01()
            If db.ExecuteSql5(strSQL, -1) = 0 Then Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            strSQL = Sql_Update_Set_02()
            If db.ExecuteSql5(strSQL, -1) = 0 Then Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")

            ' Runs only after both updates changed rows. The session copy is updated before the
            ' caller commits, so it holds the new stamp even if the caller later rolls back.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk

            ret = True
        Catch ex As Exception
            Dim clientIp As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim clientEnv As String = Me.Request.Browser.Browser + Me.Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, clientIp, clientEnv, guserid, "J060121画", クラス名, ex.Source, ex.Message))
            Throw ex
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Runs the ClsCheck routine for the current keys and flags the three marker labels whose error
    ''' code is found. It then sets pm.gikbn1 to 2 and opens the error print window. The function
    ''' returns True only when every step succeeds. An exception shows a message and returns False,
    ''' and the checker is closed in both cases.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Data_Check = False

        Dim Check As New ClsCheck()
        Check.Open()
        ' The checker receives the same key values Page_Load loaded, before any of its delete,
        ' check or query methods run.
        Check.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        Check.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        Check.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        Check.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        Check.gdiv = gdiv


        Dim ﾀｰｹﾞｯﾄｺﾝﾄﾛｰﾙ As TextBox = Nothing
        Try
            ' The markers are cleared first. Label text is kept in view state, so an "ERR" from an
            ' earlier check would otherwise remain after the error is fixed.
            J5191MK.Text = ""
            J5491MK.Text = ""
            J5791MK.Text = ""

            ﾀｰｹﾞｯﾄｺﾝﾄﾛｰﾙ = Nothing

            'エラーワーク削除
            Check.HJERR削()
            ' Order matters here. The error work data is deleted first, then J060121CHK writes new
            ' results, then HJERR作 builds the work rows that the Exist queries below read.
            Check.HJERRW削()
            'まとめチェックファイルに書込
            Check.J060121CHK(0)

            '個人エラーデータよりエラーワークにデータ作成
            Check.HJERR作(3)
            '更新画面エラー情報セット
            If Check.Exist(1, "EJ61211", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' Each marker shows "ERR" only when a row with its code exists in HJERR with 正誤 =
                ' '×'. The three codes map one-to-one to J5191MK, J5491MK and J5791MK.
                J5191MK.Text = "ERR"
            End If
            If Check.Exist(1, "EJ61212", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J5491MK.Text = "ERR"
            End If
            If Check.Exist(1, "EJ61213", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J5791MK.Text = "ERR"
            End If
            If ﾀｰｹﾞｯﾄｺﾝﾄﾛｰﾙ IsNot Nothing Then ﾀｰｹﾞｯﾄｺﾝﾄﾛｰﾙ.Focus()
            ' The changed pm is stored back into Session("Param") before the print window opens,
            ' so later requests that read the session see gikbn1 = 2.
            pm.gikbn1 = 2
            Session("Param") = pm
            ' The window is opened with query P=ERR1, only after the check has completed and the
            ' session has been updated.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            Data_Check = True
        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Close runs on success and failure alike. Open is called before the Try block, so an
            ' exception thrown by Open skips Close and propagates to the caller.
            Check.Close()
        End Try
    End Function
End Class
