' Sets up an entry screen for one fiscal year, prefecture and insurer, where most numbered cells
' are display-only. On every request, postbacks included, the load handler restores the shared
' parameter object from session, copies its values into page-level fields and builds a check key
' from them. The rest runs only on the first request. It locks most numbered text boxes and adds
' select-on-focus scripts. It fills the heading and the prefecture and insurer labels, calls
' Data_Set, and puts the cursor in an editable text box. A lock flag on the parameter object hides
' the register and check buttons.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J060112画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The part above the IsPostBack test runs on every request, so button handlers on postbacks
    ''' see current session values and a fresh check key. The part after that test is one-time setup
    ''' that is not repeated on postbacks.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A missing Param entry, such as after the session has ended, sends the user to the login
        ' page with mode=timeout in the query string.
        If Session("Param") Is Nothing Then
            ' Response.Redirect called with only a URL ends the response. The code below therefore
            ' never runs without a Param entry, and pm is never read from a missing session value.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' pm holds the parameter object taken from session. Every assignment that follows
            ' reads from it, so it must be set before them.
            pm = Session("Param")
        End If

        ' Each page-level field is copied from the member of pm with the same name. A change made
        ' to the session object between requests is picked up on the next load.
        guserid = pm.guserid

        ' The prefecture and insurer numbers copied here are formatted further down to two and
        ' three digits, both for the check key and for the TCD and HCD labels.
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' gﾈﾝｹﾞﾂ and gﾈﾝﾄﾞ are formatted with date patterns below, so they hold date values. The
        ' check key uses only the year of gﾈﾝﾄﾞ and the year and month of gﾈﾝｹﾞﾂ. The heading
        ' passes the full yyyyMMdd form of gﾈﾝﾄﾞ.
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        ' gdiv is formatted with a numeric d2 pattern, so it is an integral value; it supplies the
        ' last two digits of the check key.
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        ' The gikbn and gskbn values are copied as they are; within this handler they feed neither
        ' the check key nor any label.
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3

        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        ' The check key is a plain concatenation of fixed-width parts: four year digits from
        ' gﾈﾝﾄﾞ, six year-and-month digits from gﾈﾝｹﾞﾂ, then prefecture, insurer and gdiv,
        ' zero-padded to 2, 3 and 2 digits. For prefecture 5, insurer 12 and gdiv 1, the tail is
        ' "05" & "012" & "01", giving 17 characters in all. The d formats pad but never cut. A
        ' prefecture or gdiv of 100 or more, or an insurer of 1000 or more, lengthens the key and
        ' shifts every later part.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & _
                  gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & _
                  gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & _
                  gdiv.ToString("d2")
        ' gupdchk is refreshed from the UpdChk session entry only when that entry exists. With no
        ' entry, it keeps whatever value it already held and is not reset.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = Session("UpdChk")
        End If
        ' Postbacks stop here after the session values and check key are refreshed. Data_Set, the
        ' label lookups, the read-only setup and the focus search are not repeated. The back
        ' button then gets a browser confirm dialog; if the user answers no, the script returns
        ' false and the click does not post.
        If IsPostBack = True Then Exit Sub
        戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

        ' Only a gLock value of exactly 1 hides the register and check buttons and clears the back
        ' button's confirm script, so the back button posts without asking. Any other value leaves
        ' the buttons and the confirm as set just above.
        If pm.gLock = 1 Then
            登録ボタン.Visible = False
            ﾁｪｯｸボタン.Visible = False
            戻るボタン.OnClientClick = ""
        End If

        ' NENDO is hidden here and hidden again after its text is filled further down, so it never
        ' appears on this first render.
        NENDO.Visible = False

        ' The first group of cells, with names starting J1, is made display-only. Its per-row
        ' boxes run from suffix 01 to 09, followed by the J12, J15 and J18 cells. The server does
        ' not apply posted text for a read-only TextBox, so these values can only change from
        ' code.
        J1021.ReadOnly = True
        J1321.ReadOnly = True
        J1621.ReadOnly = True
        J1031.ReadOnly = True
        J1331.ReadOnly = True
        J1631.ReadOnly = True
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
        ' These J12, J15 and J18 cells close the first group and are locked in the same way as its
        ' rows.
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

        ' The second group, with names starting J2, follows the layout of the first, with one
        ' extra J2001xx box in each of its nine rows.
        J2021.ReadOnly = True
        J2321.ReadOnly = True
        J2621.ReadOnly = True
        J2031.ReadOnly = True
        J2331.ReadOnly = True
        J2631.ReadOnly = True
        J204001.ReadOnly = True
        J204401.ReadOnly = True
        J204101.ReadOnly = True
        ' Each J2001xx box is both read-only and hidden. A control with Visible set to False is
        ' not rendered, so it posts nothing back and cannot be the box that receives focus.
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

        ' The third group, with names starting J3, has per-row boxes only up to suffix 07, unlike
        ' the nine rows of the first two groups.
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

        ' The fourth group, with names starting J4, also stops at row suffix 07, and it has no
        ' hidden J4001xx boxes.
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

        ' From a fifth group, only the J52, J55 and J58 cells are locked here; this handler has no
        ' per-row J5 boxes.
        J5211.ReadOnly = True
        J5215.ReadOnly = True
        J5511.ReadOnly = True
        J5515.ReadOnly = True
        J5811.ReadOnly = True
        J5815.ReadOnly = True

        ' Of the J?191, J?491 and J?791 boxes that get focus scripts below, only the J5 ones are
        ' locked. J1191, J1491, J1791 and their J2 to J4 counterparts stay editable, as do Text001
        ' to Text005. They are among the boxes the focus search at the end can select.
        J5191.ReadOnly = True
        J5491.ReadOnly = True
        J5791.ReadOnly = True

        ' The onfocus handler selects the box's whole text when the box gets focus, so typing
        ' replaces the value instead of adding to it. The attribute is written into the rendered
        ' tag.
        Text001.Attributes.Add("onfocus", "this.select();")

        ' Read-only cells get the script too; a read-only input can still take focus and have its
        ' text selected, for example for copying.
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

        ' Each Text00x box gets the same script as the cells around it; none of them is locked in
        ' this handler.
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
        ' The hidden J2001xx boxes also get the attribute. Because they are not rendered, it has
        ' no effect in the browser.
        J200101.Attributes.Add("onfocus", "this.select();")
        J204501.Attributes.Add("onfocus", "this.select();")
        J234101.Attributes.Add("onfocus", "this.select();")
        J234501.Attributes.Add("onfocus", "this.select();")
        J264101.Attributes.Add("onfocus", "this.select();")
        J264501.Attributes.Add("onfocus", "this.select();")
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

        ' The third-group cells get the same script for rows 01 to 07 only, matching the rows
        ' locked above.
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

        ' The fourth-group cells get the same script for rows 01 to 07, matching its locked rows.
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

        ' The locked J5 cells get the script like every other locked cell.
        J5211.Attributes.Add("onfocus", "this.select();")
        J5215.Attributes.Add("onfocus", "this.select();")
        J5511.Attributes.Add("onfocus", "this.select();")
        J5515.Attributes.Add("onfocus", "this.select();")
        J5811.Attributes.Add("onfocus", "this.select();")
        J5815.Attributes.Add("onfocus", "this.select();")

        ' These boxes are listed by column rather than by group: one J?191, J?491 and J?791 box
        ' for each of groups 1 to 5.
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

        ' Text005 is the last text box given the script; it stays editable.
        Text005.Attributes.Add("onfocus", "this.select();")

        ' The fiscal-year date is passed to cm.GetWareki as an eight-digit yyyyMMdd string, and 年度
        ' is appended to the result. NENDO is hidden again at once, so the text is carried by the
        ' control without being shown. The heading just below is built the same way from
        ' cm.GetWarekiR plus a fixed title.
        NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
        NENDO.Visible = False
        見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　国民健康保険組合療養給付費補助金対象費用額内訳表（従来分）"

        ' TCD shows the prefecture number padded to two digits; for example, 5 becomes "05". The
        ' same text is reused inside the filter passed to cm.Refer, so it must be set before that
        ' call.
        TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
        ' cm.Refer gets a table name, a column name, a filter text and an empty last argument. For
        ' prefecture 5, the filter text is "TCD = 05", built by concatenation from the already
        ' formatted number.
        TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")

        ' HCD shows the insurer number padded to three digits; for example, 12 becomes "012".
        HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
        ' The insurer filter names both numbers: for insurer 12 in prefecture 5, it is "HCD = 012
        ' and TCD = 05". The insurer number is combined with the prefecture in the lookup rather
        ' than used alone. Data_Set then runs, after the labels and read-only flags are in place
        ' and before the focus search.
        HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

        'ﾃﾞｰﾀ表示
        Data_Set()

        ' The focus search walks only two levels: each top-level control of the page and that
        ' control's direct children. A text box nested deeper, for example inside a panel within
        ' the form, is never checked. Because the search runs after Data_Set, it sees whatever
        ' visibility and read-only state the boxes have at that point.
        For Each obj1 In Me.Page.Controls
            ' The Exit For below leaves only this inner loop, so the outer loop moves on and can
            ' call Focus again under a later top-level control. The page keeps the last control
            ' passed to Focus, so a later match replaces an earlier one.
            For Each obj As Object In obj1.Controls
                ' The type test compares the exact type name, so a control derived from TextBox
                ' does not match. AndAlso means the late-bound Visible and ReadOnly reads happen
                ' only once the control is known to be a TextBox. Visible reports False when any
                ' parent is hidden, so a box inside a hidden container is skipped.
                If obj.GetType.ToString = "System.Web.UI.WebControls.TextBox" AndAlso (obj.Visible = True And obj.ReadOnly = False) Then
                    ' Focus only records which control should receive focus; the page emits the
                    ' script that moves the cursor when it renders.
                    obj.Focus()
                    ' The match is the first editable box in control-tree order within this
                    ' container, which is not necessarily the first one on screen.
                    Exit For
                End If
            Next
        Next

    End Sub

End Class
