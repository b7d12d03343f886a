' Click handlers for the 別紙４ and 別紙５ sheet buttons of this menu page, each acting on whichever of
' the 処理2 to 処理5 options is checked. Every handler calls Prs_処理Ctrl before any option branch. 処理2,
' offered only by 別0501, 別05021 and 別0503, first checks two g状況f flags, then logs, calls Prs_状況Set
' and redirects to JSUMM.aspx with a sheet code. 処理3 stores pm in session and redirects to a
' per-sheet screen. 処理4 zeroes pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, stores pm, calls PriSelSet, opens JPRINT.aspx,
' calls jan.JSK印, logs and calls Prs_状況Set. 処理5 opens a PDF named by sheet code and year.
Imports System.Data.SqlClient
Imports ClassLibrary01

Partial Class JMENU3
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Sheet 4(7): the print branch passes 22 to PriSelSet and the formula branch opens JB40007.
    ''' The option checks are separate If blocks rather than ElseIf, so nothing in this method stops
    ''' more than one branch running in a single postback.
    ''' </summary>
    Protected Sub 別0407_Click(sender As Object, e As EventArgs) Handles 別0407.Click

        Call Prs_処理Ctrl() '画面制御

        ' pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is set to 0 before pm is stored under Session("Param"), so the stored
        ' value already carries the zero whether pm is copied or shared. Every print branch below
        ' repeats this order.
        If 処理4.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            Call PriSelSet(22)
            ' The JPRINT.aspx?P=JH URL is the same in every print branch. The sheet is told apart
            ' by the PriSelSet number set just before and by the title passed here.
            Call Window_Open("JPRINT.aspx?P=JH", "別紙４（７）")
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            ' Logging and Prs_状況Set come after the window is opened and jan.JSK印 has run, so the
            ' log entry is written only once those calls have returned without throwing.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙４（７）", "")
            Call Prs_状況Set() '操作状況を設定

        End If
        If 処理5.Checked = True Then
            ' The file name joins the sheet code with the four-digit year of gﾈﾝﾄﾞ. For example, a
            ' gﾈﾝﾄﾞ in 2023 gives PDF/JB40007_2023.pdf, so each year is served a different file
            ' under PDF.
            Call Window_Open("PDF/JB40007_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' Sheet 4(8): same shape as the handler above, with PriSelSet 23 and PDF JB40008.
    ''' </summary>
    Protected Sub 別0408_Click(sender As Object, e As EventArgs) Handles 別0408.Click

        Call Prs_処理Ctrl() '画面制御

        If 処理4.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            Call PriSelSet(23)
            Call Window_Open("JPRINT.aspx?P=JH", "別紙４（８）")
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙４（８）", "")
            Call Prs_状況Set() '操作状況を設定

        End If
        If 処理5.Checked = True Then
            Call Window_Open("PDF/JB40008_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' Sheet 4(9): PriSelSet 24 and PDF JB40009.
    ''' </summary>
    Protected Sub 別0409_Click(sender As Object, e As EventArgs) Handles 別0409.Click

        Call Prs_処理Ctrl() '画面制御

        If 処理4.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            Call PriSelSet(24)
            Call Window_Open("JPRINT.aspx?P=JH", "別紙４（９）")
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙４（９）", "")
            Call Prs_状況Set() '操作状況を設定

        End If
        If 処理5.Checked = True Then
            Call Window_Open("PDF/JB40009_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' Sheet 4(12): the button numbering skips from 0409 to 0412, but the PriSelSet argument
    ''' continues straight on from 24 to 25.
    ''' </summary>
    Protected Sub 別0412_Click(sender As Object, e As EventArgs) Handles 別0412.Click

        Call Prs_処理Ctrl() '画面制御

        If 処理4.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            Call PriSelSet(25)
            Call Window_Open("JPRINT.aspx?P=JH", "別紙４（１２）")
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙４（１２）", "")
            Call Prs_状況Set() '操作状況を設定

        End If
        If 処理5.Checked = True Then
            Call Window_Open("PDF/JB40012_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' Sheet 4(13): PriSelSet 26 and PDF JB40013.
    ''' </summary>
    Protected Sub 別0413_Click(sender As Object, e As EventArgs) Handles 別0413.Click

        Call Prs_処理Ctrl() '画面制御

        If 処理4.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            Call PriSelSet(26)
            Call Window_Open("JPRINT.aspx?P=JH", "別紙４（１３）")
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙４（１３）", "")
            Call Prs_状況Set() '操作状況を設定

        End If
        If 処理5.Checked = True Then
            Call Window_Open("PDF/JB40013_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' Sheet 4(14): PriSelSet 27 and PDF JB40014.
    ''' </summary>
    Protected Sub 別0414_Click(sender As Object, e As EventArgs) Handles 別0414.Click

        Call Prs_処理Ctrl() '画面制御

        If 処理4.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            Call PriSelSet(27)
            Call Window_Open("JPRINT.aspx?P=JH", "別紙４（１４）")
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙４（１４）", "")
            Call Prs_状況Set() '操作状況を設定

        End If
        If 処理5.Checked = True Then
            Call Window_Open("PDF/JB40014_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' Sheet 4(15): PriSelSet 28 and PDF JB40015.
    ''' </summary>
    Protected Sub 別0415_Click(sender As Object, e As EventArgs) Handles 別0415.Click

        Call Prs_処理Ctrl() '画面制御

        If 処理4.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            Call PriSelSet(28)
            Call Window_Open("JPRINT.aspx?P=JH", "別紙４（１５）")
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙４（１５）", "")
            Call Prs_状況Set() '操作状況を設定

        End If
        If 処理5.Checked = True Then
            Call Window_Open("PDF/JB40015_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' Sheet 4(17): PriSelSet 29, which ends the run of consecutive values that began at 22.
    ''' </summary>
    Protected Sub 別0417_Click(sender As Object, e As EventArgs) Handles 別0417.Click

        Call Prs_処理Ctrl() '画面制御

        If 処理4.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            Call PriSelSet(29)
            Call Window_Open("JPRINT.aspx?P=JH", "別紙４（１７）")
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙４（１７）", "")
            Call Prs_状況Set() '操作状況を設定

        End If
        If 処理5.Checked = True Then
            Call Window_Open("PDF/JB40017_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' Sheet 4(18): the PriSelSet argument jumps to 88 here instead of following on from 29, so
    ''' changing the 4(17) value does not affect this sheet.
    ''' </summary>
    Protected Sub 別0418_Click(sender As Object, e As EventArgs) Handles 別0418.Click

        Call Prs_処理Ctrl() '画面制御

        If 処理4.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            Call PriSelSet(88)
            Call Window_Open("JPRINT.aspx?P=JH", "別紙４（１８）")
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙４（１８）", "")
            Call Prs_状況Set() '操作状況を設定

        End If
        If 処理5.Checked = True Then
            Call Window_Open("PDF/JB40018_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' Sheet 4(19): PriSelSet 89, following on from the 88 used for 4(18).
    ''' </summary>
    Protected Sub 別0419_Click(sender As Object, e As EventArgs) Handles 別0419.Click

        Call Prs_処理Ctrl() '画面制御

        If 処理4.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            Call PriSelSet(89)
            Call Window_Open("JPRINT.aspx?P=JH", "別紙４（１９）")
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙４（１９）", "")
            Call Prs_状況Set() '操作状況を設定

        End If
        If 処理5.Checked = True Then
            Call Window_Open("PDF/JB40019_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' Sheet 4(20): the only handler in this group whose print selection is not a literal.
    ''' </summary>
    Protected Sub 別0420_Click(sender As Object, e As EventArgs) Handles 別0420.Click

        Call Prs_処理Ctrl() '画面制御

        If 処理4.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            ' PriSelSet receives the 選択数 variable rather than a fixed number, so what this print
            ' selects depends on that value at click time.
            Call PriSelSet(選択数)
            Call Window_Open("JPRINT.aspx?P=JH", "別紙４（２０）")
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙４（２０）", "")
            Call Prs_状況Set() '操作状況を設定

        End If
        If 処理5.Checked = True Then
            Call Window_Open("PDF/JB40020_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Sheet 5(1): the first handler to offer the 処理2 summary path (code 7) and the 処理3 screen
    ''' path, as well as print (PriSelSet 30) and PDF.
    ''' </summary>
    Protected Sub 別0501_Click(sender As Object, e As EventArgs) Handles 別0501.Click

        ' The readiness check runs before Prs_処理Ctrl, so a refused summary returns without
        ' touching screen control. g状況f(2) is tested first, so when both flags are 0 only the
        ' first message is shown.
        If 処理2.Checked = True Then
            If g状況f(2) = 0 Then
                Call JMsgBox("確認", "保険者処理が完了していません。")
                Exit Sub
            ElseIf g状況f(3) = 0 Then
                Call JMsgBox("確認", "様式第１のチェック処理が完了していません。")
                Exit Sub
            End If
        End If

        Call Prs_処理Ctrl() '画面制御

        If 処理2.Checked = True Then

            Try
                Dim url As String = ""
                ' The sheet code is added to the P value after a comma rather than as its own
                ' query parameter. Here the URL becomes JSUMM.aspx?P=JH,7.
                url &= "JSUMM.aspx?P=JH"
                url &= "," & 7

                ' The log entry and status update must come before Response.Redirect, because the
                ' redirect ends the request and nothing after it in this block runs.
                Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "集計処理　別紙５（１）", "")
                Call Prs_状況Set() '操作状況を設定

                Response.Redirect(url)

            Catch ex As System.Threading.ThreadAbortException
                ' Response.Redirect(url) ends the response by raising ThreadAbortException.
                ' Rethrowing it here stops the general handler below from reporting a normal
                ' redirect as a failure.
                Throw
            Catch ex As Exception
                ' Any other error is shown in a message box, and control then falls through to the
                ' remaining option checks in this handler.
                JMsgBox("集計処理", ex.Message)
            Finally
            End Try

        End If
        ' Because Response.Redirect ends the request, the print and PDF checks below are not
        ' reached once this branch runs.
        If 処理3.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            Response.Redirect("JB51画.aspx")
        End If
        If 処理4.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            ' The print selections for the 別紙５ sheets start here at 30 and rise by one for each
            ' following handler up to 43.
            Call PriSelSet(30)
            Call Window_Open("JPRINT.aspx?P=JH", "別紙５（１）")
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙５（１）", "")
            Call Prs_状況Set() '操作状況を設定

        End If
        If 処理5.Checked = True Then
            Call Window_Open("PDF/JB50001_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' Sheet 5(2) general: same summary and readiness flow as 5(1), with summary code 8, screen
    ''' JB521画, PriSelSet 31 and PDF JB500021.
    ''' </summary>
    Protected Sub 別05021_Click(sender As Object, e As EventArgs) Handles 別05021.Click

        If 処理2.Checked = True Then
            If g状況f(2) = 0 Then
                Call JMsgBox("確認", "保険者処理が完了していません。")
                Exit Sub
            ElseIf g状況f(3) = 0 Then
                Call JMsgBox("確認", "様式第１のチェック処理が完了していません。")
                Exit Sub
            End If
        End If

        Call Prs_処理Ctrl() '画面制御

        If 処理2.Checked = True Then

            Try

                Dim url As String = ""
                url &= "JSUMM.aspx?P=JH"
                ' This gives JSUMM.aspx?P=JH,8, which differs from the 5(1) URL only in the number
                ' after the comma.
                url &= "," & 8

                Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "集計処理　別紙５（２）", "")
                Call Prs_状況Set() '操作状況を設定

                ' The redirect is again the last step in the Try, after the log entry and
                ' Prs_状況Set, for the same reason as in 5(1).
                Response.Redirect(url)

            Catch ex As System.Threading.ThreadAbortException
                Throw
            Catch ex As Exception
                JMsgBox("集計処理", ex.Message)
            Finally
            End Try

        End If
        If 処理3.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            Response.Redirect("JB521画.aspx")
        End If
        If 処理4.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            Call PriSelSet(31)
            Call Window_Open("JPRINT.aspx?P=JH", "別紙５（２）一般")
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙５（２）一般", "")
            Call Prs_状況Set() '操作状況を設定

        End If
        If 処理5.Checked = True Then
            ' The 5(2) PDF codes use six digits, such as JB500021, while the other 別紙５ sheets use
            ' five, such as JB50001. A file named in the shorter form would not match this path.
            Call Window_Open("PDF/JB500021_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' Sheets 5(2) 70歳一般８割 to 未就学児 share one shape: no summary option and no readiness check, a 処理3
    ''' screen JB522画 to JB526画, PriSelSet 32 to 36, and PDF JB500022 to JB500026. This handler is
    ''' the first of the five.
    ''' </summary>
    Protected Sub 別05022_Click(sender As Object, e As EventArgs) Handles 別05022.Click

        Call Prs_処理Ctrl() '画面制御

        If 処理3.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            ' The session is updated before the redirect, because Response.Redirect ends the
            ' request and any later statement here would not run.
            Response.Redirect("JB522画.aspx")
        End If
        If 処理4.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            Call PriSelSet(32)
            Call Window_Open("JPRINT.aspx?P=JH", "別紙５（２）70歳一般８割")
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙５（２）70歳一般８割", "")
            Call Prs_状況Set() '操作状況を設定

        End If
        If 処理5.Checked = True Then
            Call Window_Open("PDF/JB500022_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' 70歳一般９割 variant: screen JB523画, PriSelSet 33 and PDF JB500023.
    ''' </summary>
    Protected Sub 別05023_Click(sender As Object, e As EventArgs) Handles 別05023.Click

        Call Prs_処理Ctrl() '画面制御

        If 処理3.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            Response.Redirect("JB523画.aspx")
        End If
        If 処理4.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            Call PriSelSet(33)
            Call Window_Open("JPRINT.aspx?P=JH", "別紙５（２）70歳一般９割")
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙５（２）70歳一般９割", "")
            Call Prs_状況Set() '操作状況を設定

        End If
        If 処理5.Checked = True Then
            Call Window_Open("PDF/JB500023_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' 70歳現役７割 variant: screen JB524画, PriSelSet 34 and PDF JB500024.
    ''' </summary>
    Protected Sub 別05024_Click(sender As Object, e As EventArgs) Handles 別05024.Click

        Call Prs_処理Ctrl() '画面制御

        If 処理3.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            Response.Redirect("JB524画.aspx")
        End If
        If 処理4.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            Call PriSelSet(34)
            Call Window_Open("JPRINT.aspx?P=JH", "別紙５（２）70歳現役７割")
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙５（２）70歳現役７割", "")
            Call Prs_状況Set() '操作状況を設定

        End If
        If 処理5.Checked = True Then
            Call Window_Open("PDF/JB500024_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' 70歳現役８割 variant: screen JB525画, PriSelSet 35 and PDF JB500025.
    ''' </summary>
    Protected Sub 別05025_Click(sender As Object, e As EventArgs) Handles 別05025.Click

        Call Prs_処理Ctrl() '画面制御

        If 処理3.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            Response.Redirect("JB525画.aspx")
        End If
        If 処理4.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            Call PriSelSet(35)
            Call Window_Open("JPRINT.aspx?P=JH", "別紙５（２）70歳現役８割")
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙５（２）70歳現役８割", "")
            Call Prs_状況Set() '操作状況を設定

        End If
        If 処理5.Checked = True Then
            Call Window_Open("PDF/JB500025_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' 未就学児 variant: screen JB526画, PriSelSet 36 and PDF JB500026, the last of the 5(2) handlers.
    ''' </summary>
    Protected Sub 別05026_Click(sender As Object, e As EventArgs) Handles 別05026.Click

        Call Prs_処理Ctrl() '画面制御

        If 処理3.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            Response.Redirect("JB526画.aspx")
        End If
        If 処理4.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            Call PriSelSet(36)
            Call Window_Open("JPRINT.aspx?P=JH", "別紙５（２）未就学児")
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙５（２）未就学児", "")
            Call Prs_状況Set() '操作状況を設定

        End If
        If 処理5.Checked = True Then
            Call Window_Open("PDF/JB500026_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' Sheet 5(3): the third and last handler with the summary path, using summary code 9. It has
    ''' no 処理3 screen branch.
    ''' </summary>
    Protected Sub 別0503_Click(sender As Object, e As EventArgs) Handles 別0503.Click

        ' This is the same two-flag check as in 5(1) and 5(2), so all three summary codes 7, 8 and
        ' 9 need g状況f(2) and g状況f(3) to be nonzero before JSUMM.aspx is reached.
        If 処理2.Checked = True Then
            If g状況f(2) = 0 Then
                Call JMsgBox("確認", "保険者処理が完了していません。")
                Exit Sub
            ElseIf g状況f(3) = 0 Then
                Call JMsgBox("確認", "様式第１のチェック処理が完了していません。")
                Exit Sub
            End If
        End If

        Call Prs_処理Ctrl() '画面制御

        If 処理2.Checked = True Then

            Try

                Dim url As String = ""
                url &= "JSUMM.aspx?P=JH"
                ' Produces JSUMM.aspx?P=JH,9.
                url &= "," & 9

                ' The log label names sheets 5(3) to 5(12), while the print and PDF branches of
                ' this handler use only sheet 5(3).
                Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "集計処理　別紙５（３～１２）", "")
                Call Prs_状況Set() '操作状況を設定

                Response.Redirect(url)

            Catch ex As System.Threading.ThreadAbortException
                Throw
            Catch ex As Exception
                JMsgBox("集計処理", ex.Message)
            Finally
            End Try

        End If
        If 処理4.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            ' PriSelSet 37 continues the 別紙５ sequence after the 36 used by the 未就学児 sheet.
            Call PriSelSet(37)
            Call Window_Open("JPRINT.aspx?P=JH", "別紙５（３）")
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙５（３）", "")
            Call Prs_状況Set() '操作状況を設定

        End If
        If 処理5.Checked = True Then
            Call Window_Open("PDF/JB50003_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' Sheet 5(4): the 5(4) to 5(9) handlers offer only print and PDF, with PriSelSet 38 to 43 and
    ''' PDF codes JB50004 to JB50009.
    ''' </summary>
    Protected Sub 別0504_Click(sender As Object, e As EventArgs) Handles 別0504.Click

        Call Prs_処理Ctrl() '画面制御

        If 処理4.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            Call PriSelSet(38)
            Call Window_Open("JPRINT.aspx?P=JH", "別紙５（４）")
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙５（４）", "")
            Call Prs_状況Set() '操作状況を設定

        End If
        If 処理5.Checked = True Then
            Call Window_Open("PDF/JB50004_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' Sheet 5(5): PriSelSet 39 and PDF JB50005.
    ''' </summary>
    Protected Sub 別0505_Click(sender As Object, e As EventArgs) Handles 別0505.Click

        Call Prs_処理Ctrl() '画面制御

        If 処理4.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            Call PriSelSet(39)
            Call Window_Open("JPRINT.aspx?P=JH", "別紙５（５）")
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙５（５）", "")
            Call Prs_状況Set() '操作状況を設定

        End If
        If 処理5.Checked = True Then
            Call Window_Open("PDF/JB50005_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' Sheet 5(6): PriSelSet 40 and PDF JB50006.
    ''' </summary>
    Protected Sub 別0506_Click(sender As Object, e As EventArgs) Handles 別0506.Click

        Call Prs_処理Ctrl() '画面制御

        If 処理4.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            Call PriSelSet(40)
            Call Window_Open("JPRINT.aspx?P=JH", "別紙５（６）")
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙５（６）", "")
            Call Prs_状況Set() '操作状況を設定

        End If
        If 処理5.Checked = True Then
            Call Window_Open("PDF/JB50006_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' Sheet 5(7): PriSelSet 41 and PDF JB50007.
    ''' </summary>
    Protected Sub 別0507_Click(sender As Object, e As EventArgs) Handles 別0507.Click

        Call Prs_処理Ctrl() '画面制御

        If 処理4.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            Call PriSelSet(41)
            Call Window_Open("JPRINT.aspx?P=JH", "別紙５（７）")
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙５（７）", "")
            Call Prs_状況Set() '操作状況を設定

        End If
        If 処理5.Checked = True Then
            Call Window_Open("PDF/JB50007_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' Sheet 5(8): PriSelSet 42 and PDF JB50008.
    ''' </summary>
    Protected Sub 別0508_Click(sender As Object, e As EventArgs) Handles 別0508.Click

        Call Prs_処理Ctrl() '画面制御

        If 処理4.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            Call PriSelSet(42)
            Call Window_Open("JPRINT.aspx?P=JH", "別紙５（８）")
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙５（８）", "")
            Call Prs_状況Set() '操作状況を設定

        End If
        If 処理5.Checked = True Then
            Call Window_Open("PDF/JB50008_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' Sheet 5(9): PriSelSet 43, the highest literal selection number in this group.
    ''' </summary>
    Protected Sub 別0509_Click(sender As Object, e As EventArgs) Handles 別0509.Click

        Call Prs_処理Ctrl() '画面制御

        If 処理4.Checked = True Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            Call PriSelSet(43)
            Call Window_Open("JPRINT.aspx?P=JH", "別紙５（９）")
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙５（９）", "")
            Call Prs_状況Set() '操作状況を設定

        End If
        If 処理5.Checked = True Then
            ' With gﾈﾝﾄﾞ in 2024, for example, this opens PDF/JB50009_2024.pdf under the title
            ' 計算式表示, which every formula branch here passes.
            Call Window_Open("PDF/JB50009_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
End Class
