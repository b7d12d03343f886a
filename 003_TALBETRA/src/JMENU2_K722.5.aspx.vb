' Runs a menu page for one group of report forms. Options 処理1 to 処理6 decide what a form button
' does, and the insurer-number box HCD picks whose data is used. A change of option calls
' Prs_ボタンCtrl. A new insurer number is checked and stored, and then the insurer name, presence
' flags, status and buttons are refreshed in that order. A form button first calls Prs_処理Ctrl with
' its form code. Then, by the checked option, it either prepares data through mae and kou and
' redirects to an edit screen, or prepares through pt and then prints, writes a CSV, or opens the
' formula PDF.
Imports System.Drawing

Partial Public Class JMENU2_K722
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Puts the page into multi-insurer mode. The multi-insurer button turns on, the single-insurer
    ''' box is locked and emptied, and the header shows a fixed label instead of an insurer name.
    ''' </summary>
    Private Sub Prs_ボタンCtrlFk()
        複数保険者設定.Enabled = True
        複数保険者設定.ForeColor = Color.Green
        HCD.Enabled = False
        ' The disabled box gets a pale yellow background so it reads as not editable while
        ' multi-insurer processing is active.
        HCD.BackColor = Color.FromArgb(255, 255, 192)
        HCD.Text = ""
        HNM.Text = "複数保険者処理"
        ﾁｪｯｸ日時.Text = ""
        印刷日時.Text = ""
        ' Every flag from 1 to 99 in all three arrays becomes 1, so every presence test further
        ' down in this method passes. Entries outside that range keep their values.
        For i = 1 To 99
            g有無f1(i) = 1
            g有無f2(i) = 1
            g有無f3(i) = 1
        Next
        ' Form buttons are switched on here only under options 4, 5 or 6. Under other options this
        ' method leaves them as they were. Each SEL_ box is enabled only under 処理4, and its number
        ' matches the PriSelSet argument in that form's click handler, for example 様070221F,
        ' SEL_058 and PriSelSet(58).
        If 処理4.Checked Or 処理5.Checked Or 処理6.Checked Then
            ' Flags pair with buttons: f2(29) and f2(30) gate the 附表 and plain buttons of
            ' 7-2(2-1). The same pattern follows with f2 31/32, 55/56, 71/72 and 84/85, then f3
            ' 6/7, 30/31, 32/33, 34/35 and 65/66.
            If g有無f2(29) = 1 Then
                様070221F.Enabled = True : 様070221F.ForeColor = Color.Black
                If 処理4.Checked Then
                    SEL_058.Enabled = True
                End If
            End If
            If g有無f2(30) = 1 Then
                様070221.Enabled = True : 様070221.ForeColor = Color.Black
                If 処理4.Checked Then
                    SEL_059.Enabled = True
                End If
            End If

            If g有無f2(31) = 1 Then
                様070222F.Enabled = True : 様070222F.ForeColor = Color.Black
                If 処理4.Checked Then
                    SEL_060.Enabled = True
                End If
            End If
            If g有無f2(32) = 1 Then
                様070222.Enabled = True : 様070222.ForeColor = Color.Black
                If 処理4.Checked Then
                    SEL_061.Enabled = True
                End If
            End If
            If g有無f2(55) = 1 Then
                様070223F.Enabled = True : 様070223F.ForeColor = Color.Black
                If 処理4.Checked Then
                    SEL_062.Enabled = True
                End If
            End If
            If g有無f2(56) = 1 Then
                様070223.Enabled = True : 様070223.ForeColor = Color.Black
                If 処理4.Checked Then
                    SEL_063.Enabled = True
                End If
            End If
            If g有無f2(71) = 1 Then
                様070224F.Enabled = True : 様070224F.ForeColor = Color.Black
                If 処理4.Checked Then
                    SEL_064.Enabled = True
                End If
            End If
            If g有無f2(72) = 1 Then
                様070224.Enabled = True : 様070224.ForeColor = Color.Black
                If 処理4.Checked Then
                    SEL_065.Enabled = True
                End If
            End If
            If g有無f2(84) = 1 Then
                様070225F.Enabled = True : 様070225F.ForeColor = Color.Black
                If 処理4.Checked Then
                    SEL_066.Enabled = True
                End If
            End If
            If g有無f2(85) = 1 Then
                様070225.Enabled = True : 様070225.ForeColor = Color.Black
                If 処理4.Checked Then
                    SEL_067.Enabled = True
                End If
            End If
            If g有無f3(6) = 1 Then
                様070226F.Enabled = True : 様070226F.ForeColor = Color.Black
                If 処理4.Checked Then
                    SEL_068.Enabled = True
                End If
            End If
            If g有無f3(7) = 1 Then
                様070226.Enabled = True : 様070226.ForeColor = Color.Black
                If 処理4.Checked Then
                    SEL_069.Enabled = True
                End If
            End If

            If g有無f3(30) = 1 Then
                様070227F.Enabled = True : 様070227F.ForeColor = Color.Black
                If 処理4.Checked Then
                    SEL_208.Enabled = True
                End If
            End If
            If g有無f3(31) = 1 Then
                様070227.Enabled = True : 様070227.ForeColor = Color.Black
                If 処理4.Checked Then
                    SEL_209.Enabled = True
                End If
            End If

            If g有無f3(32) = 1 Then
                様070228F.Enabled = True : 様070228F.ForeColor = Color.Black
                If 処理4.Checked Then
                    SEL_210.Enabled = True
                End If
            End If
            If g有無f3(33) = 1 Then
                様070228.Enabled = True : 様070228.ForeColor = Color.Black
                If 処理4.Checked Then
                    SEL_211.Enabled = True
                End If
            End If
            If g有無f3(34) = 1 Then
                様070229F.Enabled = True : 様070229F.ForeColor = Color.Black
                If 処理4.Checked Then
                    SEL_212.Enabled = True
                End If
            End If
            If g有無f3(35) = 1 Then
                様070229.Enabled = True : 様070229.ForeColor = Color.Black
                If 処理4.Checked Then
                    SEL_213.Enabled = True
                End If
            End If
            If g有無f3(65) = 1 Then
                様07022AF.Enabled = True : 様07022AF.ForeColor = Color.Black
                If 処理4.Checked Then
                    SEL_243.Enabled = True
                End If
            End If
            If g有無f3(66) = 1 Then
                様07022A.Enabled = True : 様07022A.ForeColor = Color.Black
                If 処理4.Checked Then
                    SEL_244.Enabled = True
                End If
            End If

            ' This runs after the black colouring, so when gJizen is 1 the blue replaces black. It
            ' repeats the same flag tests, so only buttons enabled above are recoloured.
            If gJizen = 1 Then
                If g有無f2(29) = 1 Then
                    様070221F.ForeColor = Color.Blue
                End If
                If g有無f2(30) = 1 Then
                    様070221.ForeColor = Color.Blue
                End If
                If g有無f2(31) = 1 Then
                    様070222F.ForeColor = Color.Blue
                End If
                If g有無f2(32) = 1 Then
                    様070222.ForeColor = Color.Blue
                End If
                If g有無f2(55) = 1 Then
                    様070223F.ForeColor = Color.Blue
                End If
                If g有無f2(56) = 1 Then
                    様070223.ForeColor = Color.Blue
                End If
                If g有無f2(71) = 1 Then
                    様070224F.ForeColor = Color.Blue
                End If
                If g有無f2(72) = 1 Then
                    様070224.ForeColor = Color.Blue
                End If
                If g有無f2(84) = 1 Then
                    様070225F.ForeColor = Color.Blue
                End If
                If g有無f2(85) = 1 Then
                    様070225.ForeColor = Color.Blue
                End If
                If g有無f3(6) = 1 Then
                    様070226F.ForeColor = Color.Blue
                End If
                If g有無f3(7) = 1 Then
                    様070226.ForeColor = Color.Blue
                End If
                If g有無f3(30) = 1 Then
                    様070227F.ForeColor = Color.Blue
                End If
                If g有無f3(31) = 1 Then
                    様070227.ForeColor = Color.Blue
                End If
                If g有無f3(32) = 1 Then
                    様070228F.ForeColor = Color.Blue
                End If
                If g有無f3(33) = 1 Then
                    様070228.ForeColor = Color.Blue
                End If
                If g有無f3(34) = 1 Then
                    様070229F.ForeColor = Color.Blue
                End If
                If g有無f3(35) = 1 Then
                    様070229.ForeColor = Color.Blue
                End If
                If g有無f3(65) = 1 Then
                    様07022AF.ForeColor = Color.Blue
                End If
                If g有無f3(66) = 1 Then
                    様07022A.ForeColor = Color.Blue
                End If
            End If
        End If
        ' Options 1 and 3 enable 一括処理 only while gLock is 0, but option 4 enables it regardless.
        ' For example, gLock = 1 with 処理3 leaves the button untouched, while with 処理4 it is
        ' enabled. Nothing here disables it.
        If (処理1.Checked And gLock = 0) Or (処理3.Checked And gLock = 0) Or 処理4.Checked Then
            一括処理.Enabled = True : 一括処理.ForeColor = Color.Navy
        End If
        ' Only a gLock of exactly 1 hides 事業名設定; any other value shows it.
        If gLock = 1 Then
            事業名設定.Visible = False
        Else
            事業名設定.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Each option's CheckedChanged reruns Prs_ボタンCtrl so the buttons match the option just chosen.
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
    ''' Toggling 複保 goes through the same button refresh as the option changes.
    ''' </summary>
    Protected Sub 複保_CheckedChanged(sender As Object, e As EventArgs) Handles 複保.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    Protected Sub HCD_TextChanged(sender As Object, e As EventArgs) Handles HCD.TextChanged
        ' Non-numeric input, or a number beyond the Integer range, is replaced by the previous
        ' insurer number, so the stored number never takes such a value from here.
        If IsNumeric(HCD.Text) = False OrElse CDbl(HCD.Text) > Integer.MaxValue OrElse CDbl(HCD.Text) < Integer.MinValue Then
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        End If
        ' The validated text is stored into the page's insurer number and becomes the fallback for
        ' the next invalid entry.
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = HCD.Text

        ' The session parameter object gets the same number, so it is kept in session state beyond
        ' this page instance.
        pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = HCD.Text
        Session("Param") = pm

        ' The "000" format pads to at least three digits, for example 7 becomes "007", while 1234
        ' stays "1234". The padded text is what the name lookup below uses.
        HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
        ' Reads the insurer name from 保険者マスタ, matched on both the insurer number and the page's
        ' prefecture number.
        HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")

        ' The refreshes run only after the new number is stored in both places. Prs_ボタンCtrl comes
        ' last, after the flags and status.
        Prs_有無Set()
        Prs_状況Set()
        Prs_ボタンCtrl()
    End Sub

    Protected Sub 様070221F_Click(sender As Object, e As EventArgs) Handles 様070221F.Click    '様式７－２（２－１）附表
        Dim i As Integer = 0

        ' Prs_処理Ctrl receives the form code before any option is checked, so it runs for every
        ' option.
        Prs_処理Ctrl("7221")
        If 処理2.Checked Then
            ' With gLock not 0, preparation is skipped, but the edit screen still opens below.
            If gLock = 0 Then
                mae.Open()
                Try
                ' JIS前07 is called once for each index 1 to 36 with JISY08KF721, then once with
                ' index 0 for JISY08KF722. If any call throws, mae is still closed, but the
                ' exception leaves the handler, so kou and the redirect are skipped.
                For i = 1 To 36
                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7221", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7221", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                ' The update routines take only 0 and the form code, so the year, prefecture and
                ' insurer numbers are set on kou first.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' 更1 runs before 更2; kou is closed even if either throws.
                kou.J070221F更1(0, "7221")
                kou.J070221F更2(0, "7221")
                Finally
                kou.Close()
                End Try
            End If
            ' Response.Redirect ends the current response. So when 処理2 is checked, none of the
            ' print, CSV or PDF blocks below run.
            Response.Redirect("J070221F画.aspx")
        End If
        ' The print and CSV options share the pt preparation; 処理6 skips it and only opens the PDF.
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            ' pt additionally receives the month value and gdiv, which mae and kou are not given
            ' here.
            pt.gdiv = gdiv
            ' Steps S1 to S8 run in order, and the first exception skips the rest. The error is
            ' shown and the handler ends, so the print or CSV steps below do not run. pt is closed either way.
            Try
                pt.J070221FS1(Mn.複保F, "7221")
                pt.J070221FS2(Mn.複保F, "7221")
                pt.J070221FS3(Mn.複保F, "7221")
                pt.J070221FS4(Mn.複保F, "7221")
                pt.J070221FS5("7221")
                pt.J070221FS6("7221")
                pt.J070221FS7("7221")
                pt.J070221FS8("7221")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－２（２－１）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked Then
            ' Selects print entry 58, the same number as the SEL_058 box enabled for this button.
            PriSelSet(58)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（２－１）附表印刷")    ' 印刷画面
            ' jan.JS印 gets the same year, prefecture, insurer, 複保F, group and 887 arguments as the
            ' preparation calls.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－１）附表", "")
            ' Status is redrawn after the print has been recorded and logged.
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            ' The arguments are the data name, the form title and the download file name.
            CSVFILE_NAME_SET(Mn.複保F, "JY070221F1", "様式７－２（２－１）附表", "実様7-2(2-1)附.csv")
        End If
        If 処理6.Checked Then
            ' The PDF path uses the four-digit year of gﾈﾝﾄﾞ. All three 附表 handlers open the
            ' J0702021F_ file and all three plain handlers the J0702021_ file.
            Window_Open("PDF/J0702021F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' The plain form needs a single JIS前07 call with index 0 and one kou routine. It has no pt
    ''' step, so print and CSV go straight to output.
    ''' </summary>
    Protected Sub 様070221_Click(sender As Object, e As EventArgs) Handles 様070221.Click     '様式７－２（２－１）
        Prs_処理Ctrl("7221")
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7221", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070221更(0, "7221")
                Finally
                kou.Close()
                End Try
            End If
            ' The redirect ends the response, so later options are not reached when 処理2 is
            ' checked.
            Response.Redirect("J070221画.aspx")
        End If
        If 処理4.Checked Then
            ' Print entry 59 pairs with SEL_059 and the plain 7-2(2-1) button.
            PriSelSet(59)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（２－１）印刷")    ' 印刷画面
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－１）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            ' This CSV has no preparation step, unlike the 附表 variant.
            CSVFILE_NAME_SET(Mn.複保F, "JY070221", "様式７－２（２－１）", "実様7-2(2-1).csv")
        End If
        If 処理6.Checked Then
            Window_Open("PDF/J0702021_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the 7-2(2-1) 附表 handler. Only the form code 7222, the print entry and the texts
    ''' differ. It shares the JISY08KF721/722 sources, the J070221F routines and the J070221F画 edit
    ''' screen.
    ''' </summary>
    Protected Sub 様070222F_Click(sender As Object, e As EventArgs) Handles 様070222F.Click    '様式７－２（２－２）附表
        Dim i As Integer = 0

        Prs_処理Ctrl("7222")
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                For i = 1 To 36
                    ' Same 1 to 36 loop, now tagged with code 7222, so the shared source routine
                    ' works on this form's data.
                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7222", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7222", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070221F更1(0, "7222")
                kou.J070221F更2(0, "7222")
                Finally
                kou.Close()
                End Try
            End If
            ' The same 附表 edit screen as 7-2(2-1) is opened; the form code set earlier is what
            ' tells the forms apart.
            Response.Redirect("J070221F画.aspx")
        End If
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' S1 to S8 take the form code 7222. The first exception shows the error and ends
                ' the handler before printing or CSV.
                pt.J070221FS1(Mn.複保F, "7222")
                pt.J070221FS2(Mn.複保F, "7222")
                pt.J070221FS3(Mn.複保F, "7222")
                pt.J070221FS4(Mn.複保F, "7222")
                pt.J070221FS5("7222")
                pt.J070221FS6("7222")
                pt.J070221FS7("7222")
                pt.J070221FS8("7222")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－２（２－２）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked Then
            ' Print entry 60 pairs with SEL_060.
            PriSelSet(60)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（２－２）附表印刷")    ' 印刷画面
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－２）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070222F1", "様式７－２（２－２）附表", "実様7-2(2-2)附.csv")
        End If
        If 処理6.Checked Then
            Window_Open("PDF/J0702021F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Plain 7-2(2-2) handler. Like 7-2(2-1), it uses JISY08K7, J070221更 and the J070221画 screen,
    ''' with code 7222.
    ''' </summary>
    Protected Sub 様070222_Click(sender As Object, e As EventArgs) Handles 様070222.Click     '様式７－２（２－２）
        Prs_処理Ctrl("7222")
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7222", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070221更(0, "7222")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070221画.aspx")
        End If
        If 処理4.Checked Then
            ' Print entry 61 pairs with SEL_061.
            PriSelSet(61)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（２－２）印刷")    ' 印刷画面
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－２）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070222", "様式７－２（２－２）", "実様7-2(2-2).csv")
        End If
        If 処理6.Checked Then
            Window_Open("PDF/J0702021_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' 附表 handler for code 7223, following the same steps as the two 附表 handlers above.
    ''' </summary>
    Protected Sub 様070223F_Click(sender As Object, e As EventArgs) Handles 様070223F.Click    '様式７－２（２－３）附表
        Dim i As Integer = 0

        Prs_処理Ctrl("7223")
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                For i = 1 To 36
                    ' Again 36 indexed calls and one call with index 0, all tagged 7223.
                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7223", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7223", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070221F更1(0, "7223")
                kou.J070221F更2(0, "7223")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070221F画.aspx")
        End If
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' Preparation steps S1 to S8 run with code 7223 and stop at the first failure.
                pt.J070221FS1(Mn.複保F, "7223")
                pt.J070221FS2(Mn.複保F, "7223")
                pt.J070221FS3(Mn.複保F, "7223")
                pt.J070221FS4(Mn.複保F, "7223")
                pt.J070221FS5("7223")
                pt.J070221FS6("7223")
                pt.J070221FS7("7223")
                pt.J070221FS8("7223")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－２（２－３）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked Then
            ' Print entry 62 pairs with SEL_062.
            PriSelSet(62)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（２－３）附表印刷")    ' 印刷画面
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－３）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070223F1", "様式７－２（２－３）附表", "実様7-2(2-3)附.csv")
        End If
        If 処理6.Checked Then
            Window_Open("PDF/J0702021F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Plain handler for code 7223, the last of the three plain forms. It shares the edit screen,
    ''' routines and PDF file of the other two.
    ''' </summary>
    Protected Sub 様070223_Click(sender As Object, e As EventArgs) Handles 様070223.Click     '様式７－２（２－３）
        Prs_処理Ctrl("7223")
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7223", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070221更(0, "7223")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070221画.aspx")
        End If
        If 処理4.Checked Then
            ' Print entry 63 pairs with SEL_063.
            PriSelSet(63)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（２－３）印刷")    ' 印刷画面
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－３）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070223", "様式７－２（２－３）", "実様7-2(2-3).csv")
        End If
        If 処理6.Checked Then
            ' Opens the same formula PDF as the other plain forms, chosen only by the four-digit
            ' year of gﾈﾝﾄﾞ.
            Window_Open("PDF/J0702021_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

End Class
