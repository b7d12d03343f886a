' Handles the option, text-box and button events of a menu page that, for one form family keyed by
' codes such as 7211, 7211Z, 7212, 7212Z and 7213, rebuilds data, prints, exports CSV or opens a
' per-year formula PDF. Each button handler passes its code to Prs_処理Ctrl, then checks the 処理
' options in a fixed order: 処理2 rebuilds through mae then kou and redirects, 処理4 or 処理5 run the
' eight pt preparation steps before printing or export, and 処理6 opens the PDF. The F and FZ
' handlers differ only in code, PriSelSet number, messages and file names, while the plain 7211
' and 7212 handlers make one mae call and skip the pt steps. gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are passed to mae or copied onto kou and pt before use, and HCD_TextChanged is the
' only handler here that changes gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
Imports System.Data.SqlClient
Partial Public Class JMENU2_K721
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Toggling 処理6 or 複保 does no data work here; it only re-evaluates the button state through
    ''' Prs_ボタンCtrl.
    ''' </summary>
    Protected Sub 処理6_CheckedChanged(sender As Object, e As EventArgs) Handles 処理6.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    Protected Sub 複保_CheckedChanged(sender As Object, e As EventArgs) Handles 複保.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    Protected Sub HCD_TextChanged(sender As Object, e As EventArgs) Handles HCD.TextChanged

        '   保険者が変わった
        If Not IsNumeric(HCD.Text) OrElse CDbl(HCD.Text) > Integer.MaxValue OrElse CDbl(HCD.Text) < Integer.MinValue Then
            ' Text that is not numeric or falls outside the Integer range is replaced by the last
            ' accepted number, so the CInt calls below cannot fail.
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        End If
        ' CInt rounds any fraction to even, so "12.5" becomes 12 and "13.5" becomes 14.
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = CInt(HCD.Text)
        pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = CInt(HCD.Text)
        ' pm is written back to Session("Param") so the new number is still there on later
        ' requests and pages that read that entry.
        Session("Param") = pm

        ' Pads to at least three digits, so an entry of "7" shows as "007" while "1234" stays
        ' "1234".
        HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")

        ' The filter string is built from the reformatted code and the current prefecture number,
        ' and the name shown in HNM comes from the matching 保険者マスタ row.
        HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")

        ' These run after gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and HNM are updated, so they work from the newly chosen
        ' number.
        Prs_有無Set()
        Prs_状況Set()
        Prs_ボタンCtrl()

    End Sub

    '■■■ クリックイベント ■■■

    Protected Sub 様070211F_Click(sender As Object, e As EventArgs) Handles 様070211F.Click

        Dim i As Integer = 0

        ' The code string given here is the same one used by every later call in this handler, so
        ' it ties the mae, kou and pt steps to this form.
        Call Prs_処理Ctrl("7211")

        If 処理2.Checked = True Then
            ' With gLock other than 0 the rebuild is skipped, but the redirect below still
            ' happens.
            If gLock = 0 Then
                mae.Open()
                Try
                ' Sixty calls with i from 1 to 60 on JISY08KF721, then one more with 0 on
                ' JISY08KF722, for 61 calls in all. mae is closed in Finally, but an exception
                ' still propagates, so kou is not run.
                For i = 1 To 60
                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7211", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7211", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                ' kou runs only after mae is closed, and its fields are set before the two update
                ' steps because those steps are called with only a number and the code.
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070211F更1(0, "7211")
                kou.J070211F更2(0, "7211")
                Finally
                kou.Close()
                End Try
            End If
            ' Response.Redirect ends the current response, so when 処理2 is checked, the print, CSV
            ' and PDF branches below do not run in this request.
            Response.Redirect("J070211F画.aspx")
        End If

        ' Printing and CSV export both depend on the eight preparation steps, so they run once
        ' here even when both 処理4 and 処理5 are checked.
        If 処理4.Checked = True Or 処理5.Checked = True Then

            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            ' Finally closes pt even if a step throws. A failure is reported with JMsgBox and ends
            ' the handler, so the print or CSV branch below does not run.
            Try
                ' Steps 1 to 4 also take Mn.複保F and steps 5 to 8 take only the code. They run in
                ' order, and the first one that throws stops the rest.
                pt.J070211FS1(Mn.複保F, "7211")
                pt.J070211FS2(Mn.複保F, "7211")
                pt.J070211FS3(Mn.複保F, "7211")
                pt.J070211FS4(Mn.複保F, "7211")
                pt.J070211FS5("7211")
                pt.J070211FS6("7211")
                pt.J070211FS7("7211")
                pt.J070211FS8("7211")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－２（１－１）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If


        ' Both 処理4 and 処理5 may be checked, and then printing runs before the CSV step.
        If 処理4.Checked = True Then

            ' The number passed to PriSelSet differs per form: 38 to 44 in the order of the
            ' handlers on this page.
            PriSelSet(38)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－１）附表印刷")
            ' Takes the same year, prefecture, insurer, 複保F and StHcd組 values as the mae calls,
            ' with 887 as the last argument here too.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－１）附表", "")
            ' Prs_状況Set is called again after printing and logging, so it runs after the print
            ' work.
            Prs_状況Set()

        End If

        If 処理5.Checked = True Then
            ' Each form passes its own key, title and download file name; this handler uses
            ' JY070211F1 and 実様7-2(1-1)附.csv.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070211F1", "様式７－２（１－１）附表", "実様7-2(1-1)附.csv")
        End If

        If 処理6.Checked = True Then
            ' The PDF name is built from gﾈﾝﾄﾞ formatted as a four-digit year, so each year needs
            ' its own file under PDF/.
            Window_Open("PDF/J0702011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Same flow as 様070211F_Click with code 7211Z. kou calls the FZ update pair, the redirect goes
    ''' to J070211FZ画.aspx, and the print number is 39.
    ''' </summary>
    Protected Sub 様070211FZ_Click(sender As Object, e As EventArgs) Handles 様070211FZ.Click
        Dim i As Integer = 0

        Call Prs_処理Ctrl("7211Z")

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                For i = 1 To 60
                    ' The 60-iteration loop and the final JISY08KF722 call match the 7211 handler
                    ' exactly, apart from the 7211Z code.
                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7211Z", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7211Z", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070211FZ更1(0, "7211Z")
                kou.J070211FZ更2(0, "7211Z")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070211FZ画.aspx")
        End If

        If 処理4.Checked = True Or 処理5.Checked = True Then

            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            Try
                pt.J070211FS1(Mn.複保F, "7211Z")
                pt.J070211FS2(Mn.複保F, "7211Z")
                pt.J070211FS3(Mn.複保F, "7211Z")
                pt.J070211FS4(Mn.複保F, "7211Z")
                pt.J070211FS5("7211Z")
                pt.J070211FS6("7211Z")
                pt.J070211FS7("7211Z")
                pt.J070211FS8("7211Z")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－２（１－１）附表続紙", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If


        If 処理4.Checked = True Then

            PriSelSet(39)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－１）附表続紙印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－１）附表続紙", "")
            Prs_状況Set()

        End If

        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070211FZ1", "様式７－２（１－１）附表続紙", "実様7-2(1-1)附続.csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J0702011FZ_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Unlike the F and FZ handlers, this one makes a single mae call with 0 and has no pt
    ''' preparation before printing or CSV export.
    ''' </summary>
    Protected Sub 様070211_Click(sender As Object, e As EventArgs) Handles 様070211.Click

        Call Prs_処理Ctrl("7211")

        If 処理2.Checked = True Then
            '   処理２　前年度向け
            If gLock = 0 Then
                mae.Open()
                Try
                ' One call on JISY08K7 replaces the 61-call sequence used by the F and FZ
                ' handlers.
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7211", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' J070211更 receives both the base code and its Z code, so one update covers both.
                kou.J070211更(0, "7211", "7211Z")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070211画.aspx")
        End If

        ' No pt preparation runs before printing here, so the print relies on data that earlier
        ' work already produced.
        If 処理4.Checked = True Then
            PriSelSet(40)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－１）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－１）", "")
            Prs_状況Set()

        End If

        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070211", "様式７－２（１－１）", "実様7-2(1-1).csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J0702011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Same flow as the 7211F handler with code 7212. It reuses the J070211F updates and the
    ''' J070211F画.aspx redirect, so only the code string tells the two apart.
    ''' </summary>
    Protected Sub 様070212F_Click(sender As Object, e As EventArgs) Handles 様070212F.Click
        Dim i As Integer = 0

        Call Prs_処理Ctrl("7212")

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                For i = 1 To 60
                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7212", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7212", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The update methods are the 070211 ones. They are told apart by the 7212 code,
                ' not by separate methods.
                kou.J070211F更1(0, "7212")
                kou.J070211F更2(0, "7212")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070211F画.aspx")
        End If

        If 処理4.Checked = True Or 処理5.Checked = True Then

            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            Try
                pt.J070211FS1(Mn.複保F, "7212")
                pt.J070211FS2(Mn.複保F, "7212")
                pt.J070211FS3(Mn.複保F, "7212")
                pt.J070211FS4(Mn.複保F, "7212")
                pt.J070211FS5("7212")
                pt.J070211FS6("7212")
                pt.J070211FS7("7212")
                pt.J070211FS8("7212")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－２（１－２）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If


        If 処理4.Checked = True Then

            PriSelSet(41)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－２）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－２）附表", "")
            Prs_状況Set()

        End If

        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070212F1", "様式７－２（１－２）附表", "実様7-2(1-2)附.csv")
        End If

        If 処理6.Checked = True Then
            ' The PDF path is the same J0702011F pattern used by the 7211F handler.
            Window_Open("PDF/J0702011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Same flow as 様070211FZ_Click with code 7212Z and print number 42.
    ''' </summary>
    Protected Sub 様070212FZ_Click(sender As Object, e As EventArgs) Handles 様070212FZ.Click
        Dim i As Integer = 0

        Call Prs_処理Ctrl("7212Z")

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                For i = 1 To 60
                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7212Z", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7212Z", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070211FZ更1(0, "7212Z")
                kou.J070211FZ更2(0, "7212Z")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070211FZ画.aspx")
        End If

        If 処理4.Checked = True Or 処理5.Checked = True Then

            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            Try
                pt.J070211FS1(Mn.複保F, "7212Z")
                pt.J070211FS2(Mn.複保F, "7212Z")
                pt.J070211FS3(Mn.複保F, "7212Z")
                pt.J070211FS4(Mn.複保F, "7212Z")
                pt.J070211FS5("7212Z")
                pt.J070211FS6("7212Z")
                pt.J070211FS7("7212Z")
                pt.J070211FS8("7212Z")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－２（１－２）附表続紙", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If


        If 処理4.Checked = True Then

            PriSelSet(42)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－２）附表続紙印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－２）附表続紙", "")
            Prs_状況Set()

        End If

        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070212FZ1", "様式７－２（１－２）附表続紙", "実様7-2(1-2)附続.csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J0702011FZ_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Same flow as 様070211_Click with codes 7212 and 7212Z and print number 43.
    ''' </summary>
    Protected Sub 様070212_Click(sender As Object, e As EventArgs) Handles 様070212.Click

        Call Prs_処理Ctrl("7212")

        If 処理2.Checked = True Then
            '   処理２　前年度向け
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7212", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' As in the 7211 handler, both the base and Z codes are passed so one update
                ' covers both forms.
                kou.J070211更(0, "7212", "7212Z")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070211画.aspx")
        End If

        If 処理4.Checked = True Then
            PriSelSet(43)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－２）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－２）", "")
            Prs_状況Set()

        End If

        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070212", "様式７－２（１－２）", "実様7-2(1-2).csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J0702011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Same flow as the 7211F handler with code 7213 and print number 44. It reuses the J070211F
    ''' updates, redirect and PDF path pattern.
    ''' </summary>
    Protected Sub 様070213F_Click(sender As Object, e As EventArgs) Handles 様070213F.Click
        Dim i As Integer = 0

        Call Prs_処理Ctrl("7213")

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                For i = 1 To 60
                    ' The 61-call sequence matches the other F handlers, with 7213 as the code.
                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7213", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7213", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070211F更1(0, "7213")
                kou.J070211F更2(0, "7213")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070211F画.aspx")
        End If

        If 処理4.Checked = True Or 処理5.Checked = True Then

            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            Try
                pt.J070211FS1(Mn.複保F, "7213")
                pt.J070211FS2(Mn.複保F, "7213")
                pt.J070211FS3(Mn.複保F, "7213")
                pt.J070211FS4(Mn.複保F, "7213")
                pt.J070211FS5("7213")
                pt.J070211FS6("7213")
                pt.J070211FS7("7213")
                ' Step 8 is the last preparation step; an exception from any of the eight reports
                ' the 1-3 附表 message and ends the handler before printing or export.
                pt.J070211FS8("7213")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－２（１－３）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If


        If 処理4.Checked = True Then

            PriSelSet(44)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－３）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－３）附表", "")
            Prs_状況Set()

        End If

        If 処理5.Checked = True Then
            ' Uses the CSV key JY070213F1 and the file name 実様7-2(1-3)附.csv.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070213F1", "様式７－２（１－３）附表", "実様7-2(1-3)附.csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J0702011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
            Exit Sub
        End If

    End Sub


End Class
