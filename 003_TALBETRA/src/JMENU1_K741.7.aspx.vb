' Handles the buttons of a menu page for the 様式７－４ forms (１－６) to (１－１０) and their 附表 (F)
' variants, plus help, two settings screens and batch printing. Each form button first calls
' Prs_処理Ctrl with a form key, such as "7416" or "741A", then acts on whichever processing
' checkboxes are checked: 処理2 recomputes through mae and then kou and redirects to a result page,
' 処理4 prints, 処理5 sets up a CSV export, and 処理6 opens a formula PDF for the year of gﾈﾝﾄﾞ. The F
' handlers run a 36-step pre-process and a two-part update, and prepare data through pt before
' printing or CSV. The page's gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ values are copied into kou
' and pt before their calls.
Partial Public Class JMENU1_K741
    Inherits System.Web.UI.Page

    '---------------------------------------------
#Region "様式７－４（１－６）"
    Protected Sub 様070416_Click(sender As Object, e As System.EventArgs) Handles 様070416.Click    '成り行き
        ' Receives the same key that every later call in this handler gets, so keep them in step
        ' when copying a handler for a new form.
        Prs_処理Ctrl("7416")
        ' The Response.Redirect at the end of this block ends the request, so when 処理2 is checked
        ' the print, CSV and PDF blocks below never run, whatever else is checked.
        If 処理2.Checked Then   '前処理
            ' When gLock is not 0, the recompute is skipped but the redirect below still happens.
            If gLock = 0 Then        '計算実行時

                '前処理
                mae.Open()
                ' Finally closes mae even if JIS前07 throws. The exception then leaves the handler,
                ' so the kou update and the redirect are skipped after a failed pre-process.
                Try
                ' Plain forms make a single pre-process call with "JISY08K7" and a step argument
                ' of 0, unlike the F handlers' 36-step loop.
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7416", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                '更新処理
                kou.Open()
                Try
                ' kou's own year and number fields are filled from the page values after Open and
                ' before the update, because J070411更 itself takes only the step and the form key.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070411更(0, "7416")
                Finally
                kou.Close()
                End Try
            End If

            ' Plain forms go to J070411画.aspx, while the F handlers go to J070411F画.aspx.
            Response.Redirect("J070411画.aspx")
        End If
        ' The option blocks are separate Ifs, so several checked options all act on one click, in
        ' the order print, CSV, PDF.
        If 処理4.Checked Then
            ' Each form passes its own selection number to PriSelSet before printing (127 here).
            ' 一括処理 uses 999 or 0 instead.
            PriSelSet(127)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－６）")
            ' JS印 takes identical arguments in every form handler here. Between forms, only the
            ' preceding PriSelSet number and the window title differ.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－６）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then   '実績入力データＣＳＶ
            ' The CSV key and file name follow the form key. The F handlers add F1 to the key and
            ' 附 to the file name.
            CSVFILE_NAME_SET(Mn.複保F, "JY070416", "様式７－４（１－６）", "実様7-4(1-6).csv")
        End If
        If 処理6.Checked Then
            ' Every plain handler opens the same J0704011_ PDF for the four-digit year of gﾈﾝﾄﾞ,
            ' whatever the form key. The F handlers open J0704011F_ instead.
            Window_Open("PDF/J0704011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' F variant for key "7417". It differs from the plain handler in its 37-call pre-process, its
    ''' two-part update, its result page, and the pt preparation it runs before output.
    ''' </summary>
    Protected Sub 様070417F_Click(sender As Object, e As System.EventArgs) Handles 様070417F.Click
        ' s serves only as the step counter for the pre-process loop.
        Dim s As Integer = 0
        Prs_処理Ctrl("7417")
        If 処理2.Checked Then   '前処理
            If gLock = 0 Then        '計算実行時

                '前処理
                mae.Open()
                Try
                ' JIS前07 is called with "JISY08KF741" once for each s from 1 to 36, then once with
                ' "JISY08KF742" and step 0. All 37 calls share one mae Open/Close, and an
                ' exception at any step stops the loop and skips the update.
                For s = 1 To 36
                    mae.JIS前07("JISY08KF741", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "7417", Mn.複保F, StHcd組, 887)
                Next

                mae.JIS前07("JISY08KF742", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7417", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                '更新処理
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' F更1 runs before F更2 with the same arguments. If F更1 throws, F更2 is skipped and
                ' kou is still closed.
                kou.J070411F更1(0, "7417")
                kou.J070411F更2(0, "7417")
                Finally
                kou.Close()
                End Try
            End If

            Response.Redirect("J070411F画.aspx")
        End If
        ' Preparation runs once when either print or CSV is checked, so checking both does not
        ' repeat it.
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            ' Besides the fields kou gets, pt also receives gﾈﾝｹﾞﾂ and gdiv. All are set after
            ' Open and before the FS calls.
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' FS1 to FS4 take Mn.複保F and the key, while FS5 to FS8 take only the key. They run
                ' in sequence, and the first exception stops the rest.
                pt.J070411FS1(Mn.複保F, "7417")
                pt.J070411FS2(Mn.複保F, "7417")
                pt.J070411FS3(Mn.複保F, "7417")
                pt.J070411FS4(Mn.複保F, "7417")
                pt.J070411FS5("7417")
                pt.J070411FS6("7417")
                pt.J070411FS7("7417")
                pt.J070411FS8("7417")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－４（１－７）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked Then
            ' The F form uses 226 here, and the plain 7417 handler uses 227. The numbers cannot be
            ' derived from the key.
            PriSelSet(226)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－７）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－７）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then   '実績入力データＣＳＶ
            ' The CSV runs only after the pt preparation above has succeeded.
            CSVFILE_NAME_SET(Mn.複保F, "JY070417F1", "様式７－４（１－７）附表", "実様7-4(1-7)附.csv")
        End If
        If 処理6.Checked Then
            ' One F-formula PDF per year is shared by every F handler.
            Window_Open("PDF/J0704011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the 7416 handler, with key "7417", selection 227, and the (１－７) titles and CSV
    ''' names.
    ''' </summary>
    Protected Sub 様070417_Click(sender As Object, e As System.EventArgs) Handles 様070417.Click    '成り行き
        Prs_処理Ctrl("7417")
        If 処理2.Checked Then   '前処理
            If gLock = 0 Then        '計算実行時

                '前処理
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7417", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                '更新処理
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070411更(0, "7417")
                Finally
                kou.Close()
                End Try
            End If

            Response.Redirect("J070411画.aspx")
        End If
        If 処理4.Checked Then
            ' This is the plain (１－７) number, paired with 226 on the F button.
            PriSelSet(227)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－７）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－７）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then   '実績入力データＣＳＶ
            CSVFILE_NAME_SET(Mn.複保F, "JY070417", "様式７－４（１－７）", "実様7-4(1-7).csv")
        End If
        If 処理6.Checked Then
            Window_Open("PDF/J0704011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the 7417 F handler, with key "7418" and selection 228.
    ''' </summary>
    Protected Sub 様070418F_Click(sender As Object, e As System.EventArgs) Handles 様070418F.Click
        Dim s As Integer = 0
        Prs_処理Ctrl("7418")
        If 処理2.Checked Then   '前処理
            If gLock = 0 Then        '計算実行時

                '前処理
                mae.Open()
                Try
                ' Same 36-step loop followed by the single step-0 call as the other F handlers,
                ' keyed "7418".
                For s = 1 To 36
                    mae.JIS前07("JISY08KF741", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "7418", Mn.複保F, StHcd組, 887)
                Next

                mae.JIS前07("JISY08KF742", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7418", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                '更新処理
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070411F更1(0, "7418")
                kou.J070411F更2(0, "7418")
                Finally
                kou.Close()
                End Try
            End If

            Response.Redirect("J070411F画.aspx")
        End If
        ' Preparation here uses key "7418", so a failure is reported under the (１－８)附表 title.
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J070411FS1(Mn.複保F, "7418")
                pt.J070411FS2(Mn.複保F, "7418")
                pt.J070411FS3(Mn.複保F, "7418")
                pt.J070411FS4(Mn.複保F, "7418")
                pt.J070411FS5("7418")
                pt.J070411FS6("7418")
                pt.J070411FS7("7418")
                pt.J070411FS8("7418")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－４（１－８）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked Then
            PriSelSet(228)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－８）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－８）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then   '実績入力データＣＳＶ
            CSVFILE_NAME_SET(Mn.複保F, "JY070418F1", "様式７－４（１－８）附表", "実様7-4(1-8)附.csv")
        End If
        If 処理6.Checked Then
            Window_Open("PDF/J0704011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the other plain handlers, with key "7418" and selection 229.
    ''' </summary>
    Protected Sub 様070418_Click(sender As Object, e As System.EventArgs) Handles 様070418.Click    '成り行き
        Prs_処理Ctrl("7418")
        If 処理2.Checked Then   '前処理
            If gLock = 0 Then        '計算実行時

                '前処理
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7418", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                '更新処理
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070411更(0, "7418")
                Finally
                kou.Close()
                End Try
            End If

            Response.Redirect("J070411画.aspx")
        End If
        If 処理4.Checked Then
            PriSelSet(229)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－８）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－８）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then   '実績入力データＣＳＶ
            CSVFILE_NAME_SET(Mn.複保F, "JY070418", "様式７－４（１－８）", "実様7-4(1-8).csv")
        End If
        If 処理6.Checked Then
            Window_Open("PDF/J0704011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' F handler for key "7419", with selection 230 and (１－９) titles.
    ''' </summary>
    Protected Sub 様070419F_Click(sender As Object, e As System.EventArgs) Handles 様070419F.Click
        Dim s As Integer = 0
        Prs_処理Ctrl("7419")
        If 処理2.Checked Then   '前処理
            If gLock = 0 Then        '計算実行時

                '前処理
                mae.Open()
                Try
                For s = 1 To 36
                    mae.JIS前07("JISY08KF741", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "7419", Mn.複保F, StHcd組, 887)
                Next

                mae.JIS前07("JISY08KF742", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7419", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                '更新処理
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070411F更1(0, "7419")
                kou.J070411F更2(0, "7419")
                Finally
                kou.Close()
                End Try
            End If

            Response.Redirect("J070411F画.aspx")
        End If
        ' Only pt's output for key "7419" is prepared here. The 処理6 PDF below does not depend on
        ' it, yet it is skipped if this preparation fails.
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J070411FS1(Mn.複保F, "7419")
                pt.J070411FS2(Mn.複保F, "7419")
                pt.J070411FS3(Mn.複保F, "7419")
                pt.J070411FS4(Mn.複保F, "7419")
                pt.J070411FS5("7419")
                pt.J070411FS6("7419")
                pt.J070411FS7("7419")
                pt.J070411FS8("7419")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－４（１－９）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked Then
            PriSelSet(230)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－９）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－９）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then   '実績入力データＣＳＶ
            CSVFILE_NAME_SET(Mn.複保F, "JY070419F1", "様式７－４（１－９）附表", "実様7-4(1-9)附.csv")
        End If
        If 処理6.Checked Then
            Window_Open("PDF/J0704011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Plain handler for key "7419", with selection 231.
    ''' </summary>
    Protected Sub 様070419_Click(sender As Object, e As System.EventArgs) Handles 様070419.Click    '成り行き
        Prs_処理Ctrl("7419")
        If 処理2.Checked Then   '前処理
            If gLock = 0 Then        '計算実行時

                '前処理
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7419", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                '更新処理
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070411更(0, "7419")
                Finally
                kou.Close()
                End Try
            End If

            Response.Redirect("J070411画.aspx")
        End If
        If 処理4.Checked Then
            PriSelSet(231)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－９）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－９）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then   '実績入力データＣＳＶ
            CSVFILE_NAME_SET(Mn.複保F, "JY070419", "様式７－４（１－９）", "実様7-4(1-9).csv")
        End If
        If 処理6.Checked Then
            Window_Open("PDF/J0704011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' F handler for key "741A". Its selection number 249 does not continue the 226 to 231 run.
    ''' </summary>
    Protected Sub 様07041AF_Click(sender As Object, e As System.EventArgs) Handles 様07041AF.Click
        Dim s As Integer = 0
        Prs_処理Ctrl("741A")
        If 処理2.Checked Then   '前処理
            If gLock = 0 Then        '計算実行時

                '前処理
                mae.Open()
                Try
                ' The loop and the closing step-0 call are unchanged from the other F handlers,
                ' with only the key differing.
                For s = 1 To 36
                    mae.JIS前07("JISY08KF741", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "741A", Mn.複保F, StHcd組, 887)
                Next

                mae.JIS前07("JISY08KF742", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "741A", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                '更新処理
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070411F更1(0, "741A")
                kou.J070411F更2(0, "741A")
                Finally
                kou.Close()
                End Try
            End If

            Response.Redirect("J070411F画.aspx")
        End If
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J070411FS1(Mn.複保F, "741A")
                pt.J070411FS2(Mn.複保F, "741A")
                pt.J070411FS3(Mn.複保F, "741A")
                pt.J070411FS4(Mn.複保F, "741A")
                pt.J070411FS5("741A")
                pt.J070411FS6("741A")
                pt.J070411FS7("741A")
                pt.J070411FS8("741A")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－４（１－１０）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked Then
            PriSelSet(249)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－１０）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－１０）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then   '実績入力データＣＳＶ
            ' Key suffix A appears as (1-10) in the titles and file names.
            CSVFILE_NAME_SET(Mn.複保F, "JY07041AF1", "様式７－４（１－１０）附表", "実様7-4(1-10)附.csv")
        End If
        If 処理6.Checked Then
            Window_Open("PDF/J0704011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Plain handler for key "741A", with selection 250.
    ''' </summary>
    Protected Sub 様07041A_Click(sender As Object, e As System.EventArgs) Handles 様07041A.Click    '成り行き
        Prs_処理Ctrl("741A")
        If 処理2.Checked Then   '前処理
            If gLock = 0 Then        '計算実行時

                '前処理
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "741A", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                '更新処理
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070411更(0, "741A")
                Finally
                kou.Close()
                End Try
            End If

            Response.Redirect("J070411画.aspx")
        End If
        If 処理4.Checked Then
            ' Paired with 249 on the F button for the same key.
            PriSelSet(250)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－１０）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－１０）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then   '実績入力データＣＳＶ
            CSVFILE_NAME_SET(Mn.複保F, "JY07041A", "様式７－４（１－１０）", "実様7-4(1-10).csv")
        End If
        If 処理6.Checked Then
            Window_Open("PDF/J0704011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
#End Region

    Protected Sub ヘルプ_Click(sender As Object, e As System.EventArgs) Handles ヘルプ.Click    'ヘルプ表示
        ' The help PDF is chosen by year only, not by which form was clicked.
        Window_Open("PDF/HELP_KJ1_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "ヘルプ")
    End Sub
    Protected Sub 事業名設定_Click(sender As Object, e As System.EventArgs) Handles 事業名設定.Click    '附表名称設定
        ' Called with an empty key, because no form is involved.
        Prs_処理Ctrl("")

        ' gmenu names this page and gmenu1 names JMENU1.aspx. gmenu2 and gmenu3 are set to empty
        ' strings.
        pm.gmenu = "JMENU1_K741.aspx"
        pm.gmenu1 = "JMENU1.aspx"
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        ' Session state outlives the redirect, so pm stored under "Param" is available to the next
        ' request.
        Session("Param") = pm
        Response.Redirect("附表設定J.aspx")
    End Sub
    Protected Sub 複数保険者設定_Click(sender As Object, e As System.EventArgs) Handles 複数保険者設定.Click     '複数選択
        Prs_処理Ctrl("")

        pm.gmenu = "JMENU1_K741.aspx"
        pm.gmenu1 = "JMENU1.aspx"
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        Session("Param") = pm

        ' 再設F is set to 1 on Mn, and Mn is then written back under "JMENU1" before the redirect,
        ' so the next request sees the flag.
        Mn.再設F = 1
        Session("JMENU1") = Mn
        Response.Redirect("複数選択.aspx")
    End Sub
    Protected Sub 一括処理_Click(sender As Object, e As System.EventArgs) Handles 一括処理.Click    '一括処理
        Prs_処理Ctrl("")
        ' Only printing is handled here. Other checked options do nothing for this button.
        If 処理4.Checked Then                   '印刷処理
            ' When SelStatus returns true, PriSelSet gets 999 and the log says 選択. Otherwise it
            ' gets 0 and the log says 一括.
            If SelStatus() Then     '<<選択状態をチェック
                PriSelSet(999)
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理（選択）", "")
            Else
                PriSelSet(0)
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理（一括）", "")
            End If
            Window_Open("JPRINT.aspx?P=J", "一括印刷")
            ' Unlike the form handlers, JS印 receives 1 in the place where they pass StHcd組.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)

            ' Prs_状況Set is reached only on the print path, the same as in the form handlers.
            Prs_状況Set()
        End If
    End Sub
End Class
