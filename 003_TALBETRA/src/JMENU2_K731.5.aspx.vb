' Drives a menu page for choosing a report form and an action on it. Mode checkboxes 処理1 to 処理6
' and the insurer code box feed button-state refreshes. Each form button then runs its chosen
' action: in mode 2 it prepares data through mae and kou and then redirects to an entry screen. In
' modes 4 and 5 the supplement forms build data through pt; mode 4 prints through JPRINT.aspx,
' mode 5 exports CSV and mode 6 opens a formula PDF. Page fields such as gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gLock are shared by every handler and copied onto each helper object before its
' calls.
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Drawing


Partial Public Class JMENU2_K731
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Sets button states for multiple-insurer processing. The insurer box is locked and blanked,
    ''' and each form button is enabled according to the mode checkboxes and the presence flags. The
    ''' matching SEL_ print selector is enabled only in mode 4.
    ''' </summary>
    Private Sub Prs_ボタンCtrlFk()
        複数保険者設定.Enabled = True
        複数保険者設定.ForeColor = System.Drawing.Color.Green
        ' The single insurer code is not used in this mode, so the box is disabled, tinted pale
        ' yellow and emptied, and the name label shows the mode title instead.
        HCD.Enabled = False
        HCD.BackColor = Color.FromArgb(CType(255, Byte), CType(255, Byte), CType(192, Byte))
        HCD.Text = ""
        HNM.Text = "複数保険者処理"
        ﾁｪｯｸ日時.Text = ""
        印刷日時.Text = ""

        ' Sets slots 1 to 99 of all three presence arrays to 1, so each g有無 test below is true and
        ' availability here rests on the mode checkboxes alone.
        Dim i As Integer
        For i = 1 To 99
            g有無f1(i) = 1
            g有無f2(i) = 1
            g有無f3(i) = 1
        Next
        ' Form buttons are only turned on for print (4), CSV (5) or formula display (6). Other
        ' modes leave them in whatever state they already had.
        If 処理4.Checked = True Or 処理5.Checked = True Or 処理6.Checked = True Then
            ' Each button has a fixed flag slot and SEL_ number. For example 様070311F uses
            ' g有無f2(33) and SEL_080, the same number its click handler passes to PriSelSet.
            If g有無f2(33) = 1 Then
                様070311F.Enabled = True
                様070311F.ForeColor = Color.Black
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
            ' From the 7-3(1-6) pair onward the flags come from g有無f3 rather than g有無f2, with
            ' SEL_090 to SEL_091, then SEL_214 to SEL_219 and SEL_245 to SEL_246.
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

            ' When gJizen is 1, enabled buttons are recoloured blue, overriding the black set
            ' above. The same flag slots are tested, so only buttons enabled above turn blue.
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

        ' Batch processing is offered in modes 1 and 3 only while unlocked (gLock = 0), but in
        ' mode 4 whatever the lock state.
        If (処理1.Checked = True And gLock = 0) Or (処理3.Checked = True And gLock = 0) Or 処理4.Checked = True Then
            一括処理.Enabled = True
            一括処理.ForeColor = Color.Navy
        End If
        ' The business-name setting is hidden whenever the data is locked.
        If gLock = 1 Then
            事業名設定.Visible = False
        Else
            事業名設定.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Every mode checkbox change recomputes button availability through the same Prs_ボタンCtrl pass.
    ''' </summary>
    Protected Sub 処理1_CheckedChanged(sender As Object, e As EventArgs) Handles 処理1.CheckedChanged
        Prs_ボタンCtrl()
    End Sub
    Protected Sub 処理2_CheckedChanged(sender As Object, e As EventArgs) Handles 処理2.CheckedChanged
        Prs_ボタンCtrl()
    End Sub
    Protected Sub 処理3_CheckedChanged(sender As Object, e As EventArgs) Handles 処理3.CheckedChanged
        Prs_ボタンCtrl()
    End Sub
    Protected Sub 処理4_CheckedChanged(sender As Object, e As EventArgs) Handles 処理4.CheckedChanged
        Prs_ボタンCtrl()
    End Sub
    Protected Sub 処理5_CheckedChanged(sender As Object, e As EventArgs) Handles 処理5.CheckedChanged
        Prs_ボタンCtrl()
    End Sub
    Protected Sub 処理6_CheckedChanged(sender As Object, e As EventArgs) Handles 処理6.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    ''' <summary>
    ''' Toggling the multiple-insurer option also recomputes the button states.
    ''' </summary>
    Protected Sub 複保_CheckedChanged(sender As Object, e As EventArgs) Handles 複保.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    ''' <summary>
    ''' Validates and normalises the typed insurer code. It stores the code in the page field and
    ''' the session parameter object, looks up the insurer name, and then refreshes flags, status
    ''' and buttons for the new insurer.
    ''' </summary>
    Protected Sub HCD_TextChanged(sender As Object, e As EventArgs) Handles HCD.TextChanged
        ' Non-numeric input, or a number beyond the Integer range, falls back to the previously
        ' stored insurer number instead of being kept.
        If IsNumeric(HCD.Text) = False OrElse CDbl(HCD.Text) > Integer.MaxValue OrElse CDbl(HCD.Text) < Integer.MinValue Then
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        End If
        ' The code is kept in the page field and in pm, and pm is written back to Session("Param")
        ' so later requests read the new insurer.
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = HCD.Text
        pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = HCD.Text
        Session("Param") = pm
        ' Redisplays the code zero-padded to three digits, e.g. an entry of 7 is shown as "007".
        HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")

        ' Name lookup filters 保険者マスタ by the padded code and the current prefecture number. The
        ' result replaces the label text.
        HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        ' Flags and status are refreshed before the button pass runs, so buttons reflect the newly
        ' chosen insurer.
        Prs_有無Set()
        Prs_状況Set()
        Prs_ボタンCtrl()
    End Sub

    ''' <summary>
    ''' Handles the 7-3(1-1) supplement form. Mode 2 prepares data and opens its entry screen, modes
    ''' 4 and 5 first run the pt preparation steps, mode 4 prints, mode 5 writes a CSV and mode 6
    ''' shows the formula PDF.
    ''' </summary>
    Protected Sub 様070311F_Click(sender As Object, e As EventArgs) Handles 様070311F.Click
        Dim cnt As Integer = 0

        ' The code "7311" passed here is the same code passed to every later preparation, update
        ' and build call in this handler.
        Prs_処理Ctrl("7311")
        If 処理2.Checked = True Then
            ' While locked (gLock = 1), preparation and updates are skipped and the entry screen
            ' is opened on the existing data.
            If gLock = 0 Then
                mae.Open()
                Try
                ' The first routine is called once for each index 1 to 36, then the second routine
                ' once with index 0. All of these calls share one open/close of mae.
                For cnt = 1 To 36
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, cnt, "7311", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7311", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                ' kou needs the year, prefecture and insurer set before its two update routines
                ' run. Both run inside one open/close pair.
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070311F更1(0, "7311")
                kou.J070311F更2(0, "7311")
                Finally
                kou.Close()
                End Try
            End If
            ' Response.Redirect ends the current request, so the print, CSV and PDF branches below
            ' are never reached from mode 2.
            Response.Redirect("J070311F画.aspx")
        End If
        If 処理4.Checked = True Or 処理5.Checked = True Then
            ' The eight build steps run for both print and CSV. Steps 1 to 4 also take the
            ' multiple-insurer flag, while steps 5 to 8 take only the form code.
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            ' A failure in any S step is shown as a message. pt is still closed, and the
            ' print or CSV steps below are skipped.
            Try
                pt.J070311FS1(Mn.複保F, "7311")
                pt.J070311FS2(Mn.複保F, "7311")
                pt.J070311FS3(Mn.複保F, "7311")
                pt.J070311FS4(Mn.複保F, "7311")
                pt.J070311FS5("7311")
                pt.J070311FS6("7311")
                pt.J070311FS7("7311")
                pt.J070311FS8("7311")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－３（１－１）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked = True Then
            ' 80 matches the SEL_080 selector enabled for this button in the button-state pass.
            PriSelSet(80)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（１－１）附表")
            ' The print page is opened, then the JS印 call is made with the same year, prefecture,
            ' insurer and multiple-insurer flag used in preparation.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            ' Each print is logged under the user with the insurer name from the label. Status is
            ' then refreshed so the page reflects the print.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－１）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            ' Arguments are the multiple-insurer flag, the source name, the form title and the
            ' download file name.
            CSVFILE_NAME_SET(Mn.複保F, "JY070311F1", "様式７－３（１－１）附表", "実様7-3(1-1)附.csv")
        End If
        If 処理6.Checked = True Then
            ' The PDF name is built from the year part of gﾈﾝﾄﾞ formatted as "yyyy", e.g. a 2023
            ' date gives PDF/J0703011F_2023.pdf.
            Window_Open("PDF/J0703011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Handles the 7-3(1-1) main form. It follows the supplement handler, but preparation is a
    ''' single mae call and a single kou update, and it has no pt build step before printing or CSV.
    ''' </summary>
    Protected Sub 様070311_Click(sender As Object, e As EventArgs) Handles 様070311.Click
        Prs_処理Ctrl("7311")
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try

                ' One call with index 0 replaces the 36-iteration loop used by the supplement
                ' form.
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7311", Mn.複保F, StHcd組, 887)


                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070311更(0, "7311")
                Finally
                kou.Close()
                End Try
            End If
            ' Redirects to the main-form entry screen. As above, nothing after it runs in this
            ' request.
            Response.Redirect("J070311画.aspx")
        End If
        ' Printing goes straight to the print window, with no pt preparation in this handler.
        If 処理4.Checked = True Then
            PriSelSet(81)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（１－１）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－１）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070311", "様式７－３（１－１）", "実様7-3(1-1).csv")
        End If
        ' Shares the main-form formula PDF, named by year in the same way.
        If 処理6.Checked = True Then
            Window_Open("PDF/J0703011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the 7-3(1-1) supplement handler, with form code "7312". It reuses the J070311F
    ''' update and build routines, with the code selecting the form.
    ''' </summary>
    Protected Sub 様070312F_Click(sender As Object, e As EventArgs) Handles 様070312F.Click
        Dim cnt As Integer = 0
        Prs_処理Ctrl("7312")
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                For cnt = 1 To 36
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, cnt, "7312", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7312", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070311F更1(0, "7312")
                kou.J070311F更2(0, "7312")
                Finally
                kou.Close()
                End Try
            End If
            ' Both supplement forms open the same entry screen, J070311F画.aspx.
            Response.Redirect("J070311F画.aspx")
        End If
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J070311FS1(Mn.複保F, "7312")
                pt.J070311FS2(Mn.複保F, "7312")
                pt.J070311FS3(Mn.複保F, "7312")
                pt.J070311FS4(Mn.複保F, "7312")
                pt.J070311FS5("7312")
                pt.J070311FS6("7312")
                pt.J070311FS7("7312")
                pt.J070311FS8("7312")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－３（１－２）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked = True Then
            ' 82 matches SEL_082 enabled for this button.
            PriSelSet(82)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（１－２）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－２）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070312F1", "様式７－３（１－２）附表", "実様7-3(1-2)附.csv")
        End If
        If 処理6.Checked = True Then
            ' This form opens the same formula PDF as 7-3(1-1) supplement, J0703011F for the year.
            Window_Open("PDF/J0703011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the 7-3(1-1) main handler, with code "7312" passed to the shared J070311更
    ''' update.
    ''' </summary>
    Protected Sub 様070312_Click(sender As Object, e As EventArgs) Handles 様070312.Click
        Prs_処理Ctrl("7312")
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try

                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7312", Mn.複保F, StHcd組, 887)


                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070311更(0, "7312")
                Finally
                kou.Close()
                End Try
            End If
            ' Uses the shared main-form entry screen J070311画.aspx.
            Response.Redirect("J070311画.aspx")
        End If
        If 処理4.Checked = True Then
            ' 83 matches SEL_083 enabled for this button.
            PriSelSet(83)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（１－２）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－２）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070312", "様式７－３（１－２）", "実様7-3(1-2).csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J0703011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the other supplement handlers, with code "7313": 36 indexed preparation calls
    ''' plus one final call, two kou updates and the eight pt build steps.
    ''' </summary>
    Protected Sub 様070313F_Click(sender As Object, e As EventArgs) Handles 様070313F.Click
        Dim cnt As Integer = 0
        Prs_処理Ctrl("7313")
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                For cnt = 1 To 36
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, cnt, "7313", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7313", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070311F更1(0, "7313")
                kou.J070311F更2(0, "7313")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070311F画.aspx")
        End If
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J070311FS1(Mn.複保F, "7313")
                pt.J070311FS2(Mn.複保F, "7313")
                pt.J070311FS3(Mn.複保F, "7313")
                pt.J070311FS4(Mn.複保F, "7313")
                pt.J070311FS5("7313")
                pt.J070311FS6("7313")
                pt.J070311FS7("7313")
                pt.J070311FS8("7313")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－３（１－３）附表", ex.Message)
                ' On a build failure the message names this form. The handler exits after pt is
                ' closed, so neither print nor CSV output happens.
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked = True Then
            ' 84 matches SEL_084 enabled for this button.
            PriSelSet(84)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（１－３）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－３）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070313F1", "様式７－３（１－３）附表", "実様7-3(1-3)附.csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J0703011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the other main-form handlers, with code "7313" and print selector 85.
    ''' </summary>
    Protected Sub 様070313_Click(sender As Object, e As EventArgs) Handles 様070313.Click
        Prs_処理Ctrl("7313")
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try

                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7313", Mn.複保F, StHcd組, 887)


                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070311更(0, "7313")
                Finally
                kou.Close()
                End Try
            End If
            ' Redirect to the shared main-form entry screen, which stops this request.
            Response.Redirect("J070311画.aspx")
        End If
        If 処理4.Checked = True Then
            ' 85 matches SEL_085 enabled for this button.
            PriSelSet(85)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（１－３）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－３）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070313", "様式７－３（１－３）", "実様7-3(1-3).csv")
        End If
        If 処理6.Checked = True Then
            ' All three main forms share the J0703011 formula PDF for the selected year.
            Window_Open("PDF/J0703011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

End Class
