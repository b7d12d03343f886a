'=========================================================================================================
'[処理名]    交付要綱様式第４－４（別紙）入力（JISK04B。JMENU1/JMENU2 の交0404B が ClsMaej.JIS前 と ClsKousin.JK44B更 のあとに
'            開く。JK45B画 にならう）
'            登録：入力した金額を UPDATE（UPDCHK が読んだときのままの行だけ）→ JK44B更 → 読み直し（一つのトランザクション）
'            仕様：PDF/JK40400B_<年度>.pdf　戻る：登録していれば ClsJan.JS画、していなければ実績有無表 FLG38 が 0 のとき行を消す
'=========================================================================================================
Public Class JK44B画
    Inherits System.Web.UI.Page

    Protected WithEvents NENDO As Label
    Protected WithEvents TCD As Label
    Protected WithEvents TNM As Label
    Protected WithEvents HCD As Label
    Protected WithEvents HNM As Label
    Protected WithEvents 登録ボタン As Button
    Protected WithEvents 仕様ボタン As Button
    Protected WithEvents 戻るボタン As Button

    '入力する金額と、JK44B更 が様式１（JISY01）などから求める金額（読むだけ）。画面のテキストボックスは項目名と同じ ID
    Private ReadOnly 金額 As String() = {"J0041", "J0042", "J0101", "J0102"}
    ''' <summary>
    ''' Only 金額 is written by Data_Update; the nine 計算 ids are selected and shown read-only.
    ''' </summary>
    Private ReadOnly 計算 As String() = {"J0011", "J0012", "J0021", "J0061", "J0062", "J0071", "J0072", "J0081", "J0082"}

    ''' <summary>
    ''' These are refilled from Session("Param") on each request, since page fields do not survive a
    ''' postback.
    ''' </summary>
    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝﾄﾞ As Date
    Private gmenu As String
    '更新チェック（0: 書く値、1: 読んだ値）
    Private gupdchk(8) As String

    Private cm As New ClsCommon
    Private pm As New ClsCommon.Param_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Response.Redirect ends the request, so past this check pm always holds the session
        ' parameters.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gmenu = pm.gmenu
        ' The read stamp from first load reaches the 登録 postback only through this session copy.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = Session("UpdChk")
        End If

        ' OnClientClick is kept across postbacks, so setting the prompt once is enough; clearing
        ' it later marks the page as registered or locked.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If
            For Each id As String In 金額.Concat(計算)
                項目(id).ReadOnly = Array.IndexOf(計算, id) >= 0
                項目(id).Attributes.Add("onfocus", "this.select();")
            Next

            NENDO.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

            Dim db As New OdbcDbIf
            ' A load failure only raises an alert; the page still shows the markup values, and no
            ' stamp is read.
            Try
                db.Connect("kokuho", "kokuho", "kokuho", -1)
                Data_Set(db)
            Catch ex As Exception
                JMsgBox("Data_Set", ex.Message)
            Finally
                db.Disconnect()
            End Try
            項目(金額(0)).Focus()
        End If
    End Sub

    ''' <summary>
    ''' An id without a TextBox of that name yields Nothing or a cast error, and the caller then
    ''' throws.
    ''' </summary>
    Private Function 項目(ByVal id As String) As TextBox
        Return CType(FindControl(id), TextBox)
    End Function

    ''' <summary>行を読んで画面に出し、UPDCHK を読んだ値として持つ（行がなければ画面はそのまま）</summary>
    Private Sub Data_Set(ByVal db As OdbcDbIf)
        ' Keys with HCD outside 300–887 get no row, so nothing is shown and the stamp stays
        ' unread.
        Dim dt As DataTable = db.ExecuteParam("SELECT " & String.Join(", ", 金額.Concat(計算)) & ", UPDCHK FROM JISK04B" &
                                              " WHERE NENDO = ? AND TCD = ? AND HCD = ? AND HCD BETWEEN 300 AND 887",
                                              gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        ' Every column, whether input or computed, is shown as a whole amount: null as 0, and
        ' 2500000 as 2,500,000.
        For Each id As String In 金額.Concat(計算)
            項目(id).Text = String.Format("{0:###,###,###,##0}", If(IsDBNull(r(id)), 0D, r(id)))
        Next
        gupdchk(0) = ""
        gupdchk(1) = r("UPDCHK").ToString
        Session("UpdChk") = gupdchk
    End Sub

    ''' <summary>入力した金額を書く。UPDCHK が読んだときと違えば（他の人が書いた）例外</summary>
    Private Sub Data_Update(ByVal db As OdbcDbIf)
        Dim wrktime As DateTime = DateTime.Now
        ' Cutting the 22-character stamp to 20 leaves only tenths of a second; at 789 ms the stamp
        ' ends in "7".
        gupdchk(0) = (wrktime.ToString("yyyy/MM/dd HH:mm:ss") & wrktime.Millisecond.ToString("000")).Substring(0, 20)
        Dim sql As String = "WITH u AS (UPDATE JISK04B SET UPDCHK = ?"
        ' The placeholder order is the stamp, then the four 金額 in array order, then NENDO, TCD,
        ' HCD and the read stamp.
        Dim prm As New List(Of Object) From {gupdchk(0)}
        For Each id As String In 金額
            sql &= ", " & id & " = ?"
            prm.Add(Decimal.Parse(項目(id).Text))
        Next
        sql &= " WHERE NENDO = ? AND TCD = ? AND HCD = ? AND HCD BETWEEN 300 AND 887 AND COALESCE(UPDCHK, '') = ? RETURNING UPDCHK)" &
               " SELECT UPDCHK FROM u"
        prm.AddRange(New Object() {gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gupdchk(1)})
        ' An empty result means no row matched both the key and the read stamp; the exception
        ' sends 登録ボタン_Click into its rollback.
        If db.ExecuteParam(sql, prm.ToArray).Rows.Count = 0 Then
            Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
        End If
        gupdchk(1) = gupdchk(0)
        Session("UpdChk") = gupdchk
    End Sub

    ''' <summary>入力項目を半角にして数値か調べる（数値でなければ 0 にして、最初の項目にカーソル）</summary>
    Private Function Gamen_Check() As Boolean
        Dim errBox As TextBox = Nothing
        For Each id As String In 金額
            Dim t As TextBox = 項目(id)
            ' Full-width digits and commas are narrowed first, so "１，０００" parses as 1000.
            t.Text = StrConv(t.Text, VbStrConv.Narrow)
            If Not Decimal.TryParse(t.Text, Nothing) Then
                t.Text = "0"
                If errBox Is Nothing Then errBox = t
            Else
                ' Valid input is redisplayed rounded to a whole number, so "999.6" becomes
                ' "1,000", and that is the value that gets saved.
                t.Text = String.Format("{0:###,###,###,##0}", CDec(t.Text))
            End If
        Next
        If errBox IsNot Nothing Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            errBox.Focus()
            Return False
        End If
        Return True
    End Function

    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 登録ボタン.Click
        If Gamen_Check() = False Then Exit Sub
        Dim keepchk(8) As String
        Array.Copy(gupdchk, keepchk, 9)
        Dim db As New OdbcDbIf
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Data_Update, JK44B更 and the re-read all run after BeginTransaction on this one
            ' connection. An exception from JK44B更 or from the re-read lands in the catch and
            ' rolls back the UPDATE as well.
            db.BeginTransaction()
            Data_Update(db)
            Dim kou As New ClsKousin(db) With {.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ, .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ}
            kou.JK44B更(0)
            ' Re-reading before the commit shows the amounts JK44B更 just computed and takes the
            ' row's current UPDCHK as the read stamp.
            Data_Set(db)
            db.CommitTransaction()
            戻るボタン.OnClientClick = ""
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
        Catch ex As Exception
            ' The pre-click stamps are restored and the write stamp is blanked before the
            ' rollback, so a retry compares against the last successful read.
            Array.Copy(keepchk, gupdchk, 9)
            gupdchk(0) = String.Empty
            Session("UpdChk") = gupdchk
            db.RollbackTransaction()
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, Request.UserHostAddress, Request.Browser.Browser & Request.Browser.Version,
                                      guserid, "JK44B画", "登録ボタン_Click", ex.Source, ex.Message))
            JMsgBox("登録ボタン_Click", ex.Message)
        Finally
            db.Disconnect()
        End Try
    End Sub

    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 仕様ボタン.Click
        Window_Open("PDF/JK40400B_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 戻るボタン.Click
        If pm.gLock <> 1 Then
            If 戻るボタン.OnClientClick = "" Then
                Dim jan As New ClsJan
                ' The fourth argument here is 1, whereas J21画 and JK45画 pass 0.
                jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, 0, 300, 887)
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　交付要綱様式第４－４（別紙）", "")
            Else
                '登録していない：実績有無表の FLG38 が 0（または行がない）なら開いたときの行を消す
                Using db As New OdbcDbIf
                    db.Connect("kokuho", "kokuho", "kokuho", -1)
                    ' The delete runs only when no 実績有無表 row for this key has a non-zero FLG38; a
                    ' null FLG38, or no row at all, both let it run.
                    db.ExecuteParam("DELETE FROM JISK04B WHERE NENDO = ? AND TCD = ? AND HCD = ? AND NOT EXISTS" &
                                    " (SELECT HCD FROM 実績有無表 WHERE NENDO = ? AND TCD = ? AND HCD = ? AND FLG38 <> 0)",
                                    gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
                End Using
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　交付要綱様式第４－４（別紙）（キャンセル）", "")
            End If
        End If
        ' An empty gmenu falls back to JMENU1.aspx.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' Next(99999) gives 0 to 99998, so keys look like "Key00042". The random suffix usually
        ' keeps a second window from being dropped as a repeated key.
        Dim n As Integer = New Random().Next(99999)
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" & n.ToString("00000"),
            "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Line breaks and both kinds of quote are removed, so the message stays inside the alert's
        ' single-quoted string.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
