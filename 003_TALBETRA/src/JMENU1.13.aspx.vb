' Handles the menu buttons for forms 7-3 (1) to 7-3 (5) and their 附表 variants, each click acting
' on whichever 処理 options are checked. Option 2 runs mae.JIS前 and then a kou update for the
' current year, prefecture number and insurer number, unless gLock is nonzero, and then redirects
' to that form's entry page, which ends the request. Option 4 prints through JPRINT.aspx and logs
' it, option 5 sets up a CSV export, and option 6 opens the form's formula PDF. The 附表 handlers
' first run eight pt steps when option 4 or 5 is checked. The K handlers instead save the chosen
' option and the 複保 flag in Session and move to a separate page, and every handler calls
' Prs_処理Ctrl before reading any option.
Partial Public Class JMENU1
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Handles form 7-3 (1); options are checked in the order 2, 4, 5, 6, and since option 2
    ''' redirects, options 4 to 6 act only when 2 is not checked.
    ''' </summary>
    Protected Sub 様070310_Click(sender As Object, e As EventArgs) Handles 様070310.Click
        Dim ItmP As String
        ' Called before any option is read, as in every click handler of this class.
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            ' With gLock nonzero, neither JIS前 nor the kou update runs, yet the redirect below
            ' still happens.
            If gLock = 0 Then
                ' mae is closed in Finally even if JIS前 throws; the exception still leaves the
                ' handler, so kou is then never opened.
                mae.Open()
                Try
                ' The fifth argument is 0 here, while the 附表 handlers pass 1 to 36 in a loop and 0
                ' only for their final call; 複保F is the value the K handlers set to 1 or 0 from
                ' the 複保 checkbox.
                mae.JIS前("JISY0813", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
                Finally
                mae.Close()
                End Try
                ' kou is opened only after mae has closed, and because the update call passes only
                ' 0, the year, prefecture and insurer numbers reach kou only through these three
                ' fields.
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07031更(0)
                Finally
                kou.Close()
                End Try
            End If

            ' Response.Redirect with one argument ends the current response, so when option 2 is
            ' checked nothing below runs in this request.
            Response.Redirect("J07031画.aspx")

        End If

        If 処理4.Checked = True Then
            ' Each print path passes its own number to PriSelSet (79 here, 92, 93 and 106 to 111
            ' in the others) before the JPRINT.aspx window is opened.
            Call PriSelSet(79)

            ItmP = "JPRINT.aspx?P=J"
            Call Window_Open(ItmP, "様式７－３（１）印刷")

            ' jan.JS印 is called after Window_Open with the same key values and 複保F; its last
            ' argument is 887 for forms (1) and (2) and EdHcd市 for forms (3) to (5).
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)

            ' gﾈﾝﾄﾞ is passed twice; the log entry names the printed form, and Prs_状況Set follows
            ' only on the print path.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１）", "")
            Call Prs_状況Set()
        End If

        ' For this form only the CSV key, title and file name are passed; no pt preparation runs
        ' first, unlike the 附表 handlers.
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07031", "様式７－３（１）", "実様7-3(1).csv")
        End If

        If 処理6.Checked = True Then
            ' The path embeds gﾈﾝﾄﾞ formatted as a four-digit year, so each year needs its own
            ' file: J070301_ followed by that year and .pdf.
            Call Window_Open("PDF/J070301_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Does no processing itself: it records the choices in Mn and Session and hands over to
    ''' JMENU1_K731.aspx.
    ''' </summary>
    Protected Sub 様07031K_Click(sender As Object, e As EventArgs) Handles 様07031K.Click
        Call Prs_処理Ctrl()
        ' 再設F is set to 1 on every click of this button, before the option is recorded.
        Mn.再設F = 1
        ' The checks run from 1 to 6 and each overwrites 処理F, so if options 2 and 4 were both
        ' checked, 処理F ends as 4; with none checked, 処理F keeps its earlier value.
        If 処理1.Checked = True Then
            Mn.処理F = 1
        End If

        If 処理2.Checked = True Then
            Mn.処理F = 2
        End If

        If 処理3.Checked = True Then
            Mn.処理F = 3
        End If

        If 処理4.Checked = True Then
            Mn.処理F = 4
        End If

        If 処理5.Checked = True Then
            Mn.処理F = 5
        End If
        If 処理6.Checked = True Then
            Mn.処理F = 6
        End If
        ' 複保F is reset on every click, 1 when the checkbox is on and 0 otherwise, so no earlier
        ' value carries over.
        If 複保.Checked = True Then
            Mn.複保F = 1
        Else
            Mn.複保F = 0
        End If

        ' Mn is stored only after both flags are set, so the Session copy holds the complete
        ' choice.
        Session("JMENU1") = Mn

        ' gmenu names the target page and gmenu1 this menu; gmenu2 and gmenu3 are cleared so
        ' values from an earlier navigation are not kept in Session("Param").
        pm.gmenu = "JMENU1_K731.aspx"
        pm.gmenu1 = "JMENU1.aspx"
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        Session("Param") = pm
        Response.Redirect("JMENU1_K731.aspx")
    End Sub

    ''' <summary>
    ''' Handles the 附表 of form 7-3 (2); unlike the plain handler it makes 37 JIS前 calls and two kou
    ''' updates, and it prepares pt before printing or CSV output.
    ''' </summary>
    Protected Sub 様070320F_Click(sender As Object, e As EventArgs) Handles 様070320F.Click
        Dim ItmP As String
        Dim s As Integer

        ' s starts at 0, but the For loop overwrites it before any use.
        s = 0
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try

                ' Calls JIS前 once for each s from 1 to 36 under one key, then once more below with
                ' 0 and a second key, 37 calls while mae stays open; a throw in any call stops the
                ' rest and mae is still closed.
                For s = 1 To 36
                    mae.JIS前("JISY08F111", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, 1, 887)
                Next

                mae.JIS前("JISY08F112", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)

                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                '更新クラスの初期値をセット
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

                ' The two updates run in order, 1 before 2, on the same open kou; if the first
                ' throws, the second is skipped.
                kou.J07032F更1(0)
                kou.J07032F更2(0)
                Finally
                kou.Close()
                End Try
            End If

            Response.Redirect("J07032F画.aspx")

        End If

        ' Preparation runs once when option 4, option 5 or both are checked, so checking both
        ' still runs the eight steps only once.
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            ' The pt fields, including gﾈﾝｹﾞﾂ and gdiv which the kou path does not set, are all
            ' assigned before the first step runs.
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            ' The steps run in order from S1 to S8, and only S1 to S4 take 複保F. An exception skips
            ' the remaining steps, is shown through JMsgBox and is not rethrown, and the print and
            ' CSV blocks below are then skipped.
            Try

                pt.J07032FS1(Mn.複保F)
                pt.J07032FS2(Mn.複保F)
                pt.J07032FS3(Mn.複保F)
                pt.J07032FS4(Mn.複保F)
                pt.J07032FS5()
                pt.J07032FS6()
                pt.J07032FS7()
                pt.J07032FS8()
            Catch ex As Exception
                Call JMsgBox("準備処理　様式７－３（２）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If

        ' Reached only when preparation succeeded or was not needed, since its Catch exits the
        ' handler.
        If 処理4.Checked = True Then
            Call PriSelSet(92)
            ItmP = "JPRINT.aspx?P=J"
            Call Window_Open(ItmP, "様式７－３（２）附表")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)

            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２）附表", "")
            Call Prs_状況Set()
        End If


        ' When both 4 and 5 are checked, CSV setup runs after the print and log steps.
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07032F1", "様式７－３（２）附表", "実様7-3(2)附.csv")
        End If

        If 処理6.Checked = True Then
            Call Window_Open("PDF/J070302F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Handles form 7-3 (2) with the same flow as form (1), differing in the JIS前 key, the update
    ''' method, the entry page, PriSelSet number 93 and the file names.
    ''' </summary>
    Protected Sub 様070320_Click(sender As Object, e As EventArgs) Handles 様070320.Click
        Dim ItmP As String
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY08A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                '更新クラスの初期値をセット
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

                kou.J07032更(0)
                Finally
                kou.Close()
                End Try
            End If

            Response.Redirect("J07032画.aspx")

        End If

        If 処理4.Checked = True Then
            Call PriSelSet(93)
            ItmP = "JPRINT.aspx?P=J"
            Call Window_Open(ItmP, "様式７－３（２）")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)

            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２）", "")
            Call Prs_状況Set()
        End If


        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07032", "様式７－３（２）", "実様7-3(2).csv")
        End If

        If 処理6.Checked = True Then
            Call Window_Open("PDF/J070302_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Same as the 7-3 (1) K handler except that JMENU1_K732.aspx is both the stored gmenu and the
    ''' redirect target.
    ''' </summary>
    Protected Sub 様07032K_Click(sender As Object, e As EventArgs) Handles 様07032K.Click
        Call Prs_処理Ctrl()
        Mn.再設F = 1
        If 処理1.Checked = True Then
            Mn.処理F = 1
        End If

        If 処理2.Checked = True Then
            Mn.処理F = 2
        End If

        If 処理3.Checked = True Then
            Mn.処理F = 3
        End If

        If 処理4.Checked = True Then
            Mn.処理F = 4
        End If

        If 処理5.Checked = True Then
            Mn.処理F = 5
        End If
        If 処理6.Checked = True Then
            Mn.処理F = 6
        End If
        If 複保.Checked = True Then
            Mn.複保F = 1
        Else
            Mn.複保F = 0
        End If

        Session("JMENU1") = Mn

        pm.gmenu = "JMENU1_K732.aspx"
        pm.gmenu1 = "JMENU1.aspx"
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        Session("Param") = pm
        Response.Redirect("JMENU1_K732.aspx")
    End Sub

    ''' <summary>
    ''' Handles the 附表 of form 7-3 (3) with the (2) 附表 flow, but JIS前 and JS印 receive EdHcd市 as the
    ''' last argument where the (1) and (2) handlers pass 887.
    ''' </summary>
    Protected Sub 様070330F_Click(sender As Object, e As EventArgs) Handles 様070330F.Click
        Dim ItmP As String
        Dim s As Integer

        s = 0
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try

                For s = 1 To 36
                    mae.JIS前("JISY08F31C", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, 1, EdHcd市)
                Next

                mae.JIS前("JISY08F32C", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)

                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                '更新クラスの初期値をセット
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

                kou.J07033F更1(0)
                kou.J07033F更2(0)
                Finally
                kou.Close()
                End Try
            End If

            Response.Redirect("J07033F画.aspx")

        End If

        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            ' On an exception the message title names the (3) 附表, pt is closed by Finally, and the
            ' handler stops.
            Try

                pt.J07033FS1(Mn.複保F)
                pt.J07033FS2(Mn.複保F)
                pt.J07033FS3(Mn.複保F)
                pt.J07033FS4(Mn.複保F)
                pt.J07033FS5()
                pt.J07033FS6()
                pt.J07033FS7()
                pt.J07033FS8()
            Catch ex As Exception
                Call JMsgBox("準備処理　様式７－３（３）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If

        If 処理4.Checked = True Then
            Call PriSelSet(106)
            ItmP = "JPRINT.aspx?P=J"
            Call Window_Open(ItmP, "様式７－３（３）附表")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)

            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（３）附表", "")
            Call Prs_状況Set()
        End If


        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07033F1", "様式７－３（３）附表", "実様7-3(3)附.csv")
        End If

        If 処理6.Checked = True Then
            Call Window_Open("PDF/J070303F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Handles form 7-3 (3) with one JIS前 call and one update, using EdHcd市 as in all the (3) to
    ''' (5) handlers.
    ''' </summary>
    Protected Sub 様070330_Click(sender As Object, e As EventArgs) Handles 様070330.Click
        Dim ItmP As String
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY0932", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                '更新クラスの初期値をセット
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

                kou.J07033更(0)
                Finally
                kou.Close()
                End Try
            End If

            Response.Redirect("J07033画.aspx")

        End If

        If 処理4.Checked = True Then
            Call PriSelSet(107)
            ItmP = "JPRINT.aspx?P=J"
            Call Window_Open(ItmP, "様式７－３（３）")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)

            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（３）", "")
            Call Prs_状況Set()
        End If


        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07033", "様式７－３（３）", "実様7-3(3).csv")
        End If

        If 処理6.Checked = True Then
            Call Window_Open("PDF/J070303_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Handles the 附表 of form 7-3 (4) with the same flow as the (3) 附表, using its own keys, update
    ''' methods, PriSelSet number 108 and file names.
    ''' </summary>
    Protected Sub 様070340F_Click(sender As Object, e As EventArgs) Handles 様070340F.Click
        Dim ItmP As String
        Dim s As Integer

        s = 0
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try

                For s = 1 To 36
                    mae.JIS前("JISY08F31D", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, 1, EdHcd市)
                Next

                mae.JIS前("JISY08F32D", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)

                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                '更新クラスの初期値をセット
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

                kou.J07034F更1(0)
                kou.J07034F更2(0)
                Finally
                kou.Close()
                End Try
            End If

            Response.Redirect("J07034F画.aspx")

        End If

        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try

                pt.J07034FS1(Mn.複保F)
                pt.J07034FS2(Mn.複保F)
                pt.J07034FS3(Mn.複保F)
                pt.J07034FS4(Mn.複保F)
                pt.J07034FS5()
                pt.J07034FS6()
                pt.J07034FS7()
                pt.J07034FS8()
            Catch ex As Exception
                Call JMsgBox("準備処理　様式７－３（４）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If

        If 処理4.Checked = True Then
            Call PriSelSet(108)
            ItmP = "JPRINT.aspx?P=J"
            Call Window_Open(ItmP, "様式７－３（４）附表")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)

            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（４）附表", "")
            Call Prs_状況Set()
        End If


        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07034F1", "様式７－３（４）附表", "実様7-3(4)附.csv")
        End If

        If 処理6.Checked = True Then
            Call Window_Open("PDF/J070304F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Handles form 7-3 (4), matching the plain (3) handler apart from the key, update method,
    ''' entry page, number 109 and file names.
    ''' </summary>
    Protected Sub 様070340_Click(sender As Object, e As EventArgs) Handles 様070340.Click
        Dim ItmP As String
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY0933", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                '更新クラスの初期値をセット
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

                kou.J07034更(0)
                Finally
                kou.Close()
                End Try
            End If

            Response.Redirect("J07034画.aspx")

        End If

        If 処理4.Checked = True Then
            Call PriSelSet(109)
            ItmP = "JPRINT.aspx?P=J"
            Call Window_Open(ItmP, "様式７－３（４）")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)

            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（４）", "")
            Call Prs_状況Set()
        End If


        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07034", "様式７－３（４）", "実様7-3(4).csv")
        End If

        If 処理6.Checked = True Then
            Call Window_Open("PDF/J070304_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Handles the 附表 of form 7-3 (5); its JIS前 keys end in A, where the (3) and (4) 附表 keys end in
    ''' C and D.
    ''' </summary>
    Protected Sub 様070350F_Click(sender As Object, e As EventArgs) Handles 様070350F.Click
        Dim ItmP As String
        Dim s As Integer

        s = 0
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try

                For s = 1 To 36
                    mae.JIS前("JISY08F31A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, 1, EdHcd市)
                Next

                mae.JIS前("JISY08F32A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)

                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                '更新クラスの初期値をセット
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

                kou.J07035F更1(0)
                kou.J07035F更2(0)
                Finally
                kou.Close()
                End Try
            End If

            Response.Redirect("J07035F画.aspx")

        End If

        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try

                pt.J07035FS1(Mn.複保F)
                pt.J07035FS2(Mn.複保F)
                pt.J07035FS3(Mn.複保F)
                pt.J07035FS4(Mn.複保F)
                pt.J07035FS5()
                pt.J07035FS6()
                pt.J07035FS7()
                pt.J07035FS8()
            Catch ex As Exception
                Call JMsgBox("準備処理　様式７－３（５）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If

        If 処理4.Checked = True Then
            Call PriSelSet(110)
            ItmP = "JPRINT.aspx?P=J"
            Call Window_Open(ItmP, "様式７－３（５）附表")

            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)

            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（５）附表", "")
            Call Prs_状況Set()
        End If


        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07035F1", "様式７－３（５）附表", "実様7-3(5)附.csv")
        End If

        If 処理6.Checked = True Then
            Call Window_Open("PDF/J070305F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Handles form 7-3 (5), the last plain handler, with PriSelSet number 111.
    ''' </summary>
    Protected Sub 様070350_Click(sender As Object, e As EventArgs) Handles 様070350.Click
        Dim ItmP As String
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY0823", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                '更新クラスの初期値をセット
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

                kou.J07035更(0)
                Finally
                kou.Close()
                End Try
            End If

            Response.Redirect("J07035画.aspx")

        End If

        If 処理4.Checked = True Then
            Call PriSelSet(111)
            ItmP = "JPRINT.aspx?P=J"
            Call Window_Open(ItmP, "様式７－３（５）")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)

            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（５）", "")
            Call Prs_状況Set()
        End If


        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07035", "様式７－３（５）", "実様7-3(5).csv")
        End If

        ' Option 6 does not depend on the others: it still runs when 4 or 5 also ran, calling
        ' Window_Open again after the print call.
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J070305_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub


End Class
