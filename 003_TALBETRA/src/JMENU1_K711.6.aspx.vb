' Drives the 様式7-1 (1-2) to (1-5) buttons, each with and without 附表, plus the (1-6) 附表 button.
' Each handler passes its four-digit form code to Prs_処理Ctrl and then acts on the 処理2, 処理4, 処理5
' and 処理6 selections. 処理2 rebuilds data through mae and kou when gLock is 0, then redirects to an
' entry page. 処理4 prints, 処理5 prepares a CSV download and 処理6 opens a per-year PDF. The 附表
' handlers run an eight-step pt preparation before printing or CSV output; the plain handlers do
' not. mae, kou and pt are each opened, used and closed in a Finally, and handlers differ only in
' the codes, numbers, labels and file names they pass.
Partial Public Class JMENU1_K711
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 様式7-1(1-2)附表
    ''' </summary>
    Protected Sub 様070112F_Click(sender As Object, e As EventArgs) Handles 様070112F.Click
        ' i exists only as the loop counter for the 60 indexed calls below; the For overwrites its
        ' initial 0.
        Dim i As Integer = 0
        ' The literal "7112" recurs in every mae, kou and pt call below, so changing the form code
        ' means changing all of them together.
        Prs_処理Ctrl("7112")

        If 処理2.Checked Then
            ' gLock = 0 gates only the rebuild; with any other value the data is left as is, but
            ' the redirect below still takes the user to the entry page.
            If gLock = 0 Then
                ' The Try has no Catch, so if a call throws, mae is still closed, but the
                ' exception leaves the handler and the kou updates and redirect do not run.
                mae.Open()
                Try
                ' Makes exactly 60 calls with "JISY08KF711", passing i = 1..60 as the index
                ' argument; the single "JISY08KF712" call follows only after all of them succeed.
                For i = 1 To 60
                    mae.JIS前07("JISY08KF711", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7112", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF712", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7112", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                ' kou is opened only after mae is closed, so the two are never open at the same
                ' time.
                kou.Open()
                Try
                ' The update calls below take only an index and the form code, so kou must be
                ' given the year and both numbers first.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The two updates run in this order, both with index 0.
                kou.J070112F更1(0, "7112")
                kou.J070112F更2(0, "7112")
                Finally
                kou.Close()
                End Try
            End If
            ' Response.Redirect(String) ends the current response, so when 処理2 is selected none of
            ' the print, CSV or PDF branches below execute.
            Response.Redirect("J070112F画.aspx")
        End If
        ' Print and CSV output both depend on this preparation, so it runs once if either is
        ' selected.
        If 処理4.Checked Or 処理5.Checked Then
            ' The context values are copied into pt before the steps because the steps themselves
            ' receive only Mn.複保F and the form code.
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            ' The eight steps run in order. The first failure skips the rest and shows its
            ' message, and the print or CSV branch below is skipped. Finally closes pt on success
            ' or failure.
            Try
                ' FS1 to FS4 also take Mn.複保F; FS5 to FS8 take only the form code.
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
        ' Tested separately from 処理5 and 処理6, so every selected option runs its block, in the
        ' order print, CSV, PDF.
        If 処理4.Checked Then
            ' The print selection number is unique to each handler, running 19 to 27 across the
            ' forms in this file.
            PriSelSet(19)
            Window_Open("JPRINT.aspx?P=J", "様式７－１（１－２）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            ' CStr turns gﾈﾝﾄﾞ into text for both year arguments; HNM.Text and the form label
            ' identify the logged print.
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式７－１（１－２）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            ' Mn.複保F is passed as a string alongside the CSV source name, the title and the
            ' download file name.
            CSVFILE_NAME_SET(CStr(Mn.複保F), "JY070112F1", "様式７－１（１－２）附表", "実様7-1(1-2)附.csv")
        End If
        ' Needs no preparation. ToString("yyyy") means gﾈﾝﾄﾞ is a date, so the file name is the
        ' prefix plus its four-digit year plus ".pdf".
        If 処理6.Checked Then
            ' PDF出力
            Window_Open("PDF/J0701012F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' 様式7-1(1-2)
    ''' </summary>
    Protected Sub 様070112_Click(sender As Object, e As EventArgs) Handles 様070112.Click
        ' The plain form has no pt preparation, a single rebuild call and a single update.
        Prs_処理Ctrl("7112")

        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' One call with "JISY08K7" and index 0 replaces the 60-plus-one calls of the 附表
                ' handler.
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7112", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' J070112更 is the only update here, with index 0.
                kou.J070112更(0, "7112")
                Finally
                kou.Close()
                End Try
            End If
            ' Redirects to J070112画.aspx rather than the 附表 entry page, and ends the response the
            ' same way.
            Response.Redirect("J070112画.aspx")
        End If
        ' Prints straight from existing data with selection number 20; there is no preparation
        ' step to fail first.
        If 処理4.Checked Then
            PriSelSet(20)
            Window_Open("JPRINT.aspx?P=J", "様式７－１（１－２）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式７－１（１－２）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            ' Source "JY070112" and file "実様7-1(1-2).csv" separate this export from the 附表 export
            ' above.
            CSVFILE_NAME_SET(CStr(Mn.複保F), "JY070112", "様式７－１（１－２）", "実様7-1(1-2).csv")
        End If
        ' Uses the J0701012_ prefix, while the 附表 handlers use J0701012F_.
        If 処理6.Checked Then
            ' PDF出力
            Window_Open("PDF/J0701012_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' 様式7-1(1-3)附表
    ''' </summary>
    Protected Sub 様070113F_Click(sender As Object, e As EventArgs) Handles 様070113F.Click
        Dim i As Integer = 0
        ' This handler follows the (1-2) 附表 handler step for step; only the code "7113", print
        ' number 21, labels and CSV names differ.
        Prs_処理Ctrl("7113")

        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                For i = 1 To 60
                    ' The template names are the same as for (1-2); the "7113" argument is what
                    ' tells the calls apart.
                    mae.JIS前07("JISY08KF711", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7113", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF712", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7113", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The same J070112F更1/更2 pair as for (1-2), distinguished only by "7113".
                kou.J070112F更1(0, "7113")
                kou.J070112F更2(0, "7113")
                Finally
                kou.Close()
                End Try
            End If
            ' Goes to the same J070112F画.aspx entry page as the (1-2) 附表 handler.
            Response.Redirect("J070112F画.aspx")
        End If
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            ' The same eight steps as in the (1-2) 附表 handler, with "7113"; on failure the message
            ' names (1-3) and the handler exits before printing.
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
        If 処理4.Checked Then
            ' Print selection 21.
            PriSelSet(21)
            Window_Open("JPRINT.aspx?P=J", "様式７－１（１－３）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式７－１（１－３）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            ' Source "JY070113F1" keeps the trailing "F1" used by every 附表 export.
            CSVFILE_NAME_SET(CStr(Mn.複保F), "JY070113F1", "様式７－１（１－３）附表", "実様7-1(1-3)附.csv")
        End If
        ' Opens the same J0701012F_ year file as the other 附表 handlers.
        If 処理6.Checked Then
            ' PDF出力
            Window_Open("PDF/J0701012F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' 様式7-1(1-3)
    ''' </summary>
    Protected Sub 様070113_Click(sender As Object, e As EventArgs) Handles 様070113.Click
        ' Same structure as the (1-2) plain handler, using "7113".
        Prs_処理Ctrl("7113")

        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Single "JISY08K7" call, distinguished from (1-2) only by "7113".
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7113", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Uses the shared J070112更 update with "7113".
                kou.J070112更(0, "7113")
                Finally
                kou.Close()
                End Try
            End If
            ' Redirects to the same J070112画.aspx page as the (1-2) plain handler.
            Response.Redirect("J070112画.aspx")
        End If
        If 処理4.Checked Then
            ' Print selection 22.
            PriSelSet(22)
            Window_Open("JPRINT.aspx?P=J", "様式７－１（１－３）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式７－１（１－３）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            ' Source "JY070113" and file "実様7-1(1-3).csv".
            CSVFILE_NAME_SET(CStr(Mn.複保F), "JY070113", "様式７－１（１－３）", "実様7-1(1-3).csv")
        End If
        ' Opens the same J0701012_ year file as the other plain handlers.
        If 処理6.Checked Then
            ' PDF出力
            Window_Open("PDF/J0701012_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' 様式7-1(1-4)附表
    ''' </summary>
    Protected Sub 様070114F_Click(sender As Object, e As EventArgs) Handles 様070114F.Click
        Dim i As Integer = 0
        ' Mirrors the (1-2) 附表 handler with "7114" and print number 23.
        Prs_処理Ctrl("7114")

        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' 60 indexed calls, then one index-0 call, as in the other 附表 handlers.
                For i = 1 To 60
                    mae.JIS前07("JISY08KF711", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7114", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF712", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7114", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070112F更1(0, "7114")
                kou.J070112F更2(0, "7114")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070112F画.aspx")
        End If
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            ' The eight steps with "7114"; any failure skips printing and CSV and closes pt.
            Try
                pt.J070112FS1(Mn.複保F, "7114")
                pt.J070112FS2(Mn.複保F, "7114")
                pt.J070112FS3(Mn.複保F, "7114")
                pt.J070112FS4(Mn.複保F, "7114")
                pt.J070112FS5("7114")
                pt.J070112FS6("7114")
                pt.J070112FS7("7114")
                pt.J070112FS8("7114")
            Catch ex As Exception
                ' The message title names (1-4) 附表 so the failing form can be identified.
                JMsgBox("準備処理　様式７－１（１－４）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked Then
            ' Print selection 23.
            PriSelSet(23)
            Window_Open("JPRINT.aspx?P=J", "様式７－１（１－４）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式７－１（１－４）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            ' Source "JY070114F1" and file "実様7-1(1-4)附.csv".
            CSVFILE_NAME_SET(CStr(Mn.複保F), "JY070114F1", "様式７－１（１－４）附表", "実様7-1(1-4)附.csv")
        End If
        If 処理6.Checked Then
            ' PDF出力
            Window_Open("PDF/J0701012F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' 様式7-1(1-4)
    ''' </summary>
    Protected Sub 様070114_Click(sender As Object, e As EventArgs) Handles 様070114.Click
        ' Mirrors the other plain handlers with "7114" and print number 24.
        Prs_処理Ctrl("7114")

        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Single index-0 rebuild call for (1-4).
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7114", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070112更(0, "7114")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070112画.aspx")
        End If
        If 処理4.Checked Then
            ' Print selection 24.
            PriSelSet(24)
            Window_Open("JPRINT.aspx?P=J", "様式７－１（１－４）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式７－１（１－４）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            ' Source "JY070114" and file "実様7-1(1-4).csv".
            CSVFILE_NAME_SET(CStr(Mn.複保F), "JY070114", "様式７－１（１－４）", "実様7-1(1-4).csv")
        End If
        If 処理6.Checked Then
            ' PDF出力
            Window_Open("PDF/J0701012_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' 様式7-1(1-5)附表
    ''' </summary>
    Protected Sub 様070115F_Click(sender As Object, e As EventArgs) Handles 様070115F.Click
        Dim i As Integer = 0
        ' Mirrors the (1-2) 附表 handler with "7115" and print number 25.
        Prs_処理Ctrl("7115")

        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' 60 indexed calls with "7115", followed by the single index-0 call.
                For i = 1 To 60
                    mae.JIS前07("JISY08KF711", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7115", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF712", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7115", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070112F更1(0, "7115")
                kou.J070112F更2(0, "7115")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070112F画.aspx")
        End If
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            ' The eight steps with "7115"; pt is closed whether they succeed or not.
            Try
                pt.J070112FS1(Mn.複保F, "7115")
                pt.J070112FS2(Mn.複保F, "7115")
                pt.J070112FS3(Mn.複保F, "7115")
                pt.J070112FS4(Mn.複保F, "7115")
                pt.J070112FS5("7115")
                pt.J070112FS6("7115")
                pt.J070112FS7("7115")
                pt.J070112FS8("7115")
            Catch ex As Exception
                ' The handler ends here on failure, so a partial preparation is never printed or
                ' exported.
                JMsgBox("準備処理　様式７－１（１－５）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked Then
            ' Print selection 25.
            PriSelSet(25)
            Window_Open("JPRINT.aspx?P=J", "様式７－１（１－５）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式７－１（１－５）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            ' Source "JY070115F1" and file "実様7-1(1-5)附.csv".
            CSVFILE_NAME_SET(CStr(Mn.複保F), "JY070115F1", "様式７－１（１－５）附表", "実様7-1(1-5)附.csv")
        End If
        If 処理6.Checked Then
            ' PDF出力
            Window_Open("PDF/J0701012F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' 様式7-1(1-5)
    ''' </summary>
    Protected Sub 様070115_Click(sender As Object, e As EventArgs) Handles 様070115.Click
        ' Mirrors the other plain handlers with "7115" and print number 26.
        Prs_処理Ctrl("7115")

        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Single index-0 rebuild call for (1-5).
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7115", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070112更(0, "7115")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070112画.aspx")
        End If
        If 処理4.Checked Then
            ' Print selection 26.
            PriSelSet(26)
            Window_Open("JPRINT.aspx?P=J", "様式７－１（１－５）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式７－１（１－５）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            ' Source "JY070115" and file "実様7-1(1-5).csv".
            CSVFILE_NAME_SET(CStr(Mn.複保F), "JY070115", "様式７－１（１－５）", "実様7-1(1-5).csv")
        End If
        ' Same J0701012_ year file as the other plain handlers.
        If 処理6.Checked Then
            ' PDF出力
            Window_Open("PDF/J0701012_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' 様式7-1(1-6)附表
    ''' </summary>
    Protected Sub 様070116F_Click(sender As Object, e As EventArgs) Handles 様070116F.Click
        Dim i As Integer = 0
        ' Mirrors the (1-2) 附表 handler with "7116" and print number 27.
        Prs_処理Ctrl("7116")

        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' 60 indexed calls with "7116", followed by the single index-0 call.
                For i = 1 To 60
                    mae.JIS前07("JISY08KF711", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7116", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF712", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7116", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070112F更1(0, "7116")
                kou.J070112F更2(0, "7116")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070112F画.aspx")
        End If
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            ' The eight steps with "7116"; the first failure stops the handler after closing pt.
            Try
                pt.J070112FS1(Mn.複保F, "7116")
                pt.J070112FS2(Mn.複保F, "7116")
                pt.J070112FS3(Mn.複保F, "7116")
                pt.J070112FS4(Mn.複保F, "7116")
                pt.J070112FS5("7116")
                pt.J070112FS6("7116")
                pt.J070112FS7("7116")
                pt.J070112FS8("7116")
            Catch ex As Exception
                ' The message title names (1-6) 附表.
                JMsgBox("準備処理　様式７－１（１－６）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked Then
            ' Print selection 27, the last number in the 19 to 27 run.
            PriSelSet(27)
            Window_Open("JPRINT.aspx?P=J", "様式７－１（１－６）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式７－１（１－６）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            ' Source "JY070116F1" and file "実様7-1(1-6)附.csv".
            CSVFILE_NAME_SET(CStr(Mn.複保F), "JY070116F1", "様式７－１（１－６）附表", "実様7-1(1-6)附.csv")
        End If
        ' Same J0701012F_ year file as every other 附表 handler.
        If 処理6.Checked Then
            ' PDF出力
            Window_Open("PDF/J0701012F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

End Class
