' Base page for the three 変更申請 input screens. Each screen supplies g様式, the computed item IDs and
' Gamen_Keisan. Page_Load reads the session Param and UpdChk. On first display it sets up the
' controls and calls Data_Set, which fills TextBoxes named after the columns of five tables and
' stores each table's UPDCHK. Saving runs Gamen_Check, then Data_Update, which writes all tables
' in one transaction only if every UPDCHK still matches. Data_Check runs ClsCheck and opens the
' error print. 戻る advances the status or deletes the rows and goes back to the menu. Across
' postbacks, Session("UpdChk") and the cleared OnClientClick of 戻る carry the state.
Imports NORRABEX.ClsCommon

''' <summary>
''' 別添２－２（変更申請）の入力画面 HT022画21／22／23 に共通の部分。実績報告の JT022画61～63 と同じ仕事
''' （開く・ﾁｪｯｸ・登録・仕様・戻る）を、BET前 が作った HENKT22～225 の行（NENDO, TCD, HCD）で行う。
''' 画面の項目は H 列の名前の TextBox（列 H0011 → H011、H1261 → H1261）で、各画面がその項目、計算項目と式を持つ。
''' </summary>
Public MustInherit Class HT022画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Each screen's markup must have controls with these IDs for the fields to be bound.
    ''' </summary>
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 年月範囲1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TCD As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TNM As Global.System.Web.UI.WebControls.Label
    Protected WithEvents HCD As Global.System.Web.UI.WebControls.Label
    Protected WithEvents HNM As Global.System.Web.UI.WebControls.Label
    Protected WithEvents エラー表示 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 登録ボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 仕様ボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 戻るボタン As Global.System.Web.UI.WebControls.Button

    ''' <summary>様式（1～3 = 別添２－２（１）～（３））。画面のクラスが New で決める</summary>
    Protected g様式 As Integer
    ''' <summary>入力項目から計算する項目（入力できない）</summary>
    Protected g計算項目() As String = {}

    Dim guserid As String
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gupdchk(8) As String                '(1)～(5) 読んだときの HENKT22～225.UPDCHK、(0) 登録で書く値
    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct

    ''' <summary>
    ''' The position in this array gives the slot in gupdchk: 表(i) uses gupdchk(i + 1).
    ''' </summary>
    Private Shared ReadOnly 表() As String = {"HENKT22", "HENKT222", "HENKT223", "HENKT224", "HENKT225"}
    ''' <summary>ClsCheck.HT022CHK2 のエラー EHB2201～EHB2225 の左辺の列。印 H&lt;番号&gt;MK を持つ画面がそれを示す</summary>
    Private Shared ReadOnly ﾁｪｯｸ項目() As String = {"H0011", "H0012", "H0014", "H0231", "H0233", "H0311", "H0312", "H0314", "H0811",
        "H0813", "H0401", "H0402", "H0404", "H0891", "H0893", "H0491", "H0492", "H0494", "H0971", "H0973", "H1001", "H1002", "H1004",
        "H1231", "H1233"}

    ''' <summary>計算項目を入力項目から出す（画面ごとの式）</summary>
    Protected MustOverride Sub Gamen_Keisan()

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If

        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu

        ' Restoring UpdChk on each postback lets Data_Update compare against the values read at
        ' display.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = Session("UpdChk")
        End If

        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            ' Locked data is view only: saving and checking are hidden, and leaving needs no
            ' confirmation.
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                If FindControl("ﾁｪｯｸボタン") IsNot Nothing Then FindControl("ﾁｪｯｸボタン").Visible = False
                戻るボタン.OnClientClick = ""
            End If
            ' Every computed ID must name a TextBox on the screen, and the user cannot type into
            ' it.
            For Each id As String In g計算項目
                CType(FindControl(id), TextBox).ReadOnly = True
            Next
            エラー表示.ReadOnly = True
            エラー表示.Visible = False
            For Each tbx As TextBox In H項目()
                tbx.Attributes.Add("onfocus", "this.select();")
            Next

            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度"
            ' Data_Set runs before the focus loop, so the first editable item gets the cursor
            ' after the values are shown.
            Call Data_Set()
            For Each tbx As TextBox In H項目()
                If Not tbx.ReadOnly Then
                    tbx.Focus()
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>画面の H 項目（TextBox）を画面の順に</summary>
    Private Function H項目(Optional ByVal parent As Control = Nothing, Optional ByVal list As List(Of TextBox) = Nothing) As List(Of TextBox)
        If list Is Nothing Then list = New List(Of TextBox)
        ' The search is depth first, so the list follows the page order. Only TextBoxes whose ID
        ' is H followed by a digit are taken.
        For Each c As Control In If(parent, Me).Controls
            If TypeOf c Is TextBox AndAlso c.ID Like "H#*" Then list.Add(c)
            H項目(c, list)
        Next
        Return list
    End Function

    ''' <summary>列 H#### の項目（H0011 → H011）。この画面にない列、H 列でない列は Nothing</summary>
    Private Function 項目(ByVal col As String) As TextBox
        ' Only H plus exactly four digits maps to a TextBox. CInt drops the leading zeros and
        ' "000" pads again, so H0233 gives H233, while UPDCHK or NENDO give Nothing.
        If Not Regex.IsMatch(col, "^[Hh]\d{4}$") Then Return Nothing
        Return TryCast(FindControl("H" & CInt(col.Substring(1)).ToString("000")), TextBox)
    End Function

    ''' <summary>表(i) のこの年度・保険者の行</summary>
    Private Function Sql_Select(ByVal db As OdbcDbIf, ByVal i As Integer) As DataTable
        ' The parameters bind in marker order: NENDO, TCD, HCD.
        Return db.ExecuteParam("select * from " & 表(i) & " where NENDO = ? and TCD = ? and HCD = ?", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
    End Function

    ''' <summary>HENKT22～225 の行を画面に出し、UPDCHK を Session("UpdChk") に置く</summary>
    Private Function Data_Set() As Boolean
        Dim db As New OdbcDbIf
        Data_Set = False
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            For i As Integer = 0 To 表.Length - 1
                Dim dt As DataTable = Sql_Select(db, i)
                ' A table without a row for this key shows nothing and leaves its gupdchk slot
                ' unchanged.
                If dt.Rows.Count = 0 Then Continue For
                Dim rd As DataRow = dt.Rows(0)
                For Each col As DataColumn In dt.Columns
                    Dim tbx As TextBox = 項目(col.ColumnName)
                    If tbx IsNot Nothing Then
                        ' NULL shows as "0" and other values with digit grouping, so 1234567 shows
                        ' as "1,234,567".
                        tbx.Text = IIf(IsDBNull(rd(col)), "0", String.Format("{0:###,###,###,##0}", rd(col)))
                    End If
                Next
                gupdchk(i + 1) = rd("UPDCHK").ToString
                ' Only the first table's STUKI and ETUKI build the period label.
                If i = 0 AndAlso Not IsDBNull(rd("STUKI")) AndAlso Not IsDBNull(rd("ETUKI")) Then
                    年月範囲1.Text = "（" + cm.GetWareki(CDate(rd("STUKI")).ToString("yyyyMMdd")) + CDate(rd("STUKI")).ToString("年MM月分") +
                                 "　～　" + cm.GetWareki(CDate(rd("ETUKI")).ToString("yyyyMMdd")) + CDate(rd("ETUKI")).ToString("年MM月分") + "）"
                End If
            Next
            ' Slot 0 is cleared here; Data_Update fills it with the new token.
            gupdchk(0) = ""
            Session("UpdChk") = gupdchk
            Data_Set = True
        Catch ex As Exception
            ' Errors are shown as an alert, and Data_Set returns False.
            Call JMsgBox("Data_Set", ex.Message)
        Finally
            db.Disconnect()
        End Try
    End Function

    ''' <summary>
    ''' 画面の値で HENKT22～225 を一つのトランザクションで更新する。読んだときの UPDCHK と違う（他の利用者が先に
    ''' 登録した）表があれば全部戻す。
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim db As New OdbcDbIf
        Dim dbOpen As Boolean = False
        Data_Update = False
        Dim dt As DateTime = DateTime.Now
        ' The token is the time to the second plus three millisecond digits, cut to 20 characters,
        ' so only the first millisecond digit is kept: 457 ms ends with ":ss4".
        gupdchk(0) = (dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")).Substring(0, 20)
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            dbOpen = True
            db.BeginTransaction()
            For i As Integer = 0 To 表.Length - 1
                ' The data-modifying WITH with RETURNING gives one row per updated row, so the row
                ' count shows whether the update matched.
                Dim sql As String = "WITH u AS (update " & 表(i) & " set UPDCHK = ?"
                Dim values As New List(Of Object) From {gupdchk(0)}
                ' The column list comes from the table itself inside the transaction, so only
                ' columns with a TextBox on this screen are set.
                For Each col As DataColumn In Sql_Select(db, i).Columns
                    Dim tbx As TextBox = 項目(col.ColumnName)
                    If tbx IsNot Nothing Then
                        sql &= ", " & col.ColumnName & " = ?"
                        ' Decimal.Parse accepts the group separators that Gamen_Check and Data_Set
                        ' add; text it cannot parse throws, and everything rolls back.
                        values.Add(Decimal.Parse(tbx.Text))
                    End If
                Next
                ' Matching on the UPDCHK read at display means that a save by someone else in
                ' between matches no row.
                sql &= " where NENDO = ? and TCD = ? and HCD = ? and UPDCHK = ? returning HCD) select HCD from u"
                values.AddRange({gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gupdchk(i + 1)})
                ' One stale table aborts the whole save, so either all five tables change or none
                ' do.
                If db.ExecuteParam(sql, values.ToArray).Rows.Count = 0 Then
                    Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
                End If
            Next
            db.CommitTransaction()
            db.Disconnect()
            ' After the commit every slot holds the new token, so saving again from the same
            ' screen still matches.
            For i As Integer = 1 To 表.Length
                gupdchk(i) = gupdchk(0)
            Next
            Session("UpdChk") = gupdchk
            Data_Update = True
        Catch ex As Exception
            ' Rollback is only attempted once the connection was opened.
            If dbOpen = True Then
                db.RollbackTransaction()
                db.Disconnect()
            End If
            Call JMsgBox("Data_Update", ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' 全角を半角にし、数でない入力項目は 0 にして知らせ、数は桁区切りに直してから計算項目を出す。
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        Dim focusTx As TextBox = Nothing
        For Each tbx As TextBox In H項目()
            If tbx.ReadOnly Then Continue For
            ' Full-width input is made half-width first, so "１２３" becomes "123".
            tbx.Text = StrConv(tbx.Text, vbNarrow)
            If Decimal.TryParse(tbx.Text, Nothing) Then
                tbx.Text = String.Format("{0:###,###,###,##0}", CDec(tbx.Text))
            Else
                ' Text that is not a number becomes 0, and the first such field gets the focus
                ' after the alert.
                tbx.Text = 0
                If focusTx Is Nothing Then focusTx = tbx
            End If
        Next
        ' The computed items are worked out even when bad input was found, using the zeros put in.
        Call Gamen_Keisan()
        If focusTx IsNot Nothing Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            focusTx.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' ClsCheck.HT022CHK2 で検証し（HJERR）、この画面の印に ERR を付け、エラー印刷（BPRINT.aspx?P=ERR1）を開く。
    ''' </summary>
    Protected Function Data_Check() As Boolean
        Data_Check = False
        Dim CK As New ClsCheck()

        ' CK is opened before the Try block, and Finally closes it.
        CK.Open()
        CK.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        CK.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        CK.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        CK.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        CK.gdiv = gdiv

        Dim SetFocusCtrlId As TextBox = Nothing
        Dim ErrCount As Integer = 0
        Try
            ' The loop below reads HJERR, so these calls run first, in this order.
            Call CK.HJERRW削()
            Call CK.HT022CHK2(0)
            Call CK.HJERR作(25)
            For i As Integer = 0 To ﾁｪｯｸ項目.Length - 1
                ' The label ID has no zero padding: H0231 gives H231MK and H0011 gives H11MK.
                ' Screens without that label skip the entry.
                Dim mk As Label = TryCast(FindControl("H" & CInt(ﾁｪｯｸ項目(i).Substring(1)) & "MK"), Label)
                If mk Is Nothing Then Continue For
                mk.Text = ""
                ' Position i maps to a zero-padded code, so 0 gives EHB2201 and 24 gives EHB2225;
                ' only rows marked × count.
                If CK.Exist(1, "EHB22" & (i + 1).ToString("00"), "HJERR", "ERRCD", "正誤 = '×' ") Then
                    mk.Text = "ERR"
                    ErrCount += 1
                    ' The focus goes to the first field in error that the user can edit.
                    If SetFocusCtrlId Is Nothing AndAlso Not 項目(ﾁｪｯｸ項目(i)).ReadOnly Then
                        SetFocusCtrlId = 項目(ﾁｪｯｸ項目(i))
                    End If
                End If
            Next
            エラー表示.Visible = True
            If SetFocusCtrlId IsNot Nothing Then
                SetFocusCtrlId.Focus()
            End If
            ' gikbn1 is saved in the session before BPRINT opens, because BPRINT copies it into
            ' ClsPrint.
            pm.gikbn1 = 2
            Session("Param") = pm
            ' The error print opens in its own window once this response has loaded.
            Call Window_Open("BPRINT.aspx?P=ERR1", "エラー印刷")
            エラー表示.Text = "エラー　" & ErrCount.ToString("#0") & " 件"
            Data_Check = True
        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
        Finally
            CK.Close()
        End Try
    End Function

    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 登録ボタン.Click
        ' AndAlso means nothing is saved when Gamen_Check fails.
        If Gamen_Check() AndAlso Data_Update() Then
            戻るボタン.OnClientClick = ""
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
        End If
    End Sub

    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 仕様ボタン.Click
        ' The spec PDF name comes from g様式: 2 gives PDF/HT022画22.pdf.
        Window_Open("PDF/HT022画2" & g様式 & ".pdf", "計算式表示")
    End Sub

    ''' <summary>
    ''' 登録した後は状況F を進め（ClsBan.HT2画、（３）は ﾁｪｯｸF も）、登録せずに戻るときはこの画面に来るときに
    ''' できた行（HENKT22～225）を消す。どちらもログに書き、メニューへ戻る。
    ''' </summary>
    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 戻るボタン.Click
        Dim 業務 As String = "入力処理　別添２－２（" & StrConv(g様式.ToString, vbWide) & "）（変更申請）"
        ' With locked data nothing is updated, deleted or logged; the page just returns to the
        ' menu.
        If pm.gLock = 0 Then
            ' The confirm set on first display survives postbacks and is cleared only by a
            ' successful save.
            If 戻るボタン.OnClientClick = "" Then
                Dim cl_Ban As ClsBan = New ClsBan
                ' Screen （３） passes 1 as the fourth argument and the others pass 0; 300 and 887
                ' bound the insurer range as in BSCK1.
                Call cl_Ban.HT2画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, If(g様式 = 3, 1, 0), 0, 300, 887)
                Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", 業務, "")
            Else
                ' Unsaved rows are deleted from all five tables for this year and insurer only
                ' when gB22 is 0.
                If pm.gB22 = 0 Then
                    Dim db As New OdbcDbIf
                    Call db.Connect("kokuho", "kokuho", "kokuho", -1)
                    For Each t As String In 表
                        db.ExecuteParam("delete from " & t & " where NENDO = ? and TCD = ? and HCD = ?", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
                    Next
                    Call db.Disconnect()
                End If
                Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", 業務 & "（キャンセル）", "")
            End If
        End If

        ' Without a gmenu the page returns to the 別添２－２ menu.
        If gmenu = "" Then
            Response.Redirect("B2MENU11.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim oRandom As System.Random = New System.Random()
        ' A random key lets several windows be registered in one response without replacing each
        ' other.
        Dim oKey As Integer = oRandom.Next(99999)
        ' The script already carries its own script tags, so the overload without the tag flag is
        ' used.
        ClientScript.RegisterStartupScript(Me.[GetType](), "Key" + oKey.ToString("00000"), "<script type='text/javascript'>window.open('" + pName + "','" + pTitle + "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Line breaks and quotes are removed so the text fits inside the single-quoted alert
        ' string.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ClientScript.RegisterClientScriptBlock(Me.[GetType](), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
