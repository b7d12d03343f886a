' Code-behind for an entry screen that shows and saves one record, keyed by fiscal year, month,
' prefecture code, insurer code and division, all read from the Session("Param") object. On the
' first request, Page_Load sets up the buttons, read-only fields, visibility and header text, then
' calls Data_Set. Data_Set reads the record and, if none exists, calls Data_Insert and reads
' again, so the screen always starts from a stored row. Data_Update stamps a new timestamp into
' gupdchk and runs two updates in one transaction. It writes gupdchk to Session("UpdChk") only
' after commit, and Page_Load restores it from there on each request.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Math
Imports System.Data.Odbc

Imports System.Web.UI.WebControls
Imports iTextSharp.text               'PDF化に必要
Imports iTextSharp.text.pdf           'PDF化に必要
Imports iTextSharp.text.html          'PDF化に必要
Imports iTextSharp.text.html.simpleparser 'PDF化に必要
Imports System.Web.UI
Partial Public Class GB0画91
    Inherits System.Web.UI.Page

    '*****************************************************************************************
    '　機能：ページ・ロードの処理をする
    '　引数：（I ) sender As System.Object
    '　　　：（I ) e As System.EventArgs
    '　戻値：なし
    '*****************************************************************************************
    Protected Sub Page_Load(ByVal sender As Object, _
                            ByVal e As System.EventArgs) Handles Me.Load
        ' Without Session("Param") none of the key fields below can be filled, so the user is sent
        ' to the login page in timeout mode; Response.Redirect with one argument ends the current
        ' response.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' Every request, postbacks included, copies these values from the session into the
            ' page fields, so the key and flags are current before any event handler runs.
            pm = Session("Param")
        End If
        '引き渡しデータの取得
        guserid = pm.guserid

        ' These four values make up the record key used by the SQL builders and by gchkkey below;
        ' changing one changes which row the screen reads and updates.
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

        ' Builds a 17-character key when each number fits its padding. Example: fiscal year
        ' 2023-04-01, month 2023-05, prefecture 1, insurer 5, division 3 give "2023" + "202305" +
        ' "01" + "005" + "03" = "20232023050100503".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + _
                  gﾈﾝｹﾞﾂ.ToString("yyyyMM") + _
                  gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + _
                  gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + _
                  gdiv.ToString("d2")

        '排他制御 排他キーのセッション復元
        If Not (Session("UpdChk") Is Nothing) Then
            ' Restores the stamp array that Data_Update stored after its last commit, so the value
            ' survives between postbacks.
            gupdchk = Session("UpdChk")
        End If

        ' Setup and loading run only on the first request; on postbacks the controls keep their
        ' posted values, and Data_Set does not overwrite what the user typed.
        If Not IsPostBack Then
            '確認ダイアログ
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            転記ボタン.OnClientClick = "return confirm('「水色項目」のデータ転記を行います。よろしいですか？');"

            '連打対策
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                転記ボタン.Visible = False

                戻るボタン.OnClientClick = ""
            End If

            様式名.Text = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "様式２（市町村）", "様式８（市町村）")

            ' NENDO and TUKI are hidden but still filled with dates further down, so they carry
            ' the year and month as text on the page.
            NENDO.Visible = False
            TUKI.Visible = False

            '集計表の初期表示
            集計表.Text = "集計表"
            前月.Visible = False


            ' These boxes are locked before Data_Set fills them; the focus search at the end
            ' checks ReadOnly, so it never picks one of them.
            B21.ReadOnly = True
            B232.ReadOnly = True     '(2)再掲/うち退職
            B187.ReadOnly = True     '(2)再掲/うち一般
            B74.ReadOnly = True  '準要保護

            B22.ReadOnly = True
            B234.ReadOnly = True  '(2)再掲/うち退職
            B189.ReadOnly = True  '(2)再掲/うち一般
            エラー数.ReadOnly = True
            エラー数.Visible = False

            B23.ReadOnly = True
            B235.ReadOnly = True
            B190.ReadOnly = True
            B80.ReadOnly = True

            B81.ReadOnly = True

            ' Locked like the boxes above; their values come only from the loaded record.
            B297.ReadOnly = True
            B299.ReadOnly = True

            B83.ReadOnly = True
            B85.ReadOnly = True

            B309.ReadOnly = True

            B300.ReadOnly = True      '考慮　2018/8/15
            B303.ReadOnly = True
            B304.ReadOnly = True
            B312.ReadOnly = True
            B320.ReadOnly = True
            B314.ReadOnly = True
            B321.ReadOnly = True
            B323.ReadOnly = True

            B316.ReadOnly = True      '考慮　2018/8/15

            B226.ReadOnly = True
            B244.ReadOnly = True
            B229.ReadOnly = True
            B256.ReadOnly = True
            B260.ReadOnly = True
            B257.ReadOnly = True

            B40.ReadOnly = True
            B95.ReadOnly = True
            B41.ReadOnly = True
            B42.ReadOnly = True
            B43.ReadOnly = True

            ''結果集計部分
            B100.ReadOnly = True
            ' The summary-result boxes are locked the same way, so the user cannot type into them.
            B106.ReadOnly = True
            B108.ReadOnly = True
            B109.ReadOnly = True
            B110.ReadOnly = True
            B111.ReadOnly = True
            B112.ReadOnly = True
            B113.ReadOnly = True
            B118.ReadOnly = True
            B123.ReadOnly = True
            B128.ReadOnly = True
            B133.ReadOnly = True
            B138.ReadOnly = True

            B282.ReadOnly = True


            B163.ReadOnly = True

            B143.ReadOnly = True

            ' The three rate boxes are locked here and are hidden below for insurer codes outside
            ' 1 to 887.
            B率1.ReadOnly = True
            B率2.ReadOnly = True
            B率3.ReadOnly = True

            エラー表示.ReadOnly = True
            エラー表示.Visible = False

            ' Insurer codes 1 to 887 hide the 集計表 box; any other code keeps it and hides the rate
            ' and YB7 to YB9 boxes instead. The same range test also chooses the form title and
            ' the 番1 to 番5 labels, so a change to the range must be made in every place.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then               '依頼内容No"018"による保険者番号指定
                集計表.Visible = False         '集計表　row.39
            Else
                B率1.Visible = False
                B率2.Visible = False
                B率3.Visible = False

                ' Hidden controls are not rendered, and the focus search skips them because it
                ' tests Visible.
                YB7_1.Visible = False      'B98:     ▲転出者
                YB7_2.Visible = False   '▲転出者(再掲)：480表No.212混在
                YB8_1.Visible = False      'B99:     ▲死亡

                YB8_2.Visible = False      'B100:     ▲死亡(再掲)：480表No.212混在

                YB9_1.Visible = False      '★年度末新規適用
            End If

            エラー表示.Visible = False

            '値の印字
            様式名.Attributes.Add("onfocus", "this.select();")
            ' Selecting all text on focus lets a typed value replace the old one instead of adding
            ' to it; this is repeated for each input box below.
            NENDO.Attributes.Add("onfocus", "this.select();")
            TUKI.Attributes.Add("onfocus", "this.select();")
            集計表.Attributes.Add("onfocus", "this.select();")
            年月.Attributes.Add("onfocus", "this.select();")
            前月.Attributes.Add("onfocus", "this.select();")

            ' Editable input boxes get the same select-on-focus behaviour as the read-only ones.
            B174.Attributes.Add("onfocus", "this.select();")
            B71.Attributes.Add("onfocus", "this.select();")
            B220.Attributes.Add("onfocus", "this.select();")
            B231.Attributes.Add("onfocus", "this.select();")

            B72.Attributes.Add("onfocus", "this.select();")
            B175.Attributes.Add("onfocus", "this.select();")
            B186.Attributes.Add("onfocus", "this.select();")
            B73.Attributes.Add("onfocus", "this.select();")
            B21.Attributes.Add("onfocus", "this.select();")
            B232.Attributes.Add("onfocus", "this.select();")
            B187.Attributes.Add("onfocus", "this.select();")
            B74.Attributes.Add("onfocus", "this.select();")
            B176.Attributes.Add("onfocus", "this.select();")
            B75.Attributes.Add("onfocus", "this.select();")
            B221.Attributes.Add("onfocus", "this.select();")
            B233.Attributes.Add("onfocus", "this.select();")
            B246.Attributes.Add("onfocus", "this.select();")

            B177.Attributes.Add("onfocus", "this.select();")
            B188.Attributes.Add("onfocus", "this.select();")
            B152.Attributes.Add("onfocus", "this.select();")
            B22.Attributes.Add("onfocus", "this.select();")
            B234.Attributes.Add("onfocus", "this.select();")
            B189.Attributes.Add("onfocus", "this.select();")
            B154.Attributes.Add("onfocus", "this.select();")
            エラー数.Attributes.Add("onfocus", "this.select();")
            B23.Attributes.Add("onfocus", "this.select();")
            B235.Attributes.Add("onfocus", "this.select();")
            B190.Attributes.Add("onfocus", "this.select();")
            B77.Attributes.Add("onfocus", "this.select();")
            B30.Attributes.Add("onfocus", "this.select();")
            B78.Attributes.Add("onfocus", "this.select();")
            B293.Attributes.Add("onfocus", "this.select();")
            B79.Attributes.Add("onfocus", "this.select();")
            B294.Attributes.Add("onfocus", "this.select();")
            B80.Attributes.Add("onfocus", "this.select();")
            B295.Attributes.Add("onfocus", "this.select();")
            B305.Attributes.Add("onfocus", "this.select();")
            B296.Attributes.Add("onfocus", "this.select();")
            B306.Attributes.Add("onfocus", "this.select();")
            B473.Attributes.Add("onfocus", "this.select();")
            B474.Attributes.Add("onfocus", "this.select();")
            B475.Attributes.Add("onfocus", "this.select();")
            B81.Attributes.Add("onfocus", "this.select();")
            B297.Attributes.Add("onfocus", "this.select();")
            B82.Attributes.Add("onfocus", "this.select();")
            B298.Attributes.Add("onfocus", "this.select();")
            B247.Attributes.Add("onfocus", "this.select();")
            B207.Attributes.Add("onfocus", "this.select();")
            B156.Attributes.Add("onfocus", "this.select();")
            B299.Attributes.Add("onfocus", "this.select();")
            B83.Attributes.Add("onfocus", "this.select();")
            B33.Attributes.Add("onfocus", "this.select();")
            B84.Attributes.Add("onfocus", "this.select();")
            B208.Attributes.Add("onfocus", "this.select();")
            B301.Attributes.Add("onfocus", "this.select();")
            B210.Attributes.Add("onfocus", "this.select();")

            B85.Attributes.Add("onfocus", "this.select();")
            B209.Attributes.Add("onfocus", "this.select();")
            B302.Attributes.Add("onfocus", "this.select();")
            B211.Attributes.Add("onfocus", "this.select();")
            B307.Attributes.Add("onfocus", "this.select();")
            YB4_2.Attributes.Add("onfocus", "this.select();")
            B308.Attributes.Add("onfocus", "this.select();")
            YB5_2.Attributes.Add("onfocus", "this.select();")
            B309.Attributes.Add("onfocus", "this.select();")
            YB6_2.Attributes.Add("onfocus", "this.select();")
            B310.Attributes.Add("onfocus", "this.select();")
            B318.Attributes.Add("onfocus", "this.select();")
            B35.Attributes.Add("onfocus", "this.select();")
            B311.Attributes.Add("onfocus", "this.select();")
            B319.Attributes.Add("onfocus", "this.select();")

            B300.Attributes.Add("onfocus", "this.select();")
            B303.Attributes.Add("onfocus", "this.select();")
            B304.Attributes.Add("onfocus", "this.select();")
            B312.Attributes.Add("onfocus", "this.select();")
            B320.Attributes.Add("onfocus", "this.select();")


            B37.Attributes.Add("onfocus", "this.select();")
            B313.Attributes.Add("onfocus", "this.select();")
            B322.Attributes.Add("onfocus", "this.select();")
            B314.Attributes.Add("onfocus", "this.select();")
            B321.Attributes.Add("onfocus", "this.select();")

            B323.Attributes.Add("onfocus", "this.select();")
            B39.Attributes.Add("onfocus", "this.select();")
            B315.Attributes.Add("onfocus", "this.select();")
            B90.Attributes.Add("onfocus", "this.select();")
            B254.Attributes.Add("onfocus", "this.select();")
            B255.Attributes.Add("onfocus", "this.select();")
            B316.Attributes.Add("onfocus", "this.select();")
            B317.Attributes.Add("onfocus", "this.select();")
            B91.Attributes.Add("onfocus", "this.select();")
            B93.Attributes.Add("onfocus", "this.select();")
            B259.Attributes.Add("onfocus", "this.select();")
            B201.Attributes.Add("onfocus", "this.select();")
            B226.Attributes.Add("onfocus", "this.select();")
            B244.Attributes.Add("onfocus", "this.select();")
            B229.Attributes.Add("onfocus", "this.select();")
            B256.Attributes.Add("onfocus", "this.select();")

            B260.Attributes.Add("onfocus", "this.select();")
            B257.Attributes.Add("onfocus", "this.select();")
            B36.Attributes.Add("onfocus", "this.select();")
            B185.Attributes.Add("onfocus", "this.select();")
            B38.Attributes.Add("onfocus", "this.select();")
            B94.Attributes.Add("onfocus", "this.select();")
            B40.Attributes.Add("onfocus", "this.select();")
            B92.Attributes.Add("onfocus", "this.select();")

            B325.Attributes.Add("onfocus", "this.select();")
            B95.Attributes.Add("onfocus", "this.select();")
            B41.Attributes.Add("onfocus", "this.select();")
            B42.Attributes.Add("onfocus", "this.select();")
            B43.Attributes.Add("onfocus", "this.select();")
            B44.Attributes.Add("onfocus", "this.select();")
            B96.Attributes.Add("onfocus", "this.select();")
            B97.Attributes.Add("onfocus", "this.select();")
            B98.Attributes.Add("onfocus", "this.select();")
            B99.Attributes.Add("onfocus", "this.select();")

            '赤のB列 集計結果部分の計算式  
            B100.Attributes.Add("onfocus", "this.select();")
            ' The summary boxes get the handler too, so a locked value is still fully selected
            ' when clicked, which makes it easy to copy.
            B101.Attributes.Add("onfocus", "this.select();")
            B102.Attributes.Add("onfocus", "this.select();")
            B103.Attributes.Add("onfocus", "this.select();")
            B104.Attributes.Add("onfocus", "this.select();")
            B105.Attributes.Add("onfocus", "this.select();")
            B106.Attributes.Add("onfocus", "this.select();")
            B107.Attributes.Add("onfocus", "this.select();")
            B108.Attributes.Add("onfocus", "this.select();")
            B109.Attributes.Add("onfocus", "this.select();")
            B110.Attributes.Add("onfocus", "this.select();")
            B111.Attributes.Add("onfocus", "this.select();")
            B112.Attributes.Add("onfocus", "this.select();")
            B113.Attributes.Add("onfocus", "this.select();")
            B114.Attributes.Add("onfocus", "this.select();")
            B115.Attributes.Add("onfocus", "this.select();")
            B116.Attributes.Add("onfocus", "this.select();")
            B117.Attributes.Add("onfocus", "this.select();")

            B118.Attributes.Add("onfocus", "this.select();")
            B119.Attributes.Add("onfocus", "this.select();")
            B120.Attributes.Add("onfocus", "this.select();")
            B121.Attributes.Add("onfocus", "this.select();")
            B122.Attributes.Add("onfocus", "this.select();")
            B123.Attributes.Add("onfocus", "this.select();")
            B124.Attributes.Add("onfocus", "this.select();")
            B125.Attributes.Add("onfocus", "this.select();")
            B126.Attributes.Add("onfocus", "this.select();")
            B127.Attributes.Add("onfocus", "this.select();")

            B128.Attributes.Add("onfocus", "this.select();")
            B129.Attributes.Add("onfocus", "this.select();")
            B130.Attributes.Add("onfocus", "this.select();")
            B131.Attributes.Add("onfocus", "this.select();")
            B132.Attributes.Add("onfocus", "this.select();")
            B133.Attributes.Add("onfocus", "this.select();")
            B134.Attributes.Add("onfocus", "this.select();")
            B135.Attributes.Add("onfocus", "this.select();")
            B136.Attributes.Add("onfocus", "this.select();")
            B137.Attributes.Add("onfocus", "this.select();")
            B138.Attributes.Add("onfocus", "this.select();")

            B278.Attributes.Add("onfocus", "this.select();")
            B279.Attributes.Add("onfocus", "this.select();")
            B280.Attributes.Add("onfocus", "this.select();")
            B281.Attributes.Add("onfocus", "this.select();")
            B282.Attributes.Add("onfocus", "this.select();")

            B159.Attributes.Add("onfocus", "this.select();")
            B160.Attributes.Add("onfocus", "this.select();")
            B161.Attributes.Add("onfocus", "this.select();")
            B162.Attributes.Add("onfocus", "this.select();")
            B163.Attributes.Add("onfocus", "this.select();")

            B139.Attributes.Add("onfocus", "this.select();")
            B140.Attributes.Add("onfocus", "this.select();")
            B141.Attributes.Add("onfocus", "this.select();")
            B142.Attributes.Add("onfocus", "this.select();")
            B143.Attributes.Add("onfocus", "this.select();")

            B率1.Attributes.Add("onfocus", "this.select();")
            B率2.Attributes.Add("onfocus", "this.select();")
            B率3.Attributes.Add("onfocus", "this.select();")

            ' These YB boxes get the handler even when they were hidden above; the attribute has
            ' no effect on a control that is not rendered.
            YB7_1.Attributes.Add("onfocus", "this.select();")   '▲転出者  '999:標準入力以外
            YB7_2.Attributes.Add("onfocus", "this.select();")
            YB8_1.Attributes.Add("onfocus", "this.select();")
            YB8_2.Attributes.Add("onfocus", "this.select();")   '▲死亡(再掲)：480表No.212混在
            YB9_1.Attributes.Add("onfocus", "this.select();")   '★年度末新規適用

            備考01.Attributes.Add("onfocus", "this.select();")

            備考02.Attributes.Add("onfocus", "this.select();")

            備考03.Attributes.Add("onfocus", "this.select();")

            エラー表示.Attributes.Add("onfocus", "this.select();")

            ' The code and name boxes in the header behave the same way on focus.
            TCD.Attributes.Add("onfocus", "this.select();")
            TNM.Attributes.Add("onfocus", "this.select();")
            HCD.Attributes.Add("onfocus", "this.select();")
            HNM.Attributes.Add("onfocus", "this.select();")


            年月.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度" _
                        + "　：　" + _
                        cm.GetWareki(gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) + "年" + _
                        gﾈﾝｹﾞﾂ.ToString("M月")

            ' Zero-padded codes, e.g. prefecture 7 becomes "07" and insurer 5 becomes "005"; these
            ' texts then go into the lookup conditions below.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The name is looked up with a condition built from the padded prefecture code text,
            ' e.g. "TCD = 07".
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            ' Insurer names are looked up by both codes together, e.g. "HCD = 005 and TCD = 07",
            ' because the same insurer code can appear under more than one prefecture.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")


            ' Dates are written as "yyyy/MM/dd", e.g. 2023/04/01 for the fiscal year and
            ' 2023/05/01 for the month.
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            TUKI.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM/dd")
            前月.Text = gﾈﾝｹﾞﾂ.AddMonths(-1).ToString("yyyy/MM/dd")

            番1.Text = If(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "#YB7-1", "")
            番2.Text = If(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "#YB7-2", "")
            番3.Text = If(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "#YB8-1", "")
            番4.Text = If(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "#YB8-2", "")
            番5.Text = If(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "#YB9-1", "")


            '編集項目の表示
            Data_Set()

            ' Walks the page's top-level controls and their direct children to find a text box for
            ' the initial focus; deeper nested controls are not visited.
            For Each wc In Me.Page.Controls()
                For Each cc In wc.Controls
                    ' The type is compared by its full name as text, so subclasses of TextBox do
                    ' not match.
                    If cc.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        'テキストボックスがVisible（表示）で更新可能ならフォーカスセット
                        If cc.Visible = True And cc.ReadOnly = False Then
                            ' Only a box that is both visible and editable gets focus; the locked
                            ' and hidden ones set up above are passed over.
                            cc.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next
        End If

    End Sub
    '*****************************************************************************************
    '　機能：表示内容をセットする
    '　引数：なし
    '  　戻値：I=True/U=False
    '*****************************************************************************************
    Private Function Data_Set() As Boolean

        ' dr starts as Nothing so that the Catch block can tell whether a reader was ever opened.
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim odbc As New OdbcDbIf
        Dim IsConnect As Boolean = False
        ' The result stays False unless every step up to the end of the Try block succeeds.
        Data_Set = False
        '１．ＳＱＬ作成
        strSQL = Sql_Select_Set()

        ' IsConnect is set only after Connect returns, so a failed connection is not disconnected
        ' in the Catch block.
        Try
            '２．データベース接続
            odbc.Connect("kokuho", "kokuho", "kokuho", -1)
            IsConnect = True
            '３．ＳＱＬ実行
            dr = odbc.ExecuteSql2(strSQL, -1)

            ' Only the first row is shown; any later rows are ignored.
            If dr.HasRows() Then
                '４．取得データを表示
                dr.Read()
                Gamen_Set(dr)
            Else
                'データが無い
                dr.Close()
                ' The reader is closed before Data_Insert opens its own connection and transaction
                ' to create the missing row.
                Data_Insert()

                '１．ＳＱＬ作成
                strSQL = Sql_Select_Set()
                ' After the insert the same SELECT runs again on this connection; if the insert
                ' failed and still no row exists, nothing is shown but Data_Set still returns
                ' True.
                dr = odbc.ExecuteSql2(strSQL, -1)
                If dr.HasRows() Then
                    '４．取得データを表示
                    dr.Read()
                    Gamen_Set(dr)
                End If
            End If
            '８．後処理
            odbc.Disconnect()
            ' The reader is disposed after the connection is closed; in the Catch block it is
            ' disposed first.
            dr.Dispose()
            Data_Set = True
        Catch ex As Exception
            ' Disposes whichever reader was open when the error happened, either the first or the
            ' second one.
            If Not (dr Is Nothing) Then
                dr.Dispose()
            End If
            ' Disconnects only if Connect succeeded, because IsConnect is set right after it.
            If IsConnect Then
                odbc.Disconnect()
            End If
            ' The error is reported with the method name and the exception text, and the function
            ' returns False.
            JMsgBox("Data_Set", ex.Message)
        End Try
    End Function
    '*****************************************************************************************
    '　機能：INSERTデータをセットする
    '　引数：なし
    '  　戻値：I=True/U=False
    '*****************************************************************************************
    Private Function Data_Insert() As Boolean

        ' Uses its own connection, separate from the one held open by Data_Set while this runs.
        Dim strSQL As String = ""
        Dim odbc As New OdbcDbIf
        Dim IsBegin As Boolean = False

        ' Returns True only after commit and disconnect have both succeeded.
        Data_Insert = False

        'データ項目SQLセット
        Dim prm As Object() = Nothing
        ' prm starts as Nothing and is passed to the builder before either statement runs; both
        ' executions below use this same variable.
        strSQL = Sql_Insert_Set_01(prm)
        ' Both insert parts run inside one transaction, so they are committed or rolled back
        ' together.
        Try
            '２．データベース接続
            odbc.Connect("kokuho", "kokuho", "kokuho", -1)
            ' IsBegin is set right after Connect and before BeginTransaction, so the Catch block
            ' rolls back and disconnects whenever the connection was opened.
            IsBegin = True
            'トランザクション開始
            odbc.BeginTransaction()
            '３．ＳＱＬ実行（Insert)
            odbc.ExecuteParam(strSQL, prm)
            ' The second builder is called only after the first statement has run, and its result
            ' is executed at once with prm as its parameters.
            odbc.ExecuteParam(Sql_Insert_Set_02(prm), prm)
            'コミット
            odbc.CommitTransaction()
            '１０．後処理
            odbc.Disconnect()
            ' Success is recorded only after commit and disconnect.
            Data_Insert = True

        Catch ex As Exception
            If IsBegin Then
                odbc.RollbackTransaction()
                odbc.Disconnect()
            End If
            ' Any failure, including a duplicate row created by another session, shows this fixed
            ' message rather than the exception text.
            JMsgBox("Data_Insert", "他のユーザが処理しました。メニューに戻ってください。")
        End Try

    End Function
    '*****************************************************************************************
    '　機能：UPDATEデータ項目をセットする
    '　引数：なし
    '　戻値：正常=True/異常=False
    '*****************************************************************************************
    Private Function Data_Update() As Boolean
        Dim strSQL As String = ""
        Dim odbc As New OdbcDbIf
        Dim IsBegin As Boolean = False

        'データ項目SQLセット
        Dim tm As DateTime = DateTime.Now
        ' DateTime.Now is read once into tm, so the date-time part and the millisecond part come
        ' from the same instant.
        gupdchk(0) = tm.ToString("yyyy/MM/dd HH:mm:ss") & tm.Millisecond.ToString("000")
        ' The stamp is "yyyy/MM/dd HH:mm:ss" (19 characters) followed by the millisecond with
        ' zero padding to 3 digits, then cut to 20 characters, so the tenths digit survives:
        ' 7 ms and 45 ms end in "0", 750 ms ends in "7". The cut never fails because three
        ' digits are always appended.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        ' Set only after the stamp is built; the function returns False unless the whole
        ' transaction commits.
        Data_Update = False

        Try
            '２．データベース接続
            odbc.Connect("kokuho", "kokuho", "kokuho", -1)
            ' As in Data_Insert, IsBegin is set before the transaction starts, so a failed
            ' BeginTransaction is still rolled back and disconnected.
            IsBegin = True
            'トランザクション開始
            odbc.BeginTransaction()
            '３．ＳＱＬ実行（UPDATE)
            '更新SQL作成
            Dim prm As Object() = Nothing
            ' prm starts as Nothing and is passed to the builder, then used to execute the
            ' statement it returns.
            strSQL = Sql_Update_Set_01(prm)
            ' Zero affected rows is treated as a change by another session: the exception sends
            ' control to the rollback, so neither update is kept.
            If odbc.ExecuteParam(strSQL, prm).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            '更新SQL作成
            strSQL = Sql_Update_Set_02()
            ' The second update must also touch at least one row; if it returns 0, the first
            ' update is rolled back too.
            If odbc.ExecuteSql5(strSQL, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            'コミット
            odbc.CommitTransaction()
            '１０．後処理
            odbc.Disconnect()
            '排他制御 排他キーのセッション書き込み
            gupdchk(1) = gupdchk(0)
            ' Slots 1 and 2 are set to the new stamp only after commit, so a failed update leaves
            ' the earlier values in place.
            gupdchk(2) = gupdchk(0)
            ' Stores the array in the session, where Page_Load reads it back on the next request.
            Session("UpdChk") = gupdchk
            Data_Update = True

        Catch ex As Exception
            If IsBegin Then
                odbc.RollbackTransaction()
                odbc.Disconnect()
            End If
            ' Shows the message built in the Try block or the exception text; the function returns
            ' False and the session stamp is left unchanged.
            JMsgBox("Data_Updatet", ex.Message)
        End Try
    End Function

End Class
