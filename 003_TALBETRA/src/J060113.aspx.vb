' Prepares a data-entry page on each load. It takes the parameter structure from Session("Param"),
' or sends the user to the login page when it is missing. It copies the structure's values into
' page fields and joins five of them into the lock key gchkkey. On the first request only, it
' applies the lock flag to the buttons, makes the summary cells read-only, gives text boxes a
' select-on-focus script, fills the heading and the prefecture and insurer labels, calls Data_Set
' and picks a text box for initial focus. The copies run before the first-request block because
' that block reads gﾈﾝﾄﾞ and the two code numbers.
Imports System.Data.SqlClient

Partial Public Class J060113画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Handles every request, first load and postback alike. Session reads and field copies repeat
    ''' each time. ReadOnly, Visible and attribute settings are made only on the first load, so on
    ''' postbacks they are present only as far as view state carries them.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '戻り先
        If Session("Param") Is Nothing Then
            ' The one-argument Redirect ends the response, so when Param is gone, as after a
            ' session timeout, none of the code below runs and pm is not read.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' Session("Param") must hold a ClsCommon.Param_Struct; any other type makes CType
            ' throw here rather than redirect.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' A new page object serves each request, so these fields are filled from pm every time,
        ' postbacks included, not only on first load.
        guserid = pm.guserid
        ' The prefecture number is padded to two digits twice below: in gchkkey and in TCD.Text,
        ' which the master lookups then read.
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' The insurer number is padded to three digits both in gchkkey and in HCD.Text, so 12
        ' becomes "012".
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' gﾈﾝｹﾞﾂ is formatted with the pattern yyyyMM for the key, so only its year and month
        ' reach gchkkey.
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        ' gﾈﾝﾄﾞ is used three ways below: its yyyy text starts gchkkey, its yyyyMMdd text goes to
        ' cm.GetWareki for NENDO, and the same text goes to cm.GetWarekiR for the heading.
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ

        ' gdiv must be copied before gchkkey is built, since it forms the key's last part.
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        ' After these copies, gchkkey joins year (4 characters), year-month (6), prefecture as d2,
        ' insurer as d3 and gdiv as d2, 17 characters in all; prefecture 5, insurer 12 and gdiv 3
        ' give the tail "05" "012" "03". The d formats set only a minimum width, so a value of 100
        ' or more in a d2 part yields three digits and a longer key.
        gskbn3 = pm.gskbn3
        'chkkey ﾛｯｸ制御用
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' UpdChk is optional. When the session has none, gupdchk keeps whatever the page object
        ' started with; when present it must be a String array or CType throws.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If

        ' Page setup runs once per visit. Inside, 戻るボタン first gets a client confirm whose false
        ' result (Cancel) stops its postback. Then pm.gLock = 1 hides 登録ボタン and ﾁｪｯｸボタン and clears
        ' that confirm; any other gLock value leaves both buttons shown and the confirm in place.
        If Not IsPostBack Then

            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            'ﾛｯｸﾁｪｯｸ
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""

            End If


            '非表示
            NENDO.Visible = False

            '【集計欄】（計算項目）"
            J1021.ReadOnly = True
            ' Summary cells of the first block, as marked above, are set ReadOnly, so the user
            ' cannot type into them. On postback a read-only TextBox also does not take the posted
            ' value into Text, so what these cells hold on the server comes from server code, not
            ' from the browser.
            J1321.ReadOnly = True
            J1621.ReadOnly = True
            J1031.ReadOnly = True
            J1331.ReadOnly = True
            J1631.ReadOnly = True
            ' Rows 01 to 09 each hold the same eight columns, J1040, J1044, J1041, J1045, J1341,
            ' J1345, J1641 and J1645, followed by the row number: 72 boxes from J104001 to
            ' J164509.
            J104001.ReadOnly = True
            J104401.ReadOnly = True
            J104101.ReadOnly = True
            J104501.ReadOnly = True
            J134101.ReadOnly = True
            J134501.ReadOnly = True
            J164101.ReadOnly = True
            J164501.ReadOnly = True
            J104002.ReadOnly = True
            J104402.ReadOnly = True
            J104102.ReadOnly = True
            J104502.ReadOnly = True
            J134102.ReadOnly = True
            J134502.ReadOnly = True
            J164102.ReadOnly = True
            J164502.ReadOnly = True
            J104003.ReadOnly = True
            J104403.ReadOnly = True
            J104103.ReadOnly = True
            J104503.ReadOnly = True
            J134103.ReadOnly = True
            J134503.ReadOnly = True
            J164103.ReadOnly = True
            J164503.ReadOnly = True
            J104004.ReadOnly = True
            J104404.ReadOnly = True
            J104104.ReadOnly = True
            J104504.ReadOnly = True
            J134104.ReadOnly = True
            J134504.ReadOnly = True
            J164104.ReadOnly = True
            J164504.ReadOnly = True
            J104005.ReadOnly = True
            J104405.ReadOnly = True
            J104105.ReadOnly = True
            J104505.ReadOnly = True
            J134105.ReadOnly = True
            J134505.ReadOnly = True
            J164105.ReadOnly = True
            J164505.ReadOnly = True
            J104006.ReadOnly = True
            J104406.ReadOnly = True
            J104106.ReadOnly = True
            J104506.ReadOnly = True
            J134106.ReadOnly = True
            J134506.ReadOnly = True
            J164106.ReadOnly = True
            J164506.ReadOnly = True
            J104007.ReadOnly = True
            J104407.ReadOnly = True
            J104107.ReadOnly = True
            J104507.ReadOnly = True
            J134107.ReadOnly = True
            J134507.ReadOnly = True
            J164107.ReadOnly = True
            J164507.ReadOnly = True
            J104008.ReadOnly = True
            J104408.ReadOnly = True
            J104108.ReadOnly = True
            J104508.ReadOnly = True
            J134108.ReadOnly = True
            J134508.ReadOnly = True
            J164108.ReadOnly = True
            J164508.ReadOnly = True
            J104009.ReadOnly = True
            J104409.ReadOnly = True
            J104109.ReadOnly = True
            J104509.ReadOnly = True
            J134109.ReadOnly = True
            J134509.ReadOnly = True
            J164109.ReadOnly = True
            J164509.ReadOnly = True

            ' Twelve more first-block cells outside the row grid, J1201 to J1815, are locked the
            ' same way.
            J1201.ReadOnly = True
            J1205.ReadOnly = True
            J1501.ReadOnly = True
            J1505.ReadOnly = True
            J1801.ReadOnly = True
            J1805.ReadOnly = True
            J1211.ReadOnly = True
            J1215.ReadOnly = True
            J1511.ReadOnly = True
            J1515.ReadOnly = True
            J1811.ReadOnly = True
            J1815.ReadOnly = True

            ' The second block repeats the first: six cells J2021 to J2631, then rows 01 to 09,
            ' then twelve off-grid cells.
            J2021.ReadOnly = True
            J2321.ReadOnly = True
            J2621.ReadOnly = True
            J2031.ReadOnly = True
            J2331.ReadOnly = True
            J2631.ReadOnly = True
            ' Each second-block row has a ninth cell. The order is J2040, J2044, J2041, J2001,
            ' J2045, J2341, J2345, J2641, J2645, so the extra J2001nn cell sits fourth.
            J204001.ReadOnly = True
            J204401.ReadOnly = True
            J204101.ReadOnly = True
            ' J200101 to J200109 are made read-only and also invisible. A control with Visible
            ' False is not rendered, so these nine never reach the browser and the focus search at
            ' the end skips them.
            J200101.ReadOnly = True
            J200101.Visible = False
            J204501.ReadOnly = True
            J234101.ReadOnly = True
            J234501.ReadOnly = True
            J264101.ReadOnly = True
            J264501.ReadOnly = True
            J204002.ReadOnly = True
            J204402.ReadOnly = True
            J204102.ReadOnly = True
            J200102.ReadOnly = True
            J200102.Visible = False
            J204502.ReadOnly = True
            J234102.ReadOnly = True
            J234502.ReadOnly = True
            J264102.ReadOnly = True
            J264502.ReadOnly = True
            J204003.ReadOnly = True
            J204403.ReadOnly = True
            J204103.ReadOnly = True
            J200103.ReadOnly = True
            J200103.Visible = False
            J204503.ReadOnly = True
            J234103.ReadOnly = True
            J234503.ReadOnly = True
            J264103.ReadOnly = True
            J264503.ReadOnly = True
            J204004.ReadOnly = True
            J204404.ReadOnly = True
            J204104.ReadOnly = True
            J200104.ReadOnly = True
            J200104.Visible = False
            J204504.ReadOnly = True
            J234104.ReadOnly = True
            J234504.ReadOnly = True
            J264104.ReadOnly = True
            J264504.ReadOnly = True
            J204005.ReadOnly = True
            J204405.ReadOnly = True
            J204105.ReadOnly = True
            J200105.ReadOnly = True
            J200105.Visible = False
            J204505.ReadOnly = True
            J234105.ReadOnly = True
            J234505.ReadOnly = True
            J264105.ReadOnly = True
            J264505.ReadOnly = True
            J204006.ReadOnly = True
            J204406.ReadOnly = True
            J204106.ReadOnly = True
            J200106.ReadOnly = True
            J200106.Visible = False
            J204506.ReadOnly = True
            J234106.ReadOnly = True
            J234506.ReadOnly = True
            J264106.ReadOnly = True
            J264506.ReadOnly = True
            J204007.ReadOnly = True
            J204407.ReadOnly = True
            J204107.ReadOnly = True
            J200107.ReadOnly = True
            J200107.Visible = False
            J204507.ReadOnly = True
            J234107.ReadOnly = True
            J234507.ReadOnly = True
            J264107.ReadOnly = True
            J264507.ReadOnly = True
            J204008.ReadOnly = True
            J204408.ReadOnly = True
            J204108.ReadOnly = True
            J200108.ReadOnly = True
            J200108.Visible = False
            J204508.ReadOnly = True
            J234108.ReadOnly = True
            J234508.ReadOnly = True
            J264108.ReadOnly = True
            J264508.ReadOnly = True
            J204009.ReadOnly = True
            J204409.ReadOnly = True
            J204109.ReadOnly = True
            J200109.ReadOnly = True
            J200109.Visible = False
            J204509.ReadOnly = True
            J234109.ReadOnly = True
            J234509.ReadOnly = True
            J264109.ReadOnly = True
            J264509.ReadOnly = True

            ' Second-block cells outside the grid, in the same twelve-cell pattern as J1201 to
            ' J1815.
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

            ' The third block has the first block's six summary cells and eight columns but only
            ' rows 01 to 07, so 56 grid boxes; no J3xxx08 or J3xxx09 cells are set here.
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

            ' Third-block off-grid cells, twelve as in the other blocks.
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

            ' The fourth block has the same shape as the third: six cells, rows 01 to 07 of eight
            ' columns, then twelve off-grid cells.
            J4021.ReadOnly = True
            J4321.ReadOnly = True
            J4621.ReadOnly = True
            J4031.ReadOnly = True
            J4331.ReadOnly = True
            J4631.ReadOnly = True
            J404001.ReadOnly = True
            J404401.ReadOnly = True
            J404101.ReadOnly = True
            J404501.ReadOnly = True
            J434101.ReadOnly = True
            J434501.ReadOnly = True
            J464101.ReadOnly = True
            J464501.ReadOnly = True
            J404002.ReadOnly = True
            J404402.ReadOnly = True
            J404102.ReadOnly = True
            J404502.ReadOnly = True
            J434102.ReadOnly = True
            J434502.ReadOnly = True
            J464102.ReadOnly = True
            J464502.ReadOnly = True
            J404003.ReadOnly = True
            J404403.ReadOnly = True
            J404103.ReadOnly = True
            J404503.ReadOnly = True
            J434103.ReadOnly = True
            J434503.ReadOnly = True
            J464103.ReadOnly = True
            J464503.ReadOnly = True
            J404004.ReadOnly = True
            J404404.ReadOnly = True
            J404104.ReadOnly = True
            J404504.ReadOnly = True
            J434104.ReadOnly = True
            J434504.ReadOnly = True
            J464104.ReadOnly = True
            J464504.ReadOnly = True
            J404005.ReadOnly = True
            J404405.ReadOnly = True
            J404105.ReadOnly = True
            J404505.ReadOnly = True
            J434105.ReadOnly = True
            J434505.ReadOnly = True
            J464105.ReadOnly = True
            J464505.ReadOnly = True
            J404006.ReadOnly = True
            J404406.ReadOnly = True
            J404106.ReadOnly = True
            J404506.ReadOnly = True
            J434106.ReadOnly = True
            J434506.ReadOnly = True
            J464106.ReadOnly = True
            J464506.ReadOnly = True
            J404007.ReadOnly = True
            J404407.ReadOnly = True
            J404107.ReadOnly = True
            J404507.ReadOnly = True
            J434107.ReadOnly = True
            J434507.ReadOnly = True
            J464107.ReadOnly = True
            J464507.ReadOnly = True

            ' Fourth-block off-grid cells, J4201 to J4815.
            J4201.ReadOnly = True
            J4205.ReadOnly = True
            J4501.ReadOnly = True
            J4505.ReadOnly = True
            J4801.ReadOnly = True
            J4805.ReadOnly = True
            J4211.ReadOnly = True
            J4215.ReadOnly = True
            J4511.ReadOnly = True
            J4515.ReadOnly = True
            J4811.ReadOnly = True
            J4815.ReadOnly = True

            ' For the fifth block only six cells, J5211 to J5815, are set here; it has no row grid
            ' in this method.
            J5211.ReadOnly = True
            J5215.ReadOnly = True
            J5511.ReadOnly = True
            J5515.ReadOnly = True
            J5811.ReadOnly = True
            J5815.ReadOnly = True

            ' Of the cells ending in 91, only the fifth-block ones are made read-only; J1191 to
            ' J4791 get the focus script below, and this method leaves them editable.
            J5191.ReadOnly = True
            J5491.ReadOnly = True
            J5791.ReadOnly = True


            ' Every box listed from here gets an onfocus handler that selects its whole text, so a
            ' typed value replaces the old one instead of being added to it; on read-only boxes it
            ' just highlights the text.
            Text001.Attributes.Add("onfocus", "this.select();")
            ' These lists follow the read-only lists block by block and in the same order, with
            ' Text001 to Text004 placed at the head of the first four blocks.
            J1021.Attributes.Add("onfocus", "this.select();")
            J1321.Attributes.Add("onfocus", "this.select();")
            J1621.Attributes.Add("onfocus", "this.select();")
            J1031.Attributes.Add("onfocus", "this.select();")
            J1331.Attributes.Add("onfocus", "this.select();")
            J1631.Attributes.Add("onfocus", "this.select();")
            J104001.Attributes.Add("onfocus", "this.select();")
            J104401.Attributes.Add("onfocus", "this.select();")
            J104101.Attributes.Add("onfocus", "this.select();")
            J104501.Attributes.Add("onfocus", "this.select();")
            J134101.Attributes.Add("onfocus", "this.select();")
            J134501.Attributes.Add("onfocus", "this.select();")
            J164101.Attributes.Add("onfocus", "this.select();")
            J164501.Attributes.Add("onfocus", "this.select();")
            J104002.Attributes.Add("onfocus", "this.select();")
            J104402.Attributes.Add("onfocus", "this.select();")
            J104102.Attributes.Add("onfocus", "this.select();")
            J104502.Attributes.Add("onfocus", "this.select();")
            J134102.Attributes.Add("onfocus", "this.select();")
            J134502.Attributes.Add("onfocus", "this.select();")
            J164102.Attributes.Add("onfocus", "this.select();")
            J164502.Attributes.Add("onfocus", "this.select();")
            J104003.Attributes.Add("onfocus", "this.select();")
            J104403.Attributes.Add("onfocus", "this.select();")
            J104103.Attributes.Add("onfocus", "this.select();")
            J104503.Attributes.Add("onfocus", "this.select();")
            J134103.Attributes.Add("onfocus", "this.select();")
            J134503.Attributes.Add("onfocus", "this.select();")
            J164103.Attributes.Add("onfocus", "this.select();")
            J164503.Attributes.Add("onfocus", "this.select();")
            J104004.Attributes.Add("onfocus", "this.select();")
            J104404.Attributes.Add("onfocus", "this.select();")
            J104104.Attributes.Add("onfocus", "this.select();")
            J104504.Attributes.Add("onfocus", "this.select();")
            J134104.Attributes.Add("onfocus", "this.select();")
            J134504.Attributes.Add("onfocus", "this.select();")
            J164104.Attributes.Add("onfocus", "this.select();")
            J164504.Attributes.Add("onfocus", "this.select();")
            J104005.Attributes.Add("onfocus", "this.select();")
            J104405.Attributes.Add("onfocus", "this.select();")
            J104105.Attributes.Add("onfocus", "this.select();")
            J104505.Attributes.Add("onfocus", "this.select();")
            J134105.Attributes.Add("onfocus", "this.select();")
            J134505.Attributes.Add("onfocus", "this.select();")
            J164105.Attributes.Add("onfocus", "this.select();")
            J164505.Attributes.Add("onfocus", "this.select();")
            J104006.Attributes.Add("onfocus", "this.select();")
            J104406.Attributes.Add("onfocus", "this.select();")
            J104106.Attributes.Add("onfocus", "this.select();")
            J104506.Attributes.Add("onfocus", "this.select();")
            J134106.Attributes.Add("onfocus", "this.select();")
            J134506.Attributes.Add("onfocus", "this.select();")
            J164106.Attributes.Add("onfocus", "this.select();")
            J164506.Attributes.Add("onfocus", "this.select();")
            J104007.Attributes.Add("onfocus", "this.select();")
            J104407.Attributes.Add("onfocus", "this.select();")
            J104107.Attributes.Add("onfocus", "this.select();")
            J104507.Attributes.Add("onfocus", "this.select();")
            J134107.Attributes.Add("onfocus", "this.select();")
            J134507.Attributes.Add("onfocus", "this.select();")
            J164107.Attributes.Add("onfocus", "this.select();")
            J164507.Attributes.Add("onfocus", "this.select();")
            J104008.Attributes.Add("onfocus", "this.select();")
            J104408.Attributes.Add("onfocus", "this.select();")
            J104108.Attributes.Add("onfocus", "this.select();")
            J104508.Attributes.Add("onfocus", "this.select();")
            J134108.Attributes.Add("onfocus", "this.select();")
            J134508.Attributes.Add("onfocus", "this.select();")
            J164108.Attributes.Add("onfocus", "this.select();")
            J164508.Attributes.Add("onfocus", "this.select();")
            J104009.Attributes.Add("onfocus", "this.select();")
            J104409.Attributes.Add("onfocus", "this.select();")
            J104109.Attributes.Add("onfocus", "this.select();")
            J104509.Attributes.Add("onfocus", "this.select();")
            J134109.Attributes.Add("onfocus", "this.select();")
            J134509.Attributes.Add("onfocus", "this.select();")
            J164109.Attributes.Add("onfocus", "this.select();")
            J164509.Attributes.Add("onfocus", "this.select();")

            ' First-block off-grid cells, matching the twelve made read-only above.
            J1201.Attributes.Add("onfocus", "this.select();")
            J1205.Attributes.Add("onfocus", "this.select();")
            J1501.Attributes.Add("onfocus", "this.select();")
            J1505.Attributes.Add("onfocus", "this.select();")
            J1801.Attributes.Add("onfocus", "this.select();")
            J1805.Attributes.Add("onfocus", "this.select();")
            J1211.Attributes.Add("onfocus", "this.select();")
            J1215.Attributes.Add("onfocus", "this.select();")
            J1511.Attributes.Add("onfocus", "this.select();")
            J1515.Attributes.Add("onfocus", "this.select();")
            J1811.Attributes.Add("onfocus", "this.select();")
            J1815.Attributes.Add("onfocus", "this.select();")

            ' Text002, like Text001, is never made read-only here, so it stays editable and can be
            ' picked for the initial focus.
            Text002.Attributes.Add("onfocus", "this.select();")
            J2021.Attributes.Add("onfocus", "this.select();")
            J2321.Attributes.Add("onfocus", "this.select();")
            J2621.Attributes.Add("onfocus", "this.select();")
            J2031.Attributes.Add("onfocus", "this.select();")
            J2331.Attributes.Add("onfocus", "this.select();")
            J2631.Attributes.Add("onfocus", "this.select();")
            J204001.Attributes.Add("onfocus", "this.select();")
            J204401.Attributes.Add("onfocus", "this.select();")
            J204101.Attributes.Add("onfocus", "this.select();")
            ' The hidden J2001nn boxes keep their place in the list. Since invisible controls are
            ' not rendered, the attribute shows up only if one of them is made visible later.
            J200101.Attributes.Add("onfocus", "this.select();")
            J204501.Attributes.Add("onfocus", "this.select();")
            J234101.Attributes.Add("onfocus", "this.select();")
            J234501.Attributes.Add("onfocus", "this.select();")
            J264101.Attributes.Add("onfocus", "this.select();")
            J264501.Attributes.Add("onfocus", "this.select();")

            ' Rows 02 to 09 of the second block follow, nine cells each, including the hidden
            ' J2001nn cell.
            J204002.Attributes.Add("onfocus", "this.select();")
            J204402.Attributes.Add("onfocus", "this.select();")
            J204102.Attributes.Add("onfocus", "this.select();")
            J200102.Attributes.Add("onfocus", "this.select();")
            J204502.Attributes.Add("onfocus", "this.select();")
            J234102.Attributes.Add("onfocus", "this.select();")
            J234502.Attributes.Add("onfocus", "this.select();")
            J264102.Attributes.Add("onfocus", "this.select();")
            J264502.Attributes.Add("onfocus", "this.select();")
            J204003.Attributes.Add("onfocus", "this.select();")
            J204403.Attributes.Add("onfocus", "this.select();")
            J204103.Attributes.Add("onfocus", "this.select();")
            J200103.Attributes.Add("onfocus", "this.select();")
            J204503.Attributes.Add("onfocus", "this.select();")
            J234103.Attributes.Add("onfocus", "this.select();")
            J234503.Attributes.Add("onfocus", "this.select();")
            J264103.Attributes.Add("onfocus", "this.select();")
            J264503.Attributes.Add("onfocus", "this.select();")

            J204004.Attributes.Add("onfocus", "this.select();")
            J204404.Attributes.Add("onfocus", "this.select();")
            J204104.Attributes.Add("onfocus", "this.select();")
            J200104.Attributes.Add("onfocus", "this.select();")
            J204504.Attributes.Add("onfocus", "this.select();")
            J234104.Attributes.Add("onfocus", "this.select();")
            J234504.Attributes.Add("onfocus", "this.select();")
            J264104.Attributes.Add("onfocus", "this.select();")
            J264504.Attributes.Add("onfocus", "this.select();")
            J204005.Attributes.Add("onfocus", "this.select();")
            J204405.Attributes.Add("onfocus", "this.select();")
            J204105.Attributes.Add("onfocus", "this.select();")
            J200105.Attributes.Add("onfocus", "this.select();")
            J204505.Attributes.Add("onfocus", "this.select();")
            J234105.Attributes.Add("onfocus", "this.select();")
            J234505.Attributes.Add("onfocus", "this.select();")
            J264105.Attributes.Add("onfocus", "this.select();")
            J264505.Attributes.Add("onfocus", "this.select();")
            J204006.Attributes.Add("onfocus", "this.select();")
            J204406.Attributes.Add("onfocus", "this.select();")
            J204106.Attributes.Add("onfocus", "this.select();")
            J200106.Attributes.Add("onfocus", "this.select();")
            J204506.Attributes.Add("onfocus", "this.select();")
            J234106.Attributes.Add("onfocus", "this.select();")
            J234506.Attributes.Add("onfocus", "this.select();")
            J264106.Attributes.Add("onfocus", "this.select();")
            J264506.Attributes.Add("onfocus", "this.select();")
            J204007.Attributes.Add("onfocus", "this.select();")
            J204407.Attributes.Add("onfocus", "this.select();")
            J204107.Attributes.Add("onfocus", "this.select();")
            J200107.Attributes.Add("onfocus", "this.select();")
            J204507.Attributes.Add("onfocus", "this.select();")
            J234107.Attributes.Add("onfocus", "this.select();")
            J234507.Attributes.Add("onfocus", "this.select();")
            J264107.Attributes.Add("onfocus", "this.select();")
            J264507.Attributes.Add("onfocus", "this.select();")
            J204008.Attributes.Add("onfocus", "this.select();")
            J204408.Attributes.Add("onfocus", "this.select();")
            J204108.Attributes.Add("onfocus", "this.select();")
            J200108.Attributes.Add("onfocus", "this.select();")
            J204508.Attributes.Add("onfocus", "this.select();")
            J234108.Attributes.Add("onfocus", "this.select();")
            J234508.Attributes.Add("onfocus", "this.select();")
            J264108.Attributes.Add("onfocus", "this.select();")
            J264508.Attributes.Add("onfocus", "this.select();")
            J204009.Attributes.Add("onfocus", "this.select();")
            J204409.Attributes.Add("onfocus", "this.select();")
            J204109.Attributes.Add("onfocus", "this.select();")
            J200109.Attributes.Add("onfocus", "this.select();")
            J204509.Attributes.Add("onfocus", "this.select();")
            J234109.Attributes.Add("onfocus", "this.select();")
            J234509.Attributes.Add("onfocus", "this.select();")
            J264109.Attributes.Add("onfocus", "this.select();")
            J264509.Attributes.Add("onfocus", "this.select();")

            ' Second-block off-grid cells.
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

            ' Third-block list: six summary cells, then rows 01 to 07, with no row 08 or 09
            ' entries, as in its read-only list.
            Text003.Attributes.Add("onfocus", "this.select();")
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

            ' Third-block off-grid cells.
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

            ' Fourth-block list, shaped like the third.
            Text004.Attributes.Add("onfocus", "this.select();")
            J4021.Attributes.Add("onfocus", "this.select();")
            J4321.Attributes.Add("onfocus", "this.select();")
            J4621.Attributes.Add("onfocus", "this.select();")
            J4031.Attributes.Add("onfocus", "this.select();")
            J4331.Attributes.Add("onfocus", "this.select();")
            J4631.Attributes.Add("onfocus", "this.select();")
            J404001.Attributes.Add("onfocus", "this.select();")
            J404401.Attributes.Add("onfocus", "this.select();")
            J404101.Attributes.Add("onfocus", "this.select();")
            J404501.Attributes.Add("onfocus", "this.select();")
            J434101.Attributes.Add("onfocus", "this.select();")
            J434501.Attributes.Add("onfocus", "this.select();")
            J464101.Attributes.Add("onfocus", "this.select();")
            J464501.Attributes.Add("onfocus", "this.select();")
            J404002.Attributes.Add("onfocus", "this.select();")
            J404402.Attributes.Add("onfocus", "this.select();")
            J404102.Attributes.Add("onfocus", "this.select();")
            J404502.Attributes.Add("onfocus", "this.select();")
            J434102.Attributes.Add("onfocus", "this.select();")
            J434502.Attributes.Add("onfocus", "this.select();")
            J464102.Attributes.Add("onfocus", "this.select();")
            J464502.Attributes.Add("onfocus", "this.select();")
            J404003.Attributes.Add("onfocus", "this.select();")
            J404403.Attributes.Add("onfocus", "this.select();")
            J404103.Attributes.Add("onfocus", "this.select();")
            J404503.Attributes.Add("onfocus", "this.select();")
            J434103.Attributes.Add("onfocus", "this.select();")
            J434503.Attributes.Add("onfocus", "this.select();")
            J464103.Attributes.Add("onfocus", "this.select();")
            J464503.Attributes.Add("onfocus", "this.select();")
            J404004.Attributes.Add("onfocus", "this.select();")
            J404404.Attributes.Add("onfocus", "this.select();")
            J404104.Attributes.Add("onfocus", "this.select();")
            J404504.Attributes.Add("onfocus", "this.select();")
            J434104.Attributes.Add("onfocus", "this.select();")
            J434504.Attributes.Add("onfocus", "this.select();")
            J464104.Attributes.Add("onfocus", "this.select();")
            J464504.Attributes.Add("onfocus", "this.select();")
            J404005.Attributes.Add("onfocus", "this.select();")
            J404405.Attributes.Add("onfocus", "this.select();")
            J404105.Attributes.Add("onfocus", "this.select();")
            J404505.Attributes.Add("onfocus", "this.select();")
            J434105.Attributes.Add("onfocus", "this.select();")
            J434505.Attributes.Add("onfocus", "this.select();")
            J464105.Attributes.Add("onfocus", "this.select();")
            J464505.Attributes.Add("onfocus", "this.select();")
            J404006.Attributes.Add("onfocus", "this.select();")
            J404406.Attributes.Add("onfocus", "this.select();")
            J404106.Attributes.Add("onfocus", "this.select();")
            J404506.Attributes.Add("onfocus", "this.select();")
            J434106.Attributes.Add("onfocus", "this.select();")
            J434506.Attributes.Add("onfocus", "this.select();")
            J464106.Attributes.Add("onfocus", "this.select();")
            J464506.Attributes.Add("onfocus", "this.select();")
            J404007.Attributes.Add("onfocus", "this.select();")
            J404407.Attributes.Add("onfocus", "this.select();")
            J404107.Attributes.Add("onfocus", "this.select();")
            J404507.Attributes.Add("onfocus", "this.select();")
            J434107.Attributes.Add("onfocus", "this.select();")
            J434507.Attributes.Add("onfocus", "this.select();")
            J464107.Attributes.Add("onfocus", "this.select();")
            J464507.Attributes.Add("onfocus", "this.select();")


            ' Fourth-block off-grid cells.
            J4201.Attributes.Add("onfocus", "this.select();")
            J4205.Attributes.Add("onfocus", "this.select();")
            J4501.Attributes.Add("onfocus", "this.select();")
            J4505.Attributes.Add("onfocus", "this.select();")
            J4801.Attributes.Add("onfocus", "this.select();")
            J4805.Attributes.Add("onfocus", "this.select();")
            J4211.Attributes.Add("onfocus", "this.select();")
            J4215.Attributes.Add("onfocus", "this.select();")
            J4511.Attributes.Add("onfocus", "this.select();")
            J4515.Attributes.Add("onfocus", "this.select();")
            J4811.Attributes.Add("onfocus", "this.select();")
            J4815.Attributes.Add("onfocus", "this.select();")

            ' Fifth-block cells, the same six as in the read-only list.
            J5211.Attributes.Add("onfocus", "this.select();")
            J5215.Attributes.Add("onfocus", "this.select();")
            J5511.Attributes.Add("onfocus", "this.select();")
            J5515.Attributes.Add("onfocus", "this.select();")
            J5811.Attributes.Add("onfocus", "this.select();")
            J5815.Attributes.Add("onfocus", "this.select();")

            ' The cells ending in 91 are grouped by column rather than by block: J1191 to J5191
            ' here, then the 491 and 791 columns for blocks 1 to 5.
            J1191.Attributes.Add("onfocus", "this.select();")
            J2191.Attributes.Add("onfocus", "this.select();")
            J3191.Attributes.Add("onfocus", "this.select();")
            J4191.Attributes.Add("onfocus", "this.select();")
            J5191.Attributes.Add("onfocus", "this.select();")

            J1491.Attributes.Add("onfocus", "this.select();")
            J2491.Attributes.Add("onfocus", "this.select();")
            J3491.Attributes.Add("onfocus", "this.select();")
            J4491.Attributes.Add("onfocus", "this.select();")
            J5491.Attributes.Add("onfocus", "this.select();")

            J1791.Attributes.Add("onfocus", "this.select();")
            J2791.Attributes.Add("onfocus", "this.select();")
            J3791.Attributes.Add("onfocus", "this.select();")
            J4791.Attributes.Add("onfocus", "this.select();")
            J5791.Attributes.Add("onfocus", "this.select();")

            ' Text005 comes after all blocks and, like Text001 to Text004, is not made read-only
            ' here.
            Text005.Attributes.Add("onfocus", "this.select();")

            '出力データ
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            ' NENDO gets the cm.GetWareki result for gﾈﾝﾄﾞ as yyyyMMdd, plus 年度, and then stays
            ' hidden, so its text is kept on the control but not rendered. The heading that
            ' follows is built from the same date through cm.GetWarekiR plus a fixed title.
            NENDO.Visible = False
            '見出し
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　国民健康保険組合療養給付費補助金対象費用額内訳表（従来分）"
            '都道府県番号 TCD
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' TCD.Text is the prefecture number padded with "00", so 5 gives "05". The condition
            ' passed to cm.Refer is built by joining strings, here "TCD = 05". TCD.Text has to be
            ' set before this line and the next lookup, because both read it.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            '保険者番号 HCD
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The insurer name lookup is narrowed by both codes: insurer 12 in prefecture 5 gives
            ' "HCD = 012 and TCD = 05", read from the HCD and TCD labels just filled.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            'データセット
            Call Data_Set()

            '先頭項目フォーカス
            Dim xControls As Object
            ' After Data_Set, a text box for initial focus is chosen. It must be visible and not
            ' ReadOnly, and the flags set above are already in place, so the summary cells and the
            ' hidden J2001nn boxes never qualify.
            Dim xSControls As Object
            ' The search looks only two levels down: each top-level control of the page and that
            ' control's direct children. Text boxes nested deeper are not examined. Both loop
            ' variables are Object, so Controls, Visible, ReadOnly and Focus are late-bound calls.
            For Each xControls In Page.Controls
                '階層がある限り調べる
                For Each xSControls In xControls.Controls
                    ' The type test compares the exact type name, so a control of a class derived
                    ' from TextBox does not match.
                    If xSControls.GetType().ToString = "System.Web.UI.WebControls.TextBox" Then
                        If xSControls.Visible = True And xSControls.ReadOnly = False Then
                            ' Focus asks the page to focus this control when the response is
                            ' rendered; a later Focus call replaces the earlier choice.
                            xSControls.Focus()
                            ' Exit For leaves only the inner loop. The outer loop moves on to the
                            ' next top-level control and may call Focus again, so the last match
                            ' in page order is the one that takes effect.
                            Exit For
                        End If
                    End If
                Next
            Next

        End If


    End Sub

End Class
