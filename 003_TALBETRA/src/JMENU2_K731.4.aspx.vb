' Loads the stored progress row for the current year, prefecture and insurer, and paints a
' three-stage status display from it. It also sets which form buttons, their 有無Y markers, the 一括処理
' button and the SEL_ checkboxes are usable on this page. Prs_ボタンCtrl first calls Prs_ボタンCtrlOff
' to grey out and hide everything. It then enables subsets by the selected 処理 option, gLock,
' gJizen, the insurer number range and the per-form flags in g有無f2 and g有無f3. Prs_状況Set writes
' g状況f(1..3) as its result, and every method here reads shared page values such as gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and 選択数.
Imports System
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Drawing
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Security.Principal

Partial Public Class JMENU2_K731
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Reads one 状況F row for DIV 'J' and the current year, prefecture and insurer. From it, it
    ''' fills the check and print time labels, colours the cells 状況1–3 and the arrows 矢1–2, and sets
    ''' g状況f(1..3) to 1 for each stage reached. Only the first row returned is read.
    ''' </summary>
    Private Sub Prs_状況Set()
        Dim dtrRd As OdbcDataReader = Nothing
        Dim stSQL As String = ""
        Dim cnDB As New OdbcDbIf
        Dim swOpen As Boolean = False
        stSQL = "Select"
        stSQL += " *"
        stSQL += " From 状況F"
        ' NENDO is compared as a quoted string, while TCD and HCD are appended unquoted and
        ' compared as numbers.
        stSQL += " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
        stSQL += "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        stSQL += "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        stSQL += "   And DIV ='J'"
        stSQL += ";"
        Dim cnt As Integer = 0
        ' Clears g状況f(0) through g状況f(10), eleven slots, before querying, so a failed connect or
        ' read leaves every stage at 0. Only indexes 1 to 3 are written afterwards.
        For cnt = 0 To 10
            g状況f(cnt) = 0
        Next
        Try
            ' Connect runs before swOpen is set, so if it throws, the Finally block skips
            ' Disconnect and only disposes cnDB.
            cnDB.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            swOpen = True
            dtrRd = cnDB.ExecuteSql2(stSQL, -1)
            ' When no row exists, the Else branch below shows only stage 1 as reached, the same
            ' look as the 画面f branch.
            If (dtrRd.HasRows) Then
                dtrRd.Read()
                ' IsDate screens out null or non-date values and leaves the label empty for them.
                ' The text is cm.GetWareki of the yyyyMMdd string, then "年", then month and day
                ' without padding (month 3, day 5 gives "3月5日 "), then the time column as stored.
                If IsDate(dtrRd("ﾁｪｯｸ日付")) Then
                    ﾁｪｯｸ日時.Text = cm.GetWareki(Format(dtrRd("ﾁｪｯｸ日付"), "yyyyMMdd").ToString) & "年" & Format(dtrRd("ﾁｪｯｸ日付"), "M月d日 ") & dtrRd("ﾁｪｯｸ時間").ToString
                Else
                    ﾁｪｯｸ日時.Text = ""
                End If
                ' The print timestamp is built the same way as the check timestamp from 印刷日付 and
                ' 印刷時間.
                If IsDate(dtrRd("印刷日付")) Then
                    印刷日時.Text = cm.GetWareki(Format(dtrRd("印刷日付"), "yyyyMMdd").ToString) & "年" & Format(dtrRd("印刷日付"), "M月d日 ") & dtrRd("印刷時間").ToString
                Else
                    印刷日時.Text = ""
                End If
                ' The flags are tested in order 完了f, then ﾁｪｯｸf, then 画面f, so the first match wins
                ' and marks stages 1–3, 1–2 or 1. If 完了f and ﾁｪｯｸf are not 1 and 画面f is neither 0
                ' nor 1, no branch runs: the colours stay as they were and g状況f stays all 0.
                If dtrRd("完了f") = 1 Then
                    状況1.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    状況2.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    状況3.BackColor = System.Drawing.Color.FromArgb(135, 206, 235)
                    状況1.ForeColor = System.Drawing.Color.FromArgb(128, 0, 0)
                    状況2.ForeColor = System.Drawing.Color.FromArgb(128, 0, 0)
                    状況3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 255)
                    矢1.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    矢2.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                    矢1.ForeColor = System.Drawing.Color.FromArgb(128, 0, 0)
                    矢2.ForeColor = System.Drawing.Color.FromArgb(128, 0, 0)
                    矢1.Text = ChrW(&H25BC)
                    矢2.Text = ChrW(&H25BC)
                    ' The completed state marks all three stages and shows the &H25BC triangle
                    ' (filled, in Unicode) on both arrows.
                    g状況f(1) = 1
                    g状況f(2) = 1
                    g状況f(3) = 1
                Else
                    ' Checked but not completed: stages 1 and 2 take the stage-1 colours, and
                    ' arrow 1 shows the text "OR" instead of a triangle.
                    If dtrRd("ﾁｪｯｸf") = 1 Then
                        状況1.BackColor = System.Drawing.Color.FromArgb(135, 206, 235)
                        状況2.BackColor = System.Drawing.Color.FromArgb(135, 206, 235)
                        状況3.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                        状況1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 255)
                        状況2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 255)
                        状況3.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                        矢1.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                        矢2.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                        矢1.ForeColor = System.Drawing.Color.FromArgb(128, 0, 0)
                        矢2.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                        矢1.Text = "OR"
                        矢2.Text = ChrW(&H25BD)
                        ' Stage 3 stays 0, so callers reading g状況f see checking as the furthest
                        ' stage reached.
                        g状況f(1) = 1
                        g状況f(2) = 1
                        g状況f(3) = 0
                    ElseIf dtrRd("画面f") = 1 Or dtrRd("画面f") = 0 Then
                        状況1.BackColor = System.Drawing.Color.FromArgb(135, 206, 235)
                        状況2.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                        状況3.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                        状況1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 255)
                        状況2.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                        状況3.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                        矢1.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                        矢2.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                        矢1.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                        矢2.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                        矢1.Text = ChrW(&H25BD)
                        矢2.Text = ChrW(&H25BD)
                        ' Screen stage only: just stage 1 is highlighted, and both arrows show the
                        ' hollow &H25BD triangle.
                        g状況f(1) = 1
                        g状況f(2) = 0
                        g状況f(3) = 0
                    End If
                End If
            Else
                状況1.BackColor = System.Drawing.Color.FromArgb(135, 206, 235)
                状況2.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                状況3.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                状況1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 255)
                状況2.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                状況3.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                矢1.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                矢2.BackColor = System.Drawing.Color.FromArgb(255, 237, 169)
                矢1.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                矢2.ForeColor = System.Drawing.Color.FromArgb(0, 128, 0)
                矢1.Text = ChrW(&H25BD)
                矢2.Text = ChrW(&H25BD)
                ' Same flags as the 画面f branch, so a missing row and a screen-only row look alike
                ' to callers.
                g状況f(1) = 1
                g状況f(2) = 0
                g状況f(3) = 0
            End If
            ' Normal close path. swOpen is reset so the Finally block does not disconnect again,
            ' and the reader is disposed after the connection is closed.
            cnDB.Disconnect()
            swOpen = False
            dtrRd.Dispose()
        Catch ex As Exception
            ' Errors are reported through JMsgBox under the label "状況Set" and are not rethrown, so
            ' the page goes on with whatever labels and flags were set before the failure.
            JMsgBox("状況Set", ex.Message)
        Finally
            ' Disconnect runs here only when the success path did not already run it, while
            ' cnDB.Dispose runs on every path.
            If swOpen = True Then
                cnDB.Disconnect()
                If dtrRd IsNot Nothing Then dtrRd.Dispose()
            End If
            cnDB.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Makes every form control usable. All ten F/plain pairs of 様 buttons, 070311 through 07031A,
    ''' are enabled in black with their 有無Y markers shown, 一括処理 turns navy, and each SEL_ checkbox
    ''' that exists on the page is enabled.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOn()
        様070311F.Enabled = True
        様070311F.ForeColor = Color.Black
        有無Y070311F.Visible = True
        様070311.Enabled = True
        様070311.ForeColor = Color.Black
        有無Y070311.Visible = True
        様070312F.Enabled = True
        様070312F.ForeColor = Color.Black
        有無Y070312F.Visible = True
        様070312.Enabled = True
        様070312.ForeColor = Color.Black
        有無Y070312.Visible = True
        様070313F.Enabled = True
        様070313F.ForeColor = Color.Black
        有無Y070313F.Visible = True
        様070313.Enabled = True
        様070313.ForeColor = Color.Black
        有無Y070313.Visible = True
        様070314F.Enabled = True
        様070314F.ForeColor = Color.Black
        有無Y070314F.Visible = True
        様070314.Enabled = True
        様070314.ForeColor = Color.Black
        有無Y070314.Visible = True
        様070315F.Enabled = True
        様070315F.ForeColor = Color.Black
        有無Y070315F.Visible = True
        様070315.Enabled = True
        様070315.ForeColor = Color.Black
        有無Y070315.Visible = True
        様070316F.Enabled = True
        様070316F.ForeColor = Color.Black
        有無Y070316F.Visible = True
        様070316.Enabled = True
        様070316.ForeColor = Color.Black
        有無Y070316.Visible = True
        様070317F.Enabled = True
        様070317F.ForeColor = Color.Black
        有無Y070317F.Visible = True
        様070317.Enabled = True
        様070317.ForeColor = Color.Black
        有無Y070317.Visible = True
        様070318F.Enabled = True
        様070318F.ForeColor = Color.Black
        有無Y070318F.Visible = True
        様070318.Enabled = True
        様070318.ForeColor = Color.Black
        有無Y070318.Visible = True
        様070319F.Enabled = True
        様070319F.ForeColor = Color.Black
        有無Y070319F.Visible = True
        様070319.Enabled = True
        様070319.ForeColor = Color.Black
        有無Y070319.Visible = True
        様07031AF.Enabled = True
        様07031AF.ForeColor = Color.Black
        有無Y07031AF.Visible = True
        様07031A.Enabled = True
        様07031A.ForeColor = Color.Black
        有無Y07031A.Visible = True
        一括処理.Enabled = True
        一括処理.ForeColor = Color.Navy
        ' Checkbox names are built with three zero-padded digits, so cnt 7 looks up "SEL_007".
        ' Numbers with no matching control return Nothing and are skipped.
        Dim cnt As Integer
        For cnt = 1 To 選択数
            If CType(Page.FindControl("SEL_" & cnt.ToString("000")), CheckBox) IsNot Nothing Then
                CType(Page.FindControl("SEL_" & cnt.ToString("000")), CheckBox).Enabled = True
            End If
        Next
    End Sub
    ''' <summary>
    ''' Greys out and disables all twenty 様 buttons and 一括処理, hides every 有無Y marker, and disables
    ''' the SEL_ checkboxes. Prs_ボタンCtrl relies on this reset before it enables anything.
    ''' </summary>
    Private Sub Prs_ボタンCtrlOff()
        様070311F.Enabled = False
        様070311F.ForeColor = Color.Gray
        有無Y070311F.Visible = False
        様070311.Enabled = False
        様070311.ForeColor = Color.Gray
        有無Y070311.Visible = False
        様070312F.Enabled = False
        様070312F.ForeColor = Color.Gray
        有無Y070312F.Visible = False
        様070312.Enabled = False
        様070312.ForeColor = Color.Gray
        有無Y070312.Visible = False
        様070313F.Enabled = False
        様070313F.ForeColor = Color.Gray
        有無Y070313F.Visible = False
        様070313.Enabled = False
        様070313.ForeColor = Color.Gray
        有無Y070313.Visible = False
        様070314F.Enabled = False
        様070314F.ForeColor = Color.Gray
        有無Y070314F.Visible = False
        様070314.Enabled = False
        様070314.ForeColor = Color.Gray
        有無Y070314.Visible = False
        様070315F.Enabled = False
        様070315F.ForeColor = Color.Gray
        有無Y070315F.Visible = False
        様070315.Enabled = False
        様070315.ForeColor = Color.Gray
        有無Y070315.Visible = False
        様070316F.Enabled = False
        様070316F.ForeColor = Color.Gray
        有無Y070316F.Visible = False
        様070316.Enabled = False
        様070316.ForeColor = Color.Gray
        有無Y070316.Visible = False
        様070317F.Enabled = False
        様070317F.ForeColor = Color.Gray
        有無Y070317F.Visible = False
        様070317.Enabled = False
        様070317.ForeColor = Color.Gray
        有無Y070317.Visible = False
        様070318F.Enabled = False
        様070318F.ForeColor = Color.Gray
        有無Y070318F.Visible = False
        様070318.Enabled = False
        様070318.ForeColor = Color.Gray
        有無Y070318.Visible = False
        様070319F.Enabled = False
        様070319F.ForeColor = Color.Gray
        有無Y070319F.Visible = False
        様070319.Enabled = False
        様070319.ForeColor = Color.Gray
        有無Y070319.Visible = False
        様07031AF.Enabled = False
        様07031AF.ForeColor = Color.Gray
        有無Y07031AF.Visible = False
        様07031A.Enabled = False
        様07031A.ForeColor = Color.Gray
        有無Y07031A.Visible = False
        一括処理.Enabled = False
        一括処理.ForeColor = Color.Gray
        ' Walks SEL_001 up to SEL_ plus 選択数 in the same zero-padded form as Prs_ボタンCtrlOn,
        ' skipping numbers with no control.
        Dim cnt As Integer
        For cnt = 1 To 選択数
            If CType(Page.FindControl("SEL_" & cnt.ToString("000")), CheckBox) IsNot Nothing Then
                CType(Page.FindControl("SEL_" & cnt.ToString("000")), CheckBox).Enabled = False
                ' Ticks are cleared only when 処理4 is not selected. Under 処理4 a selection survives
                ' the reset and can be kept if Prs_ボタンCtrl enables its checkbox again.
                If 処理4.Checked <> True Then
                    CType(Page.FindControl("SEL_" & cnt.ToString("000")), CheckBox).Checked = False
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Entry point for button state. It resets everything, runs Prs_ClientCtrl, defaults the
    ''' insurer fields, and either hands off to Prs_ボタンCtrlFk for 複保 or applies the single-insurer
    ''' rules below in order.
    ''' </summary>
    Private Sub Prs_ボタンCtrl()
        '■ボタンの制御
        Prs_ボタンCtrlOff()
        ' Prs_ClientCtrl is called after the full reset and before any control is enabled again.
        Prs_ClientCtrl()
        '--------------------
        '  ▽条件下で使用可
        '--------------------
        If HCD.Text = "" Then
            ' An empty HCD defaults to the global insurer number padded to three digits, so 5
            ' becomes "005". HNM is then fetched from 保険者マスタ by that HCD and the prefecture code.
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        End If
        ' With 複保 checked, control passes to Prs_ボタンCtrlFk and returns. None of the HCD, 有無Y, 様,
        ' 一括処理, 事業名設定 or caption rules below apply in that mode.
        If 複保.Checked = True Then
            Prs_ボタンCtrlFk()
            Exit Sub
        End If
        ' In single-insurer mode, HCD is editable on a white background and the 複数保険者設定 button is
        ' greyed out.
        HCD.Enabled = True
        HCD.BackColor = Color.White
        複数保険者設定.Enabled = False
        複数保険者設定.ForeColor = Color.Gray
        If HCD.Text = "" Then
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        End If
        ' For an insurer number from StHcd組 to 887 inclusive, all 有無Y markers hidden by the reset
        ' are shown again. Outside that range they stay hidden.
        If 複保.Checked = False And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
            有無Y070311F.Visible = True
            有無Y070311.Visible = True
            有無Y070312F.Visible = True
            有無Y070312.Visible = True
            有無Y070313F.Visible = True
            有無Y070313.Visible = True
            有無Y070314F.Visible = True
            有無Y070314.Visible = True
            有無Y070315F.Visible = True
            有無Y070315.Visible = True
            有無Y070316F.Visible = True
            有無Y070316.Visible = True
            有無Y070317F.Visible = True
            有無Y070317.Visible = True
            有無Y070318F.Visible = True
            有無Y070318.Visible = True
            有無Y070319F.Visible = True
            有無Y070319.Visible = True
            有無Y07031AF.Visible = True
            有無Y07031A.Visible = True
        End If
        '------------------------------------
        ' ＯＣＲチェックマーク処理
        '   未処理
        '------------------------------------
        If (処理2.Checked = True And gLock = 0) Or 処理6.Checked = True Then
            ' Under 処理2 while unlocked, or under 処理6, all twenty 様 buttons are enabled for
            ' in-range insurers, whatever their g有無f flags say. No SEL_ checkbox is enabled on
            ' this path.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then


                様070311F.Enabled = True
                様070311F.ForeColor = Color.Black
                様070311.Enabled = True
                様070311.ForeColor = Color.Black
                様070312F.Enabled = True
                様070312F.ForeColor = Color.Black
                様070312.Enabled = True
                様070312.ForeColor = Color.Black
                様070313F.Enabled = True
                様070313F.ForeColor = Color.Black
                様070313.Enabled = True
                様070313.ForeColor = Color.Black
                様070314F.Enabled = True
                様070314F.ForeColor = Color.Black
                様070314.Enabled = True
                様070314.ForeColor = Color.Black
                様070315F.Enabled = True
                様070315F.ForeColor = Color.Black
                様070315.Enabled = True
                様070315.ForeColor = Color.Black
                様070316F.Enabled = True
                様070316F.ForeColor = Color.Black
                様070316.Enabled = True
                様070316.ForeColor = Color.Black
                様070317F.Enabled = True
                様070317F.ForeColor = Color.Black
                様070317.Enabled = True
                様070317.ForeColor = Color.Black

                様070318F.Enabled = True
                様070318F.ForeColor = Color.Black
                様070318.Enabled = True
                様070318.ForeColor = Color.Black
                様070319F.Enabled = True
                様070319F.ForeColor = Color.Black
                様070319.Enabled = True
                様070319.ForeColor = Color.Black
                様07031AF.Enabled = True
                様07031AF.ForeColor = Color.Black
                様07031A.Enabled = True
                様07031A.ForeColor = Color.Black
                ' gJizen equal to 1 recolours every button enabled just above in blue instead of
                ' black.
                If gJizen = 1 Then
                    様070311F.ForeColor = Color.Blue
                    様070311.ForeColor = Color.Blue
                    様070312F.ForeColor = Color.Blue
                    様070312.ForeColor = Color.Blue
                    様070313F.ForeColor = Color.Blue
                    様070313.ForeColor = Color.Blue
                    様070314F.ForeColor = Color.Blue
                    様070314.ForeColor = Color.Blue
                    様070315F.ForeColor = Color.Blue
                    様070315.ForeColor = Color.Blue
                    様070316F.ForeColor = Color.Blue
                    様070316.ForeColor = Color.Blue
                    様070317F.ForeColor = Color.Blue
                    様070317.ForeColor = Color.Blue
                    様070318F.ForeColor = Color.Blue
                    様070318.ForeColor = Color.Blue
                    様070319F.ForeColor = Color.Blue
                    様070319.ForeColor = Color.Blue
                    様07031AF.ForeColor = Color.Blue
                    様07031A.ForeColor = Color.Blue
                End If
            End If
        End If
        '------------------------------------
        ' ＯＣＲチェックマーク処理
        '   印刷済
        '------------------------------------
        If (処理4.Checked = True Or 処理5.Checked = True) Or
                             (処理2.Checked = True And gLock = 1) Then
            ' Under 処理4, 処理5, or 処理2 while locked, each 様 button is enabled only when its flag is
            ' 1, and no insurer range check applies. Under 処理4 its paired SEL_ checkbox is enabled
            ' too: g有無f2(33) pairs with 様070311F and SEL_080.
            If g有無f2(33) = 1 Then
                様070311F.Enabled = True
                様070311F.ForeColor = Color.Black
                ' SEL_ checkboxes are enabled only under 処理4, matching the reset that keeps their
                ' ticks only under 処理4.
                If 処理4.Checked = True Then
                    SEL_080.Enabled = True
                End If
            End If
            If g有無f2(34) = 1 Then
                様070311.Enabled = True
                様070311.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_081.Enabled = True
                End If
            End If

            ' Pairs follow a fixed map: g有無f2(35) and (36) to 070312F and 070312 with SEL_082 and
            ' SEL_083, and g有無f2(57) and (58) to 070313 with SEL_084 and SEL_085.
            If g有無f2(35) = 1 Then
                様070312F.Enabled = True
                様070312F.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_082.Enabled = True
                End If
            End If
            If g有無f2(36) = 1 Then
                様070312.Enabled = True
                様070312.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_083.Enabled = True
                End If
            End If

            If g有無f2(57) = 1 Then
                様070313F.Enabled = True
                様070313F.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_084.Enabled = True
                End If
            End If
            If g有無f2(58) = 1 Then
                様070313.Enabled = True
                様070313.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_085.Enabled = True
                End If
            End If

            ' g有無f2(73) and (74) map to 070314 with SEL_086 and SEL_087, and g有無f2(86) and (87)
            ' map to 070315 with SEL_088 and SEL_089.
            If g有無f2(73) = 1 Then
                様070314F.Enabled = True
                様070314F.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_086.Enabled = True
                End If
            End If

            If g有無f2(74) = 1 Then
                様070314.Enabled = True
                様070314.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_087.Enabled = True
                End If
            End If

            If g有無f2(86) = 1 Then
                様070315F.Enabled = True
                様070315F.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_088.Enabled = True
                End If
            End If

            If g有無f2(87) = 1 Then
                様070315.Enabled = True
                様070315.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_089.Enabled = True
                End If
            End If
            ' From 070316 on, the flags come from g有無f3 rather than g有無f2. Here index 8 maps to
            ' SEL_090 and index 9 to SEL_091.
            If g有無f3(8) = 1 Then
                様070316F.Enabled = True
                様070316F.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_090.Enabled = True
                End If
            End If
            If g有無f3(9) = 1 Then
                様070316.Enabled = True
                様070316.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_091.Enabled = True
                End If
            End If

            ' Checkbox numbering jumps from SEL_091 to SEL_214. g有無f3(36) through (41) map in turn
            ' to 070317F, 070317, 070318F, 070318, 070319F and 070319, with SEL_214 through
            ' SEL_219.
            If g有無f3(36) = 1 Then
                様070317F.Enabled = True
                様070317F.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_214.Enabled = True
                End If
            End If
            If g有無f3(37) = 1 Then
                様070317.Enabled = True
                様070317.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_215.Enabled = True
                End If
            End If

            If g有無f3(38) = 1 Then
                様070318F.Enabled = True
                様070318F.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_216.Enabled = True
                End If
            End If
            If g有無f3(39) = 1 Then
                様070318.Enabled = True
                様070318.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_217.Enabled = True
                End If
            End If


            If g有無f3(40) = 1 Then
                様070319F.Enabled = True
                様070319F.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_218.Enabled = True
                End If
            End If
            If g有無f3(41) = 1 Then
                様070319.Enabled = True
                様070319.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_219.Enabled = True
                End If
            End If

            ' g有無f3(67) and (68) map to 07031AF and 07031A with SEL_245 and SEL_246.
            If g有無f3(67) = 1 Then
                様07031AF.Enabled = True
                様07031AF.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_245.Enabled = True
                End If
            End If
            If g有無f3(68) = 1 Then
                様07031A.Enabled = True
                様07031A.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_246.Enabled = True
                End If
            End If
            ' Any SEL_ checkbox still disabled after the flag checks is unticked. For example,
            ' with g有無f2(33) = 0, SEL_080 stays disabled and a tick kept from the reset under 処理4
            ' is cleared here. Ticks survive only for forms whose flag is 1.
            Dim cnt As Integer
            For cnt = 1 To 選択数
                If CType(Page.FindControl("SEL_" & cnt.ToString("000")), CheckBox) IsNot Nothing Then
                    If CType(Page.FindControl("SEL_" & cnt.ToString("000")), CheckBox).Enabled = False Then
                        CType(Page.FindControl("SEL_" & cnt.ToString("000")), CheckBox).Checked = False
                    End If
                End If
            Next
            ' The blue recolouring uses the same flags as the enable rules above, so only enabled
            ' buttons turn blue and disabled ones stay grey.
            If gJizen = 1 Then
                If g有無f2(33) = 1 Then
                    様070311F.ForeColor = Color.Blue
                End If

                If g有無f2(34) = 1 Then
                    様070311.ForeColor = Color.Blue
                End If

                If g有無f2(35) = 1 Then
                    様070312F.ForeColor = Color.Blue
                End If

                If g有無f2(36) = 1 Then
                    様070312.ForeColor = Color.Blue
                End If
                If g有無f2(57) = 1 Then
                    様070313F.ForeColor = Color.Blue
                End If
                If g有無f2(58) = 1 Then
                    様070313.ForeColor = Color.Blue
                End If
                If g有無f2(73) = 1 Then
                    様070314F.ForeColor = Color.Blue
                End If
                If g有無f2(74) = 1 Then
                    様070314.ForeColor = Color.Blue
                End If
                If g有無f2(86) = 1 Then
                    様070315F.ForeColor = Color.Blue
                End If
                If g有無f2(87) = 1 Then
                    様070315.ForeColor = Color.Blue
                End If
                If g有無f3(8) = 1 Then
                    様070316F.ForeColor = Color.Blue
                End If
                If g有無f3(9) = 1 Then
                    様070316.ForeColor = Color.Blue
                End If
                If g有無f3(36) = 1 Then
                    様070317F.ForeColor = Color.Blue
                End If
                If g有無f3(37) = 1 Then
                    様070317.ForeColor = Color.Blue
                End If


                If g有無f3(38) = 1 Then
                    様070318F.ForeColor = Color.Blue
                End If
                If g有無f3(39) = 1 Then
                    様070318.ForeColor = Color.Blue
                End If

                If g有無f3(40) = 1 Then
                    様070319F.ForeColor = Color.Blue
                End If
                If g有無f3(41) = 1 Then
                    様070319.ForeColor = Color.Blue

                End If
                If g有無f3(67) = 1 Then
                    様07031AF.ForeColor = Color.Blue
                End If
                If g有無f3(68) = 1 Then
                    様07031A.ForeColor = Color.Blue
                End If
            End If
        End If

        ' 一括処理 is enabled under 処理1 or 処理3 only while unlocked, but under 処理4 whatever gLock is.
        If (処理1.Checked = True And gLock = 0) Or (処理3.Checked = True And gLock = 0) Or 処理4.Checked = True Then
            '印刷対象者条件指定
            一括処理.Enabled = True
            一括処理.ForeColor = Color.Navy
        End If
        ' 事業名設定 is hidden whenever gLock is 1 and shown otherwise.
        If gLock = 1 Then
            事業名設定.Visible = False
        Else
            事業名設定.Visible = True
        End If
        ' The 一括処理 caption becomes "選択処理" when SelStatus returns True and "一括処理" otherwise. Only
        ' the text changes here; whether the button is enabled was decided above.
        If (SelStatus() = True) Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If

    End Sub
End Class
