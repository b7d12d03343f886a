' Runs an ASP.NET page that controls a family of report-form buttons for one insurer number and
' acts on a chosen processing mode. Mode checkboxes (処理1 to 処理6), the 複保 checkbox and the insurer
' box HCD each post back and re-run the button-state routine. Each form button then branches on
' the modes. 処理2 runs preparation through mae and updates through kou, then redirects to an edit
' screen. 処理4 and 処理5 first build print data through pt, then print or export CSV, and 処理6 opens a
' PDF of formulas. All handlers share page-level state such as gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
' and gLock.
Imports System.Data.SqlClient
Imports JMS.AppCode.CommonClass
Imports System.Web.UI
Partial Public Class JMENU2_K732
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Sets up the buttons for multi-insurer processing. It enables the 複数保険者設定 button and fills
    ''' every presence flag. For each form button whose flag is set, it enables the button and, only
    ''' in mode 処理4, the matching SEL_ selector. It then recolours buttons when gJizen is 1 and
    ''' decides whether 一括処理 and 事業名設定 are available.
    ''' </summary>
    Private Sub Prs_ボタンCtrlFk()

        複数保険者設定.Enabled = True
        複数保険者設定.ForeColor = Drawing.Color.Green

        ' The insurer code box is locked and emptied, and HNM shows a fixed caption instead of a
        ' name looked up from the insurer master.
        HCD.Enabled = False
        HCD.BackColor = Drawing.Color.FromArgb(255, 255, 192)
        HCD.Text = ""
        HNM.Text = "複数保険者処理"

        ﾁｪｯｸ日時.Text = ""
        印刷日時.Text = ""

        ' Every flag from 1 to 99 in all three presence arrays is forced to 1. As a result, each
        ' flag test below passes and every listed form button is enabled whenever one of 処理4, 処理5
        ' or 処理6 is checked.
        Dim i As Integer
        For i = 1 To 99
            g有無f1(i) = 1
            g有無f2(i) = 1
            g有無f3(i) = 1
        Next

        '７－３（２－１）～
        If 処理4.Checked = True Or 処理5.Checked = True Or 処理6.Checked = True Then

            ' Each form has an appendix button (suffix F) and a main button, checked in pairs
            ' against consecutive flag indexes. For example, g有無f2(37) gates 様070321F and
            ' g有無f2(38) gates 様070321.
            If g有無f2(37) = 1 Then
                様070321F.Enabled = True
                様070321F.ForeColor = Drawing.Color.Black
                ' The SEL_ selectors only matter for printing, so they are enabled only under 処理4.
                ' Under 処理5 or 処理6 the form button turns on but its selector stays as it was.
                If 処理4.Checked = True Then
                    SEL_094.Enabled = True
                End If
            End If

            If g有無f2(38) = 1 Then
                様070321.Enabled = True
                様070321.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_095.Enabled = True
                End If
            End If

            If g有無f2(39) = 1 Then
                様070322F.Enabled = True
                様070322F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_096.Enabled = True
                End If
            End If

            If g有無f2(40) = 1 Then
                様070322.Enabled = True
                様070322.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_097.Enabled = True
                End If
            End If

            If g有無f2(59) = 1 Then
                様070323F.Enabled = True
                様070323F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_098.Enabled = True
                End If
            End If

            If g有無f2(60) = 1 Then
                様070323.Enabled = True
                様070323.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_099.Enabled = True
                End If
            End If

            If g有無f2(75) = 1 Then
                様070324F.Enabled = True
                様070324F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_100.Enabled = True
                End If
            End If

            If g有無f2(76) = 1 Then
                様070324.Enabled = True
                様070324.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_101.Enabled = True
                End If
            End If
            If g有無f2(88) = 1 Then
                様070325F.Enabled = True
                様070325F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_102.Enabled = True
                End If
            End If
            If g有無f2(89) = 1 Then
                様070325.Enabled = True
                様070325.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_103.Enabled = True
                End If
            End If
            ' From here the flags come from the third array g有無f3 rather than g有無f2, starting at
            ' index 10.
            If g有無f3(10) = 1 Then
                様070326F.Enabled = True
                様070326F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_104.Enabled = True
                End If
            End If
            If g有無f3(11) = 1 Then
                様070326.Enabled = True
                様070326.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_105.Enabled = True
                End If
            End If

            ' The selector numbers jump from SEL_105 to SEL_220 here, and later to SEL_247 and
            ' SEL_248. Each selector stays tied to its own button, not to a running sequence.
            If g有無f3(42) = 1 Then
                様070327F.Enabled = True
                様070327F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_220.Enabled = True
                End If
            End If
            If g有無f3(43) = 1 Then
                様070327.Enabled = True
                様070327.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_221.Enabled = True
                End If
            End If
            If g有無f3(44) = 1 Then
                様070328F.Enabled = True
                様070328F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_222.Enabled = True
                End If
            End If
            If g有無f3(45) = 1 Then
                様070328.Enabled = True
                様070328.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_223.Enabled = True
                End If
            End If
            If g有無f3(46) = 1 Then
                様070329F.Enabled = True
                様070329F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_224.Enabled = True
                End If
            End If
            If g有無f3(47) = 1 Then
                様070329.Enabled = True
                様070329.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_225.Enabled = True
                End If
            End If
            If g有無f3(69) = 1 Then
                様07032AF.Enabled = True
                様07032AF.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_247.Enabled = True
                End If
            End If
            If g有無f3(70) = 1 Then
                様07032A.Enabled = True
                様07032A.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_248.Enabled = True
                End If
            End If


            ' When gJizen is 1, every button enabled above is recoloured from black to blue. The
            ' same flag tests are repeated so that only buttons turned on in the block above
            ' change colour.
            If gJizen = 1 Then
                If g有無f2(37) = 1 Then
                    様070321F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(38) = 1 Then
                    様070321.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(39) = 1 Then
                    様070322F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(40) = 1 Then
                    様070322.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(59) = 1 Then
                    様070323F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(60) = 1 Then
                    様070323.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(75) = 1 Then
                    様070324F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(76) = 1 Then
                    様070324.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(88) = 1 Then
                    様070325F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f2(89) = 1 Then
                    様070325.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(10) = 1 Then
                    様070326F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(11) = 1 Then
                    様070326.ForeColor = Drawing.Color.Blue
                End If

                If g有無f3(42) = 1 Then
                    様070327F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(43) = 1 Then
                    様070327.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(44) = 1 Then
                    様070328F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(45) = 1 Then
                    様070328.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(46) = 1 Then
                    様070329F.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(47) = 1 Then
                    様070329.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(69) = 1 Then
                    様07032AF.ForeColor = Drawing.Color.Blue
                End If
                If g有無f3(70) = 1 Then
                    様07032A.ForeColor = Drawing.Color.Blue
                End If

            End If

        End If


        ' And binds tighter than Or, so this reads as (処理1 and unlocked) or (処理3 and unlocked) or
        ' 処理4. For example, with gLock = 1 only 処理4 enables 一括処理, while with gLock = 0 any of the
        ' three does.
        If 処理1.Checked And gLock = 0 Or 処理3.Checked And gLock = 0 Or 処理4.Checked Then
            一括処理.Enabled = True
            一括処理.ForeColor = Drawing.Color.Navy
        End If

        ' 事業名設定 is shown only while gLock is 0, so a locked state hides it on every refresh.
        If gLock = 1 Then
            事業名設定.Visible = False
        Else
            事業名設定.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Each mode checkbox re-runs the button-state routine on change, so the enabled buttons always
    ''' follow the current mix of checked modes.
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
    ''' Toggling the 複保 checkbox also rebuilds the button states.
    ''' </summary>
    Protected Sub 複保_CheckedChanged(sender As Object, e As EventArgs) Handles 複保.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    ''' <summary>
    ''' Handles a new insurer number. It validates and normalises the entered value, stores it in
    ''' the page global and in the session parameter object, and looks up the insurer name. It then
    ''' refreshes the presence flags, the status display and the buttons, in that order.
    ''' </summary>
    Protected Sub HCD_TextChanged(sender As Object, e As EventArgs) Handles HCD.TextChanged

        ' Non-numeric input, or a number beyond the Integer range, is discarded and the previous
        ' insurer number is put back.
        If Not IsNumeric(HCD.Text) OrElse CDbl(HCD.Text) > Integer.MaxValue OrElse CDbl(HCD.Text) < Integer.MinValue Then

            ' Bad input falls back to the previous value of gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so the assignment below
            ' keeps the old insurer number.
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

        End If

        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = HCD.Text

        ' The same number is copied into pm and pm is written back to Session("Param"), so later
        ' requests and pages see the new insurer.
        pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = HCD.Text

        Session("Param") = pm

        ' The number is shown padded to three digits. For example, an entry of 7 is stored as 7
        ' and displayed as 007.
        HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")

        ' The name is read from 保険者マスタ by matching HCD and TCD. The padded text is placed straight
        ' into the filter, and the last argument is what Refer receives when no value is found.
        HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")

        ' The flags and status are refreshed before Prs_ボタンCtrl, so the button refresh sees the
        ' values those two routines leave.
        Prs_有無Set()

        Prs_状況Set()

        Prs_ボタンCtrl()

    End Sub

    ''' <summary>
    ''' Handles the appendix button for form 7321. Under 処理2 it prepares and updates data and moves
    ''' to the edit screen. Under 処理4 or 処理5 it builds print data and then prints or exports CSV.
    ''' Under 処理6 it opens the formula PDF for the year.
    ''' </summary>
    Protected Sub 様070321F_Click(sender As Object, e As EventArgs) Handles 様070321F.Click

        Dim i As Integer = 0

        ' The form code "7321" is passed here and to every preparation, update and print call
        ' below, so all of them work on the same form.
        Prs_処理Ctrl("7321")


        If 処理2.Checked = True Then

            ' Preparation and update run only while gLock is 0. When the page is locked, the
            ' handler goes straight to the edit screen without changing data.
            If gLock = 0 Then

                mae.Open()
                Try

                ' The appendix is prepared in 36 numbered passes with the first key and then one
                ' final pass with the second key and index 0. There is no Catch, so an exception
                ' propagates after Finally closes mae.
                For i = 1 To 36
                    mae.JIS前07("JISY08KF731",
                                gﾈﾝﾄﾞ,
                                gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                                gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
                                i,
                                "7321",
                                Mn.複保F,
                                StHcd組,
                                887)
                Next

                mae.JIS前07("JISY08KF732",
                            gﾈﾝﾄﾞ,
                            gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
                            0,
                            "7321",
                            Mn.複保F,
                            StHcd組,
                            887)

                Finally
                mae.Close()
                End Try

                kou.Open()
                Try

                ' kou receives the year, prefecture and insurer from the page globals before the
                ' two update calls, which take only an index of 0 and the form code.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

                ' Update step 1 runs before step 2 in every appendix handler. Both run inside the
                ' same open and close of kou.
                kou.J070321F更1(0, "7321")
                kou.J070321F更2(0, "7321")

                Finally
                kou.Close()
                End Try

            End If

            ' Response.Redirect with one argument ends the response, so nothing below runs when
            ' 処理2 is checked.
            Response.Redirect("J070321F画.aspx")

        End If


        If 処理4.Checked = True Or 処理5.Checked = True Then

            ' pt is opened before the Try, so the Finally below closes it after the preparation
            ' steps, whether they succeed or fail.
            pt.Open()

            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            ' Preparation runs for both print and CSV of the appendix forms. A failed step is
            ' reported through JMsgBox and ends the handler, so the print or export below does not run. Finally closes
            ' pt either way.
            Try

                ' Steps 1 to 4 take the 複保F flag and the form code, while steps 5 to 8 take only
                ' the form code. They run in number order.
                pt.J070321FS1(Mn.複保F, "7321")
                pt.J070321FS2(Mn.複保F, "7321")
                pt.J070321FS3(Mn.複保F, "7321")
                pt.J070321FS4(Mn.複保F, "7321")

                pt.J070321FS5("7321")
                pt.J070321FS6("7321")
                pt.J070321FS7("7321")
                pt.J070321FS8("7321")

            Catch ex As Exception
                JMsgBox("準備処理　様式７－３（２－１）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()

            End Try

        End If

        ' Printing happens only after preparation has succeeded, because a failed preparation step
        ' leaves the handler through Exit Sub.
        If 処理4.Checked = True Then

            ' Selects print entry 94, the same number as the SEL_094 selector this button is
            ' paired with.
            PriSelSet(94)

            ' The print page opens in a new window, and the page's own data call through jan, the
            ' log entry and the status refresh follow in the same request.
            Window_Open("JPRINT.aspx?P=J", "様式７－３（２－１）附表")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            ' Each print is logged with the user, the year passed twice, the insurer name shown in
            ' HNM and a description of the form.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－１）附表", "")

            ' The status is refreshed after printing so the page shows the updated progress.
            Prs_状況Set()

        End If

        If 処理5.Checked = True Then

            ' The CSV export uses the data just prepared, under the JY070321F1 name and the given
            ' download file name.
            CSVFILE_NAME_SET(Mn.複保F, "JY070321F1", "様式７－３（２－１）附表", "実様7-3(2-1)附.csv")

        End If

        If 処理6.Checked = True Then

            ' The PDF path uses the four-digit year of gﾈﾝﾄﾞ, giving PDF/J0703021F_ followed by
            ' that year and .pdf.
            Window_Open("PDF/J0703021F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

        End If

    End Sub

    ''' <summary>
    ''' Handles the main button for form 7321. Unlike the appendix button, it has no pt preparation:
    ''' 処理4 prints directly and 処理5 exports directly.
    ''' </summary>
    Protected Sub 様070321_Click(sender As Object, e As EventArgs) Handles 様070321.Click

        Prs_処理Ctrl("7321")

        If 処理2.Checked = True Then

            If gLock = 0 Then

                mae.Open()
                Try

                ' The main form needs one preparation call with its own key and index 0, instead
                ' of the 36-pass loop the appendix uses.
                mae.JIS前07("JISY08K7",
                            gﾈﾝﾄﾞ,
                            gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
                            0,
                            "7321",
                            Mn.複保F,
                            StHcd組,
                            887)

                Finally
                mae.Close()
                End Try

                kou.Open()
                Try

                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

                ' A single kou update step replaces the two steps used by the appendix handlers.
                kou.J070321更(0, "7321")

                Finally
                kou.Close()
                End Try

            End If

            ' Ends the request at the main-form edit screen, which is separate from the appendix
            ' edit screen J070321F画.aspx.
            Response.Redirect("J070321画.aspx")

        End If

        If 処理4.Checked = True Then

            ' Print entry 95 pairs with the SEL_095 selector for this button.
            PriSelSet(95)

            Window_Open("JPRINT.aspx?P=J", "様式７－３（２－１）")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－１）", "")

            Prs_状況Set()

        End If

        If 処理5.Checked = True Then

            ' Exported under the JY070321 name, without the F1 suffix used by the appendix export.
            CSVFILE_NAME_SET(Mn.複保F, "JY070321", "様式７－３（２－１）", "実様7-3(2-1).csv")

        End If

        If 処理6.Checked = True Then

            Window_Open("PDF/J0703021_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

        End If

    End Sub

    ''' <summary>
    ''' Handles the appendix button for form 7322, following the same flow as the 7321 appendix
    ''' handler but with form code "7322".
    ''' </summary>
    Protected Sub 様070322F_Click(sender As Object, e As EventArgs) Handles 様070322F.Click
        Dim i As Integer = 0
        Prs_処理Ctrl("7322")

        If 処理2.Checked = True Then

            If gLock = 0 Then

                mae.Open()
                Try

                For i = 1 To 36

                    mae.JIS前07("JISY08KF731",
                                gﾈﾝﾄﾞ,
                                gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                                gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
                                i,
                                "7322",
                                Mn.複保F,
                                StHcd組,
                                887)
                Next

                mae.JIS前07("JISY08KF732",
                            gﾈﾝﾄﾞ,
                            gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
                            0,
                            "7322",
                            Mn.複保F,
                            StHcd組,
                            887)

                Finally
                mae.Close()
                End Try

                kou.Open()
                Try

                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

                kou.J070321F更1(0, "7322")
                kou.J070321F更2(0, "7322")

                Finally
                kou.Close()
                End Try

            End If

            ' The 7322 appendix shares the J070321F画.aspx edit screen with 7321, so the form code
            ' given earlier is what tells the two apart.
            Response.Redirect("J070321F画.aspx")

        End If

        If 処理4.Checked = True Or 処理5.Checked = True Then

            pt.Open()

            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            Try

                pt.J070321FS1(Mn.複保F, "7322")
                pt.J070321FS2(Mn.複保F, "7322")
                pt.J070321FS3(Mn.複保F, "7322")
                pt.J070321FS4(Mn.複保F, "7322")

                pt.J070321FS5("7322")
                pt.J070321FS6("7322")
                pt.J070321FS7("7322")
                pt.J070321FS8("7322")

            Catch ex As Exception
                ' The error title names form 7-3 (2-2) so the user can tell which form's
                ' preparation failed.
                JMsgBox("準備処理　様式７－３（２－２）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()

            End Try

        End If

        If 処理4.Checked = True Then

            ' Print entry 96 pairs with SEL_096.
            PriSelSet(96)

            Window_Open("JPRINT.aspx?P=J", "様式７－３（２－２）附表")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－２）附表", "")

            Prs_状況Set()

        End If

        If 処理5.Checked = True Then

            CSVFILE_NAME_SET(Mn.複保F, "JY070322F1", "様式７－３（２－２）附表", "実様7-3(2-2)附.csv")

        End If

        If 処理6.Checked = True Then

            ' Opens the same formula PDF as the 7321 appendix button, so forms 7321 to 7323 share
            ' one document per year.
            Window_Open("PDF/J0703021F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

        End If

    End Sub

    ''' <summary>
    ''' Handles the main button for form 7322 and mirrors the 7321 main handler, using form code
    ''' "7322" and the same edit screen.
    ''' </summary>
    Protected Sub 様070322_Click(sender As Object, e As EventArgs) Handles 様070322.Click

        Prs_処理Ctrl("7322")

        If 処理2.Checked = True Then

            If gLock = 0 Then

                mae.Open()
                Try

                mae.JIS前07("JISY08K7",
                            gﾈﾝﾄﾞ,
                            gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
                            0,
                            "7322",
                            Mn.複保F,
                            StHcd組,
                            887)

                Finally
                mae.Close()
                End Try

                kou.Open()
                Try

                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

                kou.J070321更(0, "7322")

                Finally
                kou.Close()
                End Try

            End If

            Response.Redirect("J070321画.aspx")

        End If

        If 処理4.Checked = True Then

            ' Print entry 97 pairs with SEL_097.
            PriSelSet(97)

            Window_Open("JPRINT.aspx?P=J", "様式７－３（２－２）")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－２）", "")

            Prs_状況Set()

        End If

        If 処理5.Checked = True Then

            CSVFILE_NAME_SET(Mn.複保F, "JY070322", "様式７－３（２－２）", "実様7-3(2-2).csv")

        End If

        If 処理6.Checked = True Then

            ' Shares the J0703021_ PDF with the other main-form buttons.
            Window_Open("PDF/J0703021_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

        End If

    End Sub

    ''' <summary>
    ''' Handles the appendix button for form 7323, using the same preparation, update and print
    ''' sequence with form code "7323".
    ''' </summary>
    Protected Sub 様070323F_Click(sender As Object, e As EventArgs) Handles 様070323F.Click
        Dim i As Integer = 0
        Prs_処理Ctrl("7323")

        If 処理2.Checked = True Then

            If gLock = 0 Then

                mae.Open()
                Try

                For i = 1 To 36
                    mae.JIS前07("JISY08KF731",
                                gﾈﾝﾄﾞ,
                                gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                                gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
                                i,
                                "7323",
                                Mn.複保F,
                                StHcd組,
                                887)
                Next

                mae.JIS前07("JISY08KF732",
                            gﾈﾝﾄﾞ,
                            gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
                            0,
                            "7323",
                            Mn.複保F,
                            StHcd組,
                            887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

                kou.J070321F更1(0, "7323")
                kou.J070321F更2(0, "7323")

                Finally
                kou.Close()
                End Try

            End If

            ' Like the other appendix buttons, this redirect stops any later branch from running
            ' when 処理2 is checked.
            Response.Redirect("J070321F画.aspx")

        End If

        If 処理4.Checked = True Or 処理5.Checked = True Then

            pt.Open()

            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            Try

                pt.J070321FS1(Mn.複保F, "7323")
                pt.J070321FS2(Mn.複保F, "7323")
                pt.J070321FS3(Mn.複保F, "7323")
                pt.J070321FS4(Mn.複保F, "7323")

                pt.J070321FS5("7323")
                pt.J070321FS6("7323")
                pt.J070321FS7("7323")
                pt.J070321FS8("7323")

            Catch ex As Exception
                JMsgBox("準備処理　様式７－３（２－３）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()

            End Try
        End If

        If 処理4.Checked = True Then

            ' Print entry 98 pairs with SEL_098.
            PriSelSet(98)

            Window_Open("JPRINT.aspx?P=J", "様式７－３（２－３）附表")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－３）附表", "")

            Prs_状況Set()

        End If

        If 処理5.Checked = True Then

            CSVFILE_NAME_SET(Mn.複保F, "JY070323F1", "様式７－３（２－３）附表", "実様7-3(2-3)附.csv")

        End If

        If 処理6.Checked = True Then

            ' Opens the shared appendix formula PDF for the year in gﾈﾝﾄﾞ.
            Window_Open("PDF/J0703021F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

        End If


    End Sub

    ''' <summary>
    ''' Handles the main button for form 7323, using the single-step preparation and update with
    ''' form code "7323".
    ''' </summary>
    Protected Sub 様070323_Click(sender As Object, e As EventArgs) Handles 様070323.Click

        Prs_処理Ctrl("7323")

        If 処理2.Checked = True Then

            If gLock = 0 Then

                mae.Open()
                Try

                mae.JIS前07("JISY08K7",
                            gﾈﾝﾄﾞ,
                            gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
                            0,
                            "7323",
                            Mn.複保F,
                            StHcd組,
                            887)

                Finally
                mae.Close()
                End Try

                kou.Open()
                Try

                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

                kou.J070321更(0, "7323")

                Finally
                kou.Close()
                End Try

            End If

            ' Redirects to the shared main-form edit screen, ending the request before the print,
            ' CSV or PDF branches.
            Response.Redirect("J070321画.aspx")

        End If

        If 処理4.Checked = True Then

            ' Print entry 99 pairs with SEL_099, the last selector of the 094 to 099 run.
            PriSelSet(99)

            Window_Open("JPRINT.aspx?P=J", "様式７－３（２－３）")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－３）", "")

            Prs_状況Set()

        End If

        If 処理5.Checked = True Then

            CSVFILE_NAME_SET(Mn.複保F, "JY070323", "様式７－３（２－３）", "実様7-3(2-3).csv")

        End If

        If 処理6.Checked = True Then

            ' Opens the shared main-form formula PDF for the year in gﾈﾝﾄﾞ.
            Window_Open("PDF/J0703021_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

        End If

    End Sub

End Class
