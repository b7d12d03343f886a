' Page_Load gates the page on the session value Param, then on every request copies that value's
' fields into page fields and builds the check key gchkkey from them. On the first load only, it
' sets confirm prompts on two buttons and hides buttons when gLock is 1. It then locks and hides a
' large fixed set of text boxes and attaches a select-on-focus script to them. After that it
' writes the year heading and the prefecture and insurer codes and names through calls to cm,
' calls Data_Set, and gives focus to the first visible, editable TextBox found two levels down.
' Order matters: TCD and HCD must be set before the name lookups that read them, and the focus
' search must run after Data_Set so it sees the state that call leaves. On postbacks the control
' settings come back from view state rather than from this method.
Partial Public Class J07021FZ画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request. The session check, the copies from pm, gchkkey and UpdChk are handled
    ''' each time. The button setup, locking, focus handlers, headings, Data_Set and the focus
    ''' choice run only on the first load; on postbacks these control settings are carried by view
    ''' state rather than reapplied.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' ctl has no As clause, so it is an Object and member access through it in the focus
        ' search is late bound.
        Dim ctl

        ' Without a login context the user is sent to the login screen in timeout mode. The
        ' one-argument Response.Redirect ends the response, so the reads from pm below are not
        ' reached when the session holds no Param.
        If Session("Param") Is Nothing Then
            ' The relative target is resolved from the folder of the current request, so the login
            ' page is looked for one level up, under VELDANIA. Moving this page to a folder of a
            ' different depth changes where that path lands. The query string mode=timeout goes to
            ' the login page unchanged.
            Response.Redirect("../VELDANIA/login.aspx?mode=timeout")
        Else
            ' The cast throws InvalidCastException if the session slot holds any other type;
            ' nothing checks for that here.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' These copies sit outside the IsPostBack test, so they are refreshed from the session on
        ' every request, postbacks included. A postback handler therefore sees the session values
        ' of that request, not the ones from the first load.
        guserid = pm.guserid
        ' The prefecture number is read in three places further down: as two digits with d2 in
        ' gchkkey, as the TCD text with the 00 format, and, through that text, inside the
        ' prefecture name lookup filter. The d format works only on integral values, so this field
        ' must hold an integer at run time; a fractional value would make the gchkkey line throw
        ' FormatException.
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' The insurer number feeds gchkkey with d3, HCD with 000, and the test against 300 that
        ' hides MSG. A negative number keeps its sign in both formats: -5 becomes -005, four
        ' characters instead of three, which lengthens gchkkey just as an oversized value does.
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' Within Page_Load, gﾈﾝｹﾞﾂ is read only inside gchkkey, where the yyyyMM custom date
        ' format reduces it to year and month. A value of 15 April 2021 contributes 202104, and
        ' its day and time are dropped, so any two dates in the same month give the same key part.
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        ' gﾈﾝﾄﾞ is formatted three times: with yyyy for gchkkey, and with yyyyMMdd for the strings
        ' passed to cm.GetWareki for NENDO and to cm.GetWarekiR for the heading. With 1 April 2021
        ' those strings are 2021 and 20210401. Only the year reaches gchkkey, so different dates
        ' in one year give the same leading four characters.
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        ' gdiv appears only in gchkkey, as its last two characters with d2, so 1 becomes 01. Like
        ' the prefecture number, it must hold an integral value for that format to succeed.
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        '2019/11/08 保険者記号対応 -----------------------------
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        '------------------------------------------------------------------------------------------
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' gchkkey, built just above, joins fixed-width parts: the year of gﾈﾝﾄﾞ in four digits,
        ' gﾈﾝｹﾞﾂ as year and month, the prefecture padded to two digits, the insurer to three and
        ' gdiv to two. For example, a year date in 2021, month April 2021, prefecture 13, insurer
        ' 5 and gdiv 1 give "2021" & "202104" & "13" & "005" & "01" = "20212021041300501", 17
        ' characters. The padding only widens and never truncates, so prefecture 100 or insurer
        ' 1000 would lengthen the key and shift every later part. Session "UpdChk" replaces
        ' gupdchk only when it is present; otherwise gupdchk keeps the value it already holds for
        ' this page instance.
        If Session("UpdChk") IsNot Nothing Then
            ' Session returns Object, so this assignment converts implicitly to the declared type
            ' of gupdchk. The late-bound calls in the focus search show that the file compiles
            ' with Option Strict Off, and that setting is what allows this conversion. A stored
            ' value that cannot be converted throws InvalidCastException at this point. Because a
            ' page instance serves a single request, an absent UpdChk leaves gupdchk at its
            ' declared starting value.
            gupdchk = Session("UpdChk")
        End If


        'ボタン押下前なら
        If IsPostBack = False Then
            '戻るボタン押下時のメッセージ
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            '2021/11/17 前年度MSG非表示、事業名転記非表示 ----- START -----
            事業名転記.OnClientClick = "return confirm('前年度より、「事業名」「調整率」の転記を行いますか？');"
            前年MSG.Visible = False
            事業名転記.Visible = False
            ' Only gLock = 1 locks the screen. Any other value leaves 登録ボタン and ﾁｪｯｸボタン as the
            ' markup has them. The flag is read straight from pm and is applied on the first load
            ' only; on later postbacks the hidden buttons stay hidden through view state. The back
            ' button's confirm returns false on Cancel, which stops the postback. On a locked
            ' screen there is nothing to register, so the prompt is cleared and the button
            ' navigates without asking.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                事業名転記.Visible = False

                '2021/11/18 戻るボタンのクリック実行メッセージ削除 ----- START -----
                戻るボタン.OnClientClick = ""
                '2021/11/18 戻るボタンのクリック実行メッセージ削除 ----- END -----
            End If
            '2021/11/17 前年度MSG非表示、事業名転記非表示 ----- END -----

            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 300 Then
                ' Insurer numbers of 300 and above hide MSG; below 300, MSG keeps its markup
                ' visibility.
                MSG.Visible = False
            End If

            '明細エリア開始
            '2018/12/17 新様式対応 更新
            'ReadOnly設定
            '--------------------------------------------------
            DIV01.ReadOnly = True
            ' All sixty DIV boxes are locked and hidden on the first load. A hidden control
            ' renders no HTML, so it posts nothing back and client script cannot reach it. A
            ' read-only TextBox ignores any posted change to its text on postback, so its value
            ' can only come from the server. The focus search at the end skips both kinds.
            DIV01.Visible = False
            ' Each DIV box is locked as well as hidden. This matters if anything later makes one
            ' visible again, such as Data_Set or a postback handler: the box then appears with the
            ' read-only setting already in place. A TextBox that is hidden or read-only keeps its
            ' Text in view state, so whatever the server writes into these boxes survives
            ' postbacks without the browser posting it back.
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
            DIV37.ReadOnly = True
            DIV37.Visible = False
            DIV38.ReadOnly = True
            DIV38.Visible = False
            DIV39.ReadOnly = True
            DIV39.Visible = False
            DIV40.ReadOnly = True
            DIV40.Visible = False
            DIV41.ReadOnly = True
            DIV41.Visible = False
            DIV42.ReadOnly = True
            DIV42.Visible = False
            DIV43.ReadOnly = True
            DIV43.Visible = False
            DIV44.ReadOnly = True
            DIV44.Visible = False
            DIV45.ReadOnly = True
            DIV45.Visible = False
            DIV46.ReadOnly = True
            DIV46.Visible = False
            DIV47.ReadOnly = True
            DIV47.Visible = False
            DIV48.ReadOnly = True
            DIV48.Visible = False
            DIV49.ReadOnly = True
            DIV49.Visible = False
            DIV50.ReadOnly = True
            DIV50.Visible = False
            DIV51.ReadOnly = True
            DIV51.Visible = False
            DIV52.ReadOnly = True
            DIV52.Visible = False
            DIV53.ReadOnly = True
            DIV53.Visible = False
            DIV54.ReadOnly = True
            DIV54.Visible = False
            DIV55.ReadOnly = True
            DIV55.Visible = False
            DIV56.ReadOnly = True
            DIV56.Visible = False
            DIV57.ReadOnly = True
            DIV57.Visible = False
            DIV58.ReadOnly = True
            DIV58.Visible = False
            DIV59.ReadOnly = True
            DIV59.Visible = False
            DIV60.ReadOnly = True
            ' DIV01 to DIV60 is the whole series handled here and in the handler list further
            ' down. A DIV box numbered beyond 60 would get no lock, no hiding and no focus script
            ' unless it is added to both lists.
            DIV60.Visible = False

            '経由施設開始
            'ReadOnly設定
            J0151.ReadOnly = True

            '５００番台
            J000101.ReadOnly = True
            ' The rows that follow share one column pattern. Each row's J0001 box is locked and
            ' hidden. The J0010, J0013, J0017, J0018 and J0019 boxes are locked but stay visible
            ' as calculated figures. The row's J0011, J0012, J0014, J0015 and J0016 boxes are not
            ' touched here, so the markup decides whether they accept input.
            J000101.Visible = False
            ' Unlike the J0001 box, the locked computed columns stay visible, so each is rendered
            ' with the HTML readonly attribute. The browser still submits their values, but on
            ' postback the server discards them and restores Text from view state. A client script
            ' that rewrites one of these boxes therefore changes only what is on screen, not what
            ' the server reads.
            J001001.ReadOnly = True
            J001301.ReadOnly = True
            J001701.ReadOnly = True
            J001801.ReadOnly = True
            J001901.ReadOnly = True
            '6
            J000102.ReadOnly = True
            ' Rows 02 to 11 repeat the row 01 pattern, with only the two-digit suffix changing. Up
            ' to row 15, the suffix of the J0001 box equals the suffix of the row's J0010 to J0019
            ' boxes, so J000107 is handled in the same group as J001007 to J001907.
            J000102.Visible = False
            J001002.ReadOnly = True
            J001302.ReadOnly = True
            J001702.ReadOnly = True
            J001802.ReadOnly = True
            J001902.ReadOnly = True
            '8
            J000103.ReadOnly = True
            J000103.Visible = False
            J001003.ReadOnly = True
            J001303.ReadOnly = True
            J001703.ReadOnly = True
            J001803.ReadOnly = True
            J001903.ReadOnly = True
            '10
            J000104.ReadOnly = True
            J000104.Visible = False
            J001004.ReadOnly = True
            J001304.ReadOnly = True
            J001704.ReadOnly = True
            J001804.ReadOnly = True
            J001904.ReadOnly = True
            '12
            J000105.ReadOnly = True
            J000105.Visible = False
            J001005.ReadOnly = True
            J001305.ReadOnly = True
            J001705.ReadOnly = True
            J001805.ReadOnly = True
            J001905.ReadOnly = True
            '14
            J000106.ReadOnly = True
            J000106.Visible = False
            J001006.ReadOnly = True
            J001306.ReadOnly = True
            J001706.ReadOnly = True
            J001806.ReadOnly = True
            J001906.ReadOnly = True
            '18
            J000107.ReadOnly = True
            J000107.Visible = False
            J001007.ReadOnly = True
            J001307.ReadOnly = True
            J001707.ReadOnly = True
            J001807.ReadOnly = True
            J001907.ReadOnly = True
            '20
            J000108.ReadOnly = True
            J000108.Visible = False
            J001008.ReadOnly = True
            J001308.ReadOnly = True
            J001708.ReadOnly = True
            J001808.ReadOnly = True
            J001908.ReadOnly = True
            '22
            J000109.ReadOnly = True
            J000109.Visible = False
            J001009.ReadOnly = True
            J001309.ReadOnly = True
            J001709.ReadOnly = True
            J001809.ReadOnly = True
            J001909.ReadOnly = True
            '24
            J000110.ReadOnly = True
            J000110.Visible = False
            J001010.ReadOnly = True
            J001310.ReadOnly = True
            J001710.ReadOnly = True
            J001810.ReadOnly = True
            J001910.ReadOnly = True
            '30
            J000111.ReadOnly = True
            J000111.Visible = False
            J001011.ReadOnly = True
            J001311.ReadOnly = True
            J001711.ReadOnly = True
            J001811.ReadOnly = True
            J001911.ReadOnly = True
            '32
            J000112.ReadOnly = True
            J000112.Visible = False
            ' Rows 12 to 15 carry a second J0001 box, J000116 to J000119, which is locked and
            ' hidden the same way as the first.
            J000116.ReadOnly = True
            J000116.Visible = False
            ' The computed columns of row 12 are locked exactly as in rows 01 to 11. Only the
            ' extra J0001 box sets rows 12 to 15 apart.
            J001012.ReadOnly = True
            J001312.ReadOnly = True
            J001712.ReadOnly = True
            J001812.ReadOnly = True
            J001912.ReadOnly = True
            '34
            J000113.ReadOnly = True
            J000113.Visible = False
            J000117.ReadOnly = True
            J000117.Visible = False
            J001013.ReadOnly = True
            J001313.ReadOnly = True
            J001713.ReadOnly = True
            J001813.ReadOnly = True
            J001913.ReadOnly = True
            '36
            J000114.ReadOnly = True
            J000114.Visible = False
            J000118.ReadOnly = True
            J000118.Visible = False
            J001014.ReadOnly = True
            J001314.ReadOnly = True
            J001714.ReadOnly = True
            J001814.ReadOnly = True
            J001914.ReadOnly = True
            '38
            J000115.ReadOnly = True
            J000115.Visible = False
            J000119.ReadOnly = True
            J000119.Visible = False
            J001015.ReadOnly = True
            J001315.ReadOnly = True
            J001715.ReadOnly = True
            J001815.ReadOnly = True
            J001915.ReadOnly = True
            ' J000120 has no row of its own in this group; it is locked and hidden on its own, and
            ' it still gets a focus handler below.
            J000120.ReadOnly = True
            J000120.Visible = False
            '600番台
            '前段
            J1501.ReadOnly = True
            ' The J15 group locks suffixes 01 to 06, 08 and 09. A J15 box with any other suffix
            ' keeps the ReadOnly setting it had before Page_Load. The focus handlers further down
            ' cover the same eight suffixes.
            J1502.ReadOnly = True
            J1503.ReadOnly = True
            J1504.ReadOnly = True
            J1505.ReadOnly = True
            J1506.ReadOnly = True
            J1508.ReadOnly = True
            J1509.ReadOnly = True
            '内3
            J000121.ReadOnly = True
            ' From row 16 on, the J0001 suffix no longer equals the row suffix. Row 16 (J001016 to
            ' J001916) takes J000121, J000122 and J000123; row 17 takes J000124; row 20 takes
            ' J000127. A row's J0001 box therefore cannot be found by reusing the row's suffix,
            ' and each group has to be read as written.
            J000121.Visible = False
            J000122.ReadOnly = True
            J000122.Visible = False
            J000123.ReadOnly = True
            J000123.Visible = False
            J001016.ReadOnly = True
            J001316.ReadOnly = True
            J001716.ReadOnly = True
            J001816.ReadOnly = True
            J001916.ReadOnly = True
            '内4
            J000124.ReadOnly = True
            J000124.Visible = False
            J001017.ReadOnly = True
            J001317.ReadOnly = True
            J001717.ReadOnly = True
            J001817.ReadOnly = True
            J001917.ReadOnly = True
            '内5
            J000125.ReadOnly = True
            J000125.Visible = False
            J001018.ReadOnly = True
            J001318.ReadOnly = True
            J001718.ReadOnly = True
            J001818.ReadOnly = True
            J001918.ReadOnly = True
            '内6
            J000126.ReadOnly = True
            J000126.Visible = False
            J001019.ReadOnly = True
            J001319.ReadOnly = True
            J001719.ReadOnly = True
            J001819.ReadOnly = True
            J001919.ReadOnly = True
            '内7
            J000127.ReadOnly = True
            J000127.Visible = False
            J001020.ReadOnly = True
            J001320.ReadOnly = True
            J001720.ReadOnly = True
            J001820.ReadOnly = True
            J001920.ReadOnly = True
            '内8
            J000128.ReadOnly = True
            J000128.Visible = False
            ' Row 21 carries two J0001 boxes, J000128 and J000129, and both are locked and hidden.
            J000129.ReadOnly = True
            J000129.Visible = False
            J001021.ReadOnly = True
            J001321.ReadOnly = True
            J001721.ReadOnly = True
            J001821.ReadOnly = True
            J001921.ReadOnly = True
            ' From here on, the J0016 boxes J001631 to J001660 are only hidden; their ReadOnly
            ' setting is left as the markup has it.
            J001631.Visible = False
            '内9
            J000131.ReadOnly = True
            J000131.Visible = False
            ' In row 22, J000131 is handled before J000130. Each statement only sets a property on
            ' its own control, and nothing is rendered until after Page_Load, so the order of
            ' statements within a group has no effect on the page.
            J000130.ReadOnly = True
            J000130.Visible = False
            J001022.ReadOnly = True
            J001322.ReadOnly = True
            J001722.ReadOnly = True
            J001822.ReadOnly = True
            J001922.ReadOnly = True
            ' Rows 21 to 30 each hide the J0016 box whose suffix is the row number plus ten. Row
            ' 21 hides J001631, row 22 hides J001632, and row 30 hides J001640. The row's own
            ' J0016 box, such as J001622 here, is neither locked nor hidden.
            J001632.Visible = False
            '内10
            J000132.ReadOnly = True
            J000132.Visible = False
            J001023.ReadOnly = True
            J001323.ReadOnly = True
            J001723.ReadOnly = True
            J001823.ReadOnly = True
            J001923.ReadOnly = True
            J001633.Visible = False
            '内11
            J000133.ReadOnly = True
            J000133.Visible = False
            J001024.ReadOnly = True
            J001324.ReadOnly = True
            J001724.ReadOnly = True
            J001824.ReadOnly = True
            J001924.ReadOnly = True
            J001634.Visible = False
            '内12
            J000134.ReadOnly = True
            J000134.Visible = False
            J001025.ReadOnly = True
            J001325.ReadOnly = True
            J001725.ReadOnly = True
            J001825.ReadOnly = True
            J001925.ReadOnly = True
            J001635.Visible = False
            '内13
            J000135.ReadOnly = True
            J000135.Visible = False
            J001026.ReadOnly = True
            J001326.ReadOnly = True
            J001726.ReadOnly = True
            J001826.ReadOnly = True
            J001926.ReadOnly = True
            J001636.Visible = False
            '内14
            J000136.ReadOnly = True
            J000136.Visible = False
            J001027.ReadOnly = True
            J001327.ReadOnly = True
            J001727.ReadOnly = True
            J001827.ReadOnly = True
            J001927.ReadOnly = True
            J001637.Visible = False
            '内15
            J000137.ReadOnly = True
            J000137.Visible = False
            J000146.ReadOnly = True
            J000146.Visible = False
            ' Rows 28, 29 and 30, and the group after them, each add a second hidden pair. Row 28
            ' hides J000146 with J001646, row 29 hides J000147 with J001647, row 30 hides J000148
            ' with J001648, and the next group hides J000149 with J001649.
            J001646.Visible = False
            J001028.ReadOnly = True
            J001328.ReadOnly = True
            J001728.ReadOnly = True
            J001828.ReadOnly = True
            J001928.ReadOnly = True
            J001638.Visible = False
            '内16
            J000138.ReadOnly = True
            J000138.Visible = False
            J000147.ReadOnly = True
            J000147.Visible = False
            J001647.Visible = False
            J001029.ReadOnly = True
            J001329.ReadOnly = True
            J001729.ReadOnly = True
            J001829.ReadOnly = True
            J001929.ReadOnly = True
            J001639.Visible = False
            '内17
            J000139.ReadOnly = True
            J000139.Visible = False
            J000148.ReadOnly = True
            J000148.Visible = False
            J001648.Visible = False
            J001030.ReadOnly = True
            J001330.ReadOnly = True
            J001730.ReadOnly = True
            J001830.ReadOnly = True
            J001930.ReadOnly = True
            J001640.Visible = False
            '内18
            J000140.ReadOnly = True
            ' This group has no J0010 to J0019 row of its own and only hides boxes: J000140 and
            ' J000141, J000149 with J001649, and J001641. J001641 is the next box in the plus-ten
            ' series that ended at row 30.
            J000140.Visible = False
            J000149.ReadOnly = True
            J000149.Visible = False
            J001649.Visible = False
            J001641.Visible = False
            J000141.ReadOnly = True
            J000141.Visible = False
            '後段03
            J2501.ReadOnly = True
            ' The J25 group locks the same eight suffixes as J15: 01 to 06, 08 and 09.
            J2502.ReadOnly = True
            J2503.ReadOnly = True
            J2504.ReadOnly = True
            J2505.ReadOnly = True
            J2506.ReadOnly = True
            J2508.ReadOnly = True
            J2509.ReadOnly = True
            '内19
            J000150.ReadOnly = True
            ' The four groups from here to 後段04 share one shape and have no row columns. Each
            ' hides two J0001 boxes and two J0016 boxes. The first hides J000150, J001650, J001642
            ' and J000142; the fourth hides J000153, J001653, J001645 and J000145.
            J000150.Visible = False
            J001650.Visible = False
            J001642.Visible = False
            J000142.ReadOnly = True
            J000142.Visible = False
            '内20
            J000151.ReadOnly = True
            J000151.Visible = False
            J001651.Visible = False
            J001643.Visible = False
            J000143.ReadOnly = True
            J000143.Visible = False
            '内21
            J000152.ReadOnly = True
            J000152.Visible = False
            J001652.Visible = False
            J001644.Visible = False
            J000144.ReadOnly = True
            J000144.Visible = False
            '内22
            J000153.ReadOnly = True
            J000153.Visible = False
            J001653.Visible = False
            J001645.Visible = False
            J000145.ReadOnly = True
            J000145.Visible = False
            '後段04
            J001031.ReadOnly = True
            ' Row 31 locks only its five computed columns and has no J0001 box here. Its J0016
            ' box, J001631, was already hidden in row 21's group, so after the first load row 31
            ' shows no J0016 column.
            J001331.ReadOnly = True
            J001731.ReadOnly = True
            J001831.ReadOnly = True
            J001931.ReadOnly = True
            '内23
            J000154.ReadOnly = True
            ' Rows 32 to 38 each pair one hidden J0001 box with one hidden J0016 box, both ending
            ' in the row number plus 22. Row 32 takes J000154 and J001654, and row 38 takes
            ' J000160 and J001660.
            J000154.Visible = False
            J001654.Visible = False
            J001032.ReadOnly = True
            J001332.ReadOnly = True
            J001732.ReadOnly = True
            J001832.ReadOnly = True
            J001932.ReadOnly = True
            '内24
            J000155.ReadOnly = True
            J000155.Visible = False
            J001655.Visible = False
            J001033.ReadOnly = True
            J001333.ReadOnly = True
            J001733.ReadOnly = True
            J001833.ReadOnly = True
            J001933.ReadOnly = True
            '内25
            J000156.ReadOnly = True
            J000156.Visible = False
            J001656.Visible = False
            J001034.ReadOnly = True
            J001334.ReadOnly = True
            J001734.ReadOnly = True
            J001834.ReadOnly = True
            J001934.ReadOnly = True
            '内26
            J000157.ReadOnly = True
            J000157.Visible = False
            J001657.Visible = False
            J001035.ReadOnly = True
            J001335.ReadOnly = True
            J001735.ReadOnly = True
            J001835.ReadOnly = True
            J001935.ReadOnly = True
            '内27
            J000158.ReadOnly = True
            J000158.Visible = False
            J001658.Visible = False
            J001036.ReadOnly = True
            J001336.ReadOnly = True
            J001736.ReadOnly = True
            J001836.ReadOnly = True
            J001936.ReadOnly = True
            '内28
            J000159.ReadOnly = True
            J000159.Visible = False
            J001659.Visible = False
            J001037.ReadOnly = True
            J001337.ReadOnly = True
            J001737.ReadOnly = True
            J001837.ReadOnly = True
            J001937.ReadOnly = True
            '内29
            J000160.ReadOnly = True
            J000160.Visible = False
            ' With J001660, every box from J001631 to J001660 has been hidden. That is 30 boxes:
            ' eleven in the plus-ten series (J001631 to J001641), eight in the four groups without
            ' rows, four beside J000146 to J000149, and seven in rows 32 to 38. For each of rows
            ' 31 to 60, the box named J0016 plus the row suffix is one of these, so none of those
            ' rows shows a J0016 column after the first load.
            J001660.Visible = False
            J001038.ReadOnly = True
            J001338.ReadOnly = True
            J001738.ReadOnly = True
            J001838.ReadOnly = True
            J001938.ReadOnly = True
            '後段07
            J001039.ReadOnly = True
            J001339.ReadOnly = True
            J001739.ReadOnly = True
            J001839.ReadOnly = True
            J001939.ReadOnly = True
            '後段08
            J001040.ReadOnly = True
            J001340.ReadOnly = True
            J001740.ReadOnly = True
            J001840.ReadOnly = True
            J001940.ReadOnly = True
            '後段09
            J001041.ReadOnly = True
            J001341.ReadOnly = True
            J001741.ReadOnly = True
            J001841.ReadOnly = True
            J001941.ReadOnly = True
            '後段10
            J001042.ReadOnly = True
            J001342.ReadOnly = True
            J001742.ReadOnly = True
            J001842.ReadOnly = True
            J001942.ReadOnly = True
            '後段11
            J001043.ReadOnly = True
            J001343.ReadOnly = True
            J001743.ReadOnly = True
            J001843.ReadOnly = True
            J001943.ReadOnly = True
            '後段12
            J001044.ReadOnly = True
            J001344.ReadOnly = True
            J001744.ReadOnly = True
            J001844.ReadOnly = True
            J001944.ReadOnly = True
            '後段13
            J001045.ReadOnly = True
            J001345.ReadOnly = True
            J001745.ReadOnly = True
            J001845.ReadOnly = True
            J001945.ReadOnly = True
            ' The J35 totals are locked here, as the J15, J25 and J45 series are elsewhere in this
            ' pass.
            J3501.ReadOnly = True
            ' As in J15 and J25, suffix 07 is absent here, and unlike those groups suffix 06 is
            ' absent too. J35 therefore locks seven boxes: 01 to 05, 08 and 09.
            J3502.ReadOnly = True
            J3503.ReadOnly = True
            J3504.ReadOnly = True
            J3505.ReadOnly = True
            J3508.ReadOnly = True
            J3509.ReadOnly = True
            '内30
            J001046.ReadOnly = True
            ' Rows 46 to 60 follow the shape of rows 39 to 45: the J0010, J0013, J0017, J0018 and
            ' J0019 boxes are locked and nothing is hidden.
            J001346.ReadOnly = True
            J001746.ReadOnly = True
            J001846.ReadOnly = True
            J001946.ReadOnly = True
            '内31
            J001047.ReadOnly = True
            J001347.ReadOnly = True
            J001747.ReadOnly = True
            J001847.ReadOnly = True
            J001947.ReadOnly = True
            '内32
            J001048.ReadOnly = True
            J001348.ReadOnly = True
            J001748.ReadOnly = True
            J001848.ReadOnly = True
            J001948.ReadOnly = True
            '内33
            J001049.ReadOnly = True
            J001349.ReadOnly = True
            J001749.ReadOnly = True
            J001849.ReadOnly = True
            J001949.ReadOnly = True
            '内34
            J001050.ReadOnly = True
            J001350.ReadOnly = True
            J001750.ReadOnly = True
            J001850.ReadOnly = True
            J001950.ReadOnly = True
            '内35
            J001051.ReadOnly = True
            J001351.ReadOnly = True
            J001751.ReadOnly = True
            J001851.ReadOnly = True
            J001951.ReadOnly = True
            '内36
            J001052.ReadOnly = True
            J001352.ReadOnly = True
            J001752.ReadOnly = True
            J001852.ReadOnly = True
            J001952.ReadOnly = True
            '内37
            J001053.ReadOnly = True
            J001353.ReadOnly = True
            J001753.ReadOnly = True
            J001853.ReadOnly = True
            J001953.ReadOnly = True
            '内38
            J001054.ReadOnly = True
            J001354.ReadOnly = True
            J001754.ReadOnly = True
            J001854.ReadOnly = True
            J001954.ReadOnly = True
            '内39
            J001055.ReadOnly = True
            J001355.ReadOnly = True
            J001755.ReadOnly = True
            J001855.ReadOnly = True
            J001955.ReadOnly = True
            '内40
            J001056.ReadOnly = True
            J001356.ReadOnly = True
            J001756.ReadOnly = True
            J001856.ReadOnly = True
            J001956.ReadOnly = True
            '内41
            J001057.ReadOnly = True
            J001357.ReadOnly = True
            J001757.ReadOnly = True
            J001857.ReadOnly = True
            J001957.ReadOnly = True
            '内42
            J001058.ReadOnly = True
            J001358.ReadOnly = True
            J001758.ReadOnly = True
            J001858.ReadOnly = True
            J001958.ReadOnly = True
            '内43
            J001059.ReadOnly = True
            J001359.ReadOnly = True
            J001759.ReadOnly = True
            J001859.ReadOnly = True
            J001959.ReadOnly = True
            '内44
            J001060.ReadOnly = True
            J001360.ReadOnly = True
            J001760.ReadOnly = True
            J001860.ReadOnly = True
            J001960.ReadOnly = True
            ' The J45 totals come straight after row 60 and lock the same seven suffixes as J35.
            ' Any box this pass leaves alone keeps its earlier ReadOnly state, and that state is
            ' what the focus search at the end of Page_Load reads.
            J4501.ReadOnly = True
            J4502.ReadOnly = True
            J4503.ReadOnly = True
            J4504.ReadOnly = True
            J4505.ReadOnly = True
            J4508.ReadOnly = True
            J4509.ReadOnly = True
            '明細エリア終了
            Text037.Visible = False

            '明細エリア開始
            '2018/12/17 新様式対応 更新
            'フォーカス設定　Enter押下時の動き
            '---------------------------------------
            DIV01.Attributes.Add("onfocus", "this.select();")
            ' this.select() selects the whole content when a box gets focus, so a typed value
            ' replaces the old one instead of being appended. The handler is also added to
            ' read-only and hidden boxes. A read-only box still selects its text. A hidden box
            ' renders nothing, so its handler only takes effect if the box is shown. WebControl
            ' attributes are kept in view state, so adding them on the first load is enough while
            ' view state stays enabled.
            DIV02.Attributes.Add("onfocus", "this.select();")
            ' None of the sixty DIV handlers is rendered on the first load, because every DIV box
            ' was hidden above. Each handler stays stored with its box and appears in the HTML
            ' only if something sets Visible back to True.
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
            ' MSG receives the handler whatever the insurer number is. When the number is 300 or
            ' more, MSG was hidden above and its handler is not rendered. Its place among the DIV
            ' calls has no effect on the output.
            MSG.Attributes.Add("onfocus", "this.select();")
            DIV31.Attributes.Add("onfocus", "this.select();")
            DIV32.Attributes.Add("onfocus", "this.select();")
            DIV33.Attributes.Add("onfocus", "this.select();")
            DIV34.Attributes.Add("onfocus", "this.select();")
            DIV35.Attributes.Add("onfocus", "this.select();")
            DIV36.Attributes.Add("onfocus", "this.select();")
            DIV37.Attributes.Add("onfocus", "this.select();")
            DIV38.Attributes.Add("onfocus", "this.select();")
            DIV39.Attributes.Add("onfocus", "this.select();")
            DIV40.Attributes.Add("onfocus", "this.select();")
            DIV41.Attributes.Add("onfocus", "this.select();")
            DIV42.Attributes.Add("onfocus", "this.select();")
            DIV43.Attributes.Add("onfocus", "this.select();")
            DIV44.Attributes.Add("onfocus", "this.select();")
            DIV45.Attributes.Add("onfocus", "this.select();")
            DIV46.Attributes.Add("onfocus", "this.select();")
            DIV47.Attributes.Add("onfocus", "this.select();")
            DIV48.Attributes.Add("onfocus", "this.select();")
            DIV49.Attributes.Add("onfocus", "this.select();")
            DIV50.Attributes.Add("onfocus", "this.select();")
            DIV51.Attributes.Add("onfocus", "this.select();")
            DIV52.Attributes.Add("onfocus", "this.select();")
            DIV53.Attributes.Add("onfocus", "this.select();")
            DIV54.Attributes.Add("onfocus", "this.select();")
            DIV55.Attributes.Add("onfocus", "this.select();")
            DIV56.Attributes.Add("onfocus", "this.select();")
            DIV57.Attributes.Add("onfocus", "this.select();")
            DIV58.Attributes.Add("onfocus", "this.select();")
            DIV59.Attributes.Add("onfocus", "this.select();")
            DIV60.Attributes.Add("onfocus", "this.select();")

            '経由施設
            J0151.Attributes.Add("onfocus", "this.select();")

            ' Each row gets the handler on all its columns, including the J0011, J0012, J0014,
            ' J0015 and J0016 boxes that the locking pass left alone.
            J000101.Attributes.Add("onfocus", "this.select();")
            ' Locked boxes such as J001001 can still take focus and select their text, so the user
            ' can copy a computed figure, while the readonly attribute blocks typing into them.
            J001001.Attributes.Add("onfocus", "this.select();")
            ' J001101 and J001201 were left alone by the locking pass, so whether they accept
            ' typing depends on their state before Page_Load. If they are editable and visible,
            ' they are candidates for the initial focus chosen at the end of Page_Load, provided
            ' they sit within the two control levels that search covers.
            J001101.Attributes.Add("onfocus", "this.select();")
            J001201.Attributes.Add("onfocus", "this.select();")
            J001301.Attributes.Add("onfocus", "this.select();")
            J001401.Attributes.Add("onfocus", "this.select();")
            J001501.Attributes.Add("onfocus", "this.select();")
            J001601.Attributes.Add("onfocus", "this.select();")
            J001701.Attributes.Add("onfocus", "this.select();")
            J001801.Attributes.Add("onfocus", "this.select();")
            J001901.Attributes.Add("onfocus", "this.select();")

            ' Rows 01 to 11 each get eleven handlers: the J0001 box plus the ten columns J0010 to
            ' J0019, with J0016 included for these rows.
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

            J000110.Attributes.Add("onfocus", "this.select();")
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

            J000111.Attributes.Add("onfocus", "this.select();")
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

            J000112.Attributes.Add("onfocus", "this.select();")
            ' J000116, the second J0001 box of row 12, gets its handler next to J000112, mirroring
            ' the locking pass. Both are hidden, so neither handler is rendered on the first load.
            J000116.Attributes.Add("onfocus", "this.select();")
            ' Rows 12 to 15 each carry twelve handlers: two J0001 boxes and the ten columns J0010
            ' to J0019.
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

            J000113.Attributes.Add("onfocus", "this.select();")
            J000117.Attributes.Add("onfocus", "this.select();")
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

            J000114.Attributes.Add("onfocus", "this.select();")
            J000118.Attributes.Add("onfocus", "this.select();")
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

            J000115.Attributes.Add("onfocus", "this.select();")
            J000119.Attributes.Add("onfocus", "this.select();")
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

            ' J000120 gets its handler on its own, between row 15 and the J15 group, which is the
            ' same place where it was locked and hidden.
            J000120.Attributes.Add("onfocus", "this.select();")
            '前段
            J1501.Attributes.Add("onfocus", "this.select();")
            J1502.Attributes.Add("onfocus", "this.select();")
            J1503.Attributes.Add("onfocus", "this.select();")
            J1504.Attributes.Add("onfocus", "this.select();")
            J1505.Attributes.Add("onfocus", "this.select();")
            J1506.Attributes.Add("onfocus", "this.select();")
            J1508.Attributes.Add("onfocus", "this.select();")
            J1509.Attributes.Add("onfocus", "this.select();")

            ' Row 16's three J0001 boxes get handlers in three separate statements, matching the
            ' three boxes hidden by the locking pass.
            J000121.Attributes.Add("onfocus", "this.select();")

            J000122.Attributes.Add("onfocus", "this.select();")

            J000123.Attributes.Add("onfocus", "this.select();")
            ' Row 16 has the same ten columns as the rows above. Its J001616 box, like every J0016
            ' box from J001601 to J001630, was neither hidden nor locked, so its state comes from
            ' before Page_Load.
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

            J000124.Attributes.Add("onfocus", "this.select();")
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


            J000125.Attributes.Add("onfocus", "this.select();")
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

            J000126.Attributes.Add("onfocus", "this.select();")
            J001019.Attributes.Add("onfocus", "this.select();")
            J001119.Attributes.Add("onfocus", "this.select();")
            J001219.Attributes.Add("onfocus", "this.select();")
            J001319.Attributes.Add("onfocus", "this.select();")
            J001419.Attributes.Add("onfocus", "this.select();")
            J001519.Attributes.Add("onfocus", "this.select();")
            J001619.Attributes.Add("onfocus", "this.select();")
            J001719.Attributes.Add("onfocus", "this.select();")
            J001819.Attributes.Add("onfocus", "this.select();")
            J001919.Attributes.Add("onfocus", "this.select();")

            J000127.Attributes.Add("onfocus", "this.select();")
            J001020.Attributes.Add("onfocus", "this.select();")
            J001120.Attributes.Add("onfocus", "this.select();")
            J001220.Attributes.Add("onfocus", "this.select();")
            J001320.Attributes.Add("onfocus", "this.select();")
            J001420.Attributes.Add("onfocus", "this.select();")
            J001520.Attributes.Add("onfocus", "this.select();")
            J001620.Attributes.Add("onfocus", "this.select();")
            J001720.Attributes.Add("onfocus", "this.select();")
            J001820.Attributes.Add("onfocus", "this.select();")
            J001920.Attributes.Add("onfocus", "this.select();")

            J000128.Attributes.Add("onfocus", "this.select();")
            J000129.Attributes.Add("onfocus", "this.select();")
            J001021.Attributes.Add("onfocus", "this.select();")
            J001121.Attributes.Add("onfocus", "this.select();")
            J001221.Attributes.Add("onfocus", "this.select();")
            J001321.Attributes.Add("onfocus", "this.select();")
            J001421.Attributes.Add("onfocus", "this.select();")
            J001521.Attributes.Add("onfocus", "this.select();")
            J001621.Attributes.Add("onfocus", "this.select();")
            J001721.Attributes.Add("onfocus", "this.select();")
            J001821.Attributes.Add("onfocus", "this.select();")
            J001921.Attributes.Add("onfocus", "this.select();")
            ' J001631 gets its handler inside row 21's group, where it was hidden, not with row
            ' 31. To find the settings of a J0016 box in the 31 to 60 range, search by its name
            ' rather than by its row.
            J001631.Attributes.Add("onfocus", "this.select();")

            J000131.Attributes.Add("onfocus", "this.select();")
            J000130.Attributes.Add("onfocus", "this.select();")
            J001022.Attributes.Add("onfocus", "this.select();")
            J001122.Attributes.Add("onfocus", "this.select();")
            J001222.Attributes.Add("onfocus", "this.select();")
            J001322.Attributes.Add("onfocus", "this.select();")
            J001422.Attributes.Add("onfocus", "this.select();")
            J001522.Attributes.Add("onfocus", "this.select();")
            J001622.Attributes.Add("onfocus", "this.select();")
            J001722.Attributes.Add("onfocus", "this.select();")
            J001822.Attributes.Add("onfocus", "this.select();")
            J001922.Attributes.Add("onfocus", "this.select();")
            J001632.Attributes.Add("onfocus", "this.select();")

            J000132.Attributes.Add("onfocus", "this.select();")
            J001023.Attributes.Add("onfocus", "this.select();")
            J001123.Attributes.Add("onfocus", "this.select();")
            J001223.Attributes.Add("onfocus", "this.select();")
            J001323.Attributes.Add("onfocus", "this.select();")
            J001423.Attributes.Add("onfocus", "this.select();")
            J001523.Attributes.Add("onfocus", "this.select();")
            J001623.Attributes.Add("onfocus", "this.select();")
            J001723.Attributes.Add("onfocus", "this.select();")
            J001823.Attributes.Add("onfocus", "this.select();")
            J001923.Attributes.Add("onfocus", "this.select();")
            J001633.Attributes.Add("onfocus", "this.select();")


            J000133.Attributes.Add("onfocus", "this.select();")
            J001024.Attributes.Add("onfocus", "this.select();")
            J001124.Attributes.Add("onfocus", "this.select();")
            J001224.Attributes.Add("onfocus", "this.select();")
            J001324.Attributes.Add("onfocus", "this.select();")
            J001424.Attributes.Add("onfocus", "this.select();")
            J001524.Attributes.Add("onfocus", "this.select();")
            J001624.Attributes.Add("onfocus", "this.select();")
            J001724.Attributes.Add("onfocus", "this.select();")
            J001824.Attributes.Add("onfocus", "this.select();")
            J001924.Attributes.Add("onfocus", "this.select();")
            J001634.Attributes.Add("onfocus", "this.select();")

            J000134.Attributes.Add("onfocus", "this.select();")
            J001025.Attributes.Add("onfocus", "this.select();")
            J001125.Attributes.Add("onfocus", "this.select();")
            J001225.Attributes.Add("onfocus", "this.select();")
            J001325.Attributes.Add("onfocus", "this.select();")
            J001425.Attributes.Add("onfocus", "this.select();")
            J001525.Attributes.Add("onfocus", "this.select();")
            J001625.Attributes.Add("onfocus", "this.select();")
            J001725.Attributes.Add("onfocus", "this.select();")
            J001825.Attributes.Add("onfocus", "this.select();")
            J001925.Attributes.Add("onfocus", "this.select();")
            J001635.Attributes.Add("onfocus", "this.select();")

            J000135.Attributes.Add("onfocus", "this.select();")
            J001026.Attributes.Add("onfocus", "this.select();")
            J001126.Attributes.Add("onfocus", "this.select();")
            J001226.Attributes.Add("onfocus", "this.select();")
            J001326.Attributes.Add("onfocus", "this.select();")
            J001426.Attributes.Add("onfocus", "this.select();")
            J001526.Attributes.Add("onfocus", "this.select();")
            J001626.Attributes.Add("onfocus", "this.select();")
            J001726.Attributes.Add("onfocus", "this.select();")
            J001826.Attributes.Add("onfocus", "this.select();")
            J001926.Attributes.Add("onfocus", "this.select();")
            J001636.Attributes.Add("onfocus", "this.select();")

            J000136.Attributes.Add("onfocus", "this.select();")
            J001027.Attributes.Add("onfocus", "this.select();")
            J001127.Attributes.Add("onfocus", "this.select();")
            J001227.Attributes.Add("onfocus", "this.select();")
            J001327.Attributes.Add("onfocus", "this.select();")
            J001427.Attributes.Add("onfocus", "this.select();")
            J001527.Attributes.Add("onfocus", "this.select();")
            J001627.Attributes.Add("onfocus", "this.select();")
            J001727.Attributes.Add("onfocus", "this.select();")
            J001827.Attributes.Add("onfocus", "this.select();")
            J001927.Attributes.Add("onfocus", "this.select();")
            J001637.Attributes.Add("onfocus", "this.select();")

            J000137.Attributes.Add("onfocus", "this.select();")
            J000146.Attributes.Add("onfocus", "this.select();")
            ' J001646 gets its handler in row 28's group beside J000146, matching where both were
            ' hidden.
            J001646.Attributes.Add("onfocus", "this.select();")
            J001028.Attributes.Add("onfocus", "this.select();")
            J001128.Attributes.Add("onfocus", "this.select();")
            J001228.Attributes.Add("onfocus", "this.select();")
            J001328.Attributes.Add("onfocus", "this.select();")
            J001428.Attributes.Add("onfocus", "this.select();")
            J001528.Attributes.Add("onfocus", "this.select();")
            J001628.Attributes.Add("onfocus", "this.select();")
            J001728.Attributes.Add("onfocus", "this.select();")
            J001828.Attributes.Add("onfocus", "this.select();")
            J001928.Attributes.Add("onfocus", "this.select();")
            J001638.Attributes.Add("onfocus", "this.select();")

            J000138.Attributes.Add("onfocus", "this.select();")
            J000147.Attributes.Add("onfocus", "this.select();")
            J001647.Attributes.Add("onfocus", "this.select();")
            J001029.Attributes.Add("onfocus", "this.select();")
            J001129.Attributes.Add("onfocus", "this.select();")
            J001229.Attributes.Add("onfocus", "this.select();")
            J001329.Attributes.Add("onfocus", "this.select();")
            J001429.Attributes.Add("onfocus", "this.select();")
            J001529.Attributes.Add("onfocus", "this.select();")
            J001629.Attributes.Add("onfocus", "this.select();")
            J001729.Attributes.Add("onfocus", "this.select();")
            J001829.Attributes.Add("onfocus", "this.select();")
            J001929.Attributes.Add("onfocus", "this.select();")
            J001639.Attributes.Add("onfocus", "this.select();")

            J000139.Attributes.Add("onfocus", "this.select();")
            J000148.Attributes.Add("onfocus", "this.select();")
            J001648.Attributes.Add("onfocus", "this.select();")
            J001030.Attributes.Add("onfocus", "this.select();")
            J001130.Attributes.Add("onfocus", "this.select();")
            J001230.Attributes.Add("onfocus", "this.select();")
            J001330.Attributes.Add("onfocus", "this.select();")
            J001430.Attributes.Add("onfocus", "this.select();")
            J001530.Attributes.Add("onfocus", "this.select();")
            J001630.Attributes.Add("onfocus", "this.select();")
            J001730.Attributes.Add("onfocus", "this.select();")
            J001830.Attributes.Add("onfocus", "this.select();")
            J001930.Attributes.Add("onfocus", "this.select();")
            J001640.Attributes.Add("onfocus", "this.select();")

            J000140.Attributes.Add("onfocus", "this.select();")
            J000149.Attributes.Add("onfocus", "this.select();")
            J001649.Attributes.Add("onfocus", "this.select();")
            ' The group after row 30 attaches handlers only to its five hidden boxes; it has no
            ' row columns to cover.
            J001641.Attributes.Add("onfocus", "this.select();")
            J000141.Attributes.Add("onfocus", "this.select();")

            ' The J25 handlers cover the same eight suffixes that were locked: 01 to 06, 08 and
            ' 09.
            J2501.Attributes.Add("onfocus", "this.select();")
            J2502.Attributes.Add("onfocus", "this.select();")
            J2503.Attributes.Add("onfocus", "this.select();")
            J2504.Attributes.Add("onfocus", "this.select();")
            J2505.Attributes.Add("onfocus", "this.select();")
            J2506.Attributes.Add("onfocus", "this.select();")
            J2508.Attributes.Add("onfocus", "this.select();")
            J2509.Attributes.Add("onfocus", "this.select();")

            J000150.Attributes.Add("onfocus", "this.select();")
            ' Each of the four groups without rows attaches handlers to the same four boxes it
            ' hid; for the first group these are J000150, J001650, J001642 and J000142.
            J001650.Attributes.Add("onfocus", "this.select();")
            J001642.Attributes.Add("onfocus", "this.select();")
            J000142.Attributes.Add("onfocus", "this.select();")

            J000151.Attributes.Add("onfocus", "this.select();")
            J001651.Attributes.Add("onfocus", "this.select();")
            J001643.Attributes.Add("onfocus", "this.select();")
            J000143.Attributes.Add("onfocus", "this.select();")

            J000152.Attributes.Add("onfocus", "this.select();")
            J001652.Attributes.Add("onfocus", "this.select();")
            J001644.Attributes.Add("onfocus", "this.select();")
            J000144.Attributes.Add("onfocus", "this.select();")

            J000153.Attributes.Add("onfocus", "this.select();")
            J001653.Attributes.Add("onfocus", "this.select();")
            J001645.Attributes.Add("onfocus", "this.select();")
            J000145.Attributes.Add("onfocus", "this.select();")

            '後段04
            J001031.Attributes.Add("onfocus", "this.select();")
            ' From row 31 on, the row groups list J0010 to J0015 and J0017 to J0019 but no J0016
            ' box. The J0016 boxes named for rows 31 to 60 already got their handlers in the
            ' groups where they were hidden. In these rows, J0011, J0012, J0014 and J0015 are the
            ' columns the locking pass did not touch.
            J001131.Attributes.Add("onfocus", "this.select();")
            J001231.Attributes.Add("onfocus", "this.select();")
            J001331.Attributes.Add("onfocus", "this.select();")
            J001431.Attributes.Add("onfocus", "this.select();")
            J001531.Attributes.Add("onfocus", "this.select();")
            J001731.Attributes.Add("onfocus", "this.select();")
            J001831.Attributes.Add("onfocus", "this.select();")
            J001931.Attributes.Add("onfocus", "this.select();")

            ' Rows 32 to 38 start with their hidden J0001 and J0016 pair, as in the locking pass;
            ' for row 32 these are J000154 and J001654.
            J000154.Attributes.Add("onfocus", "this.select();")
            J001654.Attributes.Add("onfocus", "this.select();")
            J001032.Attributes.Add("onfocus", "this.select();")
            J001132.Attributes.Add("onfocus", "this.select();")
            J001232.Attributes.Add("onfocus", "this.select();")
            J001332.Attributes.Add("onfocus", "this.select();")
            J001432.Attributes.Add("onfocus", "this.select();")
            J001532.Attributes.Add("onfocus", "this.select();")
            J001732.Attributes.Add("onfocus", "this.select();")
            J001832.Attributes.Add("onfocus", "this.select();")
            J001932.Attributes.Add("onfocus", "this.select();")

            J000155.Attributes.Add("onfocus", "this.select();")
            J001655.Attributes.Add("onfocus", "this.select();")
            J001033.Attributes.Add("onfocus", "this.select();")
            J001133.Attributes.Add("onfocus", "this.select();")
            J001233.Attributes.Add("onfocus", "this.select();")
            J001333.Attributes.Add("onfocus", "this.select();")
            J001433.Attributes.Add("onfocus", "this.select();")
            J001533.Attributes.Add("onfocus", "this.select();")
            J001733.Attributes.Add("onfocus", "this.select();")
            J001833.Attributes.Add("onfocus", "this.select();")
            J001933.Attributes.Add("onfocus", "this.select();")

            J000156.Attributes.Add("onfocus", "this.select();")
            J001656.Attributes.Add("onfocus", "this.select();")
            J001034.Attributes.Add("onfocus", "this.select();")
            J001134.Attributes.Add("onfocus", "this.select();")
            J001234.Attributes.Add("onfocus", "this.select();")
            J001334.Attributes.Add("onfocus", "this.select();")
            J001434.Attributes.Add("onfocus", "this.select();")
            J001534.Attributes.Add("onfocus", "this.select();")
            J001734.Attributes.Add("onfocus", "this.select();")
            J001834.Attributes.Add("onfocus", "this.select();")
            J001934.Attributes.Add("onfocus", "this.select();")


            J000157.Attributes.Add("onfocus", "this.select();")
            J001657.Attributes.Add("onfocus", "this.select();")
            J001035.Attributes.Add("onfocus", "this.select();")
            J001135.Attributes.Add("onfocus", "this.select();")
            J001235.Attributes.Add("onfocus", "this.select();")
            J001335.Attributes.Add("onfocus", "this.select();")
            J001435.Attributes.Add("onfocus", "this.select();")
            J001535.Attributes.Add("onfocus", "this.select();")
            J001735.Attributes.Add("onfocus", "this.select();")
            J001835.Attributes.Add("onfocus", "this.select();")
            J001935.Attributes.Add("onfocus", "this.select();")

            J000158.Attributes.Add("onfocus", "this.select();")
            J001658.Attributes.Add("onfocus", "this.select();")
            J001036.Attributes.Add("onfocus", "this.select();")
            J001136.Attributes.Add("onfocus", "this.select();")
            J001236.Attributes.Add("onfocus", "this.select();")
            J001336.Attributes.Add("onfocus", "this.select();")
            J001436.Attributes.Add("onfocus", "this.select();")
            J001536.Attributes.Add("onfocus", "this.select();")
            J001736.Attributes.Add("onfocus", "this.select();")
            J001836.Attributes.Add("onfocus", "this.select();")
            J001936.Attributes.Add("onfocus", "this.select();")

            J000159.Attributes.Add("onfocus", "this.select();")
            J001659.Attributes.Add("onfocus", "this.select();")
            J001037.Attributes.Add("onfocus", "this.select();")
            J001137.Attributes.Add("onfocus", "this.select();")
            J001237.Attributes.Add("onfocus", "this.select();")
            J001337.Attributes.Add("onfocus", "this.select();")
            J001437.Attributes.Add("onfocus", "this.select();")
            J001537.Attributes.Add("onfocus", "this.select();")
            J001737.Attributes.Add("onfocus", "this.select();")
            J001837.Attributes.Add("onfocus", "this.select();")
            J001937.Attributes.Add("onfocus", "this.select();")

            J000160.Attributes.Add("onfocus", "this.select();")
            J001660.Attributes.Add("onfocus", "this.select();")
            J001038.Attributes.Add("onfocus", "this.select();")
            J001138.Attributes.Add("onfocus", "this.select();")
            J001238.Attributes.Add("onfocus", "this.select();")
            J001338.Attributes.Add("onfocus", "this.select();")
            J001438.Attributes.Add("onfocus", "this.select();")
            J001538.Attributes.Add("onfocus", "this.select();")
            J001738.Attributes.Add("onfocus", "this.select();")
            J001838.Attributes.Add("onfocus", "this.select();")
            J001938.Attributes.Add("onfocus", "this.select();")

            ' Rows 39 to 45 have only row columns; no J0001 box or J0016 box is handled for them
            ' in either pass.
            J001039.Attributes.Add("onfocus", "this.select();")
            J001139.Attributes.Add("onfocus", "this.select();")
            J001239.Attributes.Add("onfocus", "this.select();")
            J001339.Attributes.Add("onfocus", "this.select();")
            J001439.Attributes.Add("onfocus", "this.select();")
            J001539.Attributes.Add("onfocus", "this.select();")
            J001739.Attributes.Add("onfocus", "this.select();")
            J001839.Attributes.Add("onfocus", "this.select();")
            J001939.Attributes.Add("onfocus", "this.select();")

            J001040.Attributes.Add("onfocus", "this.select();")
            J001140.Attributes.Add("onfocus", "this.select();")
            J001240.Attributes.Add("onfocus", "this.select();")
            J001340.Attributes.Add("onfocus", "this.select();")
            J001440.Attributes.Add("onfocus", "this.select();")
            J001540.Attributes.Add("onfocus", "this.select();")
            J001740.Attributes.Add("onfocus", "this.select();")
            J001840.Attributes.Add("onfocus", "this.select();")
            J001940.Attributes.Add("onfocus", "this.select();")

            J001041.Attributes.Add("onfocus", "this.select();")
            J001141.Attributes.Add("onfocus", "this.select();")
            J001241.Attributes.Add("onfocus", "this.select();")
            J001341.Attributes.Add("onfocus", "this.select();")
            J001441.Attributes.Add("onfocus", "this.select();")
            J001541.Attributes.Add("onfocus", "this.select();")
            J001741.Attributes.Add("onfocus", "this.select();")
            J001841.Attributes.Add("onfocus", "this.select();")
            J001941.Attributes.Add("onfocus", "this.select();")

            J001042.Attributes.Add("onfocus", "this.select();")
            J001142.Attributes.Add("onfocus", "this.select();")
            J001242.Attributes.Add("onfocus", "this.select();")
            J001342.Attributes.Add("onfocus", "this.select();")
            J001442.Attributes.Add("onfocus", "this.select();")
            J001542.Attributes.Add("onfocus", "this.select();")
            J001742.Attributes.Add("onfocus", "this.select();")
            J001842.Attributes.Add("onfocus", "this.select();")
            J001942.Attributes.Add("onfocus", "this.select();")

            J001043.Attributes.Add("onfocus", "this.select();")
            J001143.Attributes.Add("onfocus", "this.select();")
            J001243.Attributes.Add("onfocus", "this.select();")
            J001343.Attributes.Add("onfocus", "this.select();")
            J001443.Attributes.Add("onfocus", "this.select();")
            J001543.Attributes.Add("onfocus", "this.select();")
            J001743.Attributes.Add("onfocus", "this.select();")
            J001843.Attributes.Add("onfocus", "this.select();")
            J001943.Attributes.Add("onfocus", "this.select();")

            J001044.Attributes.Add("onfocus", "this.select();")
            J001144.Attributes.Add("onfocus", "this.select();")
            J001244.Attributes.Add("onfocus", "this.select();")
            J001344.Attributes.Add("onfocus", "this.select();")
            J001444.Attributes.Add("onfocus", "this.select();")
            J001544.Attributes.Add("onfocus", "this.select();")
            J001744.Attributes.Add("onfocus", "this.select();")
            J001844.Attributes.Add("onfocus", "this.select();")
            J001944.Attributes.Add("onfocus", "this.select();")

            J001045.Attributes.Add("onfocus", "this.select();")
            J001145.Attributes.Add("onfocus", "this.select();")
            J001245.Attributes.Add("onfocus", "this.select();")
            J001345.Attributes.Add("onfocus", "this.select();")
            J001445.Attributes.Add("onfocus", "this.select();")
            J001545.Attributes.Add("onfocus", "this.select();")
            J001745.Attributes.Add("onfocus", "this.select();")
            J001845.Attributes.Add("onfocus", "this.select();")
            J001945.Attributes.Add("onfocus", "this.select();")

            ' The J35 handlers cover the same seven suffixes that were locked: 01 to 05, 08 and
            ' 09.
            J3501.Attributes.Add("onfocus", "this.select();")
            J3502.Attributes.Add("onfocus", "this.select();")
            J3503.Attributes.Add("onfocus", "this.select();")
            J3504.Attributes.Add("onfocus", "this.select();")
            J3505.Attributes.Add("onfocus", "this.select();")
            J3508.Attributes.Add("onfocus", "this.select();")
            J3509.Attributes.Add("onfocus", "this.select();")

            ' Rows 46 to 60 repeat the shape of row 39, with handlers on nine columns each.
            J001046.Attributes.Add("onfocus", "this.select();")
            J001146.Attributes.Add("onfocus", "this.select();")
            J001246.Attributes.Add("onfocus", "this.select();")
            J001346.Attributes.Add("onfocus", "this.select();")
            J001446.Attributes.Add("onfocus", "this.select();")
            J001546.Attributes.Add("onfocus", "this.select();")
            J001746.Attributes.Add("onfocus", "this.select();")
            J001846.Attributes.Add("onfocus", "this.select();")
            J001946.Attributes.Add("onfocus", "this.select();")

            J001047.Attributes.Add("onfocus", "this.select();")
            J001147.Attributes.Add("onfocus", "this.select();")
            J001247.Attributes.Add("onfocus", "this.select();")
            J001347.Attributes.Add("onfocus", "this.select();")
            J001447.Attributes.Add("onfocus", "this.select();")
            J001547.Attributes.Add("onfocus", "this.select();")
            J001747.Attributes.Add("onfocus", "this.select();")
            J001847.Attributes.Add("onfocus", "this.select();")
            J001947.Attributes.Add("onfocus", "this.select();")

            J001048.Attributes.Add("onfocus", "this.select();")
            J001148.Attributes.Add("onfocus", "this.select();")
            J001248.Attributes.Add("onfocus", "this.select();")
            J001348.Attributes.Add("onfocus", "this.select();")
            J001448.Attributes.Add("onfocus", "this.select();")
            J001548.Attributes.Add("onfocus", "this.select();")
            J001748.Attributes.Add("onfocus", "this.select();")
            J001848.Attributes.Add("onfocus", "this.select();")
            J001948.Attributes.Add("onfocus", "this.select();")

            J001049.Attributes.Add("onfocus", "this.select();")
            J001149.Attributes.Add("onfocus", "this.select();")
            J001249.Attributes.Add("onfocus", "this.select();")
            J001349.Attributes.Add("onfocus", "this.select();")
            J001449.Attributes.Add("onfocus", "this.select();")
            J001549.Attributes.Add("onfocus", "this.select();")
            J001749.Attributes.Add("onfocus", "this.select();")
            J001849.Attributes.Add("onfocus", "this.select();")
            J001949.Attributes.Add("onfocus", "this.select();")

            J001050.Attributes.Add("onfocus", "this.select();")
            J001150.Attributes.Add("onfocus", "this.select();")
            J001250.Attributes.Add("onfocus", "this.select();")
            J001350.Attributes.Add("onfocus", "this.select();")
            J001450.Attributes.Add("onfocus", "this.select();")
            J001550.Attributes.Add("onfocus", "this.select();")
            J001750.Attributes.Add("onfocus", "this.select();")
            J001850.Attributes.Add("onfocus", "this.select();")
            J001950.Attributes.Add("onfocus", "this.select();")

            J001051.Attributes.Add("onfocus", "this.select();")
            J001151.Attributes.Add("onfocus", "this.select();")
            J001251.Attributes.Add("onfocus", "this.select();")
            J001351.Attributes.Add("onfocus", "this.select();")
            J001451.Attributes.Add("onfocus", "this.select();")
            J001551.Attributes.Add("onfocus", "this.select();")
            J001751.Attributes.Add("onfocus", "this.select();")
            J001851.Attributes.Add("onfocus", "this.select();")
            J001951.Attributes.Add("onfocus", "this.select();")

            J001052.Attributes.Add("onfocus", "this.select();")
            J001152.Attributes.Add("onfocus", "this.select();")
            J001252.Attributes.Add("onfocus", "this.select();")
            J001352.Attributes.Add("onfocus", "this.select();")
            J001452.Attributes.Add("onfocus", "this.select();")
            J001552.Attributes.Add("onfocus", "this.select();")
            J001752.Attributes.Add("onfocus", "this.select();")
            J001852.Attributes.Add("onfocus", "this.select();")
            J001952.Attributes.Add("onfocus", "this.select();")

            J001053.Attributes.Add("onfocus", "this.select();")
            J001153.Attributes.Add("onfocus", "this.select();")
            J001253.Attributes.Add("onfocus", "this.select();")
            J001353.Attributes.Add("onfocus", "this.select();")
            J001453.Attributes.Add("onfocus", "this.select();")
            J001553.Attributes.Add("onfocus", "this.select();")
            J001753.Attributes.Add("onfocus", "this.select();")
            J001853.Attributes.Add("onfocus", "this.select();")
            J001953.Attributes.Add("onfocus", "this.select();")

            J001054.Attributes.Add("onfocus", "this.select();")
            J001154.Attributes.Add("onfocus", "this.select();")
            J001254.Attributes.Add("onfocus", "this.select();")
            J001354.Attributes.Add("onfocus", "this.select();")
            J001454.Attributes.Add("onfocus", "this.select();")
            J001554.Attributes.Add("onfocus", "this.select();")
            J001754.Attributes.Add("onfocus", "this.select();")
            J001854.Attributes.Add("onfocus", "this.select();")
            J001954.Attributes.Add("onfocus", "this.select();")

            J001055.Attributes.Add("onfocus", "this.select();")
            J001155.Attributes.Add("onfocus", "this.select();")
            J001255.Attributes.Add("onfocus", "this.select();")
            J001355.Attributes.Add("onfocus", "this.select();")
            J001455.Attributes.Add("onfocus", "this.select();")
            J001555.Attributes.Add("onfocus", "this.select();")
            J001755.Attributes.Add("onfocus", "this.select();")
            J001855.Attributes.Add("onfocus", "this.select();")
            J001955.Attributes.Add("onfocus", "this.select();")

            J001056.Attributes.Add("onfocus", "this.select();")
            J001156.Attributes.Add("onfocus", "this.select();")
            J001256.Attributes.Add("onfocus", "this.select();")
            J001356.Attributes.Add("onfocus", "this.select();")
            J001456.Attributes.Add("onfocus", "this.select();")
            J001556.Attributes.Add("onfocus", "this.select();")
            J001756.Attributes.Add("onfocus", "this.select();")
            J001856.Attributes.Add("onfocus", "this.select();")
            J001956.Attributes.Add("onfocus", "this.select();")

            J001057.Attributes.Add("onfocus", "this.select();")
            J001157.Attributes.Add("onfocus", "this.select();")
            J001257.Attributes.Add("onfocus", "this.select();")
            J001357.Attributes.Add("onfocus", "this.select();")
            J001457.Attributes.Add("onfocus", "this.select();")
            J001557.Attributes.Add("onfocus", "this.select();")
            J001757.Attributes.Add("onfocus", "this.select();")
            J001857.Attributes.Add("onfocus", "this.select();")
            J001957.Attributes.Add("onfocus", "this.select();")

            J001058.Attributes.Add("onfocus", "this.select();")
            J001158.Attributes.Add("onfocus", "this.select();")
            J001258.Attributes.Add("onfocus", "this.select();")
            J001358.Attributes.Add("onfocus", "this.select();")
            J001458.Attributes.Add("onfocus", "this.select();")
            J001558.Attributes.Add("onfocus", "this.select();")
            J001758.Attributes.Add("onfocus", "this.select();")
            J001858.Attributes.Add("onfocus", "this.select();")
            J001958.Attributes.Add("onfocus", "this.select();")

            J001059.Attributes.Add("onfocus", "this.select();")
            J001159.Attributes.Add("onfocus", "this.select();")
            J001259.Attributes.Add("onfocus", "this.select();")
            J001359.Attributes.Add("onfocus", "this.select();")
            J001459.Attributes.Add("onfocus", "this.select();")
            J001559.Attributes.Add("onfocus", "this.select();")
            J001759.Attributes.Add("onfocus", "this.select();")
            J001859.Attributes.Add("onfocus", "this.select();")
            J001959.Attributes.Add("onfocus", "this.select();")

            J001060.Attributes.Add("onfocus", "this.select();")
            J001160.Attributes.Add("onfocus", "this.select();")
            J001260.Attributes.Add("onfocus", "this.select();")
            J001360.Attributes.Add("onfocus", "this.select();")
            J001460.Attributes.Add("onfocus", "this.select();")
            J001560.Attributes.Add("onfocus", "this.select();")
            J001760.Attributes.Add("onfocus", "this.select();")
            J001860.Attributes.Add("onfocus", "this.select();")
            J001960.Attributes.Add("onfocus", "this.select();")
            ' The J45 handlers follow row 60 without a separating line and cover the same seven
            ' suffixes as J35.
            J4501.Attributes.Add("onfocus", "this.select();")
            J4502.Attributes.Add("onfocus", "this.select();")
            J4503.Attributes.Add("onfocus", "this.select();")
            J4504.Attributes.Add("onfocus", "this.select();")
            J4505.Attributes.Add("onfocus", "this.select();")
            J4508.Attributes.Add("onfocus", "this.select();")
            ' When the focus search at the end of Page_Load calls Focus on a box, the page emits a
            ' script that focuses that box once it has loaded in the browser. If the box received
            ' a handler in this block, the focus event runs it and the box's text starts out
            ' selected, so the first keystroke replaces the value that was loaded.
            J4509.Attributes.Add("onfocus", "this.select();")


            ' Text037 was hidden at the end of the locking pass, so this handler only renders if
            ' the box is shown again.
            Text037.Attributes.Add("onfocus", "this.select();")

            '明細エリア終了

            '画面収まらないため暫定
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            ' NENDO gets its era-year text and is then hidden, so it renders nothing. The heading
            ' below carries the year instead: it is built with GetWarekiR and followed by two
            ' U+3000 ideographic spaces before the title.
            NENDO.Visible = False

            '40年度終了のため「平成40年」となるため「R」を追加 add 2019/02/07
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度" & ChrW(&H3000) & ChrW(&H3000) & "療養給付費負担（補助）金対象給付費算出表（内訳表）"

            '保険者コード表示
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' TCD.Text must be set before this line because the filter is built from it.
            ' Prefecture 1 gives the text "01" and the filter TCD = 01; the padded text goes into
            ' the condition unquoted.
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            ' For non-negative values, the "00" and "000" formats give the same digits as "d2" and
            ' "d3" in gchkkey, so the codes shown match the key parts.
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The insurer lookup works the same way: 5 becomes "005" and the filter reads HCD =
            ' 005.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            'データセット
            Call Data_Set()

            'ベースページのクラス名を問わず、テキストボックスにフォーカスを設定
            For Each ctl In Me.Page.Controls
                ' Only two levels are searched: the page's direct children and their direct
                ' children. A TextBox nested deeper, for example inside a table, panel or content
                ' placeholder, is never reached. The match is on the exact type name, so a class
                ' derived from TextBox does not qualify. Control.Visible is False whenever any
                ' parent is hidden, so a box inside a hidden container is skipped too. The search
                ' runs after Data_Set, so the visibility and read-only state that Data_Set leaves
                ' behind is what counts.
                For Each item In ctl.Controls
                    ' The type test comes first with AndAlso, so Visible and ReadOnly are only
                    ' read from a TextBox. The members are resolved at run time on untyped
                    ' references, so a control without ReadOnly would raise an error if that order
                    ' were reversed. Inside the parentheses, And evaluates both sides, which works
                    ' because both properties exist on TextBox.
                    If item.GetType().ToString() = "System.Web.UI.WebControls.TextBox" AndAlso (item.Visible = True And item.ReadOnly = False) Then
                        'J007019FZ画.aspxのVisible="False" ReadOnly="false"でデータセットすると勝手にVisible=Trueになってしまう。
                        item.Focus()
                        ' Exit For leaves only the inner loop. The outer loop goes on to the next
                        ' top-level control and can call Focus again there. Focus records a single
                        ' control for the page, so a later call replaces an earlier one.
                        Exit For
                    End If
                Next
            Next

        End If
    End Sub
End Class
