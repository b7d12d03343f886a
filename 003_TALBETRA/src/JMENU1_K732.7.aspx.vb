' Runs the menu buttons for one family of report forms. Each form button first calls Prs_処理Ctrl
' with a four-character form code, then acts on whichever of the 処理2, 処理4, 処理5 and 処理6 checkboxes
' are checked. 処理2 rebuilds data through mae and then kou, each opened and closed around its
' calls, and redirects to an edit screen. 処理4 prints, 処理5 sets up a CSV file and 処理6 opens a PDF
' of formulas. The "F" buttons also run a pt preparation pass before printing or CSV output. The
' shared year and number fields (gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) are copied onto those
' objects before each call.
Partial Public Class JMENU1_K732
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Handler for form code "7326". The other non-F form handlers below follow the same steps and
    ''' differ only in the code, the print number and the labels.
    ''' </summary>
    Protected Sub 様070326_Click(sender As Object, e As EventArgs) Handles 様070326.Click
        ' Runs before any checkbox is read, with the same code that is later passed to every data
        ' call in this handler.
        Prs_処理Ctrl("7326")
        If 処理2.Checked Then
            ' When gLock is nonzero, both rebuild steps are skipped, but the redirect below still
            ' happens.
            If gLock = 0 Then
                ' The mae pass must finish before kou runs. Each Open has a matching Close in
                ' Finally, so the object is closed even when a call throws; that exception then
                ' leaves the handler and the redirect is skipped.
                mae.Open()
                Try
                ' The fifth argument is 0 here. The F handlers instead loop it from 1 to 36 under
                ' a different key.
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7326", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                ' J070321更 receives only a number and the form code, so the year and the two
                ' numbers must be set on kou before the call.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070321更(0, "7326")
                Finally
                kou.Close()
                End Try
            End If

            ' Response.Redirect ends the response by default. When 処理2 is checked, the 処理4 to 処理6
            ' blocks below therefore never run in the same click.
            Response.Redirect("J070321画.aspx")
        End If
        ' The checks are separate If blocks, not ElseIf. With several boxes checked, printing, CSV
        ' setup and the PDF window can all happen in one click.
        If 処理4.Checked Then
            ' The number passed to PriSelSet is distinct for each form: 105 here, 220 to 225, 247
            ' and 248 in the later handlers, and 999 or 0 for the batch button.
            PriSelSet(105)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（２－６）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            ' The same year value fills both year arguments of the log entry; the page's HNM text
            ' and a fixed label name the action.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－６）", "")
            ' Called only after the print window and JS印 have been issued.
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            ' Passes the multi-insurer flag, an export identifier, the form label and the download
            ' file name.
            CSVFILE_NAME_SET(Mn.複保F, "JY070326", "様式７－３（２－６）", "実様7-3(2-6).csv")
        End If
        If 処理6.Checked Then
            ' The file name is built from the four-digit year of gﾈﾝﾄﾞ, so a year of 2024 gives
            ' "PDF/J0703021_2024.pdf". The F handlers use the J0703021F_ prefix instead.
            Window_Open("PDF/J0703021_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' F handler for code "7327". Compared with the plain handler it loops the rebuild, runs two
    ''' kou steps, redirects to the F edit page and runs a pt preparation pass.
    ''' </summary>
    Protected Sub 様070327F_Click(sender As Object, e As EventArgs) Handles 様070327F.Click
        Dim s As Integer = 0
        Prs_処理Ctrl("7327")
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Makes 36 calls with s running from 1 to 36 under the first key, then one call
                ' with 0 under the second key. All 37 calls happen inside the single Open/Close
                ' pair.
                For s = 1 To 36
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "7327", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7327", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The two update steps run in this order inside one Open/Close. If the first
                ' throws, the second is skipped and Close still runs.
                kou.J070321F更1(0, "7327")
                kou.J070321F更2(0, "7327")
                Finally
                kou.Close()
                End Try
            End If

            ' Sends the user to the F edit screen, whereas the plain handlers use J070321画.aspx.
            Response.Redirect("J070321F画.aspx")
        End If
        ' The preparation pass is needed for both printing and CSV output. It runs once when both
        ' boxes are checked.
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()

            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            ' pt receives the month (gﾈﾝｹﾞﾂ) and gdiv as well as the fields kou gets, and all of
            ' them are set before the eight steps run.
            pt.gdiv = gdiv

            Try
                'Ｆ（様式７－３（２－７）附表）
                pt.J070321FS1(Mn.複保F, "7327")
                ' Steps 1 to 4 also take the multi-insurer flag; steps 5 to 8 take only the form
                ' code. The steps run strictly in sequence, so a failure stops the ones after it.
                pt.J070321FS2(Mn.複保F, "7327")
                pt.J070321FS3(Mn.複保F, "7327")
                pt.J070321FS4(Mn.複保F, "7327")
                pt.J070321FS5("7327")
                pt.J070321FS6("7327")
                pt.J070321FS7("7327")
                pt.J070321FS8("7327")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－３（２－７）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked Then
            ' Uses a separate print number from the plain 7327 form, which uses 221.
            PriSelSet(220)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（２－７）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－７）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            ' The F export identifier adds "F1" to the plain form's identifier, and the download
            ' file name adds 附.
            CSVFILE_NAME_SET(Mn.複保F, "JY070327F1", "様式７－３（２－７）附表", "実様7-3(2-7)附.csv")
        End If
        If 処理6.Checked Then
            Window_Open("PDF/J0703021F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Plain handler for code "7327". Apart from the code, print number 221 and labels, its steps
    ''' match the 7326 handler.
    ''' </summary>
    Protected Sub 様070327_Click(sender As Object, e As EventArgs) Handles 様070327.Click
        Prs_処理Ctrl("7327")
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7327", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070321更(0, "7327")
                Finally
                kou.Close()
                End Try
            End If

            Response.Redirect("J070321画.aspx")
        End If
        If 処理4.Checked Then
            PriSelSet(221)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（２－７）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－７）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070327", "様式７－３（２－７）", "実様7-3(2-7).csv")
        End If
        If 処理6.Checked Then
            Window_Open("PDF/J0703021_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' F handler for code "7328". It matches the 7327 F handler except for the code, print number
    ''' 222 and labels.
    ''' </summary>
    Protected Sub 様070328F_Click(sender As Object, e As EventArgs) Handles 様070328F.Click
        Dim s As Integer = 0
        Prs_処理Ctrl("7328")
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                For s = 1 To 36
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "7328", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7328", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070321F更1(0, "7328")
                kou.J070321F更2(0, "7328")
                Finally
                kou.Close()
                End Try
            End If

            Response.Redirect("J070321F画.aspx")
        End If
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()

            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            Try
                'Ｆ（様式７－３（２－８）附表）
                pt.J070321FS1(Mn.複保F, "7328")
                pt.J070321FS2(Mn.複保F, "7328")
                pt.J070321FS3(Mn.複保F, "7328")
                pt.J070321FS4(Mn.複保F, "7328")
                pt.J070321FS5("7328")
                pt.J070321FS6("7328")
                pt.J070321FS7("7328")
                pt.J070321FS8("7328")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－３（２－８）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked Then
            PriSelSet(222)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（２－８）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－８）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070328F1", "様式７－３（２－８）附表", "実様7-3(2-8)附.csv")
        End If
        If 処理6.Checked Then
            Window_Open("PDF/J0703021F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Plain handler for code "7328", with print number 223.
    ''' </summary>
    Protected Sub 様070328_Click(sender As Object, e As EventArgs) Handles 様070328.Click
        Prs_処理Ctrl("7328")
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7328", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070321更(0, "7328")
                Finally
                kou.Close()
                End Try
            End If

            Response.Redirect("J070321画.aspx")
        End If
        If 処理4.Checked Then
            PriSelSet(223)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（２－８）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－８）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070328", "様式７－３（２－８）", "実様7-3(2-8).csv")
        End If
        If 処理6.Checked Then
            Window_Open("PDF/J0703021_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' F handler for code "7329", with print number 224.
    ''' </summary>
    Protected Sub 様070329F_Click(sender As Object, e As EventArgs) Handles 様070329F.Click
        Dim s As Integer = 0
        Prs_処理Ctrl("7329")
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                For s = 1 To 36
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "7329", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7329", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070321F更1(0, "7329")
                kou.J070321F更2(0, "7329")
                Finally
                kou.Close()
                End Try
            End If

            Response.Redirect("J070321F画.aspx")
        End If
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()

            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            Try
                'Ｆ（様式７－３（２－９）附表）
                pt.J070321FS1(Mn.複保F, "7329")
                pt.J070321FS2(Mn.複保F, "7329")
                pt.J070321FS3(Mn.複保F, "7329")
                pt.J070321FS4(Mn.複保F, "7329")
                pt.J070321FS5("7329")
                pt.J070321FS6("7329")
                pt.J070321FS7("7329")
                pt.J070321FS8("7329")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－３（２－９）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked Then
            PriSelSet(224)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（２－９）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－９）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070329F1", "様式７－３（２－９）附表", "実様7-3(2-9)附.csv")
        End If
        If 処理6.Checked Then
            Window_Open("PDF/J0703021F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Plain handler for code "7329", with print number 225.
    ''' </summary>
    Protected Sub 様070329_Click(sender As Object, e As EventArgs) Handles 様070329.Click
        Prs_処理Ctrl("7329")
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7329", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070321更(0, "7329")
                Finally
                kou.Close()
                End Try
            End If

            Response.Redirect("J070321画.aspx")
        End If
        If 処理4.Checked Then
            PriSelSet(225)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（２－９）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－９）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070329", "様式７－３（２－９）", "実様7-3(2-9).csv")
        End If
        If 処理6.Checked Then
            Window_Open("PDF/J0703021_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' F handler for code "732A". The fourth character is a letter while the labels read (２－１０), so
    ''' the code cannot be treated as a number.
    ''' </summary>
    Protected Sub 様07032AF_Click(sender As Object, e As EventArgs) Handles 様07032AF.Click
        Dim s As Integer = 0
        Prs_処理Ctrl("732A")
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                For s = 1 To 36
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "732A", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "732A", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070321F更1(0, "732A")
                kou.J070321F更2(0, "732A")
                Finally
                kou.Close()
                End Try
            End If

            Response.Redirect("J070321F画.aspx")
        End If
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()

            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            Try
                'Ｆ（様式７－３（２－１０）附表）
                pt.J070321FS1(Mn.複保F, "732A")
                pt.J070321FS2(Mn.複保F, "732A")
                pt.J070321FS3(Mn.複保F, "732A")
                pt.J070321FS4(Mn.複保F, "732A")
                pt.J070321FS5("732A")
                pt.J070321FS6("732A")
                pt.J070321FS7("732A")
                pt.J070321FS8("732A")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－３（２－１０）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked Then
            PriSelSet(247)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（２－１０）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－１０）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            ' The export identifier JY07032AF1 follows the same pattern as the other F
            ' identifiers, with the letter A kept.
            CSVFILE_NAME_SET(Mn.複保F, "JY07032AF1", "様式７－３（２－１０）附表", "実様7-3(2-10)附.csv")
        End If
        If 処理6.Checked Then
            Window_Open("PDF/J0703021F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Plain handler for code "732A", with print number 248.
    ''' </summary>
    Protected Sub 様07032A_Click(sender As Object, e As EventArgs) Handles 様07032A.Click
        Prs_処理Ctrl("732A")
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "732A", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070321更(0, "732A")
                Finally
                kou.Close()
                End Try
            End If

            Response.Redirect("J070321画.aspx")
        End If
        If 処理4.Checked Then
            PriSelSet(248)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（２－１０）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－１０）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY07032A", "様式７－３（２－１０）", "実様7-3(2-10).csv")
        End If
        If 処理6.Checked Then
            Window_Open("PDF/J0703021_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    Protected Sub ヘルプ_Click(sender As Object, e As EventArgs) Handles ヘルプ.Click
        ' Opens the help PDF chosen by the four-digit year of gﾈﾝﾄﾞ.
        Window_Open("PDF/HELP_KJ1_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "ヘルプ")
    End Sub

    Protected Sub 事業名設定_Click(sender As Object, e As EventArgs) Handles 事業名設定.Click
        ' An empty code is passed because this button is not tied to a form.
        Prs_処理Ctrl("")
        ' pm records this page as gmenu and JMENU1.aspx as gmenu1, and clears the other two
        ' entries.
        pm.gmenu = "JMENU1_K732.aspx"
        pm.gmenu1 = "JMENU1.aspx"
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        ' The session must be written before Redirect, because Redirect ends the response and no
        ' code after it runs.
        Session("Param") = pm
        Response.Redirect("附表設定J.aspx")
    End Sub

    Protected Sub 複数保険者設定_Click(sender As Object, e As EventArgs) Handles 複数保険者設定.Click
        Prs_処理Ctrl("")
        pm.gmenu = "JMENU1_K732.aspx"
        pm.gmenu1 = "JMENU1.aspx"
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        Session("Param") = pm
        ' The flag is set before Mn is saved to the session, so the stored object already carries
        ' 再設F = 1 when 複数選択.aspx is loaded.
        Mn.再設F = 1 '再設定処理
        Session("JMENU1") = Mn
        Response.Redirect("複数選択.aspx")
    End Sub

    Protected Sub 一括処理_Click(sender As Object, e As EventArgs) Handles 一括処理.Click
        Dim Hk As Boolean = 複保.Checked

        Prs_処理Ctrl("")
        ' Only the 処理4 checkbox is handled here; 処理2, 処理5 and 処理6 have no effect on this button.
        If 処理4.Checked Then
            ' When SelStatus returns True, print number 999 is used and the log records a
            ' selective print. Otherwise 0 is used and the log records a batch print.
            If SelStatus() Then
                PriSelSet(999)
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理（選択）", "")
            Else
                PriSelSet(0)
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理（一括）", "")
            End If
            Window_Open("JPRINT.aspx?P=J", "一括印刷")
            ' Passes the literal 1 in the argument position where the per-form handlers pass
            ' StHcd組.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            Prs_状況Set()
        End If
    End Sub

End Class
