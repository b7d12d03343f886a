' Drives a web page that builds a read-only breakdown table from parameters kept in session state.
' Page_Load first sends the browser to the login page when the session holds no parameter object;
' otherwise it copies that object's values into page fields and builds a check key from them. Only
' on the first request, not on postbacks, it locks and hides cells, adds select-on-focus scripts,
' fills the headings from lookups through cm, and calls Data_Set. It then puts focus on the first
' visible, editable text box it finds. Locking, visibility and scripts are set once and carried to
' later postbacks by the controls' view state.
Partial Public Class J06001Z画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request, but the control setup, lookups, Data_Set and focus all sit inside the
    ''' first-request branch, so postbacks only refresh the fields read from session.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        ''↓↓2014/03/10 ADD BEGIN
        Dim ctl As Object
        ''↑↑2014/03/10 ADD END

        If Session("Param") Is Nothing Then
            ' Response.Redirect with one argument ends the response, so nothing after it runs and
            ' pm is never read when the session entry is missing.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' pm is read on every request, postbacks included, so every field set below reflects
            ' the session as it is now and not as it was on the first load.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        '内部項目への代入
        guserid = pm.guserid
        ' Each value is copied into its own page field before the first-request branch, so
        ' Data_Set and any handler in this request can read the fields instead of going back to
        ' pm.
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

        ' The key is built by plain concatenation with no separators: four year digits from gﾈﾝﾄﾞ,
        ' six year-and-month digits from gﾈﾝｹﾞﾂ, then the three integers zero-padded. With
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 7, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 12 and gdiv = 3 the tail is "07" & "012" & "03" =
        ' "0701203", giving 17 characters in all. The "d" formats pad but never cut, so gdiv = 123
        ' gives "123" and an 18-character key.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        'アップデートチェック
        If Not Session("UpdChk") Is Nothing Then
            ' When the session holds no "UpdChk" entry, gupdchk is not assigned and keeps whatever
            ' value it already had.
            gupdchk = CType(Session("UpdChk"), String())
        End If


        ' All setup below runs once per page visit. ReadOnly, Visible, OnClientClick and
        ' Attributes are stored in the controls' view state, so they survive postbacks without
        ' being set again.
        If IsPostBack = False Then

            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' With gLock equal to 1 the register and check buttons are hidden, and the back
            ' button's confirm script is replaced by an empty string so leaving does not prompt.
            ' Because the script is set just above, this check must come after it.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' These three controls are hidden, yet later lines still give them text or focus
            ' scripts. NENDO is hidden again after its text is set, so its value is kept on the
            ' page without being shown.
            NENDO.Visible = False
            J0012.Visible = False
            J0019.Visible = False

            ' Rows 01 to 15 of this first block all follow one pattern: columns J1040, J1041,
            ' J1044 and J1045 are made read-only, and J2001 is made both read-only and hidden. The
            ' J1042, J1047 and J1048 columns are never locked here, so they remain the editable
            ' cells of each row.
            J104001.ReadOnly = True
            J104101.ReadOnly = True

            ' J200101 is set read-only as well as hidden, so it stays non-editable even if other
            ' code later makes it visible.
            J200101.ReadOnly = True
            J200101.Visible = False

            J104401.ReadOnly = True
            J104501.ReadOnly = True

            J104002.ReadOnly = True
            J104102.ReadOnly = True

            J200102.ReadOnly = True
            J200102.Visible = False

            J104402.ReadOnly = True
            J104502.ReadOnly = True

            J104003.ReadOnly = True
            J104103.ReadOnly = True

            J200103.ReadOnly = True
            J200103.Visible = False

            J104403.ReadOnly = True
            J104503.ReadOnly = True

            J104004.ReadOnly = True
            J104104.ReadOnly = True

            J200104.ReadOnly = True
            J200104.Visible = False

            J104404.ReadOnly = True
            J104504.ReadOnly = True

            J104005.ReadOnly = True
            J104105.ReadOnly = True

            J200105.ReadOnly = True
            J200105.Visible = False

            J104405.ReadOnly = True
            J104505.ReadOnly = True

            J104006.ReadOnly = True
            J104106.ReadOnly = True

            J200106.ReadOnly = True
            J200106.Visible = False

            J104406.ReadOnly = True
            J104506.ReadOnly = True

            J104007.ReadOnly = True
            J104107.ReadOnly = True

            J200107.ReadOnly = True
            J200107.Visible = False

            J104407.ReadOnly = True
            J104507.ReadOnly = True

            J104008.ReadOnly = True
            J104108.ReadOnly = True

            J200108.ReadOnly = True
            J200108.Visible = False

            J104408.ReadOnly = True
            J104508.ReadOnly = True

            J104009.ReadOnly = True
            J104109.ReadOnly = True

            J200109.ReadOnly = True
            J200109.Visible = False

            J104409.ReadOnly = True
            J104509.ReadOnly = True

            J104010.ReadOnly = True
            J104110.ReadOnly = True

            J200110.ReadOnly = True
            J200110.Visible = False

            J104410.ReadOnly = True
            J104510.ReadOnly = True

            J104011.ReadOnly = True
            J104111.ReadOnly = True

            J200111.ReadOnly = True
            J200111.Visible = False

            J104411.ReadOnly = True
            J104511.ReadOnly = True

            J104012.ReadOnly = True
            J104112.ReadOnly = True

            J200112.ReadOnly = True
            J200112.Visible = False

            J104412.ReadOnly = True
            J104512.ReadOnly = True

            J104013.ReadOnly = True
            J104113.ReadOnly = True

            J200113.ReadOnly = True
            J200113.Visible = False

            J104413.ReadOnly = True
            J104513.ReadOnly = True

            J104014.ReadOnly = True
            J104114.ReadOnly = True

            J200114.ReadOnly = True
            J200114.Visible = False

            J104414.ReadOnly = True
            J104514.ReadOnly = True

            J104015.ReadOnly = True
            J104115.ReadOnly = True

            J200115.ReadOnly = True
            J200115.Visible = False

            J104415.ReadOnly = True
            J104515.ReadOnly = True


            ' The five J12xx summary cells are all locked. Their order here (01, 02, 07, 08, 05)
            ' does not affect the result.
            J1201.ReadOnly = True
            J1202.ReadOnly = True
            J1207.ReadOnly = True
            J1208.ReadOnly = True
            J1205.ReadOnly = True

            ' The second block has the same fifteen rows, with columns J2040, J2041, J2044 and
            ' J2045 locked and J2042, J2047 and J2048 left editable; unlike the first block it has
            ' no hidden column.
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

            J204010.ReadOnly = True
            J204110.ReadOnly = True
            J204410.ReadOnly = True
            J204510.ReadOnly = True

            J204011.ReadOnly = True
            J204111.ReadOnly = True
            J204411.ReadOnly = True
            J204511.ReadOnly = True

            J204012.ReadOnly = True
            J204112.ReadOnly = True
            J204412.ReadOnly = True
            J204512.ReadOnly = True

            J204013.ReadOnly = True
            J204113.ReadOnly = True
            J204413.ReadOnly = True
            J204513.ReadOnly = True

            J204014.ReadOnly = True
            J204114.ReadOnly = True
            J204414.ReadOnly = True
            J204514.ReadOnly = True

            J204015.ReadOnly = True
            J204115.ReadOnly = True
            J204415.ReadOnly = True
            J204515.ReadOnly = True

            ' The J22xx summary cells of the second block are locked in the same order as the
            ' J12xx ones.
            J2201.ReadOnly = True
            J2202.ReadOnly = True
            J2207.ReadOnly = True
            J2208.ReadOnly = True
            J2205.ReadOnly = True

            ' The onfocus script selects the box's whole text when it gets focus, so typing
            ' replaces the value rather than adding to it. The hidden J0012 and J0019 get it too;
            ' it simply never fires while they are not rendered.
            J0012.Attributes.Add("onfocus", "this.select();")
            J0019.Attributes.Add("onfocus", "this.select();")

            ' Every cell of every row gets the same select-on-focus script, read-only and hidden
            ' ones included, so the script does not depend on which cells are editable.
            J104001.Attributes.Add("onfocus", "this.select();")
            J104101.Attributes.Add("onfocus", "this.select();")
            J200101.Attributes.Add("onfocus", "this.select();")
            J104201.Attributes.Add("onfocus", "this.select();")
            J104701.Attributes.Add("onfocus", "this.select();")
            J104801.Attributes.Add("onfocus", "this.select();")
            J104401.Attributes.Add("onfocus", "this.select();")
            J104501.Attributes.Add("onfocus", "this.select();")

            J104002.Attributes.Add("onfocus", "this.select();")
            J104102.Attributes.Add("onfocus", "this.select();")
            J200102.Attributes.Add("onfocus", "this.select();")
            J104202.Attributes.Add("onfocus", "this.select();")
            J104702.Attributes.Add("onfocus", "this.select();")
            J104802.Attributes.Add("onfocus", "this.select();")
            J104402.Attributes.Add("onfocus", "this.select();")
            J104502.Attributes.Add("onfocus", "this.select();")

            J104003.Attributes.Add("onfocus", "this.select();")
            J104103.Attributes.Add("onfocus", "this.select();")
            J200103.Attributes.Add("onfocus", "this.select();")
            J104203.Attributes.Add("onfocus", "this.select();")
            J104703.Attributes.Add("onfocus", "this.select();")
            J104803.Attributes.Add("onfocus", "this.select();")
            J104403.Attributes.Add("onfocus", "this.select();")
            J104503.Attributes.Add("onfocus", "this.select();")

            J104004.Attributes.Add("onfocus", "this.select();")
            J104104.Attributes.Add("onfocus", "this.select();")
            J200104.Attributes.Add("onfocus", "this.select();")
            J104204.Attributes.Add("onfocus", "this.select();")
            J104704.Attributes.Add("onfocus", "this.select();")
            J104804.Attributes.Add("onfocus", "this.select();")
            J104404.Attributes.Add("onfocus", "this.select();")
            J104504.Attributes.Add("onfocus", "this.select();")

            J104005.Attributes.Add("onfocus", "this.select();")
            J104105.Attributes.Add("onfocus", "this.select();")
            J200105.Attributes.Add("onfocus", "this.select();")
            J104205.Attributes.Add("onfocus", "this.select();")
            J104705.Attributes.Add("onfocus", "this.select();")
            J104805.Attributes.Add("onfocus", "this.select();")
            J104405.Attributes.Add("onfocus", "this.select();")
            J104505.Attributes.Add("onfocus", "this.select();")

            J104006.Attributes.Add("onfocus", "this.select();")
            J104106.Attributes.Add("onfocus", "this.select();")
            J200106.Attributes.Add("onfocus", "this.select();")
            J104206.Attributes.Add("onfocus", "this.select();")
            J104706.Attributes.Add("onfocus", "this.select();")
            J104806.Attributes.Add("onfocus", "this.select();")
            J104406.Attributes.Add("onfocus", "this.select();")
            J104506.Attributes.Add("onfocus", "this.select();")

            J104007.Attributes.Add("onfocus", "this.select();")
            J104107.Attributes.Add("onfocus", "this.select();")
            J200107.Attributes.Add("onfocus", "this.select();")
            J104207.Attributes.Add("onfocus", "this.select();")
            J104707.Attributes.Add("onfocus", "this.select();")
            J104807.Attributes.Add("onfocus", "this.select();")
            J104407.Attributes.Add("onfocus", "this.select();")
            J104507.Attributes.Add("onfocus", "this.select();")

            J104008.Attributes.Add("onfocus", "this.select();")
            J104108.Attributes.Add("onfocus", "this.select();")
            J200108.Attributes.Add("onfocus", "this.select();")
            J104208.Attributes.Add("onfocus", "this.select();")
            J104708.Attributes.Add("onfocus", "this.select();")
            J104808.Attributes.Add("onfocus", "this.select();")
            J104408.Attributes.Add("onfocus", "this.select();")
            J104508.Attributes.Add("onfocus", "this.select();")

            J104009.Attributes.Add("onfocus", "this.select();")
            J104109.Attributes.Add("onfocus", "this.select();")
            J200109.Attributes.Add("onfocus", "this.select();")
            J104209.Attributes.Add("onfocus", "this.select();")
            J104709.Attributes.Add("onfocus", "this.select();")
            J104809.Attributes.Add("onfocus", "this.select();")
            J104409.Attributes.Add("onfocus", "this.select();")
            J104509.Attributes.Add("onfocus", "this.select();")

            J104010.Attributes.Add("onfocus", "this.select();")
            J104110.Attributes.Add("onfocus", "this.select();")
            J200110.Attributes.Add("onfocus", "this.select();")
            J104210.Attributes.Add("onfocus", "this.select();")
            J104710.Attributes.Add("onfocus", "this.select();")
            J104810.Attributes.Add("onfocus", "this.select();")
            J104410.Attributes.Add("onfocus", "this.select();")
            J104510.Attributes.Add("onfocus", "this.select();")

            J104011.Attributes.Add("onfocus", "this.select();")
            J104111.Attributes.Add("onfocus", "this.select();")
            J200111.Attributes.Add("onfocus", "this.select();")
            J104211.Attributes.Add("onfocus", "this.select();")
            J104711.Attributes.Add("onfocus", "this.select();")
            J104811.Attributes.Add("onfocus", "this.select();")
            J104411.Attributes.Add("onfocus", "this.select();")
            J104511.Attributes.Add("onfocus", "this.select();")

            J104012.Attributes.Add("onfocus", "this.select();")
            J104112.Attributes.Add("onfocus", "this.select();")
            J200112.Attributes.Add("onfocus", "this.select();")
            J104212.Attributes.Add("onfocus", "this.select();")
            J104712.Attributes.Add("onfocus", "this.select();")
            J104812.Attributes.Add("onfocus", "this.select();")
            J104412.Attributes.Add("onfocus", "this.select();")
            J104512.Attributes.Add("onfocus", "this.select();")

            J104013.Attributes.Add("onfocus", "this.select();")
            J104113.Attributes.Add("onfocus", "this.select();")
            J200113.Attributes.Add("onfocus", "this.select();")
            J104213.Attributes.Add("onfocus", "this.select();")
            J104713.Attributes.Add("onfocus", "this.select();")
            J104813.Attributes.Add("onfocus", "this.select();")
            J104413.Attributes.Add("onfocus", "this.select();")
            J104513.Attributes.Add("onfocus", "this.select();")

            J104014.Attributes.Add("onfocus", "this.select();")
            J104114.Attributes.Add("onfocus", "this.select();")
            J200114.Attributes.Add("onfocus", "this.select();")
            J104214.Attributes.Add("onfocus", "this.select();")
            J104714.Attributes.Add("onfocus", "this.select();")
            J104814.Attributes.Add("onfocus", "this.select();")
            J104414.Attributes.Add("onfocus", "this.select();")
            J104514.Attributes.Add("onfocus", "this.select();")

            J104015.Attributes.Add("onfocus", "this.select();")
            J104115.Attributes.Add("onfocus", "this.select();")
            J200115.Attributes.Add("onfocus", "this.select();")
            J104215.Attributes.Add("onfocus", "this.select();")
            J104715.Attributes.Add("onfocus", "this.select();")
            J104815.Attributes.Add("onfocus", "this.select();")
            J104415.Attributes.Add("onfocus", "this.select();")
            J104515.Attributes.Add("onfocus", "this.select();")

            J1201.Attributes.Add("onfocus", "this.select();")
            J1202.Attributes.Add("onfocus", "this.select();")
            J1207.Attributes.Add("onfocus", "this.select();")
            J1208.Attributes.Add("onfocus", "this.select();")
            J1205.Attributes.Add("onfocus", "this.select();")

            ' The second block's rows get the script on the same seven visible columns as the
            ' first block's rows, minus the first block's hidden J2001 column.
            J204001.Attributes.Add("onfocus", "this.select();")
            J204101.Attributes.Add("onfocus", "this.select();")
            J204201.Attributes.Add("onfocus", "this.select();")
            J204701.Attributes.Add("onfocus", "this.select();")
            J204801.Attributes.Add("onfocus", "this.select();")
            J204401.Attributes.Add("onfocus", "this.select();")
            J204501.Attributes.Add("onfocus", "this.select();")

            J204002.Attributes.Add("onfocus", "this.select();")
            J204102.Attributes.Add("onfocus", "this.select();")
            J204202.Attributes.Add("onfocus", "this.select();")
            J204702.Attributes.Add("onfocus", "this.select();")
            J204802.Attributes.Add("onfocus", "this.select();")
            J204402.Attributes.Add("onfocus", "this.select();")
            J204502.Attributes.Add("onfocus", "this.select();")

            J204003.Attributes.Add("onfocus", "this.select();")
            J204103.Attributes.Add("onfocus", "this.select();")
            J204203.Attributes.Add("onfocus", "this.select();")
            J204703.Attributes.Add("onfocus", "this.select();")
            J204803.Attributes.Add("onfocus", "this.select();")
            J204403.Attributes.Add("onfocus", "this.select();")
            J204503.Attributes.Add("onfocus", "this.select();")

            J204004.Attributes.Add("onfocus", "this.select();")
            J204104.Attributes.Add("onfocus", "this.select();")
            J204204.Attributes.Add("onfocus", "this.select();")
            J204704.Attributes.Add("onfocus", "this.select();")
            J204804.Attributes.Add("onfocus", "this.select();")
            J204404.Attributes.Add("onfocus", "this.select();")
            J204504.Attributes.Add("onfocus", "this.select();")

            J204005.Attributes.Add("onfocus", "this.select();")
            J204105.Attributes.Add("onfocus", "this.select();")
            J204205.Attributes.Add("onfocus", "this.select();")
            J204705.Attributes.Add("onfocus", "this.select();")
            J204805.Attributes.Add("onfocus", "this.select();")
            J204405.Attributes.Add("onfocus", "this.select();")
            J204505.Attributes.Add("onfocus", "this.select();")

            J204006.Attributes.Add("onfocus", "this.select();")
            J204106.Attributes.Add("onfocus", "this.select();")
            J204206.Attributes.Add("onfocus", "this.select();")
            J204706.Attributes.Add("onfocus", "this.select();")
            J204806.Attributes.Add("onfocus", "this.select();")
            J204406.Attributes.Add("onfocus", "this.select();")
            J204506.Attributes.Add("onfocus", "this.select();")

            J204007.Attributes.Add("onfocus", "this.select();")
            J204107.Attributes.Add("onfocus", "this.select();")
            J204207.Attributes.Add("onfocus", "this.select();")
            J204707.Attributes.Add("onfocus", "this.select();")
            J204807.Attributes.Add("onfocus", "this.select();")
            J204407.Attributes.Add("onfocus", "this.select();")
            J204507.Attributes.Add("onfocus", "this.select();")

            J204008.Attributes.Add("onfocus", "this.select();")
            J204108.Attributes.Add("onfocus", "this.select();")
            J204208.Attributes.Add("onfocus", "this.select();")
            J204708.Attributes.Add("onfocus", "this.select();")
            J204808.Attributes.Add("onfocus", "this.select();")
            J204408.Attributes.Add("onfocus", "this.select();")
            J204508.Attributes.Add("onfocus", "this.select();")

            J204009.Attributes.Add("onfocus", "this.select();")
            J204109.Attributes.Add("onfocus", "this.select();")
            J204209.Attributes.Add("onfocus", "this.select();")
            J204709.Attributes.Add("onfocus", "this.select();")
            J204809.Attributes.Add("onfocus", "this.select();")
            J204409.Attributes.Add("onfocus", "this.select();")
            J204509.Attributes.Add("onfocus", "this.select();")

            J204010.Attributes.Add("onfocus", "this.select();")
            J204110.Attributes.Add("onfocus", "this.select();")
            J204210.Attributes.Add("onfocus", "this.select();")
            J204710.Attributes.Add("onfocus", "this.select();")
            J204810.Attributes.Add("onfocus", "this.select();")
            J204410.Attributes.Add("onfocus", "this.select();")
            J204510.Attributes.Add("onfocus", "this.select();")

            J204011.Attributes.Add("onfocus", "this.select();")
            J204111.Attributes.Add("onfocus", "this.select();")
            J204211.Attributes.Add("onfocus", "this.select();")
            J204711.Attributes.Add("onfocus", "this.select();")
            J204811.Attributes.Add("onfocus", "this.select();")
            J204411.Attributes.Add("onfocus", "this.select();")
            J204511.Attributes.Add("onfocus", "this.select();")

            J204012.Attributes.Add("onfocus", "this.select();")
            J204112.Attributes.Add("onfocus", "this.select();")
            J204212.Attributes.Add("onfocus", "this.select();")
            J204712.Attributes.Add("onfocus", "this.select();")
            J204812.Attributes.Add("onfocus", "this.select();")
            J204412.Attributes.Add("onfocus", "this.select();")
            J204512.Attributes.Add("onfocus", "this.select();")

            J204013.Attributes.Add("onfocus", "this.select();")
            J204113.Attributes.Add("onfocus", "this.select();")
            J204213.Attributes.Add("onfocus", "this.select();")
            J204713.Attributes.Add("onfocus", "this.select();")
            J204813.Attributes.Add("onfocus", "this.select();")
            J204413.Attributes.Add("onfocus", "this.select();")
            J204513.Attributes.Add("onfocus", "this.select();")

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
            J204515.Attributes.Add("onfocus", "this.select();")

            J2201.Attributes.Add("onfocus", "this.select();")
            J2202.Attributes.Add("onfocus", "this.select();")
            J2207.Attributes.Add("onfocus", "this.select();")
            J2208.Attributes.Add("onfocus", "this.select();")
            J2205.Attributes.Add("onfocus", "this.select();")

            '年度のセット
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            ' NENDO's text is built from gﾈﾝﾄﾞ through cm.GetWareki, but hiding it again here
            ' keeps it off the page after the text is set.
            NENDO.Visible = False

            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　　療養給付費負担金対象費用額内訳表（市町村（全体分））"
            ' The "00" format gives at least two digits, so 7 becomes "07". The lookup on the next
            ' line uses this same text.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' The lookup condition is built from the padded text, so with TCD.Text = "07" it reads
            ' "TCD = 07".
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            ' The "000" format pads the insurer number to three digits, so 12 becomes "012".
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' Both codes are joined into one condition, e.g. "HCD = 012 and TCD = 07", so the name
            ' found depends on the prefecture number as well as the insurer number.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ''''''''''''''''''''''''''''''''''''''''''''''
            'ﾗﾍﾞﾙ設定
            ''''''''''''''''''''''''''''''''''''''''''''''
            Dim Label(1) As String
            ' Dim Label(1) gives a two-element array with indexes 0 and 1. Each template holds a
            ' {0} placeholder in front of the year marker, which cm.CreateItemStringWithPeriod
            ' fills from gﾈﾝﾄﾞ.
            Label(0) = "{0}年 3月から"
            ' The two templates are an opening and a closing bound. The code below reads results
            ' by index, so this order decides which label shows which bound.
            Label(1) = "{0}年 2月まで"

            ' Label_WA is declared without a size and takes the array returned by
            ' cm.CreateItemStringWithPeriod.
            Dim Label_WA() As String
            ' Space is passed to cm.CreateItemStringWithPeriod together with both templates and
            ' the year date.
            Dim Space As Integer = 1

            ' gﾈﾝﾄﾞ is passed as an eight-digit yyyyMMdd string, the same form used for the
            ' headings above.
            Label_WA = cm.CreateItemStringWithPeriod(Label, gﾈﾝﾄﾞ.ToString("yyyyMMdd"), Space)

            ' Index 0 goes to Label2000 and index 1 to Label2001, so the returned array must have
            ' at least two elements or this raises an index error.
            Label2000.Text = Label_WA(0)
            Label2001.Text = Label_WA(1)

            ''''''''''''''''''''''''''''''''''''''''''''''
            'ラベル設定
            ''''''''''''''''''''''''''''''''''''''''''''''
            Dim Label2002_1 As String = "{0}年 4月 1日"
            ' This label uses a single template with cm.CreateItemStringWithYear and the same
            ' yyyyMMdd text of gﾈﾝﾄﾞ.
            Label2002.Text = cm.CreateItemStringWithYear(Label2002_1, gﾈﾝﾄﾞ.ToString("yyyyMMdd"))

            ' Data_Set runs after the cells are locked and hidden and the headings filled, and
            ' before the focus search below.
            Data_Set()

            'フォーカスセット
            Dim Target As Object
            ' Obj holds each control's full type name for the comparison inside the loop.
            Dim Obj As String

            'すべてのコントロールを取得するように
            For Each Target In Me.Page.Controls
                ' ctl is an Object, so Visible, ReadOnly and Focus are resolved at run time
                ' against the control's real type.
                For Each ctl In Target.Controls
                    ' GetType().ToString gives the full type name, so the test below matches only
                    ' controls whose type is exactly TextBox, not classes derived from it.
                    Obj = ctl.GetType().ToString

                    ' The string test keeps the late-bound ReadOnly and Focus calls limited to
                    ' TextBox controls, which have those members.
                    If Obj = "System.Web.UI.WebControls.TextBox" Then
                        ' Both tests must pass, so cells locked or hidden in the setup above are
                        ' skipped. In each row the first candidate is a column that setup left
                        ' editable.
                        If ctl.Visible = True And ctl.ReadOnly = False Then
                            ' Focus only asks the page to focus this control when it renders; it
                            ' takes effect in the browser, not here.
                            ctl.Focus()
                            ' Exit For leaves only the inner loop, ending the search among the
                            ' current parent's children once a match is found there.
                            Exit For
                        End If
                    End If
                Next
            Next

        End If

    End Sub
End Class
