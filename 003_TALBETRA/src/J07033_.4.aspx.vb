' Shows and saves one row of the benefit-cost calculation table for a single fiscal year,
' prefecture, insurer and division held in the session parameter object. Page_Load copies the
' session values into page fields and builds a key string from them. It restores the update-check
' stamps from the session. On the first request only, it sets up the text boxes, fills the header
' names and the heading, loads the row through Data_Set and puts the focus on an editable box.
' Data_Update runs the update SQL in a transaction and then stores a new stamp back in the
' session. The overloads that take a db use the caller's connection and log and rethrow errors,
' while the parameterless ones open their own connection and report errors through JMsgBox.
Imports System.Web.UI
Partial Public Class J07033画
    Inherits System.Web.UI.Page

    'クラスの設定

    ''' <summary>ページロードイベント処理
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'セッションがタイムアウトの場合
        If Session("Param") Is Nothing Then
            ' Response.Redirect with only a URL ends the response, so none of the code below runs
            ' for a request whose session has lost "Param".
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            'Paramをページ変数に格納
            Me.pm = Session("Param")
        End If

        ' These copies are made on every request, postbacks included, so later methods can read
        ' the fields directly. They also feed the record key built after them: fiscal year 2023,
        ' month April 2023, prefecture 13, insurer 5 and division 1 give "2023" & "202304" & "13"
        ' & "005" & "01", which is "20232023041300501".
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

        ' 表示している１レコードを特定する項目（更新チェック用）
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        'セッション情報から更新チェック用データを取得（在院情報テーブルの更新日時（発生：0、クライアント：1））
        If Not (Session("UpdChk")) Is Nothing Then
            ' The stamps are taken from the session only when it holds them; otherwise gupdchk
            ' keeps its current contents. Data_Update writes both elements and puts the array back
            ' in the session, and this restore is what carries that value into the next postback.
            gupdchk = Session("UpdChk")
        End If

        ' All setup inside this block runs only on the first request. On postbacks it is not
        ' applied again, so the read-only flags, focus scripts and texts set here must survive
        ' through the controls' own state.
        If IsPostBack = False Then

            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            'ロックされていた場合
            If pm.gLock = 1 Then
                '更新ボタンを非表示に設定
                登録ボタン.Visible = False
                'チェックボタンを非表示に設定
                ﾁｪｯｸボタン.Visible = False
                '戻るボタンの確認メッセージを解除
                戻るボタン.OnClientClick = ""
            End If

            'Readonly項目の設定
            J0001.ReadOnly = True       '　振込先
            ' A box set read-only cannot be typed into, and the focus loop at the end of Page_Load
            ' passes over it when it picks the first box to focus.
            J0013.ReadOnly = True       '　氏名
            J0018.ReadOnly = True       '　合計
            J0019.ReadOnly = True       '　小計
            J0021.ReadOnly = True       '　小計
            J0022.ReadOnly = True       '　小計
            J0023.ReadOnly = True       '　小計
            J0025.ReadOnly = True       '　内診察料
            J0026.ReadOnly = True       '　内診察料
            J0027.ReadOnly = True       '　内診察料
            J0028.ReadOnly = True       '　内診察料
            J0029.ReadOnly = True       '　内診察料
            J0033.ReadOnly = True       '　入院料
            J0038.ReadOnly = True       '　動画
            J0039.ReadOnly = True       '　動画
            J0041.ReadOnly = True       '　内入院基本料
            J0042.ReadOnly = True       '　内入院基本料
            J0043.ReadOnly = True       '　内入院基本料
            J0045.ReadOnly = True       '　内入院基本料
            J0046.ReadOnly = True       '　内入院基本料
            J0047.ReadOnly = True       '　内入院基本料
            J0048.ReadOnly = True       '　内入院基本料
            J0049.ReadOnly = True       '　内入院基本料
            J0053.ReadOnly = True       '　食事等
            J0058.ReadOnly = True       '　在宅等
            J0059.ReadOnly = True       '　在宅等
            J0061.ReadOnly = True       '　在宅等
            J0062.ReadOnly = True       '　在宅等
            J0073.ReadOnly = True       '　歯科診療
            J0078.ReadOnly = True       '　保険外負担
            J0079.ReadOnly = True       '　保険外負担
            J0081.ReadOnly = True       '　保険外負担
            J0082.ReadOnly = True       '　保険外負担
            J0083.ReadOnly = True       '　保険外負担
            J0085.ReadOnly = True       '　保険外負担
            J0086.ReadOnly = True       '　保険外負担
            J0088.ReadOnly = True       '　保険外負担
            J0089.ReadOnly = True       '　保険外負担
            J0093.ReadOnly = True       '　その他療養
            J0098.ReadOnly = True       '　退院時共同
            J0099.ReadOnly = True       '　退院時共同
            J0101.ReadOnly = True       '　退院時共同
            J0102.ReadOnly = True       '　退院時共同
            J0103.ReadOnly = True       '　退院時共同
            J0105.ReadOnly = True       '　退院時共同
            J0106.ReadOnly = True       '　退院時共同
            J0108.ReadOnly = True       '　退院時共同
            J0109.ReadOnly = True       '　退院時共同
            J0113.ReadOnly = True       '　療養費特別療養費
            J0118.ReadOnly = True       '　高額医療合算療養費
            J0119.ReadOnly = True       '　高額医療合算療養費
            J0121.ReadOnly = True       '　高額医療合算療養費
            J0122.ReadOnly = True       '　高額医療合算療養費
            J0133.ReadOnly = True       '　療養給付費 区分7指定4
            J0138.ReadOnly = True       '　被保険者 区分8指定5
            J0139.ReadOnly = True       '　出産育児一時金 区分8指定5
            J0143.ReadOnly = True       '　一部負担金のうち特定疾病療養等にかかるものを除く 区分8指定5
            J0148.ReadOnly = True       '　未就学児の負担額の10分の2に相当する額を超える一部負担金 区分8指定5
            J0149.ReadOnly = True       '　未就学児の負担額の10分の2に相当する額を超える額調整 区分8指定5
            J0151.ReadOnly = True       '　特定疾病療養における一部負担金 区分8指定5
            J0152.ReadOnly = True       '　入院時食事療養費 区分8指定5
            J0163.ReadOnly = True       '　療養給付費 区分11指定7
            J0168.ReadOnly = True       '　被保険者 区分12指定8
            J0169.ReadOnly = True       '　出産育児一時金 区分12指定8
            J0173.ReadOnly = True       '　一部負担金のうち特定疾病療養等にかかるものを除く 区分12指定8
            J0178.ReadOnly = True       '　未就学児の負担額の10分の2に相当する額を超える一部負担金 区分12指定8
            J0179.ReadOnly = True       '　未就学児の負担額の10分の2に相当する額を超える額調整 区分12指定8
            J0181.ReadOnly = True       '　特定疾病療養における一部負担金 区分12指定8
            J0182.ReadOnly = True       '　入院時食事療養費 区分12指定8
            J0191.ReadOnly = True       '　療養付加金 区分13指定9
            J0192.ReadOnly = True       '　入院時食事療養費の調整額 区分13指定9
            J0193.ReadOnly = True       '　一部負担金の負担額に相当する額 区分13指定9

            'テキストボックスのGotFocus設定
            J0001.Attributes.Add("onfocus", "this.select();")       '　振込先
            ' select() on focus highlights the whole value, so typed input replaces the old amount
            ' instead of being added to it. Read-only boxes in the list get the handler as well,
            ' which only selects their text.
            J0011.Attributes.Add("onfocus", "this.select();")       '　療養給付費
            J0012.Attributes.Add("onfocus", "this.select();")       '　被保険者
            J0013.Attributes.Add("onfocus", "this.select();")       '　出産育児一時金
            J0015.Attributes.Add("onfocus", "this.select();")       '　一部負担金のうち特定疾病療養等にかかるものを除く
            J0016.Attributes.Add("onfocus", "this.select();")       '　未就学児の負担額の１０分の２に相当する額を超える一部負担金
            J0017.Attributes.Add("onfocus", "this.select();")       '　未就学児の負担額の１０分の２に相当する額を超える額調整
            J0018.Attributes.Add("onfocus", "this.select();")       '　合計
            J0019.Attributes.Add("onfocus", "this.select();")       '　小計
            J0021.Attributes.Add("onfocus", "this.select();")       '　小計
            J0022.Attributes.Add("onfocus", "this.select();")       '　小計
            J0023.Attributes.Add("onfocus", "this.select();")       '　小計
            J0025.Attributes.Add("onfocus", "this.select();")       '　内診察料
            J0026.Attributes.Add("onfocus", "this.select();")       '　内診察料
            J0027.Attributes.Add("onfocus", "this.select();")       '　内診察料
            J0028.Attributes.Add("onfocus", "this.select();")       '　内診察料
            J0029.Attributes.Add("onfocus", "this.select();")       '　内診察料
            J0031.Attributes.Add("onfocus", "this.select();")       '　内
            J0032.Attributes.Add("onfocus", "this.select();")       '　内
            J0033.Attributes.Add("onfocus", "this.select();")       '　入院料
            J0035.Attributes.Add("onfocus", "this.select();")       '　内
            J0036.Attributes.Add("onfocus", "this.select();")       '　内
            J0037.Attributes.Add("onfocus", "this.select();")       '　内
            J0038.Attributes.Add("onfocus", "this.select();")       '　動画
            J0039.Attributes.Add("onfocus", "this.select();")       '　動画
            J0041.Attributes.Add("onfocus", "this.select();")       '　内入院基本料
            J0042.Attributes.Add("onfocus", "this.select();")       '　内入院基本料
            J0043.Attributes.Add("onfocus", "this.select();")       '　内入院基本料
            J0045.Attributes.Add("onfocus", "this.select();")       '　内入院基本料
            J0046.Attributes.Add("onfocus", "this.select();")       '　内入院基本料
            J0047.Attributes.Add("onfocus", "this.select();")       '　内入院基本料
            J0048.Attributes.Add("onfocus", "this.select();")       '　内入院基本料
            J0049.Attributes.Add("onfocus", "this.select();")       '　内入院基本料
            J0051.Attributes.Add("onfocus", "this.select();")       '　内入院基本料
            J0052.Attributes.Add("onfocus", "this.select();")       '　内入院基本料
            J0053.Attributes.Add("onfocus", "this.select();")       '　食事等
            J0055.Attributes.Add("onfocus", "this.select();")       '　在宅等
            J0056.Attributes.Add("onfocus", "this.select();")       '　在宅等
            J0057.Attributes.Add("onfocus", "this.select();")       '　在宅等
            J0058.Attributes.Add("onfocus", "this.select();")       '　在宅等
            J0059.Attributes.Add("onfocus", "this.select();")       '　在宅等
            J0061.Attributes.Add("onfocus", "this.select();")       '　在宅等
            J0062.Attributes.Add("onfocus", "this.select();")       '　在宅等
            J0071.Attributes.Add("onfocus", "this.select();")       '　歯科診療
            J0072.Attributes.Add("onfocus", "this.select();")       '　歯科診療
            J0073.Attributes.Add("onfocus", "this.select();")       '　歯科診療
            J0075.Attributes.Add("onfocus", "this.select();")       '　保険外負担
            J0076.Attributes.Add("onfocus", "this.select();")       '　保険外負担
            J0078.Attributes.Add("onfocus", "this.select();")       '　保険外負担
            J0079.Attributes.Add("onfocus", "this.select();")       '　保険外負担
            J0081.Attributes.Add("onfocus", "this.select();")       '　保険外負担
            J0082.Attributes.Add("onfocus", "this.select();")       '　保険外負担
            J0083.Attributes.Add("onfocus", "this.select();")       '　保険外負担
            J0085.Attributes.Add("onfocus", "this.select();")       '　保険外負担
            J0086.Attributes.Add("onfocus", "this.select();")       '　保険外負担
            J0088.Attributes.Add("onfocus", "this.select();")       '　保険外負担
            J0089.Attributes.Add("onfocus", "this.select();")       '　保険外負担
            J0091.Attributes.Add("onfocus", "this.select();")       '　その他療養
            J0092.Attributes.Add("onfocus", "this.select();")       '　その他療養
            J0093.Attributes.Add("onfocus", "this.select();")       '　その他療養
            J0095.Attributes.Add("onfocus", "this.select();")       '　退院時共同
            J0096.Attributes.Add("onfocus", "this.select();")       '　退院時共同
            J0098.Attributes.Add("onfocus", "this.select();")       '　退院時共同
            J0099.Attributes.Add("onfocus", "this.select();")       '　退院時共同
            J0101.Attributes.Add("onfocus", "this.select();")       '　退院時共同
            J0102.Attributes.Add("onfocus", "this.select();")       '　退院時共同
            J0103.Attributes.Add("onfocus", "this.select();")       '　退院時共同
            J0105.Attributes.Add("onfocus", "this.select();")       '　退院時共同
            J0106.Attributes.Add("onfocus", "this.select();")       '　退院時共同
            J0108.Attributes.Add("onfocus", "this.select();")       '　退院時共同
            J0109.Attributes.Add("onfocus", "this.select();")       '　退院時共同
            J0111.Attributes.Add("onfocus", "this.select();")       '　療養費特別療養費
            J0112.Attributes.Add("onfocus", "this.select();")       '　療養費特別療養費
            J0113.Attributes.Add("onfocus", "this.select();")       '　療養費特別療養費
            J0115.Attributes.Add("onfocus", "this.select();")       '　高額医療合算療養費
            J0116.Attributes.Add("onfocus", "this.select();")       '　高額医療合算療養費
            J0118.Attributes.Add("onfocus", "this.select();")       '　高額医療合算療養費
            J0119.Attributes.Add("onfocus", "this.select();")       '　高額医療合算療養費
            J0121.Attributes.Add("onfocus", "this.select();")       '　高額医療合算療養費
            J0122.Attributes.Add("onfocus", "this.select();")       '　高額医療合算療養費
            J0131.Attributes.Add("onfocus", "this.select();")       '　療養給付費金額
            J0132.Attributes.Add("onfocus", "this.select();")       '　一部負担金金額
            J0133.Attributes.Add("onfocus", "this.select();")       '　療養給付費 区分7指定4
            J0135.Attributes.Add("onfocus", "this.select();")       '　被保険者 区分8指定5
            J0136.Attributes.Add("onfocus", "this.select();")       '　出産育児一時金 区分8指定5
            J0137.Attributes.Add("onfocus", "this.select();")       '　一部負担金のうち
            J0138.Attributes.Add("onfocus", "this.select();")       '　被保険者 区分8指定5
            J0139.Attributes.Add("onfocus", "this.select();")       '　出産育児一時金 区分8指定5
            J0141.Attributes.Add("onfocus", "this.select();")       '　一部負担金のうち特定疾病療養等にかかるものを除く 区分8指定5
            J0142.Attributes.Add("onfocus", "this.select();")       '　一部負担金のうち特定疾病療養等にかかるものを除く 区分8指定5
            J0143.Attributes.Add("onfocus", "this.select();")       '　一部負担金のうち特定疾病療養等にかかるものを除く 区分8指定5
            J0145.Attributes.Add("onfocus", "this.select();")       '　未就学児の負担額の10分の2に相当する額を超える一部負担金 区分8指定5
            J0146.Attributes.Add("onfocus", "this.select();")       '　未就学児の負担額の10分の2に相当する額を超える一部負担金 区分8指定5
            J0147.Attributes.Add("onfocus", "this.select();")       '　未就学児の負担額の10分の2に相当する額を超える一部負担金 区分8指定5
            J0148.Attributes.Add("onfocus", "this.select();")       '　未就学児の負担額の10分の2に相当する額を超える一部負担金 区分8指定5
            J0149.Attributes.Add("onfocus", "this.select();")       '　未就学児の負担額の10分の2に相当する額を超える一部負担金 区分8指定5
            J0151.Attributes.Add("onfocus", "this.select();")       '　特定疾病療養における一部負担金 区分8指定5
            J0152.Attributes.Add("onfocus", "this.select();")       '　入院時食事療養費 区分8指定5
            J0161.Attributes.Add("onfocus", "this.select();")       '　療養給付費金額
            J0162.Attributes.Add("onfocus", "this.select();")       '　一部負担金金額
            J0163.Attributes.Add("onfocus", "this.select();")       '　療養給付費 区分11指定7
            J0165.Attributes.Add("onfocus", "this.select();")       '　被保険者 区分12指定8
            J0166.Attributes.Add("onfocus", "this.select();")       '　出産育児一時金 区分12指定8
            J0167.Attributes.Add("onfocus", "this.select();")       '　一部負担金のうち
            J0168.Attributes.Add("onfocus", "this.select();")       '　被保険者 区分12指定8
            J0169.Attributes.Add("onfocus", "this.select();")       '　出産育児一時金 区分12指定8
            J0171.Attributes.Add("onfocus", "this.select();")       '　一部負担金のうち特定疾病療養等にかかるものを除く 区分12指定8
            J0172.Attributes.Add("onfocus", "this.select();")       '　一部負担金のうち特定疾病療養等にかかるものを除く 区分12指定8
            J0173.Attributes.Add("onfocus", "this.select();")       '　一部負担金のうち特定疾病療養等にかかるものを除く 区分12指定8
            J0175.Attributes.Add("onfocus", "this.select();")       '　未就学児の負担額の10分の2に相当する額を超える一部負担金 区分12指定8
            J0176.Attributes.Add("onfocus", "this.select();")       '　未就学児の負担額の10分の2に相当する額を超える一部負担金 区分12指定8
            J0177.Attributes.Add("onfocus", "this.select();")       '　未就学児の負担額の10分の2に相当する額を超える一部負担金 区分12指定8
            J0178.Attributes.Add("onfocus", "this.select();")       '　未就学児の負担額の10分の2に相当する額を超える一部負担金 区分12指定8
            J0179.Attributes.Add("onfocus", "this.select();")       '　未就学児の負担額の10分の2に相当する額を超える一部負担金 区分12指定8
            J0181.Attributes.Add("onfocus", "this.select();")       '　特定疾病療養における一部負担金 区分12指定8
            J0182.Attributes.Add("onfocus", "this.select();")       '　入院時食事療養費 区分12指定8
            J0191.Attributes.Add("onfocus", "this.select();")       '　療養付加金 区分13指定9
            J0192.Attributes.Add("onfocus", "this.select();")       '　入院時食事療養費の調整額 区分13指定9
            J0193.Attributes.Add("onfocus", "this.select();")       '　一部負担金の負担額に相当する額 区分13指定9


            ' The four header boxes for the prefecture and insurer code and name get the same
            ' select-on-focus behaviour as the amount fields.
            TCD.Attributes.Add("onfocus", "this.select();")       'テキストボックスのGotFocusイベント設定
            TNM.Attributes.Add("onfocus", "this.select();")       'テキストボックスのGotFocusイベント設定
            HCD.Attributes.Add("onfocus", "this.select();")       'テキストボックスのGotFocusイベント設定
            HNM.Attributes.Add("onfocus", "this.select();")       'テキストボックスのGotFocusイベント設定

            '都道府県ラベル設定
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00") '都道府県番号
            ' Both codes are zero-padded from the session numbers: prefecture 5 becomes "05" in
            ' TCD and insurer 7 becomes "007" in HCD.
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000") '保険者番号

            '枠外に名称設定
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            ' The condition strings are built from the padded box texts, so they must be filled
            ' first. With the numbers above, the insurer condition reads "HCD = 007 and TCD = 05".
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")


            '西暦→和暦に変換して出力
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度" '年度
            ' NENDO is given its era-year text and then hidden. The visible year appears only in
            ' the heading label set next.
            NENDO.Visible = False

            '西暦→和暦に変換して見出しラベルに出力
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　" & "療養給付費負担金対象給付費算出表"

            'データをセット
            Call Data_Set()

            'フォーカスを設定
            For Each c As Object In Page.Controls
                ' Only the children of the page's top-level controls are searched, so a text box
                ' nested deeper is never picked. Exit For leaves only this inner loop. The outer
                ' loop goes on, so a later top-level control can call Focus again on its own first
                ' editable box.
                For Each cc As Object In c.Controls
                    ' The type name is compared as an exact string, so a control of a class
                    ' derived from TextBox does not match.
                    If cc.GetType().ToString() = "System.Web.UI.WebControls.TextBox" Then
                        ' And evaluates both operands. The late-bound ReadOnly read is reached
                        ' only after the type check above has confirmed a TextBox.
                        If cc.Visible = True And cc.ReadOnly = False Then
                            cc.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next
        End If

    End Sub

    'データセット処理
    Private Function Data_Set() As Boolean
        ' Owns its connection for the whole call: connect, run the query, fill the screen from the
        ' first row, then dispose and disconnect. Page_Load ignores the Boolean result, so a
        ' failure shows only through the JMsgBox message.
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim SqlString As String = ""
        Dim db As New OdbcDbIf
        Dim RtValue As Boolean = False                                      '戻り値用

        ' The SQL is built before the Try, so an exception from Sql_Select_Set is not caught here
        ' and goes straight to the caller.
        SqlString = Sql_Select_Set()

        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)                    'DB接続
            dr = db.ExecuteSql2(SqlString, -1)                              'Select文を実行してDataReaderに取得
            ' When no row matches, the controls keep the values they already had and the call
            ' still returns True. When several rows match, only the first is passed to Gamen_Set.
            If dr.HasRows Then
                dr.Read()                                                   'データを１レコード取得
                Call Gamen_Set(dr)                                          'データセット
            End If
            ' Reached only after the query ran without throwing, whether or not a row was found.
            RtValue = True
        Catch ex As Exception
            Call JMsgBox("Data_Set", ex.Message)
        Finally
            ' The reader is disposed before Disconnect, on both the success and the error path.
            If Not dr Is Nothing Then dr.Dispose()
            db.Disconnect()                                                 'DB切断
        End Try
        Return RtValue

    End Function

    'データセット（オーバーロード：処理１）
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        ' Works inside the connection, and any transaction, that the caller opened, and never
        ' disconnects it. On error it writes a log line and rethrows, so the caller decides
        ' whether to roll back.
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim SqlString As String = ""
        Dim RtValue As Boolean = False                                      '戻り値用
        ' Reflection gives "Data_Set" here, which goes into the log line as the method name.
        Dim Method As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        SqlString = Sql_Select_Set()

        Try
            dr = db.ExecuteSql2(SqlString, -1)                              'Select文を実行してDataReaderに取得
            If dr.HasRows Then
                dr.Read()                                                   'データを１レコードを取得
                Call Gamen_Set(dr)                                          'データセット
            End If
            ' The reader is disposed before returning, so the caller's connection is free for its
            ' next command.
            dr.Dispose()
            RtValue = True
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Dispose()
            ' The log line holds the client address, browser name and version, user id, page name,
            ' method, exception source and message, in the order that ErrorLogMessageFormat is
            ' filled.
            Dim Remote_Addr As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim UserAgent As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, Remote_Addr, UserAgent, guserid, "J07033画", Method, ex.Source, ex.Message))
            ' Rethrowing hands the failure to the caller, which owns the transaction and must roll
            ' it back.
            Throw ex
        End Try
        Return RtValue

    End Function

    ''' <summary>データ更新処理
    ''' </summary>
    Private Function Data_Update() As Boolean
        ' Owns the connection and the transaction. On success it returns True and leaves the new
        ' stamp in both elements of gupdchk and in the session. On any failure it rolls back,
        ' shows a message and returns False.
        Dim SqlString As String = ""
        Dim db As New OdbcDbIf
        Dim blnCon As Boolean = False
        Dim RtValue As Boolean = False                      '戻り値用
        Dim gupddt As DateTime

        '更新チェック用日時設定（クライアント側）
        gupddt = DateTime.Now
        ' The stamp is the 19-character text "yyyy/MM/dd HH:mm:ss" plus the milliseconds with
        ' zero padding to 3 digits, then cut to 20 characters. So only the tenths digit survives: 7
        ' ms adds "0", 700 ms adds "7", and 123 ms adds "1". The cut cannot fail, because at least
        ' one digit always follows the first 19 characters.
        gupdchk(0) = gupddt.ToString("yyyy/MM/dd HH:mm:ss") & gupddt.Millisecond.ToString("000")
        ' The stamp is made before connecting, so gupdchk(0) is already changed even when the
        ' update later fails. Only gupdchk(1) shows whether a commit went through.
        gupdchk(0) = gupdchk(0).Substring(0, 20) '20バイトまで出力（クライアント側用）

        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)    'DB接続
            ' blnCon becomes True only once Connect has returned, and the Catch block uses it to
            ' decide whether a rollback and disconnect are needed.
            blnCon = True
            ' The update runs inside this transaction, so the rollback in Catch undoes it when an
            ' error is raised.
            db.BeginTransaction()

            '在院情報テーブル更新SQL
            SqlString = Sql_Update_Set_01()

            '更新実行
            If db.ExecuteSql5(SqlString, -1) = 0 Then

                'エラーの場合オールロールバック
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")

            End If

            'コミット
            db.CommitTransaction()

            ' The connection is closed right after the commit. The session stamp is written only
            ' after this point.
            db.Disconnect()

            '更新チェック用更新日時設定(在院情報：クライアント側)
            gupdchk(1) = gupdchk(0)

            ' Storing the array lets the next request's Page_Load restore it. After a successful
            ' save, both elements hold the same stamp.
            Session("UpdChk") = gupdchk

            ' True is set only after the commit and the session write have both finished.
            RtValue = True

        Catch ex As Exception
            ' When Connect itself failed, blnCon is still False, so no rollback is tried on a
            ' connection that never opened.
            If blnCon = True Then   'ロールバックモード
                db.RollbackTransaction()
                db.Disconnect()
            End If
            ' The first argument is passed as written. For a zero result from ExecuteSql5, the
            ' message shown tells the user that another user has processed the record and to go
            ' back to the menu.
            Call JMsgBox("Data_Updatet", ex.Message)
        End Try

        ' False reaches the caller whenever the Catch block ran, and True only after the commit
        ' and the session write.
        Return RtValue

    End Function

    'データ更新処理（オーバーロード：処理）
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        ' Runs the update on the caller's connection and transaction without committing. The
        ' session is updated here, before the caller commits, so the caller must commit afterwards
        ' or the stored stamp will not match the saved row.
        Dim SqlString As String = ""
        Dim RtValue As Boolean = False                      '戻り値用
        ' Reflection gives "Data_Update" here, which goes into the log line as the method name.
        Dim Method As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim gupddt As DateTime

        '更新チェック用日時設定（クライアント側）
        gupddt = DateTime.Now
        ' The stamp is built the same way as in the overload above: 19 characters of date and time
        ' plus the first digit of the millisecond padded to 3 digits.
        gupdchk(0) = gupddt.ToString("yyyy/MM/dd HH:mm:ss") & gupddt.Millisecond.ToString("000")
        ' The stamp goes into gupdchk(0) before the update runs, so it changes even when the
        ' update throws.
        gupdchk(0) = gupdchk(0).Substring(0, 20) '20バイトまで出力（クライアント側用）

        Try
            '在院情報テーブル更新SQL
            SqlString = Sql_Update_Set_01()

            '更新実行
            If db.ExecuteSql5(SqlString, -1) = 0 Then
                'エラーの場合、例外を返す
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            '更新チェック用更新日時設定(在院情報：クライアント側)
            gupdchk(1) = gupdchk(0)

            ' The stamp goes to the session as soon as the statement returns a nonzero result,
            ' while the caller's transaction is still open.
            Session("UpdChk") = gupdchk

            ' True is set only after a nonzero result from ExecuteSql5 and the session write.
            RtValue = True

        Catch ex As Exception
            Dim Remote_Addr As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim UserAgent As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, Remote_Addr, UserAgent, guserid, "J07033画", Method, ex.Source, ex.Message))
            ' A zero result also ends here, through the exception thrown above. It is logged and
            ' then rethrown, so the caller rolls back its transaction.
            Throw ex
        End Try

        Return RtValue

    End Function


End Class
