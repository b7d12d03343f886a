' Handles the buttons of one report menu page. Each handler first calls Prs_処理Ctrl with a
' four-digit form code, then acts on whichever of the 処理2, 処理4, 処理5 and 処理6 options are checked.
' Option 2 rebuilds data through mae and kou and then redirects to an entry screen. Option 4
' prints, option 5 sets up a CSV export, and option 6 opens a formula PDF. Handlers whose names
' end in F run a 60-step mae loop, a two-part kou update and, before printing or export, an
' eight-call preparation on pt; the other handlers make a single call on mae and on kou and have
' no preparation step. The options are tested one after another rather than as alternatives, so
' options 4, 5 and 6 can all act in one click.
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class JMENU2_K711
    Inherits System.Web.UI.Page

    '★★画面ラベルの変更時は、SQL_K711のLabel名を必ず変更すること!!

    Protected Sub 様070114F_Click(sender As Object, e As EventArgs) Handles 様070114F.Click
        ' s is the row value passed to the JISY08KF711 call; it starts at 0 but is set to 1 just
        ' before the loop.
        Dim s As Integer = 0
        ' The same code "7114" is passed again in every later call of this handler, so a handler
        ' copied from this one needs the code changed in each place.
        Prs_処理Ctrl("7114")

        If 処理2.Checked Then
            ' When gLock is not 0 the rebuild is skipped, but the redirect below still runs, so
            ' the entry screen opens without any rebuild.
            If gLock = 0 Then
                ' Close sits in Finally, so mae is released even if one of its 61 calls fails; the
                ' exception then leaves the handler and kou is never reached.
                mae.Open()
                Try
                ' Do ... Loop Until tests after the body, so starting from s = 1 the call runs for
                ' s = 1, 2, ..., 60 and the loop stops when s becomes 61: 60 calls in all.
                s = 1 : Do
                    mae.JIS前07("JISY08KF711", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "7114", Mn.複保F, StHcd組, 887)
                    s = s + 1
                Loop Until s > 60
                ' JISY08KF712 runs only after all 60 JISY08KF711 calls, and passes 0 where the
                ' loop passed s.
                mae.JIS前07("JISY08KF712", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7114", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                ' The year, prefecture and insurer values must be copied onto kou before the
                ' updates, because those calls receive only 0 and the form code.
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' 更1 runs before 更2 on the same open kou, and both use the three values set just
                ' above.
                kou.J070112F更1(0, "7114")
                kou.J070112F更2(0, "7114")
                Finally
                kou.Close()
                End Try
            End If

            ' Response.Redirect with one argument ends the current response, so when option 2 is
            ' checked the print, CSV and PDF branches below do not run in this click.
            Response.Redirect("J070112F画.aspx")

        End If

        ' Printing and CSV output share one pt preparation, so it runs once even when both options
        ' are checked, and it must succeed before either of them runs.
        If 処理4.Checked Or 処理5.Checked Then

            pt.Open()

            ' pt receives gﾈﾝｹﾞﾂ and gdiv in addition to the three values kou gets; all five are
            ' set after Open and before any S call.
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            Try
                ' S1 to S4 take Mn.複保F and the code, while S5 to S8 take the code alone; the eight
                ' calls run in order, and the first exception skips the rest.
                pt.J070112FS1(Mn.複保F, "7114")
                pt.J070112FS2(Mn.複保F, "7114")
                pt.J070112FS3(Mn.複保F, "7114")
                pt.J070112FS4(Mn.複保F, "7114")

                pt.J070112FS5("7114")
                pt.J070112FS6("7114")
                pt.J070112FS7("7114")
                pt.J070112FS8("7114")
            Catch oExcept As Exception
                ' The exception is shown and the handler ends, so the 処理4 print and 処理5 CSV steps
                ' below do not run after a failed preparation.
                JMsgBox("準備処理　様式７－１（１－４）附表", oExcept.Message)
                Exit Sub
            Finally
                ' This Finally runs on both paths, including after the Exit Sub in the Catch, so
                ' pt is closed either way.
                pt.Close()
            End Try

        End If

        ' The value passed to PriSelSet is different in every handler on this page (23 to 28, then
        ' 193 to 195).
        If 処理4.Checked Then

            '優先度を取得
            PriSelSet(23)

            ' Window_Open is called for JPRINT.aspx before jan.JS印 runs and before the log entry
            ' is written, all within one postback.
            Window_Open("JPRINT.aspx?P=J", "様式７－１（１－４）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            ' gﾈﾝﾄﾞ fills two arguments of Log_Put, and HNM.Text is logged together with the print
            ' action title.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１－４）附表", "")

            ' Prs_状況Set runs only after a print, not after a CSV export or a rebuild.
            Me.Prs_状況Set()

        End If

        If 処理5.Checked Then
            ' The arguments are Mn.複保F, a CSV key ending in F1, the form title and the download
            ' file name; this step is reached only when the pt preparation has succeeded.
            CSVFILE_NAME_SET(Mn.複保F, "JY070114F1", "様式７－１（１－４）附表", "実様7-1(1-4)附.csv")
        End If

        If 処理6.Checked Then
            ' The file name takes the four-digit year of gﾈﾝﾄﾞ, so each year needs its own PDF;
            ' every F handler opens the same J0701012F_ file whatever its form code.
            Window_Open("PDF/J0701012F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' The plain form 7114 makes one mae call and one kou call, and prints or exports without any
    ''' pt preparation.
    ''' </summary>
    Protected Sub 様070114_Click(sender As Object, e As EventArgs) Handles 様070114.Click
        Prs_処理Ctrl("7114")

        If 処理2.Checked Then

            If gLock = 0 Then
                mae.Open()
                Try
                ' JISY08K7 is called once, with 0 where the F handlers pass the loop counter.
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7114", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' J070112更 is the single kou update for the plain forms, and it uses the three
                ' values set just above.
                kou.J070112更(0, "7114")
                Finally
                kou.Close()
                End Try
            End If

            ' This redirect also ends the request, sending the user to J070112画.aspx instead of
            ' the F screen.
            Response.Redirect("J070112画.aspx")

        End If

        If 処理4.Checked Then
            '優先度を取得
            PriSelSet(24)

            Window_Open("JPRINT.aspx?P=J", "様式７－１（１－４）印刷")
            ' jan.JS印 gets the same arguments as in the F handlers; only the PriSelSet value 24
            ' and the titles show that this is the plain form.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１－４）", "")

            Prs_状況Set()
        End If

        If 処理5.Checked Then
            ' No pt preparation comes before this CSV step, and the key JY070114 has no F1 suffix.
            CSVFILE_NAME_SET(Mn.複保F, "JY070114", "様式７－１（１－４）", "実様7-1(1-4).csv")
        End If

        If 処理6.Checked Then
            ' Every plain handler opens J0701012_ for the year, the same file whatever its form
            ' code.
            Window_Open("PDF/J0701012_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Follows the same steps as the 7114 F handler, with code "7115", PriSelSet value 25 and
    ''' titles for form 1-5.
    ''' </summary>
    Protected Sub 様070115F_Click(sender As Object, e As EventArgs) Handles 様070115F.Click
        Dim s As Integer = 0
        Prs_処理Ctrl("7115")
        If 処理2.Checked Then

            If gLock = 0 Then
                mae.Open()
                Try
                s = 1 : Do
                    ' Again 60 calls, for s = 1 to 60, all tagged "7115".
                    mae.JIS前07("JISY08KF711", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "7115", Mn.複保F, StHcd組, 887)
                    s = s + 1
                Loop Until s > 60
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

            ' Both 7114F and 7115F redirect to the same J070112F画.aspx screen; only the code
            ' passed earlier tells them apart.
            Response.Redirect("J070112F画.aspx")


        End If

        If 処理4.Checked Or 処理5.Checked Then

            pt.Open()

            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            Try
                pt.J070112FS1(Mn.複保F, "7115")
                pt.J070112FS2(Mn.複保F, "7115")
                pt.J070112FS3(Mn.複保F, "7115")
                pt.J070112FS4(Mn.複保F, "7115")

                pt.J070112FS5("7115")
                pt.J070112FS6("7115")
                pt.J070112FS7("7115")
                pt.J070112FS8("7115")

            Catch oExcept As Exception
                ' The Finally below still closes pt after this Exit Sub, and neither the print nor
                ' the CSV step for 7115 runs.
                JMsgBox("準備処理　様式７－１（１－５）附表", oExcept.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked Then
            '優先度を取得
            PriSelSet(25)
            ' The PriSelSet call just above passes 25, the next value after the 7114 handlers' 23
            ' and 24.
            Window_Open("JPRINT.aspx?P=J", "様式７－１（１－５）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１－５）附表", "")
            Prs_状況Set()
        End If

        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070115F1", "様式７－１（１－５）附表", "実様7-1(1-5)附.csv")
        End If

        If 処理6.Checked Then
            Window_Open("PDF/J0701012F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Plain form 7115 has the same single-call flow as plain 7114, with code "7115" and PriSelSet
    ''' value 26.
    ''' </summary>
    Protected Sub 様070115_Click(sender As Object, e As EventArgs) Handles 様070115.Click
        Prs_処理Ctrl("7115")

        If 処理2.Checked Then

            If gLock = 0 Then
                mae.Open()
                Try
                ' A failure here propagates after the Finally closes mae, so kou is not updated
                ' and no redirect happens.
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
            '優先度を取得
            PriSelSet(26)

            ' The print title names form 1-5 without the 附表 suffix, which is how it differs from
            ' the F handler's title.
            Window_Open("JPRINT.aspx?P=J", "様式７－１（１－５）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１－５）", "")

            Prs_状況Set()
        End If

        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070115", "様式７－１（１－５）", "実様7-1(1-5).csv")
        End If

        If 処理6.Checked Then
            Window_Open("PDF/J0701012_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' F handler for code "7116", using PriSelSet value 27 and titles for form 1-6.
    ''' </summary>
    Protected Sub 様070116F_Click(sender As Object, e As EventArgs) Handles 様070116F.Click
        Dim s As Integer = 0
        Prs_処理Ctrl("7116")
        If 処理2.Checked Then

            If gLock = 0 Then
                mae.Open()
                Try
                s = 1 : Do
                    ' The call count stays at 60 for every F form; the code argument is the only
                    ' thing that changes.
                    mae.JIS前07("JISY08KF711", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "7116", Mn.複保F, StHcd組, 887)
                    s = s + 1
                Loop Until s > 60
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

            Try
                pt.J070112FS1(Mn.複保F, "7116")
                pt.J070112FS2(Mn.複保F, "7116")
                pt.J070112FS3(Mn.複保F, "7116")
                pt.J070112FS4(Mn.複保F, "7116")

                pt.J070112FS5("7116")
                pt.J070112FS6("7116")
                pt.J070112FS7("7116")
                pt.J070112FS8("7116")

            Catch oExcept As Exception
                ' The message title names form 1-6 附表, so the shown error identifies which
                ' preparation failed.
                JMsgBox("準備処理　様式７－１（１－６）附表", oExcept.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If

        If 処理4.Checked Then
            '優先度を取得
            PriSelSet(27)
            Window_Open("JPRINT.aspx?P=J", "様式７－１（１－６）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１－６）附表", "")
            Prs_状況Set()
        End If

        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070116F1", "様式７－１（１－６）附表", "実様7-1(1-6)附.csv")
        End If

        If 処理6.Checked Then
            ' The PDF opened is the same year-based J0701012F_ file as for 7114F and 7115F.
            Window_Open("PDF/J0701012F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Plain handler for code "7116", using PriSelSet value 28.
    ''' </summary>
    Protected Sub 様070116_Click(sender As Object, e As EventArgs) Handles 様070116.Click
        Prs_処理Ctrl("7116")

        If 処理2.Checked Then

            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7116", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The kou update runs only after mae has been closed, so the two objects are never
                ' open at the same time.
                kou.J070112更(0, "7116")
                Finally
                kou.Close()
                End Try
            End If

            Response.Redirect("J070112画.aspx")

        End If

        If 処理4.Checked Then
            '優先度を取得
            PriSelSet(28)

            ' The print window title is the only place where this handler names form 1-6.
            Window_Open("JPRINT.aspx?P=J", "様式７－１（１－６）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１－６）", "")

            Prs_状況Set()
        End If

        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070116", "様式７－１（１－６）", "実様7-1(1-6).csv")
        End If

        If 処理6.Checked Then
            Window_Open("PDF/J0701012_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' F handler for code "7117"; its PriSelSet value jumps to 193, outside the 23 to 28 range of
    ''' the earlier forms.
    ''' </summary>
    Protected Sub 様070117F_Click(sender As Object, e As EventArgs) Handles 様070117F.Click
        Dim s As Integer = 0
        Prs_処理Ctrl("7117")
        If 処理2.Checked Then

            If gLock = 0 Then
                mae.Open()
                Try
                s = 1 : Do
                    ' Sixty JISY08KF711 calls tagged "7117", then one JISY08KF712 call with 0.
                    mae.JIS前07("JISY08KF711", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "7117", Mn.複保F, StHcd組, 887)
                    s = s + 1
                Loop Until s > 60
                mae.JIS前07("JISY08KF712", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7117", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070112F更1(0, "7117")
                kou.J070112F更2(0, "7117")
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

            Try
                pt.J070112FS1(Mn.複保F, "7117")
                pt.J070112FS2(Mn.複保F, "7117")
                pt.J070112FS3(Mn.複保F, "7117")
                pt.J070112FS4(Mn.複保F, "7117")

                pt.J070112FS5("7117")
                pt.J070112FS6("7117")
                pt.J070112FS7("7117")
                pt.J070112FS8("7117")

            Catch oExcept As Exception
                ' On failure the handler exits here, so the 7117 print and CSV steps are skipped.
                JMsgBox("準備処理　様式７－１（１－７）附表", oExcept.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If

        If 処理4.Checked Then
            '優先度を取得
            PriSelSet(193)
            Window_Open("JPRINT.aspx?P=J", "様式７－１（１－７）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１－７）附表", "")
            Prs_状況Set()
        End If

        If 処理5.Checked Then
            ' The CSV key JY070117F1 follows the F-form pattern: JY, the zero-padded form code,
            ' then F1.
            CSVFILE_NAME_SET(Mn.複保F, "JY070117F1", "様式７－１（１－７）附表", "実様7-1(1-7)附.csv")
        End If

        If 処理6.Checked Then
            Window_Open("PDF/J0701012F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Plain handler for code "7117", using PriSelSet value 194.
    ''' </summary>
    Protected Sub 様070117_Click(sender As Object, e As EventArgs) Handles 様070117.Click
        Prs_処理Ctrl("7117")

        If 処理2.Checked Then

            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7117", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070112更(0, "7117")
                Finally
                kou.Close()
                End Try
            End If

            Response.Redirect("J070112画.aspx")
        End If

        If 処理4.Checked Then
            '優先度を取得
            PriSelSet(194)

            ' The print path is the same JPRINT.aspx?P=J used by every handler; the title and
            ' PriSelSet value are what differ.
            Window_Open("JPRINT.aspx?P=J", "様式７－１（１－７）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１－７）", "")

            Prs_状況Set()
        End If

        If 処理5.Checked Then
            ' The CSV key JY070117 is the plain form's key; the F handler for the same code adds
            ' F1.
            CSVFILE_NAME_SET(Mn.複保F, "JY070117", "様式７－１（１－７）", "実様7-1(1-7).csv")
        End If

        If 処理6.Checked Then
            Window_Open("PDF/J0701012_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' F handler for code "7118", using PriSelSet value 195; there is no plain handler for 7118 on
    ''' this page.
    ''' </summary>
    Protected Sub 様070118F_Click(sender As Object, e As EventArgs) Handles 様070118F.Click
        Dim s As Integer = 0
        Prs_処理Ctrl("7118")
        If 処理2.Checked Then

            If gLock = 0 Then
                mae.Open()
                Try
                s = 1 : Do
                    ' Sixty JISY08KF711 calls for "7118", with the same Do ... Loop Until bounds
                    ' as the other F handlers.
                    mae.JIS前07("JISY08KF711", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "7118", Mn.複保F, StHcd組, 887)
                    s = s + 1
                Loop Until s > 60
                mae.JIS前07("JISY08KF712", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7118", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070112F更1(0, "7118")
                kou.J070112F更2(0, "7118")
                Finally
                kou.Close()
                End Try
            End If

            ' As in the other F handlers, the redirect ends the request here even when gLock
            ' skipped the rebuild.
            Response.Redirect("J070112F画.aspx")
        End If

        If 処理4.Checked Or 処理5.Checked Then

            pt.Open()

            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            Try
                ' The preparation for "7118" calls S1 to S8 in the same order as for the other F
                ' codes.
                pt.J070112FS1(Mn.複保F, "7118")
                pt.J070112FS2(Mn.複保F, "7118")
                pt.J070112FS3(Mn.複保F, "7118")
                pt.J070112FS4(Mn.複保F, "7118")

                pt.J070112FS5("7118")
                pt.J070112FS6("7118")
                pt.J070112FS7("7118")
                pt.J070112FS8("7118")

            Catch oExcept As Exception
                JMsgBox("準備処理　様式７－１（１－８）附表", oExcept.Message)
                ' Exit Sub leaves before the 7118 print and CSV steps, while Finally still closes
                ' pt.
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If

        If 処理4.Checked Then
            '優先度を取得
            PriSelSet(195)
            ' PriSelSet(195) above is the last value used on this page.
            Window_Open("JPRINT.aspx?P=J", "様式７－１（１－８）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１－８）附表", "")
            Prs_状況Set()
        End If

        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070118F1", "様式７－１（１－８）附表", "実様7-1(1-8)附.csv")
        End If

        If 処理6.Checked Then
            ' Like every F handler, this opens the shared J0701012F_ PDF for the year of gﾈﾝﾄﾞ.
            Window_Open("PDF/J0701012F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub


End Class
