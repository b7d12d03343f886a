' Handles button clicks, each tied to a four-digit form code from 7314 to 7318. The handlers come
' in two kinds: those with F in their name, whose titles and file names carry 附表, and those
' without it. Every handler first passes its code to Prs_処理Ctrl and then checks the 処理2, 処理4, 処理5
' and 処理6 options in that order. 処理2 clears stored values through mae and kou when gLock is 0 and
' then redirects to an input page; 処理4 prints and logs; 処理5 sets up a CSV export; 処理6 opens a PDF
' for the year in gﾈﾝﾄﾞ. The F handlers also run an eight-step preparation through pt before
' printing or export, and page fields are copied onto each helper before it is used.
Imports System.Web.UI

Partial Public Class JMENU2_K731
    Inherits Page

    'QMAST_Rの組合せ用

    Protected Sub 様070314F_Click(sender As Object, e As EventArgs) Handles 様070314F.Click

        ' Runs before any option is examined. The code 7314 given here is the same one passed to
        ' every later call in this handler, so a handler copied for a new form has to change it in
        ' each place.
        Prs_処理Ctrl("7314")

        ' When 処理2 is checked, the handler ends at the redirect below. Response.Redirect with a
        ' single argument ends the response, so none of the 処理4, 処理5 or 処理6 blocks run in the same
        ' click.
        If 処理2.Checked Then

            '中間値クリア（ＳＳはなし）
            If gLock = 0 Then
                ' Open is called outside the Try, so Close in the Finally runs only once the open
                ' has succeeded. There is no Catch, so an exception from JIS前07 leaves the handler
                ' after Close, skipping the kou update and the redirect.
                mae.Open()
                Try
                ' JIS前07 is called with JISY08KF731 once for each index from 1 through 36, then
                ' once more with JISY08KF732 and index 0. That makes 37 calls inside one
                ' Open/Close pair, and every other argument stays the same across them.
                For i As Integer = 1 To 36
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7314", Mn.複保F, StHcd組, 887)

                Next
                mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7314", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                ' kou receives the year and the two numbers through these fields before the update
                ' calls, which themselves take only 0 and the form code as arguments.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' J070311F更1 runs before J070311F更2 inside one Try. If the first throws, the
                ' second is skipped and Close still runs.
                kou.J070311F更1(0, "7314")
                kou.J070311F更2(0, "7314")
                Finally
                kou.Close()
                End Try
            End If

            '入力＆計算画面へ
            Response.Redirect("J070311F画.aspx")

        End If

        ' Preparation runs once when either printing or CSV export is chosen. If both are checked,
        ' one pass through pt is made and then both the print block and the CSV block follow.
        If 処理4.Checked Or 処理5.Checked Then

            '印刷準備
            pt.Open()

            ' Unlike kou, pt also receives gﾈﾝｹﾞﾂ and gdiv, and all five fields are assigned
            ' before the first step runs.
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            ' The eight steps run in sequence, and the first one that throws skips the rest. The
            ' error is shown and the handler ends, so the print or CSV block below does not run. Finally
            ' closes pt in either case.
            Try
                pt.J070311FS1(Mn.複保F, "7314")
                pt.J070311FS2(Mn.複保F, "7314")
                pt.J070311FS3(Mn.複保F, "7314")
                pt.J070311FS4(Mn.複保F, "7314")
                pt.J070311FS5("7314")
                pt.J070311FS6("7314")
                pt.J070311FS7("7314")
                pt.J070311FS8("7314")
            Catch ue As Exception
                JMsgBox("準備処理　様式７－３（１－４）附表", ue.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try


        End If

        If 処理4.Checked Then

            ' PriSelSet is called before the print window is requested. Its argument differs per
            ' handler: 86 here and 87 in the plain 7314 handler.
            PriSelSet(86)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（１－４）附表")

            ' jan.JS印 takes the same year, numbers, 複保F, StHcd組 and 887 as the JIS前07 calls of the
            ' clear step, without the name, index and form code.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                     gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            ' The log entry passes gﾈﾝﾄﾞ in both the second and third positions, and its message
            ' names the printed layout.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－４）附表", "")

            ' Prs_状況Set closes the printing path after the log entry; neither the CSV option nor
            ' the PDF option calls it.
            Prs_状況Set()

        End If

        If 処理5.Checked Then
            ' Control reaches this line only if the pt preparation finished without an exception.
            ' The key JY070314F1 and the name 実様7-3(1-4)附.csv set the F export apart from the
            ' plain handler's JY070314 and 実様7-3(1-4).csv.
            CSVFILE_NAME_SET(Mn.複保F, "JY070314F1", "様式７－３（１－４）附表", "実様7-3(1-4)附.csv")
        End If

        If 処理6.Checked Then
            ' gﾈﾝﾄﾞ is formatted with yyyy, so the file is J0703011F_ followed by the four-digit
            ' year. Every F handler opens this same file, and the plain handlers open J0703011_
            ' instead.
            Window_Open("PDF/J0703011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    Protected Sub 様070314_Click(sender As Object, e As EventArgs) Handles 様070314.Click

        ' Uses the same code 7314 as the handler above. The two differ in what the clear step
        ' calls, in the redirect target, and in having no pt preparation here.
        Prs_処理Ctrl("7314")

        If 処理2.Checked Then

            '中間値クリア（ＳＳはなし）
            If gLock = 0 Then

                mae.Open()
                Try
                ' A single JIS前07 call with JISY08K7 and index 0 takes the place of the 37-call
                ' loop used by the F handlers.
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7314", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' One J070311更 call replaces the pair of F-side updates, again with 0 and the form
                ' code.
                kou.J070311更(0, "7314")
                Finally
                kou.Close()
                End Try

            End If

            '入力＆計算画面へ
            Response.Redirect("J070311画.aspx")

        End If

        ' No pt preparation runs in this handler, so printing goes straight to PriSelSet. The 処理5
        ' export below also runs without any preparation step here.
        If 処理4.Checked Then

            PriSelSet(87)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（１－４）")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                     gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－４）", "")

            Prs_状況Set()

        End If

        If 処理5.Checked Then
            ' The export key JY070314 lacks the F1 suffix that the F handler uses.
            CSVFILE_NAME_SET(Mn.複保F, "JY070314", "様式７－３（１－４）", "実様7-3(1-4).csv")
        End If

        If 処理6.Checked Then
            Window_Open("PDF/J0703011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    Protected Sub 様070315F_Click(sender As Object, e As EventArgs) Handles 様070315F.Click

        ' Mirrors the 7314 F handler with code 7315. Only the code, the error and window titles,
        ' the PriSelSet value and the CSV names change; the clear names and the PDF stay the same.
        Prs_処理Ctrl("7315")

        If 処理2.Checked Then

            '中間値クリア（ＳＳはなし）
            If gLock = 0 Then

                mae.Open()
                Try
                For i As Integer = 1 To 36
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                                gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7315", Mn.複保F, StHcd組, 887)

                Next
                mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7315", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070311F更1(0, "7315")
                kou.J070311F更2(0, "7315")
                Finally
                kou.Close()
                End Try
            End If

            '入力＆計算画面へ
            Response.Redirect("J070311F画.aspx")

        End If

        If 処理4.Checked Or 処理5.Checked Then

            '印刷準備
            pt.Open()

            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            ' A failing step is reported and ends the handler; the print and CSV blocks below do not run.
            Try
                pt.J070311FS1(Mn.複保F, "7315")
                pt.J070311FS2(Mn.複保F, "7315")
                pt.J070311FS3(Mn.複保F, "7315")
                pt.J070311FS4(Mn.複保F, "7315")
                pt.J070311FS5("7315")
                pt.J070311FS6("7315")
                pt.J070311FS7("7315")
                pt.J070311FS8("7315")
            Catch ue As Exception
                JMsgBox("準備処理　様式７－３（１－５）附表", ue.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If

        If 処理4.Checked Then

            ' The PriSelSet values run from 86 through 91 over the first six handlers and from 214
            ' through 216 over the rest, one per handler, and no value is shared.
            PriSelSet(88)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（１－５）附表")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                     gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告",
                       "印刷処理　様式７－３（１－５）附表", "")

            Prs_状況Set()

        End If

        If 処理5.Checked Then
            ' Runs after a successful preparation with code 7315, using the F1 key that every F
            ' handler uses for its export.
            CSVFILE_NAME_SET(Mn.複保F, "JY070315F1", "様式７－３（１－５）附表", "実様7-3(1-5)附.csv")
        End If

        If 処理6.Checked Then
            Window_Open("PDF/J0703011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    Protected Sub 様070315_Click(sender As Object, e As EventArgs) Handles 様070315.Click

        ' Follows the plain 7314 pattern with code 7315, and passes 89 to PriSelSet.
        Prs_処理Ctrl("7315")

        If 処理2.Checked Then

            '中間値クリア（ＳＳはなし）
            If gLock = 0 Then

                ' If gLock is not 0, this clear is skipped but the redirect below still runs, so
                ' the input page opens over values that were not cleared.
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7315", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The update runs with index 0 and code 7315 once the year and numbers are on kou.
                kou.J070311更(0, "7315")
                Finally
                kou.Close()
                End Try
            End If

            '入力＆計算画面へ
            Response.Redirect("J070311画.aspx")

        End If

        If 処理4.Checked Then

            PriSelSet(89)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（１－５）")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                     gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－５）", "")

            Prs_状況Set()

        End If

        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070315", "様式７－３（１－５）", "実様7-3(1-5).csv")
        End If

        If 処理6.Checked Then
            Window_Open("PDF/J0703011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    Protected Sub 様070316F_Click(sender As Object, e As EventArgs) Handles 様070316F.Click

        ' Code 7316. Titles carry （１－６）附表, and PriSelSet gets 90.
        Prs_処理Ctrl("7316")

        If 処理2.Checked Then

            '中間値クリア（ＳＳはなし）
            If gLock = 0 Then

                mae.Open()
                Try
                For i As Integer = 1 To 36
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                                gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7316", Mn.複保F, StHcd組, 887)

                Next
                mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7316", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Both F-side updates run with 0 and code 7316, in the same order as in the other
                ' F handlers.
                kou.J070311F更1(0, "7316")
                kou.J070311F更2(0, "7316")
                Finally
                kou.Close()
                End Try

            End If

            '入力＆計算画面へ
            Response.Redirect("J070311F画.aspx")

        End If

        If 処理4.Checked Or 処理5.Checked Then

            '印刷準備
            pt.Open()

            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            ' A failing step is reported and ends the handler; printing or export does not follow.
            Try
                pt.J070311FS1(Mn.複保F, "7316")
                pt.J070311FS2(Mn.複保F, "7316")
                pt.J070311FS3(Mn.複保F, "7316")
                pt.J070311FS4(Mn.複保F, "7316")
                pt.J070311FS5("7316")
                pt.J070311FS6("7316")
                pt.J070311FS7("7316")
                pt.J070311FS8("7316")
            Catch ue As Exception
                JMsgBox("準備処理　様式７－３（１－６）附表", ue.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If

        If 処理4.Checked Then

            PriSelSet(90)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（１－６）附表")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                     gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－６）附表", "")

            Prs_状況Set()


        End If

        ' The export reaches this line only if none of the eight steps for 7316 threw.
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070316F1", "様式７－３（１－６）附表", "実様7-3(1-6)附.csv")
        End If


        If 処理6.Checked Then
            Window_Open("PDF/J0703011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    Protected Sub 様070316_Click(sender As Object, e As EventArgs) Handles 様070316.Click

        ' Plain pattern with code 7316 and PriSelSet 91, and no preparation before printing or
        ' export.
        Prs_処理Ctrl("7316")

        If 処理2.Checked Then

            '中間値クリア（ＳＳはなし）
            If gLock = 0 Then

                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7316", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' One update call, as in the other plain handlers, with the same Open, Try and
                ' Finally shape around it.
                kou.J070311更(0, "7316")
                Finally
                kou.Close()
                End Try

            End If

            '入力＆計算画面へ
            Response.Redirect("J070311画.aspx")

        End If

        If 処理4.Checked Then

            PriSelSet(91)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（１－６）")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                     gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－６）", "")

            Prs_状況Set()

        End If

        ' The plain export uses key JY070316, with no preparation run first in this handler.
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070316", "様式７－３（１－６）", "実様7-3(1-6).csv")
        End If

        If 処理6.Checked Then
            Window_Open("PDF/J0703011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If


    End Sub

    Protected Sub 様070317F_Click(sender As Object, e As EventArgs) Handles 様070317F.Click

        ' Code 7317. From this handler on, PriSelSet values continue at 214 rather than after 91.
        Prs_処理Ctrl("7317")

        If 処理2.Checked Then

            '中間値クリア（ＳＳはなし）
            If gLock = 0 Then

                mae.Open()
                Try
                ' The same 37-call clear as in the other F handlers, now carrying code 7317.
                For i As Integer = 1 To 36
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                                gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7317", Mn.複保F, StHcd組, 887)

                Next
                mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7317", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070311F更1(0, "7317")
                kou.J070311F更2(0, "7317")
                Finally
                kou.Close()
                End Try

            End If

            '入力＆計算画面へ
            Response.Redirect("J070311F画.aspx")

        End If

        If 処理4.Checked Or 処理5.Checked Then
            '印刷準備
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            ' A failing step is reported and ends the handler; printing or export does not follow.
            Try
                pt.J070311FS1(Mn.複保F, "7317")
                pt.J070311FS2(Mn.複保F, "7317")
                pt.J070311FS3(Mn.複保F, "7317")
                pt.J070311FS4(Mn.複保F, "7317")
                pt.J070311FS5("7317")
                pt.J070311FS6("7317")
                pt.J070311FS7("7317")
                pt.J070311FS8("7317")
            Catch ue As Exception
                JMsgBox("準備処理　様式７－３（１－７）附表", ue.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If

        If 処理4.Checked Then

            PriSelSet(214)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（１－７）附表")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                     gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告",
                       "印刷処理　様式７－３（１－７）附表", "")

            Prs_状況Set()


        End If

        If 処理5.Checked Then
            ' The F1 export for 7317 follows the eight preparation steps above.
            CSVFILE_NAME_SET(Mn.複保F, "JY070317F1", "様式７－３（１－７）附表", "実様7-3(1-7)附.csv")
        End If


        If 処理6.Checked Then
            Window_Open("PDF/J0703011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If


    End Sub

    Protected Sub 様070317_Click(sender As Object, e As EventArgs) Handles 様070317.Click

        ' Plain pattern with code 7317 and PriSelSet 215.
        Prs_処理Ctrl("7317")

        If 処理2.Checked Then

            '中間値クリア（ＳＳはなし）
            If gLock = 0 Then

                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7317", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' If this update throws, Close runs in the Finally and the redirect below is not
                ' reached.
                kou.J070311更(0, "7317")
                Finally
                kou.Close()
                End Try
            End If

            '入力＆計算画面へ
            Response.Redirect("J070311画.aspx")

        End If

        If 処理4.Checked Then

            PriSelSet(215)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（１－７）")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                     gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－７）", "")

            Prs_状況Set()

        End If

        If 処理5.Checked Then
            ' The plain export key JY070317 pairs with the file name 実様7-3(1-7).csv.
            CSVFILE_NAME_SET(Mn.複保F, "JY070317", "様式７－３（１－７）", "実様7-3(1-7).csv")
        End If


        If 処理6.Checked Then
            Window_Open("PDF/J0703011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If


    End Sub

    Protected Sub 様070318F_Click(sender As Object, e As EventArgs) Handles 様070318F.Click

        ' Code 7318 follows the same F pattern, with PriSelSet 216 and titles that carry （１－８）附表.
        Prs_処理Ctrl("7318")

        If 処理2.Checked Then

            '中間値クリア（ＳＳはなし）
            If gLock = 0 Then

                mae.Open()
                Try
                For i As Integer = 1 To 36
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                                gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7318", Mn.複保F, StHcd組, 887)

                Next
                mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7318", Mn.複保F, StHcd組, 887)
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

            '入力＆計算画面へ
            Response.Redirect("J070311F画.aspx")

        End If

        If 処理4.Checked Or 処理5.Checked Then
            '印刷準備
            pt.Open()

            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            ' A failing step is reported and ends the handler; printing or export does not follow.
            Try
                ' Each of the eight steps receives code 7318; the first four also take 複保F.
                pt.J070311FS1(Mn.複保F, "7318")
                pt.J070311FS2(Mn.複保F, "7318")
                pt.J070311FS3(Mn.複保F, "7318")
                pt.J070311FS4(Mn.複保F, "7318")
                pt.J070311FS5("7318")
                pt.J070311FS6("7318")
                pt.J070311FS7("7318")
                pt.J070311FS8("7318")
            Catch ue As Exception
                JMsgBox("準備処理　様式７－３（１－８）附表", ue.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If

        If 処理4.Checked Then

            PriSelSet(216)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（１－８）附表")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
                     gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告",
                       "印刷処理　様式７－３（１－８）附表", "")

            ' As in every print path, the status update comes after the log entry.
            Prs_状況Set()


        End If

        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070318F1", "様式７－３（１－８）附表", "実様7-3(1-8)附.csv")
        End If


        ' As in every handler, the PDF option is checked last and on its own. It can run alongside
        ' printing or export in the same click, but not after a redirect or a failed preparation.
        If 処理6.Checked Then
            Window_Open("PDF/J0703011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

End Class
