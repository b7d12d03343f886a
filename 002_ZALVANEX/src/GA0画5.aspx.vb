' Shows, validates and saves one GETUA0 row: the A-table monthly report for the prefecture, HCD,
' NENDO and month held in the session parameter. The row's columns depend on the month and on
' whether HCD is an insurer or a total. Page_Load fills the boxes once through Data_Set, which
' also keeps the row's UPDCHK stamp in the session. The register button runs Gamen_Check and then
' Data_Update, which writes only while that stamp is unchanged. The check button runs the ClsCheck
' rules and marks the flagged boxes, and the back button either records the status or deletes an
' unregistered key row before returning to the menu.
Imports System.Data.Odbc
Imports System.Web.UI.WebControls
Imports ZALVANEX.ClsCommon

''' <summary>
''' 事業月報Ａ表（GETUA0）の入力画面。GA0画5（2018/03 まで）も GA0画61/62（2018/04～2026/03）も GA0画71/72（2026/04 から）も
''' このクラスで動き、様式は年月で決まる（メニューと一括チェックの分け方と同じ）。保険者（HCD 1～887）の様式１と、
''' 県計・市計・組計（HCD 0/999/888）の様式７は HCD で分ける（62・72 は計の画面、GA0画5 は両方）。
''' 項目は様式の印刷（GA0印4/5/6、計は GAS印4/5/6）の列、計算項目は再計算（ClsKousing.GA0更6/7）の式、
''' ERR 印はチェック（ClsCheck.GA0CHK5/6/7）の規則の項目。テキストボックスは "A" と列番号（G0A008 は A8）、その印は "A8MK"。
''' </summary>
Public Class GA0画5
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The numbered item boxes (A8, A16 …) and their MK labels are not declared here; 欄 and 欄印
    ''' reach them through FindControl, so every column from 項目 needs an "A" box in the markup.
    ''' </summary>
    Protected WithEvents form1 As System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents 様式名 As Label
    Protected WithEvents 年月 As Label
    Protected WithEvents TCD As Label
    Protected WithEvents TNM As Label
    Protected WithEvents HCD As Label
    Protected WithEvents HNM As Label
    Protected WithEvents エラー表示 As Label
    Protected WithEvents 備考01 As TextBox
    Protected WithEvents 備考02 As TextBox
    Protected WithEvents 備考03 As TextBox
    Protected WithEvents 登録ボタン As Button
    Protected WithEvents ﾁｪｯｸボタン As Button
    Protected WithEvents 仕様ボタン As Button
    Protected WithEvents 戻るボタン As Button

    ''' <summary>
    ''' A new page instance starts each request, so this is reloaded from Session("Param") in
    ''' Page_Load, and Data_Check writes it back after changing gikbn1.
    ''' </summary>
    Dim pm As Param_Struct
    Dim cm As New ClsCommon
    ''' <summary>(0) この登録で書く更新チェック、(1) 読んだときの更新チェック</summary>
    Dim gupdchk(1) As String

    ''' <summary>計算項目（ClsKousing.GA0更6/7 の式）：列番号 → 足す列（負の数は引く列）</summary>
    Private Shared ReadOnly 計算 As New Dictionary(Of Integer, Integer()) From {
        {42, {37, 38, 39, 40, 41, 171}}, {48, {43, 44, 45, 46, 47, 153}}, {58, {56, 57}},
        {36, {16, -20}}, {126, {120, -123}}, {127, {121}}, {128, {122}}, {152, {151}}}

    ''' <summary>ERR 印を付ける項目（GA0CHK5/6/7 のｴﾗｰｺｰﾄﾞの規則の左辺、同じかを比べる２項目は両方）</summary>
    Private Shared ReadOnly 印 As New Dictionary(Of String, Integer()) From {
        {"EGAC013", {58}}, {"EGAC025", {126}}, {"EGAC028", {20}}, {"EGAC029", {123}}, {"EGAC032", {16}}, {"EGAC033", {16}},
        {"EGAC034", {16}}, {"EGAC035", {20}}, {"EGAC038", {36}}, {"EGAC039", {36}}, {"EGAC040", {36}}, {"EGAC041", {36}},
        {"EGAC042", {42}}, {"EGAC043", {48}}, {"EGAC044", {127, 121}}, {"EGAC045", {128, 122}}, {"EGAC046", {151, 152}},
        {"EGAC047", {16}}, {"EGAC048", {36}}, {"EGAC049", {37}}, {"EGAC050", {43}}, {"EGAC051", {16}}, {"EGAC052", {8}},
        {"EGAC053", {8}}, {"EGAC054", {8}}, {"EGAC055", {8}}, {"EGAC056", {181}}, {"EGAC057", {181}}, {"EGAC058", {182}},
        {"EGAC059", {182}}, {"EGAC060", {8}}, {"EGAC061", {8}}, {"EGAC062", {16}}, {"EGAC063", {16}}, {"EGAC064", {113}},
        {"EGAC065", {113}}}

    ''' <summary>保険者（HCD 1～887）の画面か（それ以外は県計・市計・組計）</summary>
    Private Function 保険者() As Boolean
        ' HCD 0, 888 and 999 fall outside this range and get the totals layout.
        Return pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887
    End Function

    ''' <summary>この年月・保険者の様式の項目（GETUA0 の列番号）：印刷（GA0印4/5/6、GAS印4/5/6）の列</summary>
    Private Function 項目() As List(Of Integer)
        ' These 24 columns belong to every layout. An insurer before the first CDate cutoff gets
        ' 24 + 8 = 32 columns, and between the cutoffs 24 + 8 + 6 = 38. A total after the last
        ' cutoff gets 24 + 1 + 6 + 1 + 3 = 35. The list is rebuilt on each call from pm alone, so
        ' repeated calls inside loops agree.
        Dim l As New List(Of Integer) From {8, 16, 37, 38, 39, 40, 41, 42, 43, 44, 45, 46, 47, 48, 56, 57, 58, 113, 120, 121, 122, 151, 153, 171}
        ' The eight older columns include every source and result of the computed items 36, 126,
        ' 127, 128 and 152, so those items drop out together.
        If pm.gﾈﾝｹﾞﾂ < CDate("2026/04/01") Then l.AddRange({20, 36, 123, 126, 127, 128, 152, 170}) Else l.Add(184)
        If pm.gﾈﾝｹﾞﾂ >= CDate("2018/04/01") Then l.AddRange({172, 174, 176, 178, 179, 180})
        If Not 保険者() Then l.Add(150)
        ' Columns 181 to 183 exist only on totals screens in the later layouts, which is why
        ' Page_Load hides their boxes otherwise.
        If Not 保険者() And pm.gﾈﾝｹﾞﾂ >= CDate("2018/04/01") Then l.AddRange({181, 182, 183})
        Return l
    End Function

    ''' <summary>様式の計算式の PDF の名前（メニューの計算式と同じ）</summary>
    Private Function 様式() As String
        ' 仕様ボタン_Click appends "S" for totals, so a totals screen between the cutoffs opens
        ' PDF/GA0画61S.pdf.
        Return If(pm.gﾈﾝｹﾞﾂ >= CDate("2026/04/01"), "GA0画71", If(pm.gﾈﾝｹﾞﾂ >= CDate("2018/04/01"), "GA0画61", "GA0画5"))
    End Function

    Private Function 欄(ByVal n As Integer) As TextBox
        Return CType(FindControl("A" & n), TextBox)
    End Function

    Private Function 欄印(ByVal n As Integer) As Label
        ' TryCast leaves Nothing when an item has no MK label, and every caller checks for that,
        ' so marks are optional per item.
        Return TryCast(FindControl("A" & n & "MK"), Label)
    End Function

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        End If
        pm = CType(Session("Param"), Param_Struct)
        ' The read and written stamps survive between requests only through Session("UpdChk").
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If
        ' On postbacks the boxes keep the user's edits through view state, so the row is read only
        ' on the first display.
        If IsPostBack Then Exit Sub

        戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
        ' A non-empty OnClientClick on the back button is the "not yet registered" flag tested in
        ' 戻るボタン_Click; a locked month clears it and hides the writing buttons, leaving the screen
        ' view-only.
        If pm.gLock = 1 Then
            登録ボタン.Visible = False
            ﾁｪｯｸボタン.Visible = False
            戻るボタン.OnClientClick = ""
        End If
        様式名.Text = If(保険者(), "様式１", "様式７")
        年月.Text = cm.GetWareki(pm.gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度" & "　：　" & cm.GetWareki(pm.gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) & "年" & pm.gﾈﾝｹﾞﾂ.ToString("M月")
        ' TCD 1 shows as "01" and HCD 12 as "012".
        TCD.Text = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
        HCD.Text = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
        エラー表示.Visible = False
        ' FindControl is checked first so markup without these boxes is skipped; boxes that are
        ' present are hidden when the layout lacks the column.
        For Each n As Integer In {150, 181, 182, 183}
            If FindControl("A" & n) IsNot Nothing And Not 項目.Contains(n) Then 欄(n).Visible = False
        Next
        ' Gamen_Check fills computed items from their sources, so the user cannot type into them.
        For Each n As Integer In 計算.Keys
            If 項目.Contains(n) Then 欄(n).ReadOnly = True
        Next
        Data_Set()
        欄(8).Focus()
    End Sub

    ''' <summary>GETUA0 の行を画面に出す（なければキー行を追加してから）。都道府県名・保険者名も読む</summary>
    Private Function Data_Set() As Boolean
        Dim db As New OdbcDbIf
        ' Each column is named G0A plus three digits (8 → G0A008). COALESCE makes a null stamp
        ' read as an empty string, which Data_Update's own COALESCE comparison then matches.
        Dim sql As String = "SELECT " & String.Join(", ", 項目.Select(Function(n) "G0A" & n.ToString("000"))) &
                            ", MSG201, MSG202, MSG203, COALESCE(UPDCHK, '') AS UPDCHK FROM GETUA0 WHERE TCD = ? AND HCD = ? AND NENDO = ? AND TUKI = ?"
        ' Order follows the WHERE placeholders: TCD, HCD, NENDO, TUKI.
        Dim key() As Object = {pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, pm.gﾈﾝﾄﾞ, pm.gﾈﾝｹﾞﾂ}
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' With no master row FirstOrDefault yields Nothing and the name shows blank.
            TNM.Text = db.ExecuteParam("SELECT TNM FROM 都道府県ﾏｽﾀ WHERE TCD = ?", key(0)).Rows.Cast(Of DataRow).Select(Function(x) x(0).ToString).FirstOrDefault
            HNM.Text = db.ExecuteParam("SELECT HNM FROM 保険者マスタ WHERE TCD = ? AND HCD = ?", key(0), key(1)).Rows.Cast(Of DataRow).Select(Function(x) x(0).ToString).FirstOrDefault
            Dim dt As DataTable = db.ExecuteParam(sql, key)
            ' A missing row gets a key-only row so there is always one to show and update. CHKKEY
            ' joins the NENDO year, the month as yyyyMM, TCD in two digits, HCD in three and gdiv
            ' in two, so TCD 1, HCD 12 and gdiv 1 end in "0101201".
            If dt.Rows.Count = 0 Then
                db.ExecuteParam("INSERT INTO GETUA0 (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, CDATE) VALUES (?, ?, ?, ?, ?, ?, 0, now())",
                                pm.gﾈﾝﾄﾞ, pm.gﾈﾝｹﾞﾂ, pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, pm.gdiv,
                                pm.gﾈﾝﾄﾞ.ToString("yyyy") & pm.gﾈﾝｹﾞﾂ.ToString("yyyyMM") & pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & pm.gdiv.ToString("d2"))
                ' Re-read so the new row's nulls go through the same display path as a stored row.
                dt = db.ExecuteParam(sql, key)
            End If
            db.Disconnect()
            Dim r As DataRow = dt.Rows(0)
            ' A null column shows as 0, and the format groups thousands with at least one digit,
            ' so 1234567 shows as "1,234,567".
            For Each n As Integer In 項目()
                欄(n).Text = String.Format("{0:###,###,###,##0}", If(IsDBNull(r("G0A" & n.ToString("000"))), 0D, r("G0A" & n.ToString("000"))))
            Next
            備考01.Text = r("MSG201").ToString
            備考02.Text = r("MSG202").ToString
            備考03.Text = r("MSG203").ToString
            ' Data_Update writes only while the stored stamp still equals this one.
            gupdchk(1) = r("UPDCHK").ToString
            Session("UpdChk") = gupdchk
            Return True
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
            Return False
        Finally
            db.Dispose()
        End Try
    End Function

    ''' <summary>入力を数値に直し（数値でない欄は 0 にして知らせる）、計算項目を求める</summary>
    Private Function Gamen_Check() As Boolean
        ' Only the first failing box is kept, so the focus lands on the earliest bad entry in
        ' column order.
        Dim err As TextBox = Nothing
        For Each n As Integer In 項目()
            Dim t As TextBox = 欄(n)
            ' Full-width input becomes half-width so it can parse, e.g. "１，２３４" becomes "1,234".
            t.Text = StrConv(t.Text, VbStrConv.Narrow)
            ' TryParse accepts thousand separators and a decimal point. The reformat shows a whole
            ' number, and that text is what Data_Update saves.
            If Decimal.TryParse(t.Text, Nothing) Then
                t.Text = String.Format("{0:###,###,###,##0}", CDec(t.Text))
            Else
                ' A bad or empty entry becomes 0 so the computed items can still be filled, but
                ' the method then returns False.
                t.Text = "0"
                If err Is Nothing Then err = t
            End If
        Next
        ' No computed item is a source of another, so dictionary order does not matter. A negative
        ' source is subtracted, e.g. item 36 with A16 "1,000" and A20 "300" becomes "700".
        For Each k As KeyValuePair(Of Integer, Integer()) In 計算
            If 項目.Contains(k.Key) Then
                欄(k.Key).Text = String.Format("{0:###,###,###,##0}", k.Value.Sum(Function(n) Math.Sign(n) * Decimal.Parse(欄(Math.Abs(n)).Text)))
            End If
        Next
        If err IsNot Nothing Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            err.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>画面の項目で GETUA0 を更新する。読んだあとに他の利用者が登録していた（更新チェックが違う）ときは更新しない</summary>
    Private Function Data_Update() As Boolean
        Dim db As New OdbcDbIf
        Dim udate As DateTime = DateTime.Now
        ' "yyyy/MM/dd HH:mm:ss" is 19 characters, so the cut keeps only the first millisecond
        ' digit; a time of 10:15:30.457 ends in "10:15:304".
        gupdchk(0) = (udate.ToString("yyyy/MM/dd HH:mm:ss") & udate.Millisecond.ToString("000")).Substring(0, 20)
        ' Parameters are added in placeholder order: the new stamp, each 項目 column, the three
        ' remarks, the four keys, and last the stamp read earlier.
        Dim prm As New List(Of Object) From {gupdchk(0)}
        Dim sql As String = "WITH u AS (UPDATE GETUA0 SET UPDCHK = ?"
        For Each n As Integer In 項目()
            sql &= ", G0A" & n.ToString("000") & " = ?"
            prm.Add(Decimal.Parse(欄(n).Text))
        Next
        ' RETURNING inside the WITH yields one row per updated row, telling the caller whether the
        ' stamp condition matched.
        sql &= ", MSG201 = ?, MSG202 = ?, MSG203 = ? WHERE TCD = ? AND HCD = ? AND NENDO = ? AND TUKI = ? AND COALESCE(UPDCHK, '') = ? RETURNING UPDCHK) SELECT UPDCHK FROM u"
        prm.AddRange({備考01.Text, 備考02.Text, 備考03.Text, pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, pm.gﾈﾝﾄﾞ, pm.gﾈﾝｹﾞﾂ, gupdchk(1)})
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' No row back means the stored stamp differs from the one read, or the row is gone;
            ' nothing is written and the user is sent back to the menu.
            If db.ExecuteParam(sql, prm.ToArray).Rows.Count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            db.Disconnect()
            ' Adopting the new stamp lets this screen register again without a false conflict.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Return True
        Catch ex As Exception
            JMsgBox("Data_Update", ex.Message)
            Return False
        Finally
            db.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' チェック（GNERR を消して GA0CHK5/6/7、GNERR作）：×の項目に ERR、要注意（△）の項目に CHK を付けて赤くし、件数を出して
    ''' エラー一覧の印刷（GPRINT.aspx?P=ERR1）を開く
    ''' </summary>
    Private Function Data_Check() As Boolean
        Dim cc As New ClsCheck
        Dim first As TextBox = Nothing
        Dim nerr As Integer = 0
        For Each n As Integer In 項目()
            欄(n).BackColor = System.Drawing.ColorTranslator.FromHtml(If(計算.ContainsKey(n), "0xFFFFC0", "0xFFFFFF"))
            If 欄印(n) IsNot Nothing Then 欄印(n).Text = ""
        Next
        cc.Open()
        cc.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        cc.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cc.gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        cc.gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        cc.gdiv = pm.gdiv
        Try
            ' Earlier findings are cleared first, then the rule set for the month's layout runs
            ' and fills GNERR.
            cc.GERRW削()
            If pm.gﾈﾝｹﾞﾂ >= CDate("2026/04/01") Then
                cc.GA0CHK7(0)
            ElseIf pm.gﾈﾝｹﾞﾂ >= CDate("2018/04/01") Then
                cc.GA0CHK6(0)
            Else
                cc.GA0CHK5(0)
            End If
            cc.GNERR作(65)
            Dim db As New OdbcDbIf
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Sorting on 正誤 = '△' puts × rows first. A mark is written only into an empty label,
            ' so an item flagged both ways shows ERR and the focus goes to an × item.
            Dim dt As DataTable = db.ExecuteParam("SELECT ERRCD, 正誤 FROM GNERR WHERE TCD = ? AND HCD = ? AND TUKI = ? AND 正誤 IN ('×', '△') ORDER BY 正誤 = '△'",
                                                  pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, pm.gﾈﾝｹﾞﾂ)
            db.Dispose()
            For Each r As DataRow In dt.Rows
                ' The count includes △ rows and codes that have no entry in 印.
                nerr += 1
                If Not 印.ContainsKey(r("ERRCD").ToString) Then Continue For
                ' Rules may name columns the current layout lacks, so only present items are
                ' marked.
                For Each n As Integer In 印(r("ERRCD").ToString).Where(Function(x) 項目.Contains(x))
                    欄(n).BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                    If 欄印(n) IsNot Nothing AndAlso 欄印(n).Text = "" Then 欄印(n).Text = If(r("正誤").ToString = "×", "ERR", "CHK")
                    If first Is Nothing Then first = 欄(n)
                Next
            Next
            エラー表示.Visible = True
            エラー表示.Text = "エラー　" & nerr.ToString("#0") & " 件"
            If first IsNot Nothing Then first.Focus()
            ' GPRINT reads the parameter from the session, so pm is stored back after gikbn1
            ' changes.
            pm.gikbn1 = 1           '一覧印刷：通常帳票
            Session("Param") = pm
            Window_Open("GPRINT.aspx?P=ERR1", "エラー印刷")
            Return True
        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
            Return False
        Finally
            cc.Close()
        End Try
    End Function

    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()
    End Sub

    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        ' AndAlso leaves the database untouched when the input check fails. Clearing OnClientClick
        ' afterwards removes the confirm and sends 戻る down the registered branch.
        If Gamen_Check() AndAlso Data_Update() Then
            戻るボタン.OnClientClick = ""
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
        End If
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' An insurer after the last cutoff opens PDF/GA0画71.pdf.
        Window_Open("PDF/" & 様式() & If(保険者(), "", "S") & ".pdf", "計算式表示")
    End Sub

    ''' <summary>
    ''' 戻る：登録したあとなら状況F（保険者）・状況県F（計）を入力済にしてログ、登録していなければ（月年有無表の FLG01 が 0 のとき）
    ''' 開いたときに追加した保険者の行を消す
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' An empty menu in the parameter falls back to GMENU11.aspx.
        Dim menu As String = If(pm.gmenu = "", "GMENU11.aspx", pm.gmenu)
        ' Response.Redirect ends the request here, so a locked screen neither records status nor
        ' deletes anything.
        If pm.gLock = 1 Then Response.Redirect(menu)
        ' OnClientClick is kept in view state, so an empty value here means a registration
        ' succeeded during this visit.
        If 戻るボタン.OnClientClick = "" Then
            Dim gs As New GanClass
            If 保険者() Then
                gs.GS画(pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, pm.gﾈﾝｹﾞﾂ, 0)
            Else
                gs.GSK戻(pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, pm.gﾈﾝｹﾞﾂ)
            End If
            cm.Log_Put(pm.guserid, pm.gﾈﾝﾄﾞ, pm.gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ａ表", "")
        Else
            ' Only insurer rows are deleted; a totals key row added by Data_Set stays.
            If 保険者() Then
                Dim db As New OdbcDbIf
                db.Connect("kokuho", "kokuho", "kokuho", -1)
                Dim dt As DataTable = db.ExecuteParam("SELECT FLG01 FROM 月年有無表 WHERE TUKI = ? AND TCD = ? AND HCD = ? AND DIV = 1", pm.gﾈﾝｹﾞﾂ, pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
                ' A missing row or FLG01 of 0 (Val gives 0 for non-numeric text) means the month
                ' was never registered, so the key row Data_Set may have added is removed.
                If dt.Rows.Count = 0 OrElse Val(dt.Rows(0)(0).ToString) = 0 Then
                    db.ExecuteParam("DELETE FROM GETUA0 WHERE NENDO = ? AND TUKI = ? AND TCD = ? AND HCD = ?", pm.gﾈﾝﾄﾞ, pm.gﾈﾝｹﾞﾂ, pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
                End If
                db.Dispose()
            End If
            cm.Log_Put(pm.guserid, pm.gﾈﾝﾄﾞ, pm.gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ａ表（キャンセル）", "")
        End If
        Response.Redirect(menu)
    End Sub

    ''' <summary>別の窓を開く（スクリプト）</summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim sScript As String = "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')"
        ' RegisterStartupScript drops a second script with the same type and key, so a random key
        ' lets several windows open in one response.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & New Random().Next(99999).ToString("00000"), "<script type='text/javascript'>" & sScript & "</script>")
    End Sub

    ''' <summary>メッセージを出す（スクリプト）</summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Quotes and line breaks are removed so the text cannot end the JavaScript string. With
        ' the fixed key "Mess1", only the first message registered in a response appears.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
