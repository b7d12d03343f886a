' Serves a data-entry screen. On every request it checks the session, copies the session parameter
' object's key fields into shared variables and builds a composite check key. On the first request
' it sets which text boxes are read-only or hidden, adds client focus behaviour, fills the header
' labels, loads one database row through Data_Set and puts the cursor in the first editable box.
' Data_Update writes the screen back through five statements in a single transaction. It also
' stamps a timestamp array that is kept in session between requests. Both methods get their SQL
' text from the Sql_* functions; Data_Set hands its open reader to Gamen_Set.
Imports System.Data.Odbc
Imports NORRABEX.ClsCommon

Partial Class JT022画61
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request, postbacks included, and before control event handlers run. The shared
    ''' variables below are therefore refreshed from session each time before any button handler
    ''' reads them.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        If Session("Param") Is Nothing Then
            ' With a single argument Response.Redirect ends the response, so nothing after this
            ' runs when the session has expired.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' All shared values below come from this session object, so they are only as current
            ' as what was last stored under "Param".
            pm = Session("Param")
        End If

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
        ' The key is a fixed-width concatenation of 4 + 6 + 2 + 3 + 2 = 17 characters. For
        ' example, prefecture number 7 becomes "07", insurer number 5 becomes "005" and gdiv 1
        ' becomes "01", so the parts line up at the same positions in every key.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Restores the stamp array that Data_Update saved after its last commit. When nothing is
        ' in session yet, gupdchk keeps whatever it already held, and Data_Update expects it to
        ' have indexes 0 to 5.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = Session("UpdChk")
        End If

        ' ReadOnly, Visible, OnClientClick and Attributes are kept in view state, so setting them
        ' only on the first request still holds across postbacks as long as view state stays
        ' enabled.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' When gLock is 1 the register and check buttons are hidden, so the form can be viewed
            ' but not submitted. The back button's confirm is cleared because there is nothing
            ' unsaved to warn about.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            ' Hidden controls are not rendered to the browser, but their server-side values are
            ' still kept in view state and can be read in code.
            DIV.ReadOnly = True
            DIV.Visible = False
            STUKI.ReadOnly = True
            STUKI.Visible = False
            ETUKI.ReadOnly = True
            ETUKI.Visible = False
            ' Most boxes come in groups numbered 1, 2, 3, 4 and 7, with some groups lacking a 2.
            ' In every group the member ending in 4 is made read-only. A read-only TextBox ignores
            ' posted changes, so its value can only come from server code.
            J014.ReadOnly = True
            J304.ReadOnly = True
            J024.ReadOnly = True
            J034.ReadOnly = True

            ' The J126x to J129x groups follow the same rule: only the member ending in 4 is
            ' locked.
            J1264.ReadOnly = True
            J1274.ReadOnly = True
            J1284.ReadOnly = True
            J1294.ReadOnly = True


            J044.ReadOnly = True
            エラー数.ReadOnly = True
            エラー数.Visible = False
            ' Here the whole J05x group is read-only, not just its 4 member. The same holds below
            ' for J08x, J208x, J39x, J308x, J48x, J108x and J57x, whose members ending in 1, 2, 3,
            ' 4 and 7 are all locked.
            J051.ReadOnly = True
            J052.ReadOnly = True
            J053.ReadOnly = True
            J054.ReadOnly = True

            J057.ReadOnly = True
            J074.ReadOnly = True
            J081.ReadOnly = True
            J082.ReadOnly = True
            J083.ReadOnly = True
            J084.ReadOnly = True
            J087.ReadOnly = True
            J2004.ReadOnly = True
            J2014.ReadOnly = True
            J2024.ReadOnly = True
            J2054.ReadOnly = True
            J2074.ReadOnly = True
            J2081.ReadOnly = True
            J2082.ReadOnly = True
            J2083.ReadOnly = True
            J2084.ReadOnly = True
            J2087.ReadOnly = True
            J314.ReadOnly = True
            J324.ReadOnly = True
            J334.ReadOnly = True
            J364.ReadOnly = True

            J384.ReadOnly = True
            J391.ReadOnly = True
            J392.ReadOnly = True
            J393.ReadOnly = True
            J394.ReadOnly = True
            J397.ReadOnly = True
            J3004.ReadOnly = True
            J3014.ReadOnly = True
            J3024.ReadOnly = True
            J3054.ReadOnly = True
            J3074.ReadOnly = True
            J3081.ReadOnly = True
            J3082.ReadOnly = True
            J3083.ReadOnly = True
            J3084.ReadOnly = True
            J3087.ReadOnly = True
            J404.ReadOnly = True
            J414.ReadOnly = True
            J424.ReadOnly = True
            J454.ReadOnly = True
            J474.ReadOnly = True
            J481.ReadOnly = True
            J482.ReadOnly = True
            J483.ReadOnly = True
            J484.ReadOnly = True
            J487.ReadOnly = True
            J1004.ReadOnly = True
            J1014.ReadOnly = True
            J1024.ReadOnly = True
            J1054.ReadOnly = True
            J1074.ReadOnly = True
            J1081.ReadOnly = True
            J1082.ReadOnly = True
            J1083.ReadOnly = True
            J1084.ReadOnly = True
            J1087.ReadOnly = True
            J494.ReadOnly = True
            J504.ReadOnly = True
            J514.ReadOnly = True
            J544.ReadOnly = True
            J564.ReadOnly = True
            J571.ReadOnly = True
            J572.ReadOnly = True
            J573.ReadOnly = True
            J574.ReadOnly = True
            J577.ReadOnly = True

            エラー表示.ReadOnly = True
            エラー表示.Visible = False
            エラー表示.Visible = False
            ' Selects the whole content when a box gains focus, so typing replaces the old value
            ' instead of adding to it. It is added to read-only boxes too, where it only selects
            ' their text.
            DIV.Attributes.Add("onfocus", "this.select();")
            STUKI.Attributes.Add("onfocus", "this.select();")
            ETUKI.Attributes.Add("onfocus", "this.select();")
            J011.Attributes.Add("onfocus", "this.select();")
            J012.Attributes.Add("onfocus", "this.select();")
            J013.Attributes.Add("onfocus", "this.select();")
            J014.Attributes.Add("onfocus", "this.select();")
            J017.Attributes.Add("onfocus", "this.select();")
            J301.Attributes.Add("onfocus", "this.select();")
            J302.Attributes.Add("onfocus", "this.select();")
            J303.Attributes.Add("onfocus", "this.select();")
            J304.Attributes.Add("onfocus", "this.select();")
            J307.Attributes.Add("onfocus", "this.select();")
            J021.Attributes.Add("onfocus", "this.select();")
            J023.Attributes.Add("onfocus", "this.select();")
            J024.Attributes.Add("onfocus", "this.select();")
            J027.Attributes.Add("onfocus", "this.select();")
            J031.Attributes.Add("onfocus", "this.select();")
            J032.Attributes.Add("onfocus", "this.select();")
            J033.Attributes.Add("onfocus", "this.select();")
            J034.Attributes.Add("onfocus", "this.select();")
            J037.Attributes.Add("onfocus", "this.select();")
            J1261.Attributes.Add("onfocus", "this.select();")
            J1262.Attributes.Add("onfocus", "this.select();")
            J1263.Attributes.Add("onfocus", "this.select();")
            J1264.Attributes.Add("onfocus", "this.select();")
            J1267.Attributes.Add("onfocus", "this.select();")
            J1271.Attributes.Add("onfocus", "this.select();")
            J1272.Attributes.Add("onfocus", "this.select();")
            J1273.Attributes.Add("onfocus", "this.select();")
            J1274.Attributes.Add("onfocus", "this.select();")
            J1277.Attributes.Add("onfocus", "this.select();")
            J1281.Attributes.Add("onfocus", "this.select();")
            J1282.Attributes.Add("onfocus", "this.select();")
            J1283.Attributes.Add("onfocus", "this.select();")
            J1284.Attributes.Add("onfocus", "this.select();")
            J1287.Attributes.Add("onfocus", "this.select();")
            J1291.Attributes.Add("onfocus", "this.select();")
            J1292.Attributes.Add("onfocus", "this.select();")
            J1293.Attributes.Add("onfocus", "this.select();")
            J1294.Attributes.Add("onfocus", "this.select();")
            J1297.Attributes.Add("onfocus", "this.select();")
            J041.Attributes.Add("onfocus", "this.select();")
            J042.Attributes.Add("onfocus", "this.select();")
            J043.Attributes.Add("onfocus", "this.select();")
            J044.Attributes.Add("onfocus", "this.select();")
            J047.Attributes.Add("onfocus", "this.select();")
            エラー数.Attributes.Add("onfocus", "this.select();")
            J051.Attributes.Add("onfocus", "this.select();")
            J052.Attributes.Add("onfocus", "this.select();")
            J053.Attributes.Add("onfocus", "this.select();")
            J054.Attributes.Add("onfocus", "this.select();")
            J057.Attributes.Add("onfocus", "this.select();")
            J071.Attributes.Add("onfocus", "this.select();")
            J072.Attributes.Add("onfocus", "this.select();")
            J073.Attributes.Add("onfocus", "this.select();")
            J074.Attributes.Add("onfocus", "this.select();")
            J077.Attributes.Add("onfocus", "this.select();")
            J081.Attributes.Add("onfocus", "this.select();")
            J082.Attributes.Add("onfocus", "this.select();")
            J083.Attributes.Add("onfocus", "this.select();")
            J084.Attributes.Add("onfocus", "this.select();")
            J087.Attributes.Add("onfocus", "this.select();")
            J2001.Attributes.Add("onfocus", "this.select();")
            J2002.Attributes.Add("onfocus", "this.select();")
            J2003.Attributes.Add("onfocus", "this.select();")
            J2004.Attributes.Add("onfocus", "this.select();")
            J2007.Attributes.Add("onfocus", "this.select();")
            J2011.Attributes.Add("onfocus", "this.select();")
            J2012.Attributes.Add("onfocus", "this.select();")
            J2013.Attributes.Add("onfocus", "this.select();")
            J2014.Attributes.Add("onfocus", "this.select();")
            J2017.Attributes.Add("onfocus", "this.select();")
            J2021.Attributes.Add("onfocus", "this.select();")
            J2023.Attributes.Add("onfocus", "this.select();")
            J2024.Attributes.Add("onfocus", "this.select();")
            J2027.Attributes.Add("onfocus", "this.select();")
            J2051.Attributes.Add("onfocus", "this.select();")
            J2052.Attributes.Add("onfocus", "this.select();")
            J2053.Attributes.Add("onfocus", "this.select();")
            J2054.Attributes.Add("onfocus", "this.select();")
            J2057.Attributes.Add("onfocus", "this.select();")
            J2071.Attributes.Add("onfocus", "this.select();")
            J2072.Attributes.Add("onfocus", "this.select();")
            J2073.Attributes.Add("onfocus", "this.select();")
            J2074.Attributes.Add("onfocus", "this.select();")
            J2077.Attributes.Add("onfocus", "this.select();")
            J2081.Attributes.Add("onfocus", "this.select();")
            J2082.Attributes.Add("onfocus", "this.select();")
            J2083.Attributes.Add("onfocus", "this.select();")
            J2084.Attributes.Add("onfocus", "this.select();")
            J2087.Attributes.Add("onfocus", "this.select();")
            J311.Attributes.Add("onfocus", "this.select();")
            J312.Attributes.Add("onfocus", "this.select();")
            J313.Attributes.Add("onfocus", "this.select();")
            J314.Attributes.Add("onfocus", "this.select();")
            J317.Attributes.Add("onfocus", "this.select();")
            J321.Attributes.Add("onfocus", "this.select();")
            J322.Attributes.Add("onfocus", "this.select();")
            J323.Attributes.Add("onfocus", "this.select();")
            J324.Attributes.Add("onfocus", "this.select();")
            J327.Attributes.Add("onfocus", "this.select();")

            J331.Attributes.Add("onfocus", "this.select();")
            J333.Attributes.Add("onfocus", "this.select();")
            J334.Attributes.Add("onfocus", "this.select();")
            J337.Attributes.Add("onfocus", "this.select();")
            J361.Attributes.Add("onfocus", "this.select();")
            J362.Attributes.Add("onfocus", "this.select();")
            J363.Attributes.Add("onfocus", "this.select();")
            J364.Attributes.Add("onfocus", "this.select();")
            J367.Attributes.Add("onfocus", "this.select();")

            J381.Attributes.Add("onfocus", "this.select();")
            J382.Attributes.Add("onfocus", "this.select();")
            J383.Attributes.Add("onfocus", "this.select();")
            J384.Attributes.Add("onfocus", "this.select();")
            J387.Attributes.Add("onfocus", "this.select();")
            J391.Attributes.Add("onfocus", "this.select();")
            J392.Attributes.Add("onfocus", "this.select();")
            J393.Attributes.Add("onfocus", "this.select();")
            J394.Attributes.Add("onfocus", "this.select();")
            J397.Attributes.Add("onfocus", "this.select();")
            J3001.Attributes.Add("onfocus", "this.select();")
            J3002.Attributes.Add("onfocus", "this.select();")
            J3003.Attributes.Add("onfocus", "this.select();")
            J3004.Attributes.Add("onfocus", "this.select();")
            J3007.Attributes.Add("onfocus", "this.select();")
            J3011.Attributes.Add("onfocus", "this.select();")
            J3012.Attributes.Add("onfocus", "this.select();")
            J3013.Attributes.Add("onfocus", "this.select();")
            J3014.Attributes.Add("onfocus", "this.select();")
            J3017.Attributes.Add("onfocus", "this.select();")
            J3021.Attributes.Add("onfocus", "this.select();")
            J3023.Attributes.Add("onfocus", "this.select();")
            J3024.Attributes.Add("onfocus", "this.select();")
            J3027.Attributes.Add("onfocus", "this.select();")
            J3051.Attributes.Add("onfocus", "this.select();")
            J3052.Attributes.Add("onfocus", "this.select();")
            J3053.Attributes.Add("onfocus", "this.select();")
            J3054.Attributes.Add("onfocus", "this.select();")
            J3057.Attributes.Add("onfocus", "this.select();")

            J3071.Attributes.Add("onfocus", "this.select();")
            J3072.Attributes.Add("onfocus", "this.select();")
            J3073.Attributes.Add("onfocus", "this.select();")
            J3074.Attributes.Add("onfocus", "this.select();")
            J3077.Attributes.Add("onfocus", "this.select();")
            J3081.Attributes.Add("onfocus", "this.select();")
            J3082.Attributes.Add("onfocus", "this.select();")
            J3083.Attributes.Add("onfocus", "this.select();")
            J3084.Attributes.Add("onfocus", "this.select();")
            J3087.Attributes.Add("onfocus", "this.select();")
            J401.Attributes.Add("onfocus", "this.select();")
            J402.Attributes.Add("onfocus", "this.select();")
            J403.Attributes.Add("onfocus", "this.select();")
            J404.Attributes.Add("onfocus", "this.select();")
            J407.Attributes.Add("onfocus", "this.select();")
            J411.Attributes.Add("onfocus", "this.select();")
            J412.Attributes.Add("onfocus", "this.select();")
            J413.Attributes.Add("onfocus", "this.select();")
            J414.Attributes.Add("onfocus", "this.select();")
            J417.Attributes.Add("onfocus", "this.select();")
            J421.Attributes.Add("onfocus", "this.select();")
            J423.Attributes.Add("onfocus", "this.select();")
            J424.Attributes.Add("onfocus", "this.select();")
            J427.Attributes.Add("onfocus", "this.select();")
            J451.Attributes.Add("onfocus", "this.select();")
            J452.Attributes.Add("onfocus", "this.select();")
            J453.Attributes.Add("onfocus", "this.select();")
            J454.Attributes.Add("onfocus", "this.select();")
            J457.Attributes.Add("onfocus", "this.select();")
            J471.Attributes.Add("onfocus", "this.select();")
            J472.Attributes.Add("onfocus", "this.select();")
            J473.Attributes.Add("onfocus", "this.select();")
            J474.Attributes.Add("onfocus", "this.select();")
            J477.Attributes.Add("onfocus", "this.select();")
            J481.Attributes.Add("onfocus", "this.select();")
            J482.Attributes.Add("onfocus", "this.select();")
            J483.Attributes.Add("onfocus", "this.select();")
            J484.Attributes.Add("onfocus", "this.select();")
            J487.Attributes.Add("onfocus", "this.select();")
            J1001.Attributes.Add("onfocus", "this.select();")
            J1002.Attributes.Add("onfocus", "this.select();")
            J1003.Attributes.Add("onfocus", "this.select();")
            J1004.Attributes.Add("onfocus", "this.select();")
            J1007.Attributes.Add("onfocus", "this.select();")
            J1011.Attributes.Add("onfocus", "this.select();")
            J1012.Attributes.Add("onfocus", "this.select();")
            J1013.Attributes.Add("onfocus", "this.select();")
            J1014.Attributes.Add("onfocus", "this.select();")
            J1017.Attributes.Add("onfocus", "this.select();")
            J1021.Attributes.Add("onfocus", "this.select();")
            J1023.Attributes.Add("onfocus", "this.select();")
            J1024.Attributes.Add("onfocus", "this.select();")
            J1027.Attributes.Add("onfocus", "this.select();")
            J1051.Attributes.Add("onfocus", "this.select();")
            J1052.Attributes.Add("onfocus", "this.select();")
            J1053.Attributes.Add("onfocus", "this.select();")
            J1054.Attributes.Add("onfocus", "this.select();")
            J1057.Attributes.Add("onfocus", "this.select();")
            J1071.Attributes.Add("onfocus", "this.select();")
            J1072.Attributes.Add("onfocus", "this.select();")
            J1073.Attributes.Add("onfocus", "this.select();")
            J1074.Attributes.Add("onfocus", "this.select();")
            J1077.Attributes.Add("onfocus", "this.select();")
            J1081.Attributes.Add("onfocus", "this.select();")
            J1082.Attributes.Add("onfocus", "this.select();")
            J1083.Attributes.Add("onfocus", "this.select();")
            J1084.Attributes.Add("onfocus", "this.select();")
            J1087.Attributes.Add("onfocus", "this.select();")
            J491.Attributes.Add("onfocus", "this.select();")
            J492.Attributes.Add("onfocus", "this.select();")
            J493.Attributes.Add("onfocus", "this.select();")
            J494.Attributes.Add("onfocus", "this.select();")
            J497.Attributes.Add("onfocus", "this.select();")
            J501.Attributes.Add("onfocus", "this.select();")
            J502.Attributes.Add("onfocus", "this.select();")
            J503.Attributes.Add("onfocus", "this.select();")
            J504.Attributes.Add("onfocus", "this.select();")
            J507.Attributes.Add("onfocus", "this.select();")
            J511.Attributes.Add("onfocus", "this.select();")
            J513.Attributes.Add("onfocus", "this.select();")
            J514.Attributes.Add("onfocus", "this.select();")
            J517.Attributes.Add("onfocus", "this.select();")
            J541.Attributes.Add("onfocus", "this.select();")
            J542.Attributes.Add("onfocus", "this.select();")
            J543.Attributes.Add("onfocus", "this.select();")
            J544.Attributes.Add("onfocus", "this.select();")
            J547.Attributes.Add("onfocus", "this.select();")
            J561.Attributes.Add("onfocus", "this.select();")
            J562.Attributes.Add("onfocus", "this.select();")
            J563.Attributes.Add("onfocus", "this.select();")
            J564.Attributes.Add("onfocus", "this.select();")
            J567.Attributes.Add("onfocus", "this.select();")
            J571.Attributes.Add("onfocus", "this.select();")
            J572.Attributes.Add("onfocus", "this.select();")
            J573.Attributes.Add("onfocus", "this.select();")
            J574.Attributes.Add("onfocus", "this.select();")
            J577.Attributes.Add("onfocus", "this.select();")
            ' Text001 gets the select-on-focus behaviour but is not in the read-only list above,
            ' so it stays editable.
            Text001.Attributes.Add("onfocus", "this.select();")
            エラー表示.Attributes.Add("onfocus", "this.select();")


            ' In a custom date format, "/" is replaced by the current culture's date separator, so
            ' the shown text can differ between server cultures.
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            ' TCD is filled before the next line because that line builds its condition string
            ' from TCD.Text.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The condition is built from the padded label texts. For insurer 5 in prefecture 7 it
            ' reads "HCD = 005 and TCD = 07".
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")
            ' The Boolean result is not checked here; Data_Set reports its own failures through
            ' JMsgBox.
            Call Data_Set()
            ' Searches only two levels: the page's direct children and their children. Exit For
            ' leaves only the inner loop, so the outer loop goes on with the next top-level
            ' control.
            For Each child In Page.Controls
                For Each tbx In child.Controls
                    ' The full type name is compared as a string, so only exact TextBox instances
                    ' match and subclasses of TextBox are skipped. tbx is late-bound, and ReadOnly
                    ' is only read after this check passes.
                    If tbx.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        If tbx.Visible = True And tbx.ReadOnly = False Then
                            tbx.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next

        End If
    End Sub
    ''' <summary>
    ''' Loads the screen from the row that the Sql_Select_Set text returns. It returns True only
    ''' when the Try block runs to its end, even if no row was found. On any exception it releases
    ''' what was opened, shows the message and returns False.
    ''' </summary>
    Private Function Data_Set() As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim odbc As New OdbcDbIf
        ' Set only after Connect returns, so the Catch block disconnects only a connection that
        ' actually opened.
        Dim dbOpen As Boolean = False
        Data_Set = False
        strSQL = Sql_Select_Set()
        Try
            odbc.Connect("kokuho", "kokuho", "kokuho", -1)
            dbOpen = True
            dr = odbc.ExecuteSql2(strSQL, -1)
            ' Only the first row is used. When there are no rows, Gamen_Set is skipped and the
            ' controls keep the values Page_Load gave them.
            If dr.HasRows = True Then
                dr.Read()
                Call Gamen_Set(dr)
            End If

            ' These two calls run only when no exception was thrown. After an error, the Catch
            ' block disposes the reader and disconnects.
            odbc.Disconnect()
            dr.Dispose()
            Data_Set = True
        Catch ex As Exception
            ' dr is still Nothing if the failure came before ExecuteSql2 returned, hence the
            ' guard.
            If dr IsNot Nothing Then dr.Dispose()
            If dbOpen = True Then odbc.Disconnect()
            Call JMsgBox("Data_Set", ex.Message)
        End Try
    End Function


    ''' <summary>
    ''' Saves the screen through the five Sql_Update_Set_0x statements as one transaction. A new
    ''' stamp in gupdchk(0) is built first so that the builders can use it. Returns True only after
    ''' commit; any failure rolls back every statement already run and shows the message.
    ''' </summary>
    Private Function Data_Update() As Boolean

        Dim strSQL As String = ""
        Dim odbc As New OdbcDbIf
        Data_Update = False

        Dim dbOpen As Boolean = False
        Dim dt As DateTime = DateTime.Now
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")

        ' The stamp is 19 characters of date and time followed by the millisecond count, padded
        ' to 3 digits. Cutting to 20 characters keeps the tenths, so 7 ms and 457 ms give ":ss0" and
        ' ":ss4". gupdchk(0) is assigned before any Sql_Update_Set_0x call, so those builders see
        ' the new value rather than the previous one.
        gupdchk(0) = gupdchk(0).Substring(0, 20)
        ' Connect, BeginTransaction and all five updates share this Try, so an error at any step
        ' reaches the single rollback path in the Catch block.
        Try
            odbc.Connect("kokuho", "kokuho", "kokuho", -1)
            dbOpen = True
            odbc.BeginTransaction()

            strSQL = Sql_Update_Set_01()
            ' A result of 0 is treated as "another user has already processed this; return to the
            ' menu". The throw makes the Catch block roll back the earlier updates in this
            ' transaction. The same check follows each of the five statements.
            If odbc.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            strSQL = Sql_Update_Set_02()
            If odbc.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            strSQL = Sql_Update_Set_03()
            If odbc.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            strSQL = Sql_Update_Set_04()
            If odbc.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            strSQL = Sql_Update_Set_05()
            If odbc.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Commit happens before the stamps are copied, so a failed save leaves gupdchk(1) to
            ' gupdchk(5) with their previous values.
            odbc.CommitTransaction()
            odbc.Disconnect()
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            gupdchk(3) = gupdchk(0)
            gupdchk(4) = gupdchk(0)
            gupdchk(5) = gupdchk(0)
            ' Saved so that Page_Load reloads these stamps into gupdchk on the next request.
            Session("UpdChk") = gupdchk
            Data_Update = True
        Catch ex As Exception
            ' Rollback and disconnect run only if Connect succeeded. A failure during Connect
            ' itself just shows the message.
            If dbOpen = True Then
                odbc.RollbackTransaction()
                odbc.Disconnect()
            End If
            ' The first argument is passed to JMsgBox unchanged as the label for where the error
            ' came from.
            Call JMsgBox("Data_Updatet", ex.Message)
        End Try
    End Function

End Class
