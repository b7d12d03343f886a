''' <summary>
''' 様式第１の入力画面（市町村 HCD 1～299、JISY01）。組合の J01画2 にならう。
''' J0066・J0082・J0092・J0122・J0142・J0171・J0172 を入力し、ほかは J01更1 が他の様式（JISY10・JISY07001C・JISY11）から計算する。
''' 登録：UPDCHK の更新チェック付きで書き戻し、J01更1 と再表示を一つのトランザクションで行う。
''' ﾁｪｯｸ：J01CHK1 → HJERR作 → × の項目に ERR → JPRINT.aspx?P=ERR1。
''' 戻る：様式第１は市町村の本提出の最後の様式なので、登録済なら JS画 で ﾁｪｯｸF を立てる（メニューの一括チェックが開く）。
''' 未登録なら実績有無表の FLG35 が 0 のとき行を消す。
''' </summary>
Public Class J01画1
    Inherits System.Web.UI.Page

    Protected WithEvents NENDO As Label
    Protected WithEvents TCD As Label
    Protected WithEvents TNM As Label
    Protected WithEvents HCD As Label
    Protected WithEvents HNM As Label
    Protected WithEvents 登録ボタン As Button
    Protected WithEvents ﾁｪｯｸボタン As Button
    Protected WithEvents 仕様ボタン As Button
    Protected WithEvents 戻るボタン As Button

    Private ReadOnly 項目 As String() = {"J0061", "J0062", "J0063", "J0064", "J0065", "J0066", "J0071", "J0072", "J0073", "J0074",
                                         "J0081", "J0082", "J0083", "J0084", "J0091", "J0092", "J0093", "J0094", "J0121", "J0122",
                                         "J0123", "J0124", "J0141", "J0142", "J0143", "J0144", "J0171", "J0172", "J0173", "J0174"}
    Private ReadOnly 入力項目 As String() = {"J0066", "J0082", "J0092", "J0122", "J0142", "J0171", "J0172"}
    'J01CHK1 のエラーコードと ERR を付ける項目（同じ順）
    Private ReadOnly ｴﾗｰｺｰﾄﾞ As String() = {"EJ01001", "EJ01002", "EJ01003", "EJ01004", "EJ01005", "EJ01006", "EJ01007", "EJ01012",
                                          "EJ01015", "EJ01016", "EJ01017", "EJ01018", "EJ01019", "EJ01022", "EJ01023", "EJ01025",
                                          "EJ01026", "EJ01027", "EJ01028", "EJ01029"}
    Private ReadOnly ﾁｪｯｸ項目 As String() = {"J0061", "J0062", "J0063", "J0064", "J0065", "J0081", "J0091", "J0121",
                                            "J0071", "J0071", "J0072", "J0081", "J0091", "J0121", "J0141", "J0141",
                                            "J0171", "J0066", "J0171", "J0172"}

    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct
    Dim gupdchk(8) As String

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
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
            For Each f As String In 項目
                欄(f).ReadOnly = Not 入力項目.Contains(f)
                欄(f).Attributes.Add("onfocus", "this.select();")
            Next
            NENDO.Text = cm.GetWarekiR(pm.gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            TCD.Text = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            HCD.Text = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            Try
                Using db As New OdbcDbIf
                    db.Connect("kokuho", "kokuho", "kokuho", -1)
                    Dim r As DataRow = db.ExecuteParam("SELECT (SELECT TNM FROM 都道府県ﾏｽﾀ WHERE TCD = ?), (SELECT HNM FROM 保険者マスタ WHERE TCD = ? AND HCD = ?)",
                                                       pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).Rows(0)
                    TNM.Text = r(0).ToString
                    HNM.Text = r(1).ToString
                    Data_Set(db)
                End Using
            Catch ex As Exception
                JMsgBox("Data_Set", ex.Message)
            End Try
            欄(入力項目(0)).Focus()
        End If
    End Sub

    Private Function 欄(ByVal f As String) As TextBox
        Return CType(FindControl(f), TextBox)
    End Function

    ''' <summary>この画面の行（年度・都道府県・保険者、HCD 1～299）の条件と値</summary>
    Private Function 条件(ByVal 値 As List(Of Object)) As String
        値.AddRange({pm.gﾈﾝﾄﾞ, pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ})
        Return " WHERE NENDO = ? AND TCD = ? AND HCD = ? AND HCD BETWEEN 1 AND 299"
    End Function

    ''' <summary>呼び出し側の接続（トランザクション中ならその中）で読み、画面に移す。行がなければ画面はそのまま</summary>
    Private Sub Data_Set(ByVal db As OdbcDbIf)
        Dim 値 As New List(Of Object)
        Dim dt As DataTable = db.ExecuteParam("SELECT * FROM JISY01" & 条件(値), 値.ToArray)
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        For Each f As String In 項目
            欄(f).Text = If(IsDBNull(r(f)), "0", String.Format("{0:###,###,###,##0}", r(f)))
        Next
        '更新チェック用
        gupdchk(0) = ""
        gupdchk(1) = r("UPDCHK").ToString
        Session("UpdChk") = gupdchk
    End Sub

    ''' <summary>画面の値を書き戻す。UPDCHK が読んだときのままの行だけを更新し、0 行なら他のユーザが先に登録した</summary>
    Private Sub Data_Update(ByVal db As OdbcDbIf)
        Dim dtNow As DateTime = DateTime.Now
        gupdchk(0) = (dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond).Substring(0, 20)
        Dim 値 As New List(Of Object)(項目.Select(Function(f) CObj(Decimal.Parse(欄(f).Text))))
        値.Add(gupdchk(0))
        Dim sql As String = "UPDATE JISY01 SET " & String.Join(", ", 項目.Select(Function(f) f & " = ?")) & ", UPDCHK = ?" & 条件(値) & " AND UPDCHK = ? RETURNING PKSEQ"
        値.Add(gupdchk(1))
        If db.ExecuteParam(sql, 値.ToArray).Rows.Count = 0 Then
            Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
        End If
        gupdchk(1) = gupdchk(0)
        Session("UpdChk") = gupdchk
    End Sub

    ''' <summary>入力項目を半角にして数値か確かめる。数値でない項目は 0 にして、最初の項目にフォーカス</summary>
    Private Function Gamen_Check() As Boolean
        Dim wFocus As TextBox = Nothing
        For Each f As String In 入力項目
            Dim t As TextBox = 欄(f)
            t.Text = StrConv(t.Text, VbStrConv.Narrow, 0)
            If IsNumeric(t.Text) Then
                t.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(t.Text))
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
        Dim ck As New ClsCheck
        ck.Open()
        ck.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ck.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ck.gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        ck.gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        ck.gdiv = pm.gdiv
        Try
            For Each f As String In ﾁｪｯｸ項目
                CType(FindControl(f & "MK"), Label).Text = ""
            Next
            ck.HJERR削()
            ck.HJERRW削()
            ck.J01CHK1(0)
            ck.HJERR作(17)
            Dim ctl As TextBox = Nothing
            For i As Integer = 0 To ｴﾗｰｺｰﾄﾞ.Length - 1
                If ck.Exist(1, ｴﾗｰｺｰﾄﾞ(i), "HJERR", "ERRCD", "正誤 = '×' ") Then
                    CType(FindControl(ﾁｪｯｸ項目(i) & "MK"), Label).Text = "ERR"
                    If ctl Is Nothing Then ctl = 欄(ﾁｪｯｸ項目(i))
                End If
            Next
            If ctl IsNot Nothing Then ctl.Focus()
            pm.gikbn1 = 2
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
        Finally
            ck.Close()
        End Try
    End Sub

    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 登録ボタン.Click
        If Not Gamen_Check() Then Exit Sub
        Dim wNowChk() As String = CType(gupdchk.Clone, String())
        Dim cn As New OdbcDbIf
        Try
            cn.Connect("kokuho", "kokuho", "kokuho", -1)
            cn.BeginTransaction()
            Data_Update(cn)
            戻るボタン.OnClientClick = ""
            Dim au As New ClsKousin(cn) With {.gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ, .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ}
            au.J01更1(0)
            Data_Set(cn)
            cn.CommitTransaction()
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
        Catch ex As Exception
            '更新チェックキーを起動時の値に戻す
            gupdchk = wNowChk
            gupdchk(0) = ""
            Session("UpdChk") = gupdchk
            cn.RollbackTransaction()
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, Request.UserHostAddress, Request.Browser.Browser & Request.Browser.Version,
                                      pm.guserid, "J01画1", "登録ボタン_Click", ex.Source, ex.Message))
            JMsgBox("登録ボタン_Click", ex.Message)
        Finally
            cn.Disconnect()
        End Try
    End Sub

    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 仕様ボタン.Click
        Window_Open("PDF/J010000S_" & pm.gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 戻るボタン.Click
        If pm.gLock <> 1 Then
            If 戻るボタン.OnClientClick = "" Then
                '登録済：市町村の本提出の最後の様式なので、更新F・ﾁｪｯｸF を立てる（JMENU1 の一括チェックの条件）
                Dim au As New ClsJan
                au.JS画(pm.gﾈﾝﾄﾞ, pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, 0, 1, 299)
                cm.Log_Put(pm.guserid, pm.gﾈﾝﾄﾞ, pm.gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式１", "")
            Else
                'キャンセル：実績有無表の FLG35 が 0（行なしを含む）なら登録されていない行を消す
                Using db As New OdbcDbIf
                    db.Connect("kokuho", "kokuho", "kokuho", -1)
                    Dim jan As DataTable = db.ExecuteParam("SELECT FLG35 FROM 実績有無表 WHERE NENDO = ? AND TCD = ? AND HCD = ?",
                                                           pm.gﾈﾝﾄﾞ, pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
                    If jan.Rows.Count = 0 OrElse Val(jan.Rows(0)(0).ToString) = 0 Then
                        Dim 値 As New List(Of Object)
                        db.ExecuteParam("DELETE FROM JISY01" & 条件(値), 値.ToArray)
                    End If
                End Using
                cm.Log_Put(pm.guserid, pm.gﾈﾝﾄﾞ, pm.gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式１（キャンセル）", "")
            End If
        End If
        Response.Redirect(If(pm.gmenu = "", "JMENU1.aspx", pm.gmenu))
    End Sub

    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim wKey As String = New Random().Next(99999).ToString("00000")
        ClientScript.RegisterStartupScript(Me.GetType, "Key" & wKey, "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>" & "alert('" & pMsg1 & "\n" & pMsg2 & "'); " & "</script>")
    End Sub

End Class
