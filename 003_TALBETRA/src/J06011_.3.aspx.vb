' Shows one prefecture-and-insurer record as a breakdown form, with a heading and names looked up
' from master tables, and then saves or checks it. Page_Load takes the keys from Session("Param")
' into pm and the g fields. On the first request it makes most textboxes read-only, adds
' select-on-focus, fills the heading and names, calls Data_Set to fill the fields from the first
' row of a query, and moves focus to an editable box. Data_Update runs two update statements in
' one transaction and stamps gupdchk, which travels between requests in Session("UpdChk").
' Data_Check runs ClsCheck routines, sets the CHK/ERR markers and saves pm before opening the
' error print window. The overloads that take an OdbcDbIf use the caller's connection, log
' failures and rethrow them, where the others show a message box and return False.
Option Strict Off
Option Explicit On
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data
Imports System.Data.Odbc
Partial Public Class J06011画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request, first copying the session keys; the control setup, lookups and data
    ''' load happen only when IsPostBack is False, so a postback never reloads the record over
    ''' values the user has typed.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Both are typed Object so that the focus loop below can reach Controls, Visible and
        ' ReadOnly by late binding, which Option Strict Off allows.
        Dim obj As Object
        Dim tex1 As Object

        'Session情報存在チェック
        If Session("Param") Is Nothing Then
            ' Response.Redirect with only a URL ends the response, so no code after it runs when
            ' the session holds no Param.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' Every field below is read from this one object, so the page depends on the earlier
            ' screen having put Param into the session.
            pm = Session("Param")
        End If

        'ログインユーザーID取得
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

        ' Joins the year of gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ as yyyyMM, and zero-padded prefecture (2 digits),
        ' insurer (3) and gdiv (2). For example, year 2018, March 2019, 13, 5 and 1 give "2018" &
        ' "201903" & "13" & "005" & "01" = "20182019031300501", 17 characters; "d2" and "d3" pad
        ' but never cut, so wider numbers make the key longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        ' gupdchk is only replaced when the session already holds UpdChk; otherwise it keeps
        ' whatever value it already has.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = Session("UpdChk")
        End If

        ' Everything in this block runs once per page visit; postbacks skip the setup, the lookups
        ' and the data load.
        If IsPostBack = False Then

            '更新確認メッセージ
            戻るボタン.OnClientClick = ("return confirm('データの登録がされていません。よろしいですか？');")


            ' Runs after the back button's confirm has been set, so a locked record (gLock = 1)
            ' clears that prompt again, hides both the register and check buttons and leaves the
            ' page view-only.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ("")
            End If
            NENDO.Visible = False

            'J10～法別
            J1021.ReadOnly = True
            ' These boxes are display-only, and ASP.NET does not take a posted value into a
            ' ReadOnly TextBox, so they keep the values the server put in them.
            J1031.ReadOnly = True
            J104001.ReadOnly = True
            J104101.ReadOnly = True
            J104401.ReadOnly = True
            J104501.ReadOnly = True
            J104002.ReadOnly = True
            J104102.ReadOnly = True
            J104402.ReadOnly = True
            J104502.ReadOnly = True
            J104003.ReadOnly = True
            J104103.ReadOnly = True
            J104403.ReadOnly = True
            J104503.ReadOnly = True
            J104004.ReadOnly = True
            J104104.ReadOnly = True
            J104404.ReadOnly = True
            J104504.ReadOnly = True
            J104005.ReadOnly = True
            J104105.ReadOnly = True
            J104405.ReadOnly = True
            J104505.ReadOnly = True
            J104006.ReadOnly = True
            J104106.ReadOnly = True
            J104406.ReadOnly = True
            J104506.ReadOnly = True
            J104007.ReadOnly = True
            J104107.ReadOnly = True
            J104407.ReadOnly = True
            J104507.ReadOnly = True
            J104008.ReadOnly = True
            J104108.ReadOnly = True
            J104408.ReadOnly = True
            J104508.ReadOnly = True
            J104009.ReadOnly = True
            J104109.ReadOnly = True
            J104409.ReadOnly = True
            J104509.ReadOnly = True
            J1201.ReadOnly = True
            J1205.ReadOnly = True
            J1211.ReadOnly = True
            J1215.ReadOnly = True
            'J20～法別小計
            J2021.ReadOnly = True
            J2031.ReadOnly = True
            J204001.ReadOnly = True
            J204101.ReadOnly = True
            ' The J2001xx boxes are also hidden; a control with Visible False is not rendered at
            ' all, and the focus loop skips it too.
            J200101.ReadOnly = True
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
            ' Row totals of the subtotal group are read-only like the detail cells above.
            J2201.ReadOnly = True
            J2205.ReadOnly = True
            J2211.ReadOnly = True
            J2215.ReadOnly = True
            'J30～食事法別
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
            ' The J30 group has seven numbered rows (01 to 07), two fewer than the J10 and J20
            ' groups.
            J3201.ReadOnly = True
            J3205.ReadOnly = True
            J3211.ReadOnly = True
            J3215.ReadOnly = True
            'J40～手当等
            J4021.ReadOnly = True
            J4031.ReadOnly = True
            J404001.ReadOnly = True
            J404101.ReadOnly = True
            J404401.ReadOnly = True
            J404501.ReadOnly = True
            J404002.ReadOnly = True
            J404102.ReadOnly = True
            J404402.ReadOnly = True
            J404502.ReadOnly = True
            J404003.ReadOnly = True
            J404103.ReadOnly = True
            J404403.ReadOnly = True
            J404503.ReadOnly = True
            J404004.ReadOnly = True
            J404104.ReadOnly = True
            J404404.ReadOnly = True
            J404504.ReadOnly = True
            J404005.ReadOnly = True
            J404105.ReadOnly = True
            J404405.ReadOnly = True
            J404505.ReadOnly = True
            J404006.ReadOnly = True
            J404106.ReadOnly = True
            J404406.ReadOnly = True
            J404506.ReadOnly = True
            J404007.ReadOnly = True
            J404107.ReadOnly = True
            J404407.ReadOnly = True
            J404507.ReadOnly = True
            ' Only the J40 totals and rows listed here are locked; any J40 box not named stays
            ' editable.
            J4201.ReadOnly = True
            J4205.ReadOnly = True
            J4211.ReadOnly = True
            J4215.ReadOnly = True
            'J50～その他
            J5211.ReadOnly = True
            J5215.ReadOnly = True

            J5191.ReadOnly = True

            ' onfocus "this.select()" highlights the whole content when a box gets focus, so
            ' typing replaces the old value rather than adding to it; it is added to read-only
            ' boxes as well, where it only highlights.
            Text007.Attributes.Add("onfocus", "this.select();")
            'J10～法別
            J1021.Attributes.Add("onfocus", "this.select();")
            J1031.Attributes.Add("onfocus", "this.select();")
            J104001.Attributes.Add("onfocus", "this.select();")
            J104101.Attributes.Add("onfocus", "this.select();")
            J104401.Attributes.Add("onfocus", "this.select();")
            J104501.Attributes.Add("onfocus", "this.select();")
            J104002.Attributes.Add("onfocus", "this.select();")
            J104102.Attributes.Add("onfocus", "this.select();")
            J104402.Attributes.Add("onfocus", "this.select();")
            J104502.Attributes.Add("onfocus", "this.select();")
            J104003.Attributes.Add("onfocus", "this.select();")
            J104103.Attributes.Add("onfocus", "this.select();")
            J104403.Attributes.Add("onfocus", "this.select();")
            J104503.Attributes.Add("onfocus", "this.select();")
            J104004.Attributes.Add("onfocus", "this.select();")
            J104104.Attributes.Add("onfocus", "this.select();")
            J104404.Attributes.Add("onfocus", "this.select();")
            J104504.Attributes.Add("onfocus", "this.select();")
            J104005.Attributes.Add("onfocus", "this.select();")
            J104105.Attributes.Add("onfocus", "this.select();")
            J104405.Attributes.Add("onfocus", "this.select();")
            J104505.Attributes.Add("onfocus", "this.select();")
            J104006.Attributes.Add("onfocus", "this.select();")
            J104106.Attributes.Add("onfocus", "this.select();")
            J104406.Attributes.Add("onfocus", "this.select();")
            J104506.Attributes.Add("onfocus", "this.select();")
            J104007.Attributes.Add("onfocus", "this.select();")
            J104107.Attributes.Add("onfocus", "this.select();")
            J104407.Attributes.Add("onfocus", "this.select();")
            J104507.Attributes.Add("onfocus", "this.select();")
            J104008.Attributes.Add("onfocus", "this.select();")
            J104108.Attributes.Add("onfocus", "this.select();")
            J104408.Attributes.Add("onfocus", "this.select();")
            J104508.Attributes.Add("onfocus", "this.select();")
            J104009.Attributes.Add("onfocus", "this.select();")
            J104109.Attributes.Add("onfocus", "this.select();")
            J104409.Attributes.Add("onfocus", "this.select();")
            J104509.Attributes.Add("onfocus", "this.select();")
            J1201.Attributes.Add("onfocus", "this.select();")
            J1205.Attributes.Add("onfocus", "this.select();")
            J1211.Attributes.Add("onfocus", "this.select();")
            J1215.Attributes.Add("onfocus", "this.select();")
            ' Text008 to Text011 get the same select-on-focus as the grid cells between them.
            Text008.Attributes.Add("onfocus", "this.select();")
            'J20～法別小計
            J2021.Attributes.Add("onfocus", "this.select();")
            J2031.Attributes.Add("onfocus", "this.select();")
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
            J2211.Attributes.Add("onfocus", "this.select();")
            J2215.Attributes.Add("onfocus", "this.select();")
            Text009.Attributes.Add("onfocus", "this.select();")
            'J30～食事法別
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
            Text010.Attributes.Add("onfocus", "this.select();")
            'J40～手当等
            J4021.Attributes.Add("onfocus", "this.select();")
            J4031.Attributes.Add("onfocus", "this.select();")
            J404001.Attributes.Add("onfocus", "this.select();")
            J404101.Attributes.Add("onfocus", "this.select();")
            J404401.Attributes.Add("onfocus", "this.select();")
            J404501.Attributes.Add("onfocus", "this.select();")
            J404002.Attributes.Add("onfocus", "this.select();")
            J404102.Attributes.Add("onfocus", "this.select();")
            J404402.Attributes.Add("onfocus", "this.select();")
            J404502.Attributes.Add("onfocus", "this.select();")
            J404003.Attributes.Add("onfocus", "this.select();")
            J404103.Attributes.Add("onfocus", "this.select();")
            J404403.Attributes.Add("onfocus", "this.select();")
            J404503.Attributes.Add("onfocus", "this.select();")
            J404004.Attributes.Add("onfocus", "this.select();")
            J404104.Attributes.Add("onfocus", "this.select();")
            J404404.Attributes.Add("onfocus", "this.select();")
            J404504.Attributes.Add("onfocus", "this.select();")
            J404005.Attributes.Add("onfocus", "this.select();")
            J404105.Attributes.Add("onfocus", "this.select();")
            J404405.Attributes.Add("onfocus", "this.select();")
            J404505.Attributes.Add("onfocus", "this.select();")
            J404006.Attributes.Add("onfocus", "this.select();")
            J404106.Attributes.Add("onfocus", "this.select();")
            J404406.Attributes.Add("onfocus", "this.select();")
            J404506.Attributes.Add("onfocus", "this.select();")
            J404007.Attributes.Add("onfocus", "this.select();")
            J404107.Attributes.Add("onfocus", "this.select();")
            J404407.Attributes.Add("onfocus", "this.select();")
            J404507.Attributes.Add("onfocus", "this.select();")
            J4201.Attributes.Add("onfocus", "this.select();")
            J4205.Attributes.Add("onfocus", "this.select();")
            J4211.Attributes.Add("onfocus", "this.select();")
            J4215.Attributes.Add("onfocus", "this.select();")
            'J50～その他
            J5211.Attributes.Add("onfocus", "this.select();")
            ' The J1191 to J5191 subtotal boxes below get select-on-focus as well, though only
            ' J5191 was made read-only above.
            J5215.Attributes.Add("onfocus", "this.select();")
            'J10～法別小計
            J1191.Attributes.Add("onfocus", "this.select();")
            'J20～法別小計
            J2191.Attributes.Add("onfocus", "this.select();")
            'J30～食事法別小計
            J3191.Attributes.Add("onfocus", "this.select();")
            'J40～手当等小計
            J4191.Attributes.Add("onfocus", "this.select();")
            'J50～その他
            J5191.Attributes.Add("onfocus", "this.select();")

            ' The last box to get select-on-focus; the attributes are added only on the first
            ' request.
            Text011.Attributes.Add("onfocus", "this.select();")

            '年度
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            ' Its text is still set from the Japanese-era year, but the control is not rendered.
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　国民健康保険組合療養給付費補助金対象費用額内訳表（従来分）"
            ' Formats the prefecture number to two digits, so 5 becomes "05" and 13 stays "13".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' The condition is built by joining strings, so the lookup compares TCD with the
            ' padded text, e.g. "TCD = 05".
            Dim p_where As String = "TCD = " & TCD.Text
            ' Fills the prefecture name from 都道府県ﾏｽﾀ using the TCD condition just built.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", p_where, "")
            ' Pads the insurer number to three digits, so 7 becomes "007".
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The insurer lookup uses both codes, e.g. "HCD = 007 and TCD = 05", so the same
            ' insurer number can stand in different prefectures.
            p_where = "HCD = " & HCD.Text & " and TCD = " & TCD.Text
            HNM.Text = cm.Refer("保険者マスタ", "HNM", p_where, "")

            ' Runs after the heading and names are filled; its Boolean result is ignored, so a
            ' failed read shows a message box and the page still renders with empty fields.
            Data_Set()

            ' Looks only two levels down, at the page's direct children and their direct children,
            ' for a TextBox that is visible and not read-only.
            For Each obj In Me.Page.Controls
                For Each tex1 In obj.Controls
                    ' The type is compared by its full name, so only exact TextBox instances
                    ' match; AndAlso matters because ReadOnly is looked up by late binding and
                    ' other control types lack it.
                    If tex1.GetType().ToString() = "System.Web.UI.WebControls.TextBox" AndAlso _
                        (tex1.Visible = True And tex1.ReadOnly = False) Then
                        tex1.Focus()
                        ' Exit For leaves only the inner loop, so the outer loop goes on to the
                        ' next container and may call Focus again there.
                        Exit For
                    End If
                Next
            Next

        End If

    End Sub

    ''' <summary>
    ''' Opens its own connection, runs the statement from Sql_Select_Set and passes the reader,
    ''' positioned on the first row, to Gamen_Set. It returns True also when no row is found,
    ''' leaving the fields as they were; any exception is shown through JMsgBox and gives False.
    ''' </summary>
    Private Function Data_Set() As Boolean

        Dim odr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim db_J061 As New OdbcDbIf
        Dim RtnSw As Boolean = False

        strSQL = Sql_Select_Set()

        Try

            db_J061.Connect("kokuho", "kokuho", "<db-password>", -1) 'DBへ接続

            ' odr stays Nothing when Connect or this call throws, which the Finally block allows
            ' for.
            odr = db_J061.ExecuteSql2(strSQL, -1)

            ' Only the first row is used; further rows returned by the query are ignored.
            If odr.HasRows = True Then          '対象データあり
                odr.Read()

                Gamen_Set(odr)      '画面セット

            End If

            RtnSw = True

        Catch ex As Exception

            JMsgBox("Data_Set", ex.Message)

        Finally
            ' Runs on success and on failure alike, so the connection is closed even when Connect
            ' itself failed.
            If Not odr Is Nothing Then odr.Dispose()
            db_J061.Disconnect()
        End Try

        Return RtnSw

    End Function

    ''' <summary>
    ''' Uses a connection the caller has opened, and neither connects nor disconnects. Unlike the
    ''' overload above it shows no message: it logs the error and rethrows it so the caller can
    ''' decide, e.g. to roll back.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        'DB接続は呼び元で実施
        Dim odr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim RtnSw As Boolean = False

        ' Gives the running method's name, here "Data_Set", for the log line.
        Dim enam As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        strSQL = Sql_Select_Set()

        Try

            odr = db.ExecuteSql2(strSQL, -1)

            If odr.HasRows = True Then          '対象データあり
                odr.Read()

                Gamen_Set(odr)      '画面セット

            End If

            ' The reader is disposed here on success and in the Catch block on failure, since this
            ' overload has no Finally.
            odr.Dispose()

            RtnSw = True

        Catch ex As Exception
            If odr IsNot Nothing Then odr.Dispose()

            ' The log line is built from the client address, browser name and version, user ID,
            ' page name, method name, exception source and message.
            Dim userip As String = System.Web.HttpContext.Current.Request.UserHostAddress()
            Dim browser As String = Me.Request.Browser.Browser + Me.Request.Browser.Version

            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, userip, browser, guserid, "J06011画", enam, ex.Source, ex.Message))
            Throw ex

        End Try

        Return RtnSw

    End Function

    ''' <summary>
    ''' Stamps gupdchk(0) with the current time before the statements are built, then runs two
    ''' updates in one transaction. Either statement changing zero rows is taken as another user
    ''' having handled the record, and both are rolled back. Only after the commit are the stamp
    ''' copied and the session updated.
    ''' </summary>
    Private Function Data_Update() As Boolean

        Dim strSQL As String = ""
        Dim db_J110 As New OdbcDbIf
        Dim CommitFlg As Boolean = False
        Dim RtnSw As Boolean = False

        Dim dtNow As DateTime = DateTime.Now
        ' "yyyy/MM/dd HH:mm:ss" gives 19 characters and Millisecond is appended padded to 3 digits, so
        ' cutting to 20 keeps only its first digit: 7 ms ends "...:ss0", 45 ms "...:ss0", 123 ms
        ' "...:ss1". The result is always 20 characters long, since the millisecond text has at
        ' least one digit.
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            db_J110.Connect("kokuho", "kokuho", "<db-password>", -1) 'DBへ接続
            ' Set right after Connect succeeds, so the Catch block rolls back and disconnects only
            ' when a connection exists; if Connect throws, neither is attempted.
            CommitFlg = True            'コネクション取得済
            db_J110.BeginTransaction()    'トランザクション開始

            strSQL = Sql_Update_Set_01()
            ' ExecuteSql5 gives a count that is compared with 0; zero makes this statement fail
            ' with the other-user message, which also undoes the first update.
            If db_J110.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Runs in the same transaction as the first statement, so the two succeed or fail
            ' together.
            strSQL = Sql_Update_Set_02()
            If db_J110.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The commit comes before the session is touched, so a failed save never puts the new
            ' stamp into Session("UpdChk").
            db_J110.CommitTransaction()
            db_J110.Disconnect()

            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk

            RtnSw = True

        Catch ex As Exception

            If CommitFlg = True Then
                db_J110.RollbackTransaction()       'ロールバック
                db_J110.Disconnect()
            End If
            ' Every failure, the other-user case included, ends in this message box with the
            ' exception's message.
            JMsgBox("Data_Updatet", ex.Message)

        End Try

        ' Returns False after any failure; the message has already been shown, so callers only
        ' need the flag.
        Return RtnSw        'True:OK False:NG

    End Function

    ''' <summary>
    ''' Runs the same two updates on the caller's connection and whatever transaction it holds; it
    ''' neither commits nor rolls back. A zero-row count throws, and every failure is logged and
    ''' rethrown for the caller to handle.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        'DB接続は呼び元で実施
        Dim strSQL As String = ""
        Dim RtnSw As Boolean = False

        Dim enam As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Dim dtNow As DateTime = DateTime.Now
        ' Same 20-character stamp as in the overload above, set before the statements are built.
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            strSQL = Sql_Update_Set_01()
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            strSQL = Sql_Update_Set_02()
            If db.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The session is updated here, before the caller commits the transaction.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk

            RtnSw = True

        Catch ex As Exception

            Dim userip As String = System.Web.HttpContext.Current.Request.UserHostAddress()
            Dim browser As String = Me.Request.Browser.Browser + Me.Request.Browser.Version

            ' Same log format as Data_Set, with enam giving "Data_Update".
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, userip, browser, guserid, "J06011画", enam, ex.Source, ex.Message))
            Throw ex

        End Try

        Return RtnSw        'True:OK False:NG

    End Function

    ''' <summary>
    ''' Runs the ClsCheck routines for the current keys and shows the result in the J5211MK and
    ''' J5191MK markers, then saves pm and opens the error print window. It returns True whether or
    ''' not errors were found; only an exception gives False.
    ''' </summary>
    Private Function Data_Check() As Boolean

        Data_Check = False
        Dim cf As New ClsCheck

        ' Open runs before the Try, so if it throws, the exception leaves Data_Check without
        ' reaching the Finally's Close.
        cf.Open()
        ' The check object gets the same five keys that make up gchkkey, so it checks the record
        ' this page shows.
        cf.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        cf.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cf.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        cf.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        cf.gdiv = gdiv

        Dim errtxt As TextBox = Nothing

        Try

            ' Both markers are cleared first, so a mark from an earlier run does not stay when the
            ' new run finds nothing.
            J5211MK.Text = ""
            J5191MK.Text = ""

            errtxt = Nothing

            ' The old error records, this year's and the previous year's, are deleted before the
            ' check writes new ones, so Exist below sees only this run's results.
            cf.HJERR削()            'エラーファイル削除
            cf.HJERRW削()           'エラーファイル(前年度)削除
            cf.J06011CHK(0)
            cf.HJERR作(3)
            ' An EJ61101 record marked 正誤 '△' flags J5211 with "CHK".
            If cf.Exist(1, "EJ61101", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J5211MK.Text = "CHK"
            End If
            If cf.Exist(1, "EJ61102", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J5191MK.Text = "CHK"
            End If
            '20180404 ST
            If cf.Exist(1, "EJ61103", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' Checked after EJ61102, so when both an EJ61102 '△' and an EJ61103 '×' record
                ' exist, "ERR" overwrites "CHK" and J5191MK shows "ERR".
                J5191MK.Text = "ERR"
            End If
            '20180404 ED

            If errtxt Is Nothing = False Then
                errtxt.Focus()
            End If
            ' pm is changed and stored back in the session before the window opens, so anything
            ' that reads Session("Param") afterwards sees gikbn1 = 2.
            pm.gikbn1 = 2

            Session("Param") = pm
            ' Opens the error print page with P=ERR1 and the title エラー印刷.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            Data_Check = True

        Catch ex As Exception

            JMsgBox("Data_Check", ex.Message)

        Finally

            ' Closes the check object after success and after a caught exception alike.
            cf.Close()

        End Try

    End Function
End Class
