' Prepares a data-entry page for one fiscal year, month, prefecture number, insurer number and
' division, all taken from a parameter object kept in Session. On the first request Page_Load
' makes many fields read-only, adds select-on-focus handlers, fills the heading and name lookups,
' and calls Data_Set. Data_Set reads the record and, when none exists, calls Data_Insert to create
' it in a transaction of five inserts and then reads it again. Data_Update writes the page back in
' one transaction of five statements, treating any statement that touches nothing as another
' user's change, and on success stores the gupdchk stamps in Session under UpdChk. Exceptions
' inside the database methods are caught and passed to JMsgBox instead of propagating.
Option Explicit On
Imports System
Imports System.Web.UI.WebControls.WebControl
Imports System.Data
Imports System.Data.SqlClient

Imports System.Math

Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.OleDb
Imports System.Data.Odbc

Partial Public Class GC0画61
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Runs on every request. The parameter copies and the check key are refreshed each time, but
    ''' control setup, headings, lookups, Data_Set and the focus search happen only on the first,
    ''' non-postback request. Insurer numbers 1 to 887 select 様式３ and hide 集計表; all others select
    ''' 様式９. 診療月 goes back three months for insurers 1 to 299, 999 or 0, and two months otherwise,
    ''' because And binds tighter than Or. With a June month, insurer 100 gives "3月診療分" and insurer
    ''' 500 gives "4月診療分".
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Without Param in Session the user is sent to the login page in timeout mode.
        ' Response.Redirect with a single argument ends the response, so the field copies below
        ' are not reached.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")

        End If

        ' Every request copies the Session parameters into page fields, so this request works with
        ' their current values even after a postback.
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


        ' The key is the year as four digits, then the month as yyyyMM, then prefecture, insurer
        ' and division zero-padded to 2, 3 and 2 digits. That makes 17 characters when each number
        ' fits its width: prefecture 7, insurer 45 and division 3 add "07", "045" and "03". A
        ' wider number, such as insurer 1234, is written in full and lengthens the key.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        ' gupdchk is loaded from Session only when UpdChk exists. Otherwise it keeps whatever
        ' value the field already holds.
        If Session("UpdChk") Is Nothing Then
        Else
            gupdchk = Session("UpdChk")
        End If

        ' By default the back button asks for confirmation, because leaving discards unsaved
        ' input. A False answer from confirm cancels the postback.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' When the parameters mark the data as locked (gLock = 1), the register and check
            ' buttons are hidden and the confirmation is cleared, since nothing can be saved from
            ' this page.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            'hidden
            NENDO.ReadOnly = True
            NENDO.Visible = False

            様式名.Text = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887, "様式３", "様式９")

            TUKI.ReadOnly = True
            TUKI.Visible = False

            集計表.Text = "集計表"

            診療月.ReadOnly = True
            診療月.Visible = False
            '          6.事業主都道府県等（解約）
            C004.ReadOnly = True
            ' Fields in these runs are shown but cannot be edited in the browser. The editable
            ' fields in the same groups are left alone.
            C184.ReadOnly = True
            C096.ReadOnly = True
            '               事業所証記号番号（解約）
            C010.ReadOnly = True
            C513.ReadOnly = True
            C518.ReadOnly = True
            C523.ReadOnly = True
            C528.ReadOnly = True
            ''19.事業所所在地都道府県本支部（解約）
            C016.ReadOnly = True
            ''20.事業所 所在地　電話（解約）
            C019.ReadOnly = True
            C020.ReadOnly = True
            C021.ReadOnly = True
            C022.ReadOnly = True
            C024.ReadOnly = True
            C147.ReadOnly = True

            'エラー数
            エラー数.ReadOnly = True
            エラー数.Visible = False

            '' 1.事業所の事業の種類
            C102.ReadOnly = True
            ''22.事業所関係者加入者等（解約）
            C025.ReadOnly = True
            C026.ReadOnly = True
            C027.ReadOnly = True
            C028.ReadOnly = True
            C030.ReadOnly = True
            C533.ReadOnly = True
            C538.ReadOnly = True
            C542.ReadOnly = True
            C547.ReadOnly = True
            C630.ReadOnly = True
            C552.ReadOnly = True
            C554.ReadOnly = True
            C555.ReadOnly = True
            C556.ReadOnly = True
            C557.ReadOnly = True
            C558.ReadOnly = True
            ''16.本人給付割合
            C190.ReadOnly = True
            ''17.家族給付割合
            C196.ReadOnly = True
            C201.ReadOnly = True
            '療養費
            C219.ReadOnly = True
            C225.ReadOnly = True
            '柔整
            C231.ReadOnly = True
            C234.ReadOnly = True
            C235.ReadOnly = True
            C236.ReadOnly = True
            C237.ReadOnly = True
            C239.ReadOnly = True
            C244.ReadOnly = True
            C250.ReadOnly = True
            C255.ReadOnly = True
            '歯科
            C273.ReadOnly = True
            C279.ReadOnly = True
            '入院外
            C285.ReadOnly = True
            C288.ReadOnly = True
            C289.ReadOnly = True
            C290.ReadOnly = True
            C291.ReadOnly = True
            C293.ReadOnly = True
            C298.ReadOnly = True
            C304.ReadOnly = True
            C309.ReadOnly = True
            '歯科（解約）
            C327.ReadOnly = True
            C333.ReadOnly = True
            C339.ReadOnly = True
            '調剤
            C342.ReadOnly = True
            C343.ReadOnly = True
            C344.ReadOnly = True
            C345.ReadOnly = True
            C347.ReadOnly = True

            エラー表示.ReadOnly = True
            エラー表示.Visible = False


            '項目数により様式３と様式９の切り替え（様式３の時は総括票不要）
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                集計表.Visible = False
            End If

            エラー表示.Visible = False


            ' Each box gets an onfocus handler that selects its whole text, so typing replaces the
            ' old value. It is added whether or not the control is visible or read-only.
            NENDO.Attributes.Add("onfocus", "this.select();")
            様式名.Attributes.Add("onfocus", "this.select();")
            TUKI.Attributes.Add("onfocus", "this.select();")
            集計表.Attributes.Add("onfocus", "this.select();")
            年月.Attributes.Add("onfocus", "this.select();")
            診療月.Attributes.Add("onfocus", "this.select();")

            '1.総括票
            ' 事業主都道府県等
            '            記号
            C001.Attributes.Add("onfocus", "this.select();")
            ' 記号
            C002.Attributes.Add("onfocus", "this.select();")
            C003.Attributes.Add("onfocus", "this.select();")
            C004.Attributes.Add("onfocus", "this.select();")
            C006.Attributes.Add("onfocus", "this.select();")

            ' 保険者都道府県等
            C181.Attributes.Add("onfocus", "this.select();")
            C182.Attributes.Add("onfocus", "this.select();")
            C183.Attributes.Add("onfocus", "this.select();")
            C184.Attributes.Add("onfocus", "this.select();")
            C186.Attributes.Add("onfocus", "this.select();")
            ' 保険者 記号
            C094.Attributes.Add("onfocus", "this.select();")
            C095.Attributes.Add("onfocus", "this.select();")
            C096.Attributes.Add("onfocus", "this.select();")
            C098.Attributes.Add("onfocus", "this.select();")
            ' 事業主
            ' 記号
            C007.Attributes.Add("onfocus", "this.select();")
            C008.Attributes.Add("onfocus", "this.select();")
            C009.Attributes.Add("onfocus", "this.select();")
            C010.Attributes.Add("onfocus", "this.select();")
            C012.Attributes.Add("onfocus", "this.select();")
            ' 事業所
            ' 整理記号
            C510.Attributes.Add("onfocus", "this.select();")
            C511.Attributes.Add("onfocus", "this.select();")
            C512.Attributes.Add("onfocus", "this.select();")
            C513.Attributes.Add("onfocus", "this.select();")
            C514.Attributes.Add("onfocus", "this.select();")
            ' 所在地都道府県
            ' 本支部
            C515.Attributes.Add("onfocus", "this.select();")
            C516.Attributes.Add("onfocus", "this.select();")
            C517.Attributes.Add("onfocus", "this.select();")
            C518.Attributes.Add("onfocus", "this.select();")
            C519.Attributes.Add("onfocus", "this.select();")
            C520.Attributes.Add("onfocus", "this.select();")
            ' 所在地 電話（解約）
            C521.Attributes.Add("onfocus", "this.select();")
            C522.Attributes.Add("onfocus", "this.select();")
            C523.Attributes.Add("onfocus", "this.select();")
            C524.Attributes.Add("onfocus", "this.select();")
            C525.Attributes.Add("onfocus", "this.select();")
            C526.Attributes.Add("onfocus", "this.select();")
            C527.Attributes.Add("onfocus", "this.select();")
            C528.Attributes.Add("onfocus", "this.select();")
            C529.Attributes.Add("onfocus", "this.select();")
            C013.Attributes.Add("onfocus", "this.select();")
            ' 名称
            C014.Attributes.Add("onfocus", "this.select();")
            '所在地都道府県
            C015.Attributes.Add("onfocus", "this.select();")
            C016.Attributes.Add("onfocus", "this.select();")
            C018.Attributes.Add("onfocus", "this.select();")
            '所在地　電話
            C019.Attributes.Add("onfocus", "this.select();")
            C020.Attributes.Add("onfocus", "this.select();")
            C021.Attributes.Add("onfocus", "this.select();")
            C022.Attributes.Add("onfocus", "this.select();")
            C024.Attributes.Add("onfocus", "this.select();")
            '事業所その他
            C144.Attributes.Add("onfocus", "this.select();")
            C145.Attributes.Add("onfocus", "this.select();")
            C146.Attributes.Add("onfocus", "this.select();")
            C147.Attributes.Add("onfocus", "this.select();")
            C150.Attributes.Add("onfocus", "this.select();")
            'エラー数
            エラー数.Attributes.Add("onfocus", "this.select();")
            'エラーを変える（非表示）
            C099.Attributes.Add("onfocus", "this.select();")
            C100.Attributes.Add("onfocus", "this.select();")
            C101.Attributes.Add("onfocus", "this.select();")
            '事業所の事業の種類　コード
            C102.Attributes.Add("onfocus", "this.select();")
            C104.Attributes.Add("onfocus", "this.select();")
            ' 事業所関係者加入者数等
            ' 被保険者数
            C025.Attributes.Add("onfocus", "this.select();")
            C026.Attributes.Add("onfocus", "this.select();")
            C027.Attributes.Add("onfocus", "this.select();")
            C028.Attributes.Add("onfocus", "this.select();")
            C030.Attributes.Add("onfocus", "this.select();")
            ' 被扶養者数
            C530.Attributes.Add("onfocus", "this.select();")
            C531.Attributes.Add("onfocus", "this.select();")
            C532.Attributes.Add("onfocus", "this.select();")
            C533.Attributes.Add("onfocus", "this.select();")
            C534.Attributes.Add("onfocus", "this.select();")
            C535.Attributes.Add("onfocus", "this.select();")
            '  計
            C536.Attributes.Add("onfocus", "this.select();")
            C537.Attributes.Add("onfocus", "this.select();")
            C538.Attributes.Add("onfocus", "this.select();")
            C539.Attributes.Add("onfocus", "this.select();")
            C540.Attributes.Add("onfocus", "this.select();")
            C541.Attributes.Add("onfocus", "this.select();")
            C542.Attributes.Add("onfocus", "this.select();")
            C543.Attributes.Add("onfocus", "this.select();")
            C544.Attributes.Add("onfocus", "this.select();")
            C545.Attributes.Add("onfocus", "this.select();")
            C546.Attributes.Add("onfocus", "this.select();")
            C547.Attributes.Add("onfocus", "this.select();")
            C548.Attributes.Add("onfocus", "this.select();")
            '                 男
            C627.Attributes.Add("onfocus", "this.select();")
            C628.Attributes.Add("onfocus", "this.select();")
            C629.Attributes.Add("onfocus", "this.select();")
            C630.Attributes.Add("onfocus", "this.select();")
            '                            生年月日
            C631.Attributes.Add("onfocus", "this.select();")
            ' 家族総数
            C549.Attributes.Add("onfocus", "this.select();")
            '  男だけ生年月日
            C550.Attributes.Add("onfocus", "this.select();")
            C551.Attributes.Add("onfocus", "this.select();")
            C552.Attributes.Add("onfocus", "this.select();")
            C553.Attributes.Add("onfocus", "this.select();")
            C554.Attributes.Add("onfocus", "this.select();")
            C555.Attributes.Add("onfocus", "this.select();")
            '  女だけ生年月日
            C556.Attributes.Add("onfocus", "this.select();")
            C557.Attributes.Add("onfocus", "this.select();")
            C558.Attributes.Add("onfocus", "this.select();")

            ' 療養の給付、家族療養費、出産育児一時金等
            ' 件数（１）～（１３）
            C187.Attributes.Add("onfocus", "this.select();")
            C188.Attributes.Add("onfocus", "this.select();")
            C189.Attributes.Add("onfocus", "this.select();")
            C190.Attributes.Add("onfocus", "this.select();")
            C192.Attributes.Add("onfocus", "this.select();")
            '分娩にかかるもの
            C193.Attributes.Add("onfocus", "this.select();")
            C194.Attributes.Add("onfocus", "this.select();")
            C195.Attributes.Add("onfocus", "this.select();")
            C196.Attributes.Add("onfocus", "this.select();")
            C198.Attributes.Add("onfocus", "this.select();")
            C199.Attributes.Add("onfocus", "this.select();")
            C200.Attributes.Add("onfocus", "this.select();")
            C201.Attributes.Add("onfocus", "this.select();")
            C203.Attributes.Add("onfocus", "this.select();")
            '各種請求
            '療養費
            C216.Attributes.Add("onfocus", "this.select();")
            C217.Attributes.Add("onfocus", "this.select();")
            C218.Attributes.Add("onfocus", "this.select();")
            C219.Attributes.Add("onfocus", "this.select();")
            C221.Attributes.Add("onfocus", "this.select();")
            '柔整
            C222.Attributes.Add("onfocus", "this.select();")
            C223.Attributes.Add("onfocus", "this.select();")
            C224.Attributes.Add("onfocus", "this.select();")
            C225.Attributes.Add("onfocus", "this.select();")
            C227.Attributes.Add("onfocus", "this.select();")
            C228.Attributes.Add("onfocus", "this.select();")
            C229.Attributes.Add("onfocus", "this.select();")
            C230.Attributes.Add("onfocus", "this.select();")
            C231.Attributes.Add("onfocus", "this.select();")
            C233.Attributes.Add("onfocus", "this.select();")
            C234.Attributes.Add("onfocus", "this.select();")
            C235.Attributes.Add("onfocus", "this.select();")
            C236.Attributes.Add("onfocus", "this.select();")
            C237.Attributes.Add("onfocus", "this.select();")
            C239.Attributes.Add("onfocus", "this.select();")
            C241.Attributes.Add("onfocus", "this.select();")
            C242.Attributes.Add("onfocus", "this.select();")
            C243.Attributes.Add("onfocus", "this.select();")
            C244.Attributes.Add("onfocus", "this.select();")
            C246.Attributes.Add("onfocus", "this.select();")
            C247.Attributes.Add("onfocus", "this.select();")
            C248.Attributes.Add("onfocus", "this.select();")
            C249.Attributes.Add("onfocus", "this.select();")
            C250.Attributes.Add("onfocus", "this.select();")
            C252.Attributes.Add("onfocus", "this.select();")
            C253.Attributes.Add("onfocus", "this.select();")
            C254.Attributes.Add("onfocus", "this.select();")
            C255.Attributes.Add("onfocus", "this.select();")
            C257.Attributes.Add("onfocus", "this.select();")
            '歯科
            C270.Attributes.Add("onfocus", "this.select();")
            C271.Attributes.Add("onfocus", "this.select();")
            C272.Attributes.Add("onfocus", "this.select();")
            C273.Attributes.Add("onfocus", "this.select();")
            C275.Attributes.Add("onfocus", "this.select();")
            C276.Attributes.Add("onfocus", "this.select();")
            C277.Attributes.Add("onfocus", "this.select();")
            C278.Attributes.Add("onfocus", "this.select();")
            C279.Attributes.Add("onfocus", "this.select();")
            C281.Attributes.Add("onfocus", "this.select();")
            C282.Attributes.Add("onfocus", "this.select();")
            C283.Attributes.Add("onfocus", "this.select();")
            '入院外
            C284.Attributes.Add("onfocus", "this.select();")
            C285.Attributes.Add("onfocus", "this.select();")
            C287.Attributes.Add("onfocus", "this.select();")
            C288.Attributes.Add("onfocus", "this.select();")
            C289.Attributes.Add("onfocus", "this.select();")
            C290.Attributes.Add("onfocus", "this.select();")
            C291.Attributes.Add("onfocus", "this.select();")
            C293.Attributes.Add("onfocus", "this.select();")
            C295.Attributes.Add("onfocus", "this.select();")
            C296.Attributes.Add("onfocus", "this.select();")
            C297.Attributes.Add("onfocus", "this.select();")
            C298.Attributes.Add("onfocus", "this.select();")
            C300.Attributes.Add("onfocus", "this.select();")
            C301.Attributes.Add("onfocus", "this.select();")
            C302.Attributes.Add("onfocus", "this.select();")
            C303.Attributes.Add("onfocus", "this.select();")
            C304.Attributes.Add("onfocus", "this.select();")
            C306.Attributes.Add("onfocus", "this.select();")
            C307.Attributes.Add("onfocus", "this.select();")
            C308.Attributes.Add("onfocus", "this.select();")
            C309.Attributes.Add("onfocus", "this.select();")
            C311.Attributes.Add("onfocus", "this.select();")
            '歯科（解約）
            C324.Attributes.Add("onfocus", "this.select();")
            C325.Attributes.Add("onfocus", "this.select();")
            C326.Attributes.Add("onfocus", "this.select();")
            C327.Attributes.Add("onfocus", "this.select();")
            C329.Attributes.Add("onfocus", "this.select();")
            C330.Attributes.Add("onfocus", "this.select();")
            C331.Attributes.Add("onfocus", "this.select();")
            C332.Attributes.Add("onfocus", "this.select();")
            C333.Attributes.Add("onfocus", "this.select();")
            C335.Attributes.Add("onfocus", "this.select();")
            C336.Attributes.Add("onfocus", "this.select();")
            C337.Attributes.Add("onfocus", "this.select();")
            C338.Attributes.Add("onfocus", "this.select();")
            C339.Attributes.Add("onfocus", "this.select();")
            C341.Attributes.Add("onfocus", "this.select();")
            C342.Attributes.Add("onfocus", "this.select();")
            C343.Attributes.Add("onfocus", "this.select();")
            C344.Attributes.Add("onfocus", "this.select();")
            C345.Attributes.Add("onfocus", "this.select();")
            C347.Attributes.Add("onfocus", "this.select();")

            MSG101.Attributes.Add("onfocus", "this.select();")
            MSG102.Attributes.Add("onfocus", "this.select();")
            MSG103.Attributes.Add("onfocus", "this.select();")
            エラー表示.Attributes.Add("onfocus", "this.select();")
            'hidden
            TCD.Attributes.Add("onfocus", "this.select();")
            TNM.Attributes.Add("onfocus", "this.select();")
            HCD.Attributes.Add("onfocus", "this.select();")
            HNM.Attributes.Add("onfocus", "this.select();")

            '出産育児一時金の診療月表記の調整
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 _
                Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Then
                診療月.Text = gﾈﾝｹﾞﾂ.AddMonths(-3).ToString("M月") & "診療分"
            Else
                診療月.Text = gﾈﾝｹﾞﾂ.AddMonths(-2).ToString("M月") & "診療分"
            End If
            年月.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　：　" _
                            & cm.GetWareki(gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) & "年" _
                            & gﾈﾝｹﾞﾂ.ToString("M月") _
                            & "（" & 診療月.Text & "）"

            ' TCD and HCD are zero-padded to 2 and 3 digits. They must be set before the two
            ' lookups, whose filter text is built from these boxes. The insurer name lookup
            ' matches on both codes, so the same insurer number in another prefecture can give a
            ' different name.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")
            ' NENDO and TUKI hold the year and month dates as yyyy/MM/dd text in hidden, read-only
            ' boxes.
            NENDO.Text = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            TUKI.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM/dd")

            'DBから取得したデータの表示
            Call Data_Set()


            '最初のTextboxへフォーカスをあてる
            Dim ct As Object
            Dim cr As Object
            ' The search covers only the page's top-level controls and their direct children, and
            ' it compares the exact type name, so deeper TextBoxes and TextBox subclasses are
            ' skipped. Exit For leaves only the inner loop, so the search continues in the next
            ' top-level control and can call Focus again there.
            For Each ct In Me.Page.Controls
                For Each cr In ct.Controls
                    If cr.GetType().ToString() = "System.Web.UI.WebControls.TextBox" Then
                        ' cr is typed Object, so Visible, ReadOnly and Focus are resolved by late
                        ' binding at run time. The type-name check above ensures those members
                        ' exist.
                        If cr.Visible = True And cr.ReadOnly = False Then
                            cr.Focus()
                            Exit For
                        End If
                    End If
                Next

            Next
        End If

    End Sub
    ''' <summary>
    ''' Shows the current record through Gamen_Set. When the first select is empty, Data_Insert
    ''' creates the record on its own connection and transaction, and the same select runs again
    ''' here. Only the first row is ever read. The method returns True whenever no exception
    ''' occurred, even if the second select still finds nothing. Page_Load ignores the result.
    ''' </summary>
    Private Function Data_Set() As Boolean

        Dim dbReader As System.Data.Common.DbDataReader = Nothing
        Dim strsql As String = ""
        Dim odbcDB As OdbcDbIf = New OdbcDbIf
        Dim Success As Boolean = False
        Dim prm As Object() = Nothing

        ' The SQL is built before the Try, so an exception thrown by Sql_Select_Set is not caught
        ' by this method. The same prm variable goes to the builder and then to ExecuteParam.
        strsql = Sql_Select_Set(prm)

        Try
            ' Connect is the first step inside the Try, so a connection failure reaches JMsgBox
            ' and Success stays False.
            odbcDB.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)

            dbReader = odbcDB.ExecuteParam(strsql, prm).CreateDataReader()

            If dbReader.HasRows Then
                dbReader.Read()
                ' Gamen_Set receives the reader already positioned on the first row by Read.
                Call Gamen_Set(dbReader)
            Else
                '該当データなしのため登録
                Call Data_Insert()

                ' Data_Insert's result is not checked. If the insert failed, it has already shown
                ' its own message, and this re-select finds no row, so the screen fields keep
                ' their setup values.
                strsql = Sql_Select_Set(prm)
                dbReader = odbcDB.ExecuteParam(strsql, prm).CreateDataReader()
                If dbReader.HasRows Then
                    dbReader.Read()
                    Call Gamen_Set(dbReader)

                End If

            End If

            ' Disconnect and reader disposal run only on the success path. After an exception,
            ' only odbcDB is disposed, in the Finally block.
            odbcDB.Disconnect()
            dbReader.Dispose()

            Success = True

        Catch ex As Exception
            ' Failures from the select, the insert path or Gamen_Set all land here with the method
            ' name and exception text, and the method returns False.
            JMsgBox("Data_Set", ex.Message)
        Finally
            odbcDB.Dispose()
        End Try

        Return Success
    End Function
    ''' <summary>
    ''' Creates an empty record with five insert statements inside one transaction. A failure in
    ''' any of them rolls back all five.
    ''' </summary>
    Private Function Data_Insert() As Boolean
        Dim strsql As String = ""
        Dim odbcDB As OdbcDbIf = New OdbcDbIf
        Dim Trans As Boolean = False
        Dim Success As Boolean = False

        Dim prm As Object() = Nothing
        ' The first statement is built before the Try, so an exception from its builder is not
        ' caught here. VB evaluates arguments left to right, so in
        ' ExecuteParam(Sql_Insert_Set_02(prm), prm) the builder runs before prm is read as the
        ' second argument.
        strsql = Sql_Insert_Set_01(prm)

        Try
            odbcDB.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)

            ' Trans is set before BeginTransaction, so once Connect has succeeded the Catch always
            ' attempts a rollback, including when BeginTransaction itself throws.
            Trans = True
            odbcDB.BeginTransaction()

            ' The five inserts run in fixed order on one transaction. Nothing is committed unless
            ' all five complete.
            odbcDB.ExecuteParam(strsql, prm)
            odbcDB.ExecuteParam(Sql_Insert_Set_02(prm), prm)
            odbcDB.ExecuteParam(Sql_Insert_Set_03(prm), prm)
            odbcDB.ExecuteParam(Sql_Insert_Set_04(prm), prm)
            odbcDB.ExecuteParam(Sql_Insert_Set_05(prm), prm)

            odbcDB.CommitTransaction()

            ' The connection is closed here only after a successful commit. On failure the Catch
            ' closes it, but only when Trans is set.
            odbcDB.Disconnect()
            Success = True

        Catch ex As Exception
            ' If Connect failed, Trans is still False, so no rollback or disconnect is attempted
            ' and only the message and Dispose follow.
            If Trans Then
                odbcDB.RollbackTransaction()
                odbcDB.Disconnect()
            End If
            ' The same fixed message appears whatever the cause, so any failed insert is reported
            ' as another user having processed the data.
            JMsgBox("Data_Insert", "他のユーザが処理しました。メニューに戻ってください。")
        Finally
            odbcDB.Dispose()
        End Try

        Return Success
    End Function
    ''' <summary>
    ''' Saves the page in one transaction of five statements. The first four results are checked for
    ''' rows and the fifth for a nonzero count. Zero in any of them throws, which rolls all five
    ''' back. Only after a commit are the stamps copied and stored in Session.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim strsql As String = ""
        Dim odbcDB As OdbcDbIf = New OdbcDbIf
        Dim Trans As Boolean = False
        Dim Success As Boolean = False

        '追加・更新用チェック
        Dim transdt As Date = Date.Now

        ' The stamp is "yyyy/MM/dd HH:mm:ss" (19 characters) followed by Millisecond, which is
        ' zero-padded to 3 digits, so cutting to 20 characters keeps the tenths. For example, 457 ms
        ' adds "4" and 45 ms adds "0". Millisecond always yields three digits, so Substring(0,
        ' 20) cannot run past the end.
        gupdchk(0) = transdt.ToString("yyyy/MM/dd HH:mm:ss") & transdt.Millisecond.ToString("000")
        ' Element 0 is replaced before any database work. After a failed update it therefore holds
        ' the new stamp, while elements 1 to 5 keep their earlier values.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            odbcDB.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)

            Trans = True
            odbcDB.BeginTransaction()

            ' prm is declared inside the Try and reused by each of the first four builders.
            ' Sql_Update_Set_05 takes no parameters and runs through ExecuteSql5 instead.
            Dim prm As Object() = Nothing
            strsql = Sql_Update_Set_01(prm)
            ' An empty result is taken to mean another user changed the data. The thrown message
            ' becomes ex.Message, and the Catch rolls back everything done so far in this
            ' transaction.
            If odbcDB.ExecuteParam(strsql, prm).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。") '更新なし
            End If
            strsql = Sql_Update_Set_02(prm)
            If odbcDB.ExecuteParam(strsql, prm).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。") '更新なし
            End If

            strsql = Sql_Update_Set_03(prm)
            If odbcDB.ExecuteParam(strsql, prm).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。") '更新なし
            End If

            strsql = Sql_Update_Set_04(prm)
            If odbcDB.ExecuteParam(strsql, prm).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。") '更新なし
            End If

            strsql = Sql_Update_Set_05()
            ' ExecuteSql5 returns a count here. Zero is handled the same way as an empty result
            ' above.
            If odbcDB.ExecuteSql5(strsql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。") '更新なし
            End If

            ' The commit comes before the stamps are copied, so Session only ever receives stamps
            ' from a committed update.
            odbcDB.CommitTransaction()
            odbcDB.Disconnect()

            '全てのチェックキーに更新日時を設定
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            gupdchk(3) = gupdchk(0)
            gupdchk(4) = gupdchk(0)
            gupdchk(5) = gupdchk(0)
            ' All six elements now hold the same stamp. Storing the array under UpdChk lets the
            ' next request's Page_Load load it into gupdchk.
            Session("UpdChk") = gupdchk

            Success = True

        Catch ex As Exception
            ' Rollback and disconnect happen only when Connect succeeded. Dispose in Finally runs
            ' in every case.
            If Trans Then
                odbcDB.RollbackTransaction()
                odbcDB.Disconnect()
            End If
            ' For the zero-result checks, ex.Message is the fixed other-user text. For any other
            ' failure it is the exception's own message.
            JMsgBox("Data_Updatet", ex.Message)
        Finally
            odbcDB.Dispose()
        End Try

        Return Success
    End Function

End Class
