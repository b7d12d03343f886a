' Click handlers for the form 7-2 (2-4) through (2-8) screens and their annex (附表) versions, each
' passing a four-digit form code such as "7224" to every helper it calls. Prs_処理Ctrl runs first,
' and then the checked option boxes pick the work: 処理2 rebuilds data through mae and kou and then
' redirects to an edit screen, 処理4 prints, 処理5 sets up a CSV file, and 処理6 opens a formula PDF.
' Before printing or CSV, the annex handlers call eight pt methods in order, and the main-form
' handlers skip that step. The page's year, prefecture number and insurer number are copied into
' kou and pt before their methods run. Each of mae, kou and pt is opened before use and closed in
' a Finally block.
Option Explicit On

Imports System.Data.SqlClient

Partial Public Class JMENU2_K722
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' 様式７－２（２－４）附表選択イベント
    ''' </summary>
    Protected Sub 様070224F_Click(sender As Object, e As EventArgs) Handles 様070224F.Click

        ' q only drives the 1-to-36 loop below, so its initial 0 is never read.
        Dim q As Integer = 0

        ' Runs before any option box is tested, with the same form code that every later call in
        ' this handler passes.
        Prs_処理Ctrl("7224")

        If 処理2.Checked Then
            ' When gLock is not 0, the whole mae/kou rebuild is skipped, but the redirect below
            ' still happens, so the edit screen opens on whatever data already exists.
            If gLock = 0 Then
                ' This Try/Finally has no Catch, so an exception from JIS前07 leaves the handler
                ' after Close runs, and kou is never reached.
                mae.Open()
                Try

                ' Calls JIS前07 37 times in all: "JISY08KF721" with q at 1, 2, … 36, then
                ' "JISY08KF722" once with 0. The main-form handlers make a single "JISY08K7" call
                ' with 0 instead.
                For q = 1 To 36
                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, q, "7224", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7224", Mn.複保F, StHcd組, 887)

                Finally
                mae.Close()
                End Try

                ' kou is opened only after mae has been closed, so the two are never open together
                ' in this handler. A failure here also propagates after Close.
                kou.Open()
                Try

                ' The three keys must be set on kou before the update calls, because those calls
                ' take only an index and the form code.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Both annex update steps run in this order with index 0. The main form uses the
                ' single J070221更 call instead.
                kou.J070221F更1(0, "7224")
                kou.J070221F更2(0, "7224")

                Finally
                kou.Close()
                End Try
            End If
            ' Response.Redirect with one argument ends the ASP.NET response, so when 処理2 is
            ' checked none of the print, CSV or PDF branches below run. All annex handlers share
            ' J070221F画.aspx and differ only by the form code passed earlier.
            Response.Redirect("J070221F画.aspx")
        End If

        ' Print and CSV both depend on this preparation, so it runs once if either box is checked.
        ' If it fails, neither of them runs.
        If 処理4.Checked Or 処理5.Checked Then

            ' pt.Open sits outside the Try, so only failures in the eight calls are caught. All
            ' five keys, including gﾈﾝｹﾞﾂ and gdiv, are set before the first call.
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            Try
                ' The first four calls also take Mn.複保F, and the last four take only the form
                ' code. They run in numbered order, so an exception in one skips the rest.
                pt.J070221FS1(Mn.複保F, "7224")
                pt.J070221FS2(Mn.複保F, "7224")
                pt.J070221FS3(Mn.複保F, "7224")
                pt.J070221FS4(Mn.複保F, "7224")
                pt.J070221FS5("7224")
                pt.J070221FS6("7224")
                pt.J070221FS7("7224")
                pt.J070221FS8("7224")
            Catch ex As Exception
                ' Shows the exception message under a title naming this form's annex, then leaves
                ' the handler. Finally still closes pt, but the print and CSV branches are
                ' skipped.
                JMsgBox("準備処理　様式７－２（２－４）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If

        ' Print path: PriSelSet receives a number that differs for every form and variant (64
        ' here, 65 for the main 2-4 form). Then Window_Open, jan.JS印, cm.Log_Put and Prs_状況Set run
        ' in that order.
        If 処理4.Checked Then
            PriSelSet(64)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（２－４）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            ' Passes the user id, the year twice, the text of HNM and a label naming this print.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－４）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            ' Takes Mn.複保F, a key, a display title and the file name. Annex keys end in "F1" (for
            ' example "JY070224F1"), and main-form keys do not.
            CSVFILE_NAME_SET(Mn.複保F, "JY070224F1", "様式７－２（２－４）附表", "実様7-2(2-4)附.csv")
        End If

        If 処理6.Checked Then
            ' The file name takes the four-digit year from gﾈﾝﾄﾞ through ToString("yyyy"). Every
            ' annex handler opens a J0702021F_ file and every main-form handler a J0702021_ file,
            ' whatever the form code.
            Window_Open("PDF/J0702021F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' 様式７－２（２－４）選択イベント
    ''' </summary>
    Protected Sub 様070224_Click(sender As Object, e As EventArgs) Handles 様070224.Click

        ' Same flow as the annex handler, without the pt preparation: print and CSV work from data
        ' already present.
        Prs_処理Ctrl("7224")

        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try

                ' A single call with index 0 stands in for the annex's 36-step loop plus closing
                ' call.
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7224", Mn.複保F, StHcd組, 887)

                Finally
                mae.Close()
                End Try

                kou.Open()
                Try

                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The main form has one update step, so there is no ordering between steps to
                ' preserve here.
                kou.J070221更(0, "7224")

                Finally
                kou.Close()
                End Try
            End If
            ' Main-form handlers redirect to J070221画.aspx instead of the annex screen, and this
            ' also ends the response.
            Response.Redirect("J070221画.aspx")
        End If

        If 処理4.Checked Then
            ' 65 pairs with the annex's 64, so the two variants of 2-4 use different print
            ' selections.
            PriSelSet(65)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（２－４）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－４）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070224", "様式７－２（２－４）", "実様7-2(2-4).csv")
        End If

        If 処理6.Checked Then
            Window_Open("PDF/J0702021_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' 様式７－２（２－５）附表選択イベント
    ''' </summary>
    Protected Sub 様070225F_Click(sender As Object, e As EventArgs) Handles 様070225F.Click

        Dim q As Integer = 0

        ' From here on, each handler repeats the 2-4 logic with its own form code, here "7225". A
        ' change to one handler must be repeated in the others to keep them aligned.
        Prs_処理Ctrl("7225")

        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try

                ' Same 36 indexes followed by one "JISY08KF722" call, now for form "7225".
                For q = 1 To 36

                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, q, "7225", Mn.複保F, StHcd組, 887)

                Next

                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7225", Mn.複保F, StHcd組, 887)

                Finally
                mae.Close()
                End Try

                kou.Open()
                Try

                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070221F更1(0, "7225")
                kou.J070221F更2(0, "7225")

                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070221F画.aspx")
        End If

        ' Preparation for 2-5's annex uses the same eight pt calls in the same order as 2-4's.
        If 処理4.Checked Or 処理5.Checked Then

            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            Try
                pt.J070221FS1(Mn.複保F, "7225")
                pt.J070221FS2(Mn.複保F, "7225")
                pt.J070221FS3(Mn.複保F, "7225")
                pt.J070221FS4(Mn.複保F, "7225")
                pt.J070221FS5("7225")
                pt.J070221FS6("7225")
                pt.J070221FS7("7225")
                pt.J070221FS8("7225")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－２（２－５）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If

        If 処理4.Checked Then
            ' 66 and 67 are the annex and main print selections for 2-5.
            PriSelSet(66)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（２－５）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－５）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070225F1", "様式７－２（２－５）附表", "実様7-2(2-5)附.csv")
        End If

        If 処理6.Checked Then
            Window_Open("PDF/J0702021F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' 様式７－２（２－５）選択イベント
    ''' </summary>
    Protected Sub 様070225_Click(sender As Object, e As EventArgs) Handles 様070225.Click

        ' Main 2-5 handler: only the form code and the print and CSV identifiers differ from the
        ' main 2-4 handler.
        Prs_処理Ctrl("7225")

        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try

                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7225", Mn.複保F, StHcd組, 887)

                Finally
                mae.Close()
                End Try

                kou.Open()
                Try

                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070221更(0, "7225")

                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070221画.aspx")
        End If

        If 処理4.Checked Then
            ' The PDF below is the same J0702021_ file that the 2-4 main handler opens.
            PriSelSet(67)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（２－５）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－５）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070225", "様式７－２（２－５）", "実様7-2(2-5).csv")
        End If

        If 処理6.Checked Then
            Window_Open("PDF/J0702021_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' 様式７－２（２－６）附表選択イベント
    ''' </summary>
    Protected Sub 様070226F_Click(sender As Object, e As EventArgs) Handles 様070226F.Click

        Dim q As Integer = 0

        ' Form code "7226" flows into every call in this handler, including the error title and
        ' the CSV key.
        Prs_処理Ctrl("7226")

        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try

                For q = 1 To 36

                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, q, "7226", Mn.複保F, StHcd組, 887)

                Next

                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7226", Mn.複保F, StHcd組, 887)

                Finally
                mae.Close()
                End Try

                kou.Open()
                Try

                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070221F更1(0, "7226")
                kou.J070221F更2(0, "7226")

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
                pt.J070221FS1(Mn.複保F, "7226")
                pt.J070221FS2(Mn.複保F, "7226")
                pt.J070221FS3(Mn.複保F, "7226")
                pt.J070221FS4(Mn.複保F, "7226")
                pt.J070221FS5("7226")
                pt.J070221FS6("7226")
                pt.J070221FS7("7226")
                pt.J070221FS8("7226")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－２（２－６）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If

        If 処理4.Checked Then
            ' 68 and 69 are used for 2-6, continuing the run that 2-4 starts at 64.
            PriSelSet(68)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（２－６）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－６）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070226F1", "様式７－２（２－６）附表", "実様7-2(2-6)附.csv")
        End If

        If 処理6.Checked Then
            Window_Open("PDF/J0702021F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' 様式７－２（２－６）選択イベント
    ''' </summary>
    Protected Sub 様070226_Click(sender As Object, e As EventArgs) Handles 様070226.Click

        ' Main 2-6 handler: no pt preparation runs before print or CSV.
        Prs_処理Ctrl("7226")

        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try

                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7226", Mn.複保F, StHcd組, 887)

                Finally
                mae.Close()
                End Try

                kou.Open()
                Try

                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070221更(0, "7226")

                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070221画.aspx")
        End If

        If 処理4.Checked Then
            PriSelSet(69)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（２－６）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－６）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070226", "様式７－２（２－６）", "実様7-2(2-6).csv")
        End If

        If 処理6.Checked Then
            Window_Open("PDF/J0702021_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' 様式７－２（２－７）附表選択イベント
    ''' </summary>
    Protected Sub 様070227F_Click(sender As Object, e As EventArgs) Handles 様070227F.Click

        Dim q As Integer = 0

        ' Annex 2-7 uses the same rebuild, redirect and preparation as the others, with code
        ' "7227".
        Prs_処理Ctrl("7227")

        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try

                For q = 1 To 36

                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, q, "7227", Mn.複保F, StHcd組, 887)

                Next

                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7227", Mn.複保F, StHcd組, 887)

                Finally
                mae.Close()
                End Try

                kou.Open()
                Try

                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070221F更1(0, "7227")
                kou.J070221F更2(0, "7227")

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
                pt.J070221FS1(Mn.複保F, "7227")
                pt.J070221FS2(Mn.複保F, "7227")
                pt.J070221FS3(Mn.複保F, "7227")
                pt.J070221FS4(Mn.複保F, "7227")
                pt.J070221FS5("7227")
                pt.J070221FS6("7227")
                pt.J070221FS7("7227")
                pt.J070221FS8("7227")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－２（２－７）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If

        If 処理4.Checked Then
            ' The print numbers jump here: 208 and 209 for 2-7, and 210 for 2-8's annex, instead
            ' of continuing after 69.
            PriSelSet(208)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（２－７）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－７）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070227F1", "様式７－２（２－７）附表", "実様7-2(2-7)附.csv")
        End If

        If 処理6.Checked Then
            Window_Open("PDF/J0702021F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' 様式７－２（２－７）選択イベント
    ''' </summary>
    Protected Sub 様070227_Click(sender As Object, e As EventArgs) Handles 様070227.Click

        ' Main 2-7 handler: one JIS前07 call and one update, then a redirect to the shared
        ' main-form edit screen.
        Prs_処理Ctrl("7227")

        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try

                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7227", Mn.複保F, StHcd組, 887)

                Finally
                mae.Close()
                End Try

                kou.Open()
                Try

                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070221更(0, "7227")

                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070221画.aspx")
        End If

        If 処理4.Checked Then
            ' 209 pairs with the annex's 208.
            PriSelSet(209)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（２－７）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－７）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070227", "様式７－２（２－７）", "実様7-2(2-7).csv")
        End If

        If 処理6.Checked Then
            Window_Open("PDF/J0702021_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' 様式７－２（２－８）附表選択イベント
    ''' </summary>
    Protected Sub 様070228F_Click(sender As Object, e As EventArgs) Handles 様070228F.Click

        Dim q As Integer = 0

        ' Annex 2-8 repeats the annex flow with code "7228". It is the only 2-8 handler here, so
        ' no main-form print number pairs with its 210.
        Prs_処理Ctrl("7228")

        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try

                For q = 1 To 36

                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, q, "7228", Mn.複保F, StHcd組, 887)

                Next

                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7228", Mn.複保F, StHcd組, 887)

                Finally
                mae.Close()
                End Try

                kou.Open()
                Try

                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070221F更1(0, "7228")
                kou.J070221F更2(0, "7228")

                Finally
                kou.Close()
                End Try
            End If
            ' Like the other annex handlers, it redirects to J070221F画.aspx whether or not gLock
            ' allowed the rebuild.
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
                pt.J070221FS1(Mn.複保F, "7228")
                pt.J070221FS2(Mn.複保F, "7228")
                pt.J070221FS3(Mn.複保F, "7228")
                pt.J070221FS4(Mn.複保F, "7228")
                pt.J070221FS5("7228")
                pt.J070221FS6("7228")
                pt.J070221FS7("7228")
                pt.J070221FS8("7228")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－２（２－８）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If

        If 処理4.Checked Then
            ' 210 is the print selection for 2-8's annex.
            PriSelSet(210)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（２－８）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－８）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070228F1", "様式７－２（２－８）附表", "実様7-2(2-8)附.csv")
        End If

        If 処理6.Checked Then
            ' The formula PDF is the shared annex file for the year, as in every annex handler.
            Window_Open("PDF/J0702021F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

End Class
