' Lets a user start special checks on a monthly report for the prefecture, insurer and month held
' in the session Param, either one form at a time or all at once. On each load, Page_Load copies
' Param into page fields and fills the header on the first request. It then restores the
' multi-insurer checkbox from the "GCHK4" session entry, and Prs_有無Set reads the per-form presence
' flags into g有無f. Prs_ボタンCtrl then enables or greys the buttons and adjusts those flags. Each
' check button saves the checkbox state through Prs_処理Ctrl and redirects to GCHECK.aspx with a
' comma-separated list of eight slot values plus a multi-insurer flag. The bulk button builds its
' slots from g有無f, so the flag changes made in Prs_ボタンCtrl decide which checks it runs.
Imports System.Data.Odbc
Imports System.Drawing
Imports System.Web.UI

Public Class GCHK4
    Inherits System.Web.UI.Page
    Dim guserid As String                                       'user
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer                               'Pram.道府県
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer                                 'Pram.保険者
    Dim gﾈﾝｹﾞﾂ As Date                                          'Pram.年月
    Dim gﾈﾝﾄﾞ As Date                                           'Pram.年度
    Dim gdiv As Integer                                         'Pram.事業所の選択（介護保険）
    Dim gklpara As String = ""                                  'KL引き継ぎ項目
    Dim gken As String = ""                                     'KL県用判定
    Dim ggap As String = ""                                     'KL国用判定
    Dim gmenu As String
    Dim gmenu1 As String
    Dim gmenu2 As String
    Dim gmenu3 As String
    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer
    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String
    Dim gopt1 As String = ""
    Dim gchkkey As String                                       'チェック省略キー
    Dim gupdchk(8) As String

    ''' <summary>
    ''' Entries 1 to 30 take columns flg01 to flg30 of 月年有無表, and entry 0 is only ever zeroed. Page
    ''' fields do not survive between requests, so the array is rebuilt on every load before any
    ''' click handler reads it.
    ''' </summary>
    Dim g有無f(30) As Integer
    Dim cm As New ClsCommon()                                   'プロシージャ集
    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct
    Dim gan As New GanClass
    Dim ck As New ClsTokuCheck
    ''' <summary>
    ''' MenuF is a Structure, so the copy read from Session is a separate value, and every change
    ''' must be written back with Session("GCHK4") = Mn to persist.
    ''' </summary>
    Dim Mn As MenuF = New MenuF

    ''' <summary>
    ''' The order matters: Param is copied into the fields, the header is filled on the first
    ''' request, the checkbox is restored, and flags are loaded before the buttons are set. Click
    ''' and CheckedChanged handlers run after this, so they see the adjusted flags.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("Param") Is Nothing Then
            ' Response.Redirect with one argument ends the response, so nothing below runs without
            ' a Param.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")

        End If

        gklpara = pm.gklpara
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gken = pm.gken
        ggap = pm.ggap
        gmenu = pm.gmenu
        gmenu1 = pm.gmenu1
        gmenu2 = pm.gmenu2
        gmenu3 = pm.gmenu3
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        gopt1 = pm.gopt1
        ' On postbacks the text boxes keep their posted and view-state values, so the header is
        ' filled only once.
        If Not IsPostBack Then
            '初期処理
            TUKI.ReadOnly = True
            TCD.ReadOnly = True
            TNM.ReadOnly = True
            HCD.ReadOnly = True
            HNM.ReadOnly = True
            ' When the return menu is GMENU11.aspx, the multi-insurer checkbox and its settings
            ' button are hidden.
            If gmenu3 = "GMENU11.aspx" Then
                複保.Visible = False
                複数保険者設定.Visible = False
            Else
                複保.Visible = True
                複保.BackColor = Color.FromArgb(160, 255, 255)
                複数保険者設定.Visible = True

            End If
            ' The year text comes from cm.GetWareki on the yyyyMMdd form, followed by 年 and the
            ' month without a leading zero (M月 gives 4月 for April).
            TUKI.Text = cm.GetWareki(gﾈﾝｹﾞﾂ.ToString("yyyyMMdd")) + "年" + gﾈﾝｹﾞﾂ.ToString("M月")
            ' Codes are zero-padded, so prefecture 5 becomes "05" and insurer 7 becomes "007". The
            ' padded text goes straight into the cm.Refer conditions below, for example "HCD = 007
            ' and TCD = 05".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " + TCD.Text, "")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " + HCD.Text + " and TCD = " + TCD.Text, "")
            一括処理.OnClientClick = "return confirm('一括チェック処理を行いますか？');" 'アラート
            ' An empty or "0" gopt1 picks the note that mentions only the △ mark, and any other
            ' value adds ▲.
            If gopt1 = "0" Or gopt1 = "" Then
                MSG.Text = "※　確認のエラー表示（△マーク）が表示されても、報告に支障はありません。"
            Else
                MSG.Text = "※　確認のエラー表示（△又は▲マーク）が表示されても、報告に支障はありません。"
            End If

        End If
        ' The first visit in a session stores an all-zero MenuF under "GCHK4".
        If Session("GCHK4") Is Nothing Then
            Mn.処理F = 0
            Mn.県計F = 0
            Mn.複保F = 0
            Mn.継続F = ""
            Mn.再設F = 0
            Session("GCHK4") = Mn
        Else
            Mn = Session("GCHK4")
            ' 再設F = 1 means the checkbox state was saved before leaving for another page. It is
            ' applied once and then cleared, so later postbacks do not override the user's own
            ' ticking.
            If Mn.再設F = 1 Then
                If Mn.複保F = 1 Then
                    複保.Checked = True
                Else
                    複保.Checked = False
                End If
                Mn.再設F = 0
                Session("GCHK4") = Mn
            End If
        End If
        ' Prs_有無Set must run first because Prs_ボタンCtrl reads and overwrites g有無f.
        Prs_有無Set()
        Prs_ボタンCtrl()
    End Sub

    ''' <summary>
    ''' Reads the presence flags for the current month, prefecture and insurer with div = 1 from
    ''' 月年有無表. The tuki condition compares against the text form of gﾈﾝｹﾞﾂ.
    ''' </summary>
    Private Sub Prs_有無Set()
        Dim dt As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""

        Dim db1 As New OdbcDbIf
        strSQL = "Select"
        strSQL = strSQL & " *"
        strSQL = strSQL & " From 月年有無表"
        strSQL = strSQL & " Where tuki ='" & gﾈﾝｹﾞﾂ & "'"
        strSQL = strSQL & "   And tcd =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        strSQL = strSQL & "   And hcd =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        strSQL = strSQL & "   And div =1"
        strSQL = strSQL & ";"

        ' Every flag is reset before the query. When there is no row, or the read fails early, the
        ' forms count as absent and their buttons are greyed in single-insurer mode.
        For i = 0 To 30
            g有無f(i) = 0
        Next
        Try
            db1.Connect("kokuho", "kokuho", "kokuho", -1)
            dt = db1.ExecuteSql2(strSQL, -1)
            ' Only the first matching row is used.
            If dt.HasRows Then
                dt.Read()
                g有無f(1) = dt.Item("flg01")
                g有無f(2) = dt.Item("flg02")
                g有無f(3) = dt.Item("flg03")
                g有無f(4) = dt.Item("flg04")
                g有無f(5) = dt.Item("flg05")
                g有無f(6) = dt.Item("flg06")
                g有無f(7) = dt.Item("flg07")
                g有無f(8) = dt.Item("flg08")
                g有無f(9) = dt.Item("flg09")
                g有無f(10) = dt.Item("flg10")
                g有無f(11) = dt.Item("flg11")
                g有無f(12) = dt.Item("flg12")
                g有無f(13) = dt.Item("flg13")
                g有無f(14) = dt.Item("flg14")
                g有無f(15) = dt.Item("flg15")
                g有無f(16) = dt.Item("flg16")
                g有無f(17) = dt.Item("flg17")
                g有無f(18) = dt.Item("flg18")
                g有無f(19) = dt.Item("flg19")
                g有無f(20) = dt.Item("flg20")
                g有無f(21) = dt.Item("flg21")
                g有無f(22) = dt.Item("flg22")
                g有無f(23) = dt.Item("flg23")
                g有無f(24) = dt.Item("flg24")
                g有無f(25) = dt.Item("flg25")
                g有無f(26) = dt.Item("flg26")
                g有無f(27) = dt.Item("flg27")
                g有無f(28) = dt.Item("flg28")
                g有無f(29) = dt.Item("flg29")
                g有無f(30) = dt.Item("flg30")
            End If
            db1.Disconnect()
            dt.Dispose()
        Catch ex As Exception
            ' The error is shown as a browser alert and the page carries on with whatever flags
            ' were set before the failure.
            JMsgBox("有無Set", ex.Message)
        Finally
            ' Disposal happens in Finally, so the connection object is released even when the
            ' query throws.
            db1.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Stores the checkbox state in the session before the page is left. 再設F is set only when the
    ''' box is ticked, so on return Page_Load re-ticks it, and when unticked the restore step leaves
    ''' the box alone.
    ''' </summary>
    Private Sub Prs_処理Ctrl()
        If 複保.Checked Then
            Mn.再設F = 1
            Mn.複保F = 1
        Else
            Mn.再設F = 0
            Mn.複保F = 0
        End If
        Session("GCHK4") = Mn
    End Sub
    ''' <summary>
    ''' Every button goes back to enabled and coloured first. Enabled is kept in view state across
    ''' postbacks, so without this a button greyed on an earlier request would stay greyed after the
    ''' flags allow it.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOn()
        月A.Enabled = True
        月B.Enabled = True
        月C1.Enabled = True
        月C2.Enabled = True
        月C3.Enabled = True
        月E.Enabled = True
        月F1.Enabled = True
        月F2.Enabled = True
        月BZ.Enabled = True
        月EZ.Enabled = True
        一括処理.Enabled = True
        月A.ForeColor = Color.Black
        月B.ForeColor = Color.Black
        月C1.ForeColor = Color.Black
        月C2.ForeColor = Color.Black
        月C3.ForeColor = Color.Black
        月E.ForeColor = Color.Black
        月F1.ForeColor = Color.Black
        月F2.ForeColor = Color.Black
        月BZ.ForeColor = Color.Black
        月EZ.ForeColor = Color.Black
        一括処理.ForeColor = Color.Navy
    End Sub
    ''' <summary>
    ''' Decides which buttons are usable and which flags the bulk run will pass on. Multi-insurer
    ''' mode ignores the table row and returns early, so the insurer-range rule and the all-zero
    ''' test below apply only to a single insurer.
    ''' </summary>
    Private Sub Prs_ボタンCtrl()
        Prs_ボタンCtrlOn()
        If 複保.Checked Then
            ' The insurer code is blanked in multi-insurer mode. The block at the HCD = "" test
            ' below relies on that blank to reload the code and name when the box is unticked.
            HCD.Text = ""
            HNM.Text = "複数保険者処理"
            複数保険者設定.Enabled = True
            複数保険者設定.ForeColor = Color.Green
            一括処理.Enabled = True
            一括処理.ForeColor = Color.Navy

            g有無f(1) = 1
            g有無f(2) = 1
            g有無f(3) = 1
            ' The string is converted to Date for the comparison. Flags 5, 6 and 8 are 1 only
            ' before that fixed cutoff, and flag 4 keeps the value read from the table. In this
            ' branch only the bulk flags change, and the E, F1, F2 and EZ button states are left
            ' as set by Prs_ボタンCtrlOn.
            g有無f(5) = If(gﾈﾝｹﾞﾂ < "2026/04/01", 1, 0)
            g有無f(6) = If(gﾈﾝｹﾞﾂ < "2026/04/01", 1, 0)
            g有無f(7) = 1
            g有無f(8) = If(gﾈﾝｹﾞﾂ < "2026/04/01", 1, 0)
            ' BZ and EZ are offered only for April or May report months. A month of "06", for
            ' example, greys both.
            If gﾈﾝｹﾞﾂ.ToString("MM") <> "04" And gﾈﾝｹﾞﾂ.ToString("MM") <> "05" Then
                月BZ.Enabled = False
                月EZ.Enabled = False
                月BZ.ForeColor = Color.Gray
                月EZ.ForeColor = Color.Gray
            End If
            Exit Sub
        End If
        If HCD.Text = "" Then
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The prefecture here is the unpadded number, unlike the padded TCD used on first
            ' load.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " + HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        End If
        複数保険者設定.Enabled = False
        複数保険者設定.ForeColor = Color.Gray
        If g有無f(1) = 0 Then
            月A.Enabled = False
            月A.ForeColor = Color.Gray
        End If
        If g有無f(2) = 0 Then
            月B.Enabled = False
            月B.ForeColor = Color.Gray
        End If
        ' Flag 3 controls all three C buttons, and flag 6 below controls both F buttons.
        If g有無f(3) = 0 Then
            月C1.Enabled = False
            月C2.Enabled = False
            月C3.Enabled = False
            月C1.ForeColor = Color.Gray
            月C2.ForeColor = Color.Gray
            月C3.ForeColor = Color.Gray
        End If
        ' On or after the cutoff the flag is also forced to 0, so the bulk run skips the form as
        ' well as its button being greyed.
        If g有無f(5) = 0 Or gﾈﾝｹﾞﾂ >= "2026/04/01" Then
            g有無f(5) = 0
            月E.Enabled = False
            月E.ForeColor = Color.Gray
        End If
        If g有無f(6) = 0 Or gﾈﾝｹﾞﾂ >= "2026/04/01" Then
            g有無f(6) = 0
            月F1.Enabled = False
            月F2.Enabled = False
            月F1.ForeColor = Color.Gray
            月F2.ForeColor = Color.Gray

        End If
        If g有無f(7) = 0 Then
            月BZ.Enabled = False
            月BZ.ForeColor = Color.Gray
        End If
        If g有無f(8) = 0 Or gﾈﾝｹﾞﾂ >= "2026/04/01" Then
            g有無f(8) = 0
            月EZ.Enabled = False
            月EZ.ForeColor = Color.Gray
        End If
        If gﾈﾝｹﾞﾂ.ToString("MM") <> "04" And gﾈﾝｹﾞﾂ.ToString("MM") <> "05" Then
            月BZ.Enabled = False
            月EZ.Enabled = False
            月BZ.ForeColor = Color.Gray
            月EZ.ForeColor = Color.Gray

        End If
        ' Insurer numbers 300 to 888 inclusive never get the E, F or EZ buttons, and their flags
        ' are cleared so 一括処理 does not run those checks either.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 300 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 888 Then
            g有無f(5) = 0
            g有無f(6) = 0
            g有無f(8) = 0
            月E.Enabled = False
            月F1.Enabled = False
            月F2.Enabled = False
            月EZ.Enabled = False
            月E.ForeColor = Color.Gray
            月F1.ForeColor = Color.Gray
            月F2.ForeColor = Color.Gray
            月EZ.ForeColor = Color.Gray
        End If
        ' Flag 4 is left out of the sum. With every flag 0 except flag 4 = 1, the sum is 0 and the
        ' bulk button is greyed.
        If g有無f(1) + g有無f(2) + g有無f(3) + g有無f(5) + g有無f(6) + g有無f(7) + g有無f(8) = 0 Then
            一括処理.Enabled = False
            一括処理.ForeColor = Color.Gray

        End If

    End Sub
    ''' <summary>
    ''' Sets the fiscal-year start in pm.gﾈﾝﾄﾞ by form type. Left(…, 4) assumes the date's text form
    ''' begins with the four-digit year. The month cases are string ranges, which hold because "MM"
    ''' is always two digits.
    ''' </summary>
    Private Sub Prs_ParamSet(ByVal w様式 As String)
        Select Case w様式
            Case "A", "B", "E", ""
                '年度補正
                Select Case pm.gﾈﾝｹﾞﾂ.ToString("MM")
                    ' For A, B, E or empty, months 01 to 03 belong to the previous year: month 02
                    ' of year Y gives Y-1/01/01, and 04 to 12 give Y/01/01.
                    Case "01" To "03"
                        pm.gﾈﾝﾄﾞ = CDate(CDbl(Left(pm.gﾈﾝｹﾞﾂ, 4)) - 1 & "/01/01")
                    Case "04" To "12"
                        pm.gﾈﾝﾄﾞ = CDate(Left(pm.gﾈﾝｹﾞﾂ, 4) & "/01/01")
                End Select

            Case "C", "F"
                '年度補正
                Select Case pm.gﾈﾝｹﾞﾂ.ToString("MM")
                    ' C and F move the boundary to June: month 05 of year Y gives Y-1/01/01, and
                    ' 06 gives Y/01/01.
                    Case "01" To "05"
                        pm.gﾈﾝﾄﾞ = CDate(CDbl(Left(pm.gﾈﾝｹﾞﾂ, 4)) - 1 & "/01/01")
                    Case "06" To "12"
                        pm.gﾈﾝﾄﾞ = CDate(Left(pm.gﾈﾝｹﾞﾂ, 4) & "/01/01")
                End Select

            Case "BZ", "EZ"
                ' BZ and EZ always use the previous year, whatever the month.
                pm.gﾈﾝﾄﾞ = CDate(CDbl(Left(pm.gﾈﾝｹﾞﾂ, 4)) - 1 & "/01/01")

        End Select


        ' gikbn1 is forced to 1 before Param is saved, and the page fields are then refreshed from
        ' the saved copy.
        pm.gikbn1 = 1
        Session("Param") = pm                       'パラメタ保存
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv                                              'Pram.事業所の選択（介護保険）
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

    End Sub


    ''' <summary>
    ''' The checkbox state is read before Prs_処理Ctrl stores it. The URL carries P=G4, then eight
    ''' slots, then the multi-insurer flag, and A puts 1 in the first slot.
    ''' </summary>
    Protected Sub 月A_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月A.Click
        Dim w複数F As Integer = 0
        If 複保.Checked Then w複数F = 1
        Prs_処理Ctrl()
        Dim strParam As String = ""
        strParam = strParam & "GCHECK.aspx?P=G4"                                              '処理Ｐ
        strParam = strParam & "," & 1
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & w複数F.ToString                               '月次複数保険者処理フラグ

        cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "特殊チェック処理　Ａ表", "")   ''2021/01/08 変更
        Response.Redirect(strParam)                                             'チェック処理へ
    End Sub

    ''' <summary>
    ''' BZ puts 1 in the seventh slot and logs the same label as the B button.
    ''' </summary>
    Protected Sub 月BZ_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月BZ.Click
        Dim w複数F As Integer = 0
        If 複保.Checked Then w複数F = 1
        Prs_処理Ctrl()
        Dim strParam As String = ""
        strParam = strParam & "GCHECK.aspx?P=G4"                                              '処理Ｐ
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 1
        strParam = strParam & "," & 0
        strParam = strParam & "," & w複数F.ToString                               '月次複数保険者処理フラグ

        cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "特殊チェック処理　Ｂ表", "")   ''2021/01/08 変更
        Response.Redirect(strParam)                                             'チェック処理へ
    End Sub

    ''' <summary>
    ''' B puts 1 in the second slot.
    ''' </summary>
    Protected Sub 月B_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月B.Click
        Dim w複数F As Integer = 0
        If 複保.Checked Then w複数F = 1
        Prs_処理Ctrl()
        Dim strParam As String = ""
        strParam = strParam & "GCHECK.aspx?P=G4"                                              '処理Ｐ
        strParam = strParam & "," & 0
        strParam = strParam & "," & 1
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & w複数F.ToString                               '月次複数保険者処理フラグ

        cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "特殊チェック処理　Ｂ表", "")   ''2021/01/08 変更
        Response.Redirect(strParam)                                             'チェック処理へ
    End Sub

    ''' <summary>
    ''' C1, C2 and C3 share the third slot and are told apart by the values 11, 12 and 13.
    ''' </summary>
    Protected Sub 月C1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月C1.Click
        Dim w複数F As Integer = 0
        If 複保.Checked Then w複数F = 1
        Prs_処理Ctrl()
        Dim strParam As String = ""
        strParam = strParam & "GCHECK.aspx?P=G4"                                              '処理Ｐ
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 11
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & w複数F.ToString                               '月次複数保険者処理フラグ

        cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "特殊チェック処理　Ｃ表（１）", "")   ''2021/01/08 変更
        Response.Redirect(strParam)                                             'チェック処理へ
    End Sub

    Protected Sub 月C2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月C2.Click
        Dim w複数F As Integer = 0
        If 複保.Checked Then w複数F = 1
        Prs_処理Ctrl()
        Dim strParam As String = ""
        strParam = strParam & "GCHECK.aspx?P=G4"                                              '処理Ｐ
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 12
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & w複数F.ToString                               '月次複数保険者処理フラグ

        cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "特殊チェック処理　Ｃ表（２）", "")   ''2021/01/08 変更
        Response.Redirect(strParam)                                             'チェック処理へ
    End Sub

    Protected Sub 月C3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月C3.Click
        Dim w複数F As Integer = 0
        If 複保.Checked Then w複数F = 1
        Prs_処理Ctrl()
        Dim strParam As String = ""
        strParam = strParam & "GCHECK.aspx?P=G4"                                              '処理Ｐ
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 13
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & w複数F.ToString                               '月次複数保険者処理フラグ

        cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "特殊チェック処理　Ｃ表（３）", "")   ''2021/01/08 変更
        Response.Redirect(strParam)                                             'チェック処理へ
    End Sub

    ''' <summary>
    ''' EZ puts 1 in the eighth slot and logs the same label as the E button.
    ''' </summary>
    Protected Sub 月EZ_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月EZ.Click
        Dim w複数F As Integer = 0
        If 複保.Checked Then w複数F = 1
        Prs_処理Ctrl()
        Dim strParam As String = ""
        strParam = strParam & "GCHECK.aspx?P=G4"                                              '処理Ｐ
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 1
        strParam = strParam & "," & w複数F.ToString                               '月次複数保険者処理フラグ

        cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "特殊チェック処理　Ｅ表", "")   ''2021/01/08 変更
        Response.Redirect(strParam)                                             'チェック処理へ
    End Sub

    ''' <summary>
    ''' E puts 1 in the fifth slot.
    ''' </summary>
    Protected Sub 月E_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月E.Click
        Dim w複数F As Integer = 0
        If 複保.Checked Then w複数F = 1
        Prs_処理Ctrl()
        Dim strParam As String = ""
        strParam = strParam & "GCHECK.aspx?P=G4"                                              '処理Ｐ
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 1
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & w複数F.ToString                               '月次複数保険者処理フラグ

        cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "特殊チェック処理　Ｅ表", "")   ''2021/01/08 変更
        Response.Redirect(strParam)                                             'チェック処理へ
    End Sub

    ''' <summary>
    ''' F1 and F2 share the sixth slot, with the values 11 and 12.
    ''' </summary>
    Protected Sub 月F1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月F1.Click
        Dim w複数F As Integer = 0
        If 複保.Checked Then w複数F = 1
        Prs_処理Ctrl()
        Dim strParam As String = ""
        strParam = strParam & "GCHECK.aspx?P=G4"                                              '処理Ｐ
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 11
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & w複数F.ToString                               '月次複数保険者処理フラグ

        cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "特殊チェック処理　Ｆ表（１）", "")   ''2021/01/08 変更
        Response.Redirect(strParam)                                             'チェック処理へ
    End Sub

    Protected Sub 月F2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 月F2.Click
        Dim w複数F As Integer = 0
        If 複保.Checked Then w複数F = 1
        Prs_処理Ctrl()
        Dim strParam As String = ""
        strParam = strParam & "GCHECK.aspx?P=G4"                                              '処理Ｐ
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & 12
        strParam = strParam & "," & 0
        strParam = strParam & "," & 0
        strParam = strParam & "," & w複数F.ToString                               '月次複数保険者処理フラグ

        cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "特殊チェック処理　Ｆ表（２）", "")   ''2021/01/08 変更
        Response.Redirect(strParam)                                             'チェック処理へ
    End Sub

    ''' <summary>
    ''' Only the button states are recomputed here. The new checkbox value reaches the session only
    ''' when a button later calls Prs_処理Ctrl.
    ''' </summary>
    Protected Sub 複保_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles 複保.CheckedChanged
        Prs_ボタンCtrl()

    End Sub

    ''' <summary>
    ''' Saves the checkbox state and records this page in pm.gmenu before Param is stored, so the
    ''' selection page has this page's name in Param.
    ''' </summary>
    Protected Sub 複数保険者設定_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 複数保険者設定.Click
        Prs_処理Ctrl()

        pm.gmenu = "GCHK4.aspx"
        Session("Param") = pm                       'パラメタ保存
        Response.Redirect("複数選択.aspx")                    '複数選択処理へ


    End Sub

    ''' <summary>
    ''' Slots 1 to 8 carry g有無f(1) to g有無f(8) in order, matching the slot positions the single-form
    ''' buttons use. They hold 0 or the flag value after Prs_ボタンCtrl's adjustments, so greyed forms
    ''' are skipped.
    ''' </summary>
    Protected Sub 一括処理_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 一括処理.Click
        Dim w複数F As Integer = 0
        If 複保.Checked Then w複数F = 1
        Prs_処理Ctrl()
        Dim strParam As String = ""
        strParam = strParam & "GCHECK.aspx?P=G4"                                      '処理Ｐ
        strParam = strParam & "," & g有無f(1).ToString
        strParam = strParam & "," & g有無f(2).ToString
        strParam = strParam & "," & g有無f(3).ToString
        strParam = strParam & "," & g有無f(4).ToString
        strParam = strParam & "," & g有無f(5).ToString
        strParam = strParam & "," & g有無f(6).ToString
        strParam = strParam & "," & g有無f(7).ToString
        strParam = strParam & "," & g有無f(8).ToString
        strParam = strParam & "," & w複数F.ToString                               '月次複数保険者処理フラグ

        cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "特殊チェック処理（一括）", "")   ''2021/01/08 変更
        ' Only when gken is "0", gan.GS特 is called with the prefecture, insurer, month and
        ' multi-insurer flag before the redirect.
        If gken = "0" Then
            gan.GS特(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, w複数F)
        End If
        Response.Redirect(strParam)                                             'チェック処理へ
    End Sub


    ''' <summary>
    ''' Redirect with False does not end the response, so the rest of the page lifecycle still runs.
    ''' An empty gmenu3 falls back to GMENU11.aspx.
    ''' </summary>
    Protected Sub 終了_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 終了.Click
        'メニューへ遷移
        If gmenu3 = "" Then
            Response.Redirect("GMENU11.aspx", False)
        Else
            Response.Redirect(gmenu3, False)
        End If
    End Sub

    ''' <summary>
    ''' Opens a popup through a startup script. pName and pTitle are placed unchanged inside
    ''' single-quoted script text.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ScriptManager.RegisterStartupScript(Me, Me.GetType, "", "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750');", True)
    End Sub

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' CR, LF and both quote characters are removed so the detail text cannot break the
        ' single-quoted alert literal. pMsg1 is not filtered.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "")
        ' pMsg1 is also the script key, so one alert per distinct title is registered per
        ' response.
        ScriptManager.RegisterStartupScript(Me, Me.GetType, pMsg1, "alert('" & pMsg1 & "\n" & pMsg2 & "');", True)
    End Sub
    ''' <summary>
    ''' Session-held page state stored under "GCHK4". 処理F, 県計F and 継続F are set only when the entry
    ''' is first created, while 複保F and 再設F carry the multi-insurer checkbox across page visits.
    ''' </summary>
    Private Structure MenuF
        Dim 処理F As Integer
        Dim 県計F As Integer
        Dim 複保F As Integer
        Dim 継続F As String
        Dim 再設F As Integer
    End Structure
End Class
