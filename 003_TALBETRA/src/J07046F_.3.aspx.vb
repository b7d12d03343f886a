' Prepares an entry form on its first request. It first restores request state from the session
' entry "Param", and sends the browser to the login page with mode=timeout when that entry is
' absent. It then builds a composite key from five copied values, and locks and hides the DIV and
' J-series text boxes that are not meant for typing. Each box gets a select-on-focus script, the
' header labels are filled through cm, Data_Set runs, and focus goes to a visible editable text
' box found at most two levels under the page. Postbacks repeat only the session copying and the
' key building, so the control setup is carried forward by view state.
Imports System.Data
Imports System.Data.OleDb
Imports System.Math
Imports Microsoft.Reporting.WebForms
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J07046F画

    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Page-level copies of values held by pm. A new page instance serves each request, so these
    ''' start at their defaults (0 or Nothing) every time. Page_Load refills them from the session
    ''' on every request, postbacks included, before anything else reads them.
    ''' </summary>
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    ''' <summary>
    ''' Composite key that Page_Load builds by joining five formatted values with no separators. Its
    ''' pieces stay at fixed positions only while each number fits inside its padding width.
    ''' </summary>
    Private gchkkey As String

    ''' <summary>
    ''' Runs on every request. The first part (session check, copying from pm, gchkkey, gupdchk)
    ''' executes on first loads and on postbacks alike. The long setup block runs only when
    ''' IsPostBack is False. After that request, the ReadOnly, Visible, Attributes and label Text
    ''' values it sets are brought back on postbacks by view state, as long as view state is enabled
    ''' for those controls.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Session("Param") is the only source for every g-value copied below. A missing entry, as
        ' after a session timeout, sends the user to the login page with mode=timeout.
        ' Response.Redirect with one argument ends the response, so the copying below never runs
        ' in that branch and pm is not read while unset.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' pm is set from the session on every request, so the values copied below always match
            ' the session entry as it stands when this page loads, not as it stood on the first
            ' request.
            pm = Session("Param")
        End If

        ' The lock check further down reads pm.gLock directly. Everything else in this method
        ' works from the copies made in this section.
        guserid = pm.guserid

        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, gﾈﾝﾄﾞ and gdiv all feed gchkkey below.
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gﾈﾝﾄﾞ also feed the header labels on the first request,
        ' so these assignments must come before both steps.
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        ' gikbn2, gikbn3 and gskbn1 to gskbn3 land in the private fields declared at the top of
        ' the class. Their values therefore last only for the current request and are read again
        ' from pm each time.
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        ' Joins, with no separators: gﾈﾝﾄﾞ as yyyy (4 chars), gﾈﾝｹﾞﾂ as yyyyMM (6), gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' padded by d2, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ by d3 and gdiv by d2, giving 17 characters in total. Example:
        ' 2019-04-01, 2020-03-01 and codes 7, 45 and 1 give "2019" & "202003" & "07" & "045" &
        ' "01" = "20192020030704501". The d formats pad but never truncate, so 123 under d2 yields
        ' "123", which lengthens the key and shifts every later piece.
        gchkkey = (gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & _
            gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2"))
        ' gupdchk is assigned only when the session holds an UpdChk entry. When there is none,
        ' this method leaves gupdchk as it is rather than setting it to Nothing.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = Session("UpdChk")
        End If

        ' Everything up to the matching End If runs on the first request only. On postbacks, typed
        ' values return as posted form data and the properties set here return through view state.
        ' Running this block again would also call Data_Set a second time.
        If Page.IsPostBack = False Then

            '戻るボタン用
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            ' The back button's script above returns the result of the browser's confirm dialog,
            ' so choosing Cancel returns false and stops that button's postback. pm.gLock is
            ' compared with 1 exactly. Any other value, including 0, keeps the prompt and leaves
            ' the register and check buttons visible.
            If pm.gLock = 1 Then
                '照会のみ
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                '集計確定段階なので戻るボタンの確認メッセージはしない
                戻るボタン.OnClientClick = ""
            End If

            ' DIV01 through DIV36 are all made read-only and hidden. A control with Visible set to
            ' False is not rendered to the browser at all, so ReadOnly and the onfocus script
            ' added below take effect only if Visible is later set back to True.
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

            ' J0151 is the one J-series box here made read-only but left visible. In the per-row
            ' blocks that follow, each row's J0001 box is read-only and hidden, while its J0010,
            ' J0013, J0017, J0018 and J0019 boxes are read-only but shown. The J0011, J0012, J0014
            ' and J0015 boxes get no ReadOnly setting anywhere in this method.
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
            ' J1501 to J1509, with suffixes 01 to 06, 08 and 09, form a read-only group placed
            ' right after the row 01 to 09 block. The J25, J35 and J45 groups below close the next
            ' three nine-row blocks in the same way.
            J1501.ReadOnly = True
            J1502.ReadOnly = True
            J1503.ReadOnly = True
            J1504.ReadOnly = True
            J1505.ReadOnly = True
            J1506.ReadOnly = True
            J1508.ReadOnly = True
            J1509.ReadOnly = True
            ' In this block the J0001 suffixes run ahead of the other columns. J000110 and J000111
            ' are both handled before J001010, and J000118 sits beside J001016. A row's J0001
            ' number therefore cannot be used to find the same row's other boxes.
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
            ' Rows 17 and 18 of the J0010 to J0019 columns have no J0001 box next to them in this
            ' block; their five boxes are only made read-only.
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
            ' J2501 to J2509 close the rows 10 to 18 block and use the same suffix set as the J15
            ' group: 01 to 06, 08 and 09.
            J2501.ReadOnly = True
            J2502.ReadOnly = True
            J2503.ReadOnly = True
            J2504.ReadOnly = True
            J2505.ReadOnly = True
            J2506.ReadOnly = True
            J2508.ReadOnly = True
            J2509.ReadOnly = True

            ' From here on, the J0016 boxes of rows 19 to 36 are hidden rather than left as they
            ' are. They get no ReadOnly setting, because a hidden control is not rendered anyway.
            J001619.Visible = False
            J000119.ReadOnly = True
            J000119.Visible = False
            J001620.Visible = False
            J000120.ReadOnly = True
            J000120.Visible = False
            J001621.Visible = False
            J000121.ReadOnly = True
            J000121.Visible = False
            J001019.ReadOnly = True
            J001319.ReadOnly = True
            J001719.ReadOnly = True
            J001819.ReadOnly = True
            J001919.ReadOnly = True
            J001622.Visible = False
            J000122.ReadOnly = True
            J000122.Visible = False
            J001020.ReadOnly = True
            J001320.ReadOnly = True
            J001720.ReadOnly = True
            J001820.ReadOnly = True
            J001920.ReadOnly = True
            J001623.Visible = False
            J000123.ReadOnly = True
            J000123.Visible = False
            J001021.ReadOnly = True
            J001321.ReadOnly = True
            J001721.ReadOnly = True
            J001821.ReadOnly = True
            J001921.ReadOnly = True
            J001624.Visible = False
            J000124.ReadOnly = True
            J000124.Visible = False
            J001022.ReadOnly = True
            J001322.ReadOnly = True
            J001722.ReadOnly = True
            J001822.ReadOnly = True
            J001922.ReadOnly = True
            J001625.Visible = False
            J000125.ReadOnly = True
            J000125.Visible = False
            J001023.ReadOnly = True
            J001323.ReadOnly = True
            J001723.ReadOnly = True
            J001823.ReadOnly = True
            J001923.ReadOnly = True
            ' J000128/J001628 and J000129/J001629 are set in the middle of rows 24 and 25 rather
            ' than in numeric order. Their position has no effect: each ReadOnly or Visible
            ' assignment touches only its own control and none reads another, so the lines in this
            ' section can be reordered freely.
            J000128.ReadOnly = True
            J000128.Visible = False
            J001628.Visible = False
            J001626.Visible = False
            J000126.ReadOnly = True
            J000126.Visible = False
            J001024.ReadOnly = True
            J001324.ReadOnly = True
            J001724.ReadOnly = True
            J001824.ReadOnly = True
            J001924.ReadOnly = True
            J000129.ReadOnly = True
            J000129.Visible = False
            J001629.Visible = False
            J001627.Visible = False
            J000127.ReadOnly = True
            J000127.Visible = False
            J001025.ReadOnly = True
            J001325.ReadOnly = True
            J001725.ReadOnly = True
            J001825.ReadOnly = True
            J001925.ReadOnly = True
            J000130.ReadOnly = True
            J000130.Visible = False
            J001630.Visible = False
            J001026.ReadOnly = True
            J001326.ReadOnly = True
            J001726.ReadOnly = True
            J001826.ReadOnly = True
            J001926.ReadOnly = True
            J000131.ReadOnly = True
            J000131.Visible = False
            J001631.Visible = False
            J001027.ReadOnly = True
            J001327.ReadOnly = True
            J001727.ReadOnly = True
            J001827.ReadOnly = True
            J001927.ReadOnly = True
            J000132.ReadOnly = True
            J000132.Visible = False
            J001632.Visible = False
            ' J3501 to J3509 cover suffixes 01 to 05, 08 and 09, one fewer entry than the J15 and
            ' J25 groups.
            J3501.ReadOnly = True
            J3502.ReadOnly = True
            J3503.ReadOnly = True
            J3504.ReadOnly = True
            J3505.ReadOnly = True
            J3508.ReadOnly = True
            J3509.ReadOnly = True
            ' The hidden pairs J000133 to J000136 and J001633 to J001636 come first. The read-only
            ' J0010 to J0019 boxes of rows 28 to 36 follow with no J0001 partner beside them.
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
            ' J4501 to J4509 close the last block with the same suffixes as the J35 group: 01 to
            ' 05, 08 and 09.
            J4501.ReadOnly = True
            J4502.ReadOnly = True
            J4503.ReadOnly = True
            J4504.ReadOnly = True
            J4505.ReadOnly = True
            J4508.ReadOnly = True
            J4509.ReadOnly = True

            ' Text037 is hidden but, unlike most boxes above, not made read-only. It still
            ' receives the onfocus script below.
            Text037.Visible = False

            ' Adds a client-side onfocus handler that selects the box's whole content, so typing
            ' into a field replaces the old value instead of adding to it. The attribute is
            ' written into the rendered input tag, so it does nothing for the DIV boxes while they
            ' stay hidden.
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

            ' The same handler goes on every J box, whether read-only or not and whether hidden or
            ' shown. A read-only input can still take focus, so its text is highlighted for
            ' copying. Hidden boxes keep the attribute and would render it if a later request made
            ' them visible, as long as view state is enabled.
            J0151.Attributes.Add("onfocus", "this.select();")
            J000101.Attributes.Add("onfocus", "this.select();")
            J001001.Attributes.Add("onfocus", "this.select();")
            ' The J0011, J0012, J0014 and J0015 boxes, and the J0016 boxes of rows 01 to 18,
            ' appear only in this attribute list and not in the ReadOnly list. For these cells,
            ' which this method leaves writable, select-on-focus is what the user meets when
            ' tabbing through the form.
            J001101.Attributes.Add("onfocus", "this.select();")
            J001201.Attributes.Add("onfocus", "this.select();")
            J001301.Attributes.Add("onfocus", "this.select();")
            J001401.Attributes.Add("onfocus", "this.select();")
            J001501.Attributes.Add("onfocus", "this.select();")
            J001601.Attributes.Add("onfocus", "this.select();")
            J001701.Attributes.Add("onfocus", "this.select();")
            J001801.Attributes.Add("onfocus", "this.select();")
            J001901.Attributes.Add("onfocus", "this.select();")
            J000102.Attributes.Add("onfocus", "this.select();")
            J001002.Attributes.Add("onfocus", "this.select();")
            J001102.Attributes.Add("onfocus", "this.select();")
            J001202.Attributes.Add("onfocus", "this.select();")
            J001302.Attributes.Add("onfocus", "this.select();")
            J001402.Attributes.Add("onfocus", "this.select();")
            J001502.Attributes.Add("onfocus", "this.select();")
            J001602.Attributes.Add("onfocus", "this.select();")
            J001702.Attributes.Add("onfocus", "this.select();")
            J001802.Attributes.Add("onfocus", "this.select();")
            J001902.Attributes.Add("onfocus", "this.select();")
            J000103.Attributes.Add("onfocus", "this.select();")
            J001003.Attributes.Add("onfocus", "this.select();")
            J001103.Attributes.Add("onfocus", "this.select();")
            J001203.Attributes.Add("onfocus", "this.select();")
            J001303.Attributes.Add("onfocus", "this.select();")
            J001403.Attributes.Add("onfocus", "this.select();")
            J001503.Attributes.Add("onfocus", "this.select();")
            J001603.Attributes.Add("onfocus", "this.select();")
            J001703.Attributes.Add("onfocus", "this.select();")
            J001803.Attributes.Add("onfocus", "this.select();")
            J001903.Attributes.Add("onfocus", "this.select();")
            J000104.Attributes.Add("onfocus", "this.select();")
            J001004.Attributes.Add("onfocus", "this.select();")
            J001104.Attributes.Add("onfocus", "this.select();")
            J001204.Attributes.Add("onfocus", "this.select();")
            J001304.Attributes.Add("onfocus", "this.select();")
            J001404.Attributes.Add("onfocus", "this.select();")
            J001504.Attributes.Add("onfocus", "this.select();")
            J001604.Attributes.Add("onfocus", "this.select();")
            J001704.Attributes.Add("onfocus", "this.select();")
            J001804.Attributes.Add("onfocus", "this.select();")
            J001904.Attributes.Add("onfocus", "this.select();")
            J000105.Attributes.Add("onfocus", "this.select();")
            J001005.Attributes.Add("onfocus", "this.select();")
            J001105.Attributes.Add("onfocus", "this.select();")
            J001205.Attributes.Add("onfocus", "this.select();")
            J001305.Attributes.Add("onfocus", "this.select();")
            J001405.Attributes.Add("onfocus", "this.select();")
            J001505.Attributes.Add("onfocus", "this.select();")
            J001605.Attributes.Add("onfocus", "this.select();")
            J001705.Attributes.Add("onfocus", "this.select();")
            J001805.Attributes.Add("onfocus", "this.select();")
            J001905.Attributes.Add("onfocus", "this.select();")
            J000106.Attributes.Add("onfocus", "this.select();")
            J001006.Attributes.Add("onfocus", "this.select();")
            J001106.Attributes.Add("onfocus", "this.select();")
            J001206.Attributes.Add("onfocus", "this.select();")
            J001306.Attributes.Add("onfocus", "this.select();")
            J001406.Attributes.Add("onfocus", "this.select();")
            J001506.Attributes.Add("onfocus", "this.select();")
            J001606.Attributes.Add("onfocus", "this.select();")
            J001706.Attributes.Add("onfocus", "this.select();")
            J001806.Attributes.Add("onfocus", "this.select();")
            J001906.Attributes.Add("onfocus", "this.select();")
            J000107.Attributes.Add("onfocus", "this.select();")
            J001007.Attributes.Add("onfocus", "this.select();")
            J001107.Attributes.Add("onfocus", "this.select();")
            J001207.Attributes.Add("onfocus", "this.select();")
            J001307.Attributes.Add("onfocus", "this.select();")
            J001407.Attributes.Add("onfocus", "this.select();")
            J001507.Attributes.Add("onfocus", "this.select();")
            J001607.Attributes.Add("onfocus", "this.select();")
            J001707.Attributes.Add("onfocus", "this.select();")
            J001807.Attributes.Add("onfocus", "this.select();")
            J001907.Attributes.Add("onfocus", "this.select();")
            J000108.Attributes.Add("onfocus", "this.select();")
            J001008.Attributes.Add("onfocus", "this.select();")
            J001108.Attributes.Add("onfocus", "this.select();")
            J001208.Attributes.Add("onfocus", "this.select();")
            J001308.Attributes.Add("onfocus", "this.select();")
            J001408.Attributes.Add("onfocus", "this.select();")
            J001508.Attributes.Add("onfocus", "this.select();")
            J001608.Attributes.Add("onfocus", "this.select();")
            J001708.Attributes.Add("onfocus", "this.select();")
            J001808.Attributes.Add("onfocus", "this.select();")
            J001908.Attributes.Add("onfocus", "this.select();")
            J000109.Attributes.Add("onfocus", "this.select();")
            J001009.Attributes.Add("onfocus", "this.select();")
            J001109.Attributes.Add("onfocus", "this.select();")
            J001209.Attributes.Add("onfocus", "this.select();")
            J001309.Attributes.Add("onfocus", "this.select();")
            J001409.Attributes.Add("onfocus", "this.select();")
            J001509.Attributes.Add("onfocus", "this.select();")
            J001609.Attributes.Add("onfocus", "this.select();")
            J001709.Attributes.Add("onfocus", "this.select();")
            J001809.Attributes.Add("onfocus", "this.select();")
            J001909.Attributes.Add("onfocus", "this.select();")
            ' The J15, J25, J35 and J45 groups are read-only yet still get the handler. Each group
            ' appears at the same point in this list as in the ReadOnly list.
            J1501.Attributes.Add("onfocus", "this.select();")
            J1502.Attributes.Add("onfocus", "this.select();")
            J1503.Attributes.Add("onfocus", "this.select();")
            J1504.Attributes.Add("onfocus", "this.select();")
            J1505.Attributes.Add("onfocus", "this.select();")
            J1506.Attributes.Add("onfocus", "this.select();")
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
            J2501.Attributes.Add("onfocus", "this.select();")
            J2502.Attributes.Add("onfocus", "this.select();")
            J2503.Attributes.Add("onfocus", "this.select();")
            J2504.Attributes.Add("onfocus", "this.select();")
            J2505.Attributes.Add("onfocus", "this.select();")
            J2506.Attributes.Add("onfocus", "this.select();")
            J2508.Attributes.Add("onfocus", "this.select();")
            J2509.Attributes.Add("onfocus", "this.select();")
            ' From row 19 on, each row's J0016 box gets the handler even though it was hidden
            ' above. The J0010 to J0019 sequence for these rows skips J0016, running from J001519
            ' straight to J001719.
            J001619.Attributes.Add("onfocus", "this.select();")
            J000119.Attributes.Add("onfocus", "this.select();")
            J001620.Attributes.Add("onfocus", "this.select();")
            J000120.Attributes.Add("onfocus", "this.select();")
            J001621.Attributes.Add("onfocus", "this.select();")
            J000121.Attributes.Add("onfocus", "this.select();")
            J001019.Attributes.Add("onfocus", "this.select();")
            J001119.Attributes.Add("onfocus", "this.select();")
            J001219.Attributes.Add("onfocus", "this.select();")
            J001319.Attributes.Add("onfocus", "this.select();")
            J001419.Attributes.Add("onfocus", "this.select();")
            J001519.Attributes.Add("onfocus", "this.select();")
            J001719.Attributes.Add("onfocus", "this.select();")
            J001819.Attributes.Add("onfocus", "this.select();")
            J001919.Attributes.Add("onfocus", "this.select();")
            J001622.Attributes.Add("onfocus", "this.select();")
            J000122.Attributes.Add("onfocus", "this.select();")
            J001020.Attributes.Add("onfocus", "this.select();")
            J001120.Attributes.Add("onfocus", "this.select();")
            J001220.Attributes.Add("onfocus", "this.select();")
            J001320.Attributes.Add("onfocus", "this.select();")
            J001420.Attributes.Add("onfocus", "this.select();")
            J001520.Attributes.Add("onfocus", "this.select();")
            J001720.Attributes.Add("onfocus", "this.select();")
            J001820.Attributes.Add("onfocus", "this.select();")
            J001920.Attributes.Add("onfocus", "this.select();")
            J001623.Attributes.Add("onfocus", "this.select();")
            J000123.Attributes.Add("onfocus", "this.select();")
            J001021.Attributes.Add("onfocus", "this.select();")
            J001121.Attributes.Add("onfocus", "this.select();")
            J001221.Attributes.Add("onfocus", "this.select();")
            J001321.Attributes.Add("onfocus", "this.select();")
            J001421.Attributes.Add("onfocus", "this.select();")
            J001521.Attributes.Add("onfocus", "this.select();")
            J001721.Attributes.Add("onfocus", "this.select();")
            J001821.Attributes.Add("onfocus", "this.select();")
            J001921.Attributes.Add("onfocus", "this.select();")
            J001624.Attributes.Add("onfocus", "this.select();")
            J000124.Attributes.Add("onfocus", "this.select();")
            J001022.Attributes.Add("onfocus", "this.select();")
            J001122.Attributes.Add("onfocus", "this.select();")
            J001222.Attributes.Add("onfocus", "this.select();")
            J001322.Attributes.Add("onfocus", "this.select();")
            J001422.Attributes.Add("onfocus", "this.select();")
            J001522.Attributes.Add("onfocus", "this.select();")
            J001722.Attributes.Add("onfocus", "this.select();")
            J001822.Attributes.Add("onfocus", "this.select();")
            J001922.Attributes.Add("onfocus", "this.select();")
            J001625.Attributes.Add("onfocus", "this.select();")
            J000125.Attributes.Add("onfocus", "this.select();")
            J001023.Attributes.Add("onfocus", "this.select();")
            J001123.Attributes.Add("onfocus", "this.select();")
            J001223.Attributes.Add("onfocus", "this.select();")
            J001323.Attributes.Add("onfocus", "this.select();")
            J001423.Attributes.Add("onfocus", "this.select();")
            J001523.Attributes.Add("onfocus", "this.select();")
            J001723.Attributes.Add("onfocus", "this.select();")
            J001823.Attributes.Add("onfocus", "this.select();")
            J001923.Attributes.Add("onfocus", "this.select();")
            J000128.Attributes.Add("onfocus", "this.select();")
            J001628.Attributes.Add("onfocus", "this.select();")
            J001626.Attributes.Add("onfocus", "this.select();")
            J000126.Attributes.Add("onfocus", "this.select();")
            J001024.Attributes.Add("onfocus", "this.select();")
            J001124.Attributes.Add("onfocus", "this.select();")
            J001224.Attributes.Add("onfocus", "this.select();")
            J001324.Attributes.Add("onfocus", "this.select();")
            J001424.Attributes.Add("onfocus", "this.select();")
            J001524.Attributes.Add("onfocus", "this.select();")
            J001724.Attributes.Add("onfocus", "this.select();")
            J001824.Attributes.Add("onfocus", "this.select();")
            J001924.Attributes.Add("onfocus", "this.select();")
            J000129.Attributes.Add("onfocus", "this.select();")
            J001629.Attributes.Add("onfocus", "this.select();")
            J001627.Attributes.Add("onfocus", "this.select();")
            J000127.Attributes.Add("onfocus", "this.select();")
            J001025.Attributes.Add("onfocus", "this.select();")
            J001125.Attributes.Add("onfocus", "this.select();")
            J001225.Attributes.Add("onfocus", "this.select();")
            J001325.Attributes.Add("onfocus", "this.select();")
            J001425.Attributes.Add("onfocus", "this.select();")
            J001525.Attributes.Add("onfocus", "this.select();")
            J001725.Attributes.Add("onfocus", "this.select();")
            J001825.Attributes.Add("onfocus", "this.select();")
            J001925.Attributes.Add("onfocus", "this.select();")
            J000130.Attributes.Add("onfocus", "this.select();")
            J001630.Attributes.Add("onfocus", "this.select();")
            J001026.Attributes.Add("onfocus", "this.select();")
            J001126.Attributes.Add("onfocus", "this.select();")
            J001226.Attributes.Add("onfocus", "this.select();")
            J001326.Attributes.Add("onfocus", "this.select();")
            J001426.Attributes.Add("onfocus", "this.select();")
            J001526.Attributes.Add("onfocus", "this.select();")
            J001726.Attributes.Add("onfocus", "this.select();")
            J001826.Attributes.Add("onfocus", "this.select();")
            J001926.Attributes.Add("onfocus", "this.select();")
            J000131.Attributes.Add("onfocus", "this.select();")
            J001631.Attributes.Add("onfocus", "this.select();")
            J001027.Attributes.Add("onfocus", "this.select();")
            J001127.Attributes.Add("onfocus", "this.select();")
            J001227.Attributes.Add("onfocus", "this.select();")
            J001327.Attributes.Add("onfocus", "this.select();")
            J001427.Attributes.Add("onfocus", "this.select();")
            J001527.Attributes.Add("onfocus", "this.select();")
            J001727.Attributes.Add("onfocus", "this.select();")
            J001827.Attributes.Add("onfocus", "this.select();")
            J001927.Attributes.Add("onfocus", "this.select();")
            J000132.Attributes.Add("onfocus", "this.select();")
            J001632.Attributes.Add("onfocus", "this.select();")
            ' J3501 to J3509 get the handler with the same seven suffixes they had in the ReadOnly
            ' list.
            J3501.Attributes.Add("onfocus", "this.select();")
            J3502.Attributes.Add("onfocus", "this.select();")
            J3503.Attributes.Add("onfocus", "this.select();")
            J3504.Attributes.Add("onfocus", "this.select();")
            J3505.Attributes.Add("onfocus", "this.select();")
            J3508.Attributes.Add("onfocus", "this.select();")
            J3509.Attributes.Add("onfocus", "this.select();")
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

            ' Text037 receives the handler like the others, though its Visible value of False
            ' keeps it out of the rendered page for now.
            Text037.Attributes.Add("onfocus", "this.select();")

            ' The label text is the cm.GetWareki result for gﾈﾝﾄﾞ in yyyyMMdd form (for 2019-04-01
            ' the argument is "20190401"), followed by 年度. The label is then hidden, so the text
            ' is set but not shown. The heading on the next line uses cm.GetWarekiR with the same
            ' argument.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　　療養給付費負担金対象給付費算出表（内訳表）"
            ' TCD and HCD are filled before the lookups because the lookup conditions are built
            ' from their Text. Codes 7 and 45 give "07" and "045". The custom formats 00 and 000
            ' only pad, so a value wider than its mask keeps all its digits.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' The condition passed to cm.Refer is plain text joined from TCD.Text, for example
            ' "TCD = 07" for code 7. The last argument is an empty string.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' This condition combines both codes, for example "HCD = 045 and TCD = 07" for codes
            ' 45 and 7, so TCD.Text and HCD.Text must both be set before this call.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ' Data_Set is called after the locking, hiding, handler setup and header text. It
            ' therefore runs against controls already in their first-request state, with TCD, HCD
            ' and the header labels filled.
            Data_Set()

            ' Searches only two levels: each direct child of the page, and that child's own
            ' children. A text box nested deeper, for example inside a panel within the form, is
            ' never examined. The test compares the full type name as a string, so a class derived
            ' from TextBox does not match.
            For Each cntl As Object In Me.Page.Controls
                For Each ctl As Object In cntl.Controls
                    ' cntl and ctl are typed Object, so Controls, Visible, ReadOnly and Focus are
                    ' resolved by late binding at run time. ReadOnly is read only after the
                    ' type-name check confirms a TextBox, which avoids a missing-member error on
                    ' labels or buttons.
                    If ctl.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        ' VB's And evaluates both sides; that is harmless here because TextBox has
                        ' both properties. Visible reads False for a box whose parent is hidden,
                        ' so boxes in hidden containers are skipped. On this request every DIV and
                        ' J0001 box fails on Visible, and the J0010, J0013 and J0017 to J0019
                        ' boxes fail on ReadOnly.
                        If ctl.Visible = True And ctl.ReadOnly = False Then
                            ' Exit For leaves only the inner loop, so the outer loop moves on to
                            ' the next top-level control and may call Focus again. Each Focus call
                            ' replaces the page's pending focus target, so the match in the last
                            ' qualifying container wins, not the first.
                            ctl.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next
        End If


    End Sub

End Class
