' Code-behind for a breakdown page that shows one joined row from JISY07001B and JISY07002B as
' read-only text boxes, and can also check the figures and write them back. Page_Load first
' requires the session's Param object and copies its keys into page fields. On the first request
' it locks the total and detail boxes, fills the header labels, then calls Data_Set, which builds
' its query with Sql_Select_Set and hands the first row to Gamen_Set. Data_Update runs two update
' statements in one transaction and stores a fresh stamp array in Session("UpdChk"), which
' Page_Load restores on the next request. The overloads that take a db object work inside the
' caller's connection and rethrow after logging, while Data_Check runs ClsCheck and opens the
' error print page.
Imports System.Data.Odbc

Partial Public Class J06006画
    Inherits System.Web.UI.Page

#Region " 変数宣言 "

#End Region

    ''' <summary>
    ''' Runs on every request. The key fields and the stamp array are reloaded from session each
    ''' time, but control setup and data loading happen only on the first request.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        ' A missing Param object is treated as an expired session. Everything below needs pm, so
        ' the user is sent to the login page with mode=timeout instead.
        If Session("Param") Is Nothing Then
            ' Response.Redirect with one argument ends the current response, so the code after the
            ' If does not run for a request without a session.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' The page keeps this same session object. Data_Check later changes pm.gikbn1 and
            ' stores pm back under the same key.
            pm = Session("Param")
        End If

        ' The user id is only used here for the error log lines written by the overloads that take
        ' a db object.
        guserid = pm.guserid                            ' ﾕｰｻﾞｰID

        ' These key values come from the session object. Sql_Select_Set uses the prefecture
        ' number, insurer number and fiscal year, and Data_Check copies them, plus the month and
        ' gdiv, into ClsCheck.
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu                                ' ﾒﾆｭｰ

        ' The six kbn values are copied from pm as they are. Data_Check later sets pm.gikbn1 to 2
        ' directly on the session object, not on this copy.
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        ' Fixed-width key built from the year (4 digits), year and month (6), prefecture (at least
        ' 2), insurer (at least 3) and gdiv (at least 2). For example, 2004, 2005-03, prefecture
        ' 13, insurer 5 and gdiv 1 give "2004" & "200503" & "13" & "005" & "01" =
        ' "20042005031300501" (17 characters).
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") &
                  gﾈﾝｹﾞﾂ.ToString("yyyyMM") &
                  gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") &
                  gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") &
                  gdiv.ToString("d2")

        ' Keeps the stamp array that the last successful Data_Update saved. Without a session
        ' entry, gupdchk keeps whatever value the page field starts with.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = Session("UpdChk")
        End If

        ' The one-time setup runs only on the first GET. Postbacks keep the control state through
        ' view state, so the boxes are not reloaded from the database on a postback.
        If IsPostBack = False Then

            '戻るボタン 表示
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            ' A session lock value of 1 makes the page view-only. Both action buttons are hidden
            ' and the back button loses its unsaved-data confirm, because nothing can be saved.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            '   項目初期設定
            J1021.ReadOnly = True
            ' The whole grid of totals and detail cells is read-only: sections 1 to 4, with
            ' columns 40, 41, 44 and 45. Section 1 has rows 01–15 and sections 2–4 have rows
            ' 01–09, matching the columns Sql_Select_Set selects.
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
            J104010.ReadOnly = True
            J104110.ReadOnly = True
            J104410.ReadOnly = True
            J104510.ReadOnly = True
            J104011.ReadOnly = True
            J104111.ReadOnly = True
            J104411.ReadOnly = True
            J104511.ReadOnly = True
            J104012.ReadOnly = True
            J104112.ReadOnly = True
            J104412.ReadOnly = True
            J104512.ReadOnly = True
            J104013.ReadOnly = True
            J104113.ReadOnly = True
            J104413.ReadOnly = True
            J104513.ReadOnly = True
            J104014.ReadOnly = True
            J104114.ReadOnly = True
            J104414.ReadOnly = True
            J104514.ReadOnly = True
            J104015.ReadOnly = True
            J104115.ReadOnly = True
            J104415.ReadOnly = True
            J104515.ReadOnly = True
            ' Fixed totals for section 1 (columns 201, 205, 211 and 215). The same four follow for
            ' each section below.
            J1201.ReadOnly = True
            J1205.ReadOnly = True
            J1211.ReadOnly = True
            J1215.ReadOnly = True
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
            J204008.ReadOnly = True
            J204108.ReadOnly = True
            J204408.ReadOnly = True
            J204508.ReadOnly = True
            J204009.ReadOnly = True
            J204109.ReadOnly = True
            J204409.ReadOnly = True
            J204509.ReadOnly = True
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
            J304008.ReadOnly = True
            J304108.ReadOnly = True
            J304408.ReadOnly = True
            J304508.ReadOnly = True
            J304009.ReadOnly = True
            J304109.ReadOnly = True
            J304409.ReadOnly = True
            J304509.ReadOnly = True
            J3201.ReadOnly = True
            J3205.ReadOnly = True
            J3211.ReadOnly = True
            J3215.ReadOnly = True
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
            J404008.ReadOnly = True
            J404108.ReadOnly = True
            J404408.ReadOnly = True
            J404508.ReadOnly = True
            J404009.ReadOnly = True
            J404109.ReadOnly = True
            J404409.ReadOnly = True
            J404509.ReadOnly = True
            J4201.ReadOnly = True
            J4205.ReadOnly = True
            J4211.ReadOnly = True
            J4215.ReadOnly = True
            ' Section 5 has only the 211 and 215 totals and the 191 value. J1191 to J4191 are not
            ' made read-only here, so they are the only boxes in this group that stay editable.
            J5211.ReadOnly = True
            J5215.ReadOnly = True
            J5191.ReadOnly = True

            ' Each listed box selects all its text when it gets focus, so typing replaces the
            ' whole value rather than inserting into it.
            Const ctl As String = "onfocus"
            Const scr As String = "this.select();"
            J1021.Attributes.Add(ctl, scr)
            J1031.Attributes.Add(ctl, scr)
            J104001.Attributes.Add(ctl, scr)
            J104101.Attributes.Add(ctl, scr)
            J104401.Attributes.Add(ctl, scr)
            J104501.Attributes.Add(ctl, scr)
            J104002.Attributes.Add(ctl, scr)
            J104102.Attributes.Add(ctl, scr)
            J104402.Attributes.Add(ctl, scr)
            J104502.Attributes.Add(ctl, scr)
            J104003.Attributes.Add(ctl, scr)
            J104103.Attributes.Add(ctl, scr)
            J104403.Attributes.Add(ctl, scr)
            J104503.Attributes.Add(ctl, scr)
            J104004.Attributes.Add(ctl, scr)
            J104104.Attributes.Add(ctl, scr)
            J104404.Attributes.Add(ctl, scr)
            J104504.Attributes.Add(ctl, scr)
            J104005.Attributes.Add(ctl, scr)
            J104105.Attributes.Add(ctl, scr)
            J104405.Attributes.Add(ctl, scr)
            J104505.Attributes.Add(ctl, scr)
            J104006.Attributes.Add(ctl, scr)
            J104106.Attributes.Add(ctl, scr)
            J104406.Attributes.Add(ctl, scr)
            J104506.Attributes.Add(ctl, scr)
            J104007.Attributes.Add(ctl, scr)
            J104107.Attributes.Add(ctl, scr)
            J104407.Attributes.Add(ctl, scr)
            J104507.Attributes.Add(ctl, scr)
            J104008.Attributes.Add(ctl, scr)
            J104108.Attributes.Add(ctl, scr)
            J104408.Attributes.Add(ctl, scr)
            J104508.Attributes.Add(ctl, scr)
            J104009.Attributes.Add(ctl, scr)
            J104109.Attributes.Add(ctl, scr)
            J104409.Attributes.Add(ctl, scr)
            J104509.Attributes.Add(ctl, scr)
            J104010.Attributes.Add(ctl, scr)
            J104110.Attributes.Add(ctl, scr)
            J104410.Attributes.Add(ctl, scr)
            J104510.Attributes.Add(ctl, scr)
            J104011.Attributes.Add(ctl, scr)
            J104111.Attributes.Add(ctl, scr)
            J104411.Attributes.Add(ctl, scr)
            J104511.Attributes.Add(ctl, scr)
            J104012.Attributes.Add(ctl, scr)
            J104112.Attributes.Add(ctl, scr)
            J104412.Attributes.Add(ctl, scr)
            J104512.Attributes.Add(ctl, scr)
            J104013.Attributes.Add(ctl, scr)
            J104113.Attributes.Add(ctl, scr)
            J104413.Attributes.Add(ctl, scr)
            J104513.Attributes.Add(ctl, scr)
            J104014.Attributes.Add(ctl, scr)
            J104114.Attributes.Add(ctl, scr)
            J104414.Attributes.Add(ctl, scr)
            J104514.Attributes.Add(ctl, scr)
            J104015.Attributes.Add(ctl, scr)
            J104115.Attributes.Add(ctl, scr)
            J104415.Attributes.Add(ctl, scr)
            J104515.Attributes.Add(ctl, scr)
            J1201.Attributes.Add(ctl, scr)
            J1205.Attributes.Add(ctl, scr)
            J1211.Attributes.Add(ctl, scr)
            J1215.Attributes.Add(ctl, scr)
            J2021.Attributes.Add(ctl, scr)
            J2031.Attributes.Add(ctl, scr)
            J204001.Attributes.Add(ctl, scr)
            J204101.Attributes.Add(ctl, scr)
            J204401.Attributes.Add(ctl, scr)
            J204501.Attributes.Add(ctl, scr)
            J204002.Attributes.Add(ctl, scr)
            J204102.Attributes.Add(ctl, scr)
            J204402.Attributes.Add(ctl, scr)
            J204502.Attributes.Add(ctl, scr)
            J204003.Attributes.Add(ctl, scr)
            J204103.Attributes.Add(ctl, scr)
            J204403.Attributes.Add(ctl, scr)
            J204503.Attributes.Add(ctl, scr)
            J204004.Attributes.Add(ctl, scr)
            J204104.Attributes.Add(ctl, scr)
            J204404.Attributes.Add(ctl, scr)
            J204504.Attributes.Add(ctl, scr)
            J204005.Attributes.Add(ctl, scr)
            J204105.Attributes.Add(ctl, scr)
            J204405.Attributes.Add(ctl, scr)
            J204505.Attributes.Add(ctl, scr)
            J204006.Attributes.Add(ctl, scr)
            J204106.Attributes.Add(ctl, scr)
            J204406.Attributes.Add(ctl, scr)
            J204506.Attributes.Add(ctl, scr)
            J204007.Attributes.Add(ctl, scr)
            J204107.Attributes.Add(ctl, scr)
            J204407.Attributes.Add(ctl, scr)
            J204507.Attributes.Add(ctl, scr)
            J204008.Attributes.Add(ctl, scr)
            J204108.Attributes.Add(ctl, scr)
            J204408.Attributes.Add(ctl, scr)
            J204508.Attributes.Add(ctl, scr)
            J204009.Attributes.Add(ctl, scr)
            J204109.Attributes.Add(ctl, scr)
            J204409.Attributes.Add(ctl, scr)
            J204509.Attributes.Add(ctl, scr)
            J2201.Attributes.Add(ctl, scr)
            J2205.Attributes.Add(ctl, scr)
            J2211.Attributes.Add(ctl, scr)
            J2215.Attributes.Add(ctl, scr)
            J3021.Attributes.Add(ctl, scr)
            J3031.Attributes.Add(ctl, scr)
            J304001.Attributes.Add(ctl, scr)
            J304101.Attributes.Add(ctl, scr)
            J304401.Attributes.Add(ctl, scr)
            J304501.Attributes.Add(ctl, scr)
            J304002.Attributes.Add(ctl, scr)
            J304102.Attributes.Add(ctl, scr)
            J304402.Attributes.Add(ctl, scr)
            J304502.Attributes.Add(ctl, scr)
            J304003.Attributes.Add(ctl, scr)
            J304103.Attributes.Add(ctl, scr)
            J304403.Attributes.Add(ctl, scr)
            J304503.Attributes.Add(ctl, scr)
            J304004.Attributes.Add(ctl, scr)
            J304104.Attributes.Add(ctl, scr)
            J304404.Attributes.Add(ctl, scr)
            J304504.Attributes.Add(ctl, scr)
            J304005.Attributes.Add(ctl, scr)
            J304105.Attributes.Add(ctl, scr)
            J304405.Attributes.Add(ctl, scr)
            J304505.Attributes.Add(ctl, scr)
            J304006.Attributes.Add(ctl, scr)
            J304106.Attributes.Add(ctl, scr)
            J304406.Attributes.Add(ctl, scr)
            J304506.Attributes.Add(ctl, scr)
            J304007.Attributes.Add(ctl, scr)
            J304107.Attributes.Add(ctl, scr)
            J304407.Attributes.Add(ctl, scr)
            J304507.Attributes.Add(ctl, scr)
            J304008.Attributes.Add(ctl, scr)
            J304108.Attributes.Add(ctl, scr)
            J304408.Attributes.Add(ctl, scr)
            J304508.Attributes.Add(ctl, scr)
            J304009.Attributes.Add(ctl, scr)
            J304109.Attributes.Add(ctl, scr)
            J304409.Attributes.Add(ctl, scr)
            J304509.Attributes.Add(ctl, scr)
            J3201.Attributes.Add(ctl, scr)
            J3205.Attributes.Add(ctl, scr)
            J3211.Attributes.Add(ctl, scr)
            J3215.Attributes.Add(ctl, scr)
            J4021.Attributes.Add(ctl, scr)
            J4031.Attributes.Add(ctl, scr)
            J404001.Attributes.Add(ctl, scr)
            J404101.Attributes.Add(ctl, scr)
            J404401.Attributes.Add(ctl, scr)
            J404501.Attributes.Add(ctl, scr)
            J404002.Attributes.Add(ctl, scr)
            J404102.Attributes.Add(ctl, scr)
            J404402.Attributes.Add(ctl, scr)
            J404502.Attributes.Add(ctl, scr)
            J404003.Attributes.Add(ctl, scr)
            J404103.Attributes.Add(ctl, scr)
            J404403.Attributes.Add(ctl, scr)
            J404503.Attributes.Add(ctl, scr)
            J404004.Attributes.Add(ctl, scr)
            J404104.Attributes.Add(ctl, scr)
            J404404.Attributes.Add(ctl, scr)
            J404504.Attributes.Add(ctl, scr)
            J404005.Attributes.Add(ctl, scr)
            J404105.Attributes.Add(ctl, scr)
            J404405.Attributes.Add(ctl, scr)
            J404505.Attributes.Add(ctl, scr)
            J404006.Attributes.Add(ctl, scr)
            J404106.Attributes.Add(ctl, scr)
            J404406.Attributes.Add(ctl, scr)
            J404506.Attributes.Add(ctl, scr)
            J404007.Attributes.Add(ctl, scr)
            J404107.Attributes.Add(ctl, scr)
            J404407.Attributes.Add(ctl, scr)
            J404507.Attributes.Add(ctl, scr)
            J404008.Attributes.Add(ctl, scr)
            J404108.Attributes.Add(ctl, scr)
            J404408.Attributes.Add(ctl, scr)
            J404508.Attributes.Add(ctl, scr)
            J404009.Attributes.Add(ctl, scr)
            J404109.Attributes.Add(ctl, scr)
            J404409.Attributes.Add(ctl, scr)
            J404509.Attributes.Add(ctl, scr)
            J4201.Attributes.Add(ctl, scr)
            J4205.Attributes.Add(ctl, scr)
            J4211.Attributes.Add(ctl, scr)
            J4215.Attributes.Add(ctl, scr)
            J5211.Attributes.Add(ctl, scr)
            J5215.Attributes.Add(ctl, scr)
            ' J1191 to J4191 get select-on-focus too. They are the editable fields the focus loop
            ' below can land on.
            J1191.Attributes.Add(ctl, scr)
            J2191.Attributes.Add(ctl, scr)
            J3191.Attributes.Add(ctl, scr)
            J4191.Attributes.Add(ctl, scr)
            J5191.Attributes.Add(ctl, scr)

            ' The era-year text is set and then hidden at once. The label keeps its value for
            ' later requests while showing nothing.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"

            NENDO.Visible = False             '年度非表示

            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　　療養給付費負担金対象費用額内訳表（市町村（平成１６年度以前分再掲））"

            ' Codes are zero-padded for display. Prefecture 5 becomes "05" and insurer 7 becomes
            ' "007". These padded strings then go, unquoted, into the lookup conditions, for
            ' example "HCD = 007 and TCD = 05".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            Label1000.Text = "平成17年 2月以前の"
            Label1001.Text = "平成17年 3月以前の"

            ' Loads the stored row before the focus search. Its True/False result is ignored here,
            ' because a failure has already been shown by JMsgBox inside Data_Set.
            Data_Set()

            ' Searches only two levels deep: each top-level page control, then its direct
            ' children. Text boxes nested deeper are not found. The objects are late-bound, so
            ' ReadOnly and Focus are resolved at run time.
            For Each ctl1 As Object In Page.Controls
                For Each ctl2 As Object In ctl1.Controls

                    ' Matches the exact type name, so a class derived from TextBox is skipped.
                    ' Exit For leaves only the inner loop, so the next top-level control is still
                    ' searched and Focus can be called again.
                    If ctl2.GetType().ToString() = "System.Web.UI.WebControls.TextBox" Then
                        If ctl2.Visible = True And ctl2.ReadOnly = False Then
                            ctl2.Focus()
                            Exit For
                        End If
                    End If

                Next
            Next

        End If

    End Sub

    ' ************************************************************************************************
    '                       画面初期表示処理
    ' 機能             : 画面にデータを表示する
    '
    ' 返り値           : True=正常、False=異常
    '
    ' ************************************************************************************************
    Private Function Data_Set() As Boolean

        '-----------------------------------------------------------------------
        '   データリーダー定義
        '-----------------------------------------------------------------------
        Dim OdbcReader As OdbcDataReader = Nothing

        '-----------------------------------------------------------------------
        '   変数定義
        '-----------------------------------------------------------------------
        Dim Sql As String = ""
        ' This overload owns its connection. It opens it in the Try block and always disconnects
        ' in Finally.
        Dim db As New OdbcDbIf

        '-----------------------------------------------------------------------
        '   戻り値初期化
        '-----------------------------------------------------------------------
        Data_Set = False

        '-----------------------------------------------------------------------
        '   ＳＱＬ編集
        '-----------------------------------------------------------------------
        Sql = Sql_Select_Set()

        ' The return value stays False unless the whole block finishes. Any exception is shown as
        ' a message rather than passed up to the caller.
        Try
            '-------------------------------------------------------------------
            '   Ｄｂオープン
            '-------------------------------------------------------------------
            db.Connect("kokuho", "kokuho", "kokuho", -1)

            '-------------------------------------------------------------------
            '   データリーダー取得（ＳＥＬＥＣＴ）
            '-------------------------------------------------------------------
            OdbcReader = db.ExecuteSql2(Sql, -1)
            ' Only the first row is used, since the key conditions in Sql_Select_Set are meant to
            ' pick a single row. With no row, Gamen_Set is skipped, the controls keep their markup
            ' values, and the function still returns True.
            If OdbcReader.HasRows Then

                '-------------------------------------------------------------------
                '   データ取得
                '-------------------------------------------------------------------
                OdbcReader.Read()

                '-------------------------------------------------------------------
                '   画面表示処理
                '-------------------------------------------------------------------
                Gamen_Set(OdbcReader)

            End If

            '-------------------------------------------------------------------
            '   戻り値設定
            '-------------------------------------------------------------------
            Data_Set = True

        Catch ex As Exception

            ' The error reaches the user only through JMsgBox. Data_Set then returns False, which
            ' Page_Load does not check.
            JMsgBox("Data_Set", ex.Message)

        Finally
            '-------------------------------------------------------------------
            '   データリーダークローズ
            '-------------------------------------------------------------------
            If Not OdbcReader Is Nothing Then OdbcReader.Dispose()
            '-------------------------------------------------------------------
            '   Ｄｂクローズ
            '-------------------------------------------------------------------
            db.Disconnect()
        End Try

    End Function

#Region " ﾃﾞｰﾀｾｯﾄ（トランザクション有り）[Data_Set]"
    ' ************************************************************************************************
    '                       ﾃﾞｰﾀｾｯﾄ（トランザクション有り）
    ' 機能             : 画面にデータを表示する
    '
    ' 返り値           : True=正常、False=異常
    '
    ' ************************************************************************************************
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        '-----------------------------------------------------------------------
        '   データリーダー定義
        '-----------------------------------------------------------------------
        Dim OdbcReader As OdbcDataReader = Nothing

        '-----------------------------------------------------------------------
        '   変数定義
        '-----------------------------------------------------------------------
        Dim Sql As String = ""
        ' Gets the name of the running method, "Data_Set", by reflection, so the error log names
        ' the procedure without a hard-coded string.
        Dim ProcName As String = System.Reflection.MethodBase.GetCurrentMethod().Name 'プロシージャ名

        '-----------------------------------------------------------------------
        '   戻り値初期化
        '-----------------------------------------------------------------------
        Data_Set = False

        '-----------------------------------------------------------------------
        '   ＳＱＬ編集
        '-----------------------------------------------------------------------
        Sql = Sql_Select_Set()

        ' Runs on the caller's open db and transaction, so this overload never connects, commits
        ' or disconnects. Those steps belong to the caller.
        Try

            '-------------------------------------------------------------------
            '   データリーダー取得（ＳＥＬＥＣＴ）
            '-------------------------------------------------------------------
            OdbcReader = db.ExecuteSql2(Sql, -1)
            ' Same handling as the overload that opens its own connection: only the first row is
            ' shown, and no row still counts as success.
            If OdbcReader.HasRows Then

                '-------------------------------------------------------------------
                '   データ取得
                '-------------------------------------------------------------------
                OdbcReader.Read()

                '-------------------------------------------------------------------
                '   画面表示処理
                '-------------------------------------------------------------------
                Gamen_Set(OdbcReader)

            End If

            '-------------------------------------------------------------------
            '   データリーダークローズ
            '-------------------------------------------------------------------
            OdbcReader.Dispose()

            '-------------------------------------------------------------------
            '   戻り値設定
            '-------------------------------------------------------------------
            Data_Set = True

        Catch ex As Exception
            ' The reader is disposed here on failure, because there is no Finally block in this
            ' overload.
            If OdbcReader IsNot Nothing Then OdbcReader.Dispose()

            ' The log line records the client address, browser name plus version, user id, page
            ' name, procedure, exception source and message, in the order set by
            ' cm.ErrorLogMessageFormat.
            Dim IpAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim Browser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, IpAddress, Browser, guserid, "J06006画", ProcName, ex.Source, ex.Message))
            ' Rethrows so the caller, which owns the transaction, can decide whether to roll back.
            Throw ex

        End Try
    End Function
#End Region

    ' ************************************************************************************************
    '
    '   機能             : 　修正ボタン クリック処理
    '
    '   返り値           : 無し
    '
    '   機能説明         :　画面入力された内容をデータベースに更新する
    '
    '   備考             :
    '
    '   更新履歴         :
    ' ************************************************************************************************
    Private Function Data_Update() As Boolean

        '-----------------------------------------------------------------------
        '   変数定義
        '-----------------------------------------------------------------------
        Dim Sql As String = ""
        ' The connection and transaction live only inside this call, so both update statements
        ' commit or fail together.
        Dim db As New OdbcDbIf
        ' Marks that the transaction has started. The rollback in Catch runs only once this is
        ' True.
        Dim Tran_Flg As Boolean = False
        Dim NowDate As New DateTime

        '-----------------------------------------------------------------------
        '   戻り値初期化
        '-----------------------------------------------------------------------
        Data_Update = False

        ' The stamp is taken before any SQL is built, so gupdchk(0) holds the new value that both
        ' update statements build from.
        NowDate = DateTime.Now
        ' The stamp is "yyyy/MM/dd HH:mm:ss" (19 characters) plus the millisecond padded to 3 digits.
        ' It always has 22 characters, so the Substring below never fails.
        gupdchk(0) = NowDate.ToString("yyyy/MM/dd HH:mm:ss") & NowDate.Millisecond.ToString("000")
        ' Only the first digit of the padded millisecond survives the cut. 345 ms keeps "3" and
        ' 7 ms keeps "0", so within one second the 20th character follows time order.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        ' Tran_Flg is set after Connect, so a failed Connect skips rollback and Disconnect. A
        ' failure in BeginTransaction comes after the flag is set, so it does lead to a rollback.
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)

            Tran_Flg = True

            '-------------------------------------------------------------------
            '   トランザクション開始
            '-------------------------------------------------------------------
            db.BeginTransaction()

            '-------------------------------------------------------------------
            '   ＳＱＬ編集
            '-------------------------------------------------------------------
            Sql = Sql_Update_Set_01()
            ' A zero result from the first statement is treated as the row having been changed by
            ' another user. The exception text tells the user to go back to the menu, and the
            ' Catch rolls everything back.
            If db.ExecuteSql5(Sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The second statement is checked the same way. Its zero result also undoes the first
            ' statement through the rollback.
            Sql = Sql_Update_Set_02()
            If db.ExecuteSql5(Sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '-------------------------------------------------------------------
            '   Ｄｂコミット
            '-------------------------------------------------------------------
            db.CommitTransaction()
            '-------------------------------------------------------------------
            '   Ｄｂクローズ
            '-------------------------------------------------------------------
            db.Disconnect()

            ' Only after the commit do slots 1 and 2 take the new stamp. The array then goes back
            ' to session, where Page_Load restores it on the next request. A failed update leaves
            ' the session copy unchanged.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk

            '-------------------------------------------------------------------
            '   戻り値設定
            '-------------------------------------------------------------------
            Data_Update = True

        Catch ex As Exception

            ' Rollback and Disconnect run only when the transaction was started. The success path
            ' has already disconnected before it reaches this block.
            If Tran_Flg Then

                '--------------------------------------------------------------------------
                '   トランザクション中時Rollback,Disconnect
                '--------------------------------------------------------------------------
                db.RollbackTransaction()
                ' Closes the connection on failure as well, because this overload has no Finally
                ' block.
                db.Disconnect()

            End If

            '-------------------------------------------------------------------------------
            '   エラー内容出力
            '-------------------------------------------------------------------------------
            JMsgBox("Data_Updatet", ex.Message)

        End Try

    End Function

#Region "ﾃﾞｰﾀ更新（トランザクション有り）[Data_Update]"
    ' ************************************************************************************************
    '
    '   機能             : 　修正ボタン クリック処理（トランザクション有り）
    '
    '   返り値           : 成功：true  失敗：false
    '
    '   機能説明         :　画面入力された内容をデータベースに更新する
    '
    '   備考             :
    '
    '   更新履歴         :
    ' ************************************************************************************************
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        '-----------------------------------------------------------------------
        '   変数定義
        '-----------------------------------------------------------------------
        Dim Sql As String = ""
        ' This version is meant for a caller that already holds the connection and transaction, so
        ' it has no Tran_Flg and does no connect, commit or rollback.
        Dim NowDate As New DateTime
        ' Reflection gives "Data_Update" for the error log line.
        Dim ProcName As String = System.Reflection.MethodBase.GetCurrentMethod().Name 'プロシージャ名

        '-----------------------------------------------------------------------
        '   戻り値初期化
        '-----------------------------------------------------------------------
        Data_Update = False

        ' Builds the same 20-character stamp as the overload that opens its own connection: the
        ' date and time to the second plus the first millisecond digit.
        NowDate = DateTime.Now
        gupdchk(0) = NowDate.ToString("yyyy/MM/dd HH:mm:ss") & NowDate.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        ' Any failure is logged and rethrown. The caller's transaction then decides whether both
        ' statements are kept.
        Try

            '-------------------------------------------------------------------
            '   ＳＱＬ編集
            '-------------------------------------------------------------------
            Sql = Sql_Update_Set_01()
            ' A zero result from ExecuteSql5 means the other user message is thrown. Throwing here
            ' skips the second statement and the session update.
            If db.ExecuteSql5(Sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The second table must also report a non-zero result before the stamps change.
            Sql = Sql_Update_Set_02()
            If db.ExecuteSql5(Sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Session("UpdChk") is updated before the caller commits. If the caller later rolls
            ' back, the session holds a stamp that was never stored.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk

            '-------------------------------------------------------------------
            '   戻り値設定
            '-------------------------------------------------------------------
            Data_Update = True

        Catch ex As Exception

            ' Writes the same log line as the Data_Set overload, then passes the error up
            ' unchanged.
            Dim IpAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim Browser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, IpAddress, Browser, guserid, "J06006画", ProcName, ex.Source, ex.Message))
            ' Rethrows so the caller can roll back its transaction.
            Throw ex

        End Try

    End Function
#End Region

    ' ************************************************************************************************
    '   機能             :エラーチェック処理
    '
    '   返り値           :
    '   　　True   = 正常
    '   　　False  = 異常
    '
    '   機能説明         :入力内容のチェック
    '
    '   備考             :
    '
    '   更新履歴         :
    ' ************************************************************************************************
    Private Function Data_Check() As Boolean

        '-----------------------------------------------------------------------
        '   変数定義
        '-----------------------------------------------------------------------
        Dim ChkCls As New ClsCheck

        '---------------------------------------------------------------
        '   戻り値初期化
        '---------------------------------------------------------------
        Data_Check = False

        ' Open runs before the Try block. If it throws, the Finally block with Close is never
        ' reached and the exception goes to the caller.
        ChkCls.Open()

        'クラスデータ設定
        ChkCls.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' The checker gets the same key values the page loaded from session.
        ChkCls.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ChkCls.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        ChkCls.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        ' gdiv is the last key passed to the checker. All of these are set before the check steps
        ' run.
        ChkCls.gdiv = gdiv

        ' Order matters: the error tables are cleared, the check is run, the error table is
        ' rebuilt, and then the page queries it for failures.
        Try

            ' Clears any mark left by an earlier check, so "ERR" appears only when this run finds
            ' errors.
            J5191MK.Text = ""

            'ｴﾗｰﾜｰｸ削除
            ChkCls.HJERR削()
            ' Both the error table and its work table are emptied, so results from an earlier
            ' check cannot mix with this run.
            ChkCls.HJERRW削()

            ' Runs the check for this screen, then HJERR作(1) fills the error table that the Exist
            ' query reads next.
            ChkCls.J06006CHK(0)

            ChkCls.HJERR作(1)

            ' MK表示の場合(エラーがある場合)

            If ChkCls.Exist(1, "EJ06641", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' Set when at least one HJERR row for code EJ06641 has 正誤 = '×'. Otherwise the
                ' mark stays empty.
                J5191MK.Text = "ERR"
            End If

            ' The changed pm goes back into session before the print window opens, so the print
            ' page sees gikbn1 = 2.
            pm.gikbn1 = 2
            Session("Param") = pm
            ' The error print page opens with P=ERR1 after every check that completes, whether or
            ' not the ERR mark was set.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ' True means the check ran to the end. It does not mean the data has no errors, which
            ' is what J5191MK shows.
            Data_Check = True

        Catch ex As Exception

            ' A failure in any check step is shown as a message, and Data_Check returns False.
            JMsgBox("Data_Check", ex.Message)

        Finally
            ' Close runs whether the check passed or failed, as long as Open succeeded.
            ChkCls.Close()
        End Try

    End Function

#Region " ＳＥＬＥＣＴ文編集 [Sql_Select_Set]"
    ' ************************************************************************************************
    '                       ＳＥＬＥＣＴ文編集
    ' 機能             : 様式６（６）（JISY07001B・JISY07002B）の画面表示用ＳＥＬＥＣＴ文を編集する
    '                    （様式６（５）J06005画の同名関数と同じ列、表のみ異なる）
    ' 返り値           : ＳＥＬＥＣＴ文
    '
    ' ************************************************************************************************
    Private Function Sql_Select_Set() As String
        ' Starts the select list with the three key columns. Each later column gets an alias with
        ' the dot replaced by an underscore, so the two tables' columns have distinct names in the
        ' reader.
        Dim e As String = "select tb1.NENDO as tb1_NENDO,tb1.TCD as tb1_TCD,tb1.HCD as tb1_HCD"
        ' Row counter for the detail columns. The For loop resets it for each column prefix.
        Dim i As Integer
        '明細（J1040～J1045は01～15、J2040～J4045は01～09）
        For Each wKoumoku As String In New String() {"tb1.J1040", "tb1.J1041", "tb1.J1044", "tb1.J1045", "tb1.J2040", "tb1.J2041", "tb1.J2044", "tb1.J2045",
                                                     "tb2.J3040", "tb2.J3041", "tb2.J3044", "tb2.J3045", "tb2.J4040", "tb2.J4041", "tb2.J4044", "tb2.J4045"}
            ' Prefixes from section 1 get rows 01 to 15 and all others get 01 to 09. For example,
            ' "tb1.J1040" with i = 1 adds ",tb1.J104001 as tb1_J104001". That gives 4 × 15 + 12 ×
            ' 9 = 168 detail columns in total.
            For i = 1 To If(wKoumoku.StartsWith("tb1.J1"), 15, 9)
                ' The two-digit row number is added to both the column and its alias, so the
                ' aliases match the row-numbered text box names.
                e &= "," & wKoumoku & i.ToString("00") & " as " & wKoumoku.Replace(".", "_") & i.ToString("00")
            Next
        Next
        '合計
        For Each wKoumoku As String In New String() {"tb1.J1021", "tb1.J1031", "tb1.J1201", "tb1.J1205", "tb1.J1211", "tb1.J1215",
                                                     "tb1.J2021", "tb1.J2031", "tb1.J2201", "tb1.J2205", "tb1.J2211", "tb1.J2215",
                                                     "tb2.J3021", "tb2.J3031", "tb2.J3201", "tb2.J3205", "tb2.J3211", "tb2.J3215",
                                                     "tb2.J4021", "tb2.J4031", "tb2.J4201", "tb2.J4205", "tb2.J4211", "tb2.J4215",
                                                     "tb2.J5211", "tb2.J5215", "tb2.J1191", "tb2.J2191", "tb2.J3191", "tb2.J4191", "tb2.J5191",
                                                     "tb1.UPDCHK", "tb2.UPDCHK"}
            ' Adds 33 single columns: totals, the 191 values, and both tables' UPDCHK. The aliases
            ' tb1_UPDCHK and tb2_UPDCHK keep the two update stamps apart.
            e &= "," & wKoumoku & " as " & wKoumoku.Replace(".", "_")
        Next
        ' Sections 1 and 2 come from tb1, and sections 3 to 5 and the 191 values come from tb2.
        e &= " from JISY07001B as tb1"
        ' Inner join on year, prefecture and insurer. If either table lacks the row, no row comes
        ' back and Data_Set leaves the screen unfilled.
        e &= " inner join JISY07002B as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The year is compared as a quoted string, while prefecture and insurer are compared as
        ' bare numbers. The range 001–299 is read as 1–299, so an insurer number outside that
        ' range returns no row.
        e &= "  where tb1.NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "'   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   tb1.HCD between 001 and 299"
        ' The statement ends with a semicolon and is returned whole, with nothing bound as a
        ' parameter.
        e &= ";"
        ' The same text serves both Data_Set overloads, so they always read the same columns.
        Return e
    End Function
#End Region

End Class
