' Shows and saves one record of a staff-count form for the prefecture, insurer and fiscal year
' held in the session's Param object; per the title it sets, the form covers national health
' insurance clerical staff of an insurance association. Page_Load copies the session parameters
' into page-level fields on every request. On the first display it also sets up the controls,
' fills the headings and master-table names, calls Data_Set to read one row into Gamen_Set, and
' puts focus on an editable box. Data_Update writes through one transaction and refreshes the
' update-check pair gupdchk, which it stores back under Session("UpdChk"). The second Data_Set
' overload runs the same read on a connection the caller supplies, and logs and rethrows errors
' instead of showing them.
Imports System.Data.Odbc
Imports System.Data.SqlTypes
Imports TALBETRA.ClsJigyou
Partial Public Class J04画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The session check and the field copying run on every request, including postbacks; control
    ''' setup, lookups and data loading run only on the first display, so a postback keeps the
    ''' values the user posted.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '----セッションなしの場合、ログイン画面にジャンプ
        If Session("Param") Is Nothing Then
            ' Response.Redirect with only a URL ends the current response, so the pm reads below
            ' are not reached when the session has expired.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' pm is the parameter object an earlier screen left in the session, and every g field
            ' below is read from it.
            pm = Session("Param")
        End If

        '----各項目に値をセット
        guserid = pm.guserid
        ' Instance fields of a page do not survive between requests while the session object does,
        ' so these copies are redone on every request.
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
        ' Joins a four-digit fiscal year, a six-digit year-month, a two-digit prefecture number, a
        ' three-digit insurer number and a two-digit division into a 17-character key, as long as
        ' each number fits its width. For example, prefecture 5, insurer 12 and division 3 end the
        ' key in "05", "012" and "03". The zero padding keeps every part at a fixed position.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")
        ' Picks up the update-check pair that an earlier Data_Update saved. When the session holds
        ' none, gupdchk is not assigned here.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = DirectCast(Session("UpdChk"), String())
        End If

        ' First display only. Everything below sets up controls and loads data once, before the
        ' user edits anything.
        If IsPostBack = False Then

            '「戻るボタン」押下時のメッセージセット
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            'ボタン表示処理（処理年月でボタン制御）
            If pm.gLock = 1 Then
                登録ボタン.Visible = False      '登録ボタン
                ﾁｪｯｸボタン.Visible = False      'ﾁｪｯｸボタン

                戻るボタン.OnClientClick = ""
            End If

            '----ReadOnly項目
            J001701.ReadOnly = True      '（人）'
            ' In every row from 01 to 20, the J0017 (人) and J0019 (％) boxes are made read-only,
            ' here and in the block after NENDO. This also matters for the focus search at the end
            ' of Page_Load, which skips read-only boxes.
            J001901.ReadOnly = True      '（％）'
            J001702.ReadOnly = True      '（人）'
            J001902.ReadOnly = True      '（％）'
            J001703.ReadOnly = True      '（人）'
            J001903.ReadOnly = True      '（％）'
            J001704.ReadOnly = True      '（人）'
            J001904.ReadOnly = True      '（％）'
            J001705.ReadOnly = True      '（人）'
            J001905.ReadOnly = True      '（％）'
            J001706.ReadOnly = True      '（人）'
            J001906.ReadOnly = True      '（％）'
            J001707.ReadOnly = True      '（人）'
            J001907.ReadOnly = True      '（％）'
            J001708.ReadOnly = True      '（人）'
            J001908.ReadOnly = True      '（％）'
            J001709.ReadOnly = True      '（人）'
            J001909.ReadOnly = True      '（％）'
            J001710.ReadOnly = True      '（人）'
            J001910.ReadOnly = True      '（％）'
            J001711.ReadOnly = True      '（人）'
            J001911.ReadOnly = True      '（％）'
            J001712.ReadOnly = True      '（人）'
            J001912.ReadOnly = True      '（％）'
            J001713.ReadOnly = True      '（人）'
            J001913.ReadOnly = True      '（％）'
            J001714.ReadOnly = True      '（人）'
            J001914.ReadOnly = True      '（％）'
            ' NENDO is hidden here and again after its text is filled, so it is never rendered
            ' even though its text is set.
            NENDO.Visible = False


            '----ReadOnly項目
            J001715.ReadOnly = True      '（人）'
            J001915.ReadOnly = True      '（％）'
            J001716.ReadOnly = True      '（人）'
            J001916.ReadOnly = True      '（％）'
            J001717.ReadOnly = True      '（人）'
            J001917.ReadOnly = True      '（％）'
            J001718.ReadOnly = True      '（人）'
            J001918.ReadOnly = True      '（％）'
            J001719.ReadOnly = True      '（人）'
            J001919.ReadOnly = True      '（％）'
            J001720.ReadOnly = True      '（人）'
            J001920.ReadOnly = True      '（％）'
            ' J0211, J0217, J0219 and J0220 are single percentage boxes outside the row grid.
            ' J0210, set up with them further down, is not made read-only.
            J0211.ReadOnly = True        '（％）'
            J0217.ReadOnly = True        '（％）'
            J0219.ReadOnly = True        '（％）'
            J0220.ReadOnly = True        '（％）'

            'フォーカス時全選択
            J001001.Attributes.Add("onfocus", "this.select();")
            ' Every grid cell selects its whole content on focus, so typing replaces the value
            ' instead of appending to it. The read-only J0017 and J0019 cells and the 見えない１ box of
            ' each row get the same attribute.
            J001101.Attributes.Add("onfocus", "this.select();")
            J001201.Attributes.Add("onfocus", "this.select();")
            J001301.Attributes.Add("onfocus", "this.select();")
            J001401.Attributes.Add("onfocus", "this.select();")
            J001501.Attributes.Add("onfocus", "this.select();")
            J001601.Attributes.Add("onfocus", "this.select();")
            J001701.Attributes.Add("onfocus", "this.select();")
            J001801.Attributes.Add("onfocus", "this.select();")
            J001901.Attributes.Add("onfocus", "this.select();")
            見えない１01.Attributes.Add("onfocus", "this.select();")

            ' Rows 02 to 20 repeat row 01's pattern: ten J00 columns, 10 to 19, plus that row's
            ' 見えない１ box. A new row or column needs its own line in every block.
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
            見えない１02.Attributes.Add("onfocus", "this.select();")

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
            見えない１03.Attributes.Add("onfocus", "this.select();")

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
            見えない１04.Attributes.Add("onfocus", "this.select();")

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
            見えない１05.Attributes.Add("onfocus", "this.select();")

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
            見えない１06.Attributes.Add("onfocus", "this.select();")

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
            見えない１07.Attributes.Add("onfocus", "this.select();")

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
            見えない１08.Attributes.Add("onfocus", "this.select();")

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
            見えない１09.Attributes.Add("onfocus", "this.select();")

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
            見えない１10.Attributes.Add("onfocus", "this.select();")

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
            見えない１11.Attributes.Add("onfocus", "this.select();")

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
            見えない１12.Attributes.Add("onfocus", "this.select();")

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
            見えない１13.Attributes.Add("onfocus", "this.select();")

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
            見えない１14.Attributes.Add("onfocus", "this.select();")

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
            見えない１15.Attributes.Add("onfocus", "this.select();")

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
            見えない１16.Attributes.Add("onfocus", "this.select();")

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
            見えない１17.Attributes.Add("onfocus", "this.select();")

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
            見えない１18.Attributes.Add("onfocus", "this.select();")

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
            見えない１19.Attributes.Add("onfocus", "this.select();")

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
            見えない１20.Attributes.Add("onfocus", "this.select();")

            '----ReadOnly項目
            J0210.Attributes.Add("onfocus", "this.select();")    '（％）'
            ' The ReadOnly heading above applies to J0211, J0217, J0219 and J0220, which were made
            ' read-only earlier. Of these five boxes, J0210 is the only editable one.
            J0211.Attributes.Add("onfocus", "this.select();")    '（％）'
            J0217.Attributes.Add("onfocus", "this.select();")    '（％）'
            J0219.Attributes.Add("onfocus", "this.select();")    '（％）'
            J0220.Attributes.Add("onfocus", "this.select();")    '（％）'

            '----年度セット
            NENDO.Text = Cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            ' Hidden a second time after its wareki year text is set by Cm.GetWareki.
            NENDO.Visible = False

            '----タイトルセット
            見出し.Text = Cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　国民健康保険事務従事職員数調（国民健康保険組合）"

            '----都道府県ｺｰﾄﾞ、都道府県名セット
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' Cm.Refer reads TNM from the prefecture master with a condition built by
            ' concatenation. TCD.Text comes from an integer formatted "00", so prefecture 5 gives
            ' "TCD = 05".
            TNM.Text = Cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")

            '----保険者コード、保険者名セット
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' An insurer code is looked up together with its prefecture. For example, insurer 12
            ' in prefecture 5 gives the condition "HCD = 012 and TCD = 05".
            HNM.Text = Cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            'データセット
            Call Data_Set()


            ' Searches only two levels: each top-level control of the page and its direct
            ' children. ctl and obj are typed Object, so ReadOnly and Focus are resolved by late
            ' binding. The type test compares the runtime type's full name, so a class derived
            ' from TextBox does not match.
            Dim ctl As Object
            For Each ctl In Page.Controls
                Dim obj As Object

                For Each obj In ctl.Controls
                    If obj.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        ' Runs after the ReadOnly settings and after Data_Set, so the read-only
                        ' columns are passed over. Exit For leaves only the inner loop, so the
                        ' outer loop goes on to the remaining top-level controls.
                        If obj.Visible = True And obj.ReadOnly = False Then
                            obj.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next
        End If

    End Sub

    ''' <summary>
    ''' 画面のデータ反映処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Data_Set() As Boolean

        ' Opens its own connection and runs the select from Sql_Select_Set, then passes only the
        ' first row to Gamen_Set. Finding no row is not an error: the controls keep their markup
        ' values and the result is still True.
        Dim OdbcReader As OdbcDataReader = Nothing      'DataReader
        Dim strSQL As String = ""                       'SQL文格納
        Dim jj As New OdbcDbIf
        Dim rtn As Boolean = False

        ' The SQL is built before the Try, so a failure while building it is not caught by this
        ' function.
        strSQL = Sql_Select_Set()

        Try

            jj.Connect("kokuho", "kokuho", "kokuho")     '接続処理

            OdbcReader = jj.ExecuteSql2(strSQL)          'SQL文実行

            ' Only one Read call is made, so any rows after the first are ignored.
            If OdbcReader.HasRows = True Then
                OdbcReader.Read()                       'データ取得
                Call Gamen_Set(OdbcReader)              '画面表示処理
            End If

            rtn = True                                  'データセット成功

        Catch ex As Exception
            ' Errors are shown to the user through JMsgBox under the name "Data_Set", and rtn
            ' stays False. Unlike the overload below, nothing is logged here.
            JMsgBox("Data_Set", ex.Message)

        Finally
            ' Finally runs on both paths, so the reader is released and the connection closed. The
            ' Nothing check covers a failure before ExecuteSql2 returned.
            If Not OdbcReader Is Nothing Then OdbcReader.Dispose()
            jj.Disconnect()
        End Try

        Return rtn                                      'データセット成功

    End Function
    ''' <summary>
    ''' 画面のデータ反映処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Data_Set(db As OdbcDbIf) As Boolean

        ' Does the same read as the parameterless Data_Set, but on db, which the caller must
        ' already have connected. It neither connects nor disconnects, so the connection stays
        ' with the caller.
        Dim OdbcReader As OdbcDataReader = Nothing      'DataReader
        Dim strSQL As String = ""                       'SQL文格納
        Dim rtn = False                                 '関数戻り値
        Dim strメソッド名 As String
        ' The method name is taken by reflection only to label the log line written on failure.
        strメソッド名 = System.Reflection.MethodBase.GetCurrentMethod().Name

        strSQL = Sql_Select_Set                         'SQL文スタイル取得

        Try
            OdbcReader = db.ExecuteSql2(strSQL)          'SQL文実行

            If OdbcReader.HasRows = True Then
                OdbcReader.Read()                       'データ取得
                Call Gamen_Set(OdbcReader)              '画面表示処理
            End If

            ' There is no Finally block here, so the reader is released once on the success path
            ' and once in the Catch.
            OdbcReader.Dispose()

            rtn = True                                  '正常に処理が終了した場合

        Catch ex As Exception
            If OdbcReader IsNot Nothing Then OdbcReader.Dispose()

            ' Passes the client address, the browser name joined with its version, the user id,
            ' the page name "J04画", this method's name, and the exception's source and message, in
            ' that order, to Cm.ErrorLogMessageFormat.
            Dim userHostAddress = HttpContext.Current.Request.UserHostAddress
            Dim userAgent = Request.Browser.Browser + Request.Browser.Version
            Cm.LogWrite(String.Format(Cm.ErrorLogMessageFormat, userHostAddress, userAgent, guserid, "J04画", strメソッド名, ex.Source, ex.Message))
            ' Rethrowing leaves the reporting and any rollback to the caller that owns db. Because
            ' of this, the function only ever returns True; a failure arrives as an exception.
            Throw ex

        End Try

        ' rtn is True here whether or not a row was found.
        Return rtn                                      '戻り値

    End Function

    ''' <summary>
    ''' DBへの書込み処理（UPDATE)
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Data_Update() As Boolean

        ' Writes the screen through the statement from Sql_Update_Set_01 inside one transaction,
        ' and treats zero affected rows as a clash with another user. On success, the new
        ' time-based key is copied into gupdchk(1) and the array is saved in the session. On any
        ' failure, a message is shown and the function returns False.
        Dim Sql As String = ""              'SQL文格納
        Dim jj As New OdbcDbIf
        Dim rtn As Boolean = False
        ' base_transaction records whether Connect succeeded, so the Catch rolls back and
        ' disconnects only when a connection exists.
        Dim base_transaction As Boolean = False      'ベーストランザクションフラグ

        '----日付取得
        Dim dtNow As Date = Date.Now

        '----更新チェック用
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")      '更新チェック用キー
        ' "yyyy/MM/dd HH:mm:ss" is 19 characters and Millisecond is padded to 3 digits, so
        ' cutting to 20 keeps its first digit. For example, 7 ms gives "...:ss0", while 123 ms and
        ' 150 ms both give "...:ss1". Millisecond always adds at least one digit, so the string is
        ' never shorter than 20.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        ' The new key is written to gupdchk(0) before the Try. After a failed update, gupdchk(0)
        ' holds the new key while gupdchk(1) keeps the previous one.
        Try

            '接続処理
            jj.Connect("kokuho", "kokuho", "kokuho")
            ' The flag is set before BeginTransaction, so a failure inside BeginTransaction still
            ' reaches RollbackTransaction and Disconnect in the Catch.
            base_transaction = True

            'トランザクション処理
            jj.BeginTransaction()

            '仮にUpdate
            Sql = Sql_Update_Set_01()                   'Update文作成
            ' The result is treated as the number of rows affected. A result of 0 throws the
            ' message telling the user that another user has processed the data and to return to
            ' the menu, which sends control to the rollback in the Catch.
            If jj.ExecuteSql5(Sql) = 0 Then                    'Update文実行
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'コミット
            jj.CommitTransaction()

            '切断
            jj.Disconnect()

            '----更新チェック用
            gupdchk(1) = gupdchk(0)
            ' gupdchk(1) is set only after the commit, so it holds the key of the last successful
            ' write, while gupdchk(0) holds the key of the latest attempt. Storing the array under
            ' "UpdChk" lets the next request's Page_Load read the pair back.
            Session("UpdChk") = gupdchk

            rtn = True                                  'アップデート成功

        Catch ex As Exception

            ' The connection is rolled back and closed only if Connect succeeded; a failure inside
            ' Connect skips both.
            If base_transaction = True Then
                jj.RollbackTransaction()
                jj.Disconnect()
            End If

            ' Every failure, including the zero-row clash, is shown through JMsgBox with the label
            ' "Data_Updatet", and rtn stays False.
            JMsgBox("Data_Updatet", ex.Message)

        End Try

        ' True only when the update committed and the session was updated.
        Return rtn                                      '関数戻り値

    End Function


End Class
