' Page code-behind whose Load handler loads context from the session and, on the first request
' only, prepares a large grid of text boxes for display and entry. Every request first requires
' the session entry "Param", redirecting to the login page with mode=timeout when it is missing.
' It then copies that structure's values into page fields, including a key string built from two
' date values, two codes and gdiv. On the first request it sets the confirm scripts and button
' visibility (honouring pm.gLock), makes several column groups read-only, hides the DIV, J0001 and
' later-row J0016 boxes, and locks further rows when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is from 300 to 887. It then adds
' select-on-focus script, fills the header fields through cm, calls Data_Set, and puts focus on
' the first visible editable text box found two levels down the control tree. Postbacks skip all
' of that setup and only refresh the session-derived fields.
Partial Public Class J07032F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Integer fields refilled from pm on every Load, before the IsPostBack test, so they hold the
    ''' session's current values on postbacks as well as on the first request.
    ''' </summary>
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    ''' <summary>
    ''' A page object lives for one request only, so these string fields hold nothing until
    ''' Page_Load copies them in from pm near its start.
    ''' </summary>
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    ''' <summary>
    ''' Key string composed in Page_Load from gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, two zero-padded codes and gdiv; it is
    ''' rebuilt on every request, postbacks included.
    ''' </summary>
    Private gchkkey As String

    ''' <summary>
    ''' Runs on every request for this page. The session check and the field copies happen each
    ''' time. Everything inside Not IsPostBack happens only on the first request: control states,
    ''' scripts, header text, Data_Set and the initial focus. Later postbacks keep those control
    ''' settings only through the controls' view state when it is enabled.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        ' Session("Param") supplies all of the page's context. If the entry has expired, or the
        ' page is opened without it, the user is sent to the login page with mode=timeout.
        If Session("Param") Is Nothing Then
            ' The one-argument Redirect ends the response, raising a ThreadAbortException
            ' internally. The pm reads below are therefore not reached when the session entry is
            ' missing.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' CType requires the stored object to be a ClsCommon.Param_Struct. Any other type in
            ' that session slot makes this cast throw an InvalidCastException rather than yield
            ' Nothing.
            Me.pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        ' Every field is copied from pm on each request, postbacks included. A changed session
        ' structure is therefore reflected on the next round trip without the first-load setup
        ' running again.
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

        ' Concatenates five fixed-format parts with no separator: gﾈﾝﾄﾞ as a four-digit year,
        ' gﾈﾝｹﾞﾂ as six-digit year and month, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ padded to two digits, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ to
        ' three and gdiv to two, 17 characters in all. For example, codes 7, 45 and 3 contribute
        ' "07", "045" and "03". The d-formats set a minimum width only, so a code of 1000 or a
        ' negative value lengthens the key and shifts every later part.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' The UpdChk array is optional. When the session has no entry, gupdchk is left as it is
        ' rather than cleared. A stored object that is not a String array makes the cast throw.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If

        ' All of the setup below runs only on the first request. Each confirm script returns false
        ' when the user cancels, which stops that button's postback. 前年MSG and 事業名転記 start hidden
        ' here.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            事業名転記.OnClientClick = "return confirm('前年度より、「事業名」「調整率」の転記を行いますか？');"
            前年MSG.Visible = False
            事業名転記.Visible = False
            ' When pm.gLock is 1, the register, check and transfer buttons are hidden and the back
            ' button loses its confirm, so it posts back without asking. This must come after the
            ' OnClientClick assignment above, or that assignment would restore the prompt. The
            ' lock affects buttons only; the text boxes' ReadOnly settings below are the same
            ' either way.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                事業名転記.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' DIV01 to DIV36 are made read-only and hidden. A control with Visible False is not
            ' rendered to the browser at all. These boxes still exist on the server and can carry
            ' values set by code, but the user never sees them. ReadOnly also means a posted value
            ' would be ignored if one of them were shown later.
            DIV01.ReadOnly = True
            DIV01.Visible = False
            DIV02.ReadOnly = True
            DIV02.Visible = False
            DIV03.ReadOnly = True
            DIV03.Visible = False
            DIV04.ReadOnly = True
            DIV04.Visible = False
            DIV05.ReadOnly = True
            DIV05.Visible = False
            DIV06.ReadOnly = True
            DIV06.Visible = False
            DIV07.ReadOnly = True
            DIV07.Visible = False
            DIV08.ReadOnly = True
            DIV08.Visible = False
            DIV09.ReadOnly = True
            DIV09.Visible = False
            DIV10.ReadOnly = True
            DIV10.Visible = False
            DIV11.ReadOnly = True
            DIV11.Visible = False
            DIV12.ReadOnly = True
            DIV12.Visible = False
            DIV13.ReadOnly = True
            DIV13.Visible = False
            DIV14.ReadOnly = True
            DIV14.Visible = False
            DIV15.ReadOnly = True
            DIV15.Visible = False
            DIV16.ReadOnly = True
            DIV16.Visible = False
            DIV17.ReadOnly = True
            DIV17.Visible = False
            DIV18.ReadOnly = True
            DIV18.Visible = False
            DIV19.ReadOnly = True
            DIV19.Visible = False
            DIV20.ReadOnly = True
            DIV20.Visible = False
            DIV21.ReadOnly = True
            DIV21.Visible = False
            DIV22.ReadOnly = True
            DIV22.Visible = False
            DIV23.ReadOnly = True
            DIV23.Visible = False
            DIV24.ReadOnly = True
            DIV24.Visible = False
            DIV25.ReadOnly = True
            DIV25.Visible = False
            DIV26.ReadOnly = True
            DIV26.Visible = False
            DIV27.ReadOnly = True
            DIV27.Visible = False
            DIV28.ReadOnly = True
            DIV28.Visible = False
            DIV29.ReadOnly = True
            DIV29.Visible = False
            DIV30.ReadOnly = True
            DIV30.Visible = False
            DIV31.ReadOnly = True
            DIV31.Visible = False
            DIV32.ReadOnly = True
            DIV32.Visible = False
            DIV33.ReadOnly = True
            DIV33.Visible = False
            DIV34.ReadOnly = True
            DIV34.Visible = False
            DIV35.ReadOnly = True
            DIV35.Visible = False
            DIV36.ReadOnly = True
            DIV36.Visible = False

            ' Rows 01 to 09. In this and the following groups, names end in a two-digit row number
            ' that matches DIV01–DIV36. In each row the J0001 box is read-only and hidden, while
            ' the J0010, J0013, J0017, J0018 and J0019 boxes are read-only but visible. The J0011,
            ' J0012, J0014, J0015 and J0016 boxes of these rows get no ReadOnly setting here. They
            ' stay editable unless the gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ branch below or later code changes them.
            J0151.ReadOnly = True
            J000101.ReadOnly = True
            J000101.Visible = False
            J001001.ReadOnly = True
            J001301.ReadOnly = True
            J001701.ReadOnly = True
            J001801.ReadOnly = True
            J001901.ReadOnly = True
            J000102.ReadOnly = True
            J000102.Visible = False
            J001002.ReadOnly = True
            J001302.ReadOnly = True
            J001702.ReadOnly = True
            J001802.ReadOnly = True
            J001902.ReadOnly = True
            J000103.ReadOnly = True
            J000103.Visible = False
            J001003.ReadOnly = True
            J001303.ReadOnly = True
            J001703.ReadOnly = True
            J001803.ReadOnly = True
            J001903.ReadOnly = True
            J000104.ReadOnly = True
            J000104.Visible = False
            J001004.ReadOnly = True
            J001304.ReadOnly = True
            J001704.ReadOnly = True
            J001804.ReadOnly = True
            J001904.ReadOnly = True
            J000105.ReadOnly = True
            J000105.Visible = False
            J001005.ReadOnly = True
            J001305.ReadOnly = True
            J001705.ReadOnly = True
            J001805.ReadOnly = True
            J001905.ReadOnly = True
            J000106.ReadOnly = True
            J000106.Visible = False
            J001006.ReadOnly = True
            J001306.ReadOnly = True
            J001706.ReadOnly = True
            J001806.ReadOnly = True
            J001906.ReadOnly = True
            J000107.ReadOnly = True
            J000107.Visible = False
            J001007.ReadOnly = True
            J001307.ReadOnly = True
            J001707.ReadOnly = True
            J001807.ReadOnly = True
            J001907.ReadOnly = True
            J000108.ReadOnly = True
            J000108.Visible = False
            J001008.ReadOnly = True
            J001308.ReadOnly = True
            J001708.ReadOnly = True
            J001808.ReadOnly = True
            J001908.ReadOnly = True
            J000109.ReadOnly = True
            J000109.Visible = False
            J001009.ReadOnly = True
            J001309.ReadOnly = True
            J001709.ReadOnly = True
            J001809.ReadOnly = True
            J001909.ReadOnly = True
            ' J1501–J1506, J1508 and J1509 are made read-only like the row columns above, so the
            ' user cannot type into them. Because the boxes are read-only, the server ignores any
            ' value the browser posts for them.
            J1506.ReadOnly = True
            J1501.ReadOnly = True
            J1502.ReadOnly = True
            J1503.ReadOnly = True
            J1504.ReadOnly = True
            J1505.ReadOnly = True
            J1508.ReadOnly = True
            J1509.ReadOnly = True

            ' Rows 10 to 18 follow the same pattern as rows 01 to 09: the J0001 boxes are hidden
            ' and read-only, and the J0010, J0013, J0017, J0018 and J0019 boxes are read-only.
            ' J000110 to J000118 are listed slightly out of step with the other columns, but each
            ' of them gets the same two settings.
            J000110.ReadOnly = True
            J000110.Visible = False
            J000111.ReadOnly = True
            J000111.Visible = False
            J001010.ReadOnly = True
            J001310.ReadOnly = True
            J001710.ReadOnly = True
            J001810.ReadOnly = True
            J001910.ReadOnly = True
            J000112.ReadOnly = True
            J000112.Visible = False
            J001011.ReadOnly = True
            J001311.ReadOnly = True
            J001711.ReadOnly = True
            J001811.ReadOnly = True
            J001911.ReadOnly = True
            J000113.ReadOnly = True
            J000113.Visible = False
            J001012.ReadOnly = True
            J001312.ReadOnly = True
            J001712.ReadOnly = True
            J001812.ReadOnly = True
            J001912.ReadOnly = True
            J000114.ReadOnly = True
            J000114.Visible = False
            J001013.ReadOnly = True
            J001313.ReadOnly = True
            J001713.ReadOnly = True
            J001813.ReadOnly = True
            J001913.ReadOnly = True
            J000115.ReadOnly = True
            J000115.Visible = False
            J001014.ReadOnly = True
            J001314.ReadOnly = True
            J001714.ReadOnly = True
            J001814.ReadOnly = True
            J001914.ReadOnly = True
            J000116.ReadOnly = True
            J000116.Visible = False
            J000117.ReadOnly = True
            J000117.Visible = False
            J001015.ReadOnly = True
            J001315.ReadOnly = True
            J001715.ReadOnly = True
            J001815.ReadOnly = True
            J001915.ReadOnly = True
            J000118.ReadOnly = True
            J000118.Visible = False
            J001016.ReadOnly = True
            J001316.ReadOnly = True
            J001716.ReadOnly = True
            J001816.ReadOnly = True
            J001916.ReadOnly = True
            J001017.ReadOnly = True
            J001317.ReadOnly = True
            J001717.ReadOnly = True
            J001817.ReadOnly = True
            J001917.ReadOnly = True
            J001018.ReadOnly = True
            J001318.ReadOnly = True
            J001718.ReadOnly = True
            J001818.ReadOnly = True
            J001918.ReadOnly = True

            ' J2501–J2506, J2508 and J2509 become read-only, in the same way as the J15 group for
            ' rows 01 to 09.
            J2501.ReadOnly = True
            J2502.ReadOnly = True
            J2503.ReadOnly = True
            J2504.ReadOnly = True
            J2505.ReadOnly = True
            J2506.ReadOnly = True
            J2508.ReadOnly = True
            J2509.ReadOnly = True
            ' From row 19 on, the J0016 boxes are hidden as well as the J0001 boxes, so column
            ' J0016 is not shown for rows 19 to 36, unlike rows 01 to 18. These hidden J0016 boxes
            ' get no ReadOnly setting here; only the gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ branch adds one for some of
            ' them.
            J001619.Visible = False
            J000119.ReadOnly = True
            J000119.Visible = False
            J001620.Visible = False
            J000120.ReadOnly = True
            J000120.Visible = False
            J001621.Visible = False
            J000121.ReadOnly = True
            J000121.Visible = False
            J001919.ReadOnly = True
            J001019.ReadOnly = True
            J001319.ReadOnly = True
            J001719.ReadOnly = True
            J001819.ReadOnly = True
            J001622.Visible = False
            J000122.ReadOnly = True
            J000122.Visible = False
            J001920.ReadOnly = True
            J001020.ReadOnly = True
            J001320.ReadOnly = True
            J001720.ReadOnly = True
            J001820.ReadOnly = True
            J001623.Visible = False
            J000123.ReadOnly = True
            J000123.Visible = False
            J001921.ReadOnly = True
            J001021.ReadOnly = True
            J001321.ReadOnly = True
            J001721.ReadOnly = True
            J001821.ReadOnly = True
            J001624.Visible = False
            J000124.ReadOnly = True
            J000124.Visible = False
            J001922.ReadOnly = True
            J001022.ReadOnly = True
            J001322.ReadOnly = True
            J001722.ReadOnly = True
            J001822.ReadOnly = True
            J001625.Visible = False
            J000125.ReadOnly = True
            J000125.Visible = False
            J001923.ReadOnly = True
            J001023.ReadOnly = True
            J001323.ReadOnly = True
            J001723.ReadOnly = True
            J001823.ReadOnly = True
            ' J000128/J001628 and J000129/J001629 are interleaved with rows 26 and 27. The order
            ' only affects readability, since each line sets an independent property.
            J000128.ReadOnly = True
            J000128.Visible = False
            J001628.Visible = False
            J001626.Visible = False
            J000126.ReadOnly = True
            J000126.Visible = False
            J001924.ReadOnly = True
            J001024.ReadOnly = True
            J001324.ReadOnly = True
            J001724.ReadOnly = True
            J001824.ReadOnly = True
            J000129.ReadOnly = True
            J000129.Visible = False
            J001629.Visible = False
            J001627.Visible = False
            J000127.ReadOnly = True
            J000127.Visible = False
            J001925.ReadOnly = True
            J001025.ReadOnly = True
            J001325.ReadOnly = True
            J001725.ReadOnly = True
            J001825.ReadOnly = True
            J000130.ReadOnly = True
            J000130.Visible = False
            J001630.Visible = False
            J001926.ReadOnly = True
            J001026.ReadOnly = True
            J001326.ReadOnly = True
            J001726.ReadOnly = True
            J001826.ReadOnly = True
            J000131.ReadOnly = True
            J000131.Visible = False
            J001631.Visible = False
            J001927.ReadOnly = True
            J001027.ReadOnly = True
            J001327.ReadOnly = True
            J001727.ReadOnly = True
            J001827.ReadOnly = True
            J000132.ReadOnly = True
            J000132.Visible = False
            J001632.Visible = False
            ' J3501–J3505, J3508 and J3509 become read-only. Listing J3509 first makes no
            ' difference.
            J3509.ReadOnly = True
            J3501.ReadOnly = True
            J3502.ReadOnly = True
            J3503.ReadOnly = True
            J3504.ReadOnly = True
            J3505.ReadOnly = True
            J3508.ReadOnly = True
            ' Rows 33 to 36 get their hidden J0001 and J0016 boxes first. The read-only settings
            ' for rows 28 to 36 of the J0010, J0013, J0017, J0018 and J0019 columns follow.
            J000133.ReadOnly = True
            J000133.Visible = False
            J001633.Visible = False
            J000134.ReadOnly = True
            J000134.Visible = False
            J001634.Visible = False
            J000135.ReadOnly = True
            J000135.Visible = False
            J001635.Visible = False
            J000136.ReadOnly = True
            J000136.Visible = False
            J001636.Visible = False
            J001028.ReadOnly = True
            J001328.ReadOnly = True
            J001728.ReadOnly = True
            J001828.ReadOnly = True
            J001928.ReadOnly = True
            J001029.ReadOnly = True
            J001329.ReadOnly = True
            J001729.ReadOnly = True
            J001829.ReadOnly = True
            J001929.ReadOnly = True
            J001030.ReadOnly = True
            J001330.ReadOnly = True
            J001730.ReadOnly = True
            J001830.ReadOnly = True
            J001930.ReadOnly = True
            J001031.ReadOnly = True
            J001331.ReadOnly = True
            J001731.ReadOnly = True
            J001831.ReadOnly = True
            J001931.ReadOnly = True
            J001032.ReadOnly = True
            J001332.ReadOnly = True
            J001732.ReadOnly = True
            J001832.ReadOnly = True
            J001932.ReadOnly = True
            J001033.ReadOnly = True
            J001333.ReadOnly = True
            J001733.ReadOnly = True
            J001833.ReadOnly = True
            J001933.ReadOnly = True
            J001034.ReadOnly = True
            J001334.ReadOnly = True
            J001734.ReadOnly = True
            J001834.ReadOnly = True
            J001934.ReadOnly = True
            J001035.ReadOnly = True
            J001335.ReadOnly = True
            J001735.ReadOnly = True
            J001835.ReadOnly = True
            J001935.ReadOnly = True
            J001036.ReadOnly = True
            J001336.ReadOnly = True
            J001736.ReadOnly = True
            J001836.ReadOnly = True
            J001936.ReadOnly = True
            ' J4501–J4505, J4508 and J4509 complete the read-only set for the last block of rows.
            J4501.ReadOnly = True
            J4502.ReadOnly = True
            J4503.ReadOnly = True
            J4504.ReadOnly = True
            J4505.ReadOnly = True
            J4508.ReadOnly = True
            J4509.ReadOnly = True

            ' Text037 is hidden but not made read-only, and it still receives the onfocus script
            ' further down.
            Text037.Visible = False
            ' The range test is inclusive at both ends: 300 and 887 take the branch, while 299 and
            ' 888 do not. VB's And evaluates both comparisons; both are plain integer tests with
            ' no side effects.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 300 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then


                ' In this branch rows 08, 09, 17, 18, 26, 27, 35 and 36 lose editing in the J0011,
                ' J0012, J0014, J0015 and J0016 columns; these are the last two rows of each
                ' nine-row block. Those columns are otherwise left editable above. The J0016 boxes
                ' of rows 26, 27, 35 and 36 are already hidden, so for them this only matters if
                ' they are shown again.
                J001108.ReadOnly = True
                J001208.ReadOnly = True
                J001408.ReadOnly = True
                J001508.ReadOnly = True
                J001608.ReadOnly = True
                J001109.ReadOnly = True
                J001209.ReadOnly = True
                J001409.ReadOnly = True
                J001509.ReadOnly = True
                J001609.ReadOnly = True
                J001117.ReadOnly = True
                J001217.ReadOnly = True
                J001417.ReadOnly = True
                J001517.ReadOnly = True
                J001617.ReadOnly = True
                J001118.ReadOnly = True
                J001218.ReadOnly = True
                J001418.ReadOnly = True
                J001518.ReadOnly = True
                J001618.ReadOnly = True
                J001126.ReadOnly = True
                J001226.ReadOnly = True
                J001426.ReadOnly = True
                J001526.ReadOnly = True
                J001626.ReadOnly = True
                J001127.ReadOnly = True
                J001227.ReadOnly = True
                J001427.ReadOnly = True
                J001527.ReadOnly = True
                J001627.ReadOnly = True
                J001135.ReadOnly = True
                J001235.ReadOnly = True
                J001435.ReadOnly = True
                J001535.ReadOnly = True
                J001635.ReadOnly = True
                J001136.ReadOnly = True
                J001236.ReadOnly = True
                J001436.ReadOnly = True
                J001536.ReadOnly = True
                J001636.ReadOnly = True


            End If
            ' The onfocus script selects a box's whole text when it gets focus, so typing replaces
            ' the value instead of adding to it. The attribute is added to hidden and read-only
            ' boxes too. Hidden ones do not render it, and read-only ones still allow the
            ' selection.
            DIV01.Attributes.Add("onfocus", "this.select();")
            DIV02.Attributes.Add("onfocus", "this.select();")
            DIV03.Attributes.Add("onfocus", "this.select();")
            DIV04.Attributes.Add("onfocus", "this.select();")
            DIV05.Attributes.Add("onfocus", "this.select();")
            DIV06.Attributes.Add("onfocus", "this.select();")
            DIV07.Attributes.Add("onfocus", "this.select();")
            DIV08.Attributes.Add("onfocus", "this.select();")
            DIV09.Attributes.Add("onfocus", "this.select();")
            DIV10.Attributes.Add("onfocus", "this.select();")
            DIV11.Attributes.Add("onfocus", "this.select();")
            DIV12.Attributes.Add("onfocus", "this.select();")
            DIV13.Attributes.Add("onfocus", "this.select();")
            DIV14.Attributes.Add("onfocus", "this.select();")
            DIV15.Attributes.Add("onfocus", "this.select();")
            DIV16.Attributes.Add("onfocus", "this.select();")
            DIV17.Attributes.Add("onfocus", "this.select();")
            DIV18.Attributes.Add("onfocus", "this.select();")
            DIV19.Attributes.Add("onfocus", "this.select();")
            DIV20.Attributes.Add("onfocus", "this.select();")
            DIV21.Attributes.Add("onfocus", "this.select();")
            DIV22.Attributes.Add("onfocus", "this.select();")
            DIV23.Attributes.Add("onfocus", "this.select();")
            DIV24.Attributes.Add("onfocus", "this.select();")
            DIV25.Attributes.Add("onfocus", "this.select();")
            DIV26.Attributes.Add("onfocus", "this.select();")
            DIV27.Attributes.Add("onfocus", "this.select();")
            DIV28.Attributes.Add("onfocus", "this.select();")
            DIV29.Attributes.Add("onfocus", "this.select();")
            DIV30.Attributes.Add("onfocus", "this.select();")
            DIV31.Attributes.Add("onfocus", "this.select();")
            DIV32.Attributes.Add("onfocus", "this.select();")
            DIV33.Attributes.Add("onfocus", "this.select();")
            DIV34.Attributes.Add("onfocus", "this.select();")
            DIV35.Attributes.Add("onfocus", "this.select();")
            DIV36.Attributes.Add("onfocus", "this.select();")

            ' The same script for the row columns, this time including the J0011, J0012, J0014,
            ' J0015 and J0016 boxes, which received no ReadOnly setting above. Because this block
            ' runs only on the first request, each attribute is added once and is kept on
            ' postbacks through view state.
            J0151.Attributes.Add("onfocus", "this.select();")
            J000101.Attributes.Add("onfocus", "this.select();")
            J001601.Attributes.Add("onfocus", "this.select();")
            J001001.Attributes.Add("onfocus", "this.select();")
            J001101.Attributes.Add("onfocus", "this.select();")
            J001201.Attributes.Add("onfocus", "this.select();")
            J001301.Attributes.Add("onfocus", "this.select();")
            J001401.Attributes.Add("onfocus", "this.select();")
            J001501.Attributes.Add("onfocus", "this.select();")
            J001701.Attributes.Add("onfocus", "this.select();")
            J001801.Attributes.Add("onfocus", "this.select();")
            J001901.Attributes.Add("onfocus", "this.select();")
            J000102.Attributes.Add("onfocus", "this.select();")
            J001602.Attributes.Add("onfocus", "this.select();")
            J001002.Attributes.Add("onfocus", "this.select();")
            J001102.Attributes.Add("onfocus", "this.select();")
            J001202.Attributes.Add("onfocus", "this.select();")
            J001302.Attributes.Add("onfocus", "this.select();")
            J001402.Attributes.Add("onfocus", "this.select();")
            J001502.Attributes.Add("onfocus", "this.select();")
            J001702.Attributes.Add("onfocus", "this.select();")
            J001802.Attributes.Add("onfocus", "this.select();")
            J001902.Attributes.Add("onfocus", "this.select();")
            J000103.Attributes.Add("onfocus", "this.select();")
            J001603.Attributes.Add("onfocus", "this.select();")
            J001003.Attributes.Add("onfocus", "this.select();")
            J001103.Attributes.Add("onfocus", "this.select();")
            J001203.Attributes.Add("onfocus", "this.select();")
            J001303.Attributes.Add("onfocus", "this.select();")
            J001403.Attributes.Add("onfocus", "this.select();")
            J001503.Attributes.Add("onfocus", "this.select();")
            J001703.Attributes.Add("onfocus", "this.select();")
            J001803.Attributes.Add("onfocus", "this.select();")
            J001903.Attributes.Add("onfocus", "this.select();")
            J000104.Attributes.Add("onfocus", "this.select();")
            J001604.Attributes.Add("onfocus", "this.select();")
            J001004.Attributes.Add("onfocus", "this.select();")
            J001104.Attributes.Add("onfocus", "this.select();")
            J001204.Attributes.Add("onfocus", "this.select();")
            J001304.Attributes.Add("onfocus", "this.select();")
            J001404.Attributes.Add("onfocus", "this.select();")
            J001504.Attributes.Add("onfocus", "this.select();")
            J001704.Attributes.Add("onfocus", "this.select();")
            J001804.Attributes.Add("onfocus", "this.select();")
            J001904.Attributes.Add("onfocus", "this.select();")
            J000105.Attributes.Add("onfocus", "this.select();")
            J001605.Attributes.Add("onfocus", "this.select();")
            J001005.Attributes.Add("onfocus", "this.select();")
            J001105.Attributes.Add("onfocus", "this.select();")
            J001205.Attributes.Add("onfocus", "this.select();")
            J001305.Attributes.Add("onfocus", "this.select();")
            J001405.Attributes.Add("onfocus", "this.select();")
            J001505.Attributes.Add("onfocus", "this.select();")
            J001705.Attributes.Add("onfocus", "this.select();")
            J001805.Attributes.Add("onfocus", "this.select();")
            J001905.Attributes.Add("onfocus", "this.select();")
            J000106.Attributes.Add("onfocus", "this.select();")
            J001606.Attributes.Add("onfocus", "this.select();")
            J001006.Attributes.Add("onfocus", "this.select();")
            J001106.Attributes.Add("onfocus", "this.select();")
            J001206.Attributes.Add("onfocus", "this.select();")
            J001306.Attributes.Add("onfocus", "this.select();")
            J001406.Attributes.Add("onfocus", "this.select();")
            J001506.Attributes.Add("onfocus", "this.select();")
            J001706.Attributes.Add("onfocus", "this.select();")
            J001806.Attributes.Add("onfocus", "this.select();")
            J001906.Attributes.Add("onfocus", "this.select();")
            J000107.Attributes.Add("onfocus", "this.select();")
            J001607.Attributes.Add("onfocus", "this.select();")
            J001007.Attributes.Add("onfocus", "this.select();")
            J001107.Attributes.Add("onfocus", "this.select();")
            J001207.Attributes.Add("onfocus", "this.select();")
            J001307.Attributes.Add("onfocus", "this.select();")
            J001407.Attributes.Add("onfocus", "this.select();")
            J001507.Attributes.Add("onfocus", "this.select();")
            J001707.Attributes.Add("onfocus", "this.select();")
            J001807.Attributes.Add("onfocus", "this.select();")
            J001907.Attributes.Add("onfocus", "this.select();")
            J000108.Attributes.Add("onfocus", "this.select();")
            J001608.Attributes.Add("onfocus", "this.select();")
            J001008.Attributes.Add("onfocus", "this.select();")
            J001108.Attributes.Add("onfocus", "this.select();")
            J001208.Attributes.Add("onfocus", "this.select();")
            J001308.Attributes.Add("onfocus", "this.select();")
            J001408.Attributes.Add("onfocus", "this.select();")
            J001508.Attributes.Add("onfocus", "this.select();")
            J001708.Attributes.Add("onfocus", "this.select();")
            J001808.Attributes.Add("onfocus", "this.select();")
            J001908.Attributes.Add("onfocus", "this.select();")
            J000109.Attributes.Add("onfocus", "this.select();")
            J001609.Attributes.Add("onfocus", "this.select();")
            J001009.Attributes.Add("onfocus", "this.select();")
            J001109.Attributes.Add("onfocus", "this.select();")
            J001209.Attributes.Add("onfocus", "this.select();")
            J001309.Attributes.Add("onfocus", "this.select();")
            J001409.Attributes.Add("onfocus", "this.select();")
            J001509.Attributes.Add("onfocus", "this.select();")
            J001709.Attributes.Add("onfocus", "this.select();")
            J001809.Attributes.Add("onfocus", "this.select();")
            J001909.Attributes.Add("onfocus", "this.select();")
            J1506.Attributes.Add("onfocus", "this.select();")
            J1501.Attributes.Add("onfocus", "this.select();")
            J1502.Attributes.Add("onfocus", "this.select();")
            J1503.Attributes.Add("onfocus", "this.select();")
            J1504.Attributes.Add("onfocus", "this.select();")
            J1505.Attributes.Add("onfocus", "this.select();")
            J1508.Attributes.Add("onfocus", "this.select();")
            J1509.Attributes.Add("onfocus", "this.select();")

            J000110.Attributes.Add("onfocus", "this.select();")
            J000111.Attributes.Add("onfocus", "this.select();")
            J001010.Attributes.Add("onfocus", "this.select();")
            J001110.Attributes.Add("onfocus", "this.select();")
            J001210.Attributes.Add("onfocus", "this.select();")
            J001310.Attributes.Add("onfocus", "this.select();")
            J001410.Attributes.Add("onfocus", "this.select();")
            J001510.Attributes.Add("onfocus", "this.select();")
            J001610.Attributes.Add("onfocus", "this.select();")
            J001710.Attributes.Add("onfocus", "this.select();")
            J001810.Attributes.Add("onfocus", "this.select();")
            J001910.Attributes.Add("onfocus", "this.select();")
            J000112.Attributes.Add("onfocus", "this.select();")
            J001011.Attributes.Add("onfocus", "this.select();")
            J001111.Attributes.Add("onfocus", "this.select();")
            J001211.Attributes.Add("onfocus", "this.select();")
            J001311.Attributes.Add("onfocus", "this.select();")
            J001411.Attributes.Add("onfocus", "this.select();")
            J001511.Attributes.Add("onfocus", "this.select();")
            J001611.Attributes.Add("onfocus", "this.select();")
            J001711.Attributes.Add("onfocus", "this.select();")
            J001811.Attributes.Add("onfocus", "this.select();")
            J001911.Attributes.Add("onfocus", "this.select();")
            J000113.Attributes.Add("onfocus", "this.select();")
            J001012.Attributes.Add("onfocus", "this.select();")
            J001112.Attributes.Add("onfocus", "this.select();")
            J001212.Attributes.Add("onfocus", "this.select();")
            J001312.Attributes.Add("onfocus", "this.select();")
            J001412.Attributes.Add("onfocus", "this.select();")
            J001512.Attributes.Add("onfocus", "this.select();")
            J001612.Attributes.Add("onfocus", "this.select();")
            J001712.Attributes.Add("onfocus", "this.select();")
            J001812.Attributes.Add("onfocus", "this.select();")
            J001912.Attributes.Add("onfocus", "this.select();")
            J000114.Attributes.Add("onfocus", "this.select();")
            J001013.Attributes.Add("onfocus", "this.select();")
            J001113.Attributes.Add("onfocus", "this.select();")
            J001213.Attributes.Add("onfocus", "this.select();")
            J001313.Attributes.Add("onfocus", "this.select();")
            J001413.Attributes.Add("onfocus", "this.select();")
            J001513.Attributes.Add("onfocus", "this.select();")
            J001613.Attributes.Add("onfocus", "this.select();")
            J001713.Attributes.Add("onfocus", "this.select();")
            J001813.Attributes.Add("onfocus", "this.select();")
            J001913.Attributes.Add("onfocus", "this.select();")
            J000115.Attributes.Add("onfocus", "this.select();")
            J001014.Attributes.Add("onfocus", "this.select();")
            J001114.Attributes.Add("onfocus", "this.select();")
            J001214.Attributes.Add("onfocus", "this.select();")
            J001314.Attributes.Add("onfocus", "this.select();")
            J001414.Attributes.Add("onfocus", "this.select();")
            J001514.Attributes.Add("onfocus", "this.select();")
            J001614.Attributes.Add("onfocus", "this.select();")
            J001714.Attributes.Add("onfocus", "this.select();")
            J001814.Attributes.Add("onfocus", "this.select();")
            J001914.Attributes.Add("onfocus", "this.select();")
            J000116.Attributes.Add("onfocus", "this.select();")
            J000117.Attributes.Add("onfocus", "this.select();")
            J001015.Attributes.Add("onfocus", "this.select();")
            J001115.Attributes.Add("onfocus", "this.select();")
            J001215.Attributes.Add("onfocus", "this.select();")
            J001315.Attributes.Add("onfocus", "this.select();")
            J001415.Attributes.Add("onfocus", "this.select();")
            J001515.Attributes.Add("onfocus", "this.select();")
            J001615.Attributes.Add("onfocus", "this.select();")
            J001715.Attributes.Add("onfocus", "this.select();")
            J001815.Attributes.Add("onfocus", "this.select();")
            J001915.Attributes.Add("onfocus", "this.select();")
            J000118.Attributes.Add("onfocus", "this.select();")
            J001016.Attributes.Add("onfocus", "this.select();")
            J001116.Attributes.Add("onfocus", "this.select();")
            J001216.Attributes.Add("onfocus", "this.select();")
            J001316.Attributes.Add("onfocus", "this.select();")
            J001416.Attributes.Add("onfocus", "this.select();")
            J001516.Attributes.Add("onfocus", "this.select();")
            J001616.Attributes.Add("onfocus", "this.select();")
            J001716.Attributes.Add("onfocus", "this.select();")
            J001816.Attributes.Add("onfocus", "this.select();")
            J001916.Attributes.Add("onfocus", "this.select();")
            J001017.Attributes.Add("onfocus", "this.select();")
            J001117.Attributes.Add("onfocus", "this.select();")
            J001217.Attributes.Add("onfocus", "this.select();")
            J001317.Attributes.Add("onfocus", "this.select();")
            J001417.Attributes.Add("onfocus", "this.select();")
            J001517.Attributes.Add("onfocus", "this.select();")
            J001617.Attributes.Add("onfocus", "this.select();")
            J001717.Attributes.Add("onfocus", "this.select();")
            J001817.Attributes.Add("onfocus", "this.select();")
            J001917.Attributes.Add("onfocus", "this.select();")
            J001018.Attributes.Add("onfocus", "this.select();")
            J001118.Attributes.Add("onfocus", "this.select();")
            J001218.Attributes.Add("onfocus", "this.select();")
            J001318.Attributes.Add("onfocus", "this.select();")
            J001418.Attributes.Add("onfocus", "this.select();")
            J001518.Attributes.Add("onfocus", "this.select();")
            J001618.Attributes.Add("onfocus", "this.select();")
            J001718.Attributes.Add("onfocus", "this.select();")
            J001818.Attributes.Add("onfocus", "this.select();")
            J001918.Attributes.Add("onfocus", "this.select();")
            ' Second half of the rows: the J25, J35 and J45 groups and rows 19 to 36 of every
            ' column get the same select-on-focus behaviour. For hidden boxes the attribute has no
            ' visible effect.
            J2501.Attributes.Add("onfocus", "this.select();")
            J2502.Attributes.Add("onfocus", "this.select();")
            J2503.Attributes.Add("onfocus", "this.select();")
            J2504.Attributes.Add("onfocus", "this.select();")
            J2505.Attributes.Add("onfocus", "this.select();")
            J2506.Attributes.Add("onfocus", "this.select();")
            J2508.Attributes.Add("onfocus", "this.select();")
            J2509.Attributes.Add("onfocus", "this.select();")
            J001619.Attributes.Add("onfocus", "this.select();")
            J000119.Attributes.Add("onfocus", "this.select();")
            J001620.Attributes.Add("onfocus", "this.select();")
            J000120.Attributes.Add("onfocus", "this.select();")
            J001621.Attributes.Add("onfocus", "this.select();")
            J000121.Attributes.Add("onfocus", "this.select();")
            J001919.Attributes.Add("onfocus", "this.select();")
            J001019.Attributes.Add("onfocus", "this.select();")
            J001119.Attributes.Add("onfocus", "this.select();")
            J001219.Attributes.Add("onfocus", "this.select();")
            J001319.Attributes.Add("onfocus", "this.select();")
            J001419.Attributes.Add("onfocus", "this.select();")
            J001519.Attributes.Add("onfocus", "this.select();")
            J001719.Attributes.Add("onfocus", "this.select();")
            J001819.Attributes.Add("onfocus", "this.select();")
            J001622.Attributes.Add("onfocus", "this.select();")
            J000122.Attributes.Add("onfocus", "this.select();")
            J001920.Attributes.Add("onfocus", "this.select();")
            J001020.Attributes.Add("onfocus", "this.select();")
            J001120.Attributes.Add("onfocus", "this.select();")
            J001220.Attributes.Add("onfocus", "this.select();")
            J001320.Attributes.Add("onfocus", "this.select();")
            J001420.Attributes.Add("onfocus", "this.select();")
            J001520.Attributes.Add("onfocus", "this.select();")
            J001720.Attributes.Add("onfocus", "this.select();")
            J001820.Attributes.Add("onfocus", "this.select();")
            J001623.Attributes.Add("onfocus", "this.select();")
            J000123.Attributes.Add("onfocus", "this.select();")
            J001921.Attributes.Add("onfocus", "this.select();")
            J001021.Attributes.Add("onfocus", "this.select();")
            J001121.Attributes.Add("onfocus", "this.select();")
            J001221.Attributes.Add("onfocus", "this.select();")
            J001321.Attributes.Add("onfocus", "this.select();")
            J001421.Attributes.Add("onfocus", "this.select();")
            J001521.Attributes.Add("onfocus", "this.select();")
            J001721.Attributes.Add("onfocus", "this.select();")
            J001821.Attributes.Add("onfocus", "this.select();")
            J001624.Attributes.Add("onfocus", "this.select();")
            J000124.Attributes.Add("onfocus", "this.select();")
            J001922.Attributes.Add("onfocus", "this.select();")
            J001022.Attributes.Add("onfocus", "this.select();")
            J001122.Attributes.Add("onfocus", "this.select();")
            J001222.Attributes.Add("onfocus", "this.select();")
            J001322.Attributes.Add("onfocus", "this.select();")
            J001422.Attributes.Add("onfocus", "this.select();")
            J001522.Attributes.Add("onfocus", "this.select();")
            J001722.Attributes.Add("onfocus", "this.select();")
            J001822.Attributes.Add("onfocus", "this.select();")
            J001625.Attributes.Add("onfocus", "this.select();")
            J000125.Attributes.Add("onfocus", "this.select();")
            J001923.Attributes.Add("onfocus", "this.select();")
            J001023.Attributes.Add("onfocus", "this.select();")
            J001123.Attributes.Add("onfocus", "this.select();")
            J001223.Attributes.Add("onfocus", "this.select();")
            J001323.Attributes.Add("onfocus", "this.select();")
            J001423.Attributes.Add("onfocus", "this.select();")
            J001523.Attributes.Add("onfocus", "this.select();")
            J001723.Attributes.Add("onfocus", "this.select();")
            J001823.Attributes.Add("onfocus", "this.select();")
            ' J000128 and J001628 sit between rows 23 and 26, in the same order as in the ReadOnly
            ' block above.
            J000128.Attributes.Add("onfocus", "this.select();")
            J001628.Attributes.Add("onfocus", "this.select();")
            J001626.Attributes.Add("onfocus", "this.select();")
            J000126.Attributes.Add("onfocus", "this.select();")
            J001924.Attributes.Add("onfocus", "this.select();")
            J001024.Attributes.Add("onfocus", "this.select();")
            J001124.Attributes.Add("onfocus", "this.select();")
            J001224.Attributes.Add("onfocus", "this.select();")
            J001324.Attributes.Add("onfocus", "this.select();")
            J001424.Attributes.Add("onfocus", "this.select();")
            J001524.Attributes.Add("onfocus", "this.select();")
            J001724.Attributes.Add("onfocus", "this.select();")
            J001824.Attributes.Add("onfocus", "this.select();")
            J000129.Attributes.Add("onfocus", "this.select();")
            J001629.Attributes.Add("onfocus", "this.select();")
            J001627.Attributes.Add("onfocus", "this.select();")
            J000127.Attributes.Add("onfocus", "this.select();")
            J001925.Attributes.Add("onfocus", "this.select();")
            J001025.Attributes.Add("onfocus", "this.select();")
            J001125.Attributes.Add("onfocus", "this.select();")
            J001225.Attributes.Add("onfocus", "this.select();")
            J001325.Attributes.Add("onfocus", "this.select();")
            J001425.Attributes.Add("onfocus", "this.select();")
            J001525.Attributes.Add("onfocus", "this.select();")
            J001725.Attributes.Add("onfocus", "this.select();")
            J001825.Attributes.Add("onfocus", "this.select();")
            J000130.Attributes.Add("onfocus", "this.select();")
            J001630.Attributes.Add("onfocus", "this.select();")
            J001926.Attributes.Add("onfocus", "this.select();")
            J001026.Attributes.Add("onfocus", "this.select();")
            J001126.Attributes.Add("onfocus", "this.select();")
            J001226.Attributes.Add("onfocus", "this.select();")
            J001326.Attributes.Add("onfocus", "this.select();")
            J001426.Attributes.Add("onfocus", "this.select();")
            J001526.Attributes.Add("onfocus", "this.select();")
            J001726.Attributes.Add("onfocus", "this.select();")
            J001826.Attributes.Add("onfocus", "this.select();")
            J000131.Attributes.Add("onfocus", "this.select();")
            J001631.Attributes.Add("onfocus", "this.select();")
            J001927.Attributes.Add("onfocus", "this.select();")
            J001027.Attributes.Add("onfocus", "this.select();")
            J001127.Attributes.Add("onfocus", "this.select();")
            J001227.Attributes.Add("onfocus", "this.select();")
            J001327.Attributes.Add("onfocus", "this.select();")
            J001427.Attributes.Add("onfocus", "this.select();")
            J001527.Attributes.Add("onfocus", "this.select();")
            J001727.Attributes.Add("onfocus", "this.select();")
            J001827.Attributes.Add("onfocus", "this.select();")
            J000132.Attributes.Add("onfocus", "this.select();")
            J001632.Attributes.Add("onfocus", "this.select();")
            J3509.Attributes.Add("onfocus", "this.select();")
            J3501.Attributes.Add("onfocus", "this.select();")
            J3502.Attributes.Add("onfocus", "this.select();")
            J3503.Attributes.Add("onfocus", "this.select();")
            J3504.Attributes.Add("onfocus", "this.select();")
            J3505.Attributes.Add("onfocus", "this.select();")
            J3508.Attributes.Add("onfocus", "this.select();")
            J000133.Attributes.Add("onfocus", "this.select();")
            J001633.Attributes.Add("onfocus", "this.select();")
            J000134.Attributes.Add("onfocus", "this.select();")
            J001634.Attributes.Add("onfocus", "this.select();")
            J000135.Attributes.Add("onfocus", "this.select();")
            J001635.Attributes.Add("onfocus", "this.select();")
            J000136.Attributes.Add("onfocus", "this.select();")
            J001636.Attributes.Add("onfocus", "this.select();")
            J001028.Attributes.Add("onfocus", "this.select();")
            J001128.Attributes.Add("onfocus", "this.select();")
            J001228.Attributes.Add("onfocus", "this.select();")
            J001328.Attributes.Add("onfocus", "this.select();")
            J001428.Attributes.Add("onfocus", "this.select();")
            J001528.Attributes.Add("onfocus", "this.select();")
            J001728.Attributes.Add("onfocus", "this.select();")
            J001828.Attributes.Add("onfocus", "this.select();")
            J001928.Attributes.Add("onfocus", "this.select();")
            J001029.Attributes.Add("onfocus", "this.select();")
            J001129.Attributes.Add("onfocus", "this.select();")
            J001229.Attributes.Add("onfocus", "this.select();")
            J001329.Attributes.Add("onfocus", "this.select();")
            J001429.Attributes.Add("onfocus", "this.select();")
            J001529.Attributes.Add("onfocus", "this.select();")
            J001729.Attributes.Add("onfocus", "this.select();")
            J001829.Attributes.Add("onfocus", "this.select();")
            J001929.Attributes.Add("onfocus", "this.select();")
            J001030.Attributes.Add("onfocus", "this.select();")
            J001130.Attributes.Add("onfocus", "this.select();")
            J001230.Attributes.Add("onfocus", "this.select();")
            J001330.Attributes.Add("onfocus", "this.select();")
            J001430.Attributes.Add("onfocus", "this.select();")
            J001530.Attributes.Add("onfocus", "this.select();")
            J001730.Attributes.Add("onfocus", "this.select();")
            J001830.Attributes.Add("onfocus", "this.select();")
            J001930.Attributes.Add("onfocus", "this.select();")
            J001031.Attributes.Add("onfocus", "this.select();")
            J001131.Attributes.Add("onfocus", "this.select();")
            J001231.Attributes.Add("onfocus", "this.select();")
            J001331.Attributes.Add("onfocus", "this.select();")
            J001431.Attributes.Add("onfocus", "this.select();")
            J001531.Attributes.Add("onfocus", "this.select();")
            J001731.Attributes.Add("onfocus", "this.select();")
            J001831.Attributes.Add("onfocus", "this.select();")
            J001931.Attributes.Add("onfocus", "this.select();")
            J001032.Attributes.Add("onfocus", "this.select();")
            J001132.Attributes.Add("onfocus", "this.select();")
            J001232.Attributes.Add("onfocus", "this.select();")
            J001332.Attributes.Add("onfocus", "this.select();")
            J001432.Attributes.Add("onfocus", "this.select();")
            J001532.Attributes.Add("onfocus", "this.select();")
            J001732.Attributes.Add("onfocus", "this.select();")
            J001832.Attributes.Add("onfocus", "this.select();")
            J001932.Attributes.Add("onfocus", "this.select();")
            J001033.Attributes.Add("onfocus", "this.select();")
            J001133.Attributes.Add("onfocus", "this.select();")
            J001233.Attributes.Add("onfocus", "this.select();")
            J001333.Attributes.Add("onfocus", "this.select();")
            J001433.Attributes.Add("onfocus", "this.select();")
            J001533.Attributes.Add("onfocus", "this.select();")
            J001733.Attributes.Add("onfocus", "this.select();")
            J001833.Attributes.Add("onfocus", "this.select();")
            J001933.Attributes.Add("onfocus", "this.select();")
            J001034.Attributes.Add("onfocus", "this.select();")
            J001134.Attributes.Add("onfocus", "this.select();")
            J001234.Attributes.Add("onfocus", "this.select();")
            J001334.Attributes.Add("onfocus", "this.select();")
            J001434.Attributes.Add("onfocus", "this.select();")
            J001534.Attributes.Add("onfocus", "this.select();")
            J001734.Attributes.Add("onfocus", "this.select();")
            J001834.Attributes.Add("onfocus", "this.select();")
            J001934.Attributes.Add("onfocus", "this.select();")
            J001035.Attributes.Add("onfocus", "this.select();")
            J001135.Attributes.Add("onfocus", "this.select();")
            J001235.Attributes.Add("onfocus", "this.select();")
            J001335.Attributes.Add("onfocus", "this.select();")
            J001435.Attributes.Add("onfocus", "this.select();")
            J001535.Attributes.Add("onfocus", "this.select();")
            J001735.Attributes.Add("onfocus", "this.select();")
            J001835.Attributes.Add("onfocus", "this.select();")
            J001935.Attributes.Add("onfocus", "this.select();")
            J001036.Attributes.Add("onfocus", "this.select();")
            J001136.Attributes.Add("onfocus", "this.select();")
            J001236.Attributes.Add("onfocus", "this.select();")
            J001336.Attributes.Add("onfocus", "this.select();")
            J001436.Attributes.Add("onfocus", "this.select();")
            J001536.Attributes.Add("onfocus", "this.select();")
            J001736.Attributes.Add("onfocus", "this.select();")
            J001836.Attributes.Add("onfocus", "this.select();")
            J001936.Attributes.Add("onfocus", "this.select();")
            J4501.Attributes.Add("onfocus", "this.select();")
            J4502.Attributes.Add("onfocus", "this.select();")
            J4503.Attributes.Add("onfocus", "this.select();")
            J4504.Attributes.Add("onfocus", "this.select();")
            J4505.Attributes.Add("onfocus", "this.select();")
            J4508.Attributes.Add("onfocus", "this.select();")
            J4509.Attributes.Add("onfocus", "this.select();")
            ' Text037 is hidden at this point, so its attribute only reaches the browser if code
            ' makes the box visible later.
            Text037.Attributes.Add("onfocus", "this.select();")

            ' NENDO receives the text cm.GetWareki returns for gﾈﾝﾄﾞ formatted as an eight-digit
            ' yyyyMMdd string, followed by the 年度 suffix. NENDO is then hidden, so this text is
            ' not rendered. The 見出し heading on the next line is built from cm.GetWarekiR on the
            ' same eight-digit string.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　　" & "療養給付費負担（補助）金対象給付費算出表（内訳表）"
            ' TCD is formatted to two zero-padded digits before its text is used in the condition
            ' below. For example, 7 becomes "07" and the condition reads "TCD = 07". The text must
            ' be set first, because the Refer calls read it back from the control.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' TNM takes what cm.Refer returns for "都道府県ﾏｽﾀ", column TNM and a condition
            ' concatenated from TCD.Text, with an empty string as the last argument. The exact
            ' condition text therefore depends on the padding applied to TCD above.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            ' HCD is padded to three digits, so 45 becomes "045". The next condition combines it
            ' with TCD, giving "HCD = 045 and TCD = 07" for the example codes.
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ' Data_Set runs after every ReadOnly, Visible and script setting and after the header
            ' fields. It runs before the focus search, so that search sees the control state as
            ' Data_Set leaves it.
            Call Data_Set()

            ' ctrl and ctr1 are declared without a type, which compiles only with Option Strict
            ' Off. They are Object, so the property reads and the Focus call below are late-bound
            ' and resolved at run time.
            Dim ctrl
            Dim ctr1
            ' The search covers only the page's top-level controls and their direct children. Text
            ' boxes nested deeper, for example inside a table or panel within the form, are never
            ' considered.
            For Each ctrl In Page.Controls
                For Each ctr1 In ctrl.Controls                  'ﾌｫｰﾑ内に展開されているコントロールの数だけ繰り返し
                    ' The type is compared by its full name as a string, so only exact
                    ' System.Web.UI.WebControls.TextBox instances match. A class derived from
                    ' TextBox has a different name and is skipped.
                    Dim gyoType As String = ctr1.GetType().ToString() '処理中のオブジェクトの型を取得
                    If gyoType = "System.Web.UI.WebControls.TextBox" Then   'オブジェクトの型により処理を分岐
                        ' Visible reads false when the box or any of its parents is hidden, so the
                        ' hidden DIV, J0001 and J0016 boxes are passed over. So are the boxes made
                        ' read-only above. And evaluates both sides; both properties exist on
                        ' every TextBox that reaches this test.
                        If ctr1.Visible = True And ctr1.ReadOnly = False Then
                            ' Focus asks the page to put the browser's focus on this box when the
                            ' page renders. The box chosen is the first visible, editable text box
                            ' in control order.
                            ctr1.Focus()
                            ' Exit For leaves only the inner loop. The outer loop carries on with
                            ' the next top-level control, whose children are searched in the same
                            ' way.
                            Exit For
                        End If
                    End If
                Next                                            'ｺﾝﾄﾛｰﾙの数だけループ
            Next ctrl
        End If

    End Sub

End Class
