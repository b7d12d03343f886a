' On every request, this page requires a parameter object in Session("Param") and redirects to the
' login page when it is absent. It then copies that object's values into page fields and builds a
' fixed-order key from gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv. On the first request
' only, it prepares a large grid of text boxes: whole series are made read-only, many are hidden,
' and nearly every box gets a client script that selects its text on focus. In that same first
' request it sets the back button's confirmation unless pm.gLock is 1, fills the header labels,
' calls Data_Set and moves focus to a visible, editable text box. Postbacks repeat only the
' session check and the field copies, and rely on view state to keep the control settings made on
' the first request.
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Math
Imports System.Web.Services
Imports TALBETRA.ClsCommon
Imports TALBETRA.ClsSQLcommand
Partial Public Class J0804F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Integer fields filled from the session object on every request before the IsPostBack test; a
    ''' page instance lives for one request only, so Page_Load must refill them each time, postbacks
    ''' included.
    ''' </summary>
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    ''' <summary>
    ''' String fields filled the same way as gikbn2 and gikbn3, on every request and before any
    ''' first-request setup runs.
    ''' </summary>
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    ''' <summary>
    ''' Rebuilt on every load by joining gﾈﾝﾄﾞ as a four-digit year, gﾈﾝｹﾞﾂ as year and month,
    ''' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ padded to two digits, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ padded to three and gdiv padded to two.
    ''' For example, with a four-digit year Y, a six-digit year-month YM and the numbers 13, 5 and
    ''' 1, the key is Y + YM + "13" + "005" + "01", 17 characters in all. The pads set only a
    ''' minimum width, so a number wider than its pad lengthens the key and shifts the parts after
    ''' it.
    ''' </summary>
    Private gchkkey As String

    ''' <summary>
    ''' Runs on every request, and the order of its steps matters. The session check comes first
    ''' because every later line reads from pm. The field copies and the key come before the
    ''' IsPostBack test, so postback event handlers, which ASP.NET runs after Load, see filled
    ''' values. Only the first request configures controls, fills labels, calls Data_Set and sets
    ''' focus.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'ログインチェック

        If Session("Param") Is Nothing Then
            'ログアウト
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' Reached only when the session entry exists. When it is missing, Response.Redirect
            ' with its default of ending the response stops the request, so none of the reads from
            ' pm below run.
            pm = Session("Param")
        End If
        'パラメータの引き渡し
        guserid = pm.guserid
        ' Every value is re-read from the session object on each request, including postbacks,
        ' because nothing on the page instance survives from one request to the next.
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' gﾈﾝﾄﾞ and gﾈﾝｹﾞﾂ are later formatted with the date patterns "yyyy", "yyyyMM" and
        ' "yyyyMMdd". They must therefore hold values whose ToString accepts those patterns, while
        ' the other numbers are formatted with numeric padding.
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        ' gikbn2, gikbn3 and gskbn1 to gskbn3 are stored in this class's own private fields
        ' declared above.
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

        'ｿｰﾄキー作成
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        '他プログラムから戻ってきた場合
        If Session("UpdChk") Is Nothing = False Then
            ' The If test above parses as (Session("UpdChk") Is Nothing) = False, which means the
            ' entry exists. Only then is gupdchk overwritten; otherwise it keeps whatever value it
            ' already holds for this request.
            gupdchk = Session("UpdChk")
        End If

        ' This block runs on the first request only. ReadOnly, Visible and Attributes are held in
        ' view state, so while view state is enabled they persist across postbacks without being
        ' set again. First, the back button gets a client confirm, and a false answer cancels its
        ' click. When pm.gLock is exactly 1, the register and check buttons are hidden and the
        ' confirm is cleared so the back button acts at once; any other gLock value leaves both
        ' buttons and the prompt in place.
        If IsPostBack = False Then

            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            'ロックされているかの確認
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            'テキストボックス初期値

            DIV01.ReadOnly = True
            ' DIV01 to DIV28 are all made read-only and hidden. A hidden control is not rendered
            ' but still exists on the server, so code can still set and read its Text. A read-only
            ' TextBox ignores posted data, so its Text changes only through server code.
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
            ' NENDO only has Visible changed, with no ReadOnly setting. It is hidden again after
            ' its text is filled further down.
            NENDO.Visible = False
            ' DIV08 onward follow the same read-only and hidden rule as DIV01 to DIV07.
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
            ' J0151 is made read-only but stays visible: it shows its value, and any value posted
            ' for it is ignored.
            J0151.ReadOnly = True
            ' For each row, J0001nn is made read-only and hidden, while J0010nn, J0013nn, J0017nn,
            ' J0018nn and J0019nn are made read-only but stay visible. J0011nn, J0012nn, J0014nn,
            ' J0015nn and J0016nn are never made read-only in this method.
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

            ' J1501 to J1509, skipping J1507, are made read-only and stay visible; this method
            ' never touches J1507.
            J1501.ReadOnly = True
            J1502.ReadOnly = True
            J1503.ReadOnly = True
            J1504.ReadOnly = True
            J1505.ReadOnly = True
            J1506.ReadOnly = True
            J1508.ReadOnly = True
            J1509.ReadOnly = True
            ' Three hidden J0001 boxes, 08, 09 and 10, come before J001008, so from here the J0001
            ' suffix runs ahead of the J0010, J0013, J0017, J0018 and J0019 suffixes grouped with
            ' it. Even so, every box from J000101 to J000128 ends up read-only and hidden.
            J000108.ReadOnly = True
            J000108.Visible = False
            J000109.ReadOnly = True
            J000109.Visible = False
            J000110.ReadOnly = True
            J000110.Visible = False
            J001008.ReadOnly = True
            J001308.ReadOnly = True
            J001708.ReadOnly = True
            J001808.ReadOnly = True
            J001908.ReadOnly = True
            J000111.ReadOnly = True
            J000111.Visible = False
            J001009.ReadOnly = True
            J001309.ReadOnly = True
            J001709.ReadOnly = True
            J001809.ReadOnly = True
            J001909.ReadOnly = True
            J000112.ReadOnly = True
            J000112.Visible = False
            J001010.ReadOnly = True
            J001310.ReadOnly = True
            J001710.ReadOnly = True
            J001810.ReadOnly = True
            J001910.ReadOnly = True
            J000113.ReadOnly = True
            J000113.Visible = False
            J001011.ReadOnly = True
            J001311.ReadOnly = True
            J001711.ReadOnly = True
            J001811.ReadOnly = True
            J001911.ReadOnly = True
            J000114.ReadOnly = True
            J000114.Visible = False
            J001012.ReadOnly = True
            J001312.ReadOnly = True
            J001712.ReadOnly = True
            J001812.ReadOnly = True
            J001912.ReadOnly = True

            ' Rows 13 and 14 of the read-only J0010, J0013, J0017, J0018 and J0019 series have no
            ' J0001 box beside them in this block.
            J001013.ReadOnly = True
            J001313.ReadOnly = True
            J001713.ReadOnly = True
            J001813.ReadOnly = True
            J001913.ReadOnly = True

            J001014.ReadOnly = True
            J001314.ReadOnly = True
            J001714.ReadOnly = True
            J001814.ReadOnly = True
            J001914.ReadOnly = True

            ' J2501 to J2509, skipping J2507, are read-only and visible, like the J15 group.
            J2501.ReadOnly = True
            J2502.ReadOnly = True
            J2503.ReadOnly = True
            J2504.ReadOnly = True
            J2505.ReadOnly = True
            J2506.ReadOnly = True
            J2508.ReadOnly = True
            J2509.ReadOnly = True

            ' From row 15 on, J001615 to J001628 are hidden, while J001601 to J001614 are left as
            ' they are. No J0016 box is made read-only here, so the hidden ones could still accept
            ' input if server code later shows them.
            J001615.Visible = False
            J000115.ReadOnly = True
            J000115.Visible = False
            J001616.Visible = False
            J000116.ReadOnly = True
            J000116.Visible = False
            J001617.Visible = False
            J000117.ReadOnly = True
            J000117.Visible = False
            J001618.Visible = False
            J000118.ReadOnly = True
            J000118.Visible = False
            J001619.Visible = False
            J000119.ReadOnly = True
            J000119.Visible = False
            J001015.ReadOnly = True
            J001315.ReadOnly = True
            J001715.ReadOnly = True
            J001815.ReadOnly = True
            J001915.ReadOnly = True
            J001620.Visible = False
            J000120.ReadOnly = True
            J000120.Visible = False
            J001016.ReadOnly = True
            J001316.ReadOnly = True
            J001716.ReadOnly = True
            J001816.ReadOnly = True
            J001916.ReadOnly = True
            J000122.ReadOnly = True
            J000122.Visible = False
            J001622.Visible = False
            J001621.Visible = False
            J000121.ReadOnly = True
            J000121.Visible = False
            J001017.ReadOnly = True
            J001317.ReadOnly = True
            J001717.ReadOnly = True
            J001817.ReadOnly = True
            J001917.ReadOnly = True
            J000123.ReadOnly = True
            J000123.Visible = False
            J001623.Visible = False
            J001018.ReadOnly = True
            J001318.ReadOnly = True
            J001718.ReadOnly = True
            J001818.ReadOnly = True
            J001918.ReadOnly = True
            J000124.ReadOnly = True
            J000124.Visible = False
            J001624.Visible = False
            J001019.ReadOnly = True
            J001319.ReadOnly = True
            J001719.ReadOnly = True
            J001819.ReadOnly = True
            J001919.ReadOnly = True
            J000125.ReadOnly = True
            J000125.Visible = False
            J001625.Visible = False
            J001020.ReadOnly = True
            J001320.ReadOnly = True
            J001720.ReadOnly = True
            J001820.ReadOnly = True
            J001920.ReadOnly = True
            J000126.ReadOnly = True
            J000126.Visible = False
            J001626.Visible = False
            J001021.ReadOnly = True
            J001321.ReadOnly = True
            J001721.ReadOnly = True
            J001821.ReadOnly = True
            J001921.ReadOnly = True
            J000127.ReadOnly = True
            J000127.Visible = False
            J001627.Visible = False

            ' J3501 to J3509 are made read-only, without J3506 and J3507.
            J3501.ReadOnly = True
            J3502.ReadOnly = True
            J3503.ReadOnly = True
            J3504.ReadOnly = True
            J3505.ReadOnly = True
            J3508.ReadOnly = True
            J3509.ReadOnly = True

            ' J000128 and J001628 close the hidden series. Rows 22 to 28 of J0010, J0013, J0017,
            ' J0018 and J0019 follow, read-only and visible.
            J000128.ReadOnly = True
            J000128.Visible = False
            J001628.Visible = False
            J001022.ReadOnly = True
            J001322.ReadOnly = True
            J001722.ReadOnly = True
            J001822.ReadOnly = True
            J001922.ReadOnly = True

            J001023.ReadOnly = True
            J001323.ReadOnly = True
            J001723.ReadOnly = True
            J001823.ReadOnly = True
            J001923.ReadOnly = True

            J001024.ReadOnly = True
            J001324.ReadOnly = True
            J001724.ReadOnly = True
            J001824.ReadOnly = True
            J001924.ReadOnly = True

            J001025.ReadOnly = True
            J001325.ReadOnly = True
            J001725.ReadOnly = True
            J001825.ReadOnly = True
            J001925.ReadOnly = True

            J001026.ReadOnly = True
            J001326.ReadOnly = True
            J001726.ReadOnly = True
            J001826.ReadOnly = True
            J001926.ReadOnly = True

            J001027.ReadOnly = True
            J001327.ReadOnly = True
            J001727.ReadOnly = True
            J001827.ReadOnly = True
            J001927.ReadOnly = True

            J001028.ReadOnly = True
            J001328.ReadOnly = True
            J001728.ReadOnly = True
            J001828.ReadOnly = True
            J001928.ReadOnly = True

            ' J4501 to J4509 are made read-only, without J4506 and J4507. These four summary
            ' groups stay visible and also get select-on-focus below.
            J4501.ReadOnly = True
            J4502.ReadOnly = True
            J4503.ReadOnly = True
            J4504.ReadOnly = True
            J4505.ReadOnly = True
            J4508.ReadOnly = True
            J4509.ReadOnly = True

            ' Every listed box gets a client handler that selects its whole content on focus, so
            ' typing replaces the value instead of adding to it. Read-only boxes get the handler
            ' too. Hidden boxes keep it in view state but are not rendered, so it takes effect
            ' only if server code later makes them visible.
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
            ' The row boxes follow row by row, including the J0011, J0012, J0014, J0015 and J0016
            ' boxes that were left out of the read-only list above.
            J0151.Attributes.Add("onfocus", "this.select();")
            J000101.Attributes.Add("onfocus", "this.select();")
            J001001.Attributes.Add("onfocus", "this.select();")
            ' J001101 is the first box here that gets the handler without being made read-only or
            ' hidden by this method, so it is one of the candidates for the initial focus.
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

            J1501.Attributes.Add("onfocus", "this.select();")
            J1502.Attributes.Add("onfocus", "this.select();")
            J1503.Attributes.Add("onfocus", "this.select();")
            J1504.Attributes.Add("onfocus", "this.select();")
            J1505.Attributes.Add("onfocus", "this.select();")
            J1506.Attributes.Add("onfocus", "this.select();")
            J1508.Attributes.Add("onfocus", "this.select();")
            J1509.Attributes.Add("onfocus", "this.select();")
            J000108.Attributes.Add("onfocus", "this.select();")
            J000109.Attributes.Add("onfocus", "this.select();")
            J000110.Attributes.Add("onfocus", "this.select();")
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
            J000111.Attributes.Add("onfocus", "this.select();")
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
            J000112.Attributes.Add("onfocus", "this.select();")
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
            J000113.Attributes.Add("onfocus", "this.select();")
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
            J000114.Attributes.Add("onfocus", "this.select();")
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

            J2501.Attributes.Add("onfocus", "this.select();")
            J2502.Attributes.Add("onfocus", "this.select();")
            J2503.Attributes.Add("onfocus", "this.select();")
            J2504.Attributes.Add("onfocus", "this.select();")
            J2505.Attributes.Add("onfocus", "this.select();")
            J2506.Attributes.Add("onfocus", "this.select();")
            J2508.Attributes.Add("onfocus", "this.select();")
            J2509.Attributes.Add("onfocus", "this.select();")
            ' The hidden J001615 to J001628 and J000115 onward also get the handler, although they
            ' are not rendered while hidden.
            J001615.Attributes.Add("onfocus", "this.select();")
            J000115.Attributes.Add("onfocus", "this.select();")
            J001616.Attributes.Add("onfocus", "this.select();")
            J000116.Attributes.Add("onfocus", "this.select();")
            J001617.Attributes.Add("onfocus", "this.select();")
            J000117.Attributes.Add("onfocus", "this.select();")
            J001618.Attributes.Add("onfocus", "this.select();")
            J000118.Attributes.Add("onfocus", "this.select();")
            J001619.Attributes.Add("onfocus", "this.select();")
            J000119.Attributes.Add("onfocus", "this.select();")
            J001015.Attributes.Add("onfocus", "this.select();")
            J001115.Attributes.Add("onfocus", "this.select();")
            J001215.Attributes.Add("onfocus", "this.select();")
            J001315.Attributes.Add("onfocus", "this.select();")
            J001415.Attributes.Add("onfocus", "this.select();")
            J001515.Attributes.Add("onfocus", "this.select();")
            J001715.Attributes.Add("onfocus", "this.select();")
            J001815.Attributes.Add("onfocus", "this.select();")
            J001915.Attributes.Add("onfocus", "this.select();")
            J001620.Attributes.Add("onfocus", "this.select();")
            J000120.Attributes.Add("onfocus", "this.select();")
            J001016.Attributes.Add("onfocus", "this.select();")
            J001116.Attributes.Add("onfocus", "this.select();")
            J001216.Attributes.Add("onfocus", "this.select();")
            J001316.Attributes.Add("onfocus", "this.select();")
            J001416.Attributes.Add("onfocus", "this.select();")
            J001516.Attributes.Add("onfocus", "this.select();")
            J001716.Attributes.Add("onfocus", "this.select();")
            J001816.Attributes.Add("onfocus", "this.select();")
            J001916.Attributes.Add("onfocus", "this.select();")
            J000122.Attributes.Add("onfocus", "this.select();")
            J001622.Attributes.Add("onfocus", "this.select();")
            J001621.Attributes.Add("onfocus", "this.select();")
            J000121.Attributes.Add("onfocus", "this.select();")
            J001017.Attributes.Add("onfocus", "this.select();")
            J001117.Attributes.Add("onfocus", "this.select();")
            J001217.Attributes.Add("onfocus", "this.select();")
            J001317.Attributes.Add("onfocus", "this.select();")
            J001417.Attributes.Add("onfocus", "this.select();")
            J001517.Attributes.Add("onfocus", "this.select();")
            J001717.Attributes.Add("onfocus", "this.select();")
            J001817.Attributes.Add("onfocus", "this.select();")
            J001917.Attributes.Add("onfocus", "this.select();")
            J000123.Attributes.Add("onfocus", "this.select();")
            J001623.Attributes.Add("onfocus", "this.select();")
            J001018.Attributes.Add("onfocus", "this.select();")
            J001118.Attributes.Add("onfocus", "this.select();")
            J001218.Attributes.Add("onfocus", "this.select();")
            J001318.Attributes.Add("onfocus", "this.select();")
            J001418.Attributes.Add("onfocus", "this.select();")
            J001518.Attributes.Add("onfocus", "this.select();")
            J001718.Attributes.Add("onfocus", "this.select();")
            J001818.Attributes.Add("onfocus", "this.select();")
            J001918.Attributes.Add("onfocus", "this.select();")
            J000124.Attributes.Add("onfocus", "this.select();")
            J001624.Attributes.Add("onfocus", "this.select();")
            J001019.Attributes.Add("onfocus", "this.select();")
            J001119.Attributes.Add("onfocus", "this.select();")
            J001219.Attributes.Add("onfocus", "this.select();")
            J001319.Attributes.Add("onfocus", "this.select();")
            J001419.Attributes.Add("onfocus", "this.select();")
            J001519.Attributes.Add("onfocus", "this.select();")
            J001719.Attributes.Add("onfocus", "this.select();")
            J001819.Attributes.Add("onfocus", "this.select();")
            J001919.Attributes.Add("onfocus", "this.select();")
            J000125.Attributes.Add("onfocus", "this.select();")
            J001625.Attributes.Add("onfocus", "this.select();")
            J001020.Attributes.Add("onfocus", "this.select();")
            J001120.Attributes.Add("onfocus", "this.select();")
            J001220.Attributes.Add("onfocus", "this.select();")
            J001320.Attributes.Add("onfocus", "this.select();")
            J001420.Attributes.Add("onfocus", "this.select();")
            J001520.Attributes.Add("onfocus", "this.select();")
            J001720.Attributes.Add("onfocus", "this.select();")
            J001820.Attributes.Add("onfocus", "this.select();")
            J001920.Attributes.Add("onfocus", "this.select();")
            J000126.Attributes.Add("onfocus", "this.select();")
            J001626.Attributes.Add("onfocus", "this.select();")
            J001021.Attributes.Add("onfocus", "this.select();")
            J001121.Attributes.Add("onfocus", "this.select();")
            J001221.Attributes.Add("onfocus", "this.select();")
            J001321.Attributes.Add("onfocus", "this.select();")
            J001421.Attributes.Add("onfocus", "this.select();")
            J001521.Attributes.Add("onfocus", "this.select();")
            J001721.Attributes.Add("onfocus", "this.select();")
            J001821.Attributes.Add("onfocus", "this.select();")
            J001921.Attributes.Add("onfocus", "this.select();")
            J000127.Attributes.Add("onfocus", "this.select();")
            J001627.Attributes.Add("onfocus", "this.select();")

            J3501.Attributes.Add("onfocus", "this.select();")
            J3502.Attributes.Add("onfocus", "this.select();")
            J3503.Attributes.Add("onfocus", "this.select();")
            J3504.Attributes.Add("onfocus", "this.select();")
            J3505.Attributes.Add("onfocus", "this.select();")
            J3508.Attributes.Add("onfocus", "this.select();")
            J3509.Attributes.Add("onfocus", "this.select();")
            J000128.Attributes.Add("onfocus", "this.select();")
            J001628.Attributes.Add("onfocus", "this.select();")
            J001022.Attributes.Add("onfocus", "this.select();")
            J001122.Attributes.Add("onfocus", "this.select();")
            J001222.Attributes.Add("onfocus", "this.select();")
            J001322.Attributes.Add("onfocus", "this.select();")
            J001422.Attributes.Add("onfocus", "this.select();")
            J001522.Attributes.Add("onfocus", "this.select();")
            J001722.Attributes.Add("onfocus", "this.select();")
            J001822.Attributes.Add("onfocus", "this.select();")
            J001922.Attributes.Add("onfocus", "this.select();")
            J001023.Attributes.Add("onfocus", "this.select();")
            J001123.Attributes.Add("onfocus", "this.select();")
            J001223.Attributes.Add("onfocus", "this.select();")
            J001323.Attributes.Add("onfocus", "this.select();")
            J001423.Attributes.Add("onfocus", "this.select();")
            J001523.Attributes.Add("onfocus", "this.select();")
            J001723.Attributes.Add("onfocus", "this.select();")
            J001823.Attributes.Add("onfocus", "this.select();")
            J001923.Attributes.Add("onfocus", "this.select();")

            J001024.Attributes.Add("onfocus", "this.select();")
            J001124.Attributes.Add("onfocus", "this.select();")
            J001224.Attributes.Add("onfocus", "this.select();")
            J001324.Attributes.Add("onfocus", "this.select();")
            J001424.Attributes.Add("onfocus", "this.select();")
            J001524.Attributes.Add("onfocus", "this.select();")
            J001724.Attributes.Add("onfocus", "this.select();")
            J001824.Attributes.Add("onfocus", "this.select();")
            J001924.Attributes.Add("onfocus", "this.select();")
            J001025.Attributes.Add("onfocus", "this.select();")
            J001125.Attributes.Add("onfocus", "this.select();")
            J001225.Attributes.Add("onfocus", "this.select();")
            J001325.Attributes.Add("onfocus", "this.select();")
            J001425.Attributes.Add("onfocus", "this.select();")
            J001525.Attributes.Add("onfocus", "this.select();")
            J001725.Attributes.Add("onfocus", "this.select();")
            J001825.Attributes.Add("onfocus", "this.select();")
            J001925.Attributes.Add("onfocus", "this.select();")
            J001026.Attributes.Add("onfocus", "this.select();")
            J001126.Attributes.Add("onfocus", "this.select();")
            J001226.Attributes.Add("onfocus", "this.select();")
            J001326.Attributes.Add("onfocus", "this.select();")
            J001426.Attributes.Add("onfocus", "this.select();")
            J001526.Attributes.Add("onfocus", "this.select();")
            J001726.Attributes.Add("onfocus", "this.select();")
            J001826.Attributes.Add("onfocus", "this.select();")
            J001926.Attributes.Add("onfocus", "this.select();")
            J001027.Attributes.Add("onfocus", "this.select();")
            J001127.Attributes.Add("onfocus", "this.select();")
            J001227.Attributes.Add("onfocus", "this.select();")
            J001327.Attributes.Add("onfocus", "this.select();")
            J001427.Attributes.Add("onfocus", "this.select();")
            J001527.Attributes.Add("onfocus", "this.select();")
            J001727.Attributes.Add("onfocus", "this.select();")
            J001827.Attributes.Add("onfocus", "this.select();")
            J001927.Attributes.Add("onfocus", "this.select();")
            J001028.Attributes.Add("onfocus", "this.select();")
            J001128.Attributes.Add("onfocus", "this.select();")
            J001228.Attributes.Add("onfocus", "this.select();")
            J001328.Attributes.Add("onfocus", "this.select();")
            J001428.Attributes.Add("onfocus", "this.select();")
            J001528.Attributes.Add("onfocus", "this.select();")
            J001728.Attributes.Add("onfocus", "this.select();")
            J001828.Attributes.Add("onfocus", "this.select();")
            J001928.Attributes.Add("onfocus", "this.select();")

            J4501.Attributes.Add("onfocus", "this.select();")
            J4502.Attributes.Add("onfocus", "this.select();")
            J4503.Attributes.Add("onfocus", "this.select();")
            J4504.Attributes.Add("onfocus", "this.select();")
            J4505.Attributes.Add("onfocus", "this.select();")
            J4508.Attributes.Add("onfocus", "this.select();")
            J4509.Attributes.Add("onfocus", "this.select();")

            ' Text037 gets select-on-focus only. This method changes neither its ReadOnly nor its
            ' Visible setting, so the focus search below can also pick it.
            Text037.Attributes.Add("onfocus", "this.select();")

            ' gﾈﾝﾄﾞ is passed to cm.GetWareki as an eight-character yyyyMMdd string, and "年度" is
            ' appended to the returned text. The heading below passes the same string to
            ' cm.GetWarekiR and appends a longer fixed suffix.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度"
            ' Hidden again after its text is set, so NENDO's text stays on the server and in view
            ' state and is never rendered.
            NENDO.Visible = False

            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度　国民健康保険組合療養給付費補助金対象給付費算出表（内訳表）"

            ' Formatted to at least two digits, so 5 gives "05" and 13 gives "13". TCD.Text is
            ' then reused to build both filter strings below.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' The third argument is built by concatenation; for example, TCD "05" gives "TCD =
            ' 05". The result of cm.Refer goes straight into TNM.Text, with an empty string passed
            ' as the last argument.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " + TCD.Text, "")
            ' Padded to three digits, so 7 gives "007".
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The filter joins both codes; for example, HCD "007" and TCD "05" give "HCD = 007 and
            ' TCD = 05", so the lookup uses the pair and not HCD alone.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " + HCD.Text + " and TCD = " + TCD.Text, "")

            ' Called on the first request only, after every control setting, the heading and the
            ' TCD, TNM, HCD and HNM labels are in place, and before focus is chosen. Page_Load
            ' does not call it on postbacks.
            Data_Set()

            'テキスト初期フォーカス
            For Each c As Object In Page.Controls
                ' The search walks only Page.Controls and each control's direct children, two
                ' levels deep, so a text box inside a further container such as a panel within the
                ' form is never examined. Both loop variables are Object, so Controls, Visible and
                ' ReadOnly are reached by late binding.
                For Each t As Object In c.Controls
                    ' The exact type-name match skips classes derived from TextBox, and AndAlso
                    ' keeps the Visible and ReadOnly reads from running on other controls. Visible
                    ' also reads False when a parent is hidden. Boxes hidden above, and read-only
                    ' ones such as J0010nn, never qualify.
                    If t.GetType().ToString() = "System.Web.UI.WebControls.TextBox" AndAlso (t.Visible = True And t.ReadOnly = False) Then
                        t.Focus()
                        ' Exit For leaves only the inner loop, so the outer loop moves on to the
                        ' next top-level control. If a later container also holds a qualifying
                        ' box, Focus is called again, and the last call made before rendering
                        ' decides which box gets focus.
                        Exit For
                    End If
                Next
            Next

        End If

    End Sub

End Class
