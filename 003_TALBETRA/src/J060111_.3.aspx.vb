' Sets up the page on each load: it needs a parameter object in session, redirecting to the login
' page when there is none, then copies that object's values into page fields and builds the
' gchkkey string from them. Only on the first request does it make most of the J text boxes it
' names read-only, hide the J2001xx boxes, add a select-on-focus script, fill the NENDO, heading,
' code and name labels, and call Data_Set. It then gives focus to the first visible, editable text
' box it finds. pm.gLock decides whether 登録ボタン and ﾁｪｯｸボタン appear and whether 戻るボタン asks for
' confirmation.
Partial Public Class J060111画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request, first load and postback alike. Only the part under the IsPostBack
    ''' test is limited to the first request, so the session check, field copying and key building
    ''' above it repeat each time the page posts back.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' When there is no Param entry, for example after the session has expired, the user goes
        ' to the login page with mode=timeout instead of the page being built.
        If Session("Param") Is Nothing Then
            ' The one-argument Redirect ends the response by default, so the reads from pm below
            ' are not reached when the session holds no parameter object.
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
        Else
            ' Every later step reads from pm, including the lock check inside the first-request
            ' block, so this assignment must come before all of them.
            pm = Session("Param")
        End If

        ' Copies each value from pm into a page field of the same name on every request, so the
        ' page's other methods can read them without going back to the session. The fields show
        ' the session as it stands at load time.
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' gﾈﾝｹﾞﾂ and gﾈﾝﾄﾞ are later formatted with date patterns (yyyyMM, yyyy and yyyyMMdd), so
        ' they must hold values those patterns apply to.
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        ' gdiv is the last part of gchkkey below, padded to at least two digits.
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        ' Joins five parts into one string: the year of gﾈﾝﾄﾞ, the year and month of gﾈﾝｹﾞﾂ,
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ padded to at least two digits, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ to at least three, and gdiv
        ' to at least two. For example, gﾈﾝﾄﾞ in 2023, gﾈﾝｹﾞﾂ of May 2023 and codes 7, 12 and 1
        ' give 2023+202305+07+012+01, which is 20232023050701201, seventeen characters. The d
        ' formats set only a minimum width, so a code of 100 in a d2 slot adds a digit and shifts
        ' every later part.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")
        ' UpdChk is optional. When it is absent, gupdchk is not reset and keeps whatever value it
        ' already had.
        If Session("UpdChk") IsNot Nothing Then
            ' DirectCast needs the stored object to be a String array. Any other type in that
            ' session slot raises InvalidCastException here, before the page is built.
            gupdchk = DirectCast(Session("UpdChk"), System.String())
        End If
        ' Everything below runs only on the first request. ReadOnly, Visible, OnClientClick, label
        ' Text and added attributes are kept in view state, so postbacks keep these settings
        ' without running this block again, as long as view state stays on for these controls.
        If IsPostBack = False Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' The confirm script set just above returns the user's answer, so declining cancels
            ' the click and with it the postback. When pm.gLock equals 1, 登録ボタン and ﾁｪｯｸボタン are
            ' not rendered and the script is cleared, so 戻るボタン posts back without asking.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            ' NENDO starts hidden. Its text is filled further down and it is hidden again there,
            ' so it holds a value without being rendered.
            NENDO.Visible = False


            '入力項目のReadOnly=True
            J1021.ReadOnly = True
            ' On a postback ASP.NET ignores the posted value of a read-only TextBox. Whatever the
            ' browser holds in these boxes, including changes made by client script, never reaches
            ' their Text on the server; their values come from view state.
            J1321.ReadOnly = True
            J1621.ReadOnly = True
            ' Each of the four numbered blocks opens with the same six boxes: the block's leading
            ' digit, then 0, 3 or 6, then 21 or 31, as in J1021, J1321, J1621 and J1031, J1331,
            ' J1631.
            J1031.ReadOnly = True
            J1331.ReadOnly = True
            J1631.ReadOnly = True

            ' In the first block the eight-name group 1040, 1044, 1041, 1045, 1341, 1345, 1641,
            ' 1645 repeats for each two-digit suffix from 01 through 09, so 72 boxes are made
            ' read-only here.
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
            ' Twelve more boxes close the first block: those ending 01 and 05, then 11 and 15, for
            ' the second digits 2, 5 and 8.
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

            ' The second block opens with the same six-box pattern, using leading digit 2.
            J2021.ReadOnly = True
            J2321.ReadOnly = True
            J2621.ReadOnly = True
            J2031.ReadOnly = True
            J2331.ReadOnly = True
            J2631.ReadOnly = True

            ' The second block's repeating group has nine names per suffix instead of eight,
            ' because it adds a J2001xx box. Suffixes again run from 01 through 09, giving 81
            ' read-only boxes.
            J204001.ReadOnly = True
            J204401.ReadOnly = True
            J204101.ReadOnly = True
            ' Each J2001xx box is made read-only before it is hidden, so if anything later makes
            ' it visible again it still cannot be edited.
            J200101.ReadOnly = True
            ' A control whose Visible is False is not rendered at all. It stays in the server
            ' control tree, and the onfocus attribute added to it later is stored but does not
            ' reach the browser while it is hidden.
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
            ' The second block ends with the same twelve boxes ending 01/05 and 11/15 as the
            ' first.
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

            ' The third block opens with the same six-box pattern, using leading digit 3.
            J3021.ReadOnly = True
            J3321.ReadOnly = True
            J3621.ReadOnly = True
            J3031.ReadOnly = True
            J3331.ReadOnly = True
            J3631.ReadOnly = True

            ' The third block's eight-name group covers only suffixes 01 through 07, 56 boxes.
            ' Unlike the first two blocks, no box with suffix 08 or 09 is set here.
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
            ' The third block closes with its twelve 01/05 and 11/15 boxes.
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

            ' The fourth block opens with the same six-box pattern, using leading digit 4.
            J4021.ReadOnly = True
            J4321.ReadOnly = True
            J4621.ReadOnly = True
            J4031.ReadOnly = True
            J4331.ReadOnly = True
            J4631.ReadOnly = True

            ' Like the third block, the fourth block's group covers only suffixes 01 through 07.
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
            ' The fourth block closes with its twelve 01/05 and 11/15 boxes.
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

            ' Leading digit 5 has no six-box opening or repeating group here: only the six boxes
            ' ending 11 and 15, then three boxes ending 91.
            J5211.ReadOnly = True
            J5215.ReadOnly = True
            J5511.ReadOnly = True
            J5515.ReadOnly = True
            J5811.ReadOnly = True
            J5815.ReadOnly = True
            ' Only the 91 boxes with leading digit 5 are made read-only. J1191 through J4791 get
            ' the onfocus script further down but are not set read-only here, so, together with
            ' Text001 to Text005, they are the boxes the final focus search can pick, unless
            ' something else hides them or makes them read-only.
            J5191.ReadOnly = True
            J5491.ReadOnly = True
            J5791.ReadOnly = True

            ''テキスト属性追加
            Text001.Attributes.Add("onfocus", "this.select();")
            ' The onfocus script, added first to Text001 above, selects all of a box's text as
            ' soon as it gets focus, so typing replaces the old value. Browsers also let read-only
            ' inputs take focus and selection, so the script still works on the read-only boxes,
            ' for example for copying.
            J1021.Attributes.Add("onfocus", "this.select();")
            J1321.Attributes.Add("onfocus", "this.select();")
            J1621.Attributes.Add("onfocus", "this.select();")
            J1031.Attributes.Add("onfocus", "this.select();")
            J1331.Attributes.Add("onfocus", "this.select();")
            J1631.Attributes.Add("onfocus", "this.select();")
            ' Attributes.Add stores the value under its key. Calling it again for the same box
            ' would replace the script rather than add a second one; here each box gets it once,
            ' on the first request.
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
            ' The first block's twelve closing boxes get the script in the same order as in the
            ' read-only list.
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

            ' Text002 heads the second block's list, as Text001, Text003 and Text004 head theirs;
            ' Text005 is handled on its own at the end.
            Text002.Attributes.Add("onfocus", "this.select();")
            J2021.Attributes.Add("onfocus", "this.select();")
            J2321.Attributes.Add("onfocus", "this.select();")
            J2621.Attributes.Add("onfocus", "this.select();")
            J2031.Attributes.Add("onfocus", "this.select();")
            J2331.Attributes.Add("onfocus", "this.select();")
            J2631.Attributes.Add("onfocus", "this.select();")

            ' This is the nine-name group of the second block, hidden J2001xx boxes included, for
            ' suffixes 01 through 09, matching the read-only list above.
            J204001.Attributes.Add("onfocus", "this.select();")
            J204401.Attributes.Add("onfocus", "this.select();")
            J204101.Attributes.Add("onfocus", "this.select();")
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

            ' The third block's list starts with Text003 and then the six opening boxes.
            Text003.Attributes.Add("onfocus", "this.select();")
            J3021.Attributes.Add("onfocus", "this.select();")
            J3321.Attributes.Add("onfocus", "this.select();")
            J3621.Attributes.Add("onfocus", "this.select();")
            J3031.Attributes.Add("onfocus", "this.select();")
            J3331.Attributes.Add("onfocus", "this.select();")
            J3631.Attributes.Add("onfocus", "this.select();")
            ' As in the read-only list, the third block's group stops at suffix 07.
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

            ' The fourth block's list starts with Text004 and then its six opening boxes.
            Text004.Attributes.Add("onfocus", "this.select();")
            J4021.Attributes.Add("onfocus", "this.select();")
            J4321.Attributes.Add("onfocus", "this.select();")
            J4621.Attributes.Add("onfocus", "this.select();")
            J4031.Attributes.Add("onfocus", "this.select();")
            J4331.Attributes.Add("onfocus", "this.select();")
            J4631.Attributes.Add("onfocus", "this.select();")
            ' The fourth block's group also stops at suffix 07, matching its read-only list.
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
            ' The six 11/15 boxes with leading digit 5 come here, before the 91 series. The order
            ' makes no difference, because each Add acts only on its own box.
            J5211.Attributes.Add("onfocus", "this.select();")
            J5215.Attributes.Add("onfocus", "this.select();")
            J5511.Attributes.Add("onfocus", "this.select();")
            J5515.Attributes.Add("onfocus", "this.select();")
            J5811.Attributes.Add("onfocus", "this.select();")
            J5815.Attributes.Add("onfocus", "this.select();")

            ' The 91 series is listed by middle digit (1, then 4, then 7) across all five leading
            ' digits. Twelve of these fifteen boxes are not set read-only here, so for them the
            ' script selects text the user can then type over.
            J1191.Attributes.Add("onfocus", "this.select();")
            J2191.Attributes.Add("onfocus", "this.select();")
            J3191.Attributes.Add("onfocus", "this.select();")
            J4191.Attributes.Add("onfocus", "this.select();")
            ' J5191, like J5491 and J5791, is read-only; the script still selects its text on
            ' focus.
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

            ' Text005 gets the script last. It is not set read-only here either.
            Text005.Attributes.Add("onfocus", "this.select();")

            ' cm.GetWareki is passed gﾈﾝﾄﾞ formatted as an eight-digit yyyyMMdd string, for
            ' example 20230401, and 年度 is appended to what it returns.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度"
            ' NENDO is hidden again after its text is set. A Label keeps its Text in view state,
            ' so the value survives postbacks without being shown.
            NENDO.Visible = False


            '見出し部 
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度" + "　国民健康保険組合療養給付費補助金対象費用額内訳表" + "（従来分）"

            ' The heading just above uses cm.GetWarekiR, not the method used for NENDO, with the
            ' same yyyyMMdd input. TCD shows gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ padded to two digits, so 7 becomes 07,
            ' the same padding as its part of gchkkey.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")

            ' The condition is built by joining strings with TCD.Text, so with TCD 07 it reads TCD
            ' = 07. The value goes in without quotes, and TCD must be filled before this call.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " + TCD.Text, "")

            ' HCD pads gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ to three digits, so 12 becomes 012, matching its d3 part of
            ' gchkkey.
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")

            ' This lookup needs both codes. With TCD 07 and HCD 012 the condition passed is HCD =
            ' 012 and TCD = 07, so both labels must be filled first.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " + HCD.Text + " and TCD = " + TCD.Text, "")

            'データセット
            Data_Set()

            ' The focus search runs after Data_Set, so it sees visibility and read-only state as
            ' Data_Set leaves them. It looks only two levels deep: each top-level control of the
            ' page and that control's direct children. A text box nested deeper, for example
            ' inside a panel or table, is never considered.
            For Each ctl In Me.Page.Controls
                ' Exit For leaves only this inner loop, so the outer loop goes on and searches the
                ' children of each following top-level control as well.
                For Each del In ctl.Controls
                    ' The test compares the exact type name, so a control of a class derived from
                    ' TextBox is skipped even though it acts as a text box.
                    If del.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        ' Visible is False when the box or any of its ancestors is hidden, which
                        ' rules out the J2001xx boxes, and the ReadOnly test rules out every box
                        ' set read-only above. And evaluates both sides, which works here because
                        ' the type test has already made sure del is a TextBox with both
                        ' properties.
                        If del.Visible = True And del.ReadOnly = False Then
                            ' Focus asks the page to give this box focus when the page renders.
                            ' The box chosen is the first visible, editable one in control-tree
                            ' order, which follows the order of the markup.
                            del.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next
        End If

    End Sub
End Class
