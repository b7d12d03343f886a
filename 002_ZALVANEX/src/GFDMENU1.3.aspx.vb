' Code-behind for a monthly report menu page. On the first request it copies the session "Param"
' object into page variables, sets visibility and default choices by the 運用 value, applies any
' form state saved under session "GFDMENU1", and picks the description shown in 処理1. Button3 works
' as a dispatcher keyed on 処理.Value. "ダウンロード" either copies a prepared file to the UpPath folder
' (出力先1) or streams it to the browser, while the other keys call 出力市町村, 入力市町村 or 県読込処理. Both
' download paths go ahead only when DWPATH equals session "GFDMENU1_DWPATH", and success log rows
' written there are read again by MIENAI_SET_FIRST to decide whether 終了 asks for confirmation.
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System
Imports System.IO
Imports System.IO.Compression
Imports System.Text
Imports System.Configuration
Imports System.Net.Mail
Imports System.Drawing.Text
Imports System.Web
Imports System.Web.UI

Partial Public Class GFDMENU1
    Inherits System.Web.UI.Page
#Region " Webform デザイナーで生成されたコード "


#End Region

    ''' <summary>
    ''' Runs at Init, before Page_Load, so the binding is in place before Page_Load and
    ''' MIENAI_SET_FIRST read and write those controls.
    ''' </summary>
    Private Sub GFDMENU1_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Init
        'Server.Transfer で開かれたときも、全角英数字の ID のコントロールを結び付ける（Mono補正.vb）
        Mono補正.全角ID結合(Me, e)
    End Sub

    ''' <summary>
    ''' Does its work only on the first request. On postbacks the controls keep their posted values,
    ''' and Button3_Click acts on them.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        If IsPostBack = False Then
            ' With no "Param" in session the user goes to the login page with mode=timeout.
            ' Response.Redirect ends the request, so the copies below are not reached.
            If Session("Param") Is Nothing Then
                Response.Redirect("../KLKYO/login.aspx?mode=timeout")
            Else
                pm = Session("Param")
            End If

            ' These page variables must be set before MIENAI_SET_FIRST, which reads them to fill
            ' controls and choose defaults.
            guserid = pm.guserid
            gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
            gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
            gdiv = pm.gdiv
            gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            gmenu = pm.gmenu
            gikbn1 = pm.gikbn1
            gikbn2 = pm.gikbn2
            gikbn3 = pm.gikbn3
            gskbn1 = pm.gskbn1
            gskbn2 = pm.gskbn2
            gskbn3 = pm.gskbn3
            gopt1 = pm.gopt1
            gopt2 = pm.gopt2
            gopt3 = pm.gopt3

            ' gｽｳﾁ16 and gｽｳﾁ21 repeat gikbn1 and gikbn2. When gｽｳﾁ16 is 0, MIENAI_SET_FIRST hides
            ' Label34 and both 種別 options.
            gｽｳﾁ16 = pm.gikbn1
            gｽｳﾁ21 = pm.gikbn2

            開始年月.AutoPostBack = True
            終了年月.AutoPostBack = True
            Call MIENAI_SET_FIRST()

            ' A "NET読選G" marker is used once. It is removed and 処理 is set to "読込処理", so a later
            ' Button3 postback runs 県読込処理.
            If Session("NET読選G") IsNot Nothing Then
                Session.Remove("NET読選G")
                処理.Value = "読込処理"
            ElseIf Not Session("月FMENU1_FILE") Is Nothing Then
                ' Otherwise each file recorded under "月FMENU1_FILE" is deleted from disk when it
                ' still exists, at PATH & "\" & FNAME. The entry is then removed, so the cleanup
                ' runs at most once per recorded list.
                UPFILE = Session("月FMENU1_FILE")
                If UPFILE IsNot Nothing Then
                    For i As Integer = 0 To UPFILE.Length - 1
                        If System.IO.File.Exists(UPFILE(i).PATH & "\" & UPFILE(i).FNAME) Then
                            System.IO.File.Delete(UPFILE(i).PATH & "\" & UPFILE(i).FNAME)
                        End If
                    Next
                End If
                Session.Remove("月FMENU1_FILE")
            End If
        End If
        If IsPostBack = True Then
        End If
    End Sub

    ''' <summary>
    ''' Sets the first-request state of the form: settings, visibility, display values, defaults by
    ''' 運用, then any saved state, then the description text.
    ''' </summary>
    Private Sub MIENAI_SET_FIRST()
        Dim wk月 As String = ""

        bodyid.Style("background-color") = "#F0F8F1"

        運用.Value = cm.Refer("運用環境", "SYSTEM", "", "")         '運用状態
        ﾈｯﾄ選択.Value = cm.Refer("運用環境", "NETSELECT", "", "")         'ﾈｯﾄ選択 1:選択なし 2:GFD使用 3:自社システム使用
        ' NETWORK must be "1" for 圧縮ファイル to stay visible, and 運用 chooses between the 市 and 県
        ' upload controls and between the two default sets below.
        NETREPORT.Value = cm.Refer("運用環境", "NETREPORT", "", "") 'ﾈｯﾄﾜｰｸ使用
        NETWORK.Value = cm.Refer("運用環境", "NETWORK", "", "")        'ﾈｯﾄﾜｰｸ選択

        TNAME.ReadOnly = True
        HNAME.ReadOnly = True

        ﾈｯﾄﾜｰｸ報告.Visible = False
        If NETWORK.Value <> "1" Then
            圧縮ファイル.Visible = False
        End If
        'ファイルアップロード
        If 運用.Value = "1" Then
            If NETREPORT.Value = "1" Then
            End If

            ' With 運用 "1" only FileUp市 is visible. Any other value shows only FileUp県.
            FileUp市.Visible = True
            FileUp県.Visible = False
        Else
            FileUp市.Visible = False
            FileUp県.Visible = True
        End If
        If gｽｳﾁ16 = 0 Then
            Label34.Visible = False
            種別1.Visible = False
            種別2.Visible = False
        End If
        開始年月.Attributes.Add("onfocus", "this.select();")
        終了年月.Attributes.Add("onfocus", "this.select();")
        開始年月.Focus()

        ' These page values carry the session parameters across postbacks. Button3 later reads
        ' userid, 年度_SV and opt2, and 終了 redirects to menu.
        userid.Value = guserid
        menu.Value = gmenu
        ｽｳﾁ16.Value = CStr(gｽｳﾁ16)
        ｽｳﾁ21.Value = CStr(gｽｳﾁ21)
        TCD_SV.Value = CStr(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        HCD_SV.Value = CStr(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
        年度_SV.Value = CStr(gﾈﾝﾄﾞ)
        opt1.Value = gopt1
        opt2.Value = gopt2
        opt3.Value = gopt3

        wk月 = cm.GetWareki(gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) & "年" & gﾈﾝｹﾞﾂ.ToString("M月")
        wk月 = wk月.Substring(0, 2) & wk月.Substring(3, Len(wk月) - 1 - 2).Trim
        年月.Text = cm.GetWareki(gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) & "年" & gﾈﾝｹﾞﾂ.ToString("M月")
        開始年月.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM")
        終了年月.Text = gﾈﾝｹﾞﾂ.ToString("yyyy/MM")
        ' The code is padded to two digits, for example 1 becomes "01". It goes unquoted into the
        ' filter passed to cm.Refer.
        TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
        TNAME.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")

        If 運用.Value = "1" Then
            ' Padded to three digits, for example 5 becomes "005". HCD and HNAME are filled only
            ' when 運用 is "1".
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNAME.Text = cm.Refer("保険者マスタ", "HNM", "TCD = " & TCD.Text & " AND HCD = " & HCD.Text, "")
        End If

        ' SKIP_FLG stays True while defaults and restored state are applied, and is cleared just
        ' before MES_DSP.
        SKIP_FLG = True
        If 運用.Value = "1" Then
            圧縮ファイル.Checked = True
            ﾈｯﾄﾜｰｸ報告.Checked = False
            入出1.Checked = True
            入出2.Checked = False
            出力先1.Checked = True
            出力先2.Checked = False
            形式1.Checked = True
            形式2.Checked = False
            保険者1.Checked = True
            保険者2.Checked = False
            種別1.Checked = True
            種別2.Checked = False
            様式1.Checked = True
            様式2.Checked = False
            月報Ａ表.Checked = True
            月報Ｂ表.Checked = True
            月報Ｃ表.Checked = True
            月報Ｄ表.Checked = False
            月報Ｅ表.Checked = True
            月報Ｆ表.Checked = True
            状況1.Checked = False
            状況2.Checked = True
            ' 終了 gets a confirm prompt only when both lookups return empty: the 状況F date for this
            ' month, prefecture and DIV 'G', and a log row with the success text that Button3
            ' writes after a 出力先1 copy.
            If cm.Refer("状況F", "報告日付",
                        "TUKI ='" & gﾈﾝｹﾞﾂ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ _
                        & " And DIV = 'G'", "") = "" Then
                If cm.Refer("log情報", "ID", "TUKI ='" & gﾈﾝｹﾞﾂ & "' And 業務 = '事業月報' " &
                            "And 動作内容 = '都道府県への報告（成功）'", "") = "" Then
                    終了.OnClientClick = "return confirm('「ネットワーク報告」を行っていません。\n終了しますか？');"
                Else
                    終了.OnClientClick = ""
                End If
            Else
                終了.OnClientClick = ""
            End If

        End If

        ' 運用 "2" and "3" default to 入出2 and 保険者2. With "2", 出力先2 is forced on and both 出力先 options
        ' are locked.
        If 運用.Value = "2" Or 運用.Value = "3" Then    '2:ファイル出力通常 3:ファイル出力緊急
            圧縮ファイル.Checked = True                 '3.11
            圧縮ファイル.Enabled = True                 '3.11
            ﾈｯﾄﾜｰｸ報告.Checked = False
            入出1.Checked = False
            入出2.Checked = True
            出力先1.Checked = True
            出力先2.Checked = False
            If 運用.Value = "2" Then
                出力先1.Checked = False
                出力先2.Checked = True
                出力先1.Enabled = False
                出力先2.Enabled = False
            End If
            形式1.Checked = True
            形式2.Checked = False
            保険者1.Checked = False
            保険者2.Checked = True
            種別1.Checked = True
            種別2.Checked = False
            様式1.Checked = True
            様式2.Checked = False
            月報Ａ表.Checked = True
            月報Ｂ表.Checked = True
            月報Ｃ表.Checked = True
            月報Ｄ表.Checked = False
            月報Ｅ表.Checked = True
            月報Ｆ表.Checked = True
            状況1.Checked = False
            状況2.Checked = True
        End If
        'ネットワーク報告チェック
        Call HOUKOKU_CHK()
        ' State saved by MIENAI_SAVE overrides the defaults set above. MIENAI_LOAD removes it
        ' after reading, so it is applied only once.
        If Session("GFDMENU1") IsNot Nothing Then
            Call MIENAI_LOAD()
        End If
        SKIP_FLG = False
        ' Runs last so the description matches the final checkbox state. It overwrites any 処理1
        ' text restored by MIENAI_LOAD.
        Call MES_DSP()                              '処理中身をＭＥＳ表示
    End Sub

    ''' <summary>
    ''' Snapshots the form into a Param_Struct under "GFDMENU1" and replaces any earlier snapshot.
    ''' menu, 年度_SV and opt1–opt3 are not stored, so on restore they come only from the "Param"
    ''' copy.
    ''' </summary>
    Private Sub MIENAI_SAVE()
        Dim PARAM1 As New Param_Struct

        PARAM1.pUserId = userid.Value
        PARAM1.p年月 = 年月.Text
        PARAM1.pTCD = TCD.Text
        PARAM1.pTNAME = TNAME.Text
        PARAM1.pHCD = HCD.Text
        PARAM1.pHNAME = HNAME.Text
        PARAM1.p圧縮ファイル = 圧縮ファイル.Checked
        PARAM1.pﾈｯﾄﾜｰｸ報告 = ﾈｯﾄﾜｰｸ報告.Checked
        PARAM1.p処理1 = 処理1.Text
        PARAM1.p開始年月 = 開始年月.Text
        PARAM1.p終了年月 = 終了年月.Text
        PARAM1.p入出1 = 入出1.Checked
        PARAM1.p入出2 = 入出2.Checked
        PARAM1.p形式1 = 形式1.Checked
        PARAM1.p形式2 = 形式2.Checked
        PARAM1.p保険者1 = 保険者1.Checked
        PARAM1.p保険者2 = 保険者2.Checked
        PARAM1.p種別1 = 種別1.Checked
        PARAM1.p種別2 = 種別2.Checked
        PARAM1.p様式1 = 様式1.Checked
        PARAM1.p様式2 = 様式2.Checked
        PARAM1.p月報Ａ表 = 月報Ａ表.Checked
        PARAM1.p月報Ｂ表 = 月報Ｂ表.Checked
        PARAM1.p月報Ｃ表 = 月報Ｃ表.Checked
        PARAM1.p月報Ｄ表 = 月報Ｄ表.Checked
        PARAM1.p月報Ｅ表 = 月報Ｅ表.Checked
        PARAM1.p月報Ｆ表 = 月報Ｆ表.Checked
        PARAM1.p状況1 = 状況1.Checked
        PARAM1.p状況2 = 状況2.Checked
        PARAM1.pNETREPORT = NETREPORT.Value
        PARAM1.pNETWORK = NETWORK.Value
        PARAM1.p出力先1 = 出力先1.Checked
        PARAM1.p出力先2 = 出力先2.Checked
        PARAM1.pTCD_SV = TCD_SV.Value
        PARAM1.pHCD_SV = HCD_SV.Value
        If Session("GFDMENU1") IsNot Nothing Then
            Session.Remove("GFDMENU1")
        End If
        Session.Add("GFDMENU1", PARAM1)
    End Sub

    ''' <summary>
    ''' Restores every control written by MIENAI_SAVE, then removes the session entry. A later first
    ''' request without a new save therefore keeps the defaults.
    ''' </summary>
    Private Sub MIENAI_LOAD()
        Dim PARAM1 As New Param_Struct

        PARAM1 = Session("GFDMENU1")
        userid.Value = PARAM1.pUserId
        年月.Text = PARAM1.p年月
        TCD.Text = PARAM1.pTCD
        TNAME.Text = PARAM1.pTNAME
        HCD.Text = PARAM1.pHCD
        HNAME.Text = PARAM1.pHNAME
        圧縮ファイル.Checked = PARAM1.p圧縮ファイル
        ﾈｯﾄﾜｰｸ報告.Checked = PARAM1.pﾈｯﾄﾜｰｸ報告
        処理1.Text = PARAM1.p処理1
        開始年月.Text = PARAM1.p開始年月
        終了年月.Text = PARAM1.p終了年月
        入出1.Checked = PARAM1.p入出1
        入出2.Checked = PARAM1.p入出2
        形式1.Checked = PARAM1.p形式1
        形式2.Checked = PARAM1.p形式2
        保険者1.Checked = PARAM1.p保険者1
        保険者2.Checked = PARAM1.p保険者2
        種別1.Checked = PARAM1.p種別1
        種別2.Checked = PARAM1.p種別2
        様式1.Checked = PARAM1.p様式1
        様式2.Checked = PARAM1.p様式2
        月報Ａ表.Checked = PARAM1.p月報Ａ表
        月報Ｂ表.Checked = PARAM1.p月報Ｂ表
        月報Ｃ表.Checked = PARAM1.p月報Ｃ表
        月報Ｄ表.Checked = PARAM1.p月報Ｄ表
        月報Ｅ表.Checked = PARAM1.p月報Ｅ表
        月報Ｆ表.Checked = PARAM1.p月報Ｆ表
        状況1.Checked = PARAM1.p状況1
        状況2.Checked = PARAM1.p状況2
        NETREPORT.Value = PARAM1.pNETREPORT
        NETWORK.Value = PARAM1.pNETWORK
        出力先1.Checked = PARAM1.p出力先1
        出力先2.Checked = PARAM1.p出力先2
        TCD_SV.Value = PARAM1.pTCD_SV
        HCD_SV.Value = PARAM1.pHCD_SV

        If Session("GFDMENU1") IsNot Nothing Then
            Session.Remove("GFDMENU1")
        End If
    End Sub

    ''' <summary>
    ''' Handles the four 処理 keys in order and clears 処理 at the end. The one exception is a
    ''' successful 出力市町村, which leaves "ダウンロード" set for the next postback.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        If 処理.Value = "ダウンロード" Then
            処理.Value = ""
            ' 出力先1 path. It checks that each month in the file's range has a 状況F row, copies the
            ' file to UpPath, calls GS完, and writes success log rows.
            If 出力先1.Checked Then                                                                 '県
                Dim gclass1 As New GanClass
                Dim wk_tcd As String = Val(TCD.Text).ToString("00")
                Dim wk_hcd As String = Val(HCD.Text).ToString("000")
                Dim First月 As String = ""
                Dim Last月 As String = ""
                Dim Kensu As Integer = 0
                Try
                    ' A 17-character DWNAME names one month. Characters 7–10 give the year and
                    ' 11–12 the month, so "202404" there becomes "2024/04/01" for both First月 and
                    ' Last月.
                    If DWNAME.Value.Length = 17 Then
                        First月 = CDate(DWNAME.Value.Substring(7, 4) & "/" & DWNAME.Value.Substring(11, 2) & "/01").ToString("yyyy\/MM\/dd")
                        Last月 = CDate(DWNAME.Value.Substring(7, 4) & "/" & DWNAME.Value.Substring(11, 2) & "/01").ToString("yyyy\/MM\/dd")
                        Dim CHK As Boolean = False
                        ' Decimal.Parse drops the padding, so "05" goes into the filter as 5. If
                        ' cm.Exist reports no row, the message is shown and nothing is copied.
                        If Not cm.Exist(1, 1, "状況F", "ﾌﾛｯﾋﾟｨf", "TCD=" & Decimal.Parse(wk_tcd) & " AND HCD=" & Decimal.Parse(wk_hcd) & " AND TUKI = '" & First月 & "' AND DIV='G'") Then
                            CHK = True
                        End If
                        If CHK Then
                            MSG_STR.Value = "「チェック処理」を行っていません。"
                            MSG_KBN.Value = "1"
                            Exit Sub
                        End If
                    End If
                    ' A 23-character DWNAME names a range: start at characters 7–12, end at 13–18.
                    ' The loop checks Kensu + 1 months from First月, and any month without a row
                    ' stops the run. DWNAME values of other lengths skip both checks.
                    If DWNAME.Value.Length = 23 Then
                        First月 = DWNAME.Value.Substring(7, 4) & "/" & DWNAME.Value.Substring(11, 2) & "/01"
                        Last月 = DWNAME.Value.Substring(13, 4) & "/" & DWNAME.Value.Substring(17, 2) & "/01"
                        Kensu = GetElapsedMonths(CDate(First月), CDate(Last月))
                        Dim CHK As Boolean = False
                        For ix As Integer = 0 To Kensu
                            Dim STR月 As String = DateAdd("M", ix, DateTime.Parse(First月))
                            If Not cm.Exist(1, 1, "状況F", "ﾌﾛｯﾋﾟｨf", "TCD=" & Decimal.Parse(wk_tcd) & " AND HCD=" & Decimal.Parse(wk_hcd) & " AND TUKI = '" & STR月 & "' AND DIV='G'") Then
                                CHK = True
                            End If
                        Next
                        If CHK Then
                            MSG_STR.Value = "範囲内に「チェック処理」を行っていない年月が存在します。"
                            MSG_KBN.Value = "1"
                            Exit Sub
                        End If
                    End If

                    Dim up_path As String = System.Configuration.ConfigurationManager.AppSettings("UpPath")

                    ' When DWPATH does not match the path kept in session, Exit Try skips the
                    ' copy, GS完, the logs and the completion dialog, and shows no message.
                    If Not String.Equals(DWPATH.Value, CType(Session.Item("GFDMENU1_DWPATH"), String)) Then Exit Try
                    ' The third argument lets the copy overwrite a file of the same name already
                    ' in UpPath.
                    System.IO.File.Copy(DWPATH.Value, up_path & "\" & System.IO.Path.GetFileName(DWNAME.Value), True)

                    gclass1.GS完(CInt(wk_tcd), CInt(wk_hcd), CDate(First月), CDate(Last月))
                    ' A single month writes one success row. A range writes one row per month, and
                    ' these rows are the ones MIENAI_SET_FIRST looks for before setting the 終了
                    ' prompt.
                    If First月 = Last月 Then
                        'ＯＫの時、処理を継続させる。
                        cm.Log_Put(userid.Value, 年度_SV.Value, First月, HNAME.Text, "事業月報",
                            "都道府県への報告（成功）", "") 'Log書込み
                        終了.OnClientClick = ""
                    Else
                        For ix As Integer = 0 To Kensu
                            Dim STR月 As String = DateAdd("M", ix, DateTime.Parse(First月))
                            cm.Log_Put(userid.Value, 年度_SV.Value, STR月, HNAME.Text, "事業月報", "都道府県への報告（成功）", "") 'Log書込み
                            終了.OnClientClick = ""
                        Next
                    End If

                    確認MES21.Text = "　　　　　　ネットワーク報告が完了しました。"
                    確認MES22.Text = ""
                    確認番号.Value = 0
                    終了確認.Show()
                Catch EX As Exception
                    'ＮＧの時、エラーメッセージを表示する。
                    MSG_STR.Value = "県への報告に失敗しました。" & vbCrLf & EX.Message
                    ' A failure is logged only for First月, even when DWNAME named a range.
                    MSG_KBN.Value = "1"
                    cm.Log_Put(userid.Value, 年度_SV.Value, First月, HNAME.Text, "事業月報", "都道府県への報告（失敗）", "") 'Log書込み
                Finally
                End Try
            End If
            ' Download path. The file at DWPATH is sent to the browser as an attachment named by
            ' DWNAME.
            If Not 出力先1.Checked Then
                Dim gclass2 As New GanClass
                Dim wk_tcd As String = Val(TCD.Text).ToString("00")
                Dim wk_hcd As String = Val(HCD.Text).ToString("000")
                ' 開始年月 and 終了年月 hold "yyyy/MM", so "2024/04" becomes "2024/04/01". wk_Kensu is
                ' computed before the Try, so a value CDate cannot read raises here rather than
                ' reaching the Catch.
                Dim wk_start As String = 開始年月.Text & "/01"
                Dim wk_end As String = 終了年月.Text & "/01"
                Dim wk_Kensu As Integer = GetElapsedMonths(CDate(wk_start), CDate(wk_end))
                Try
                    Dim WK_FILENAME As String = DWNAME.Value
                    Dim WK_PATH As String = DWPATH.Value
                    ' Both values are cleared before the session check, so they come back empty
                    ' even when the check exits.
                    DWNAME.Value = ""
                    DWPATH.Value = ""
                    If Not String.Equals(WK_PATH, CType(Session.Item("GFDMENU1_DWPATH"), String)) Then Exit Try

                    Dim fpath As String
                    fpath = WK_PATH

                    '対象となるファイルを収めるHttpResponseオブジェクトを取得
                    Dim objResponse As HttpResponse = HttpContext.Current.Response

                    ' Responseオブジェクトをクリア
                    objResponse.Clear()

                    'バッファリングする
                    objResponse.Buffer = True

                    'コンテントタイプ
                    objResponse.ContentType = "application/octet-stream"

                    'コンテント・エンコーディング
                    objResponse.ContentEncoding = Encoding.GetEncoding("shift_jis")

                    'ダウンロードするファイル名
                    objResponse.AddHeader("content-disposition", "attachment; filename=" & _
                                                HttpUtility.UrlEncode(WK_FILENAME))

                    ' ファイルを送る
                    objResponse.TransmitFile(fpath)

                    'バッファの出力をクライアントに送信
                    objResponse.Flush()

                    'CONTENT 無し
                    objResponse.SuppressContent = True

                    ' Only when opt2 is "1" does a download also call GS完 and write success rows,
                    ' one per month when the range spans several.
                    If opt2.Value = "1" Then
                        gclass2.GS完(CInt(wk_tcd), CInt(wk_hcd), CDate(wk_start), CDate(wk_end))
                        If wk_start = wk_end Then
                            'ＯＫの時、処理を継続させる。
                            cm.Log_Put(userid.Value, 年度_SV.Value, wk_start, HNAME.Text, "事業月報",
                                        "データ出力処理（成功）", "") 'Log書込み
                        Else
                            For ix As Integer = 0 To wk_Kensu
                                Dim STR月 As String = DateAdd("M", ix, DateTime.Parse(wk_start))
                                cm.Log_Put(userid.Value, 年度_SV.Value, STR月, HNAME.Text, "事業月報",
                                            "データ出力処理（成功）", "") 'Log書込み
                            Next
                        End If
                    End If
                Catch ex As Threading.ThreadAbortException
                Catch ex As System.Exception
                    ' Clearing the attachment headers and resetting to UTF-8 lets the page render
                    ' normally with the error message.
                    Response.ClearHeaders()
                    Response.ContentEncoding = Encoding.UTF8
                    MSG_STR.Value = "データ出力処理に失敗しました。" & vbCrLf & ex.Message
                    MSG_KBN.Value = "1"
                    cm.Log_Put(userid.Value, 年度_SV.Value, wk_start, HNAME.Text, "事業月報",
                        "データ出力処理（失敗）", "") 'Log書込み
                End Try
            End If

        End If
        ' When 出力市町村 returns True, 処理 becomes "ダウンロード" and Exit Sub skips the final clear, so the
        ' next Button3 postback runs the download branch.
        If 処理.Value = "出力市町村" Then                       '20220413
            Dim ret_temp As Boolean
            ret_temp = 出力市町村()                             '20220413
            実行中.Hide()   '20220529
            If ret_temp Then
                処理.Value = "ダウンロード"
                Exit Sub
            End If
        End If
        If 処理.Value = "入力市町村" Then                       '2018.05.16
            入力市町村()
            実行中.Hide()   '20220529
        End If
        If 処理.Value = "読込処理" Then
            Call 県読込処理()
            実行中.Hide()   '20220529
        End If

        処理.Value = ""

    End Sub

    ''' <summary>
    ''' Counts how many report tables will be produced, from 0 to 6. VB evaluates And before Or, so
    ''' each test reads 様式1 Or (様式2 And sum &gt; 0). With 様式1 checked, B and D always count. With
    ''' only 様式2 and none of A, C, E or F checked, B follows its checkbox and D counts only if B
    ''' did. The 月報Ｄ表 checkbox itself is never read. The defaults, A, B, C, E and F with 様式1, give
    ''' 6.
    ''' </summary>
    Private Function YOUSIKI_SU() As Integer
        Dim wkA As Integer = 0
        Dim wkB As Integer = 0
        Dim wkC As Integer = 0
        Dim wkD As Integer = 0
        Dim wkE As Integer = 0
        Dim wkF As Integer = 0

        If 月報Ａ表.Checked Then
            wkA = 1
        End If
        If 月報Ｃ表.Checked Then
            wkC = 1
        End If
        If 月報Ｅ表.Checked Then
            wkE = 1
        End If
        If 月報Ｆ表.Checked Then
            wkF = 1
        End If
        If 様式1.Checked Or 様式2.Checked And (wkA + wkC + wkE + wkF) > 0 Then
            wkB = 1
        ElseIf 月報Ｂ表.Checked Then
            wkB = 1
        End If
        If 様式1.Checked Or 様式2.Checked And (wkA + wkB + wkC + wkE + wkF) > 0 Then
            wkD = 1
        End If
        Return wkA + wkB + wkC + wkD + wkE + wkF
    End Function

    ''' <summary>
    ''' Builds up to seven candidate texts from 運用 and the radio choices. It shows the first
    ''' non-empty one in order MES1 to MES7, or an empty string when none apply.
    ''' </summary>
    Private Sub MES_DSP()
        Dim wk運用 As String = ""
        Dim MES1 As String = ""
        Dim MES2 As String = ""
        Dim MES3 As String = ""
        Dim MES4 As String = ""
        Dim MES5 As String = ""
        Dim MES6 As String = ""
        Dim MES7 As String = ""
        Dim wk様式数 As Integer = 0

        wk様式数 = YOUSIKI_SU()
        wk運用 = 運用.Value
        If wk運用 = "1" And 入出1.Checked Then
            ' The submission text needs one month, 形式1, 保険者1 and a table count that fits HCD. HCD
            ' 1–299 needs 6 and 300–887 needs 4, or a start month of "2026/04" or later needs 4.
            ' For example, HCD 150 with the six default tables gets MES1's first text. The month
            ' test compares strings, which works because "yyyy/MM" has a fixed width.
            If 開始年月.Text = 終了年月.Text And 形式1.Checked And 保険者1.Checked And
                (Val(HCD.Text) >= 1 And Val(HCD.Text) <= 299 And wk様式数 = 6 Or
                 Val(HCD.Text) >= 300 And Val(HCD.Text) <= 887 And wk様式数 = 4 Or
                 開始年月.Text >= "2026/04" And wk様式数 = 4) Then
                MES1 = "都道府県への提出データを作成します。"
            Else
                MES1 = "指定された条件でデータを作成します。"
            End If
        End If
        If wk運用 = "1" And 形式1.Checked And 入出2.Checked Then
            MES2 = "データを読み込みます。（報告書形式）"
        End If
        If wk運用 = "1" And 形式2.Checked And 入出2.Checked Then
            MES3 = "データを読み込みます。（ＣＳＶ形式）"
        End If
        ' For 運用 "2" or "3", output texts name HNAME when 保険者1 is checked and all 保険者 otherwise.
        If (wk運用 = "2" Or wk運用 = "3") And 入出1.Checked And 形式1.Checked Then
            If 保険者1.Checked Then
                MES4 = "指定された条件で'" & HNAME.Text & "'のデータを作成します。（報告書形式）"
            Else
                MES4 = "指定された条件で全保険者のデータを作成します。（報告書形式）"
            End If
        End If
        If (wk運用 = "2" Or wk運用 = "3") And 入出1.Checked And 形式2.Checked Then
            If 保険者1.Checked Then
                MES5 = "指定された条件で'" & HNAME.Text & "'のデータを作成します。（ＣＳＶ形式）"
            Else
                MES5 = "指定された条件で全保険者のデータを作成します。（ＣＳＶ形式）"
            End If
        End If
        If (wk運用 = "2" Or wk運用 = "3") And 入出2.Checked And 形式1.Checked Then
            MES6 = "保険者からのデータを読み込みます。（報告書形式）"
        End If
        If (wk運用 = "2" Or wk運用 = "3") And 入出2.Checked And 形式2.Checked Then
            MES7 = "保険者のデータを読み込みます。（ＣＳＶ形式）"
        End If

        If MES1 <> "" Then
            処理1.Text = MES1
            Exit Sub
        End If
        If MES2 <> "" Then
            処理1.Text = MES2
            Exit Sub
        End If
        If MES3 <> "" Then
            処理1.Text = MES3
            Exit Sub
        End If
        If MES4 <> "" Then
            処理1.Text = MES4
            Exit Sub
        End If
        If MES5 <> "" Then
            処理1.Text = MES5
            Exit Sub
        End If
        If MES6 <> "" Then
            処理1.Text = MES6
            Exit Sub
        End If
        If MES7 <> "" Then
            処理1.Text = MES7
            Exit Sub
        End If
        処理1.Text = ""
    End Sub

    ''' <summary>
    ''' Returns to the URL held in menu, which came from gmenu. When MIENAI_SET_FIRST set a confirm
    ''' prompt on 終了, the user can cancel before this postback happens.
    ''' </summary>
    Protected Sub 終了_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了.Click
        Response.Redirect(menu.Value)
    End Sub
End Class
