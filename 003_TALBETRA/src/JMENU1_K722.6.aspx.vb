' Handles clicks on a set of form buttons, each tied to one four-digit form code from 7222 to 7226
' that it passes to every processing call it makes. A click acts on whichever of the checkboxes
' 処理2, 処理4, 処理5 and 処理6 are checked, tested in that order as separate If blocks, so several can
' run in one click. 処理2 rebuilds data through mae and then kou and redirects to an edit page. 処理4
' prints and 処理5 exports CSV; in the F variants both first run one shared preparation pass through
' pt. 処理6 opens a yearly PDF of formulas.
Partial Public Class JMENU1_K722
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Handles form 7222 in its F variant. Every call below repeats the literal "7222", so changing
    ''' the code means editing every occurrence.
    ''' </summary>
    Protected Sub 様070222F_Click(sender As Object, e As EventArgs) Handles 様070222F.Click

        ' The loop counter is only the group index passed to JIS前07 in the 処理2 loop.
        Dim i組 As Integer = 0

        ' Runs before any checkbox is tested, with the same code that the later calls receive.
        Call Prs_処理Ctrl("7222")

        ' Preparation runs only when gLock is 0. The redirect below still happens when it is not,
        ' so a locked click goes to the edit page without rebuilding.
        If 処理2.Checked = True Then
            If gLock = 0 Then
                ' Open comes before Try, so the Finally closes mae only once it is open. An
                ' exception from JIS前07 is not caught here: it leaves the Sub after closing mae,
                ' and skips the kou updates and the redirect.
                mae.Open()
                Try

                ' Calls JIS前07 36 times with "JISY08KF721" and i組 running from 1 to 36. One more
                ' call follows with "JISY08KF722" and group 0, so the per-group passes finish
                ' before the group-0 pass.
                For i組 = 1 To 36
                    Call mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i組, "7222", Mn.複保F, StHcd組, 887)
                Next
                Call mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7222", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                ' The update calls receive only (0, code), so the year and the two number fields
                ' must be set on kou first.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' 更1 runs before 更2 in the same open session, and the Finally closes kou even if
                ' either throws.
                kou.J070221F更1(0, "7222")
                kou.J070221F更2(0, "7222")
                Finally
                kou.Close()
                End Try
            End If
            ' Response.Redirect(url) ends the response by default, so when 処理2 is checked the
            ' print, CSV and PDF blocks below are not reached on this click.
            Response.Redirect("J070221F画.aspx")
        End If

        ' Preparation is shared by print and CSV. If both boxes are checked it runs once, not
        ' twice.
        If (処理4.Checked = True) Or (処理5.Checked = True) Then
            ' pt is opened and given its five fields before the Try, so its FS methods read these
            ' values rather than taking them as arguments.
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            Try
                ' FS1 to FS4 receive Mn.複保F and the form code, and FS5 to FS8 receive only the
                ' code. They run in numeric order.
                pt.J070221FS1(Mn.複保F, "7222")
                pt.J070221FS2(Mn.複保F, "7222")
                pt.J070221FS3(Mn.複保F, "7222")
                pt.J070221FS4(Mn.複保F, "7222")
                pt.J070221FS5("7222")
                pt.J070221FS6("7222")
                pt.J070221FS7("7222")
                pt.J070221FS8("7222")
            Catch ex As Exception
                ' On any failure the message is shown and Exit Sub leaves at once. The Finally
                ' still closes pt first, and neither printing nor CSV output happens for this
                ' click.
                JMsgBox("準備処理　様式７－２（２－２）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then
            ' Selects print number 60 before the print window opens. Each F handler in this class
            ' passes an even number and each plain handler an odd one, from 60 to 68.
            Call PriSelSet(60)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－２（２－２）附表印刷")
            ' Print status is recorded, logged and refreshed on every print request whose
            ' preparation above succeeded.
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－２）附表", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            ' Passes Mn.複保F, the CSV id "JY070222F1", a title and the download file name. In this
            ' handler the CSV is built only after the pt preparation above succeeded.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070222F1", "様式７－２（２－２）附表", "実様7-2(2-2)附.csv")
        End If
        If 処理6.Checked = True Then
            ' The PDF name takes the four-digit year of gﾈﾝﾄﾞ from ToString("yyyy"). Every F
            ' handler opens the same J0702021F_ file whatever its form code.
            Call Window_Open("PDF/J0702021F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Plain variant of form 7222. It has no pt preparation step, so print and CSV run directly
    ''' from the checkboxes.
    ''' </summary>
    Protected Sub 様070222_Click(sender As Object, e As EventArgs) Handles 様070222.Click
        Call Prs_処理Ctrl("7222")

        If 処理2.Checked = True Then
            If gLock = 0 Then

                mae.Open()
                Try
                ' The single "JISY08K7" call with group 0 stands where the F variant loops over 36
                ' groups.
                Call mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7222", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Only one update call here, against 更1 and 更2 in the F variant.
                kou.J070221更(0, "7222")
                Finally
                kou.Close()
                End Try
            End If
            ' All plain handlers redirect to J070221画.aspx, and all F handlers redirect to
            ' J070221F画.aspx.
            Response.Redirect("J070221画.aspx")
        End If

        If 処理4.Checked = True Then
            ' Print number 61, the odd partner of 60 used by the F handler for the same code.
            Call PriSelSet(61)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－２（２－２）印刷")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－２）", "")
            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            ' There is no preparation call before this export, unlike in the F handlers.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070222", "様式７－２（２－２）", "実様7-2(2-2).csv")
        End If
        If 処理6.Checked = True Then
            ' Plain handlers share the J0702021_ PDF, which differs from the F file only by the
            ' missing F.
            Call Window_Open("PDF/J0702021_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' Same flow as the 7222 F handler, with code "7223", print number 62, CSV id "JY070223F1" and
    ''' messages naming (２－３).
    ''' </summary>
    Protected Sub 様070223F_Click(sender As Object, e As EventArgs) Handles 様070223F.Click

        Dim i組 As Integer = 0

        Call Prs_処理Ctrl("7223")


        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try

                ' The 36-group loop is identical to the 7222 F handler apart from the code
                ' argument.
                For i組 = 1 To 36
                    Call mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i組, "7223", Mn.複保F, StHcd組, 887)
                Next
                Call mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7223", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070221F更1(0, "7223")
                kou.J070221F更2(0, "7223")
                Finally
                kou.Close()
                End Try
            End If
            ' The redirect target does not depend on the form code.
            Response.Redirect("J070221F画.aspx")
        End If

        If (処理4.Checked = True) Or (処理5.Checked = True) Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            Try
                pt.J070221FS1(Mn.複保F, "7223")
                pt.J070221FS2(Mn.複保F, "7223")
                pt.J070221FS3(Mn.複保F, "7223")
                pt.J070221FS4(Mn.複保F, "7223")
                pt.J070221FS5("7223")
                pt.J070221FS6("7223")
                pt.J070221FS7("7223")
                pt.J070221FS8("7223")
            Catch ex As Exception
                ' The message title names the sub-form, so a failure shows which form's
                ' preparation stopped.
                JMsgBox("準備処理　様式７－２（２－３）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then
            ' Print number 62 for the F variant of 7223.
            Call PriSelSet(62)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－２（２－３）附表印刷")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－３）附表", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            ' CSV id "JY070223F1" follows the pattern JY07022 plus the last digit of the code plus
            ' F1.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070223F1", "様式７－２（２－３）附表", "実様7-2(2-3)附.csv")
        End If
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J0702021F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Plain variant of 7223, following the 7222 plain handler with code "7223", print number 63
    ''' and CSV id "JY070223".
    ''' </summary>
    Protected Sub 様070223_Click(sender As Object, e As EventArgs) Handles 様070223.Click
        Call Prs_処理Ctrl("7223")

        If 処理2.Checked = True Then
            If gLock = 0 Then

                mae.Open()
                Try
                Call mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7223", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Only the code argument differs from the 7222 plain update.
                kou.J070221更(0, "7223")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070221画.aspx")
        End If


        If 処理4.Checked = True Then
            ' Print number 63.
            Call PriSelSet(63)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－２（２－３）印刷")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－３）", "")
            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070223", "様式７－２（２－３）", "実様7-2(2-3).csv")
        End If
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J0702021_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' F variant of 7224, with print number 64, CSV id "JY070224F1" and messages naming (２－４).
    ''' </summary>
    Protected Sub 様070224F_Click(sender As Object, e As EventArgs) Handles 様070224F.Click

        Dim i組 As Integer = 0

        Call Prs_処理Ctrl("7224")


        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try

                For i組 = 1 To 36
                    ' The loop again ends at 36 before the group-0 "JISY08KF722" call.
                    Call mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i組, "7224", Mn.複保F, StHcd組, 887)
                Next
                Call mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7224", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070221F更1(0, "7224")
                kou.J070221F更2(0, "7224")
                Finally
                kou.Close()
                End Try
            End If
            ' The redirect target is the same for every F handler.
            Response.Redirect("J070221F画.aspx")
        End If

        If (処理4.Checked = True) Or (処理5.Checked = True) Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            Try
                ' The fields set on pt just above are the values these methods work from.
                pt.J070221FS1(Mn.複保F, "7224")
                pt.J070221FS2(Mn.複保F, "7224")
                pt.J070221FS3(Mn.複保F, "7224")
                pt.J070221FS4(Mn.複保F, "7224")
                pt.J070221FS5("7224")
                pt.J070221FS6("7224")
                pt.J070221FS7("7224")
                pt.J070221FS8("7224")
            Catch ex As Exception
                ' A failed preparation pass shows this message and stops the click before
                ' printing.
                JMsgBox("準備処理　様式７－２（２－４）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then
            ' Print number 64.
            Call PriSelSet(64)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－２（２－４）附表印刷")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－４）附表", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070224F1", "様式７－２（２－４）附表", "実様7-2(2-4)附.csv")
        End If
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J0702021F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Plain variant of 7224, with print number 65 and CSV id "JY070224".
    ''' </summary>
    Protected Sub 様070224_Click(sender As Object, e As EventArgs) Handles 様070224.Click
        Call Prs_処理Ctrl("7224")

        If 処理2.Checked = True Then
            If gLock = 0 Then

                mae.Open()
                Try
                Call mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7224", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Single update call for code "7224".
                kou.J070221更(0, "7224")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070221画.aspx")
        End If

        If 処理4.Checked = True Then
            ' Print number 65.
            Call PriSelSet(65)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－２（２－４）印刷")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－４）", "")
            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070224", "様式７－２（２－４）", "実様7-2(2-4).csv")
        End If
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J0702021_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' F variant of 7225, with print number 66, CSV id "JY070225F1" and messages naming (２－５).
    ''' </summary>
    Protected Sub 様070225F_Click(sender As Object, e As EventArgs) Handles 様070225F.Click

        Dim i組 As Integer = 0

        Call Prs_処理Ctrl("7225")


        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try

                For i組 = 1 To 36
                    ' Group index i組 runs 1 through 36 for code "7225".
                    Call mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i組, "7225", Mn.複保F, StHcd組, 887)
                Next
                Call mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7225", Mn.複保F, StHcd組, 887)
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

        If (処理4.Checked = True) Or (処理5.Checked = True) Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            Try
                ' FS1 to FS4 take Mn.複保F as well as the code "7225".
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

        If 処理4.Checked = True Then
            ' Print number 66.
            Call PriSelSet(66)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－２（２－５）附表印刷")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－５）附表", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            ' CSV id "JY070225F1" with the file name 実様7-2(2-5)附.csv.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070225F1", "様式７－２（２－５）附表", "実様7-2(2-5)附.csv")
        End If
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J0702021F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Plain variant of 7225, with print number 67 and CSV id "JY070225".
    ''' </summary>
    Protected Sub 様070225_Click(sender As Object, e As EventArgs) Handles 様070225.Click
        Call Prs_処理Ctrl("7225")

        If 処理2.Checked = True Then
            If gLock = 0 Then

                mae.Open()
                Try
                Call mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7225", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Single update call for code "7225".
                kou.J070221更(0, "7225")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070221画.aspx")
        End If

        If 処理4.Checked = True Then
            ' Print number 67.
            Call PriSelSet(67)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－２（２－５）印刷")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－５）", "")
            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070225", "様式７－２（２－５）", "実様7-2(2-5).csv")
        End If
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J0702021_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' F variant of 7226, with print number 68, CSV id "JY070226F1" and messages naming (２－６).
    ''' </summary>
    Protected Sub 様070226F_Click(sender As Object, e As EventArgs) Handles 様070226F.Click

        Dim i組 As Integer = 0

        Call Prs_処理Ctrl("7226")


        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try

                For i組 = 1 To 36
                    ' Group index i組 runs 1 through 36 for code "7226".
                    Call mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i組, "7226", Mn.複保F, StHcd組, 887)
                Next
                Call mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7226", Mn.複保F, StHcd組, 887)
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
            ' When 処理2 is checked, the request ends here and the blocks below do not run.
            Response.Redirect("J070221F画.aspx")
        End If

        If (処理4.Checked = True) Or (処理5.Checked = True) Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            Try
                ' FS1 to FS4 take Mn.複保F as well as the code "7226".
                pt.J070221FS1(Mn.複保F, "7226")
                pt.J070221FS2(Mn.複保F, "7226")
                pt.J070221FS3(Mn.複保F, "7226")
                pt.J070221FS4(Mn.複保F, "7226")
                pt.J070221FS5("7226")
                pt.J070221FS6("7226")
                pt.J070221FS7("7226")
                pt.J070221FS8("7226")
            Catch ex As Exception
                ' Exit Sub skips the print, CSV and PDF blocks, but the Finally still closes pt.
                JMsgBox("準備処理　様式７－２（２－６）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then
            ' Print number 68, the last in this class.
            Call PriSelSet(68)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－２（２－６）附表印刷")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－６）附表", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            ' The CSV is exported only after the shared preparation completed without an
            ' exception.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070226F1", "様式７－２（２－６）附表", "実様7-2(2-6)附.csv")
        End If
        If 処理6.Checked = True Then
            ' The PDF opens independently of the other options, because 処理6 is tested on its own.
            Call Window_Open("PDF/J0702021F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

End Class
