' Click handlers for forms 7-3 (1-6) through 7-3 (1-10), each in a main version and an appendix
' (附表) version, plus navigation and batch-print buttons. Each form handler reads the 処理2, 処理4, 処理5
' and 処理6 checkboxes and runs, in that order, aggregation followed by a redirect, printing, CSV
' naming and opening a formula PDF. Every call receives the same page-level state: gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F and StHcd組, together with a four-character form code that
' must match across all calls in one handler. mae, kou and pt are each opened, used and closed
' inside Try/Finally, and never two at once. The settings buttons store session values before
' redirecting, because the redirect ends the request.
Imports System.Data.SqlClient

Partial Public Class JMENU1_K731
    Inherits System.Web.UI.Page

    '---------------------------------------------------------------------
    '   様式７－３（１－６）印刷
    '---------------------------------------------------------------------
    Protected Sub 様070316_Click(sender As Object, e As EventArgs) Handles 様070316.Click
        ' Prs_処理Ctrl receives the same form code ("7316") that every later call in this handler
        ' uses, so a changed code must be changed in all of them together.
        Prs_処理Ctrl("7316")
        '集計処理
        If 処理2.Checked = True Then
            ' Aggregation runs only when gLock is 0. Otherwise both update steps are skipped, but
            ' the redirect below still happens, so a locked user who ticks 処理2 only changes page.
            If gLock = 0 Then '権限あり
                mae.Open()
                Try
                ' If JIS前07 throws, Finally still closes mae. The exception then propagates, so
                ' the kou update and the redirect do not run.
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7316", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                ' kou is opened only after mae has been closed. Its three key fields are copied in
                ' first because J070311更 receives only an index and the form code.
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070311更(0, "7316")
                Finally
                kou.Close()
                End Try
            End If
            ' Response.Redirect ends the current response by default. Whenever 処理2 is checked, the
            ' print, CSV and PDF branches below are never reached, even if their boxes are also
            ' ticked.
            Response.Redirect("J070311画.aspx")
        End If
        '印刷処理
        If 処理4.Checked = True Then
            ' The PriSelSet argument differs for each form and appendix (91 here). It is set
            ' before the print window is opened and before JS印 runs.
            Call PriSelSet(91)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－３（１－６）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            ' Only the print branch writes a log entry, with the year passed twice and the label
            ' of this form; the CSV and PDF branches do not log.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－６）", "")
            Prs_状況Set()
        End If
        ' The CSV branch does not depend on the print branch. With both boxes ticked, printing
        ' runs first and then CSVFILE_NAME_SET is called with the form-specific table name and
        ' file name.
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070316", "様式７－３（１－６）", "実様7-3(1-6).csv")
        End If
        If 処理6.Checked = True Then
            ' The PDF path uses the four-digit year of gﾈﾝﾄﾞ. Every main-form handler opens
            ' J0703011_ and every appendix handler opens J0703011F_, so the file name never varies
            ' with the form number.
            Call Window_Open("PDF/J0703011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '---------------------------------------------------------------------
    '   様式７－３（１－７）附表印刷
    '---------------------------------------------------------------------
    Protected Sub 様070317F_Click(sender As Object, e As EventArgs) Handles 様070317F.Click
        ' i is the loop counter for the per-item aggregation calls below.
        Dim i As Integer = 0
        ' Appendix handlers share the form code of their main form ("7317"), so both buttons pass
        ' the same code to Prs_処理Ctrl.
        Prs_処理Ctrl("7317")
        '集計処理
        If 処理2.Checked = True Then
            If gLock = 0 Then '権限あり
                mae.Open()
                Try
                ' With one open mae, JIS前07 is called 36 times under "JISY08KF731" with i = 1 to
                ' 36, then once under "JISY08KF732" with 0. A failure at any i stops the loop, and
                ' Finally closes mae.
                For i = 1 To 36 '後期高齢者支援金等の０．０１を除く
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7317", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7317", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The two appendix update steps run in fixed order, 更1 then 更2, on the same open
                ' kou.
                kou.J070311F更1(0, "7317")
                kou.J070311F更2(0, "7317")
                Finally
                kou.Close()
                End Try
            End If
            ' Appendix aggregation redirects to the F screen, while the main form redirects to
            ' J070311画.aspx.
            Response.Redirect("J070311F画.aspx")
        End If
        '印刷処理
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            ' pt's key fields are set before any step runs. Unlike kou, pt also receives gﾈﾝｹﾞﾂ
            ' and gdiv.
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' Steps FS1 to FS8 run in sequence. FS1 to FS4 also take Mn.複保F and FS5 to FS8
                ' take only the form code, and a failing step stops the rest.
                pt.J070311FS1(Mn.複保F, "7317")
                pt.J070311FS2(Mn.複保F, "7317")
                pt.J070311FS3(Mn.複保F, "7317")
                pt.J070311FS4(Mn.複保F, "7317")
                pt.J070311FS5("7317")
                pt.J070311FS6("7317")
                pt.J070311FS7("7317")
                pt.J070311FS8("7317")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－３（１－７）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        ' This branch is reached only after preparation has completed without an exception, or
        ' when preparation was not needed.
        If 処理4.Checked = True Then
            Call PriSelSet(214)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－３（１－７）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－７）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            ' For the appendix the CSV table name carries the suffix F1 and the file name ends in
            ' 附.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070317F1", "様式７－３（１－７）附表", "実様7-3(1-7)附.csv")
        End If
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J0703011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '---------------------------------------------------------------------
    '   様式７－３（１－７）印刷
    '---------------------------------------------------------------------
    Protected Sub 様070317_Click(sender As Object, e As EventArgs) Handles 様070317.Click
        ' Same flow as the 1-6 handler, with code "7317" and print selection 215.
        Prs_処理Ctrl("7317")
        '集計処理
        If 処理2.Checked = True Then
            If gLock = 0 Then '権限あり
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7317", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070311更(0, "7317")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070311画.aspx")
        End If
        '印刷処理
        If 処理4.Checked = True Then
            Call PriSelSet(215)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－３（１－７）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－７）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070317", "様式７－３（１－７）", "実様7-3(1-7).csv")
        End If
        If 処理6.Checked = True Then
            ' The main form 1-7 opens the same formula PDF as 1-6, because the name depends only
            ' on the year.
            Call Window_Open("PDF/J0703011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '---------------------------------------------------------------------
    '   様式７－３（１－８）附表印刷
    '---------------------------------------------------------------------
    Protected Sub 様070318F_Click(sender As Object, e As EventArgs) Handles 様070318F.Click
        ' Same appendix flow as 1-7, with code "7318", print selection 216 and 1-8 labels.
        Dim i As Integer = 0
        Prs_処理Ctrl("7318")
        '集計処理
        If 処理2.Checked = True Then
            If gLock = 0 Then '権限あり
                mae.Open()
                Try
                For i = 1 To 36 '後期高齢者支援金等の０．０１を除く
                    ' Same 36-item pass as the 1-7 appendix. Only the form code argument differs.
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7318", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7318", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070311F更1(0, "7318")
                kou.J070311F更2(0, "7318")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070311F画.aspx")
        End If
        '印刷処理
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' The preparation steps match the 1-7 appendix, with form code "7318".
                pt.J070311FS1(Mn.複保F, "7318")
                pt.J070311FS2(Mn.複保F, "7318")
                pt.J070311FS3(Mn.複保F, "7318")
                pt.J070311FS4(Mn.複保F, "7318")
                pt.J070311FS5("7318")
                pt.J070311FS6("7318")
                pt.J070311FS7("7318")
                pt.J070311FS8("7318")
            Catch ex As Exception
                ' A failure reports under the 1-8 appendix label and skips every later output.
                JMsgBox("準備処理　様式７－３（１－８）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked = True Then
            Call PriSelSet(216)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－３（１－８）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－８）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070318F1", "様式７－３（１－８）附表", "実様7-3(1-8)附.csv")
        End If
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J0703011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '---------------------------------------------------------------------
    '   様式７－３（１－８）印刷
    '---------------------------------------------------------------------
    Protected Sub 様070318_Click(sender As Object, e As EventArgs) Handles 様070318.Click
        ' Main form 1-8 follows the 1-6 pattern with code "7318" and print selection 217.
        Prs_処理Ctrl("7318")
        '集計処理
        If 処理2.Checked = True Then
            If gLock = 0 Then '権限あり
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7318", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070311更(0, "7318")
                Finally
                kou.Close()
                End Try
            End If
            ' The redirect ends the request here as well, so the output branches below need 処理2 to
            ' be unchecked.
            Response.Redirect("J070311画.aspx")
        End If
        '印刷処理
        If 処理4.Checked = True Then
            Call PriSelSet(217)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－３（１－８）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－８）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070318", "様式７－３（１－８）", "実様7-3(1-8).csv")
        End If
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J0703011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    '---------------------------------------------------------------------
    '   様式７－３（１－９）附表印刷
    '---------------------------------------------------------------------
    Protected Sub 様070319F_Click(sender As Object, e As EventArgs) Handles 様070319F.Click
        ' Appendix 1-9 follows the same flow, with code "7319" and print selection 218.
        Dim i As Integer = 0
        Prs_処理Ctrl("7319")
        '集計処理
        If 処理2.Checked = True Then
            If gLock = 0 Then '権限あり
                mae.Open()
                Try
                For i = 1 To 36 '後期高齢者支援金等の０．０１を除く
                    ' The 36 per-item calls and the final call all pass "7319".
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7319", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7319", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070311F更1(0, "7319")
                kou.J070311F更2(0, "7319")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070311F画.aspx")
        End If
        '印刷処理
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' Preparation for appendix 1-9. If it throws, output stops.
                pt.J070311FS1(Mn.複保F, "7319")
                pt.J070311FS2(Mn.複保F, "7319")
                pt.J070311FS3(Mn.複保F, "7319")
                pt.J070311FS4(Mn.複保F, "7319")
                pt.J070311FS5("7319")
                pt.J070311FS6("7319")
                pt.J070311FS7("7319")
                pt.J070311FS8("7319")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－３（１－９）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked = True Then
            Call PriSelSet(218)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－３（１－９）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－９）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070319F1", "様式７－３（１－９）附表", "実様7-3(1-9)附.csv")
        End If
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J0703011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '---------------------------------------------------------------------
    '   様式７－３（１－９）印刷
    '---------------------------------------------------------------------
    Protected Sub 様070319_Click(sender As Object, e As EventArgs) Handles 様070319.Click
        ' Main form 1-9 uses code "7319" and print selection 219.
        Prs_処理Ctrl("7319")
        '集計処理
        If 処理2.Checked = True Then
            If gLock = 0 Then '権限あり
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7319", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070311更(0, "7319")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070311画.aspx")
        End If
        '印刷処理
        If 処理4.Checked = True Then
            Call PriSelSet(219)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－３（１－９）")
            ' JS印 receives the same arguments in every form handler; only the earlier PriSelSet
            ' value changes between forms.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－９）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070319", "様式７－３（１－９）", "実様7-3(1-9).csv")
        End If
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J0703011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    '---------------------------------------------------------------------
    '   様式７－３（１－１０）附表印刷
    '---------------------------------------------------------------------
    Protected Sub 様07031AF_Click(sender As Object, e As EventArgs) Handles 様07031AF.Click
        Dim i As Integer = 0
        ' The tenth form uses code "731A", not a two-digit suffix, and every call in this handler
        ' must use that string.
        Prs_処理Ctrl("731A")
        '集計処理
        If 処理2.Checked = True Then
            If gLock = 0 Then '権限あり
                mae.Open()
                Try
                For i = 1 To 36 '後期高齢者支援金等の０．０１を除く
                    ' The same 36-item pass with code "731A".
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "731A", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "731A", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070311F更1(0, "731A")
                kou.J070311F更2(0, "731A")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070311F画.aspx")
        End If
        '印刷処理
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' Preparation for the 1-10 appendix uses code "731A".
                pt.J070311FS1(Mn.複保F, "731A")
                pt.J070311FS2(Mn.複保F, "731A")
                pt.J070311FS3(Mn.複保F, "731A")
                pt.J070311FS4(Mn.複保F, "731A")
                pt.J070311FS5("731A")
                pt.J070311FS6("731A")
                pt.J070311FS7("731A")
                pt.J070311FS8("731A")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－３（１－１０）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked = True Then
            ' Appendix 1-10 uses print selection 245 and main form 1-10 uses 246.
            Call PriSelSet(245)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－３（１－１０）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－１０）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            ' The CSV table name for this appendix is "JY07031AF1", following the letter-coded
            ' form.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07031AF1", "様式７－３（１－１０）附表", "実様7-3(1-10)附.csv")
        End If
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J0703011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '---------------------------------------------------------------------
    '   様式７－３（１－１０）印刷
    '---------------------------------------------------------------------
    Protected Sub 様07031A_Click(sender As Object, e As EventArgs) Handles 様07031A.Click
        ' Main form 1-10 follows the 1-6 pattern with code "731A".
        Prs_処理Ctrl("731A")
        '集計処理
        If 処理2.Checked = True Then
            If gLock = 0 Then '権限あり
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "731A", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070311更(0, "731A")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070311画.aspx")
        End If
        '印刷処理
        If 処理4.Checked = True Then
            Call PriSelSet(246)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－３（１－１０）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－１０）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            ' The CSV file name writes the form as 1-10, while the table name keeps the code 31A.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07031A", "様式７－３（１－１０）", "実様7-3(1-10).csv")
        End If
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J0703011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    '---------------------------------------------------------------------
    '   ヘルプボタン処理
    '---------------------------------------------------------------------
    Protected Sub ヘルプ_Click(sender As Object, e As EventArgs) Handles ヘルプ.Click
        ' The help PDF is chosen by the year of gﾈﾝﾄﾞ alone, so each year needs its own file.
        Window_Open("PDF/HELP_KJ1_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "ヘルプ")
    End Sub


    ''' <summary>
    ''' Opens the appendix settings page. The return targets are stored in session first.
    ''' </summary>
    Protected Sub 事業名設定_Click(sender As Object, e As EventArgs) Handles 事業名設定.Click

        ' Called with an empty form code, since no form is being processed.
        Prs_処理Ctrl("")

        ' gmenu holds this page's name and gmenu1 holds JMENU1.aspx, while gmenu2 and gmenu3 are
        ' cleared so no earlier values remain.
        pm.gmenu = "JMENU1_K731.aspx"
        pm.gmenu1 = "JMENU1.aspx"
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        ' pm is stored under "Param" before the redirect, because no statement after
        ' Response.Redirect runs.
        Session("Param") = pm
        Response.Redirect("附表設定J.aspx")

    End Sub

    ''' <summary>
    ''' Opens the multiple-insurer selection page after storing the same return targets as the
    ''' settings button.
    ''' </summary>
    Protected Sub 複数保険者設定_Click(sender As Object, e As EventArgs) Handles 複数保険者設定.Click

        Prs_処理Ctrl("")

        pm.gmenu = "JMENU1_K731.aspx"
        pm.gmenu1 = "JMENU1.aspx"
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        Session("Param") = pm
        ' Only this path in this file sets Mn.再設F to 1. Mn is saved under "JMENU1" so the flag
        ' goes with it across the redirect.
        Mn.再設F = 1
        Session("JMENU1") = Mn
        Response.Redirect("複数選択.aspx")

    End Sub

    ''' <summary>
    ''' Batch print acts only on 処理4. Aggregation, CSV and PDF are not run from this button.
    ''' </summary>
    Protected Sub 一括処理_Click(sender As Object, e As EventArgs) Handles 一括処理.Click
        Dim ipos As Object

        ipos = 複保.Checked

        ' An empty code is passed because the batch spans several forms.
        Prs_処理Ctrl("")

        If 処理4.Checked = True Then
            ' When SelStatus returns True, print selection 999 is used and the log says "選択".
            ' Otherwise selection 0 is used and the log says "一括".
            If SelStatus() Then
                PriSelSet(999)
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理（選択）", "")
            Else
                PriSelSet(0)
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理（一括）", "")
            End If

            Call Window_Open("JPRINT.aspx?P=J", "一括印刷")

            ' Here JS印 receives the literal 1 where every form handler passes StHcd組. Other
            ' arguments are unchanged.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)

            ' Prs_状況Set runs after JS印, in the same order as in each form's print branch.
            Prs_状況Set()
        End If
    End Sub
End Class
