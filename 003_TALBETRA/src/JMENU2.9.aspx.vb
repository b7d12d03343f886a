' Click handlers for a set of report forms, all but one following the same pattern: run
' Prs_処理Ctrl, then act on whichever 処理 options are checked. The update option (処理2) runs mae.JIS前
' and then the form's kou update method, both skipped when gLock is nonzero, and then redirects to
' the form's own page. The print option (処理4) sets a print number, opens JPRINT.aspx, calls
' jan.JS印, writes a log entry and calls Prs_状況Set. The CSV option passes fixed names to
' CSVFILE_NAME_SET, and the formula option opens a PDF chosen by year. The F forms add a pt
' preparation step that must succeed before printing or CSV output, and 様07011K_Click instead
' stores the current choices in session and moves to a submenu page.
Partial Public Class JMENU2
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Plain form 5. JIS前 gets 0 as its fifth argument, while the H handler passes 1. The trailing
    ''' pair is 1 and EdHcd市, and the same pair is passed to jan.JS印 in the print branch, so keep
    ''' the two calls in step when editing.
    ''' </summary>
    Protected Sub 様0500_Click(sender As Object, e As EventArgs) Handles 様0500.Click

        ' Every handler on this page calls this first, before any option branch runs.
        Prs_処理Ctrl()

        '   更新
        If 処理2.Checked = True Then
            ' A nonzero gLock skips both the mae and kou steps, but the redirect below still runs,
            ' so the user reaches the form page without either call having been made.
            If gLock = 0 Then
                ' mae is closed before kou is opened, so the two are never open together here. If
                ' JIS前 throws, the Finally still closes mae, and the exception then skips the kou
                ' step and the redirect.
                mae.Open()
                Try
                mae.JIS前("JISY06", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                ' kou receives the three key values through its fields rather than as arguments,
                ' so all three must be assigned before the update method is called.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J05更(0)
                Finally
                kou.Close()
                End Try
            End If
            ' The one-argument Response.Redirect ends the current response. When 処理2 is checked,
            ' the print, CSV and formula branches below are therefore never reached in the same
            ' click.
            Response.Redirect("J05画.aspx")
        End If

        '   印刷 =======================================================
        If 処理4.Checked = True Then
            ' Each handler passes its own number here: 9 for this form, 10 to 14 for the next five
            ' handlers, then 15, 192, 16, 29 and 30.
            PriSelSet(9)
            ' The query string is identical for every form. Only the window title changes between
            ' handlers, together with the PriSelSet number set just before.
            Window_Open("JPRINT.aspx?P=J", "様式５印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            ' gﾈﾝﾄﾞ is passed twice, and the form is identified in the log only by the message
            ' text.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式５", "")
            Prs_状況Set()
        End If

        '   CSV出力
        If 処理5.Checked Then
            ' This step only hands over names: the Mn.複保F flag, a form code, a display title and
            ' the download file name.
            CSVFILE_NAME_SET(Mn.複保F, "JY0500", "様式５", "実様5.csv")
        End If

        '   計算式表示
        If 処理6.Checked Then
            ' The PDF path embeds the four-digit year of gﾈﾝﾄﾞ through ToString("yyyy"), so each
            ' year needs its own file. For a year Y the path becomes PDF/J050000_Y.pdf.
            Window_Open("PDF/J050000_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Same flow as 様0500_Click, switched to the H variant throughout: 1 instead of 0 as JIS前's
    ''' fifth argument, kou.J05H更, print number 10, and H-suffixed CSV code, file names and PDF
    ''' name.
    ''' </summary>
    Protected Sub 様0500H_Click(sender As Object, e As EventArgs) Handles 様0500H.Click

        Prs_処理Ctrl()

        '   更新
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY06", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J05H更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J05H画.aspx")
        End If

        '   印刷 =======================================================
        If 処理4.Checked = True Then
            PriSelSet(10)
            Window_Open("JPRINT.aspx?P=J", "様式５（補助）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式５（補助）", "")
            Prs_状況Set()
        End If

        '   CSV出力
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY0500H", "様式５（補助）", "実様5補.csv")
        End If

        '   計算式表示
        If 処理6.Checked Then
            Window_Open("PDF/J050000H_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Form 5-1 uses the source name JISY061 and changes the trailing JIS前 and JS印 arguments to
    ''' StHcd組 and the literal 887. The control flow matches 様0500_Click.
    ''' </summary>
    Protected Sub 様0501_Click(sender As Object, e As EventArgs) Handles 様0501.Click

        Prs_処理Ctrl()

        '   更新
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' The fifth argument is 0 here and 1 in 様0501H_Click. All other arguments are
                ' shared between the two handlers.
                mae.JIS前("JISY061", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Each form has its own kou update method, always called with 0 in these handlers.
                kou.J0501更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J0501画.aspx")
        End If


        '   印刷 =======================================================
        If 処理4.Checked = True Then
            PriSelSet(11)
            Window_Open("JPRINT.aspx?P=J", "様式５－１印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式５－１", "")
            Prs_状況Set()
        End If

        '   CSV出力
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY0501", "様式５－１", "実様5-1.csv")
        End If

        '   計算式表示
        If 処理6.Checked Then
            Window_Open("PDF/J050100_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' H variant of 様0501_Click. Only the fifth JIS前 argument (1), the kou method, the print number
    ''' 12 and the CSV and PDF names differ.
    ''' </summary>
    Protected Sub 様0501H_Click(sender As Object, e As EventArgs) Handles 様0501H.Click

        Prs_処理Ctrl()

        '   更新
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY061", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J0501H更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J0501H画.aspx")
        End If

        '   印刷 =======================================================
        If 処理4.Checked = True Then
            PriSelSet(12)
            Window_Open("JPRINT.aspx?P=J", "様式５－１（補助）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式５－１（補助）", "")
            Prs_状況Set()
        End If

        '   CSV出力
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY0501H", "様式５－１（補助）", "実様5-1補.csv")
        End If

        '   計算式表示
        If 処理6.Checked Then
            Window_Open("PDF/J050100H_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Form 5-2 matches 様0501_Click, including StHcd組 and 887, except for the source name JISY062,
    ''' kou.J0502更, print number 13 and its own file names.
    ''' </summary>
    Protected Sub 様0502_Click(sender As Object, e As EventArgs) Handles 様0502.Click

        Prs_処理Ctrl()

        '   更新
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY062", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J0502更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J0502画.aspx")
        End If

        '   印刷 =======================================================
        If 処理4.Checked = True Then
            PriSelSet(13)
            Window_Open("JPRINT.aspx?P=J", "様式５－２印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式５－２", "")
            Prs_状況Set()
        End If

        '   CSV出力
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY0502", "様式５－２", "実様5-2.csv")
        End If

        '   計算式表示
        If 処理6.Checked Then
            Window_Open("PDF/J050200_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' H variant of 様0502_Click: 1 as the fifth JIS前 argument, kou.J0502H更, print number 14 and
    ''' H-suffixed names.
    ''' </summary>
    Protected Sub 様0502H_Click(sender As Object, e As EventArgs) Handles 様0502H.Click

        Prs_処理Ctrl()

        '   更新
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY062", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J0502H更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J0502H画.aspx")
        End If

        '   印刷 =======================================================
        If 処理4.Checked = True Then
            PriSelSet(14)
            Window_Open("JPRINT.aspx?P=J", "様式５－２（補助）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式５－２（補助）", "")
            Prs_状況Set()
        End If

        '   CSV出力
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY0502H", "様式５－２（補助）", "実様5-2補.csv")
        End If

        '   計算式表示
        If 処理6.Checked Then
            Window_Open("PDF/J050200H_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' The F form updates in two passes over mae, followed by two kou methods. It also adds a pt
    ''' preparation step that print and CSV output both depend on.
    ''' </summary>
    Protected Sub 様070110F_Click(sender As Object, e As EventArgs) Handles 様070110F.Click

        ' s is used only as the loop counter that becomes the fifth JIS前 argument.
        Dim s As Integer

        Prs_処理Ctrl()

        '   更新
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' All 60 calls share a single mae Open/Close, with s going 1 to 60 in the slot
                ' where the non-F forms pass 0 or 1. An exception on any call stops the loop and
                ' skips JISY08F122, the kou step and the redirect.
                For s = 1 To 60
                    mae.JIS前("JISY08F121", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, 1, 887)
                Next s
                ' The closing call passes 0 with a different source name, and runs only after all
                ' 60 numbered calls succeed.
                mae.JIS前("JISY08F122", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Both methods run inside one Try, so a failure in 更1 means 更2 is never called.
                kou.J07011F更1(0)
                kou.J07011F更2(0)
                Finally
                kou.Close()
                End Try

            End If
            Response.Redirect("J07011F画.aspx")
        End If

        '   プレ出力
        If 処理4.Checked = True Or 処理5.Checked = True Then
            ' pt.Open and the five field assignments sit outside the Try. An exception from them
            ' therefore propagates instead of being shown through JMsgBox.
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' S1 to S4 take Mn.複保F and S5 to S8 take no argument. They run strictly in order,
                ' and the first exception stops the rest.
                pt.J07011FS1(Mn.複保F)
                pt.J07011FS2(Mn.複保F)
                pt.J07011FS3(Mn.複保F)
                pt.J07011FS4(Mn.複保F)
                pt.J07011FS5()
                pt.J07011FS6()
                pt.J07011FS7()
                pt.J07011FS8()
            Catch ex As Exception
                JMsgBox("準備処理　様式７－１（１）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        '   印刷
        If 処理4.Checked = True Then
            ' Print number 15 belongs to this form. The trailing JS印 arguments, 1 and 887, match
            ' the update calls above.
            PriSelSet(15)
            Window_Open("JPRINT.aspx?P=J", "様式７－１（１）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１）附表", "")
            Prs_状況Set()
        End If

        '   CSV出力
        If 処理5.Checked Then
            ' The CSV code here carries a trailing 1, unlike the codes of the non-F forms.
            CSVFILE_NAME_SET(Mn.複保F, "JY07011F1", "様式７－１（１）附表", "実様7-1(1)附.csv")
        End If

        '   計算式表示
        If 処理6.Checked Then
            Window_Open("PDF/J070101F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Continuation-sheet variant of 様070110F_Click. It uses the Z-suffixed source names and
    ''' methods, passes EdHcd市 instead of 887 as the last JIS前 and JS印 argument, and uses print
    ''' number 192.
    ''' </summary>
    Protected Sub 様070110FZ_Click(sender As Object, e As EventArgs) Handles 様070110FZ.Click

        Dim s As Integer

        Prs_処理Ctrl()

        '   更新
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                For s = 1 To 60
                    ' As in the F handler, s runs from 1 to 60 under a single mae Open/Close
                    ' before the closing JISY08F122Z call.
                    mae.JIS前("JISY08F121Z", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, 1, EdHcd市)
                Next s
                mae.JIS前("JISY08F122Z", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07011FZ更1(0)
                kou.J07011FZ更2(0)
                Finally
                kou.Close()
                End Try

            End If
            Response.Redirect("J07011FZ画.aspx")
        End If

        '   プレ出力
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' Same eight-step order as the F handler: S1 to S4 take Mn.複保F, and S5 to S8 take
                ' no argument.
                pt.J07011FZS1(Mn.複保F)
                pt.J07011FZS2(Mn.複保F)
                pt.J07011FZS3(Mn.複保F)
                pt.J07011FZS4(Mn.複保F)
                pt.J07011FZS5()
                pt.J07011FZS6()
                pt.J07011FZS7()
                pt.J07011FZS8()
            Catch ex As Exception
                ' The failure message names the continuation sheet, so the user can tell which
                ' preparation failed.
                JMsgBox("準備処理　様式７－１（１）附表続紙", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        '   印刷
        If 処理4.Checked = True Then
            PriSelSet(192)
            Window_Open("JPRINT.aspx?P=J", "様式７－１（１）附表続紙印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１）附表続紙", "")
            Prs_状況Set()
        End If

        '   CSV出力
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY07011FZ1", "様式７－１（１）附表続紙", "実様7-1(1)附続.csv")
        End If

        '   計算式表示
        If 処理6.Checked Then
            Window_Open("PDF/J070101FZ_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Plain form 7-1(1) makes a single JIS前 call with JISY081 and has no preparation step, so
    ''' printing does not depend on pt.
    ''' </summary>
    Protected Sub 様070110_Click(sender As Object, e As EventArgs) Handles 様070110.Click

        Prs_処理Ctrl()

        '   更新
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY081", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07011更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07011画.aspx")
        End If

        '   印刷 =======================================================
        If 処理4.Checked = True Then
            ' Print number 16 is used here, although this handler's F form uses 15.
            PriSelSet(16)
            Window_Open("JPRINT.aspx?P=J", "様式７－１（１）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１）", "")
            Prs_状況Set()
        End If

        '   CSV出力
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY07011", "様式７－１（１）", "実様7-1(1).csv")
        End If

        '   計算式表示
        If 処理6.Checked Then
            Window_Open("PDF/J070101_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' This handler performs no update, print or CSV work itself. It records the current choices in
    ''' Mn and pm, stores both in session and redirects to JMENU2_K711.aspx.
    ''' </summary>
    Protected Sub 様07011K_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 様07011K.Click

        Prs_処理Ctrl()
        Mn.再設F = 1

        ' The six checks run in order and each one overwrites 処理F, so when several options are
        ' checked the highest wins. For example, 処理2 and 処理5 both checked leave 5. If none is
        ' checked, 処理F keeps whatever value Mn already held.
        If 処理1.Checked = True Then
            Mn.処理F = 1
        End If

        If 処理2.Checked = True Then
            Mn.処理F = 2
        End If

        If 処理3.Checked = True Then
            Mn.処理F = 3
        End If

        If 処理4.Checked = True Then
            Mn.処理F = 4
        End If

        If 処理5.Checked = True Then
            Mn.処理F = 5
        End If

        If 処理6.Checked = True Then
            Mn.処理F = 6
        End If

        ' Unlike 処理F, 複保F is always reset from the 複保 control: 1 when it is checked, 0 otherwise.
        If 複保.Checked = True Then
            Mn.複保F = 1
        Else
            Mn.複保F = 0
        End If

        ' Mn goes into session only after all of its fields have been set.
        Session("JMENU2") = Mn

        ' gmenu holds the target page and gmenu1 holds this page. gmenu2 and gmenu3 are blanked,
        ' so no earlier values remain in pm when it is stored.
        pm.gmenu = "JMENU2_K711.aspx"
        pm.gmenu1 = "JMENU2.aspx"
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        Session("Param") = pm

        ' The redirect ends the response, so nothing after this line runs.
        Response.Redirect("JMENU2_K711.aspx")

    End Sub

    ''' <summary>
    ''' F form 7-1(3), with the same two-pass shape as 様070110F_Click. It uses JISY08F11C and
    ''' JISY08F12C, passes EdHcd市 as the last argument, and then calls J07013F更1 before J07013F更2.
    ''' </summary>
    Protected Sub 様070130F_Click(sender As Object, e As EventArgs) Handles 様070130F.Click

        Dim s As Integer

        Prs_処理Ctrl()

        '   更新
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                For s = 1 To 60
                    ' s again runs from 1 to 60 under one mae Open/Close, and any failure skips
                    ' the closing JISY08F12C call and the kou step.
                    mae.JIS前("JISY08F11C", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, 1, EdHcd市)
                Next s
                mae.JIS前("JISY08F12C", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07013F更1(0)
                kou.J07013F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07013F画.aspx")
        End If

        '   プレ出力
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' The preparation order is the same as in the other F handlers, and the first
                ' exception stops the remaining steps.
                pt.J07013FS1(Mn.複保F)
                pt.J07013FS2(Mn.複保F)
                pt.J07013FS3(Mn.複保F)
                pt.J07013FS4(Mn.複保F)
                pt.J07013FS5()
                pt.J07013FS6()
                pt.J07013FS7()
                pt.J07013FS8()
            Catch ex As Exception
                ' Exit Sub here prevents both the print branch and the CSV branch from running
                ' after a failed preparation.
                JMsgBox("準備処理　様式７－１（３）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        '   印刷
        If 処理4.Checked = True Then
            ' Print number 29 belongs to this form, and the JS印 arguments 1 and EdHcd市 match the
            ' update calls.
            PriSelSet(29)
            Window_Open("JPRINT.aspx?P=J", "様式７－１（３）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（３）附表", "")
            Prs_状況Set()
        End If

        '   CSV出力
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY07013F1", "様式７－１（３）附表", "実様7-1(3)附.csv")
        End If

        '   計算式表示
        If 処理6.Checked Then
            Window_Open("PDF/J070103F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Plain form 7-1(3) makes a single JIS前 call with JISY092 and EdHcd市, with no preparation step
    ''' before printing.
    ''' </summary>
    Protected Sub 様070130_Click(sender As Object, e As EventArgs) Handles 様070130.Click

        Prs_処理Ctrl()

        '   更新
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY092", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07013更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07013画.aspx")
        End If

        '   印刷 =======================================================
        If 処理4.Checked = True Then
            ' Print number 30 is used here, one above the F form's 29.
            PriSelSet(30)
            Window_Open("JPRINT.aspx?P=J", "様式７－１（３）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（３）", "")
            Prs_状況Set()
        End If

        '   CSV出力
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY07013", "様式７－１（３）", "実様7-1(3).csv")
        End If

        '   計算式表示
        If 処理6.Checked Then
            ' The PDF name follows the same year pattern as the other forms, giving
            ' PDF/J070103_Y.pdf for a year Y.
            Window_Open("PDF/J070103_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

End Class
