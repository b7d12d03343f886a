' Handles a set of form buttons, each running one report for a single form code, with the work
' chosen by which of the 処理 check boxes is ticked. Every handler first calls Prs_処理Ctrl with its
' code. When 処理2 is ticked, it runs the mae and kou steps, each wrapped in Try/Finally so it is
' closed after use; these steps are skipped when gLock is nonzero, and the handler then redirects
' to an entry page. When 処理4 or 処理5 is ticked, the F and FZ handlers run pt.J070211FS1 to FS8
' before any print or CSV step. The shared g-prefixed values are copied onto kou and pt before
' their calls, and 処理6 opens a PDF whose name carries the year of gﾈﾝﾄﾞ, regardless of the other
' boxes.
Partial Public Class JMENU2_K721
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Handles the F variant for code "7216"; that same code string is passed to every later call
    ''' in this handler.
    ''' </summary>
    Protected Sub 様070216F_Click(sender As Object, e As EventArgs) Handles 様070216F.Click

        Dim s As Integer = 0

        ' This call comes before any check box test, so it runs on every click whatever boxes are
        ' ticked.
        Prs_処理Ctrl("7216")
        If 処理2.Checked = True Then
            ' When gLock is nonzero the mae and kou steps are skipped, but the redirect below
            ' still runs, so the user reaches the entry page without these steps running.
            If gLock = 0 Then
                mae.Open()
                Try
                    ' Sixty calls pass s = 1 through 60 as the fourth argument, then one more call
                    ' passes 0 with a different first argument, 61 calls in all per click.
                    For s = 1 To 60
                        mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "7216", Mn.複保F, StHcd組, 887)
                    Next s
                    mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7216", Mn.複保F, StHcd組, 887)
                Finally
                    ' Finally closes mae even when a call throws; the exception still propagates,
                    ' so the kou step and the redirect are then skipped.
                    mae.Close()
                End Try
                kou.Open()
                Try
                    ' These values are set on kou before its two calls, whose own arguments carry
                    ' only the counter 0 and the code.
                    kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                    kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    kou.J070211F更1(0, "7216")
                    kou.J070211F更2(0, "7216")
                Finally
                    kou.Close()
                End Try
            End If
            ' Response.Redirect ends the response by default, so when 処理2 is ticked none of the
            ' print, CSV or PDF branches below run in this request.
            Response.Redirect("J070211F画.aspx")
        End If
        ' Preparation is shared by print and CSV: it runs once when either or both boxes are
        ' ticked, before the separate 処理4 and 処理5 branches.
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            ' pt gets the same values as kou plus gﾈﾝｹﾞﾂ and gdiv, all set before the first S
            ' call.
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            ' An exception from any S call is shown through JMsgBox and ends the handler, so the
            ' print and CSV steps below do not run. Finally closes pt on every path.
            Try
                ' The calls run in fixed order; the first four also take Mn.複保F, while the last
                ' four take only the code.
                pt.J070211FS1(Mn.複保F, "7216")
                pt.J070211FS2(Mn.複保F, "7216")
                pt.J070211FS3(Mn.複保F, "7216")
                pt.J070211FS4(Mn.複保F, "7216")

                pt.J070211FS5("7216")
                pt.J070211FS6("7216")
                pt.J070211FS7("7216")
                pt.J070211FS8("7216")

            Catch ex As Exception
                JMsgBox("準備処理　様式７－２（１－６）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        ' Print path: PriSelSet gets a value specific to this form, the JPRINT.aspx window is
        ' opened, jan.JS印 runs, and then cm.Log_Put and Prs_状況Set are called.
        If 処理4.Checked = True Then
            PriSelSet(53)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－６）附表印刷")
            ' Nothing here is caught, so a throw from jan.JS印 skips the Log_Put and Prs_状況Set
            ' calls that follow.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            ' gﾈﾝﾄﾞ is passed in both the second and third positions; the last argument is an
            ' empty string.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－６）附表", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            ' The CSV ID, title and file name all differ per handler; here the ID ends in "F1" and
            ' the file name carries 附.
            CSVFILE_NAME_SET(Mn.複保F, "JY070216F1", "様式７－２（１－６）附表", "実様7-2(1-6)附.csv")
        End If
        If 処理6.Checked = True Then
            ' ToString("yyyy") yields the four-digit year of gﾈﾝﾄﾞ, so each year maps to its own
            ' PDF; all three F handlers share the J0702011F_ prefix.
            Window_Open("PDF/J0702011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Same flow as the 7216 F handler, but with code "7216Z", the FZ pair of kou calls, the FZ
    ''' entry page and PriSelSet(54).
    ''' </summary>
    Protected Sub 様070216FZ_Click(sender As Object, e As EventArgs) Handles 様070216FZ.Click
        Dim s As Integer = 0

        Prs_処理Ctrl("7216Z")
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                    For s = 1 To 60
                        mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "7216Z", Mn.複保F, StHcd組, 887)
                    Next s
                    mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7216Z", Mn.複保F, StHcd組, 887)
                Finally
                    mae.Close()
                End Try
                kou.Open()
                Try
                    kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                    kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    ' J070211FZ更1 and 更2 take the place of the F pair, still with counter 0.
                    kou.J070211FZ更1(0, "7216Z")
                    kou.J070211FZ更2(0, "7216Z")
                Finally
                    kou.Close()
                End Try
            End If
            ' All FZ handlers redirect to this one page whatever their code.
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
                pt.J070211FS1(Mn.複保F, "7216Z")
                pt.J070211FS2(Mn.複保F, "7216Z")
                pt.J070211FS3(Mn.複保F, "7216Z")
                pt.J070211FS4(Mn.複保F, "7216Z")

                pt.J070211FS5("7216Z")
                pt.J070211FS6("7216Z")
                pt.J070211FS7("7216Z")
                pt.J070211FS8("7216Z")

            Catch ex As Exception
                ' The message title names the 続紙 form, so a failure here can be told apart from
                ' one in the 附表 handler.
                JMsgBox("準備処理　様式７－２（１－６）附表続紙", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked = True Then
            ' 54 here, one more than the 7216 附表 handler's 53.
            PriSelSet(54)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－６）附表続紙印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－６）附表続紙", "")
            Prs_状況Set()

        End If

        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070216FZ1", "様式７－２（１－６）附表続紙", "実様7-2(1-6)附続.csv")
        End If
        If 処理6.Checked = True Then
            ' Uses the FZ PDF prefix, unlike the 附表 handlers, which use the F prefix.
            Window_Open("PDF/J0702011FZ_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Main 7216 form: a single mae call with "JISY08K7" and counter 0 replaces the 61-call loop,
    ''' and no loop variable is needed.
    ''' </summary>
    Protected Sub 様070216_Click(sender As Object, e As EventArgs) Handles 様070216.Click

        Prs_処理Ctrl("7216")
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                    mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7216", Mn.複保F, StHcd組, 887)
                Finally
                    mae.Close()
                End Try
                kou.Open()
                Try
                    kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                    kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    ' J070211更 is given both the base code and its Z variant in one call, unlike
                    ' the F and FZ handlers, which pass one code.
                    kou.J070211更(0, "7216", "7216Z")
                Finally
                    kou.Close()
                End Try
            End If
            ' The plain handlers redirect to J070211画.aspx rather than the F or FZ page.
            Response.Redirect("J070211画.aspx")
        End If
        ' No pt preparation runs in this handler; the print branch goes straight to PriSelSet(55)
        ' and the print window.
        If 処理4.Checked = True Then
            PriSelSet(55)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－６）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－６）", "")
            Prs_状況Set()
        End If

        ' The CSV step is likewise reached without a pt step; its ID "JY070216" has no F or Z
        ' suffix.
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070216", "様式７－２（１－６）", "実様7-2(1-6).csv")

        End If
        If 処理6.Checked = True Then
            ' Plain handlers use the J0702011_ prefix, with no F or FZ.
            Window_Open("PDF/J0702011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' Same as the 7216 F handler with code "7217"; the redirect page and PDF prefix are unchanged,
    ''' while the code, message titles, PriSelSet value and CSV names differ.
    ''' </summary>
    Protected Sub 様070217F_Click(sender As Object, e As EventArgs) Handles 様070217F.Click

        Dim s As Integer = 0

        Prs_処理Ctrl("7217")
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                    For s = 1 To 60
                        mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "7217", Mn.複保F, StHcd組, 887)
                    Next s
                    ' The closing call again passes 0 after the 60 numbered calls, matching the
                    ' 7216 handler.
                    mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7217", Mn.複保F, StHcd組, 887)
                Finally
                    mae.Close()
                End Try
                kou.Open()
                Try
                    kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                    kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    kou.J070211F更1(0, "7217")
                    kou.J070211F更2(0, "7217")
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
                pt.J070211FS1(Mn.複保F, "7217")
                pt.J070211FS2(Mn.複保F, "7217")
                pt.J070211FS3(Mn.複保F, "7217")
                pt.J070211FS4(Mn.複保F, "7217")

                pt.J070211FS5("7217")
                pt.J070211FS6("7217")
                pt.J070211FS7("7217")
                pt.J070211FS8("7217")

            Catch ex As Exception
                ' The title names form (1-7) 附表, so a failure shows which form's preparation
                ' threw.
                JMsgBox("準備処理　様式７－２（１－７）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked = True Then
            ' The three 7217 handlers pass 199, 200 and 201, and the two 7218 handlers pass 202
            ' and 203.
            PriSelSet(199)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－７）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－７）附表", "")
            Prs_状況Set()

        End If

        If 処理5.Checked = True Then
            ' File name 実様7-2(1-7)附.csv follows the same pattern as the 7216 F handler, with the
            ' form number changed.
            CSVFILE_NAME_SET(Mn.複保F, "JY070217F1", "様式７－２（１－７）附表", "実様7-2(1-7)附.csv")

        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J0702011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Same as the 7216 FZ handler, with code "7217Z" throughout.
    ''' </summary>
    Protected Sub 様070217FZ_Click(sender As Object, e As EventArgs) Handles 様070217FZ.Click

        Dim s As Integer = 0

        Prs_処理Ctrl("7217Z")
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                    For s = 1 To 60
                        mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "7217Z", Mn.複保F, StHcd組, 887)
                    Next s
                    mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7217Z", Mn.複保F, StHcd組, 887)
                Finally
                    mae.Close()
                End Try
                kou.Open()
                Try
                    kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                    kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    ' The FZ update pair is shared with the 7216 and 7218 FZ handlers; only the
                    ' code argument differs.
                    kou.J070211FZ更1(0, "7217Z")
                    kou.J070211FZ更2(0, "7217Z")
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
                pt.J070211FS1(Mn.複保F, "7217Z")
                pt.J070211FS2(Mn.複保F, "7217Z")
                pt.J070211FS3(Mn.複保F, "7217Z")
                pt.J070211FS4(Mn.複保F, "7217Z")

                pt.J070211FS5("7217Z")
                pt.J070211FS6("7217Z")
                pt.J070211FS7("7217Z")
                pt.J070211FS8("7217Z")

            Catch ex As Exception
                ' A caught failure exits before PriSelSet(200), so neither print nor CSV runs for
                ' this click.
                JMsgBox("準備処理　様式７－２（１－７）附表続紙", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then
            PriSelSet(200)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－７）附表続紙印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－７）附表続紙", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070217FZ1", "様式７－２（１－７）附表続紙", "実様7-2(1-7)附続.csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J0702011FZ_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Main 7217 form: one mae call with counter 0, then J070211更 given both "7217" and "7217Z".
    ''' </summary>
    Protected Sub 様070217_Click(sender As Object, e As EventArgs) Handles 様070217.Click

        Prs_処理Ctrl("7217")

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                    mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7217", Mn.複保F, StHcd組, 887)
                Finally
                    mae.Close()
                End Try
                kou.Open()
                Try
                    kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                    kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    kou.J070211更(0, "7217", "7217Z")
                Finally
                    kou.Close()
                End Try
            End If
            Response.Redirect("J070211画.aspx")
        End If

        ' As in the main 7216 handler, printing here has no pt step before it.
        If 処理4.Checked = True Then
            PriSelSet(201)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－７）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－７）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            ' The CSV ID "JY070217" has no suffix, matching the plain 7216 pattern.
            CSVFILE_NAME_SET(Mn.複保F, "JY070217", "様式７－２（１－７）", "実様7-2(1-7).csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J0702011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' Same as the other F handlers with code "7218"; it still redirects to J070211F画.aspx and
    ''' opens the J0702011F_ PDF.
    ''' </summary>
    Protected Sub 様070218F_Click(sender As Object, e As EventArgs) Handles 様070218F.Click

        Dim s As Integer = 0

        Prs_処理Ctrl("7218")
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                    For s = 1 To 60
                        mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "7218", Mn.複保F, StHcd組, 887)
                    Next s
                    mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7218", Mn.複保F, StHcd組, 887)
                Finally
                    mae.Close()
                End Try
                kou.Open()
                Try
                    kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                    kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    kou.J070211F更1(0, "7218")
                    kou.J070211F更2(0, "7218")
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
                pt.J070211FS1(Mn.複保F, "7218")
                pt.J070211FS2(Mn.複保F, "7218")
                pt.J070211FS3(Mn.複保F, "7218")
                pt.J070211FS4(Mn.複保F, "7218")

                pt.J070211FS5("7218")
                pt.J070211FS6("7218")
                pt.J070211FS7("7218")
                pt.J070211FS8("7218")

            Catch ex As Exception
                ' Title names form (1-8) 附表 for the message shown on failure.
                JMsgBox("準備処理　様式７－２（１－８）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked = True Then
            ' PriSelSet(202), the value for the 7218 附表 print.
            PriSelSet(202)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－８）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－８）附表", "")
            Prs_状況Set()

        End If

        If 処理5.Checked = True Then
            ' ID "JY070218F1" and file name 実様7-2(1-8)附.csv.
            CSVFILE_NAME_SET(Mn.複保F, "JY070218F1", "様式７－２（１－８）附表", "実様7-2(1-8)附.csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J0702011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Same as the other FZ handlers with code "7218Z", PriSelSet(203) and the FZ entry page.
    ''' </summary>
    Protected Sub 様070218FZ_Click(sender As Object, e As EventArgs) Handles 様070218FZ.Click
        Dim s As Integer = 0

        Prs_処理Ctrl("7218Z")
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                    For s = 1 To 60
                        mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "7218Z", Mn.複保F, StHcd組, 887)
                    Next s
                    mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7218Z", Mn.複保F, StHcd組, 887)
                Finally
                    mae.Close()
                End Try
                kou.Open()
                Try
                    kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                    kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    ' Both FZ updates take counter 0 and "7218Z".
                    kou.J070211FZ更1(0, "7218Z")
                    kou.J070211FZ更2(0, "7218Z")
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
                pt.J070211FS1(Mn.複保F, "7218Z")
                pt.J070211FS2(Mn.複保F, "7218Z")
                pt.J070211FS3(Mn.複保F, "7218Z")
                pt.J070211FS4(Mn.複保F, "7218Z")

                pt.J070211FS5("7218Z")
                pt.J070211FS6("7218Z")
                pt.J070211FS7("7218Z")
                pt.J070211FS8("7218Z")

            Catch ex As Exception
                ' A throw from any FS call is reported under the (1-8) 附表続紙 title and ends the
                ' handler after pt is closed.
                JMsgBox("準備処理　様式７－２（１－８）附表続紙", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked = True Then
            PriSelSet(203)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－８）附表続紙印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－８）附表続紙", "")
            Prs_状況Set()

        End If

        If 処理5.Checked = True Then
            ' ID "JY070218FZ1" and file name 実様7-2(1-8)附続.csv, where 続 marks the 続紙 output.
            CSVFILE_NAME_SET(Mn.複保F, "JY070218FZ1", "様式７－２（１－８）附表続紙", "実様7-2(1-8)附続.csv")
        End If
        If 処理6.Checked = True Then
            ' The 処理6 branch is independent of print and CSV, so it also runs when only 処理6 is
            ' ticked.
            Window_Open("PDF/J0702011FZ_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
End Class
