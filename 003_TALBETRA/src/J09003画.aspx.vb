''' <summary>
''' 様式第９（その３）の入力画面（JISY10 の DIV 2、市町村 HCD 1～299）。J09002画 にならう。
''' 項目はすべて J09003更 が他の様式から計算するので表示だけ（入力項目 に挙げた項目だけ入力できる）。
''' 登録：表示の値を UPDCHK の更新チェック付きで書き戻し、J09003更 と再表示を一つのトランザクションで行う。
''' ﾁｪｯｸ：J09003CHK → HJERR作 → × の項目に ERR → JPRINT.aspx?P=ERR1。戻る：登録済なら JS画、未登録なら
''' 実績有無表の FLG が 0 のとき行を消す。同じ形の様式 ９（５）・９－２（１）・９－２（２）・１（市町村） はこのクラスを継承し、
''' New で表・区分・項目を、チェック と 更新 でその様式のメソッドを替える。
''' </summary>
Public Class J09003画
    Inherits System.Web.UI.Page

    Protected WithEvents NENDO As Label
    Protected WithEvents 見出し As Label
    Protected WithEvents TCD As Label
    Protected WithEvents TNM As Label
    Protected WithEvents HCD As Label
    Protected WithEvents HNM As Label
    Protected WithEvents 登録ボタン As Button
    Protected WithEvents ﾁｪｯｸボタン As Button
    Protected WithEvents 仕様ボタン As Button
    Protected WithEvents 戻るボタン As Button

    '様式ごとの設定（区分 -1 は DIV で絞らない。下限～上限 は HCD の範囲）
    Protected 表 As String = "JISY10"
    ''' <summary>
    ''' With 区分 -1, 条件 drops the DIV condition.
    ''' </summary>
    Protected 区分 As Integer = 2
    Protected 下限 As Integer = 1
    Protected 上限 As Integer = 299
    Protected 様式 As String = "様式９（３）"
    Protected 帳票名 As String = "様式第９（その３）"
    Protected PDF As String = "J090003"
    Protected FLG As String = "FLG87"
    '戻るで JS画 に渡す FLG：1 は 更新F・ﾁｪｯｸF を立てる（その提出の最後の様式。JMENU1 の一括チェックの条件）
    Protected 入力完了 As Integer = 0
    ''' <summary>
    ''' The 25 items are five groups of J0n11, J0n21, J0n31, J0n32 and J0n33. Names ending in 32 are
    ''' rates and get eight decimals from 書式; each name is also the ID of its TextBox.
    ''' </summary>
    Protected 項目 As String() = {"J0111", "J0121", "J0131", "J0132", "J0133", "J0211", "J0221", "J0231", "J0232", "J0233",
                                  "J0311", "J0321", "J0331", "J0332", "J0333", "J0411", "J0421", "J0431", "J0432", "J0433",
                                  "J0511", "J0521", "J0531", "J0532", "J0533"}
    ''' <summary>
    ''' Empty here, so every field is read-only, Gamen_Check checks nothing, and no field gets
    ''' initial focus.
    ''' </summary>
    Protected 入力項目 As String() = {}
    'チェックのエラーコードと ERR を付ける項目（同じ順）
    Protected ﾁｪｯｸ項目 As String() = {"J0111", "J0121", "J0132", "J0133", "J0211", "J0221", "J0232", "J0233", "J0311",
                                     "J0321", "J0332", "J0333", "J0411", "J0421", "J0432", "J0433", "J0511", "J0521"}
    ''' <summary>
    ''' Range(5, 18) yields EJ09305 to EJ09322. Code i marks ﾁｪｯｸ項目(i), so EJ09305 goes with J0111
    ''' and EJ09322 with J0521.
    ''' </summary>
    Protected ｴﾗｰｺｰﾄﾞ As String() = Enumerable.Range(5, 18).Select(Function(i) "EJ093" & i.ToString("00")).ToArray
    ''' <summary>
    ''' Passed to HJERR作 and equal to the number of codes and checked items.
    ''' </summary>
    Protected ﾁｪｯｸ件数 As Integer = 18

    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct
    ''' <summary>
    ''' Index 0 holds the stamp being written and index 1 the stamp last read from the row; both
    ''' survive postbacks through Session("UpdChk").
    ''' </summary>
    Dim gupdchk(8) As String

    ''' <summary>
    ''' Subclasses override this and 更新 to run their own form's check and recomputation.
    ''' </summary>
    Protected Overridable Sub チェック(ByVal ck As ClsCheck)
        ck.J09003CHK(0)
    End Sub

    Protected Overridable Sub 更新(ByVal ku As ClsKousin)
        ku.J09003更(0)
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Without a session parameter the user is sent to login; Response.Redirect ends the
        ' request there.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        If Session("UpdChk") IsNot Nothing Then gupdchk = CType(Session("UpdChk"), String())

        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            ' Fields not listed in 入力項目 are read-only; onfocus selects the whole text for
            ' overwriting.
            For Each f As String In 項目
                欄(f).ReadOnly = Not 入力項目.Contains(f)
                欄(f).Attributes.Add("onfocus", "this.select();")
            Next
            NENDO.Text = cm.GetWareki(pm.gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(pm.gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　" & 帳票名
            TCD.Text = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            HCD.Text = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            Try
                Using db As New OdbcDbIf
                    db.Connect("kokuho", "kokuho", "kokuho", -1)
                    ' One row with two scalar subqueries; a missing name comes back as NULL and is
                    ' shown as an empty string.
                    Dim r As DataRow = db.ExecuteParam("SELECT (SELECT TNM FROM 都道府県ﾏｽﾀ WHERE TCD = ?), (SELECT HNM FROM 保険者マスタ WHERE TCD = ? AND HCD = ?)",
                                                       pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).Rows(0)
                    TNM.Text = r(0).ToString
                    HNM.Text = r(1).ToString
                    ' Runs on the same connection inside the Using block; any failure is only
                    ' shown as an alert.
                    Data_Set(db)
                End Using
            Catch ex As Exception
                JMsgBox("Data_Set", ex.Message)
            End Try
            If 入力項目.Length > 0 Then 欄(入力項目(0)).Focus()
        End If
    End Sub

    ''' <summary>
    ''' Each text box is found by its item name, so the markup IDs must equal the column names.
    ''' </summary>
    Private Function 欄(ByVal f As String) As TextBox
        Return CType(FindControl(f), TextBox)
    End Function

    ''' <summary>
    ''' 1234567 becomes "1,234,567" and a rate of 0.5 becomes "0.50000000".
    ''' </summary>
    Private Function 書式(ByVal f As String) As String
        '率（…32）は小数 8 桁、ほかは金額・人数
        Return If(f.EndsWith("32"), "{0:###0.00000000}", "{0:###,###,###,##0}")
    End Function

    ''' <summary>この画面の行（年度・都道府県・保険者・HCD の範囲・区分）の条件と値</summary>
    Private Function 条件(ByVal 値 As List(Of Object)) As String
        値.AddRange({pm.gﾈﾝﾄﾞ, pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 下限, 上限})
        If 区分 < 0 Then Return " WHERE NENDO = ? AND TCD = ? AND HCD = ? AND HCD BETWEEN ? AND ?"
        値.Add(区分)
        Return " WHERE NENDO = ? AND TCD = ? AND HCD = ? AND HCD BETWEEN ? AND ? AND DIV = ?"
    End Function

    ''' <summary>呼び出し側の接続（トランザクション中ならその中）で読み、画面に移す。行がなければ画面はそのまま</summary>
    Private Sub Data_Set(ByVal db As OdbcDbIf)
        Dim 値 As New List(Of Object)
        ' SELECT * must return a column for every item and UPDCHK.
        Dim dt As DataTable = db.ExecuteParam("SELECT * FROM " & 表 & 条件(値), 値.ToArray)
        ' With no row, the fields keep their markup text and no UPDCHK is stored, so a later
        ' register updates 0 rows and fails.
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        For Each f As String In 項目
            欄(f).Text = If(IsDBNull(r(f)), "0", String.Format(書式(f), r(f)))
        Next
        '更新チェック用
        gupdchk(0) = ""
        gupdchk(1) = r("UPDCHK").ToString
        Session("UpdChk") = gupdchk
    End Sub

    ''' <summary>画面の値を書き戻す。UPDCHK が読んだときのままの行だけを更新し、0 行なら他のユーザが先に登録した</summary>
    Private Sub Data_Update(ByVal db As OdbcDbIf)
        Dim dtNow As DateTime = DateTime.Now
        ' The 19-character timestamp plus three millisecond digits is cut to 20 characters,
        ' keeping only the tenths of a second.
        gupdchk(0) = (dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")).Substring(0, 20)
        ' Decimal.Parse accepts the thousands separators that 書式 inserts; text that does not parse
        ' throws and rolls back the register.
        Dim 値 As New List(Of Object)(項目.Select(Function(f) CObj(Decimal.Parse(欄(f).Text))))
        値.Add(gupdchk(0))
        ' Parameter order: the item values, the new UPDCHK, the 条件 values, then the old UPDCHK
        ' appended below. The CTE returns how many rows the UPDATE changed.
        Dim sql As String = "WITH u AS (UPDATE " & 表 & " SET " & String.Join(", ", 項目.Select(Function(f) f & " = ?")) & ", UPDCHK = ?" &
                            条件(値) & " AND UPDCHK = ? RETURNING PKSEQ) SELECT COUNT(*) FROM u"
        値.Add(gupdchk(1))
        ' Zero rows means UPDCHK no longer matches the value read, or the row is gone.
        If CInt(db.ExecuteParam(sql, 値.ToArray).Rows(0)(0)) = 0 Then
            Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
        End If
        ' The new stamp becomes the expected one, so a second register on the same page still
        ' matches.
        gupdchk(1) = gupdchk(0)
        Session("UpdChk") = gupdchk
    End Sub

    ''' <summary>入力項目を半角にして数値か確かめる。数値でない項目は 0 にして、最初の項目にフォーカス</summary>
    Private Function Gamen_Check() As Boolean
        Dim wFocus As TextBox = Nothing
        For Each f As String In 入力項目
            Dim t As TextBox = 欄(f)
            t.Text = StrConv(t.Text, VbStrConv.Narrow, 0)
            If Decimal.TryParse(t.Text, Nothing) Then
                t.Text = String.Format(書式(f), CDec(t.Text))
            Else
                t.Text = "0"
                If wFocus Is Nothing Then wFocus = t
            End If
        Next
        If wFocus Is Nothing Then Return True
        JMsgBox("データチェック", "入力内容を確認して下さい。")
        wFocus.Focus()
        Return False
    End Function

    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' The check object receives the session's year, prefecture, insurer, month and DIV before
        ' any check runs.
        Dim ck As New ClsCheck
        ck.Open()
        ck.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ck.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ck.gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        ck.gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        ck.gdiv = pm.gdiv
        Try
            ' Clears the ERR marks from a previous run before checking again.
            For Each f As String In ﾁｪｯｸ項目
                CType(FindControl(f & "MK"), Label).Text = ""
            Next
            ' Old error rows are deleted before the form's check writes new ones.
            ck.HJERR削()
            ck.HJERRW削()
            チェック(ck)
            ck.HJERR作(ﾁｪｯｸ件数)
            For i As Integer = 0 To ｴﾗｰｺｰﾄﾞ.Length - 1
                ' A label is marked only when its code has a row with 正誤 = '×' in HJERR.
                If ck.Exist(1, ｴﾗｰｺｰﾄﾞ(i), "HJERR", "ERRCD", "正誤 = '×' ") Then CType(FindControl(ﾁｪｯｸ項目(i) & "MK"), Label).Text = "ERR"
            Next
            ' The session parameter is saved with gikbn1 = 2 before the error print window opens.
            pm.gikbn1 = 2
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Closed in Finally on both paths.
            ck.Close()
        End Try
    End Sub

    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 登録ボタン.Click
        If Not Gamen_Check() Then Exit Sub
        ' A copy of the stamps is kept so that a failed register can restore them.
        Dim wNowChk() As String = CType(gupdchk.Clone, String())
        Dim cn As New OdbcDbIf
        Try
            cn.Connect("kokuho", "kokuho", "kokuho", -1)
            ' The update, the form's recomputation and the reread share one transaction, so a
            ' failure in any step leaves the row as it was.
            cn.BeginTransaction()
            Data_Update(cn)
            更新(New ClsKousin(cn) With {.gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ, .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ})
            ' Rereading inside the transaction shows the values recomputed by 更新, not only the
            ' typed ones.
            Data_Set(cn)
            cn.CommitTransaction()
            戻るボタン.OnClientClick = ""
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
        Catch ex As Exception
            '更新チェックキーを起動時の値に戻す
            gupdchk = wNowChk
            gupdchk(0) = ""
            Session("UpdChk") = gupdchk
            cn.RollbackTransaction()
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, Request.UserHostAddress, Request.Browser.Browser & Request.Browser.Version,
                                      pm.guserid, Me.GetType.BaseType.Name, "登録ボタン_Click", ex.Source, ex.Message))
            JMsgBox("登録ボタン_Click", ex.Message)
        Finally
            ' Disconnects on success and on failure.
            cn.Disconnect()
        End Try
    End Sub

    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 仕様ボタン.Click
        ' Opens PDF/J090003_ plus the four-digit year .pdf in a new window.
        Window_Open("PDF/" & PDF & "_" & pm.gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 戻るボタン.Click
        ' A locked session skips status update, deletion and logging.
        If pm.gLock <> 1 Then
            If 戻るボタン.OnClientClick = "" Then
                '登録済
                Dim cJan As New ClsJan
                ' 入力完了 is passed through; a subclass sets it to 1 when its form is the last of a
                ' submission.
                cJan.JS画(pm.gﾈﾝﾄﾞ, pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 入力完了, 0, 下限, 上限)
                cm.Log_Put(pm.guserid, pm.gﾈﾝﾄﾞ, pm.gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　" & 様式, "")
            Else
                'キャンセル：実績有無表の FLG が 0（行なしを含む）なら登録されていない行を消す
                Using db As New OdbcDbIf
                    db.Connect("kokuho", "kokuho", "kokuho", -1)
                    Dim jan As DataTable = db.ExecuteParam("SELECT " & FLG & " FROM 実績有無表 WHERE NENDO = ? AND TCD = ? AND HCD = ?",
                                                           pm.gﾈﾝﾄﾞ, pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
                    ' No status row, or a flag value of 0, means the form was never registered, so
                    ' the row this page would have edited is deleted.
                    If jan.Rows.Count = 0 OrElse Val(jan.Rows(0)(0).ToString) = 0 Then
                        Dim 値 As New List(Of Object)
                        db.ExecuteParam("DELETE FROM " & 表 & 条件(値), 値.ToArray)
                    End If
                End Using
                cm.Log_Put(pm.guserid, pm.gﾈﾝﾄﾞ, pm.gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　" & 様式 & "（キャンセル）", "")
            End If
        End If
        ' Returns to JMENU1 unless the session names another menu.
        Response.Redirect(If(pm.gmenu = "", "JMENU1.aspx", pm.gmenu))
    End Sub

    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' A random key lets several windows be registered in one response without replacing each
        ' other.
        Dim wKey As String = New Random().Next(99999).ToString("00000")
        ClientScript.RegisterStartupScript(Me.GetType, "Key" & wKey, "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Line breaks and quotes are removed so the message cannot break the JavaScript string
        ' literal.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key is fixed, so only the first alert registered in a response is emitted.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>" & "alert('" & pMsg1 & "\n" & pMsg2 & "'); " & "</script>")
    End Sub

End Class
