' Handles the buttons for the 様式７－２ (1-6), (1-7) and (1-8) forms and their 附表 and 附表続紙 variants;
' each handler passes a form code to Prs_処理Ctrl and then acts on whichever 処理 options are checked.
' With 処理2 it prepares data through mae and updates through kou, but only while gLock is 0, and
' then redirects to an entry page. The 附表 and 附表続紙 handlers first build output data through one pt
' pass that printing (処理4) and CSV output (処理5) share. Printing runs before CSV output, and 処理6
' opens a PDF whose name carries the year taken from gﾈﾝﾄﾞ.
Option Explicit On
Partial Public Class JMENU1_K721
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' 附表続紙 handler for (1-6), keyed by the code "7216Z", which every later call in this method
    ''' repeats.
    ''' </summary>
    Protected Sub 様070216FZ_Click(sender As Object, e As EventArgs) Handles 様070216FZ.Click
        Dim i As Integer = 0

        ' Runs before any option is read, so whatever it sets up applies to every branch below.
        Prs_処理Ctrl("7216Z")
        If 処理2.Checked Then
            ' When gLock is not 0, preparation and update are both skipped, but the redirect below
            ' still happens.
            If gLock = 0 Then
                ' mae is opened before the Try, so the Finally closes it even if a JIS前07 call
                ' throws; that exception then leaves the handler before the redirect.
                mae.Open()
                Try
                ' Calls JISY08KF721 once for each i from 1 to 60 and then calls JISY08KF722 once
                ' with 0, which makes 61 calls in all.
                For i = 1 To 60
                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7216Z", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7216Z", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                '更新
                kou.Open()
                Try
                ' The key values go onto kou before the update calls, because 更1 and 更2 receive
                ' only 0 and the form code.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' 更1 runs before 更2, and both run inside one open kou session.
                kou.J070211FZ更1(0, "7216Z")
                kou.J070211FZ更2(0, "7216Z")
                Finally
                kou.Close()
                End Try
            End If

            ' Response.Redirect(url) ends the response by default, so once 処理2 is checked, the
            ' print, CSV and PDF branches below are not reached in this request.
            Response.Redirect("J070211FZ画.aspx")
        End If

        '(4:印刷 , 5:ＣＳＶ)
        If 処理4.Checked Or 処理5.Checked Then
            ' pt is opened once and given the key values before the Try, and this single pass
            ' serves both printing and CSV output.
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                '実績報告書－研修状況(Ⅰ)
                pt.J070211FS1(Mn.複保F, "7216Z")
                ' FS1 to FS4 also receive Mn.複保F, while FS5 to FS8 receive only the form code.
                pt.J070211FS2(Mn.複保F, "7216Z")
                pt.J070211FS3(Mn.複保F, "7216Z")
                pt.J070211FS4(Mn.複保F, "7216Z")
                '確認表(1-1),(1-2),(1-3),(1-4)
                pt.J070211FS5("7216Z")
                pt.J070211FS6("7216Z")
                pt.J070211FS7("7216Z")
                pt.J070211FS8("7216Z")


            Catch ex As Exception
                ' The exception is shown and the handler ends, so the print and CSV branches below
                ' do not run after a failed preparation.
                JMsgBox("準備処理　様式７－２（１－６）附表続紙", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        '印刷処理
        If 処理4.Checked Then
            ' Each form uses its own PriSelSet value, here 54, which is set before the JPRINT
            ' window is requested.
            PriSelSet(54)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－６）附表続紙印刷")

            ' Runs after the print window is requested and passes the same key values and Mn.複保F,
            ' StHcd組 and 887 that the preparation step uses.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            ' gﾈﾝﾄﾞ is passed twice, and HNM.Text supplies the name that is logged.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－６）附表続紙", "")

            ' Only the print branch calls this, so a run that only writes CSV leaves it uncalled.
            Prs_状況Set()
        End If

        If 処理5.Checked Then
            ' Receives the base name JY070216FZ1, the form title and the download file name.
            CSVFILE_NAME_SET(Mn.複保F, "JY070216FZ1", "様式７－２（１－６）附表続紙", "実様7-2(1-6)附続.csv")


        End If

        If 処理6.Checked Then
            ' If gﾈﾝﾄﾞ holds a date in 2019, the path becomes PDF/J0702011FZ_2019.pdf, and all
            ' three 附表続紙 handlers open the same file for a given year.
            Window_Open("PDF/J0702011FZ_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub


    ''' <summary>
    ''' Main (1-6) handler: it makes one preparation call and has no pt step, so printing and CSV
    ''' output use whatever data already exists.
    ''' </summary>
    Protected Sub 様070216_Click(sender As Object, e As EventArgs) Handles 様070216.Click

        Prs_処理Ctrl("7216")
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' A single call on JISY08K7 with 0 takes the place of the 60-step loop that the 附表
                ' handlers use.
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7216", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                '更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Receives both the main code "7216" and its 附表続紙 code "7216Z".
                kou.J070211更(0, "7216", "7216Z")

                Finally
                kou.Close()
                End Try
            End If
            ' Main forms return to J070211画.aspx, while the 附表 forms go to the F or FZ pages.
            Response.Redirect("J070211画.aspx")
        End If

        '印刷処理
        If 処理4.Checked Then
            ' PriSelSet uses 55 here, the value next to the 附表続紙 print's 54.
            PriSelSet(55)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－６）印刷")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－６）", "")

            Prs_状況Set()
        End If

        If 処理5.Checked Then
            ' No pt preparation runs before this CSV step, unlike in the 附表 handlers.
            CSVFILE_NAME_SET(Mn.複保F, "JY070216", "様式７－２（１－６）", "実様7-2(1-6).csv")
        End If

        If 処理6.Checked Then
            ' J0702011_ is the PDF shared by all three main handlers.
            Window_Open("PDF/J0702011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub


    ''' <summary>
    ''' 附表 handler for (1-7); it passes "7217", the same code the main 様070217 handler uses, not a
    ''' separate F code.
    ''' </summary>
    Protected Sub 様070217F_Click(sender As Object, e As EventArgs) Handles 様070217F.Click
        Dim i As Integer = 0

        Prs_処理Ctrl("7217")
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' This loop has the same 61-call shape as the (1-6) 附表続紙 handler, but it is tagged
                ' with "7217".
                For i = 1 To 60
                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7217", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7217", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Uses the F pair of update methods, 更1 then 更2, rather than the FZ pair.
                kou.J070211F更1(0, "7217")
                kou.J070211F更2(0, "7217")
                Finally
                kou.Close()
                End Try
            End If

            ' Redirects to the F entry page whether or not gLock allowed the update.
            Response.Redirect("J070211F画.aspx")
        End If


        '(4:印刷 , 5:ＣＳＶ)
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                '実績報告書－研修状況(Ⅰ)
                pt.J070211FS1(Mn.複保F, "7217")
                pt.J070211FS2(Mn.複保F, "7217")
                pt.J070211FS3(Mn.複保F, "7217")
                pt.J070211FS4(Mn.複保F, "7217")
                '確認表(1-1),(1-2),(1-3),(1-4)
                pt.J070211FS5("7217")
                pt.J070211FS6("7217")
                pt.J070211FS7("7217")
                pt.J070211FS8("7217")


            Catch ex As Exception
                ' The message names the (1-7) 附表, and Exit Sub still runs the Finally that closes
                ' pt.
                JMsgBox("準備処理　様式７－２（１－７）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        '印刷処理
        If 処理4.Checked Then
            ' Uses print selection 199, and each (1-7)/(1-8) handler has its own value from 199 to
            ' 204.
            PriSelSet(199)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－７）附表印刷")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－７）附表", "")

            Prs_状況Set()
        End If

        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070217F1", "様式７－２（１－７）附表", "実様7-2(1-7)附.csv")
        End If


        If 処理6.Checked Then

            ' Both 附表 handlers open J0702011F_ for the selected year.
            Window_Open("PDF/J0702011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

        End If
    End Sub

    ''' <summary>
    ''' 附表続紙 handler for (1-7), keyed by "7217Z".
    ''' </summary>
    Protected Sub 様070217FZ_Click(sender As Object, e As EventArgs) Handles 様070217FZ.Click
        Dim i As Integer = 0


        Prs_処理Ctrl("7217Z")
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                For i = 1 To 60
                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7217Z", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7217Z", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                '更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The same FZ update pair as the (1-6) 附表続紙 handler, here given "7217Z".
                kou.J070211FZ更1(0, "7217Z")
                kou.J070211FZ更2(0, "7217Z")
                Finally
                kou.Close()
                End Try
            End If

            Response.Redirect("J070211FZ画.aspx")
        End If


        '(4:印刷 , 5:ＣＳＶ)
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                '実績報告書－研修状況(Ⅰ)
                pt.J070211FS1(Mn.複保F, "7217Z")
                pt.J070211FS2(Mn.複保F, "7217Z")
                pt.J070211FS3(Mn.複保F, "7217Z")
                pt.J070211FS4(Mn.複保F, "7217Z")
                '確認表(1-1),(1-2),(1-3),(1-4)
                pt.J070211FS5("7217Z")
                pt.J070211FS6("7217Z")
                pt.J070211FS7("7217Z")
                pt.J070211FS8("7217Z")


            Catch ex As Exception
                ' A failure in any FS step stops the handler, so neither printing nor CSV output
                ' runs.
                JMsgBox("準備処理　様式７－２（１－７）附表続紙", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        '印刷処理
        If 処理4.Checked Then
            ' Print selection 200 is used for the (1-7) 附表続紙.
            PriSelSet(200)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－７）附表続紙印刷")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－７）附表続紙", "")

            Prs_状況Set()
        End If

        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070217FZ1", "様式７－２（１－７）附表続紙", "実様7-2(1-7)附続.csv")


        End If

        If 処理6.Checked Then
            Window_Open("PDF/J0702011FZ_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub


    ''' <summary>
    ''' Main (1-7) handler, following the same pattern as the main (1-6) handler.
    ''' </summary>
    Protected Sub 様070217_Click(sender As Object, e As EventArgs) Handles 様070217.Click

        Prs_処理Ctrl("7217")
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7217", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                '更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Passes "7217" together with its 附表続紙 code "7217Z".
                kou.J070211更(0, "7217", "7217Z")

                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070211画.aspx")
        End If

        '印刷処理
        If 処理4.Checked Then
            ' Print selection 201 is used for the main (1-7) form.
            PriSelSet(201)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－７）印刷")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－７）", "")

            Prs_状況Set()
        End If

        If 処理5.Checked Then
            ' The CSV base name JY070217 has no suffix, unlike the 附表 names such as JY070217F1.
            CSVFILE_NAME_SET(Mn.複保F, "JY070217", "様式７－２（１－７）", "実様7-2(1-7).csv")
        End If

        If 処理6.Checked Then
            Window_Open("PDF/J0702011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub


    ''' <summary>
    ''' 附表 handler for (1-8); like the (1-7) 附表, it uses the main form's code "7218".
    ''' </summary>
    Protected Sub 様070218F_Click(sender As Object, e As EventArgs) Handles 様070218F.Click
        Dim i As Integer = 0


        Prs_処理Ctrl("7218")
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                For i = 1 To 60
                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7218", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7218", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The F update pair runs in order within one kou session that the Finally always
                ' closes.
                kou.J070211F更1(0, "7218")
                kou.J070211F更2(0, "7218")
                Finally
                kou.Close()
                End Try
            End If

            Response.Redirect("J070211F画.aspx")
        End If


        '(4:印刷 , 5:ＣＳＶ)
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                '実績報告書－研修状況(Ⅰ)
                pt.J070211FS1(Mn.複保F, "7218")
                pt.J070211FS2(Mn.複保F, "7218")
                pt.J070211FS3(Mn.複保F, "7218")
                pt.J070211FS4(Mn.複保F, "7218")
                '確認表(1-1),(1-2),(1-3),(1-4)
                pt.J070211FS5("7218")
                pt.J070211FS6("7218")
                pt.J070211FS7("7218")
                pt.J070211FS8("7218")


            Catch ex As Exception
                ' The message names the (1-8) 附表 before the handler exits.
                JMsgBox("準備処理　様式７－２（１－８）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        '印刷処理
        If 処理4.Checked Then
            ' Print selection 202 is used for the (1-8) 附表.
            PriSelSet(202)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－８）附表印刷")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－８）附表", "")

            Prs_状況Set()
        End If

        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070218F1", "様式７－２（１－８）附表", "実様7-2(1-8)附.csv")
        End If

        If 処理6.Checked Then

            Window_Open("PDF/J0702011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' 附表続紙 handler for (1-8), keyed by "7218Z".
    ''' </summary>
    Protected Sub 様070218FZ_Click(sender As Object, e As EventArgs) Handles 様070218FZ.Click
        Dim i As Integer = 0


        Prs_処理Ctrl("7218Z")
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                For i = 1 To 60
                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7218Z", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7218Z", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                '更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' FZ updates for "7218Z", with key values copied onto kou just above.
                kou.J070211FZ更1(0, "7218Z")
                kou.J070211FZ更2(0, "7218Z")
                Finally
                kou.Close()
                End Try
            End If

            Response.Redirect("J070211FZ画.aspx")
        End If


        '(4:印刷 , 5:ＣＳＶ)
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                '実績報告書－研修状況(Ⅰ)
                pt.J070211FS1(Mn.複保F, "7218Z")
                pt.J070211FS2(Mn.複保F, "7218Z")
                pt.J070211FS3(Mn.複保F, "7218Z")
                pt.J070211FS4(Mn.複保F, "7218Z")
                '確認表(1-1),(1-2),(1-3),(1-4)
                pt.J070211FS5("7218Z")
                pt.J070211FS6("7218Z")
                pt.J070211FS7("7218Z")
                pt.J070211FS8("7218Z")


            Catch ex As Exception
                JMsgBox("準備処理　様式７－２（１－８）附表続紙", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        '印刷処理
        If 処理4.Checked Then
            ' Print selection 203 is used for the (1-8) 附表続紙.
            PriSelSet(203)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－８）附表続紙印刷")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－８）附表続紙", "")

            Prs_状況Set()
        End If

        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070218FZ1", "様式７－２（１－８）附表続紙", "実様7-2(1-8)附続.csv")


        End If

        If 処理6.Checked Then
            Window_Open("PDF/J0702011FZ_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Main (1-8) handler, with one preparation call, a paired-code update and no pt step.
    ''' </summary>
    Protected Sub 様070218_Click(sender As Object, e As EventArgs) Handles 様070218.Click

        Prs_処理Ctrl("7218")
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7218", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Receives "7218" and "7218Z" together.
                kou.J070211更(0, "7218", "7218Z")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070211画.aspx")
        End If

        '印刷処理
        If 処理4.Checked Then
            ' Print selection 204 is used for the main (1-8) form.
            PriSelSet(204)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－８）印刷")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－８）", "")

            Prs_状況Set()
        End If

        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070218", "様式７－２（１－８）", "実様7-2(1-8).csv")
        End If

        If 処理6.Checked Then
            ' The main forms share this PDF, and the year comes from gﾈﾝﾄﾞ.
            Window_Open("PDF/J0702011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
End Class
