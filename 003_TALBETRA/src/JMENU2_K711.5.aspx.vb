' Code-behind for a page of report forms for one insurer or for several insurers at once. The
' options 処理1 to 処理6 choose what each form button does: 処理2 rebuilds data and opens an edit page,
' 処理4 prepares data and prints it, 処理5 prepares data and writes a CSV file, and 処理6 opens a
' formula PDF. Every handler reads the same page-level values: year, prefecture, insurer number,
' gLock and the g有無f flag arrays. Changing an option or the insurer number refreshes the button
' states, and each form click calls Prs_処理Ctrl before it branches.
Imports System
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic

Partial Public Class JMENU2_K711
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Sets up the buttons for multi-insurer mode. The single-insurer fields are locked and
    ''' cleared, every presence flag is set, and the form buttons and 一括処理 are then enabled
    ''' according to the checked option.
    ''' </summary>
    Private Sub Prs_ボタンCtrlFk()					'複数保険者選択あり時
        複数保険者設定.Enabled = True
        複数保険者設定.ForeColor = System.Drawing.Color.Green
        ' HCD is disabled and shaded pale yellow so no insurer number can be typed while several
        ' insurers are being processed.
        HCD.Enabled = False
        HCD.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        HCD.Text = ""
        HNM.Text = "複数保険者処理"
        ﾁｪｯｸ日時.Text = ""
        印刷日時.Text = ""

        ' Slots 1 to 99 of all three flag arrays are set to 1, and index 0 is left as it is.
        ' Because of this, each g有無f test below is true, so every form listed here gets enabled.
        For I1 As Integer = 1 To 99
            g有無f1(I1) = 1
            g有無f2(I1) = 1
            g有無f3(I1) = 1
        Next I1

        ' The form buttons are unlocked only for 処理4, 5 or 6. For any other option they keep their
        ' earlier state. Each button's SEL_ box is enabled only for 処理4. For example, with 処理5
        ' checked, 様070111F turns black and enabled while SEL_017 is left unchanged.
        If 処理4.Checked = True Or 処理5.Checked = True Or 処理6.Checked = True Then
            If g有無f2(19) = 1 Then
                様070111F.Enabled = True
                様070111F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then SEL_017.Enabled = True
            End If
            If g有無f2(20) = 1 Then
                様070111.Enabled = True
                様070111.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then SEL_018.Enabled = True
            End If
            If g有無f2(21) = 1 Then
                様070112F.Enabled = True
                様070112F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then SEL_019.Enabled = True
            End If
            If g有無f2(22) = 1 Then
                様070112.Enabled = True
                様070112.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then SEL_020.Enabled = True
            End If
            If g有無f2(50) = 1 Then
                様070113F.Enabled = True
                様070113F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then SEL_021.Enabled = True
            End If
            If g有無f2(51) = 1 Then
                様070113.Enabled = True
                様070113.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then SEL_022.Enabled = True
            End If
            If g有無f2(66) = 1 Then
                様070114F.Enabled = True
                様070114F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then SEL_023.Enabled = True
            End If
            If g有無f2(67) = 1 Then
                様070114.Enabled = True
                様070114.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then SEL_024.Enabled = True
            End If
            If g有無f2(79) = 1 Then
                様070115F.Enabled = True
                様070115F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then SEL_025.Enabled = True
            End If
            If g有無f2(80) = 1 Then
                様070115.Enabled = True
                様070115.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then SEL_026.Enabled = True
            End If
            ' From here the flags come from g有無f3 rather than g有無f2. Slots 15 to 20 pair with
            ' SEL_193 to SEL_198, and slots 60 and 61 pair with SEL_238 and SEL_239.
            If g有無f3(1) = 1 Then
                様070116F.Enabled = True
                様070116F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then SEL_027.Enabled = True
            End If
            If g有無f3(2) = 1 Then
                様070116.Enabled = True
                様070116.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then SEL_028.Enabled = True
            End If
            If g有無f3(15) = 1 Then
                様070117F.Enabled = True
                様070117F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then SEL_193.Enabled = True
            End If
            If g有無f3(16) = 1 Then
                様070117.Enabled = True
                様070117.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then SEL_194.Enabled = True
            End If
            If g有無f3(17) = 1 Then
                様070118F.Enabled = True
                様070118F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then SEL_195.Enabled = True
            End If
            If g有無f3(18) = 1 Then
                様070118.Enabled = True
                様070118.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then SEL_196.Enabled = True
            End If
            If g有無f3(19) = 1 Then
                様070119F.Enabled = True
                様070119F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then SEL_197.Enabled = True
            End If
            If g有無f3(20) = 1 Then
                様070119.Enabled = True
                様070119.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then SEL_198.Enabled = True
            End If
            If g有無f3(60) = 1 Then
                様07011AF.Enabled = True
                様07011AF.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then SEL_238.Enabled = True
            End If
            If g有無f3(61) = 1 Then
                様07011A.Enabled = True
                様07011A.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then SEL_239.Enabled = True
            End If
            ' When gJizen is 1, the buttons just enabled are recoloured blue, replacing the black
            ' set above. This block must stay after the enabling block, or the black would win.
            If gJizen = 1 Then
                If g有無f2(19) = 1 Then 様070111F.ForeColor = System.Drawing.Color.Blue
                If g有無f2(20) = 1 Then 様070111.ForeColor = System.Drawing.Color.Blue
                If g有無f2(21) = 1 Then 様070112F.ForeColor = System.Drawing.Color.Blue
                If g有無f2(22) = 1 Then 様070112.ForeColor = System.Drawing.Color.Blue
                If g有無f2(50) = 1 Then 様070113F.ForeColor = System.Drawing.Color.Blue
                If g有無f2(51) = 1 Then 様070113.ForeColor = System.Drawing.Color.Blue
                If g有無f2(66) = 1 Then 様070114F.ForeColor = System.Drawing.Color.Blue
                If g有無f2(67) = 1 Then 様070114.ForeColor = System.Drawing.Color.Blue
                If g有無f2(79) = 1 Then 様070115F.ForeColor = System.Drawing.Color.Blue
                If g有無f2(80) = 1 Then 様070115.ForeColor = System.Drawing.Color.Blue
                If g有無f3(1) = 1 Then 様070116F.ForeColor = System.Drawing.Color.Blue
                If g有無f3(2) = 1 Then 様070116.ForeColor = System.Drawing.Color.Blue
                If g有無f3(15) = 1 Then 様070117F.ForeColor = System.Drawing.Color.Blue
                If g有無f3(16) = 1 Then 様070117.ForeColor = System.Drawing.Color.Blue
                If g有無f3(17) = 1 Then 様070118F.ForeColor = System.Drawing.Color.Blue
                If g有無f3(18) = 1 Then 様070118.ForeColor = System.Drawing.Color.Blue
                If g有無f3(19) = 1 Then 様070119F.ForeColor = System.Drawing.Color.Blue
                If g有無f3(20) = 1 Then 様070119.ForeColor = System.Drawing.Color.Blue
                If g有無f3(60) = 1 Then 様07011AF.ForeColor = System.Drawing.Color.Blue
                If g有無f3(61) = 1 Then 様07011A.ForeColor = System.Drawing.Color.Blue
            End If
        End If

        ' 一括処理 is enabled for 処理1 or 処理3 only while gLock is 0, but for 処理4 whatever gLock holds.
        If (処理1.Checked = True And gLock = 0) Or (処理3.Checked = True And
            gLock = 0) Or 処理4.Checked = True Then
            一括処理.Enabled = True
            一括処理.ForeColor = System.Drawing.Color.Navy
        End If
        ' Only gLock = 1 hides 事業名設定; any other value shows it.
        If gLock = 1 Then
            事業名設定.Visible = False
        Else
            事業名設定.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Each of the seven CheckedChanged handlers (処理1 to 処理6 and 複保) only reruns Prs_ボタンCtrl, so
    ''' the button states follow the current option.
    ''' </summary>
    Protected Sub 処理1_CheckedChanged(sender As Object, e As EventArgs) Handles 処理1.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub

    Protected Sub 処理2_CheckedChanged(sender As Object, e As EventArgs) Handles 処理2.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub

    Protected Sub 処理3_CheckedChanged(sender As Object, e As EventArgs) Handles 処理3.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub

    Protected Sub 処理4_CheckedChanged(sender As Object, e As EventArgs) Handles 処理4.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub

    Protected Sub 処理5_CheckedChanged(sender As Object, e As EventArgs) Handles 処理5.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub

    Protected Sub 処理6_CheckedChanged(sender As Object, e As EventArgs) Handles 処理6.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub

    Protected Sub 複保_CheckedChanged(sender As Object, e As EventArgs) Handles 複保.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub

    Protected Sub HCD_TextChanged(sender As Object, e As EventArgs) Handles HCD.TextChanged
        ' Non-numeric input, or a number beyond the Integer range, is dropped and the previous
        ' insurer number restored. Other numeric input becomes the new number in both the page
        ' and the session parameters.
        If IsNumeric(HCD.Text) = False OrElse CDbl(HCD.Text) > Integer.MaxValue OrElse CDbl(HCD.Text) < Integer.MinValue Then HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' The value kept in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is what gets reformatted below, so the text box and the
        ' stored number stay in step.
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = HCD.Text
        pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = HCD.Text                                         '追加2010/08/09
        Session("Param") = pm
        ' The number is redisplayed padded to at least three digits. For example, an input of 7
        ' shows as 007, while 1234 stays 1234.
        HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
        ' The insurer name is looked up in 保険者マスタ by the padded HCD together with the current
        ' prefecture number. The condition text is built by concatenation, which relies on the
        ' numeric check above.
        HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "") '保険者マスタ 
        ' Presence flags and status are recomputed for the new insurer, and the buttons are
        ' refreshed last.
        Call Prs_有無Set()
        Call Prs_状況Set()
        Call Prs_ボタンCtrl()
    End Sub

    ''' <summary>
    ''' Handles one form with an attached table, keyed "7111". 処理2 rebuilds and edits, 処理4 and 処理5
    ''' share one preparation step, and 処理6 shows the formula PDF.
    ''' </summary>
    Protected Sub 様070111F_Click(sender As Object, e As EventArgs) Handles 様070111F.Click
        ' sn is only the loop counter for the 60 rebuild calls; its starting value of 0 is
        ' overwritten by the loop.
        Dim sn As Integer = 0
        Call Prs_処理Ctrl("7111")

        If 処理2.Checked = True Then
            If gLock = 0 Then
                ' The rebuild runs only while gLock is 0. Both mae and kou are closed in Finally
                ' blocks, so a failing call still releases them before the exception leaves the
                ' handler.
                mae.Open()
                Try
                ' JIS前07 runs once for each sn from 1 to 60 under JISY08KF711, then once more
                ' under JISY08KF712 with sn 0, so 61 calls in all.
                For sn = 1 To 60
                    Call mae.JIS前07("JISY08KF711", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, sn, "7111", Mn.複保F, StHcd組, 887)
                Next
                Call mae.JIS前07("JISY08KF712", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
               0, "7111", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                ' Year, prefecture and insurer are copied onto kou before the two update steps run
                ' in order, 更1 then 更2.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

                kou.J070111F更1(0, "7111")
                kou.J070111F更2(0, "7111")
                Finally
                kou.Close()
                End Try
            End If
            ' The redirect happens even when gLock is 1, so a locked period opens the edit page
            ' without rebuilding. Response.Redirect(url) ends the request, so no later branch of
            ' this click runs.
            Response.Redirect("J070111F画.aspx")
        End If

        ' Print and CSV both need this preparation. The pt fields are set before the eight steps
        ' run. If any step throws, the message is shown and the click ends, so nothing is printed
        ' or exported. Finally still closes pt on that Exit Sub.
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            Try

                ' Steps S1 to S4 take the multi-insurer flag Mn.複保F, while S5 to S8 receive only
                ' the form code.
                pt.J070111FS1(Mn.複保F, "7111")
                pt.J070111FS2(Mn.複保F, "7111")
                pt.J070111FS3(Mn.複保F, "7111")
                pt.J070111FS4(Mn.複保F, "7111")
                pt.J070111FS5("7111")
                pt.J070111FS6("7111")
                pt.J070111FS7("7111")
                pt.J070111FS8("7111")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－１（１－１）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then
            ' The print selection index matches the SEL_ box for this button in Prs_ボタンCtrlFk: 17
            ' for 様070111F, 18 for 様070111, and so on up to 22 for 様070113.
            PriSelSet(17)
            ' After the print window is opened, JS印 and Log_Put record the action, and the status
            ' is refreshed so the page reflects the print.
            Call Window_Open("JPRINT.aspx?P=J", "様式７－１（１－１）附表印刷")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１－１）附表", "")
            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            ' The CSV export follows the same pt preparation used for printing, so a failed
            ' preparation never reaches here.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070111F1", "様式７－１（１－１）附表", "実様7-1(1-1)附.csv")
        End If

        If 処理6.Checked = True Then
            ' The four-digit year of gﾈﾝﾄﾞ is appended to the file name, giving PDF/J0701011F_,
            ' then that year, then .pdf.
            Window_Open("PDF/J0701011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Variant without the attached table, also keyed "7111". The rebuild is a single JIS前07 call
    ''' under JISY08K7 with sn 0 followed by one kou update, and there is no pt preparation before
    ''' printing or CSV.
    ''' </summary>
    Protected Sub 様070111_Click(sender As Object, e As EventArgs) Handles 様070111.Click
        Call Prs_処理Ctrl("7111")

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                Call mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7111", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

                kou.J070111更(0, "7111")
                Finally
                kou.Close()
                End Try
            End If
            ' The redirect again runs regardless of gLock and ends the request.
            Response.Redirect("J070111画.aspx")
        End If

        If 処理4.Checked = True Then
            ' Index 18 pairs with SEL_018, which is enabled for this button.
            PriSelSet(18)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－１（１－１）印刷")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１－１）", "")
            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            ' With no preparation step here, the CSV is produced straight from the data as it
            ' already stands.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070111", "様式７－１（１－１）", "実様7-1(1-1).csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J0701011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Same flow as 様070111F for the form keyed "7112": 60 JISY08KF711 calls plus one JISY08KF712
    ''' call, the J070112F update and preparation methods, and print index 19.
    ''' </summary>
    Protected Sub 様070112F_Click(sender As Object, e As EventArgs) Handles 様070112F.Click
        Dim sn As Integer = 0
        Call Prs_処理Ctrl("7112")

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                For sn = 1 To 60
                    Call mae.JIS前07("JISY08KF711", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, sn, "7112", Mn.複保F, StHcd組, 887)
                Next
                Call mae.JIS前07("JISY08KF712", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7112", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

                kou.J070112F更1(0, "7112")
                kou.J070112F更2(0, "7112")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070112F画.aspx")
        End If

        ' If a preparation step fails, the click exits before printing or CSV, and pt is still
        ' closed by Finally.
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            Try

                pt.J070112FS1(Mn.複保F, "7112")
                pt.J070112FS2(Mn.複保F, "7112")
                pt.J070112FS3(Mn.複保F, "7112")
                pt.J070112FS4(Mn.複保F, "7112")
                pt.J070112FS5("7112")
                pt.J070112FS6("7112")
                pt.J070112FS7("7112")
                pt.J070112FS8("7112")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－１（１－２）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then
            ' Index 19 pairs with SEL_019.
            PriSelSet(19)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－１（１－２）附表印刷")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１－２）附表", "")
            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070112F1", "様式７－１（１－２）附表", "実様7-1(1-2)附.csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J0701012F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Same flow as 様070111 for "7112", with the J070112更 update, the J070112画 edit page and print
    ''' index 20.
    ''' </summary>
    Protected Sub 様070112_Click(sender As Object, e As EventArgs) Handles 様070112.Click
        Call Prs_処理Ctrl("7112")

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                Call mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7112", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

                kou.J070112更(0, "7112")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070112画.aspx")
        End If

        If 処理4.Checked = True Then
            PriSelSet(20)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－１（１－２）印刷")


            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１－２）", "")
            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            ' The CSV for this form uses the JY070112 key.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070112", "様式７－１（１－２）", "実様7-1(1-2).csv")

        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J0701012_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Passes "7113" through the same steps as 様070112F. It reuses the J070112F update and
    ''' preparation methods, the J070112F画 edit page and the J0701012F formula PDF, while printing
    ''' with index 21 and the JY070113F1 CSV key.
    ''' </summary>
    Protected Sub 様070113F_Click(sender As Object, e As EventArgs) Handles 様070113F.Click
        Dim sn As Integer = 0
        Call Prs_処理Ctrl("7113")

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                For sn = 1 To 60
                    Call mae.JIS前07("JISY08KF711", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, sn, "7113", Mn.複保F, StHcd組, 887)
                Next
                Call mae.JIS前07("JISY08KF712", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7113", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

                ' These are the J070112F update methods, with only the form code "7113" telling
                ' this run apart from 様070112F.
                kou.J070112F更1(0, "7113")
                kou.J070112F更2(0, "7113")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070112F画.aspx")
        End If

        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            Try

                pt.J070112FS1(Mn.複保F, "7113")
                pt.J070112FS2(Mn.複保F, "7113")
                pt.J070112FS3(Mn.複保F, "7113")
                pt.J070112FS4(Mn.複保F, "7113")
                pt.J070112FS5("7113")
                pt.J070112FS6("7113")
                pt.J070112FS7("7113")
                pt.J070112FS8("7113")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－１（１－３）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then
            ' Index 21 pairs with SEL_021.
            PriSelSet(21)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－１（１－３）附表印刷")


            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１－３）附表", "")
            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070113F1", "様式７－１（１－３）附表", "実様7-1(1-3)附.csv")
        End If

        If 処理6.Checked = True Then
            ' The PDF name is the same one 様070112F opens, so both buttons show one formula file
            ' for a given year.
            Window_Open("PDF/J0701012F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Passes "7113" through the flow of 様070112, reusing J070112更, the J070112画 edit page and the
    ''' J0701012 PDF, with print index 22 and the JY070113 CSV key.
    ''' </summary>
    Protected Sub 様070113_Click(sender As Object, e As EventArgs) Handles 様070113.Click
        Call Prs_処理Ctrl("7113")

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                Call mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7113", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

                ' The update method is shared with 様070112. Only the "7113" argument differs.
                kou.J070112更(0, "7113")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070112画.aspx")
        End If

        If 処理4.Checked = True Then
            ' Index 22 pairs with SEL_022, the last of the SEL_017 to SEL_022 run.
            PriSelSet(22)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－１（１－３）印刷")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１－３）", "")
            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070113", "様式７－１（１－３）", "実様7-1(1-3).csv")
        End If

        If 処理6.Checked = True Then
            ' As with the 附表 button, this opens the same yearly PDF as 様070112.
            Window_Open("PDF/J0701012_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
End Class
