' Click handlers for the report forms whose titles run from 様式７－４（１－４） to （１－８）: F-suffixed
' handlers, whose titles carry 附表, cover codes 7414 to 7418, and plain handlers cover 7414 to
' 7417. Each handler passes its four-digit code to Prs_処理Ctrl and then tests the 処理2, 処理4, 処理5 and
' 処理6 checkboxes in that fixed order with separate Ifs, so one click can run several steps. 処理2
' runs mae then kou (only while gLock is 0) and redirects, which ends the request. F handlers
' stage data through pt's eight steps before printing or CSV output, while plain handlers print or
' export directly. Page state (gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, gdiv, Mn.複保F, StHcd組)
' is read at click time and handed to mae, kou, pt and jan.
Partial Public Class JMENU2_K741
    Inherits System.Web.UI.Page

    Protected Sub 様070414F_Click(sender As Object, e As EventArgs) Handles 様070414F.Click
        ' i is used only by the 36-pass JIS前07 loop under 処理2.
        Dim i As Integer = 0

        ' Runs before any checkbox test, with the same code "7414" that every later call in this
        ' handler receives, so the shared helpers act on this form.
        Prs_処理Ctrl("7414")
        If 処理2.Checked = True Then
            ' When gLock is not 0, the mae and kou calls are skipped, but the redirect below still
            ' happens.
            If gLock = 0 Then
                ' mae is opened once for all 37 JIS前07 calls and closed in Finally. There is no
                ' Catch, so a failure propagates after Close, and kou and the redirect are then
                ' skipped.
                mae.Open()
                Try
                ' Calls JISY08KF741 once for each i from 1 to 36. Then JISY08KF742 is called once
                ' with 0, so mae makes 37 calls in total, in that order.
                For i = 1 To 36
                    mae.JIS前07("JISY08KF741", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7414", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF742", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7414", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                ' kou is opened only after mae has been closed, so its updates follow every
                ' completed mae call.
                kou.Open()
                Try
                ' These three fields must be assigned before 更1 and 更2, because those calls
                ' receive only 0 and the form code as arguments.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' 更1 runs before 更2. If 更1 throws, 更2 is skipped and kou is still closed in
                ' Finally.
                kou.J070411F更1(0, "7414")
                kou.J070411F更2(0, "7414")
                Finally
                kou.Close()
                End Try
            End If
            ' Response.Redirect with one argument ends the response, so when 処理2 is checked none
            ' of the staging, print, CSV or PDF steps below run in this request.
            Response.Redirect("J070411F画.aspx")
        End If
        ' Staging runs once when either 処理4 or 処理5 is checked, so checking both prints and exports
        ' from the same staged data.
        If 処理4.Checked = True Or 処理5.Checked = True Then
            ' pt's year, month, prefecture, insurer and gdiv fields are set before the eight
            ' steps, which receive only Mn.複保F and the code as arguments.
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            ' A failure in any of the eight staging steps is shown as a message and ends the
            ' handler. pt is closed in Finally either way, and the print or CSV step below then does
            ' not run.
            Try
                ' S1 to S4 take Mn.複保F and the code, while S5 to S8 take the code alone. They run
                ' strictly in order, and the first one that throws stops the rest.
                pt.J070411FS1(Mn.複保F, "7414")
                pt.J070411FS2(Mn.複保F, "7414")
                pt.J070411FS3(Mn.複保F, "7414")
                pt.J070411FS4(Mn.複保F, "7414")
                pt.J070411FS5("7414")
                pt.J070411FS6("7414")
                pt.J070411FS7("7414")
                pt.J070411FS8("7414")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－４（１－４）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then       '実行
            ' Print path: PriSelSet receives 122, a number that differs per handler (plain 7414
            ' uses 123). JPRINT.aspx is opened next, then JS印 and the log entry run, and Prs_状況Set
            ' runs last.
            PriSelSet(122)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－４）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            ' gﾈﾝﾄﾞ fills two argument positions, followed by the HNM.Text value and the form
            ' title for this print.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－４）附表", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then       'CSV作成
            ' Runs after the staging above. The id JY070414F1 and the file name 実様7-4(1-4)附.csv
            ' are this form's CSV identity.
            CSVFILE_NAME_SET(Mn.複保F, "JY070414F1", "様式７－４（１－４）附表", "実様7-4(1-4)附.csv")
        End If

        If 処理6.Checked = True Then       '出力様式
            ' Calling ToString("yyyy") makes the file name from the four-digit year of gﾈﾝﾄﾞ.
            ' Every F handler opens this same J0704011F_ file whatever its code.
            Window_Open("PDF/J0704011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

        End If

    End Sub

    ''' <summary>
    ''' Plain 7414 handler: 処理2 makes one JIS前07 call and one kou update and then redirects to
    ''' J070411画.aspx. There is no pt staging, so 処理4 and 処理5 go straight to print and CSV.
    ''' </summary>
    Protected Sub 様070414_Click(sender As Object, e As EventArgs) Handles 様070414.Click
        Prs_処理Ctrl("7414")
        If 処理2.Checked = True Then
            ' Same gLock rule: a nonzero value skips mae and kou, but the redirect still runs.
            If gLock = 0 Then
                mae.Open()
                Try
                ' A single JISY08K7 call with 0 takes the place of the 36-pass loop used by the F
                ' handlers.
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7414", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Needs the three kou fields set just above. J070411更 is the only kou update in
                ' plain handlers.
                kou.J070411更(0, "7414")
                Finally
                kou.Close()
                End Try
            End If
            ' Ends the request, as in the F handler, so the print, CSV and PDF steps never follow
            ' a checked 処理2.
            Response.Redirect("J070411画.aspx")
        End If

        If 処理4.Checked = True Then       '実行
            ' 123 marks plain 7414, next to 122 for its F variant.
            PriSelSet(123)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－４）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－４）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then       'CSV作成
            ' The CSV id is JY070414, without the F1 suffix, and the title and file name carry no
            ' 附表.
            CSVFILE_NAME_SET(Mn.複保F, "JY070414", "様式７－４（１－４）", "実様7-4(1-4).csv")
        End If

        If 処理6.Checked = True Then       '出力様式
            ' Plain handlers open J0704011_ with the year of gﾈﾝﾄﾞ, not the F file.
            Window_Open("PDF/J0704011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Same flow as the 7414 F handler with code "7415". It uses the same mae tables, kou updates,
    ''' redirect page and PDF, and differs only in the code, the titles, the print number 124 and
    ''' the CSV id.
    ''' </summary>
    Protected Sub 様070415F_Click(sender As Object, e As EventArgs) Handles 様070415F.Click
        Dim i As Integer = 0

        Prs_処理Ctrl("7415")
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                For i = 1 To 36
                    ' The table names match the 7414 handler. Only the code argument "7415"
                    ' changes what mae works on.
                    mae.JIS前07("JISY08KF741", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7415", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF742", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7415", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070411F更1(0, "7415")
                kou.J070411F更2(0, "7415")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070411F画.aspx")
        End If
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            ' Behaves like the commented Try in the 7414 F handler. A failure shows the
            ' 様式７－４（１－５）附表 message and skips print and CSV.
            Try
                pt.J070411FS1(Mn.複保F, "7415")
                pt.J070411FS2(Mn.複保F, "7415")
                pt.J070411FS3(Mn.複保F, "7415")
                pt.J070411FS4(Mn.複保F, "7415")
                pt.J070411FS5("7415")
                pt.J070411FS6("7415")
                pt.J070411FS7("7415")
                pt.J070411FS8("7415")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－４（１－５）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then       '実行
            ' 124 belongs to the 7415 附表 print.
            PriSelSet(124)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－５）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－５）附表", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then       'CSV作成
            ' The CSV id is JY070415F1. Staging for "7415" has already run if 処理5 reached here.
            CSVFILE_NAME_SET(Mn.複保F, "JY070415F1", "様式７－４（１－５）附表", "実様7-4(1-5)附.csv")
        End If

        If 処理6.Checked = True Then       '出力様式
            Window_Open("PDF/J0704011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Plain 7415 handler, mirroring plain 7414 with code "7415", print number 125 and CSV id
    ''' JY070415.
    ''' </summary>
    Protected Sub 様070415_Click(sender As Object, e As EventArgs) Handles 様070415.Click
        Prs_処理Ctrl("7415")
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' The single JISY08K7 call with 0, now scoped by "7415".
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7415", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070411更(0, "7415")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070411画.aspx")
        End If

        If 処理4.Checked = True Then       '実行
            ' 125 belongs to the plain 7415 print.
            PriSelSet(125)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－５）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－５）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then       'CSV作成
            CSVFILE_NAME_SET(Mn.複保F, "JY070415", "様式７－４（１－５）", "実様7-4(1-5).csv")
        End If

        If 処理6.Checked = True Then       '出力様式
            Window_Open("PDF/J0704011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' 7416 F handler. The flow matches 7414 F with code "7416", print number 126 and CSV id
    ''' JY070416F1.
    ''' </summary>
    Protected Sub 様070416F_Click(sender As Object, e As EventArgs) Handles 様070416F.Click
        Dim i As Integer = 0

        Prs_処理Ctrl("7416")
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                For i = 1 To 36
                    ' The 36-pass loop followed by the JISY08KF742 call, all scoped by "7416".
                    mae.JIS前07("JISY08KF741", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7416", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF742", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7416", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070411F更1(0, "7416")
                kou.J070411F更2(0, "7416")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070411F画.aspx")
        End If
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            ' A failure in any of the eight pt steps shows the （１－６）附表 message and exits before
            ' print or CSV, and pt is still closed.
            Try
                pt.J070411FS1(Mn.複保F, "7416")
                pt.J070411FS2(Mn.複保F, "7416")
                pt.J070411FS3(Mn.複保F, "7416")
                pt.J070411FS4(Mn.複保F, "7416")
                pt.J070411FS5("7416")
                pt.J070411FS6("7416")
                pt.J070411FS7("7416")
                pt.J070411FS8("7416")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－４（１－６）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then       '実行
            ' 126 belongs to the 7416 附表 print.
            PriSelSet(126)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－６）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－６）附表", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then       'CSV作成
            CSVFILE_NAME_SET(Mn.複保F, "JY070416F1", "様式７－４（１－６）附表", "実様7-4(1-6)附.csv")
        End If

        If 処理6.Checked = True Then       '出力様式
            ' Same J0704011F_ year file as the other F handlers.
            Window_Open("PDF/J0704011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Plain 7416 handler, with print number 127 and CSV id JY070416.
    ''' </summary>
    Protected Sub 様070416_Click(sender As Object, e As EventArgs) Handles 様070416.Click
        Prs_処理Ctrl("7416")
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7416", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070411更(0, "7416")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070411画.aspx")
        End If

        If 処理4.Checked = True Then       '実行
            ' 127 belongs to the plain 7416 print.
            PriSelSet(127)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－６）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－６）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then       'CSV作成
            CSVFILE_NAME_SET(Mn.複保F, "JY070416", "様式７－４（１－６）", "実様7-4(1-6).csv")
        End If

        If 処理6.Checked = True Then       '出力様式
            Window_Open("PDF/J0704011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' 7417 F handler. The flow matches 7414 F with code "7417", and its print number is 226, not
    ''' 128.
    ''' </summary>
    Protected Sub 様070417F_Click(sender As Object, e As EventArgs) Handles 様070417F.Click
        Dim i As Integer = 0

        Prs_処理Ctrl("7417")
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' 36 indexed JISY08KF741 calls, then one JISY08KF742 call with 0, for "7417".
                For i = 1 To 36
                    mae.JIS前07("JISY08KF741", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7417", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF742", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7417", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070411F更1(0, "7417")
                kou.J070411F更2(0, "7417")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070411F画.aspx")
        End If

        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            ' A failure stops the remaining pt steps, shows the （１－７）附表 message and exits, and pt
            ' is closed in Finally.
            Try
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

        If 処理4.Checked = True Then       '実行
            ' 226 belongs to the 7417 附表 print.
            PriSelSet(226)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－７）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－７）附表", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then       'CSV作成
            CSVFILE_NAME_SET(Mn.複保F, "JY070417F1", "様式７－４（１－７）附表", "実様7-4(1-7)附.csv")
        End If

        If 処理6.Checked = True Then       '出力様式
            Window_Open("PDF/J0704011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Plain 7417 handler, with print number 227 and CSV id JY070417.
    ''' </summary>
    Protected Sub 様070417_Click(sender As Object, e As EventArgs) Handles 様070417.Click
        Prs_処理Ctrl("7417")
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7417", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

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

        If 処理4.Checked = True Then       '実行
            ' 227 belongs to the plain 7417 print.
            PriSelSet(227)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－７）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－７）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then       'CSV作成
            CSVFILE_NAME_SET(Mn.複保F, "JY070417", "様式７－４（１－７）", "実様7-4(1-7).csv")
        End If

        If 処理6.Checked = True Then       '出力様式
            Window_Open("PDF/J0704011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' 7418 F handler, the same flow with code "7418", print number 228 and CSV id JY070418F1.
    ''' </summary>
    Protected Sub 様070418F_Click(sender As Object, e As EventArgs) Handles 様070418F.Click
        Dim i As Integer = 0

        Prs_処理Ctrl("7418")
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' For "7418" the 36-pass loop and the final 0 call run inside a single mae
                ' Open/Close.
                For i = 1 To 36
                    mae.JIS前07("JISY08KF741", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7418", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF742", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7418", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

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
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            ' A failure stops staging, shows the （１－８）附表 message and skips print and CSV.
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

        If 処理4.Checked = True Then       '実行
            ' 228 belongs to the 7418 附表 print.
            PriSelSet(228)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－８）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－８）附表", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then       'CSV作成
            CSVFILE_NAME_SET(Mn.複保F, "JY070418F1", "様式７－４（１－８）附表", "実様7-4(1-8)附.csv")
        End If

        If 処理6.Checked = True Then       '出力様式
            ' Opens the shared J0704011F_ year file like every F handler.
            Window_Open("PDF/J0704011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
End Class
