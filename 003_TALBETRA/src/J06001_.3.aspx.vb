' Restores the session's parameter object on every request, sends the user to the login page with
' mode=timeout when it is missing, copies its values into page fields and builds the update-check
' key gchkkey from five of them. On the first request only, it hides the registration and check
' buttons when the parameter's gLock is 1, makes a fixed set of boxes read-only, hides the J2001xx
' boxes and attaches a select-all script to a long list of boxes. It then fills the heading, code,
' name and period labels from the session values through the cm helper, calls Data_Set, and
' finally asks for focus on a visible, editable text box. Postback handlers on the page can rely
' on the fields set here, because Load runs before control events in the page life cycle.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J06001画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request. The parameter object must be read before any field copy. The copies
    ''' must come before the IsPostBack branch, because the heading text, the TCD and HCD lookups
    ''' and the period labels all read those fields.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'パラメータの取得
        If Session("Param") Is Nothing Then
            ' Response.Redirect with only a URL ends the response, so on timeout execution stops
            ' here and the reads of pm below never run without a session parameter. Passing False
            ' as a second argument would let execution continue into pm.guserid.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' The same Param object serves every request in the session. gLock below is read from
            ' it directly rather than from a copied field.
            pm = Session("Param")
        End If
        ' These copies run on every request, postbacks included, so handlers on this page see the
        ' session values as they are now, not as they were on first load.
        guserid = pm.guserid
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ feeds both the "d2" part of gchkkey and TCD.Text below, and for a value
        ' such as 7 both formats give "07", so the label and the key carry the same digits.
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is used the same way with three digits. "d3" in gchkkey and "000" in
        ' HCD.Text both turn 5 into "005", and this value also opens the filter of the insurer
        ' lookup.
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' Only the year and month of gﾈﾝｹﾞﾂ reach gchkkey, so two values that differ only in day
        ' or time of day give the same key.
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        ' Every date shown on the page comes from gﾈﾝﾄﾞ. Its year opens gchkkey, and its
        ' "yyyyMMdd" text is passed to GetWareki, GetWarekiR and both CreateItemString helpers
        ' below. Changing this value changes NENDO, the heading and all six period labels
        ' together.
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        ' gdiv is the last part of gchkkey, padded to two digits, and Page_Load reads it nowhere
        ' else.
        gdiv = pm.gdiv
        ' gmenu and the six kbn values below are copied along with the others, so they can be read
        ' from page fields instead of through pm.
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        '更新チェック
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")
        ' gchkkey is built from fixed-format parts: the fiscal-year year (4), the year and month
        ' (6), the prefecture number padded to 2, the insurer number padded to 3 and gdiv padded
        ' to 2, making 17 characters in all. For example, prefecture 7, insurer 5 and gdiv 1 give
        ' "07", "005" and "01" after the ten date characters. The "d" widths are minimums only, so
        ' a prefecture of 100 or more, an insurer of 1000 or more, or a negative number lengthens
        ' the key and shifts every later part. "d" only accepts integral types and throws a
        ' FormatException on any other. When the session has no UpdChk entry, gupdchk is not
        ' assigned and keeps whatever the field already holds.
        If Session("UpdChk") IsNot Nothing Then
            ' gupdchk is set before the IsPostBack branch. On a postback, both it and the newly
            ' built gchkkey are therefore in place before any button handler runs.
            gupdchk = Session("UpdChk")
        End If

        ' Everything below runs only on the first load. ReadOnly, Visible, OnClientClick and the
        ' added attributes are carried across postbacks by view state, so turning view state off
        ' on these controls would drop the locks and the select-on-focus handlers after the first
        ' postback.
        If Not IsPostBack Then
            '戻るボタン用
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' Only a gLock of exactly 1 locks the page; any other value leaves registration and
            ' checking available. With saving impossible there is nothing to lose, so the back
            ' button's confirm is cleared too. The lock touches only these three buttons; the text
            ' boxes below are set up the same way either way.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            ''テキストのreadOnly指定
            J1021.ReadOnly = True
            ' A TextBox with ReadOnly set ignores the posted value on postback and keeps its
            ' view-state text. A figure written into one of these boxes by client script therefore
            ' never reaches the server, and the shown value only changes when server code sets
            ' Text.
            J1031.ReadOnly = True
            ' In the 04 grids, columns 40, 41, 44 and 45 are locked, while 42, 47 and 48 appear
            ' only in the onfocus list and stay editable. Rows run 01 to 15 in sections 1 and 2
            ' and 01 to 09 in sections 3 and 4.
            J104001.ReadOnly = True
            ' Each grid row needs four ReadOnly lines here, for columns 40, 41, 44 and 45, and
            ' seven handler lines in the onfocus block below. A row added to the markup needs both
            ' sets, or its locked cells stay editable and lack the select script.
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
            ' Fifteen rows of four lines give sixty ReadOnly lines for the section 1 grid. Each
            ' row is listed in the same column order.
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
            ' Row 15 closes the section 1 grid. The grids of sections 3 and 4 stop at row 09, so
            ' each of them has thirty-six lines.
            J104515.ReadOnly = True
            ' In each section's summary rows, 01, 02, 05, 07, 08, 11, 15 and 21 are locked, while
            ' 12, 17 and 18 stay editable.
            J1201.ReadOnly = True
            J1202.ReadOnly = True
            J1207.ReadOnly = True
            J1208.ReadOnly = True
            ' The summary boxes are listed out of numeric order, with 05 after 08. Each line sets
            ' one property on one control, so the order has no effect.
            J1205.ReadOnly = True
            J1211.ReadOnly = True
            J1215.ReadOnly = True
            J1221.ReadOnly = True
            ' Section 2 begins with J2021 locked like J1021, then mixes the hidden J2001xx boxes
            ' in with its grid rows.
            J2021.ReadOnly = True
            ' Because a hidden box is not rendered, the ReadOnly flag on J200101 only takes effect
            ' if Visible is later set to True.
            J200101.ReadOnly = True
            ' The J2001xx boxes are both read-only and hidden. A control with Visible set to False
            ' is not rendered at all, so no element with its id exists in the browser, and the
            ' focus search at the end skips it.
            J200101.Visible = False
            ' J2031 is locked like J1031, and the same pair is locked in sections 3 and 4.
            J2031.ReadOnly = True
            J200102.ReadOnly = True
            ' Fifteen hidden boxes, J200101 to J200115, are spread between the grid rows. Their
            ' place in the list does not tie any of them to the row beside it, since each line
            ' acts on one control alone.
            J200102.Visible = False
            ' Section 2's grid locks the same four columns as section 1: 40, 41, 44 and 45.
            J204001.ReadOnly = True
            J204101.ReadOnly = True
            J204401.ReadOnly = True
            J204501.ReadOnly = True
            J200103.ReadOnly = True
            J200103.Visible = False
            J204002.ReadOnly = True
            J204102.ReadOnly = True
            J204402.ReadOnly = True
            J204502.ReadOnly = True
            J200104.ReadOnly = True
            J200104.Visible = False
            J204003.ReadOnly = True
            J204103.ReadOnly = True
            J204403.ReadOnly = True
            J204503.ReadOnly = True
            J200105.ReadOnly = True
            J200105.Visible = False
            J204004.ReadOnly = True
            J204104.ReadOnly = True
            J204404.ReadOnly = True
            J204504.ReadOnly = True
            J200106.ReadOnly = True
            J200106.Visible = False
            J204005.ReadOnly = True
            J204105.ReadOnly = True
            J204405.ReadOnly = True
            J204505.ReadOnly = True
            J200107.ReadOnly = True
            J200107.Visible = False
            J204006.ReadOnly = True
            J204106.ReadOnly = True
            J204406.ReadOnly = True
            J204506.ReadOnly = True
            J200108.ReadOnly = True
            J200108.Visible = False
            J204007.ReadOnly = True
            J204107.ReadOnly = True
            J204407.ReadOnly = True
            J204507.ReadOnly = True
            J200109.ReadOnly = True
            J200109.Visible = False
            J204008.ReadOnly = True
            J204108.ReadOnly = True
            J204408.ReadOnly = True
            J204508.ReadOnly = True
            J200110.ReadOnly = True
            J200110.Visible = False
            J204009.ReadOnly = True
            J204109.ReadOnly = True
            J204409.ReadOnly = True
            J204509.ReadOnly = True
            J200111.ReadOnly = True
            J200111.Visible = False
            J204010.ReadOnly = True
            J204110.ReadOnly = True
            J204410.ReadOnly = True
            J204510.ReadOnly = True
            J200112.ReadOnly = True
            J200112.Visible = False
            J204011.ReadOnly = True
            J204111.ReadOnly = True
            J204411.ReadOnly = True
            J204511.ReadOnly = True
            J200113.ReadOnly = True
            J200113.Visible = False
            J204012.ReadOnly = True
            J204112.ReadOnly = True
            J204412.ReadOnly = True
            J204512.ReadOnly = True
            J200114.ReadOnly = True
            J200114.Visible = False
            J204013.ReadOnly = True
            J204113.ReadOnly = True
            J204413.ReadOnly = True
            J204513.ReadOnly = True
            ' J200115 is the last hidden box and sits before row 14, so rows 14 and 15 have no
            ' hidden box listed after them.
            J200115.ReadOnly = True
            J200115.Visible = False
            J204014.ReadOnly = True
            J204114.ReadOnly = True
            J204414.ReadOnly = True
            J204514.ReadOnly = True
            ' Row 15 ends the section 2 grid, which has fifteen rows like section 1.
            J204015.ReadOnly = True
            J204115.ReadOnly = True
            J204415.ReadOnly = True
            J204515.ReadOnly = True
            ' The section 2 summary locks the same eight boxes as section 1, again leaving 12, 17
            ' and 18 open.
            J2201.ReadOnly = True
            J2202.ReadOnly = True
            J2207.ReadOnly = True
            J2208.ReadOnly = True
            J2205.ReadOnly = True
            J2211.ReadOnly = True
            J2215.ReadOnly = True
            J2221.ReadOnly = True
            ' Section 3 has no hidden boxes, and its grid has nine rows.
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
            ' Section 3's summary locks the same eight boxes as sections 1 and 2.
            J3201.ReadOnly = True
            J3202.ReadOnly = True
            J3207.ReadOnly = True
            J3208.ReadOnly = True
            J3205.ReadOnly = True
            J3211.ReadOnly = True
            J3215.ReadOnly = True
            J3221.ReadOnly = True
            ' Section 4 repeats section 3's layout: J4021 and J4031, a nine-row grid, and the
            ' eight summary boxes.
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
            J4202.ReadOnly = True
            J4207.ReadOnly = True
            J4208.ReadOnly = True
            J4205.ReadOnly = True
            J4211.ReadOnly = True
            J4215.ReadOnly = True
            J4221.ReadOnly = True
            ' Every section 5 box and J5191 is locked, but J1191 to J4191 are not, so those four
            ' stay editable.
            J5211.ReadOnly = True
            ' Section 5 has no grid here. Its eight boxes are listed in the order 11, 12, 17, 19,
            ' 15, 13, 18, 20, and that order has no effect.
            J5212.ReadOnly = True
            J5217.ReadOnly = True
            J5219.ReadOnly = True
            J5215.ReadOnly = True
            J5213.ReadOnly = True
            J5218.ReadOnly = True
            J5220.ReadOnly = True
            J5191.ReadOnly = True
            ''選択時にテキスト内容を全選択
            J0011.Attributes.Add("onfocus", "this.select();")
            ' The handler also goes on read-only boxes, where select() still highlights the text
            ' for copying. On editable boxes, typing then replaces the whole value instead of
            ' adding to it.
            J0012.Attributes.Add("onfocus", "this.select();")
            ' J0011, J0012, J0015, J0019 and J0022 get the handler but are never made read-only
            ' here, so they stay editable.
            J0015.Attributes.Add("onfocus", "this.select();")
            J0019.Attributes.Add("onfocus", "this.select();")
            J0022.Attributes.Add("onfocus", "this.select();")
            ' J1021 and J1031 are locked above but still get the handler.
            J1021.Attributes.Add("onfocus", "this.select();")
            J1031.Attributes.Add("onfocus", "this.select();")
            J104001.Attributes.Add("onfocus", "this.select();")
            J104101.Attributes.Add("onfocus", "this.select();")
            ' Each grid row gets seven handler lines, in the order 40, 41, 42, 47, 48, 44, 45: the
            ' four locked columns plus the three open ones.
            J104201.Attributes.Add("onfocus", "this.select();")
            J104701.Attributes.Add("onfocus", "this.select();")
            J104801.Attributes.Add("onfocus", "this.select();")
            J104401.Attributes.Add("onfocus", "this.select();")
            J104501.Attributes.Add("onfocus", "this.select();")
            J104002.Attributes.Add("onfocus", "this.select();")
            J104102.Attributes.Add("onfocus", "this.select();")
            J104202.Attributes.Add("onfocus", "this.select();")
            J104702.Attributes.Add("onfocus", "this.select();")
            J104802.Attributes.Add("onfocus", "this.select();")
            J104402.Attributes.Add("onfocus", "this.select();")
            J104502.Attributes.Add("onfocus", "this.select();")
            J104003.Attributes.Add("onfocus", "this.select();")
            J104103.Attributes.Add("onfocus", "this.select();")
            J104203.Attributes.Add("onfocus", "this.select();")
            J104703.Attributes.Add("onfocus", "this.select();")
            J104803.Attributes.Add("onfocus", "this.select();")
            J104403.Attributes.Add("onfocus", "this.select();")
            J104503.Attributes.Add("onfocus", "this.select();")
            J104004.Attributes.Add("onfocus", "this.select();")
            J104104.Attributes.Add("onfocus", "this.select();")
            J104204.Attributes.Add("onfocus", "this.select();")
            J104704.Attributes.Add("onfocus", "this.select();")
            J104804.Attributes.Add("onfocus", "this.select();")
            J104404.Attributes.Add("onfocus", "this.select();")
            J104504.Attributes.Add("onfocus", "this.select();")
            J104005.Attributes.Add("onfocus", "this.select();")
            J104105.Attributes.Add("onfocus", "this.select();")
            J104205.Attributes.Add("onfocus", "this.select();")
            J104705.Attributes.Add("onfocus", "this.select();")
            J104805.Attributes.Add("onfocus", "this.select();")
            J104405.Attributes.Add("onfocus", "this.select();")
            J104505.Attributes.Add("onfocus", "this.select();")
            J104006.Attributes.Add("onfocus", "this.select();")
            J104106.Attributes.Add("onfocus", "this.select();")
            J104206.Attributes.Add("onfocus", "this.select();")
            J104706.Attributes.Add("onfocus", "this.select();")
            J104806.Attributes.Add("onfocus", "this.select();")
            J104406.Attributes.Add("onfocus", "this.select();")
            J104506.Attributes.Add("onfocus", "this.select();")
            J104007.Attributes.Add("onfocus", "this.select();")
            J104107.Attributes.Add("onfocus", "this.select();")
            J104207.Attributes.Add("onfocus", "this.select();")
            J104707.Attributes.Add("onfocus", "this.select();")
            J104807.Attributes.Add("onfocus", "this.select();")
            J104407.Attributes.Add("onfocus", "this.select();")
            J104507.Attributes.Add("onfocus", "this.select();")
            J104008.Attributes.Add("onfocus", "this.select();")
            J104108.Attributes.Add("onfocus", "this.select();")
            J104208.Attributes.Add("onfocus", "this.select();")
            J104708.Attributes.Add("onfocus", "this.select();")
            J104808.Attributes.Add("onfocus", "this.select();")
            J104408.Attributes.Add("onfocus", "this.select();")
            J104508.Attributes.Add("onfocus", "this.select();")
            J104009.Attributes.Add("onfocus", "this.select();")
            J104109.Attributes.Add("onfocus", "this.select();")
            J104209.Attributes.Add("onfocus", "this.select();")
            J104709.Attributes.Add("onfocus", "this.select();")
            J104809.Attributes.Add("onfocus", "this.select();")
            J104409.Attributes.Add("onfocus", "this.select();")
            J104509.Attributes.Add("onfocus", "this.select();")
            J104010.Attributes.Add("onfocus", "this.select();")
            J104110.Attributes.Add("onfocus", "this.select();")
            J104210.Attributes.Add("onfocus", "this.select();")
            J104710.Attributes.Add("onfocus", "this.select();")
            J104810.Attributes.Add("onfocus", "this.select();")
            J104410.Attributes.Add("onfocus", "this.select();")
            J104510.Attributes.Add("onfocus", "this.select();")
            J104011.Attributes.Add("onfocus", "this.select();")
            J104111.Attributes.Add("onfocus", "this.select();")
            J104211.Attributes.Add("onfocus", "this.select();")
            J104711.Attributes.Add("onfocus", "this.select();")
            J104811.Attributes.Add("onfocus", "this.select();")
            J104411.Attributes.Add("onfocus", "this.select();")
            J104511.Attributes.Add("onfocus", "this.select();")
            J104012.Attributes.Add("onfocus", "this.select();")
            J104112.Attributes.Add("onfocus", "this.select();")
            J104212.Attributes.Add("onfocus", "this.select();")
            J104712.Attributes.Add("onfocus", "this.select();")
            J104812.Attributes.Add("onfocus", "this.select();")
            J104412.Attributes.Add("onfocus", "this.select();")
            J104512.Attributes.Add("onfocus", "this.select();")
            J104013.Attributes.Add("onfocus", "this.select();")
            J104113.Attributes.Add("onfocus", "this.select();")
            J104213.Attributes.Add("onfocus", "this.select();")
            J104713.Attributes.Add("onfocus", "this.select();")
            J104813.Attributes.Add("onfocus", "this.select();")
            J104413.Attributes.Add("onfocus", "this.select();")
            J104513.Attributes.Add("onfocus", "this.select();")
            J104014.Attributes.Add("onfocus", "this.select();")
            J104114.Attributes.Add("onfocus", "this.select();")
            J104214.Attributes.Add("onfocus", "this.select();")
            J104714.Attributes.Add("onfocus", "this.select();")
            J104814.Attributes.Add("onfocus", "this.select();")
            J104414.Attributes.Add("onfocus", "this.select();")
            J104514.Attributes.Add("onfocus", "this.select();")
            J104015.Attributes.Add("onfocus", "this.select();")
            J104115.Attributes.Add("onfocus", "this.select();")
            J104215.Attributes.Add("onfocus", "this.select();")
            J104715.Attributes.Add("onfocus", "this.select();")
            J104815.Attributes.Add("onfocus", "this.select();")
            J104415.Attributes.Add("onfocus", "this.select();")
            ' Row 15 ends the 105 handler lines of the section 1 grid, seven for each of its
            ' fifteen rows.
            J104515.Attributes.Add("onfocus", "this.select();")
            J1201.Attributes.Add("onfocus", "this.select();")
            J1202.Attributes.Add("onfocus", "this.select();")
            J1207.Attributes.Add("onfocus", "this.select();")
            J1208.Attributes.Add("onfocus", "this.select();")
            J1205.Attributes.Add("onfocus", "this.select();")
            J1211.Attributes.Add("onfocus", "this.select();")
            ' The summary list here has eleven boxes per section: the eight locked above plus 12,
            ' 17 and 18.
            J1212.Attributes.Add("onfocus", "this.select();")
            J1217.Attributes.Add("onfocus", "this.select();")
            J1218.Attributes.Add("onfocus", "this.select();")
            J1215.Attributes.Add("onfocus", "this.select();")
            J1221.Attributes.Add("onfocus", "this.select();")
            ' Section 2's handler list follows the same layout as its ReadOnly list, with the
            ' hidden boxes in the same places between rows.
            J2021.Attributes.Add("onfocus", "this.select();")
            ' The hidden J2001xx boxes get the handler as well. It is only rendered if Visible is
            ' later set to True.
            J200101.Attributes.Add("onfocus", "this.select();")
            J2031.Attributes.Add("onfocus", "this.select();")
            J200102.Attributes.Add("onfocus", "this.select();")
            J204001.Attributes.Add("onfocus", "this.select();")
            J204101.Attributes.Add("onfocus", "this.select();")
            J204201.Attributes.Add("onfocus", "this.select();")
            J204701.Attributes.Add("onfocus", "this.select();")
            J204801.Attributes.Add("onfocus", "this.select();")
            J204401.Attributes.Add("onfocus", "this.select();")
            J204501.Attributes.Add("onfocus", "this.select();")
            ' J200103 comes between rows 01 and 02 of the section 2 grid, the same place it held
            ' in the ReadOnly list.
            J200103.Attributes.Add("onfocus", "this.select();")
            J204002.Attributes.Add("onfocus", "this.select();")
            J204102.Attributes.Add("onfocus", "this.select();")
            J204202.Attributes.Add("onfocus", "this.select();")
            J204702.Attributes.Add("onfocus", "this.select();")
            J204802.Attributes.Add("onfocus", "this.select();")
            J204402.Attributes.Add("onfocus", "this.select();")
            J204502.Attributes.Add("onfocus", "this.select();")
            J200104.Attributes.Add("onfocus", "this.select();")
            J204003.Attributes.Add("onfocus", "this.select();")
            J204103.Attributes.Add("onfocus", "this.select();")
            J204203.Attributes.Add("onfocus", "this.select();")
            J204703.Attributes.Add("onfocus", "this.select();")
            J204803.Attributes.Add("onfocus", "this.select();")
            J204403.Attributes.Add("onfocus", "this.select();")
            J204503.Attributes.Add("onfocus", "this.select();")
            J200105.Attributes.Add("onfocus", "this.select();")
            J204004.Attributes.Add("onfocus", "this.select();")
            J204104.Attributes.Add("onfocus", "this.select();")
            J204204.Attributes.Add("onfocus", "this.select();")
            J204704.Attributes.Add("onfocus", "this.select();")
            J204804.Attributes.Add("onfocus", "this.select();")
            J204404.Attributes.Add("onfocus", "this.select();")
            J204504.Attributes.Add("onfocus", "this.select();")
            J200106.Attributes.Add("onfocus", "this.select();")
            J204005.Attributes.Add("onfocus", "this.select();")
            J204105.Attributes.Add("onfocus", "this.select();")
            J204205.Attributes.Add("onfocus", "this.select();")
            J204705.Attributes.Add("onfocus", "this.select();")
            J204805.Attributes.Add("onfocus", "this.select();")
            J204405.Attributes.Add("onfocus", "this.select();")
            J204505.Attributes.Add("onfocus", "this.select();")
            J200107.Attributes.Add("onfocus", "this.select();")
            J204006.Attributes.Add("onfocus", "this.select();")
            J204106.Attributes.Add("onfocus", "this.select();")
            J204206.Attributes.Add("onfocus", "this.select();")
            J204706.Attributes.Add("onfocus", "this.select();")
            J204806.Attributes.Add("onfocus", "this.select();")
            J204406.Attributes.Add("onfocus", "this.select();")
            J204506.Attributes.Add("onfocus", "this.select();")
            J200108.Attributes.Add("onfocus", "this.select();")
            J204007.Attributes.Add("onfocus", "this.select();")
            J204107.Attributes.Add("onfocus", "this.select();")
            J204207.Attributes.Add("onfocus", "this.select();")
            J204707.Attributes.Add("onfocus", "this.select();")
            J204807.Attributes.Add("onfocus", "this.select();")
            J204407.Attributes.Add("onfocus", "this.select();")
            J204507.Attributes.Add("onfocus", "this.select();")
            J200109.Attributes.Add("onfocus", "this.select();")
            J204008.Attributes.Add("onfocus", "this.select();")
            J204108.Attributes.Add("onfocus", "this.select();")
            J204208.Attributes.Add("onfocus", "this.select();")
            J204708.Attributes.Add("onfocus", "this.select();")
            J204808.Attributes.Add("onfocus", "this.select();")
            J204408.Attributes.Add("onfocus", "this.select();")
            J204508.Attributes.Add("onfocus", "this.select();")
            J200110.Attributes.Add("onfocus", "this.select();")
            J204009.Attributes.Add("onfocus", "this.select();")
            J204109.Attributes.Add("onfocus", "this.select();")
            J204209.Attributes.Add("onfocus", "this.select();")
            J204709.Attributes.Add("onfocus", "this.select();")
            J204809.Attributes.Add("onfocus", "this.select();")
            J204409.Attributes.Add("onfocus", "this.select();")
            J204509.Attributes.Add("onfocus", "this.select();")
            J200111.Attributes.Add("onfocus", "this.select();")
            J204010.Attributes.Add("onfocus", "this.select();")
            J204110.Attributes.Add("onfocus", "this.select();")
            J204210.Attributes.Add("onfocus", "this.select();")
            J204710.Attributes.Add("onfocus", "this.select();")
            J204810.Attributes.Add("onfocus", "this.select();")
            J204410.Attributes.Add("onfocus", "this.select();")
            J204510.Attributes.Add("onfocus", "this.select();")
            J200112.Attributes.Add("onfocus", "this.select();")
            J204011.Attributes.Add("onfocus", "this.select();")
            J204111.Attributes.Add("onfocus", "this.select();")
            J204211.Attributes.Add("onfocus", "this.select();")
            J204711.Attributes.Add("onfocus", "this.select();")
            J204811.Attributes.Add("onfocus", "this.select();")
            J204411.Attributes.Add("onfocus", "this.select();")
            J204511.Attributes.Add("onfocus", "this.select();")
            J200113.Attributes.Add("onfocus", "this.select();")
            J204012.Attributes.Add("onfocus", "this.select();")
            J204112.Attributes.Add("onfocus", "this.select();")
            J204212.Attributes.Add("onfocus", "this.select();")
            J204712.Attributes.Add("onfocus", "this.select();")
            J204812.Attributes.Add("onfocus", "this.select();")
            J204412.Attributes.Add("onfocus", "this.select();")
            J204512.Attributes.Add("onfocus", "this.select();")
            J200114.Attributes.Add("onfocus", "this.select();")
            J204013.Attributes.Add("onfocus", "this.select();")
            J204113.Attributes.Add("onfocus", "this.select();")
            J204213.Attributes.Add("onfocus", "this.select();")
            J204713.Attributes.Add("onfocus", "this.select();")
            J204813.Attributes.Add("onfocus", "this.select();")
            J204413.Attributes.Add("onfocus", "this.select();")
            J204513.Attributes.Add("onfocus", "this.select();")
            J200115.Attributes.Add("onfocus", "this.select();")
            J204014.Attributes.Add("onfocus", "this.select();")
            J204114.Attributes.Add("onfocus", "this.select();")
            J204214.Attributes.Add("onfocus", "this.select();")
            J204714.Attributes.Add("onfocus", "this.select();")
            J204814.Attributes.Add("onfocus", "this.select();")
            J204414.Attributes.Add("onfocus", "this.select();")
            J204514.Attributes.Add("onfocus", "this.select();")
            J204015.Attributes.Add("onfocus", "this.select();")
            J204115.Attributes.Add("onfocus", "this.select();")
            J204215.Attributes.Add("onfocus", "this.select();")
            J204715.Attributes.Add("onfocus", "this.select();")
            J204815.Attributes.Add("onfocus", "this.select();")
            J204415.Attributes.Add("onfocus", "this.select();")
            ' Row 15 ends section 2's grid: 105 grid lines, plus the fifteen hidden boxes set up
            ' between them.
            J204515.Attributes.Add("onfocus", "this.select();")
            J2201.Attributes.Add("onfocus", "this.select();")
            J2202.Attributes.Add("onfocus", "this.select();")
            J2207.Attributes.Add("onfocus", "this.select();")
            J2208.Attributes.Add("onfocus", "this.select();")
            J2205.Attributes.Add("onfocus", "this.select();")
            J2211.Attributes.Add("onfocus", "this.select();")
            ' J2212, J2217 and J2218 are the open summary boxes of section 2, matching 12, 17 and
            ' 18 in section 1.
            J2212.Attributes.Add("onfocus", "this.select();")
            J2217.Attributes.Add("onfocus", "this.select();")
            J2218.Attributes.Add("onfocus", "this.select();")
            J2215.Attributes.Add("onfocus", "this.select();")
            J2221.Attributes.Add("onfocus", "this.select();")
            ' Section 3 starts here. Its nine-row grid takes sixty-three handler lines.
            J3021.Attributes.Add("onfocus", "this.select();")
            J3031.Attributes.Add("onfocus", "this.select();")
            J304001.Attributes.Add("onfocus", "this.select();")
            J304101.Attributes.Add("onfocus", "this.select();")
            J304201.Attributes.Add("onfocus", "this.select();")
            J304701.Attributes.Add("onfocus", "this.select();")
            J304801.Attributes.Add("onfocus", "this.select();")
            J304401.Attributes.Add("onfocus", "this.select();")
            J304501.Attributes.Add("onfocus", "this.select();")
            J304002.Attributes.Add("onfocus", "this.select();")
            J304102.Attributes.Add("onfocus", "this.select();")
            J304202.Attributes.Add("onfocus", "this.select();")
            J304702.Attributes.Add("onfocus", "this.select();")
            J304802.Attributes.Add("onfocus", "this.select();")
            J304402.Attributes.Add("onfocus", "this.select();")
            J304502.Attributes.Add("onfocus", "this.select();")
            J304003.Attributes.Add("onfocus", "this.select();")
            J304103.Attributes.Add("onfocus", "this.select();")
            J304203.Attributes.Add("onfocus", "this.select();")
            J304703.Attributes.Add("onfocus", "this.select();")
            J304803.Attributes.Add("onfocus", "this.select();")
            J304403.Attributes.Add("onfocus", "this.select();")
            J304503.Attributes.Add("onfocus", "this.select();")
            J304004.Attributes.Add("onfocus", "this.select();")
            J304104.Attributes.Add("onfocus", "this.select();")
            J304204.Attributes.Add("onfocus", "this.select();")
            J304704.Attributes.Add("onfocus", "this.select();")
            J304804.Attributes.Add("onfocus", "this.select();")
            J304404.Attributes.Add("onfocus", "this.select();")
            J304504.Attributes.Add("onfocus", "this.select();")
            J304005.Attributes.Add("onfocus", "this.select();")
            J304105.Attributes.Add("onfocus", "this.select();")
            J304205.Attributes.Add("onfocus", "this.select();")
            J304705.Attributes.Add("onfocus", "this.select();")
            J304805.Attributes.Add("onfocus", "this.select();")
            J304405.Attributes.Add("onfocus", "this.select();")
            J304505.Attributes.Add("onfocus", "this.select();")
            J304006.Attributes.Add("onfocus", "this.select();")
            J304106.Attributes.Add("onfocus", "this.select();")
            J304206.Attributes.Add("onfocus", "this.select();")
            J304706.Attributes.Add("onfocus", "this.select();")
            J304806.Attributes.Add("onfocus", "this.select();")
            J304406.Attributes.Add("onfocus", "this.select();")
            J304506.Attributes.Add("onfocus", "this.select();")
            J304007.Attributes.Add("onfocus", "this.select();")
            J304107.Attributes.Add("onfocus", "this.select();")
            J304207.Attributes.Add("onfocus", "this.select();")
            J304707.Attributes.Add("onfocus", "this.select();")
            J304807.Attributes.Add("onfocus", "this.select();")
            J304407.Attributes.Add("onfocus", "this.select();")
            J304507.Attributes.Add("onfocus", "this.select();")
            J304008.Attributes.Add("onfocus", "this.select();")
            J304108.Attributes.Add("onfocus", "this.select();")
            J304208.Attributes.Add("onfocus", "this.select();")
            J304708.Attributes.Add("onfocus", "this.select();")
            J304808.Attributes.Add("onfocus", "this.select();")
            J304408.Attributes.Add("onfocus", "this.select();")
            J304508.Attributes.Add("onfocus", "this.select();")
            J304009.Attributes.Add("onfocus", "this.select();")
            J304109.Attributes.Add("onfocus", "this.select();")
            J304209.Attributes.Add("onfocus", "this.select();")
            J304709.Attributes.Add("onfocus", "this.select();")
            J304809.Attributes.Add("onfocus", "this.select();")
            J304409.Attributes.Add("onfocus", "this.select();")
            J304509.Attributes.Add("onfocus", "this.select();")
            J3201.Attributes.Add("onfocus", "this.select();")
            J3202.Attributes.Add("onfocus", "this.select();")
            J3207.Attributes.Add("onfocus", "this.select();")
            J3208.Attributes.Add("onfocus", "this.select();")
            J3205.Attributes.Add("onfocus", "this.select();")
            J3211.Attributes.Add("onfocus", "this.select();")
            J3212.Attributes.Add("onfocus", "this.select();")
            J3217.Attributes.Add("onfocus", "this.select();")
            J3218.Attributes.Add("onfocus", "this.select();")
            J3215.Attributes.Add("onfocus", "this.select();")
            J3221.Attributes.Add("onfocus", "this.select();")
            ' Section 4 mirrors section 3: J4021, J4031, nine grid rows and eleven summary boxes.
            J4021.Attributes.Add("onfocus", "this.select();")
            J4031.Attributes.Add("onfocus", "this.select();")
            J404001.Attributes.Add("onfocus", "this.select();")
            J404101.Attributes.Add("onfocus", "this.select();")
            J404201.Attributes.Add("onfocus", "this.select();")
            J404701.Attributes.Add("onfocus", "this.select();")
            J404801.Attributes.Add("onfocus", "this.select();")
            J404401.Attributes.Add("onfocus", "this.select();")
            J404501.Attributes.Add("onfocus", "this.select();")
            J404002.Attributes.Add("onfocus", "this.select();")
            J404102.Attributes.Add("onfocus", "this.select();")
            J404202.Attributes.Add("onfocus", "this.select();")
            J404702.Attributes.Add("onfocus", "this.select();")
            J404802.Attributes.Add("onfocus", "this.select();")
            J404402.Attributes.Add("onfocus", "this.select();")
            J404502.Attributes.Add("onfocus", "this.select();")
            J404003.Attributes.Add("onfocus", "this.select();")
            J404103.Attributes.Add("onfocus", "this.select();")
            J404203.Attributes.Add("onfocus", "this.select();")
            J404703.Attributes.Add("onfocus", "this.select();")
            J404803.Attributes.Add("onfocus", "this.select();")
            J404403.Attributes.Add("onfocus", "this.select();")
            J404503.Attributes.Add("onfocus", "this.select();")
            J404004.Attributes.Add("onfocus", "this.select();")
            J404104.Attributes.Add("onfocus", "this.select();")
            J404204.Attributes.Add("onfocus", "this.select();")
            J404704.Attributes.Add("onfocus", "this.select();")
            J404804.Attributes.Add("onfocus", "this.select();")
            J404404.Attributes.Add("onfocus", "this.select();")
            J404504.Attributes.Add("onfocus", "this.select();")
            J404005.Attributes.Add("onfocus", "this.select();")
            J404105.Attributes.Add("onfocus", "this.select();")
            J404205.Attributes.Add("onfocus", "this.select();")
            J404705.Attributes.Add("onfocus", "this.select();")
            J404805.Attributes.Add("onfocus", "this.select();")
            J404405.Attributes.Add("onfocus", "this.select();")
            J404505.Attributes.Add("onfocus", "this.select();")
            J404006.Attributes.Add("onfocus", "this.select();")
            J404106.Attributes.Add("onfocus", "this.select();")
            J404206.Attributes.Add("onfocus", "this.select();")
            J404706.Attributes.Add("onfocus", "this.select();")
            J404806.Attributes.Add("onfocus", "this.select();")
            J404406.Attributes.Add("onfocus", "this.select();")
            J404506.Attributes.Add("onfocus", "this.select();")
            J404007.Attributes.Add("onfocus", "this.select();")
            J404107.Attributes.Add("onfocus", "this.select();")
            J404207.Attributes.Add("onfocus", "this.select();")
            J404707.Attributes.Add("onfocus", "this.select();")
            J404807.Attributes.Add("onfocus", "this.select();")
            J404407.Attributes.Add("onfocus", "this.select();")
            J404507.Attributes.Add("onfocus", "this.select();")
            J404008.Attributes.Add("onfocus", "this.select();")
            J404108.Attributes.Add("onfocus", "this.select();")
            J404208.Attributes.Add("onfocus", "this.select();")
            J404708.Attributes.Add("onfocus", "this.select();")
            J404808.Attributes.Add("onfocus", "this.select();")
            J404408.Attributes.Add("onfocus", "this.select();")
            J404508.Attributes.Add("onfocus", "this.select();")
            J404009.Attributes.Add("onfocus", "this.select();")
            J404109.Attributes.Add("onfocus", "this.select();")
            J404209.Attributes.Add("onfocus", "this.select();")
            J404709.Attributes.Add("onfocus", "this.select();")
            J404809.Attributes.Add("onfocus", "this.select();")
            J404409.Attributes.Add("onfocus", "this.select();")
            J404509.Attributes.Add("onfocus", "this.select();")
            J4201.Attributes.Add("onfocus", "this.select();")
            J4202.Attributes.Add("onfocus", "this.select();")
            J4207.Attributes.Add("onfocus", "this.select();")
            J4208.Attributes.Add("onfocus", "this.select();")
            J4205.Attributes.Add("onfocus", "this.select();")
            J4211.Attributes.Add("onfocus", "this.select();")
            J4212.Attributes.Add("onfocus", "this.select();")
            J4217.Attributes.Add("onfocus", "this.select();")
            J4218.Attributes.Add("onfocus", "this.select();")
            J4215.Attributes.Add("onfocus", "this.select();")
            J4221.Attributes.Add("onfocus", "this.select();")
            ' Every box in this section 5 group is locked above, so here the handler only
            ' highlights the value, which can then be copied.
            J5211.Attributes.Add("onfocus", "this.select();")
            J5212.Attributes.Add("onfocus", "this.select();")
            J5217.Attributes.Add("onfocus", "this.select();")
            J5219.Attributes.Add("onfocus", "this.select();")
            J5215.Attributes.Add("onfocus", "this.select();")
            J5213.Attributes.Add("onfocus", "this.select();")
            J5218.Attributes.Add("onfocus", "this.select();")
            J5220.Attributes.Add("onfocus", "this.select();")
            ' J1191 to J4191 appear only in this list, so the handler lets a user type over their
            ' whole value.
            J1191.Attributes.Add("onfocus", "this.select();")
            J2191.Attributes.Add("onfocus", "this.select();")
            J3191.Attributes.Add("onfocus", "this.select();")
            J4191.Attributes.Add("onfocus", "this.select();")
            ' J5191 is the last box given the handler, and unlike the other 191 boxes it is locked
            ' above.
            J5191.Attributes.Add("onfocus", "this.select();")
            '保険者
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度"
            ' NENDO is filled and then hidden, so its text is never rendered. It is still kept in
            ' view state for code that runs on postback.
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度　　" + "療養給付費負担金対象費用額内訳表（市町村（全体分））"
            ' "00" pads to two digits just like "d2" above, so TCD and HCD show the same
            ' zero-padded numbers that go into gchkkey.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' The lookup uses TCD.Text as its filter, for example "TCD = 07" with no quotes, so
            ' TCD must be set before this line. The same order holds for HCD before HNM.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " + TCD.Text, "")
            ' "000" keeps at least three digits: 5 becomes "005", 42 becomes "042", and 1234 keeps
            ' all four.
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The filter is joined from the two padded codes, so prefecture 7 and insurer 5 give
            ' "HCD = 005 and TCD = 07". Both codes were set from the session parameter just above,
            ' not from posted input.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " + HCD.Text + " and TCD = " + TCD.Text, "")
            'ラベル
            Dim Year() As String = {"{0}年 3月から", "{0}年 2月まで"}
            ' The result is read at index 0 and then 1, in the order of the templates in Year, so
            ' a result with fewer than two items throws IndexOutOfRangeException. The date is
            ' gﾈﾝﾄﾞ as eight digits, and the second call below uses the same third argument, 1.
            Dim result() As String = cm.CreateItemStringWithPeriod(Year, gﾈﾝﾄﾞ.ToString("yyyyMMdd"), 1)
            ' Label2000 takes the item built from the first template, ending in 3月から, and
            ' Label2001 takes the one ending in 2月まで.
            Label2000.Text = result(0)
            Label2001.Text = result(1)
            ' sg2007 is computed once and shared. Label2002 shows it alone and Label2007 appends
            ' the heading text, so both show the same date.
            Dim t2007 As String = "{0}年 4月 1日"
            ' The template fixes 4月 1日, so the part the helper puts in {0} is the only part that
            ' varies with gﾈﾝﾄﾞ.
            Dim sg2007 As String = cm.CreateItemStringWithYear(t2007, gﾈﾝﾄﾞ.ToString("yyyyMMdd"))
            Label2002.Text = sg2007
            ' Both operands are strings, so & gives the same text that + would.
            Label2007.Text = sg2007 & "現在一般被保険者数"
            ' Year and result are reused for the April-to-March pair. Label2000 and Label2001 were
            ' already set, so reassigning the arrays does not change them.
            Year = New String() {"{0}年 4月から", "{0}年 3月まで"}
            ' This call differs from the first only in its templates. Label2005 and Label2006 are
            ' therefore built from the same date and the same third argument as Label2000 and
            ' Label2001.
            result = cm.CreateItemStringWithPeriod(Year, gﾈﾝﾄﾞ.ToString("yyyyMMdd"), 1)
            ' Label2005 gets the item ending in 4月から, and Label2006 the one ending in 3月まで.
            Label2005.Text = result(0)
            Label2006.Text = result(1)
            '項目セット
            Data_Set()
            ''フォーカス
            For Each ctl In Page.Controls
                ' Exit For leaves only this inner loop and the outer loop carries on. Each Focus
                ' call replaces the page's earlier choice, so a match under a later top-level
                ' control would win over an earlier one.
                For Each ct In ctl.Controls
                    ' The type check is an exact name match, so a class derived from TextBox is
                    ' skipped. ct is late-bound, and AndAlso makes sure Visible and ReadOnly are
                    ' only read after the TextBox check succeeds, because the property lookup
                    ' would fail on a control without them. Hidden or read-only boxes never take
                    ' focus.
                    If ct.GetType().ToString() = "System.Web.UI.WebControls.TextBox" AndAlso (ct.Visible = True And ct.ReadOnly = False) Then
                        ' The search looks only at children of the page's top-level controls, so a
                        ' text box nested inside another container control is never examined. When
                        ' no box qualifies, Focus is never called and no focus is requested. The
                        ' search runs after Data_Set and after every ReadOnly and Visible setting
                        ' above, so the boxes locked or hidden there are already excluded.
                        ct.Focus()
                        ' Exit For stops at the first match under one top-level control, so among
                        ' boxes under the same parent, the first in control order is the one
                        ' picked.
                        Exit For
                    End If
                Next
            Next
        End If

    End Sub

End Class
