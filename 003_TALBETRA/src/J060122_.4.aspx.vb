' Shows one record in a grid of text boxes on the J060122画 page, checks it, and writes it back
' over ODBC. On every request, Page_Load rebuilds the page-level fields from the Param_Struct kept
' in Session. On the first request it also prepares the controls, fills the heading and the name
' labels, and calls Data_Set, which loads the row through Sql_Select_Set and Gamen_Set.
' Data_Update runs two update statements on a connection the caller supplies, treats a zero result
' as a clash with another user, and then refreshes the UpdChk stamps in Session. Data_Check runs
' the ClsCheck routines, marks J5191MK, J5491MK and J5791MK with ERR for matching error codes, and
' opens the error print page.
Imports System.Data.Odbc

Partial Public Class J060122画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request, postbacks included, so the g-fields are always refilled from Session
    ''' before any button handler uses them; the control setup and data load below run only on the
    ''' first request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '検索画面からのパラメタ受け取り
        If Session("Param") Is Nothing Then
            ' A missing Param means the session has expired or was never set up, so the user is
            ' sent back to the login page with mode=timeout instead of reading a null structure.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        ' Each value is copied out of pm, so a later change to pm (such as the gikbn1 change in
        ' Data_Check) reaches these fields only on the next request, after it has been written
        ' back to Session.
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
        ' Builds a fixed-width key from four years-and-codes: gﾈﾝﾄﾞ as a four-digit year, gﾈﾝｹﾞﾂ
        ' as yyyyMM, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ padded to 2 digits, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ to 3 and gdiv to 2. For
        ' example, year 2020, month 2021-03, codes 13, 5 and 1 give "2020" & "202103" & "13" &
        ' "005" & "01" = "20202021031300501", which is 17 characters.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        '更新チェック用
        If Not (Session("UpdChk") Is Nothing) Then
            ' gupdchk keeps whatever array is already in Session; if UpdChk was never stored, it
            ' stays as declared elsewhere, and Data_Update then writes into slots 0 to 2 of it.
            gupdchk = CType(Session("UpdChk"), String())
        End If
        ' The setup below is done only on the first request; on postbacks, ReadOnly, the onfocus
        ' attributes and the label texts are kept by the controls' own state.
        If IsPostBack = False Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' A gLock of 1 makes the page view-only: the register and check buttons are hidden,
            ' and the back button loses its unsaved-data confirmation because nothing can be
            ' saved.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            '初期化
            NENDO.Visible = False
            'カーソル内容選択
            J2021.ReadOnly = True
            ' These boxes, J2021 above included, show values the user cannot type into. J5191,
            ' J5491 and J5791 are in this set, but J2191, J3191, J2491, J3491, J2791 and J3791 are
            ' not, so those six stay editable.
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
            ' Every box, read-only or not, selects its whole text when it gets focus, so typing
            ' replaces the old value rather than adding to it.
            Text001.Attributes.Add("onfocus", "this.select();")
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
            ' The 91-column boxes are given the select-on-focus behaviour here, next to Text004,
            ' rather than in the block above.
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
            '全体初期化後の変数初期化
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False
            'タイトル
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　国民健康保険組合療養給付費補助金対象費用額内訳表（従来分）"
            ' The "00" format pads to two digits, so code 5 is shown as "05"; HCD below uses
            ' "000", so 5 becomes "005".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' Looks up TNM in 都道府県ﾏｽﾀ, with the condition built as text from TCD, for example "TCD
            ' = 05"; the name label depends on this formatted value.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The insurer name is looked up by both HCD and TCD, so the same HCD under another TCD
            ' gives a different row.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")
            '更新＆DBアクセス(READ)
            Data_Set()
            'カーソル表示
            For Each child As Object In Page.Controls
                ' Looks only two levels deep, at the children of the page's top-level controls,
                ' and gives focus to a TextBox that is visible and editable. The members are
                ' late-bound through Object.
                For Each cchild As Object In child.Controls
                    ' Compares the exact type name, so a control derived from TextBox does not
                    ' match and is skipped.
                    If cchild.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        If cchild.Visible = True And cchild.ReadOnly = False Then
                            cchild.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Loads the screen on the first request using a connection it opens and closes itself. It
    ''' returns False only when an exception occurs, which it reports through JMsgBox instead of
    ''' throwing.
    ''' </summary>
    Private Function Data_Set() As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim cn As OdbcDbIf = New OdbcDbIf
        Dim bConnected As Boolean = False
        ' Assigning to the function name sets the return value, so any path that skips the later
        ' assignment returns False.
        Data_Set = False

        strSQL = Sql_Select_Set()

        Try
            ' bConnected is set only after Connect succeeds, so the Finally block does not call
            ' Disconnect on a connection that never opened.
            cn.Connect("kokuho", "kokuho", "kokuho", -1)
            bConnected = True

            dr = cn.ExecuteSql2(strSQL, -1)

            ' Only the first row is read and passed to Gamen_Set; further rows are ignored, and
            ' with no rows the text boxes keep their current contents.
            If dr.HasRows = True Then
                dr.Read()
                Gamen_Set(dr)
            End If
            ' Success means the query ran, not that a row was found: an empty result still returns
            ' True.
            Data_Set = True
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            ' The reader is disposed before the connection is closed, and each step runs only if
            ' its object was actually created.
            If Not dr Is Nothing Then dr.Dispose()
            If bConnected Then cn.Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Overload for use inside work on a connection the caller already holds: it neither connects
    ''' nor disconnects, and on failure it logs the error and rethrows so the caller can decide what
    ''' to do.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim bRtn As Boolean = False
        ' The method name is captured for the error log entry written in the Catch block.
        Dim strMethod As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        strSQL = Sql_Select_Set()

        Try
            dr = db.ExecuteSql2(strSQL, -1)

            If dr.HasRows = True Then
                dr.Read()
                Gamen_Set(dr)
            End If
            ' The reader is disposed here on success and again in Catch on failure, because this
            ' overload has no Finally block.
            dr.Dispose()
            bRtn = True
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Dispose()
            Dim hostAddress As String = HttpContext.Current.Request.UserHostAddress()
            Dim browserName As String = Request.Browser.Browser + Request.Browser.Version
            ' The log line combines the client address, browser name and version, user id, page
            ' name, method name, and the exception's source and message through the shared
            ' cm.ErrorLogMessageFormat.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, hostAddress, browserName, guserid, "J060122画", strMethod, ex.Source, ex.Message))
            ' After logging, the exception is passed on, so a failure here reaches the caller
            ' instead of turning into a False result.
            Throw ex
        End Try
        Return bRtn
    End Function
    ''' <summary>
    ''' Writes the screen back with two update statements on the caller's connection; any failure is
    ''' logged and rethrown, so it returns only True.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        Dim strSQL As String = ""
        Dim bRtn As Boolean = False
        Dim strMethod As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Dim dtWK As DateTime = DateTime.Now
        ' The stamp is "yyyy/MM/dd HH:mm:ss" (19 characters) with the millisecond count appended
        ' padded to 3 digits. Cutting to 20 characters keeps only the first digit of that count: 457 ms
        ' gives "4", 7 ms gives "0", and 70 ms also gives "0". The cut never fails, because at
        ' least one digit is always appended.
        gupdchk(0) = dtWK.ToString("yyyy/MM/dd HH:mm:ss") & dtWK.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            'テーブル更新(UPDATE)
            strSQL = Sql_Update_Set_01()
            ' A zero result from ExecuteSql5 is taken to mean that no row matched, and it raises
            ' an exception whose message tells the user that another user has already processed
            ' the data and they should go back to the menu.
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' If this second statement fails, the first statement's change has already been sent
            ' on db, so what happens to it depends on how the caller handles the rethrown
            ' exception.
            strSQL = Sql_Update_Set_02()
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' Slots 1 and 2 take the new stamp only after both statements succeed, so a failed
            ' update leaves them unchanged.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            ' The updated stamps are stored back in Session, and Page_Load reloads them from there
            ' on the next request.
            Session("UpdChk") = gupdchk
            bRtn = True
        Catch ex As Exception
            Dim hostAddress As String = HttpContext.Current.Request.UserHostAddress()
            'ブラウザ名とバージョン情報を取得
            Dim browserName As String = Request.Browser.Browser + Request.Browser.Version
            ' Same log format as in Data_Set(db), with this method's name.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, hostAddress, browserName, guserid, "J060122画", strMethod, ex.Source, ex.Message))
            Throw ex
        End Try

        Return (bRtn)
    End Function
    ''' <summary>
    ''' Checks the record with ClsCheck, marks the three ERR labels, and opens the error print
    ''' window. It returns True whenever the check runs without an exception, whether or not errors
    ''' were found.
    ''' </summary>
    Private Function Data_Check() As Boolean

        Dim bRtn As Boolean = False
        Dim cc As ClsCheck = New ClsCheck

        ' Open is called outside the Try block, so an exception here goes to the caller and Close
        ' is not reached.
        cc.Open()

        'コントロールよりパラメータエリアへ
        cc.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' The check object gets the same codes and dates that Page_Load took from Session, so it
        ' works on the record this page shows.
        cc.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cc.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        cc.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        cc.gdiv = gdiv

        Dim txtFocus As System.Web.UI.WebControls.TextBox = Nothing

        Try

            'ｸﾘｱ
            J5191MK.Text = ""
            ' J5191MK and these two labels are cleared first, so an ERR left from an earlier check
            ' disappears when that error no longer exists.
            J5491MK.Text = ""
            J5791MK.Text = ""

            txtFocus = Nothing

            ' The two clearing calls run before J060122CHK and HJERR作, so earlier results do not
            ' mix with this run's.
            cc.HJERR削()
            cc.HJERRW削()

            'チェック
            cc.J060122CHK(0)

            cc.HJERR作(3)

            '内容
            If cc.Exist(1, "EJ61211", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' Each label matches one error code: EJ61211 marks J5191MK, EJ61212 marks J5491MK
                ' and EJ61213 marks J5791MK, each when Exist finds that code in HJERR.ERRCD under
                ' the 正誤 = '×' condition.
                J5191MK.Text = "ERR"
            End If

            '内容
            If cc.Exist(1, "EJ61212", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J5491MK.Text = "ERR"
            End If

            '内容
            If cc.Exist(1, "EJ61213", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J5791MK.Text = "ERR"
            End If
            If Not txtFocus Is Nothing Then txtFocus.Focus()

            ' データチェック用パラメータセット
            pm.gikbn1 = 2
            ' gikbn1 is set to 2 and pm is written back to Session before the print window is
            ' opened. Because Page_Load copies gikbn1 from pm on every load, this page's later
            ' requests also see 2.
            Session("Param") = pm
            ' The print page is opened with P=ERR1 and the window title エラー印刷, after the check
            ' results have been produced.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ' Reaching this line means the check and the window request finished; errors found in
            ' the data show only as the ERR labels and the printout.
            bRtn = True

        Catch ex As Exception
            ' Any exception from the check steps is reported by JMsgBox, and the method returns
            ' False.
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Close runs in Finally, so the check object is closed whether the check succeeds or
            ' fails.
            cc.Close()
        End Try
        Return bRtn
    End Function
End Class
