' Shows, validates and saves the B-table monthly report in its older layout. The report spans one
' GETUB0 row and one GETUB02 row with the same TCD, HCD, NENDO and month. Insurers and totals
' differ in five GYB columns and three rates. 列 turns range strings into column names and ID名
' turns those into box IDs, and every item loop runs over 項目() then 項目2. Data_Set reads both rows
' through a join and keeps both UPDCHK stamps in the session. Data_Update writes both in one
' transaction only if neither stamp changed, while the check button marks boxes flagged by GB0CHK7
' and the back button records status or deletes unregistered key rows.
Imports System.Web.UI.WebControls
Imports ZALVANEX.ClsCommon

''' <summary>
''' 事業月報Ｂ表（GETUB0・GETUB02）の 2018/03 までの様式（前年度Ｂ表は 2019/03 まで）の入力画面。保険者（HCD 1～887）の様式２と
''' 県計・市計・組計（HCD 0/999/888）の様式８を HCD で分ける（GB0画81 と同じ）。項目は印刷（GB0印71/72、計は GBS印71/72）の列、
''' 率は GB0画81 の式、ERR 印はチェック（ClsCheck.GB0CHK7）の規則の項目。テキストボックスは GB0画81 と同じ名前（G0B021 は B21、
''' GYB3_2 は YB3_2、RITU01 は B率1）、その印は "B21MK"。
''' </summary>
Public Class GB0画7
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Only fixed controls are declared; item boxes (B21, YB3_2 …) and their MK labels are found by
    ''' FindControl, so each column in 項目1 and 項目2 needs a box with the ID that ID名 gives.
    ''' </summary>
    Protected WithEvents form1 As System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents 様式名 As Label
    Protected WithEvents 年月 As Label
    Protected WithEvents TCD As Label
    Protected WithEvents TNM As Label
    Protected WithEvents HCD As Label
    Protected WithEvents HNM As Label
    Protected WithEvents エラー表示 As Label
    Protected WithEvents B率1 As TextBox
    Protected WithEvents B率2 As TextBox
    Protected WithEvents B率3 As TextBox
    Protected WithEvents 備考01 As TextBox
    Protected WithEvents 備考02 As TextBox
    Protected WithEvents 備考03 As TextBox
    Protected WithEvents 登録ボタン As Button
    Protected WithEvents ﾁｪｯｸボタン As Button
    Protected WithEvents 仕様ボタン As Button
    Protected WithEvents 戻るボタン As Button

    ''' <summary>
    ''' Page_Load reloads this from Session("Param") each request, and Data_Check stores it back
    ''' after setting gikbn1.
    ''' </summary>
    Dim pm As Param_Struct
    Dim cm As New ClsCommon
    ''' <summary>(0) この登録で書く更新チェック、(1) GETUB0、(2) GETUB02 を読んだときの更新チェック</summary>
    Dim gupdchk(2) As String

    ''' <summary>GETUB0 の項目（GB0印71/72 の tb1 の列）。GYB7_1～GYB9_1 は保険者だけ</summary>
    Private Shared ReadOnly 項目1 As List(Of String) = 列("21-31,33,35-44,71-75,77-88,90-146,152,154,156,159-163,174-177,179-182,185-195,200,201,205-219",
                                                        "GYB3_2", "GYB4_2", "GYB5_2", "GYB6_2", "GYB7_1", "GYB7_2", "GYB8_1", "GYB8_2", "GYB9_1")
    ''' <summary>GETUB02 の項目（GB0印71/72 の tb2 の列）</summary>
    Private Shared ReadOnly 項目2 As List(Of String) = 列("220-226,228,229,231-244,246-260,278-288")
    ''' <summary>
    ''' 項目() drops these columns on totals screens and Page_Load hides their boxes, so a totals save
    ''' never writes them.
    ''' </summary>
    Private Shared ReadOnly 保険者項目 As String() = {"GYB7_1", "GYB7_2", "GYB8_1", "GYB8_2", "GYB9_1"}

    ''' <summary>ERR 印を付ける項目（GB0CHK7 のｴﾗｰｺｰﾄﾞの規則の左辺、同じかを比べる２項目は両方。GB0画81 にあるｺｰﾄﾞは同じ項目）</summary>
    Private Shared ReadOnly 印 As New Dictionary(Of String, String()) From {
        {"EGBC150", {"B81"}}, {"EGBC151", {"B247"}}, {"EGBC152", {"B248", "B284"}}, {"EGBC153", {"B250", "B258"}},
        {"EGBC154", {"B251", "B287"}}, {"EGBC155", {"B220", "B231"}}, {"EGBC156", {"B221", "B233"}}, {"EGBC019", {"B21"}},
        {"EGBC020", {"B22"}}, {"EGBC024", {"B81"}}, {"EGBC025", {"B81"}}, {"EGBC026", {"B82"}}, {"EGBC027", {"B83"}},
        {"EGBC028", {"B86", "B145"}}, {"EGBC051", {"B156"}}, {"EGBC052", {"B179", "B181"}}, {"EGBC128", {"B24", "B191"}},
        {"EGBC129", {"B175", "B186"}}, {"EGBC130", {"B177", "B188"}}, {"EGBC131", {"B179", "B200"}}, {"EGBC135", {"B176"}},
        {"EGBC136", {"B72"}}, {"EGBC137", {"B73"}}, {"EGBC138", {"B75"}}, {"EGBC139", {"B152"}}, {"EGBC140", {"B72"}},
        {"EGBC141", {"B73"}}, {"EGBC142", {"B75"}}, {"EGBC143", {"B152"}}, {"EGBC146", {"B123"}}, {"EGBC147", {"B133"}},
        {"EGBC148", {"B140"}}, {"EGBC149", {"B140"}}}

    ''' <summary>"21-31,33" の列番号を G0B021… の列名にし、names を足す</summary>
    Private Shared Function 列(ByVal nos As String, ByVal ParamArray names() As String) As List(Of String)
        Dim l As New List(Of String)
        ' Each comma-separated piece is one number or a range. "33" splits into one element, so
        ' the first and last are equal and one column is added; "21-31" adds G0B021 to G0B031,
        ' eleven columns.
        For Each r As String In nos.Split(","c)
            Dim a() As String = r.Split("-"c)
            For n As Integer = CInt(a(0)) To CInt(a(a.Length - 1))
                l.Add("G0B" & n.ToString("000"))
            Next
        Next
        ' Named columns follow the numbered ones, which fixes their place in the SELECT and UPDATE
        ' lists.
        l.AddRange(names)
        Return l
    End Function

    ''' <summary>列名のテキストボックス（G0B021 は B21、GYB3_2 は YB3_2）</summary>
    Private Function 欄(ByVal col As String) As TextBox
        ' CType yields Nothing when no box has that ID.
        Return CType(FindControl(ID名(col)), TextBox)
    End Function

    Private Shared Function ID名(ByVal col As String) As String
        ' "G0B021" becomes CInt("021") = 21 and so "B21", losing leading zeros; any other name
        ' loses its first letter, so "GYB3_2" becomes "YB3_2".
        Return If(col.StartsWith("G0B"), "B" & CInt(col.Substring(3)), col.Substring(1))
    End Function

    Private Function 保険者() As Boolean
        ' HCD 0, 888 and 999 fall outside this range and are totals screens.
        Return pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887
    End Function

    ''' <summary>この保険者の画面の GETUB0 の項目（計は GYB7_1～GYB9_1 なし）</summary>
    Private Function 項目() As List(Of String)
        ' Keeps the order of 項目1; totals drop the five columns of 保険者項目.
        Return 項目1.Where(Function(c) 保険者() Or Not 保険者項目.Contains(c)).ToList
    End Function

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Without the session parameter nothing can be keyed, so the user goes back to login.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        End If
        pm = CType(Session("Param"), Param_Struct)
        ' Stamps from Data_Set or Data_Update reach later postbacks only through
        ' Session("UpdChk").
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If
        ' Postbacks keep the user's edits through view state, so the rows are read only on first
        ' display.
        If IsPostBack Then Exit Sub

        戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
        ' Clearing OnClientClick also clears the "not registered" flag that 戻るボタン_Click tests, so
        ' a locked screen returns without prompting.
        If pm.gLock = 1 Then
            登録ボタン.Visible = False
            ﾁｪｯｸボタン.Visible = False
            戻るボタン.OnClientClick = ""
        End If
        様式名.Text = If(保険者(), "様式２", "様式８")
        年月.Text = cm.GetWareki(pm.gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度" & "　：　" & cm.GetWareki(pm.gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) & "年" & pm.gﾈﾝｹﾞﾂ.ToString("M月")
        TCD.Text = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
        HCD.Text = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
        エラー表示.Visible = False
        ' Gamen_Check computes the rates, so they cannot be typed. Totals always get 0, so the
        ' boxes are hidden there.
        For Each t As TextBox In {B率1, B率2, B率3}
            t.ReadOnly = True
            t.Visible = 保険者()
        Next
        ' Totals screens neither read nor save these columns, so their boxes are hidden.
        For Each c As String In 保険者項目
            欄(c).Visible = 保険者()
        Next
        Data_Set()
        欄("G0B021").Focus()
    End Sub

    ''' <summary>GETUB0・GETUB02 の行を画面に出す（ない表にはキー行を追加してから）。都道府県名・保険者名も読む</summary>
    Private Function Data_Set() As Boolean
        Dim db As New OdbcDbIf
        ' Selecting tb1.c returns a column named c itself, which the copy loop looks up. Both
        ' tables have UPDCHK, so the two stamps get separate aliases.
        Dim sql As String = "SELECT " & String.Join(", ", 項目.Select(Function(c) "tb1." & c).Concat(項目2.Select(Function(c) "tb2." & c))) &
                            ", tb1.RITU01, tb1.RITU02, tb1.RITU03, tb1.MSG101, tb1.MSG102, tb1.MSG103, COALESCE(tb1.UPDCHK, '') AS UPD1, COALESCE(tb2.UPDCHK, '') AS UPD2" &
                            " FROM GETUB0 AS tb1 INNER JOIN GETUB02 AS tb2 ON tb1.TCD = tb2.TCD AND tb1.HCD = tb2.HCD AND tb1.NENDO = tb2.NENDO AND tb1.TUKI = tb2.TUKI" &
                            " WHERE tb1.TCD = ? AND tb1.HCD = ? AND tb1.NENDO = ? AND tb1.TUKI = ?"
        Dim key() As Object = {pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, pm.gﾈﾝﾄﾞ, pm.gﾈﾝｹﾞﾂ}
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            TNM.Text = db.ExecuteParam("SELECT TNM FROM 都道府県ﾏｽﾀ WHERE TCD = ?", key(0)).Rows.Cast(Of DataRow).Select(Function(x) x(0).ToString).FirstOrDefault
            HNM.Text = db.ExecuteParam("SELECT HNM FROM 保険者マスタ WHERE TCD = ? AND HCD = ?", key(0), key(1)).Rows.Cast(Of DataRow).Select(Function(x) x(0).ToString).FirstOrDefault
            Dim dt As DataTable = db.ExecuteParam(sql, key)
            ' The inner join returns nothing when either table lacks the row. Each table is
            ' therefore checked alone, and only the missing one gets a key row, with CHKKEY built
            ' the same fixed-width way from NENDO, month, TCD, HCD and gdiv.
            If dt.Rows.Count = 0 Then
                For Each tbl As String In {"GETUB0", "GETUB02"}
                    If db.ExecuteParam("SELECT 1 FROM " & tbl & " WHERE TCD = ? AND HCD = ? AND NENDO = ? AND TUKI = ?", key).Rows.Count = 0 Then
                        db.ExecuteParam("INSERT INTO " & tbl & " (NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, CDATE) VALUES (?, ?, ?, ?, ?, ?, 0, now())",
                                        pm.gﾈﾝﾄﾞ, pm.gﾈﾝｹﾞﾂ, pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, pm.gdiv,
                                        pm.gﾈﾝﾄﾞ.ToString("yyyy") & pm.gﾈﾝｹﾞﾂ.ToString("yyyyMM") & pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & pm.gdiv.ToString("d2"))
                    End If
                Next
                ' Re-read so new rows go through the same display path.
                dt = db.ExecuteParam(sql, key)
            End If
            ' The connection closes before the copy; the DataTable already holds the row.
            db.Disconnect()
            Dim r As DataRow = dt.Rows(0)
            ' Null columns show as 0 with thousands grouped.
            For Each c As String In 項目().Concat(項目2)
                欄(c).Text = String.Format("{0:###,###,###,##0}", If(IsDBNull(r(c)), 0D, r(c)))
            Next
            ' Rates keep two decimals, e.g. 12.5 shows as "12.50".
            B率1.Text = String.Format("{0:##0.00}", If(IsDBNull(r("RITU01")), 0D, r("RITU01")))
            B率2.Text = String.Format("{0:##0.00}", If(IsDBNull(r("RITU02")), 0D, r("RITU02")))
            B率3.Text = String.Format("{0:##0.00}", If(IsDBNull(r("RITU03")), 0D, r("RITU03")))
            備考01.Text = r("MSG101").ToString
            備考02.Text = r("MSG102").ToString
            備考03.Text = r("MSG103").ToString
            ' Each table's stamp is kept separately, since Data_Update checks each against its own
            ' row.
            gupdchk(1) = r("UPD1").ToString
            gupdchk(2) = r("UPD2").ToString
            Session("UpdChk") = gupdchk
            Return True
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
            Return False
        Finally
            db.Dispose()
        End Try
    End Function

    ''' <summary>入力を数値に直し（数値でない欄は 0 にして知らせる）、率を GB0画81 の式で求める（計は 0）</summary>
    Private Function Gamen_Check() As Boolean
        ' Only the first failing box is kept, so the focus goes to the earliest bad entry.
        Dim err As TextBox = Nothing
        For Each c As String In 項目().Concat(項目2)
            Dim t As TextBox = 欄(c)
            ' Full-width digits and commas become half-width so TryParse can read them; the
            ' reformat leaves a whole number, which is what gets saved.
            t.Text = StrConv(t.Text, VbStrConv.Narrow)
            If Decimal.TryParse(t.Text, Nothing) Then
                t.Text = String.Format("{0:###,###,###,##0}", CDec(t.Text))
            Else
                ' The box becomes 0 so the rates can still be computed, but the method returns
                ' False.
                t.Text = "0"
                If err Is Nothing Then err = t
            End If
        Next
        ' v parses the text the loop above has just normalised, so it must run after that loop.
        Dim v = Function(n As Integer) Decimal.Parse(欄("G0B" & n.ToString("000")).Text)
        ' Each row gives numerator, minuend and subtrahend columns: B率1 = B97 / (B96 − B101) ×
        ' 100. With B97 = 50, B96 = 300 and B101 = 100, d is 200 and the rate shows as "25.00".
        Dim 率(,) As Integer = {{97, 96, 101}, {103, 102, 107}, {109, 108, 113}}
        Dim 率欄() As TextBox = {B率1, B率2, B率3}
        For i As Integer = 0 To 2
            Dim d As Decimal = v(率(i, 1)) - v(率(i, 2))
            ' Totals and a zero denominator give 0 instead of dividing. A result whose magnitude
            ' exceeds 999.99 is shown as 999.99, e.g. 1500.
            Dim x As Decimal = If(Not 保険者() Or d = 0, 0D, v(率(i, 0)) / d * 100)
            率欄(i).Text = String.Format("{0:##0.00}", If(Math.Abs(x) > 999.99D, 999.99D, x))
        Next
        ' Rates are refreshed even when the method returns False.
        If err IsNot Nothing Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            err.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>画面の項目で GETUB0・GETUB02 を更新する（一つのトランザクション）。読んだあとに他の利用者が登録していたときは更新しない</summary>
    Private Function Data_Update() As Boolean
        Dim db As New OdbcDbIf
        Dim udate As DateTime = DateTime.Now
        ' The stamp is the time to the tenth of a second, e.g. 10:15:30.457 ends in "10:15:304".
        gupdchk(0) = (udate.ToString("yyyy/MM/dd HH:mm:ss") & udate.Millisecond.ToString("000")).Substring(0, 20)
        ' True only between BeginTransaction and CommitTransaction, so the Catch rolls back only
        ' an open transaction.
        Dim trans As Boolean = False
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            db.BeginTransaction()
            trans = True
            ' Each table's update checks its own stamp. If either returns no row, the exception
            ' rolls back both, so the pair is never half-written.
            For Each tbl As String In {"GETUB0", "GETUB02"}
                Dim prm As New List(Of Object) From {gupdchk(0)}
                Dim sql As String = "WITH u AS (UPDATE " & tbl & " SET UPDCHK = ?"
                ' GETUB0 takes 項目(), so totals skip the GYB columns; GETUB02 takes 項目2.
                For Each c As String In If(tbl = "GETUB0", 項目(), 項目2)
                    sql &= ", " & c & " = ?"
                    prm.Add(Decimal.Parse(欄(c).Text))
                Next
                ' Rates and remarks live only in GETUB0.
                If tbl = "GETUB0" Then
                    sql &= ", RITU01 = ?, RITU02 = ?, RITU03 = ?, MSG101 = ?, MSG102 = ?, MSG103 = ?"
                    prm.AddRange({Decimal.Parse(B率1.Text), Decimal.Parse(B率2.Text), Decimal.Parse(B率3.Text), 備考01.Text, 備考02.Text, 備考03.Text})
                End If
                sql &= " WHERE TCD = ? AND HCD = ? AND NENDO = ? AND TUKI = ? AND COALESCE(UPDCHK, '') = ? RETURNING UPDCHK) SELECT UPDCHK FROM u"
                ' The stamp condition uses gupdchk(1) for GETUB0 and gupdchk(2) for GETUB02.
                prm.AddRange({pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, pm.gﾈﾝﾄﾞ, pm.gﾈﾝｹﾞﾂ, gupdchk(If(tbl = "GETUB0", 1, 2))})
                If db.ExecuteParam(sql, prm.ToArray).Rows.Count = 0 Then
                    Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
                End If
            Next
            ' Reached only after both updates returned a row.
            db.CommitTransaction()
            trans = False
            db.Disconnect()
            ' Both rows now carry the written stamp, so a second registration from this screen
            ' matches.
            gupdchk(1) = gupdchk(0)
            gupdchk(2) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Return True
        Catch ex As Exception
            ' Undoes the GETUB0 update when GETUB02 fails.
            If trans Then db.RollbackTransaction()
            JMsgBox("Data_Update", ex.Message)
            Return False
        Finally
            db.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' チェック（GNERR を消して GB0CHK7、GNERR作）：×の項目に ERR を付けて赤くし、件数を出してエラー一覧の印刷（GPRINT.aspx?P=ERR1）を開く
    ''' </summary>
    Private Function Data_Check() As Boolean
        Dim cc As New ClsCheck
        Dim first As TextBox = Nothing
        Dim nerr As Integer = 0
        ' Every box is reset and its mark cleared, so only this run's findings show.
        For Each c As String In 項目().Concat(項目2)
            欄(c).BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
            Dim mk As Label = TryCast(FindControl(ID名(c) & "MK"), Label)
            If mk IsNot Nothing Then mk.Text = ""
        Next
        cc.Open()
        cc.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        cc.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cc.gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        cc.gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        cc.gdiv = pm.gdiv
        Try
            ' Earlier findings are cleared, GB0CHK7 runs, and GNERR is filled for the query below.
            cc.GERRW削()
            cc.GB0CHK7(0)
            cc.GNERR作(41)
            Dim db As New OdbcDbIf
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Only × rows are read, so this screen marks no △ items.
            Dim dt As DataTable = db.ExecuteParam("SELECT ERRCD FROM GNERR WHERE TCD = ? AND HCD = ? AND TUKI = ? AND 正誤 = '×'", pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, pm.gﾈﾝｹﾞﾂ)
            db.Dispose()
            For Each r As DataRow In dt.Rows
                ' Every × row counts, including codes with no entry in 印.
                nerr += 1
                If Not 印.ContainsKey(r("ERRCD").ToString) Then Continue For
                ' 印 holds box IDs, not column names. Each ID needs both a box and an MK label on
                ' the page, and every finding writes "ERR".
                For Each id As String In 印(r("ERRCD").ToString)
                    Dim t As TextBox = CType(FindControl(id), TextBox)
                    t.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                    CType(FindControl(id & "MK"), Label).Text = "ERR"
                    If first Is Nothing Then first = t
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
        ' AndAlso keeps the database untouched when the input check fails. Clearing OnClientClick
        ' then marks the screen as registered for 戻る.
        If Gamen_Check() AndAlso Data_Update() Then
            戻るボタン.OnClientClick = ""
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
        End If
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' Totals open the "S" PDF of the same layout.
        Window_Open(If(保険者(), "PDF/GB0画7.pdf", "PDF/GB0画7S.pdf"), "計算式表示")
    End Sub

    ''' <summary>
    ''' 戻る：登録したあとなら状況F（保険者）・状況県F（計）を入力済にしてログ、登録していなければ（月年有無表の FLG02、
    ''' 前年度の４・５月は FLG07 が 0 のとき）開いたときに追加した保険者の行を消す
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' An empty menu falls back to GMENU11.aspx; on a locked screen Response.Redirect ends the
        ' request before any status or delete.
        Dim menu As String = If(pm.gmenu = "", "GMENU11.aspx", pm.gmenu)
        If pm.gLock = 1 Then Response.Redirect(menu)
        ' OnClientClick persists in view state, so an empty value means a registration succeeded
        ' during this visit.
        If 戻るボタン.OnClientClick = "" Then
            Dim gs As New GanClass
            If 保険者() Then
                gs.GS画(pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, pm.gﾈﾝｹﾞﾂ, 0)
            Else
                gs.GSK戻(pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, pm.gﾈﾝｹﾞﾂ)
            End If
            cm.Log_Put(pm.guserid, pm.gﾈﾝﾄﾞ, pm.gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ｂ表", "")
        Else
            If 保険者() Then
                ' Months 4 and 5 counted in the previous NENDO, where the NENDO year differs from
                ' the month's year, use FLG07; every other month uses FLG02. For example, April of
                ' the year after the NENDO year reads FLG07.
                Dim flg As String = If((pm.gﾈﾝｹﾞﾂ.Month = 4 Or pm.gﾈﾝｹﾞﾂ.Month = 5) And pm.gﾈﾝﾄﾞ.Year <> pm.gﾈﾝｹﾞﾂ.Year, "FLG07", "FLG02")
                Dim db As New OdbcDbIf
                db.Connect("kokuho", "kokuho", "kokuho", -1)
                Dim dt As DataTable = db.ExecuteParam("SELECT " & flg & " FROM 月年有無表 WHERE TUKI = ? AND TCD = ? AND HCD = ? AND DIV = 1", pm.gﾈﾝｹﾞﾂ, pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
                ' A missing row or a flag of 0 means the month was never registered, so both key
                ' rows Data_Set may have added are deleted; totals rows are never deleted.
                If dt.Rows.Count = 0 OrElse Val(dt.Rows(0)(0).ToString) = 0 Then
                    For Each tbl As String In {"GETUB0", "GETUB02"}
                        db.ExecuteParam("DELETE FROM " & tbl & " WHERE NENDO = ? AND TUKI = ? AND TCD = ? AND HCD = ?", pm.gﾈﾝﾄﾞ, pm.gﾈﾝｹﾞﾂ, pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
                    Next
                End If
                db.Dispose()
            End If
            cm.Log_Put(pm.guserid, pm.gﾈﾝﾄﾞ, pm.gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ｂ表（キャンセル）", "")
        End If
        Response.Redirect(menu)
    End Sub

    ''' <summary>別の窓を開く（スクリプト）</summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim sScript As String = "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')"
        ' A random key keeps a later window script from being dropped as a duplicate of an earlier
        ' one in the same response.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & New Random().Next(99999).ToString("00000"), "<script type='text/javascript'>" & sScript & "</script>")
    End Sub

    ''' <summary>メッセージを出す（スクリプト）</summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Quotes and line breaks are stripped so the text cannot end the JavaScript string. The
        ' fixed key "Mess1" means only a response's first message appears.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
